' Handles the milling screen's batch records in MillingMaster and its per-item stock postings.
' Buttons list batches between two dates into dg1, save a batch from the form fields, and delete a
' batch picked by clicking the grid. They can also reset the form or export the grid to an Excel
' file. RicePaddyUpdate fans a batch out into per-item stock tables through RicePurchase and
' RiceSale, which both read the date from tdat. Every database step opens cn first if it is
' closed, and most handlers close it again in Finally.
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class MillingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases a COM wrapper and then forces a garbage collection in Finally, so the collection
    ''' runs even when the release throws.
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
    ''' Writes the grid's headers into row 1 and its data from row 2, saves the sheet, then opens
    ''' the file in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim exapp As New Excel.Application

        Dim exbook As Excel.Workbook = exapp.Workbooks.Add(System.Type.Missing)

        Dim exsheet As Excel.Worksheet = CType(exbook.Sheets("sheet1"), Excel.Worksheet)
        ' Resolved against the current working directory, so the file lands wherever the process
        ' is running from.
        Dim fileName As String = System.IO.Path.GetFullPath("report.xls")
        exapp.DisplayAlerts = False
        Try

        Dim i, j As Integer

        For i = 0 To dg1.ColumnCount - 1

            exsheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText

        Next

        ' Stops one row short of RowCount, which leaves out the grid's last row, the same row
        ' dg1_CellClick refuses to select.
        For i = 0 To dg1.RowCount - 2

            For j = 0 To dg1.ColumnCount - 1

                ' Excel cells are 1-based, so grid cell (column 0, row 0) goes to Cells(2, 1),
                ' just under its header.
                exsheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
            Next

        Next

        exsheet.SaveAs(fileName)
        Finally

        ' Closes without saving again, since SaveAs already wrote the file, then quits Excel and
        ' releases each COM object so no Excel process is left behind.
        exbook.Close(False)

        exapp.Quit()
        releaseObject(exapp)

        releaseObject(exbook)

        releaseObject(exsheet)
        End Try

        ' If any step above throws, Finally still cleans up, but the exception then leaves the
        ' method, so this message and the launch below are skipped.
        MsgBox("You can find the file report.xls")

        ' The path is wrapped in quotes so a folder name with spaces reaches Excel as a single
        ' argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")

    End Sub

    Private Sub lshow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lshow.Click
        Try

            st = "select * from MillingMaster order by BatchNo"
            st = "select * from MillingMaster where cdate(SDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(SDate)"
            ' OleDb binds "?" placeholders by position, so the two parameters below must be added
            ' in from, to order; their names are not used for matching.
            st = "select *  from MillingMaster where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
            Dim ds As New DataSet
            dg1.DataSource = ds
            ' Fill returns the number of rows loaded, which is shown in co; binding through
            ' DataMember "cha" makes the grid show that table rather than the DataSet itself.
            r = adp.Fill(ds, "cha")
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            co.Text = r

        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub showMon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showMon.Click

    End Sub

    Private Sub lsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsave.Click
        Try
            Try
                ' Val reads only leading digits, so "abc" gives 0 and is rejected, while "12A"
                ' gives 12 and is accepted.
                If bNo.Text = "" Or Val(bNo.Text) = 0 Then
                    MsgBox("Batch No. Empty.")
                    Exit Sub
                End If


            Catch ex As Exception
                Exit Sub
            End Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "insert into MillingMaster(BatchNo,SDate) values(" + bNo.Text + ",'" + tdat.Text + "')"

            ' Nineteen placeholders take the parameters below in the order they are added, and the
            ' last column always gets an empty string; the column order must match the table's.
            st = "insert into MillingMaster values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'')"
            cmd = New OleDbCommand(st, cn)
            With cmd.Parameters
                .AddWithValue("@BatchNo", bNo.Text)
                .AddWithValue("@SDate", tdat.Text)
                .AddWithValue("@ricN", ricN.Text)
                .AddWithValue("@padQ", padQ.Text)
                .AddWithValue("@padB", padB.Text)
                .AddWithValue("@attaQ", attaQ.Text)
                .AddWithValue("@bhusQ", bhusQ.Text)
                .AddWithValue("@bhusB", bhusB.Text)
                .AddWithValue("@rejeQ", rejeQ.Text)
                .AddWithValue("@rejeB", rejeB.Text)
                .AddWithValue("@Bag1Pkt", Bag1Pkt.Text)
                .AddWithValue("@Bag1", Bag1.Text)
                .AddWithValue("@Bag5", Bag5.Text)
                .AddWithValue("@Bag10", Bag10.Text)
                .AddWithValue("@Bag26", Bag26.Text)
                .AddWithValue("@Bag50", Bag50.Text)
                .AddWithValue("@broQ", broQ.Text)
                .AddWithValue("@broB", broB.Text)
                .AddWithValue("@totAB", totAB.Text)
            End With
            r = cmd.ExecuteNonQuery
            MsgBox(" Successfully Saved.")

        Catch ex As Exception
            MsgBox("Invalid Data." + ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Posts a batch to stock. Four items go to Production through RicePurchase, and the paddy
    ''' quantity goes to Delivered through RiceSale. "delete" subtracts the same quantities, so it
    ''' reverses a save only while the form still holds the values that were saved. Any other oper
    ''' does nothing.
    ''' </summary>
    Sub RicePaddyUpdate(ByVal oper As String)
        Try


            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            If oper = "save" Then

                RicePurchase("save", "RICE_BRAN", SbraQ.Text)
                RicePurchase("save", "BROKEN_RICE", bhusQ.Text)
                RicePurchase("save", ricN.Text, attaQ.Text)
                RicePurchase("save", "HUSK", husQ.Text)
                RiceSale("save", cPad.Text, padQ.Text)

            ElseIf oper = "delete" Then
                RicePurchase("delete", "RICE_BRAN", SbraQ.Text)
                RicePurchase("delete", "BROKEN_RICE", bhusQ.Text)
                RicePurchase("delete", ricN.Text, attaQ.Text)
                RicePurchase("delete", "HUSK", husQ.Text)
                RiceSale("delete", cPad.Text, padQ.Text)


            End If

        Catch ex As Exception
            MsgBox(ex.ToString())


        Finally

        End Try


    End Sub
    ''' <summary>
    ''' Adds qn to Production in the item's stock table for the date in tdat, or subtracts it on
    ''' "delete". The table name is "stock" plus chh with every "]" removed, so "HUSK" gives
    ''' [stockHUSK] and the bracketed name cannot be closed early. On save with no row for that
    ''' date, a new row is inserted with qn in its third column and zeros elsewhere. Otherwise, for
    ''' example, Production 100 with qn 12.5 becomes 112.5.
    ''' </summary>
    Public Sub RicePurchase(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            If oper = "save" Then
                'update stock table
                st = "select * from [stock" + chh.Replace("]", "") + "] where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", tdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")

                If r = 0 Then
                    st = "insert into [stock" + chh.Replace("]", "") + "] values(?,0," + CStr(qn) + ",0,0)"
                Else
                    st = "update [stock" + chh.Replace("]", "") + "] set Production=Production+" + CStr(qn) + "  where cdate(SDate)=cdate(?)"
                End If

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@SDate", tdat.Text)
                r = cmd.ExecuteNonQuery()

            ElseIf oper = "delete" Then
                st = "select * from [stock" + chh.Replace("]", "") + "] where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", tdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")

                ' Delete only changes an existing row; when none exists for the date nothing is
                ' inserted or subtracted.
                If r <> 0 Then
                    st = "update [stock" + chh.Replace("]", "") + "] set Production=Production-" + CStr(qn) + "  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SDate", tdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If


            End If

        Catch ex As Exception
            ' Every failure here, including a missing stock table, shows this message and is not
            ' rethrown, so the caller goes on to the next item.
            MsgBox(chh + " has no Opening Balance." + Environment.NewLine + ex.ToString())


        Finally

        End Try


    End Sub

    ''' <summary>
    ''' Mirrors RicePurchase but works on Delivered. A new row puts qn in its fourth column, and on
    ''' save Delivered 40 with qn 10 becomes 50.
    ''' </summary>
    Public Sub RiceSale(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            If oper = "save" Then
                'update stock table
                st = "select * from [stock" + chh.Replace("]", "") + "] where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", tdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")

                If r = 0 Then
                    st = "insert into [stock" + chh.Replace("]", "") + "] values(?,0,0," + CStr(qn) + ",0)"
                Else
                    st = "update [stock" + chh.Replace("]", "") + "] set Delivered=Delivered+" + CStr(qn) + "  where cdate(SDate)=cdate(?)"
                End If

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@SDate", tdat.Text)
                r = cmd.ExecuteNonQuery()

            ElseIf oper = "delete" Then
                st = "select * from [stock" + chh.Replace("]", "") + "] where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", tdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")

                If r <> 0 Then
                    st = "update [stock" + chh.Replace("]", "") + "] set Delivered=Delivered-" + CStr(qn) + "  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SDate", tdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If


            End If


        Catch ex As Exception
            MsgBox(chh + " has no Opening Balance." + Environment.NewLine + ex.ToString())


        Finally

        End Try


    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Row index -1 is the header and the last row is excluded, so only real data rows can
            ' be selected.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If


            ' Column 0 is taken as the batch number; it fills bNo, which ldelete then uses.
            bNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then deletes the batch in bNo from MillingMaster and its lines from
    ''' MillingItem.
    ''' </summary>
    Private Sub ldelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ldelete.Click
        Dim rows As Integer

        If MessageBox.Show(" Confirm Delete?", "Delete", MessageBoxButtons.YesNo, _
                     MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub

        Try

            If bNo.Text = "" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from MillingMaster where BatchNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@BatchNo", bNo.Text)
            rows = cmd.ExecuteNonQuery()
            ' A zero count only warns; the MillingItem delete below still runs for the same batch
            ' number.
            If rows = 0 Then
                MsgBox("Invalid Batch No.")
            End If

            st = "delete from MillingItem where BatchNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@BatchNo", bNo.Text)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString())
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Puts the form fields back to their starting values and clears the grid by binding it to a
    ''' new empty DataSet.
    ''' </summary>
    Private Sub lrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lrefresh.Click
        cPad.Text = ""
        cQty.Text = 0
        cBag.Text = 0
        attaP.Text = 92
        bhusP.Text = 4
        rejeP.Text = 2
        broP.Text = 2
        padQ.Text = 0
        padB.Text = 0
        attaQ.Text = 0
        SbraQ.Text = 0
        SbraB.Text = 0
        ObraQ.Text = 0
        ObraB.Text = 0
        bhusQ.Text = 0
        bhusB.Text = 0
        husQ.Text = 0
        husB.Text = 0
        KkhuQ.Text = 0
        KkhuB.Text = 0
        rejeQ.Text = 0
        rejeB.Text = 0
        rejQ.Text = 0
        rejB.Text = 0
        kurQ.Text = 0
        kurB.Text = 0
        Bag1Pkt.Text = 0
        Bag1.Text = 0
        Bag5.Text = 0
        Bag10.Text = 0
        Bag26.Text = 0
        Bag50.Text = 0

        ds1 = New DataSet
        dg1.DataSource = ds1
        ' Re-runs the load handler so whatever it sets up is rebuilt after the reset.
        Call MillingProcess_Load(sender, e)

    End Sub


End Class
