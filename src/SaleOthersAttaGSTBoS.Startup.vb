''' <summary>
''' SaleOthersAttaGSTBoS on the shared sale code (SaleBook.vb): its own tables SaleMasterATTAGSTBoS / SaleItemATTAGSTBoS, bill prints
''' in SalePrintATTAGST.
''' </summary>
Partial Public Class SaleOthersAttaGSTBoS
    Private sale As SaleBook

    Private Sub SaleOthersAttaGSTBoS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterATTAGSTBoS", "SaleItemATTAGSTBoS", "SalePrintATTAGST")
        sale.JoinRecord()
        sale.JoinNew()
        new_inv_Click(sender, e)
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd.</summary>
    Public Sub showItem(ByVal ddd As String)
        sale.showItem(ddd)
    End Sub
End Class
