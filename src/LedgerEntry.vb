' Ledger-entry form that loads ledger names and voucher numbers from the database, works out the
' next ledger ID and creates new ledgers. Creating a ledger first checks that the name is unused,
' then builds a table named "L" plus the ID, then inserts the master row. If that insert fails,
' the new table is dropped. The form can also export the grid to an Excel file and show a sum of
' the selected cells in a separate window. The fields st, adp, ds1, r, cmd and cn are shared
' across methods, so each query replaces the adapter and dataset the previous one left behind.
Imports System.Data.OleDb
Imports System.Text
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Partial Public Class LedgerEntry
    Inherits System.Windows.Forms.Form

    Public WithEvents vty As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Releases the interop wrapper's hold on a COM object and forces a collection so the Excel
    ''' process can exit; any failure while releasing is swallowed.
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
        Dim xlApp As New Excel.ApplicationClass
        Dim xlWorkSheet1 As Excel.Worksheet = Nothing
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim misValue As Object = System.Reflection.Missing.Value
        ' The path is resolved against the current working directory, and the same path is reused
        ' for the message and for launching Excel.
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")

        Dim i As Integer
        Dim j As Integer

        ' Turning alerts off lets SaveAs overwrite an existing report.xls without a prompt.
        xlApp.DisplayAlerts = False
        Try
        xlWorkBook = xlApp.Workbooks.Add(misValue)
        xlWorkSheet1 = xlWorkBook.Sheets("sheet1")

        ' Column headers fill Excel row 1, and Excel indexes from 1, so grid column i goes to
        ' Excel column i+1.
        For i = 0 To dg1.ColumnCount - 1
            xlWorkSheet1.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        ' The loop stops at RowCount-2, which leaves out the grid's last row; with 5 grid rows, i
        ' runs 0 to 3 and fills Excel rows 2 to 5.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                ' A cell whose Value is Nothing raises an exception here, which skips the message
                ' and launch after the Finally block cleans up.
                xlWorkSheet1.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
            Next
        Next

        xlWorkSheet1.SaveAs(reportPath)
        Finally
        ' The workbook is closed without saving because SaveAs already wrote it; then Excel quits
        ' and each COM reference is released.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet1)
        End Try

        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so a path containing spaces reaches Excel as one argument.
        Process.Start("excel.Exe", """" & reportPath & """")

    End Sub
    ''' <summary>
    ''' Lists and totals the selected cells; any value that CDbl cannot convert shows "Invalid
    ''' Data." instead of a total.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim cnt As Integer
        cnt = dg1.GetCellCount(DataGridViewElementStates.Selected)
        Dim n As Integer
        If cnt > 0 Then
            MessageBox.Show("No of cells selected=" & cnt)
            ' Passing True counts hidden cells too; when everything is selected, only the count is
            ' reported.
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & cnt, "Selected Cells")
            Else
                Try
                    Dim str As New StringBuilder
                    Dim sum As Double = 0.0
                    For n = 0 To cnt - 1
                        str.Append("Item " & n + 1 & " : " & dg1.SelectedCells(n).Value.ToString)
                        sum += CDbl(dg1.SelectedCells(n).Value.ToString)
                        str.Append(Environment.NewLine)
                    Next
                    ' Format returns a string that is converted back to Double, which rounds to
                    ' five decimals; cells 1.5 and 2 give "Total:(2) = 3.5".
                    sum = Format(sum, "0.00000")
                    str.Append("Total:(" & cnt & ") = " & sum)

                    Dim fs As New Sum_Display
                    fs.t1.Text = str.ToString
                    fs.Text = "Selected Cells Values."
                    fs.Show()
                    fs.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Me.Close()

    End Sub


    ''' <summary>
    ''' An empty Ledger table makes max return null, which reads as "" and starts numbering at 1;
    ''' otherwise a max of 7 gives 8.
    ''' </summary>
    Sub nextLedgerNo()
        'generates next ledger no
        Dim st As String = "select max(IDno) from Ledger"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            idno.Text = 1
        Else
            Dim n As Integer
            n = ds1.Tables("cha").Rows(0).Item(0) + 1
            idno.Text = n
        End If
    End Sub

    Private Sub LedgerEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            loadTables()
            Call nextLedgerNo()

            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")

            leg.Items.Clear()
            Dim n As Integer
            ' Fill returns the row count, and the second column of each row supplies the ledger
            ' name for the list.
            For n = 0 To r - 1
                leg.Items.Add(ds.Tables("cha").Rows(n).Item(1).ToString)
            Next

            'loads vouvher no
            Try
                Dim sql As String = "select vNo from Voucher order by vno"
                adp = New OleDbDataAdapter(sql, cn)
                Dim ds5 As New DataSet
                r = adp.Fill(ds5, "cha")
                vno.Items.Clear()
                For n = 0 To r - 1
                    vno.Items.Add(ds5.Tables("cha").Rows(n).Item(0).ToString)
                Next

            Catch ex As Exception
                MsgBox("Not Created." & ex.ToString)
            End Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 when at least one Ledger row has this name and 0 otherwise; the name is passed as
    ''' a positional parameter.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Lname", lna)
        ds1 = New DataSet
        Dim cnt As Integer = adp.Fill(ds1, "cha")
        If cnt = 0 Then
            Return 0
        Else
            Return 1
        End If

    End Function

    Private Sub creat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creat.Click
        Try
            Try

                ' Blank opening balances become 0 so the numeric columns receive a value.
                If opCr.Text = "" Then
                    opCr.Text = 0
                End If

                If opDr.Text = "" Then
                    opDr.Text = 0
                End If

                If leg.Text = "" Then
                    MsgBox("Select Name/Group of Ledger.")
                    Exit Sub
                End If

                Dim n As Integer
                n = LedgerPresent(leg.Text)

                If n <> 0 Then
                    MsgBox("Ledger is Already Present.")
                    Exit Sub
                End If

                Dim bal As String
                ' The nature comes from the checked nature radio (rLi_CheckedChanged).
                bal = nature
                ' The ID is computed again just before the table is created, so the table name and
                ' the inserted ID match; an ID of 8 creates table L8.
                Call nextLedgerNo()

                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                st = "Create table L" & idno.Text & "(vNo number primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit Number,Credit Number,Remark Text)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                Try
                ' Only the ID is concatenated into the SQL; the ten parameters bind by position,
                ' so their order must match Ledger's column order.
                st = "insert into Ledger values(" & idno.Text & ",?,?,?,?,?,?,?,?,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@LName", leg.Text)
                cmd.Parameters.AddWithValue("@LGroup", grp.Text)
                cmd.Parameters.AddWithValue("@Bal", bal)
                cmd.Parameters.AddWithValue("@LType", lty.Text)
                cmd.Parameters.AddWithValue("@Name", lna.Text)
                cmd.Parameters.AddWithValue("@Address", ladd.Text)
                cmd.Parameters.AddWithValue("@OpDate", opDat.Text)
                cmd.Parameters.AddWithValue("@OpDr", opDr.Text)
                cmd.Parameters.AddWithValue("@OpCr", opCr.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()
                Catch
                    ' Drops the just-created table so no orphan remains, then rethrows to the
                    ' outer handler, which shows the error.
                    cmd = New OleDbCommand("Drop table L" & idno.Text, cn)
                    cmd.ExecuteNonQuery()
                    Throw
                End Try
                MsgBox("Ledger Created.")

                Try

                    ' Any failure while adding the group row is ignored, so ledger creation still
                    ' completes.
                    st = "insert into LGroup values(?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@LGroup", grp.Text)
                    cmd.Parameters.AddWithValue("@Bal", bal)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                ' Refreshes the grid with the new ledger.
                showall_Click(sender, e)

                leg.Text = ""

            Catch Ex As Exception
                MsgBox("Ledger Already Present." & Ex.ToString)
            End Try
        Finally
            ' The connection closes even after the early Exit Sub returns.
            cn.Close()
        End Try
    End Sub

End Class
