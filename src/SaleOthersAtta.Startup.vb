''' <summary>
''' SaleOthersAtta on the shared sale code (SaleBook.vb): its own tables SaleMasterATTA / SaleItemATTA, bill prints
''' in SalePrintATTA.
''' </summary>
Partial Public Class SaleOthersAtta
    Private sale As SaleBook

    Private Sub SaleOthersAtta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterATTA", "SaleItemATTA", "SalePrintATTA")
        sale.JoinRecord()
        sale.JoinNew()
        sale.JoinCalc()
        sale.JoinPrints()
        new_inv_Click(sender, e)
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd.</summary>
    Public Sub showItem(ByVal ddd As String)
        sale.showItem(ddd)
    End Sub
End Class
