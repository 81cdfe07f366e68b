' Handles the sale invoice form's toolbar actions: closing the form, exporting the dg1 grid to
' Excel, blanking the entry fields, and proposing the next invoice number from the
' SaleMasterATTAComp table. new_inv_Click and cnew_Click both fill the cNo list with every stored
' Invoice, then set its text to one past the maximum. Only new_inv_Click calls init first and
' traps database errors. Queries go through the shared st, adp and r fields, so each handler
' overwrites the previous query state.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

Partial Public Class SaleOthersAttaComp
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Releases a COM wrapper, ignoring any failure, then forces a garbage collection so Excel can
    ''' exit once no references remain.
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
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim XlObj As Excel.Application = New Excel.Application
        Dim Xlbook As Excel.Workbook = Nothing
        Dim XlSheet As Excel.Worksheet = Nothing
        ' Resolved against the process's current directory, so where the file is written depends
        ' on where the program was started.
        Dim filePath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        Xlbook = XlObj.Workbooks.Add(misValue)
        XlSheet = Xlbook.Sheets("sheet1")
        Dim i, j As Integer
        ' Row 1 holds the headers, and Excel cells are 1-based, hence the +1 column offset.
        For i = 0 To dg1.ColumnCount - 1
            XlSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        ' Stops at RowCount - 2, so the last grid row is not exported; grid row i goes to sheet
        ' row i + 2.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                XlSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString()
            Next
        Next

        XlSheet.SaveAs(filePath)
        Finally
        ' Closes without saving again because SaveAs has already written the file, then quits
        ' Excel and releases each COM object.
        If Xlbook IsNot Nothing Then Xlbook.Close(False)
        XlObj.Quit()
        releaseObject(XlObj)
        releaseObject(Xlbook)
        releaseObject(XlSheet)
        End Try
        ' Runs only when the export succeeds, because an exception from the Try leaves the method
        ' after Finally runs.
        MsgBox("You can find the file " & filePath)
        System.Diagnostics.Process.Start("excel.Exe", """" & filePath & """")
    End Sub
    Sub init()
        sNo.Text = 0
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
        ' Binding an empty DataSet clears the grid.
        Dim ds1 As DataSet = New DataSet
        dg1.DataSource = ds1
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
        Dim ds1 As DataSet = New DataSet
        Try
            st = "select  Invoice from SaleMasterATTAComp order by Invoice"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")
            cNo.Items.Clear()
            Dim i As Integer
            For i = 0 To (r - 1)

                cNo.Items.Add(((ds1.Tables("cha").Rows(i).Item(0)).ToString))

            Next
            st = "select max(Invoice) from SaleMasterATTAComp"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            ' MAX over an empty table returns a null whose string is empty, so numbering starts at
            ' 1; otherwise a stored maximum of 41 gives 42.
            If (ds1.Tables("cha").Rows(0).Item(0).ToString = "") Then
                cNo.Text = 1
            Else
                Dim val As Integer
                val = ds1.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = val.ToString
            End If
            ds1 = New DataSet
            dg1.DataSource = ds1
        Catch ex As Exception
            Dim msg As String
            msg = "  Database Read Error " & ex.ToString
            MsgBox(msg)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same numbering as new_inv_Click but keeps the other fields and fills the shared
    ''' ds1. It has no Try, so a database error reaches the caller.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        toBan.Text = ""
        toAcno.Text = ""

        st = "select  Invoice from SaleMasterATTAComp order by Invoice"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        Dim i As Integer
        For i = 0 To (r - 1)

            cNo.Items.Add(((ds1.Tables("cha").Rows(i).Item(0)).ToString))

        Next

        st = "select max(Invoice) from SaleMasterATTAComp"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        If (ds1.Tables("cha").Rows(0).Item(0).ToString = "") Then
            cNo.Text = 1
        Else
            Dim val As Integer
            val = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = val.ToString
        End If

    End Sub

End Class
