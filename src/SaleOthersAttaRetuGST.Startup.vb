''' <summary>
''' SaleOthersAttaRetuGST on the shared sale code (SaleBook.vb): a return against a GST invoice
''' (SaleMasterATTAGST, picked in cNo1 and shown by Show Invoice) kept in SaleMasterATTARetuGST /
''' SaleItemATTARetuGST under its ReturnNo and Return_Date. Finalize posts the other way round from a
''' sale (the paying ledger credited, the commodities debited) and gives the quantities back to stock.
''' </summary>
Partial Public Class SaleOthersAttaRetuGST
    Private sale As SaleBook

    Private Sub SaleOthersAttaRetuGST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterATTARetuGST", "SaleItemATTARetuGST", "SalePrintATTA")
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
