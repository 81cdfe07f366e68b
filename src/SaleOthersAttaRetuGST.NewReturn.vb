' Runs the sale return screen with GST: it clears the entry fields, proposes the next return
' number from the database, exports the grid to Excel and closes the form. new_inv_Click resets
' everything through init and then reloads the invoice and return number lists. cnew_Click reloads
' only the return numbers and keeps the rest of the entry. Both handlers share the query text st,
' the adapter adp, the row count r and the connection cn, each overwritten on every query.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class SaleOthersAttaRetuGST
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Releases one Excel COM reference and swallows any error from the release, then forces a
    ''' garbage collection on every call.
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
        Dim oExcel As New Microsoft.Office.Interop.Excel.Application
        Dim wb As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        ' The path is resolved against the process's current working directory, so the file lands
        ' wherever the application is running from.
        Dim fileName As String = System.IO.Path.GetFullPath("report.xls")
        Try
        wb = oExcel.Workbooks.Add(misValue)
        ws = wb.Sheets("sheet1")

        Dim r As Integer
        Dim c As Integer
        Dim j As Integer
        ' Excel cells are 1-based, so grid column c is written to column c+1 and the headers fill
        ' row 1.
        For c = 0 To dg1.ColumnCount - 1
            ws.Cells(1, c + 1) = dg1.Columns(c).HeaderText
        Next
        ' Stops one short of RowCount, so the grid's last row is left out. For example, with
        ' RowCount 5, grid rows 0 to 3 go to sheet rows 2 to 5. A cell whose Value is Nothing
        ' throws on ToString.
        For r = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                ws.Cells(r + 2, j + 1) = dg1.Item(j, r).Value.ToString
            Next
        Next

        ws.SaveAs(fileName, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue, misValue)
        Finally
        If wb IsNot Nothing Then wb.Close(False, misValue, misValue)
        oExcel.Quit()
        releaseObject(oExcel)
        releaseObject(wb)
        releaseObject(ws)
        End Try
        MsgBox("You can find the file " & fileName)
        System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")

    End Sub

    ''' <summary>
    ''' Returns the form to a blank entry state: radio buttons are unchecked, text fields are
    ''' emptied or set to zero, transport mode defaults to "By Road", and the grid is bound to an
    ''' empty DataSet.
    ''' </summary>
    Sub init()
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

        Dim ds3 As New DataSet
        dg1.DataSource = ds3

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
        Dim i As Integer
        Dim ds1 As New DataSet
        Try
            ' Fills cNo1 with existing sale invoice numbers in ascending order.
            st = "select  Invoice from SaleMasterATTAGST order by Invoice"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cNo1.Items.Clear()
            For i = 0 To r - 1
                cNo1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            Next

            st = "select  ReturnNo from SaleMasterATTARetuGST order by ReturnNo"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cNo.Items.Clear()
            For i = 0 To r - 1
                cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            Next

            ' On an empty table MAX returns DBNull, whose ToString is "", so numbering starts at
            ' 1. Otherwise the next number is the maximum plus one, e.g. a maximum of 41 proposes
            ' 42.
            st = "select max(ReturnNo) from SaleMasterATTARetuGST"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If ds1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                cNo.Text = 1
            Else
                Dim inv As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = inv
            End If
            ds1 = New DataSet
            dg1.DataSource = ds1

        Catch ex As Exception
            ' Any query failure only shows a message, leaving the fields already reset by init.
            MsgBox("  Database Read Error " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike new_inv_Click, this does not call init and has no error handling, so a database error
    ''' propagates out of the handler.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        toBan.Text = ""
        toAcno.Text = ""
        Dim i As Integer
        st = "select  ReturnNo from SaleMasterATTARetuGST order by ReturnNo"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next
        st = "select max(ReturnNo) from SaleMasterATTARetuGST"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
            cNo.Text = 1
        Else
            Dim inv As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = inv
        End If
    End Sub
End Class
