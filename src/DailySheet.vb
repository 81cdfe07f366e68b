''' <summary>
''' Daily Sheet (menu): the day's challans of the daily sheets (SaleMaster with their SaleItem
''' rows, as DailySheetCash and DailySheetBank save them) through RepotPRINT's "daily" report.
''' One date (PeriodReport's dp1); GatePassToday is this form with its own query.
''' </summary>
Public Class DailySheet
    Inherits PeriodReport

    Public Sub New()
        MyBase.New()
        Me.Text = "Daily Sheet" : ti.Text = Me.Text
        Label9.Text = "Date :"
        Label14.Visible = False
        dp2.Visible = False
        dp1.Left = 80
        print.SetBounds(200, 64, 90, 35)
        print.Text = "Print"
        Button9.Left = 300
        Me.ClientSize = New System.Drawing.Size(424, 120)
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    End Sub

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        ' The date is the picker's value in the stored dd-MM-yyyy form; RepotPRINT runs stPrint as
        ' it is, without parameters.
        DayReport(Format(dp1.Value, "dd-MM-yyyy"))
    End Sub

    Protected Overridable Sub DayReport(ByVal d As String)
        ShowReport("daily", "select mm.*, ii.* from SaleMaster mm, SaleItem ii where mm.Challan=ii.Challan and cdate(mm.Challan_Date)=cdate('" & d & "') order by mm.Challan")
    End Sub
End Class
