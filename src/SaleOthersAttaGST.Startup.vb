''' <summary>
''' SaleOthersAttaGST on the shared sale code (SaleBook.vb): its own tables SaleMasterATTAGST / SaleItemATTAGST, bill prints
''' in SalePrintATTAGST.
''' </summary>
Partial Public Class SaleOthersAttaGST
    Private sale As SaleBook

    Private Sub SaleOthersAttaGST_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterATTAGST", "SaleItemATTAGST", "SalePrintATTAGST")
        sale.JoinRecord()
        sale.JoinNew()
        sale.JoinCalc()
        new_inv_Click(sender, e)
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd.</summary>
    Public Sub showItem(ByVal ddd As String)
        sale.showItem(ddd)
    End Sub
End Class
