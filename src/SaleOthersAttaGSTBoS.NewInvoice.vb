' Code behind a sale-invoice form that exports its grid to an Excel workbook, clears the entry
' fields and proposes the next invoice number. Both new-invoice handlers share the class-level
' query state (st, adp, cn, r). They load every existing invoice number into the cNo list, then
' set cNo to the highest stored number plus one. The export builds a workbook through Excel
' interop, saves it, shuts Excel down, and only then reopens the saved file in a fresh Excel
' process.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.IO.StringWriter
Imports System.IO
Partial Public Class SaleOthersAttaGSTBoS
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' obj is passed ByVal, so setting it to Nothing clears only this copy and not the caller's
    ''' variable. GC.Collect runs on every call, including when the release fails.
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
    ''' <summary>
    ''' Excel cells are 1-based, so grid column i goes to sheet column i+1. Row 1 holds the headers
    ''' and data starts at row 2.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click

        Dim i As Integer
        Dim j As Integer
        Dim misvalue As Object = System.Reflection.Missing.Value

        Dim xlApp As New Excel.ApplicationClass

        Dim xlBook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        ' The name is made absolute against the working directory; the launch below passes
        ' the same full path.
        Dim reportPath As String = Path.GetFullPath("report.xls")
        Try
            xlBook = xlApp.Workbooks.Add(misvalue)
            xlSheet = CType(xlBook.Sheets("sheet1"), Excel.Worksheet)

            For i = 0 To dg1.ColumnCount - 1
                xlSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next

            ' The bound stops one row short of the grid's last row. With RowCount 5, grid rows 0
            ' to 3 fill sheet rows 2 to 5.
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1
                    xlSheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
                Next
            Next

            xlSheet.SaveAs(reportPath)
        Finally
            ' The nested Finally makes Quit and the COM releases run even if Close throws.
            ' Close(False) discards changes, because SaveAs has already written the file.
            Try
                If xlBook IsNot Nothing Then xlBook.Close(False)
            Finally
                xlApp.Quit()

                releaseObject(xlApp)
                releaseObject(xlBook)
                releaseObject(xlSheet)
            End Try
        End Try
        ' The message and the relaunch are reached only when the export finished without an
        ' exception. Any error still propagates after cleanup.
        MsgBox("You can find the file " & reportPath)
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub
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
        ' Binding an empty DataSet clears whatever the grid showed.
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
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        init()

        saveMaster.Visible = True
        pur_gb1.Visible = False
        Dim ds1 As New DataSet

        Try
            Dim i As Integer
            st = "select  Invoice from SaleMasterATTAGSTBoS order by Invoice"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            ' Fill returns the number of rows loaded, and r uses it as the loop bound for the
            ' dropdown.
            r = adp.Fill(ds1, "cha")

            cNo.Items.Clear()

            For i = 0 To r - 1
                cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            Next

            st = "select max(Invoice) from SaleMasterATTAGSTBoS"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' On an empty table MAX returns DBNull, which ToString turns into "", so numbering
            ' starts at 1. Otherwise a stored maximum of 41 yields 42.
            If ds1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                cNo.Text = 1
            Else
                Dim ii As Integer
                ii = ds1.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = ii
            End If
            ds1 = New DataSet
            dg1.DataSource = ds1

        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Runs the same invoice-number queries as new_inv_Click but without init or a Try block. Other
    ''' fields keep their values, and a database error propagates to the caller.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        toBan.Text = ""
        toAcno.Text = ""
        Dim i As Integer
        st = "select  Invoice from SaleMasterATTAGSTBoS order by Invoice"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        cNo.Items.Clear()

        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next


        st = "select max(Invoice) from SaleMasterATTAGSTBoS"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
            cNo.Text = 1
        Else
            Dim ii As Integer
            ii = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = ii
        End If


    End Sub


End Class
