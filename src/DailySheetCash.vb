' Builds an Excel export of the dg1 grid and looks up ledger ids by name from an OLE DB source.
' The export copies headers and cell text into a new workbook, saves it as report.xls, then always
' quits Excel and releases its COM objects before reopening the file in Excel. LedgerId queries
' the Ledger table through the class-level st, adp, cn and r.
Imports System.Data.OleDb
Imports System.IO
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class DailySheetCash
    Inherits System.Windows.Forms.Form

    Public WithEvents PanBran As System.Windows.Forms.Panel

    'functional -ok
    'Parameterless methods ---By default will get released at end of the method
    'Parameterized methods--- Explicit code should be provided for releasing the object which has been passed via parameter.----Pass by reference 
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' Errors are swallowed so the Finally block in the export can release every object in
            ' turn.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim colIndex As Integer
        Dim rowIndex As Integer
        Dim misValue As Object = Reflection.Missing.Value
        Dim exApp As New Microsoft.Office.Interop.Excel.Application
        Dim exBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim exSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim i As Integer
        Dim j As Integer
        ' Resolved against the process's current working directory, not the executable's folder.
        Dim sourcefile As String = Path.GetFullPath("report.xls")
        ' Stops Excel prompting, such as asking to overwrite an existing report.xls on SaveAs.
        exApp.DisplayAlerts = False
        Try
        exBook = exApp.Workbooks.Add(misValue) 'adds new workbook
        exSheet = exBook.Sheets("sheet1")
        For colIndex = 0 To dg1.ColumnCount - 1
            exSheet.Cells(1, colIndex + 1) = dg1.Columns(colIndex).HeaderText
        Next
        ' Stops one row short of the grid's end: with RowCount 5, rows 0 to 3 go to sheet rows 2
        ' to 5, under the header row.
        For rowIndex = 0 To dg1.RowCount - 2
            For colIndex = 0 To dg1.ColumnCount - 1
                exSheet.Cells(rowIndex + 2, colIndex + 1) = dg1.Item(colIndex, rowIndex).Value.ToString
            Next
        Next

        exSheet.SaveAs(sourcefile) ' save it as report 
        exBook.Close()
        Finally
        ' Runs even when the export throws, so Excel is always quit.
        exApp.Quit()
        releaseObject(exApp)
        releaseObject(exBook)
        releaseObject(exSheet)
        End Try

        'show & open the excel file path
        MsgBox("You can find the file report.xls", , )
        ' Quotes wrap the path so spaces in it stay one argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & sourcefile & """")
    End Sub 'functional -ok


    Function LedgerId(ByVal ln As String) As Integer
        Dim dset As DataSet
        Dim k As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            dset = New DataSet
            ' Fill returns the row count, so any match counts as True and the first match's first
            ' column becomes the id through Val.
            r = adp.Fill(dset, "cha")
            If (r) Then
                LedgerId = Val(dset.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            ' The result is then left at its default of 0, the same as no match.
            MsgBox("Not Created." & ex.ToString)
        Finally
        End Try
    End Function
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
