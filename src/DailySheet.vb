''' <summary>
''' Daily Sheet (menu): the day's challans of the daily sheets (SaleMaster with their SaleItem
''' rows, as DailySheetCash and DailySheetBank save them) through RepotPRINT's "daily" report.
''' </summary>
Public Class DailySheet

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        ' The date is the picker's value in the stored dd-MM-yyyy form; RepotPRINT runs stPrint as
        ' it is, without parameters.
        stPrint = "select mm.*, ii.* from SaleMaster mm, SaleItem ii where mm.Challan=ii.Challan and cdate(mm.Challan_Date)=cdate('" & Format(dp1.Value, "dd-MM-yyyy") & "') order by mm.Challan"
        Type = "daily"
        Dim fbk As New RepotPRINT
        fbk.Show()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
