' Handles the return form's buttons: exporting the grid to an Excel file, clearing the entry
' fields and preparing a new return. A new return loads the existing invoice and return numbers
' into two combo boxes. It then proposes one more than the highest stored return number. The
' queries share the class-level st, adp, r and cn fields, so each query overwrites the previous
' adapter and row count.
Imports System.Data.OleDb
Imports System.Windows.Forms.PrintDialog
Imports System.Drawing.Printing.PrintDocument
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class SaleOthersAttaRetu
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases the COM reference and then forces a garbage collection; setting obj to Nothing only
    ''' clears the local copy because obj is passed ByVal.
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
        Dim i As Integer
        Dim j As Integer
        Dim filenamefield As Object = Reflection.Missing.Value
        Dim xlApp As New Excel.Application()
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim xlWorkSheet As Excel.Worksheet = Nothing
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        xlWorkBook = xlApp.Workbooks.Add(filenamefield)
        xlWorkSheet = xlWorkBook.Sheets("sheet1")
        ' Excel cells are 1-based, so grid column i goes to sheet column i+1, and the headers fill
        ' row 1.
        For i = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        ' Stops at RowCount-2, so the grid's last row is left out; grid row i lands on sheet row
        ' i+2, below the header.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                xlWorkSheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
            Next
        Next
        xlWorkSheet.SaveAs(reportPath)
        Finally
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try

        ' Only reached when the export did not throw; the path is wrapped in quotes so that a path
        ' with spaces stays one argument.
        MsgBox("You can find the file " & reportPath)
        Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' Resets every entry field to blank or zero, and binds the grid to an empty DataSet so its
    ''' rows are cleared.
    ''' </summary>
    Public Sub init()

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
    ''' init runs first, so the form is blank before the lists and the next number are loaded.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        init()
        saveMaster.Visible = True
        pur_gb1.Visible = False
        Dim i As Integer
        Dim mx As Integer
        Dim ds As New DataSet
        Try
            st = "select  Invoice from SaleMasterATTA order by Invoice"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            ' r is the number of rows that Fill added, and it bounds the loop below.
            r = adp.Fill(ds, "cha")
            cNo1.Items.Clear()
            For i = 0 To r - 1
                cNo1.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            st = "select  ReturnNo from SaleMasterATTARetu order by ReturnNo"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            cNo.Items.Clear()
            For i = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            st = "select max(ReturnNo) from SaleMasterATTARetu"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' MAX over an empty table gives null, whose text is empty, so numbering starts at 1;
            ' otherwise a highest ReturnNo of 41 proposes 42.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                cNo.Text = 1
            Else
                mx = ds.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = mx
            End If
            ds = New DataSet
            dg1.DataSource = ds
        Catch ex As Exception
            ' Any query failure lands here, and lists that were already filled are left as they
            ' are.
            MsgBox("  Database Read Error " + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the return list and the next number like new_inv, but without init, so other
    ''' fields keep their values; with no Try block, a database error is not caught here.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        toBan.Text = ""
        toAcno.Text = ""

        Dim i As Integer
        Dim mx As Integer
        st = "select  ReturnNo from SaleMasterATTARetu order by ReturnNo"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next

        st = "select max(ReturnNo) from SaleMasterATTARetu"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            cNo.Text = 1
        Else
            mx = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = mx
        End If
    End Sub
End Class
