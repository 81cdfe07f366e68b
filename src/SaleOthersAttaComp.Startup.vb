''' <summary>
''' SaleOthersAttaComp on the shared sale code (SaleBook.vb): its own tables SaleMasterATTAComp / SaleItemATTAComp, bill prints
''' in SalePrintATTA.
''' </summary>
Partial Public Class SaleOthersAttaComp
    Private sale As SaleBook

    Private Sub SaleOthersAttaComp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        sale = New SaleBook(Me, "SaleMasterATTAComp", "SaleItemATTAComp", "SalePrintATTA")
        sale.JoinRecord()
        sale.JoinNew()
        sale.JoinCalc()
        sale.Join("bNam", "SelectedIndexChanged", AddressOf sale.bNam_SelectedIndexChanged)
        new_inv_Click(sender, e)
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd.</summary>
    Public Sub showItem(ByVal ddd As String)
        sale.showItem(ddd)
    End Sub
End Class
