''' <summary>
''' SaleOthersAttaRetu on the shared sale code (SaleBook.vb): a return against a NonGST invoice
''' (SaleMasterATTA, picked in cNo1 and shown by Show Invoice) kept in SaleMasterATTARetu /
''' SaleItemATTARetu under its ReturnNo and Return_Date. Finalize posts the other way round from a
''' sale (the paying ledger credited, the commodities debited) and gives the quantities back to stock.
''' </summary>
Partial Public Class SaleOthersAttaRetu
    Private sale As SaleBook

    Private Sub SaleOthersAttaRetu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterATTARetu", "SaleItemATTARetu", "SalePrintATTA")
        sale.KeyName = "ReturnNo"
        sale.DateName = "Return_Date"
        sale.VoucherType = "Sale Return"
        sale.ReturnPosting = True
        sale.JoinRecord()
        sale.JoinCalc()
        sale.Join("bNam", "SelectedIndexChanged", AddressOf sale.bNam_SelectedIndexChanged)
        new_inv_Click(sender, e)
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd.</summary>
    Public Sub showItem(ByVal ddd As String)
        sale.showItem(ddd)
    End Sub
End Class
