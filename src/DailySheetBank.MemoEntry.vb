Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports Microsoft.Office.Interop.Excel
Partial Public Class DailySheetBank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The book refills the challan list and proposes the highest stored challan plus one, so 57
    ''' gives 58; an empty SaleMaster starts numbering at 1.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        Book.cnew_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each click opens a new SetOpening window; nothing here waits for it or reads anything back
    ''' from it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim s As New SetOpening
        s.Show()
    End Sub

    Private Sub comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm.Click
        Book.comm_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Picking a commodity loads its rate and resets the discount to 0; any name containing "bran"
    ''' also shows the bran panel and sets a 5% tax rate.
    ''' </summary>
    Private Sub comm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm.SelectedIndexChanged
        Book.comm_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.Click
        Book.TyNa_Click(sender, e)
    End Sub

    Private Sub TyNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Quantity becomes bags times ckg divided by 100, so 10 bags at 50 give 5.
    ''' </summary>
    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckg.Leave
        Book.ckg_Leave(sender, e)
    End Sub

    Private Sub ckg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckg.TextChanged
    End Sub

    ''' <summary>
    ''' Amount becomes rate times quantity; tax is not recomputed here, only when the tax rate box
    ''' is left or the tax box is clicked.
    ''' </summary>
    Private Sub rat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rat.Leave
        Book.rat_Leave(sender, e)
    End Sub

    Private Sub rat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rat.TextChanged
    End Sub

    ''' <summary>
    ''' The discount is that percentage of the amount, so 4% of 500 gives 20.
    ''' </summary>
    Private Sub lessRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lessRat.Leave
        Book.lessRat_Leave(sender, e)
    End Sub

    Private Sub lessRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lessRat.TextChanged
    End Sub

    ''' <summary>
    ''' Net is recomputed as amount plus tax plus net1 minus discount, so 1000 + 50 + 0 - 20 gives
    ''' 1030.00.
    ''' </summary>
    Private Sub less_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles less.Leave
        Book.netCalcu()
    End Sub

    Private Sub less_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles less.TextChanged
    End Sub
    Private Sub amt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles amt.Leave
        ' Leaving the amount box resets net to the bare amount. Tax and discount come back only
        ' when netCalcu runs again.
        net.Text = amt.Text
    End Sub

    Private Sub CGSTrat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.Leave, CGSTamt.Click
        Book.CGSTrat_Leave(sender, e)
    End Sub

    Private Sub CGSTrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.TextChanged
    End Sub

    ''' <summary>
    ''' Clicking net rebuilds it after amt_Leave has reset it to the bare amount.
    ''' </summary>
    Private Sub net_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles net.Click
        Book.netCalcu()
    End Sub

    Private Sub net_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles net.TextChanged

    End Sub

    ''' <summary>
    ''' The final amount is taken from totB alone, formatted to two decimals.
    ''' </summary>
    Private Sub fAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fAmt.Click
        Book.finalAmt()
    End Sub

    Private Sub fAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fAmt.TextChanged

    End Sub
    ''' <summary>
    ''' The next challan number is proposed before the memo fields are cleared, and the clearing
    ''' leaves cNo as set.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Book.new_inv_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Clears the fields, then loads the chosen challan's master by column position and shows its
    ''' items in dg1.
    ''' </summary>
    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        Book.cNo_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Lists the Blna ledger's receipt rows for the picker date; co2 shows how many were found.
    ''' </summary>
    Private Sub show2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show2.Click
        Book.show2_Click(sender, e)
    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        Book.tno_Click(sender, e)
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clears the memo fields, both voucher grids, and the payment and receipt fields.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Book.Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Copies the clicked receipt row's voucher number, ledger, amount and remark into the receipt
    ''' fields.
    ''' </summary>
    Private Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellClick
        Book.dg2_CellClick(sender, e)
    End Sub

    Private Sub dg2_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellContentClick

    End Sub

    ''' <summary>
    ''' showItem writes the summed net into totB, so the final amount follows each memo shown.
    ''' </summary>
    Private Sub totB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totB.TextChanged
        Book.finalAmt()
    End Sub

    ''' <summary>
    ''' lna3 takes the bank ledger name, so Bag rows and the memo's ledger postings name the bank
    ''' chosen here.
    ''' </summary>
    Private Sub Blna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Blna.SelectedIndexChanged
        lna3.Text = Blna.Text
    End Sub

    ''' <summary>
    ''' Opens a new-ledger form preset with the lna1 name as Sundry Creditors, with update and
    ''' remove hidden.
    ''' </summary>
    Private Sub creaLedg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaLedg1.Click
        Book.creaLedg1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Does the same with the lna2 name as Sundry Debtors.
    ''' </summary>
    Private Sub creaLedg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaLedg2.Click
        Book.creaLedg2_Click(sender, e)
    End Sub

End Class
