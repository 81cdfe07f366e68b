''' <summary>
''' Gate Pass (main menu): today's despatches, the sale invoices of today with their vehicles and
''' items (SaleMasterATTA, SaleMasterATTAGST and SaleMasterATTAGSTBoS), through RepotPRINT's
''' "gatepass" report.
''' </summary>
Public Class GatePassToday

    Private Sub GatePassToday_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dp1.Value = Now
    End Sub

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Dim d As String = Format(dp1.Value, "dd-MM-yyyy")
        ' The date is the picker's value in the stored dd-MM-yyyy form; RepotPRINT runs stPrint as
        ' it is, without parameters.
        st = "select mm.Invoice, mm.Invoice_Date, mm.Buyer, mm.Vehicle, ii.Commodity, ii.Bags, ii.Qty from SaleMasterATTA mm, SaleItemATTA ii where mm.Invoice=ii.Invoice and cdate(mm.Invoice_Date)=cdate('" & d & "')"
        st = st & " union all select mm.Invoice, mm.Invoice_Date, mm.Buyer, mm.Vehicle, ii.Commodity, ii.Bags, ii.Qty from SaleMasterATTAGST mm, SaleItemATTAGST ii where mm.Invoice=ii.Invoice and cdate(mm.Invoice_Date)=cdate('" & d & "')"
        st = st & " union all select mm.Invoice, mm.Invoice_Date, mm.Buyer, mm.Vehicle, ii.Commodity, ii.Bags, ii.Qty from SaleMasterATTAGSTBoS mm, SaleItemATTAGSTBoS ii where mm.Invoice=ii.Invoice and cdate(mm.Invoice_Date)=cdate('" & d & "')"
        stPrint = st & " order by 4, 1"
        Type = "gatepass"
        Dim fbk As New RepotPRINT
        fbk.Show()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
