' Handles the form's buttons for closing, exporting grid dg1 to Excel and starting a new sale
' invoice. new_inv_Click clears every input through init, then lists existing invoice numbers from
' SaleMasterATTA in cNo and proposes the highest plus one. cnew_Click repeats that numbering with
' only a partial reset. Both use st, adp, cn and r, which are not declared in these methods, so cn
' must be ready before either runs.
Partial Public Class SaleOthersAtta
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' obj is passed ByVal, so setting it to Nothing clears only this local reference, not the
    ''' caller's variable.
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
        ' Missing.Value fills the omitted optional argument of Workbooks.Add, giving a default
        ' blank workbook.
        Dim x As Object = System.Reflection.Missing.Value
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWB As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlWs As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        ' A relative name resolves against the current working directory, so the file's location
        ' depends on where the program was started.
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        xlWB = xlApp.Workbooks.Add(x)
        xlWs = xlWB.Sheets("sheet1")
        ' Headers go in Excel row 1, and Excel cells are 1-based, hence i + 1.
        For i = 0 To Me.dg1.ColumnCount - 1
            xlWs.Cells(1, i + 1) = Me.dg1.Columns(i).HeaderText
        Next
        ' RowCount - 2 skips the grid's last row. Grid row i lands on Excel row i + 2, below the
        ' header: grid row 0 goes to Excel row 2.
        For i = 0 To Me.dg1.RowCount - 2
            For j = 0 To Me.dg1.ColumnCount - 1
                ' An empty cell whose Value is Nothing throws here. Finally still closes Excel,
                ' but the message and launch below are skipped.
                xlWs.Cells(i + 2, j + 1) = Me.dg1(j, i).Value.ToString
            Next
        Next
        xlWs.SaveAs(reportPath)
        Finally
        ' Close(False) discards unsaved changes so Excel does not prompt before Quit.
        If xlWB IsNot Nothing Then xlWB.Close(False)
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWB)
        releaseObject(xlWs)
        End Try
        ' Reached only when the export finished without an exception.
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
        ' Binding an empty DataSet empties the grid.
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
        Dim ds As New DataSet
        Try
            st = "select  Invoice from SaleMasterATTA order by Invoice"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            cNo.Items.Clear()
            Dim i As Integer
            ' r is the row count returned by Fill, so every fetched invoice is listed.
            For i = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            st = "select max(Invoice) from SaleMasterATTA"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")

            Dim a As String
            ' MAX over an empty table yields one DBNull row, whose text is empty, so numbering
            ' starts at 1. Otherwise a maximum of 57 gives 58.
            a = ds.Tables("cha").Rows(0).Item(0).ToString
            If (a = "") Then
                cNo.Text = 1
            Else
                Dim ai As Integer
                ai = ds.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = ai
            End If
            ds = New DataSet
            dg1.DataSource = ds
        Catch ex As Exception
            ' On failure, the fields already reset by init stay reset.
            MsgBox("  Database Read Error " + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Clears only the bank fields and leaves the grid as is. Without a Try block, a database error
    ''' propagates to the caller.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        toBan.Text = ""
        toAcno.Text = ""
        st = "select  Invoice from SaleMasterATTA order by Invoice"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
        st = "select max(Invoice) from SaleMasterATTA"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        Dim a As String
        a = ds1.Tables("cha").Rows(0).Item(0).ToString
        If (a = "") Then
            cNo.Text = 1
        Else
            Dim ai As Integer
            ai = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = ai
        End If
    End Sub
End Class
