Partial Public Class DailySheetCash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The memo, payment and receipt work this sheet shares with DailySheetBank (DailySheetBook.vb).
    ''' This sheet has no bank box Blna: its ledger is Cash, so the book's own Blna holds "Cash";
    ''' its vouchers are Payment and Receipt.
    ''' </summary>
    Private mBook As DailySheetBook
    ''' <summary>
    ''' Builds the shared DailySheetBook on first access and hands back the same one afterward.
    ''' Every handler below reaches the book only through this property, so whichever event fires
    ''' first (normally Load) creates it. Blna is set to "Cash" once, right after construction, and
    ''' is not touched again here.
    ''' </summary>
    Private ReadOnly Property Book() As DailySheetBook
        Get
            ' The Nothing check means the book is created only once per form. State it keeps, such
            ' as grids, totals and the selected voucher, lasts for the form's lifetime instead of
            ' resetting on each event.
            If mBook Is Nothing Then
                mBook = New DailySheetBook(Me, "Payment", "Receipt")
                mBook.Blna.Text = "Cash"
            End If
            Return mBook
        End Get
    End Property

    ''' <summary>
    ''' Most handlers here forward sender and e unchanged to the book's method of the same name, so
    ''' the book sees the control that raised the event.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        Book.cnew_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Button3 does not involve the book. Each click creates a fresh SetOpening and shows it
    ''' modelessly, so repeated clicks open several windows.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim s As New SetOpening
        s.Show()
    End Sub

    Private Sub comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm.Click
        Book.comm_Click(sender, e)
    End Sub

    Private Sub comm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm.SelectedIndexChanged
        Book.comm_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.Click
        Book.TyNa_Click(sender, e)
    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckg.Leave
        Book.ckg_Leave(sender, e)
    End Sub

    Private Sub rat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rat.Leave
        Book.rat_Leave(sender, e)
    End Sub

    Private Sub lessRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lessRat.Leave
        Book.lessRat_Leave(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike lessRat, which forwards to a handler of its own name, leaving less reruns netCalcu
    ''' directly.
    ''' </summary>
    Private Sub less_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles less.Leave
        Book.netCalcu()
    End Sub

    Private Sub amt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles amt.Leave
        ' Leaving the amount box resets net to the bare amount. Tax and discount come back only
        ' when netCalcu runs again.
        net.Text = amt.Text
    End Sub

    ''' <summary>
    ''' One handler serves both CGSTrat.Leave and CGSTamt.Click, so sender may be either control.
    ''' </summary>
    Private Sub CGSTrat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.Leave, CGSTamt.Click
        Book.CGSTrat_Leave(sender, e)
    End Sub

    ''' <summary>
    ''' Clicking net is one of two places on this form, with less_Leave, that call netCalcu. The
    ''' other is how the net figure gets tax and discount back after amt_Leave has reset it.
    ''' </summary>
    Private Sub net_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles net.Click
        Book.netCalcu()
    End Sub

    ''' <summary>
    ''' finalAmt runs from here and from totB.TextChanged. That means a manual click and any change
    ''' to the total both recompute the final amount.
    ''' </summary>
    Private Sub fAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fAmt.Click
        Book.finalAmt()
    End Sub

    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Book.new_inv_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Choosing an entry in cNo hands the selection to the book. vno selections, by contrast, are
    ''' not forwarded anywhere.
    ''' </summary>
    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        Book.cNo_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub show2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show2.Click
        Book.show2_Click(sender, e)
    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        Book.tno_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Book.Button1_Click(sender, e)
    End Sub

    Private Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellClick
        Book.dg2_CellClick(sender, e)
    End Sub

    ''' <summary>
    ''' TextChanged fires for code-driven writes as well as typing. Any book method that writes totB
    ''' therefore triggers finalAmt again.
    ''' </summary>
    Private Sub totB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totB.TextChanged
        Book.finalAmt()
    End Sub

    Private Sub creaLedg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaLedg1.Click
        Book.creaLedg1_Click(sender, e)
    End Sub

    Private Sub creaLedg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaLedg2.Click
        Book.creaLedg2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Despite its name, this handles this form's own Load event. As usually the first event
    ''' raised, it is typically the call that creates the book through the Book property.
    ''' </summary>
    Private Sub PLdisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Book.PLdisplay_Load(sender, e)
    End Sub

    Private Sub delete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete1.Click
        Book.delete1_Click(sender, e)
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Book.dg1_CellClick(sender, e)
    End Sub

    ''' <summary>
    ''' Saving and the deletes that follow all act through the same book instance, so they see the
    ''' rows and selections left by the earlier grid clicks.
    ''' </summary>
    Private Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save1.Click
        Book.save1_Click(sender, e)
    End Sub

    Private Sub show1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show1.Click
        Book.show1_Click(sender, e)
    End Sub

    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        Book.delete_item_Click(sender, e)
    End Sub

    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        Book.cDELETE_Click(sender, e)
    End Sub

    Private Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles finalS.Click
        Book.finalS_Click(sender, e)
    End Sub

    ''' <summary>
    ''' A vno selection change is not passed to the book, unlike cNo's, so nothing reloads when it
    ''' changes.
    ''' </summary>
    Private Sub vno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vno.SelectedIndexChanged

    End Sub

    Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click

    End Sub
End Class
