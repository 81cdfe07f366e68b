''' <summary>
''' SaleOthers on the shared sale code (SaleBook.vb): its own tables SaleMasterOthers / SaleItemOthers, bill prints
''' in SalePrintATTA.
''' </summary>
Partial Public Class SaleOthers
    Private sale As SaleBook

    Private Sub SaleOthers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterOthers", "SaleItemOthers", "SalePrintATTA")
        sale.JoinRecord()
        sale.JoinCalc()
        sale.JoinForm()
        sale.Join("bNam", "SelectedIndexChanged", AddressOf sale.bNam_SelectedIndexChanged)
        sale.new_inv_Click(sender, e)
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd.</summary>
    Public Sub showItem(ByVal ddd As String)
        sale.showItem(ddd)
    End Sub
End Class
