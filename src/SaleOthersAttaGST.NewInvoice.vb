' Resets the GST sale entry form, proposes the next invoice number and exports the grid to an
' Excel file. Both new-invoice handlers load every stored invoice number from SaleMasterATTAGST
' into the dropdown. They then propose one more than the highest number, or 1 when the table holds
' none. They reuse the form's shared query text, adapter and row-count fields. The export writes
' headers and data rows into sheet1, saves report.xls and opens it in Excel.
Imports System.data.oledb
Imports System.IO
Imports System.Drawing.Printing
Imports System.Data
Imports System
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class SaleOthersAttaGST
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Releases a COM reference so Excel can exit. Errors are ignored, and GC.Collect runs whether
    ''' or not the release succeeds.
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
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim misValue As Object = System.Reflection.Missing.Value
        ' Resolved against the current working directory, so the file lands wherever the process
        ' is running from.
        Dim reportPath As String = Path.GetFullPath("report.xls")
        'Create an instance of Excel.  
        xlApp = New Excel.ApplicationClass()
        Try
        'Add a new workbook.  
        xlWorkBook = xlApp.Workbooks.Add(misValue)
        'Add a worksheet.  
        xlWorkSheet = xlWorkBook.Sheets("sheet1")
        'Add table headers going cell by cell  
        For i As Integer = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next
        'Add table cells going cell by cell  
        For j As Integer = 0 To dg1.RowCount - 2
            For i As Integer = 0 To dg1.ColumnCount - 1
                xlWorkSheet.Cells(j + 2, i + 1) = dg1(i, j).Value.ToString
            Next
        Next
        xlWorkSheet.SaveAs(reportPath)
        'Exit from the application  
        xlWorkBook.Close(misValue, misValue, misValue)
        Finally
        ' Turning off alerts stops Excel prompting on Quit. The cleanup in this block runs even
        ' when filling or saving fails.
        xlApp.DisplayAlerts = False
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try
        ' Sits after the Finally block, so the message and the Excel launch happen only when no
        ' exception escaped.
        MsgBox("You can find the file " & reportPath)
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' Sets entry fields to empty or zero and the transport mode to "By Road". Binding the grid to
    ''' a new DataSet empties it.
    ''' </summary>
    Sub init()

        sNo.Text = 0
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        sTy.Text = ""

        toAcno.Text = ""
        toBan.Text = ""

        toBal.Text = 0
        bal.Text = 0
        CGSTrat.Text = 0
        CGSTamt.Text = 0
        SGSTrat.Text = 0
        SGSTamt.Text = 0
        ttax.Text = 0
        gstNo.Text = ""
        Dim ds As New DataSet
        dg1.DataSource = ds
        tmod.Text = "By Road"
        bAdd.Text = ""
        tno.Text = ""
        hsn.Text = ""
        sqt.Text = "0"
        stotAmt.Text = "0"
        totQ.Text = "0"
        vno.Text = "0"
        comm.Text = ""
        oil.Text = "0"
        ffa.Text = "0"
        oilP.Text = "0"
        oilR.Text = "0"
        ffaR.Text = "0"
        fAmt.Text = "0"
        net.Text = "0"
        net1.Text = "0"
        ttax.Text = "0"
        srat.Text = "0"
        samt.Text = "0"
    End Sub

    ''' <summary>
    ''' Clears the form, shows saveMaster, hides pur_gb1 and then numbers the invoice. Database
    ''' errors are shown in a message box instead of being raised.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        init()
        saveMaster.Visible = True
        pur_gb1.Visible = False

        Dim dsn As New DataSet
        Try

            st = "select  Invoice from SaleMasterATTAGST order by Invoice"

            adp = New OleDbDataAdapter(st, cn)
            dsn = New DataSet
            r = adp.Fill(dsn, "cha")
            cNo.Items.Clear()
            ' r is the row count returned by Fill.
            For i = 0 To r - 1
                cNo.Items.Add(dsn.Tables("cha").Rows(i).Item(0).ToString)
            Next i

            st = "select max(Invoice) from SaleMasterATTAGST"
            adp = New OleDbDataAdapter(st, cn)
            dsn = New DataSet
            r = adp.Fill(dsn, "cha")
            Dim maxno As Integer
            ' MAX over an empty table yields DBNull, which this empty-text check catches, so
            ' numbering starts at 1. Otherwise a stored maximum of 41 gives 42.
            If dsn.Tables("cha").Rows(0).Item(0).ToString = "" Then
                cNo.Text = 1
            Else
                maxno = dsn.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = maxno
            End If
            dsn = New DataSet
            dg1.DataSource = dsn
        Catch eX As Exception
            MsgBox("  Database Read Error " & eX.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Numbers the invoice the same way as new_inv but keeps the other fields, clearing only toBan
    ''' and toAcno. It has no error handling, so a database failure propagates.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click

        saveMaster.Visible = True
        toBan.Text = ""
        toAcno.Text = ""
        st = "select  Invoice from SaleMasterATTAGST order by Invoice"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next i

        st = "select max(Invoice) from SaleMasterATTAGST"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        Dim maxno As Integer
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            cNo.Text = 1
        Else
            maxno = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = maxno
        End If
    End Sub

End Class
