Imports Microsoft.Office.Interop.Excel
Imports System.Data.OleDb
Partial Public Class DailySheetBank
    Inherits System.Windows.Forms.Form

    Public WithEvents PanBran As System.Windows.Forms.Panel

    ''' <summary>
    ''' Drops the COM reference and forces a garbage collection; any error from the release is
    ''' swallowed.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub exp_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim xls As Microsoft.Office.Interop.Excel.Application
        Dim xlw As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlh As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim fileName As String = System.IO.Path.GetFullPath("report.xls")
        xls = New Microsoft.Office.Interop.Excel.Application
        xls.DisplayAlerts = False
        Try
        xlw = xls.Workbooks.Add(misValue)
        xlh = xlw.Sheets("sheet1")

        Dim y As Integer
        For y = 0 To dg1.ColumnCount - 1
            xlh.Cells(1, y + 1) = dg1.Columns(y).HeaderText
        Next

        Dim j As Integer
        ' The header fills sheet row 1, so grid row y goes to sheet row y+2; the loop stops before
        ' the grid's last row.
        For y = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1

                xlh.Cells(y + 2, j + 1) = Convert.ToString(dg1.Item(j, y).Value)
            Next
        Next


        xlh.SaveAs(fileName)
        Finally
        ' Closes without saving because SaveAs already wrote the file; this runs even if the
        ' export failed.
        If xlw IsNot Nothing Then xlw.Close(False)
        xls.Quit()
        releaseObject(xls)
        releaseObject(xlw)
        releaseObject(xlh)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so that a folder name with spaces stays one argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")

    End Sub

    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, String.Empty))
            Dim dsl As New DataSet
            r = adp.Fill(dsl, "cha")
            ' r is the row count returned by Fill, and only the first matching row is read. The
            ' result is 0 when nothing matches, when an exception occurs, or when Val finds no
            ' number in the first column.
            If r <> 0 Then

                LedgerId = CInt(Val(dsl.Tables("cha").Rows(0).Item(0).ToString))

            Else
                LedgerId = 0

            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()

    End Sub

End Class
