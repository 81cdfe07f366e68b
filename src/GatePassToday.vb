''' <summary>
''' Gate Pass (main menu): today's despatches, the sale invoices of today with their vehicles and
''' items (SaleMasterATTA, SaleMasterATTAGST and SaleMasterATTAGSTBoS), through RepotPRINT's
''' "gatepass" report. DailySheet's form with its own title and query.
''' </summary>
Public Class GatePassToday
    Inherits DailySheet

    Public Sub New()
        MyBase.New()
        Me.Text = "Gate Pass" : ti.Text = Me.Text
    End Sub

    Private Sub GatePassToday_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        dp1.Value = Now
    End Sub

    Protected Overrides Sub DayReport(ByVal d As String)
        st = "select mm.Invoice, mm.Invoice_Date, mm.Buyer, mm.Vehicle, ii.Commodity, ii.Bags, ii.Qty from SaleMasterATTA mm, SaleItemATTA ii where mm.Invoice=ii.Invoice and cdate(mm.Invoice_Date)=cdate('" & d & "')"
        st = st & " union all select mm.Invoice, mm.Invoice_Date, mm.Buyer, mm.Vehicle, ii.Commodity, ii.Bags, ii.Qty from SaleMasterATTAGST mm, SaleItemATTAGST ii where mm.Invoice=ii.Invoice and cdate(mm.Invoice_Date)=cdate('" & d & "')"
        st = st & " union all select mm.Invoice, mm.Invoice_Date, mm.Buyer, mm.Vehicle, ii.Commodity, ii.Bags, ii.Qty from SaleMasterATTAGSTBoS mm, SaleItemATTAGSTBoS ii where mm.Invoice=ii.Invoice and cdate(mm.Invoice_Date)=cdate('" & d & "')"
        ShowReport("gatepass", st & " order by 4, 1")
    End Sub
End Class
