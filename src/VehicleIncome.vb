' Records a vehicle income as one voucher posted to three ledgers, and lists, deletes and exports
' those postings. Each ledger name maps through LedgerId to a numeric id, and that id names the
' ledger's own table L<id>, so queries build the table name by concatenation. A save takes the
' next number from VoucherNo and writes the header through VoucherSave. It then puts a row with
' that number into the vehicle, Cash and income ledger tables, and a delete removes rows with the
' shown number from the same three tables. The methods reuse cn, st, adp, cmd and r instead of
' locals, so each call overwrites what the last one left there.
Imports System.Data.OleDb

Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Public Class VehicleIncome

    Dim ds2 As New DataSet()

    ''' <summary>
    ''' Fills payTo with each distinct ledger name, sorted by the first selected column. The loop
    ''' runs r times, where r is the row count Fill returns, so an empty Ledger table leaves payTo
    ''' empty.
    ''' </summary>
    Private Sub TripExpense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        st = "select distinct Lname from Ledger order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet()
        r = adp.Fill(ds1, "cha")
        payTo.Items.Clear()
        For i As Integer = 0 To r - 1
            payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next

    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname equals ln, converted with Val,
    ''' or 0 when nothing matches. Callers treat 0 as a missing ledger. A failed query shows the
    ''' error and leaves the default 0, so callers read it the same way. Example: an id column
    ''' holding 12 gives 12, which the callers turn into table L12.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer

        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' OleDb binds each ? by position, so the parameter name is only a label. A Nothing
            ' name is sent as an empty string.
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            Dim ds1 As New DataSet()
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                LedgerId = 0
                Exit Function
            Else
                LedgerId = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ' For Create Voucher
    Function VoucherNo() As Long
        ' The next number is the current max(vNo) plus one, e.g. 57 gives 58. On an empty table
        ' max returns NULL, which ToString turns into "", so the first voucher gets 1. On error
        ' the message is shown and the result stays 0.
        Try
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet()
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                VoucherNo = 1
                Exit Function
            Else
                Dim ff As Long = ds.Tables("cha").Rows(0).Item(0) + 1
                VoucherNo = ff
                Exit Function
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Opens cn when it is closed, because ExecuteNonQuery needs an open connection. It writes the
    ''' new number into vno.Text, and every later insert reads that number back with CLng, so this
    ''' must run before the ledger posts. Errors are shown and rethrown so the caller's save stops.
    ''' </summary>
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            vno.Text = VoucherNo()
            ' Values are positional: the voucher number, then the date text exactly as typed in
            ' pDat.
            st = "insert into Voucher values(?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
            cmd.Parameters.AddWithValue("@VDate", pDat.Text)
            r = cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
            Throw
        Finally
        End Try
    End Sub
    ' for create ledger 

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Opens LedgerEntry filled in to create a ledger named by expH under "Indirect Expense".
        ' Show is not modal, so this returns before that ledger exists.
        If expH.Text = "" Then
            MsgBox("Empty Head.")
        Else
            Dim pp As New LedgerEntry()
            pp.rEx.Checked = True
            pp.leg.Text = expH.Text
            pp.grp.Text = "Indirect Expense"
            pp.lna.Text = "Trip Expense"
            pp.Show()
        End If

    End Sub
    ''' <summary>
    ''' Runs the SQL text in ddd into dsDepo and dg1, puts the row count in co, and puts the sum of
    ''' column index 3 in tot. Each cell goes through ToString and an implicit conversion to Single,
    ''' so a blank or non-numeric cell throws. The catch then shows the error and tot keeps its old
    ''' text. Format "0" rounds: 10.4 + 5.3 = 15.7 shows "16".
    ''' </summary>
    Sub showItem(ByVal ddd As String)
        Try
            Dim sss As Single
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet()
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            ' DataMember is set after Fill has created table "cha", which binds the grid to that
            ' table rather than to the whole DataSet.
            dg1.DataSource = dsDepo
            dg1.DataMember = ("cha")
            sss = 0
            For i As Integer = 0 To r - 1
                sss = sss + dsDepo.Tables("cha").Rows(i).Item(3).ToString
            Next
            tot.Text = Format(sss, "0")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as showItem, but for dg2, co2 and tot2. Both methods replace dsDepo, so whichever
    ''' ran last owns it.
    ''' </summary>
    Sub pshowItem(ByVal ddd As String)
        Try
            Dim sss As Single
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet()
            dg2.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co2.Text = r
            dg2.DataSource = dsDepo
            dg2.DataMember = ("cha")
            sss = 0
            For i As Integer = 0 To r - 1
                sss = sss + dsDepo.Tables("cha").Rows(i).Item(3).ToString
            Next
            tot2.Text = Format(sss, "0")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies a dg1 row back into the entry fields so it can be edited or deleted. The columns
    ''' follow the L table layout written by the save. Column 2 holds the side: for "Dr" the amount
    ''' comes from column 6, for "Cr" from column 5, and any other side leaves pAmt as it was. A
    ''' Nothing cell throws on ToString and ends in the catch message.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' The row at RowCount - 1 is rejected along with header clicks, which the export loop
            ' also skips.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
            Else

                vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
                pDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
                If dg1.Rows(e.RowIndex).Cells(2).Value.ToString = "Dr" Then
                    pAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
                ElseIf dg1.Rows(e.RowIndex).Cells(2).Value.ToString = "Cr" Then
                    pAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
                End If
                lna.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
                pRem.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString

            End If
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally

        End Try

    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub pShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pShow.Click
        If tno.Text = "" Then
            MsgBox("Vehicle-Name Empty.")
        Else

            Dim vh As Integer = LedgerId(tno.Text)
            st = "select * from L" & vh & " order by cdate(VDate),VNo"
            ' cdate turns both the stored date text and the two bounds into dates, so between
            ' compares dates, not strings. Both ends are inclusive, and rows sort by date, then by
            ' voucher number.
            st = "select * from L" & vh & " where cdate(VDate) between cdate(?) and cdate(?) order by cdate(VDate),VNo"
            Try
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@StartDate", dp1.Text)
                adp.SelectCommand.Parameters.AddWithValue("@EndDate", dp2.Text)
                Dim ds1 As New DataSet
                dg1.DataSource = ds1
                r = adp.Fill(ds1, "cha")
                co.Text = r
                dg1.DataSource = ds1
                dg1.DataMember = ("cha")
            Catch ex As Exception
                MsgBox("Not Created." & ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs caller-supplied SQL into dg1 and shows only the row count; unlike showItem it computes
    ''' no total.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            dg1.DataSource = ds1
            r = adp.Fill(ds1, "cha")
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = ("cha")
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub
    '--------------------------------------------------- Income Save--------------------------------------
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ' Both ledgers are checked before any write. After that, every post reads the voucher
        ' number from vno.Text. The Finally block closes cn on every path.
        Try

            ''''''''''  header save
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' Val returns 0 for blank or non-numeric text. In that case nothing is posted, yet
            ' success is reported.
            If Val(pAmt.Text) > 0 Then
                Dim hid As Integer = LedgerId(tno.Text)
                ' This check runs before VoucherSave, so exiting here uses no voucher number.
                If hid = 0 Then
                    MsgBox(" Vehicle Ledger Not Created. Create New Ledger.")
                    Exit Sub
                End If
                ' lna names the income ledger. Its text is also stored as the Particular of the
                ' vehicle and Cash rows.
                If LedgerId(lna.Text) = 0 Then
                    MsgBox(" Income Ledger Not Created. Create New Ledger.")
                    Exit Sub
                End If
                VoucherSave()

                Try
                    ' Values are positional: VNo, VDate, side 'Dr', Particular, narration, 0,
                    ' amount (credit), through. The L table's column order must match. If the insert
                    ' throws, the catch below updates Credit on rows with the same vNo instead.
                    st = "insert into L" & hid & " values(?,?,'Dr',?,'Receive Cash',0,?,'Cash')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
                    cmd.Parameters.AddWithValue("@VDate", pDat.Text)
                    cmd.Parameters.AddWithValue("@Particular", lna.Text)
                    cmd.Parameters.AddWithValue("@Amount", CDbl(pAmt.Text))
                    cmd.ExecuteNonQuery()


                Catch ex As Exception
                    st = "Update L" & hid & " set Credit=? where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Amount", CDbl(pAmt.Text))
                    cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
                    ' Throw with no argument rethrows the insert's exception, which the outer
                    ' catch reports as "Not Saved." It happens only when the fallback update
                    ' matched no row.
                    If cmd.ExecuteNonQuery() = 0 Then Throw
                End Try

                ' secondly cash ledger 
                hid = LedgerId("Cash")
                ' The Cash row is the other side of the entry. It is marked 'Cr', puts the amount
                ' in the sixth value with 0 in the seventh, and stores the vehicle name in the
                ' last column.
                Try
                    st = "insert into L" & hid & " values(?,?,'Cr',?,'Receive Cash',?,0,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
                    cmd.Parameters.AddWithValue("@VDate", pDat.Text)
                    cmd.Parameters.AddWithValue("@Particular", lna.Text)
                    cmd.Parameters.AddWithValue("@Amount", CDbl(pAmt.Text))
                    cmd.Parameters.AddWithValue("@Through", tno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' The fallback updates Debit, the column the Cash insert put the amount in.
                    st = "Update L" & hid & " set Debit=? where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Amount", CDbl(pAmt.Text))
                    cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
                    If cmd.ExecuteNonQuery() = 0 Then Throw
                End Try

                ' The income ledger row mirrors the vehicle row: side 'Dr' and the amount in the
                ' seventh value. Its Particular is the vehicle name, so each side names the other.
                hid = LedgerId(lna.Text)
                Try
                    st = "insert into L" & hid & " values(?,?,'Dr',?,'Receive Cash',0,?,'Cash')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
                    cmd.Parameters.AddWithValue("@VDate", pDat.Text)
                    cmd.Parameters.AddWithValue("@Particular", tno.Text)
                    cmd.Parameters.AddWithValue("@Amount", CDbl(pAmt.Text))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "Update L" & hid & " set Credit=? where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Amount", CDbl(pAmt.Text))
                    cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
                    If cmd.ExecuteNonQuery() = 0 Then Throw
                End Try
            End If

            MsgBox("Save Successfully.")

        Catch ex As Exception
            MsgBox("Not Saved." + ex.ToString)
        Finally
            ' Because cn is closed after every save, later writes must open it again, as
            ' VoucherSave and the delete handler do.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the rows carrying vno's number from the income, vehicle and Cash ledger tables, in
    ''' that order. The number comes from a grid double-click or the last save. A blank or
    ''' non-numeric vno makes CLng throw, and the catch shows the error.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try

            If tno.Text = "" Then
                MsgBox("Empty Vehicle.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            Dim hid As Integer = LedgerId(lna.Text)
            st = "delete from L" & hid & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            hid = LedgerId(tno.Text)
            st = "delete from L" & hid & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            hid = LedgerId("Cash")
            st = "delete from L" & hid & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            MsgBox("Delete Successfully.")
        Catch ex As Exception
            MsgBox("Error Data." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads dg2 in a different column order than dg1: name at 1, date at 2, amount at 3 (the
    ''' column pshowItem totals), remark at 4, voucher at 5. Any exception is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub dg2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try

            If e.RowIndex < 0 Or e.RowIndex = dg2.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
            Else
                lna.Text = dg2.Rows(e.RowIndex).Cells(1).Value
                pDat.Text = dg2.Rows(e.RowIndex).Cells(2).Value
                pAmt.Text = dg2.Rows(e.RowIndex).Cells(3).Value
                pRem.Text = dg2.Rows(e.RowIndex).Cells(4).Value
                vno.Text = dg2.Rows(e.RowIndex).Cells(5).Value
            End If
        Catch ex As Exception

        Finally

        End Try

    End Sub

    Private Sub dg2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub expH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expH.SelectedIndexChanged

    End Sub

    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Clears the amount, remark and vehicle fields and empties dg1 by binding a new empty DataSet.
    ''' vno, lna and pDat keep their values, so a later delete still targets the previous voucher.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        pAmt.Text = 0
        eAmt.Text = 0
        pRem.Text = ""
        eRem.Text = ""
        tno.Text = ""
        Dim ds13 As New DataSet
        dg1.DataSource = ds13
    End Sub


    ''' <summary>
    ''' Opens LedgerEntry filled in to create the vehicle's ledger, named by tno, under "Indirect
    ''' Expense" with "Vehicle" in lna.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If tno.Text = "" Then
            MsgBox("Empty Head.")
        Else
            Dim pp As New LedgerEntry()
            pp.rEx.Checked = True
            pp.leg.Text = tno.Text
            pp.grp.Text = "Indirect Expense"
            pp.lna.Text = "Vehicle"
            pp.Show()
        End If
    End Sub

    ''' <summary>
    ''' Reloads tno's list on each click with every ledger name, sorted case-insensitively. It reads
    ''' column index 1 as the name, while LedgerId reads the id from column 0.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        st = "select * from Ledger order by ucase(Lname)"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim ds6 As New DataSet()
        r = adp.Fill(ds6, "cha")
        tno.Items.Clear()
        For i As Integer = 0 To r - 1
            tno.Items.Add(ds6.Tables("cha").Rows(i).Item(1).ToString())
        Next
    End Sub


    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub



    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


    End Sub


    ''' <summary>
    ''' Releases one COM reference and ignores any failure. obj is passed ByVal, so setting it to
    ''' Nothing clears only the local copy. GC.Collect then forces a collection so wrappers still
    ''' held elsewhere can be finalized.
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
    ''' Writes dg1 to an Excel sheet with the header texts in row 1 and the data from row 2. The
    ''' sheet is saved as report.xls, and Excel is then started on it.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click

        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        Dim misValue As Object = System.Reflection.Missing.Value

        xlApp = New Excel.ApplicationClass
        ' GetFullPath resolves the bare file name against the process's current directory.
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        xlWorkBook = xlApp.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets("sheet1")
        For i As Integer = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next
        ' Stops at RowCount - 2, leaving out the last grid row, as the double-click check does.
        For i As Integer = 0 To dg1.RowCount - 2
            For j As Integer = 0 To dg1.ColumnCount - 1
                Try
                    ' A header such as "VDate" contains "dat", so its value gets a leading
                    ' apostrophe and Excel keeps it as text instead of converting it. Headers
                    ' containing "code" get the same treatment. A cell that throws, e.g. a Nothing
                    ' value, is skipped and left blank.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("dat") Then
                        xlWorkSheet.Cells(i + 2, j + 1) = "'" & dg1(j, i).Value.ToString
                    Else
                        xlWorkSheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString
                    End If
                    If dg1.Columns(j).HeaderText.ToLower.Contains("code") Then
                        xlWorkSheet.Cells(i + 2, j + 1) = "'" & dg1(j, i).Value.ToString
                    End If
                Catch ex As Exception

                End Try
            Next

        Next


        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.SaveAs(reportPath)
        Finally
        ' Turning alerts off first stops Excel from prompting during Close and Quit.
        xlApp.DisplayAlerts = False
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close()
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try

        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so a directory with spaces is passed to excel.exe as one
        ' argument.
        Process.Start("excel.Exe", """" & reportPath & """")
    End Sub
End Class
