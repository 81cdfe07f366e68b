Imports System.Data.OleDb

' The memo handlers of the rice purchase, after PurchaseRiceRetu's (the same designer), on
' PurchaseRiceMaster/PurchaseRiceItem; the shared parts are in RiceMemo.
Partial Public Class PurchaseRice
    Inherits System.Windows.Forms.Form

    ' Print position of PrintDocument1 between pages.
    Dim pm As Integer

    ''' <summary>
    ''' Connects this form's buttons, lists and print events to shared Memo helpers. Each call
    ''' passes the form itself plus the rice purchase table names, column names and messages, so one
    ''' helper can serve several forms. showItem is the single route for filling the item grid:
    ''' query handlers build a SELECT and hand it here, and the save and delete helpers receive it
    ''' as a callback to refresh the grid. Printing spans events: print builds TextToPrint once, and
    ''' every PrintPage call reuses it along with pm.
    ''' </summary>
    Sub showItem(ByVal ddd As String)
        MemoShowItem(Me, ddd)
    End Sub

    Private Sub totType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totType.Click
        ' Like the seller total, but filtered on the commodity in comm1 with both dates inclusive;
        ' SqlLiteral doubles quotes in every value pasted into the query.
        st = "select ii.*,Challan_Date  from PurchaseRiceItem ii,PurchaseRiceMaster mm where mm.Challan=ii.Challan and  Commodity='" & SqlLiteral(comm1.Text) & "' and  cdate(Challan_Date) between cdate('" & SqlLiteral(dp1.Text) & "') and cdate('" & SqlLiteral(dp2.Text) & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        ' Passing AddressOf showItem lets the helper refresh the grid after saving; the string
        ' "qt" matches the quantity box's control name.
        MemoSaveItem(Me, "PurchaseRiceItem", "qt", "Purchase", "Purchase Journal", AddressOf showItem)
    End Sub

    Private Sub delete_item_Click(ByVal sender As Object, ByVal e As EventArgs) Handles delete_item.Click
        ' The refresh lambda reparses cNo.Text with CDbl and writes it in invariant culture, so
        ' the challan goes into the query as a plain number such as 58; non-numeric text in cNo
        ' throws when the lambda runs.
        MemoDeleteItem(Me, "PurchaseRiceItem", "Commodity", "qt", Sub() showItem("select  * from PurchaseRiceItem where Challan=" & CDbl(cNo.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)))
    End Sub

    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        MemoDelete(Me, "PurchaseRiceMaster", "PurchaseRiceItem", 4)
    End Sub

    Private Sub saveMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles saveMaster.Click
        MemoSaveMaster(Me, "PurchaseRiceMaster", "Buyer")
    End Sub

    Private Sub updat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles updat.Click
        MemoUpdate(Me, "PurchaseRiceMaster")
    End Sub

    Private Sub finalS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles finalS.Click
        MemoFinalize(Me, "PurchaseRiceMaster", "Purchase", "Purchase Journal")
    End Sub

    Private Sub cBuy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.Click
        ' Column ordinal 1 of each Ledger row is passed for cBuy; ucase makes the name order
        ' ignore letter case.
        MemoList(Me, "select * from Ledger order by ucase(Lname)", 1, "cBuy")
    End Sub

    Private Sub cBuy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.SelectedIndexChanged
        MemoPartyAddress(Me)
    End Sub

    Private Sub comm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comm.Click
        ' Both comm and comm1 are named, matching new_inv_Click, which loads the same query into
        ' both lists.
        MemoList(Me, "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity", 0, "comm", "comm1")
    End Sub

    Private Sub comm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comm.SelectedIndexChanged
        ' The commodity is bound through the ? parameter rather than pasted into the query text.
        MemoRate(Me, "select * from Commo where Commodity=?", "Invalid Commodity. Create New Commo..", "Opening Balance not set.")
    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.Leave
        MemoQuantity(Me)
    End Sub

    Private Sub rat_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles rat.Leave
        MemoAmount(Me, "qt")
    End Sub

    Private Sub rd11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd11.Click
        MemoCash(Me)
    End Sub

    Private Sub rd22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd22.Click
        MemoBank(Me)
    End Sub

    Private Sub rd33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd33.Click
        MemoCredit(Me)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' A result of 0 is treated as no such ledger; a found ledger shows nothing.
        If LedgerId(cBuy.Text) = 0 Then
            MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        ' Each click opens a new SetOpening window, and Show returns without waiting for it to
        ' close.
        Dim setO As New SetOpening
        setO.Show()
    End Sub

    Private Sub creaSunCr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles creaSunCr.Click
        CreateSellerLedger(cBuy.Text)
    End Sub

    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgSum.Click
        SumSelectedCells(dg1)
    End Sub

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        TextToPrint = MemoText("PurchaseRiceMaster", "PurchaseRiceItem", cNo.Text)
        PrintMemo(TextToPrint, PrintDocument1)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' pm is passed to every PrintPage call and holds the print position from one page to the
        ' next.
        PrintMemoPage(e, TextToPrint, pm)
    End Sub

    ' As in PurchaseRiceRetu these events need nothing.
    Private Sub NoAction(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.TextChanged, rat.TextChanged, _
        rd11.CheckedChanged, rd22.CheckedChanged, rd33.CheckedChanged, toBan.Click, dg1.CellContentClick
    End Sub
End Class
