' This form records a payment as one voucher posted to three ledger tables: the receiver (payTo),
' the expense ledger (lna) and the bank or cash ledger (payThr). LedgerId turns a ledger name into
' the number that names its table, "L" & id. Button8 checks that all three ledgers exist and takes
' a new voucher number through VoucherSave. It then writes one row to each table, updating the
' amount when the insert fails. Double-clicking a dg1 row loads that voucher and sets
' loadedVoucher, so saving again reuses its number. Button6 deletes the voucher's rows, and
' exp_excel copies dg1 to a spreadsheet.
Option Explicit On

Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Partial Public Class WorkerSalary
    Dim ds2 As New DataSet
    ''' <summary>
    ''' True after a dg1 row is loaded, which makes Button8 skip VoucherSave and keep the shown
    ''' number. Button8 (on success) and Button2 reset it.
    ''' </summary>
    Private loadedVoucher As Boolean

    Private Sub TripExpense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every distinct ledger name becomes a choice for the bank or cash account the payment
        ' goes through.
        st = "select distinct Lname from Ledger order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        payThr.Items.Clear()
        For i As Integer = 0 To r - 1
            payThr.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next i

        ' The months run in financial-year order, April first, so positions 10 to 12 fall in the
        ' next calendar year.
        mon(1) = "Apr."
        mon(2) = "May."
        mon(3) = "Jun."
        mon(4) = "Jul."
        mon(5) = "Aug."
        mon(6) = "Sep."
        mon(7) = "Oct."
        mon(8) = "Nov."
        mon(9) = "Dec."
        mon(10) = "Jan."
        mon(11) = "Feb."
        mon(12) = "Mar."

        cMon.Items.Clear()
        Dim cYear As Integer = Format(Now.Date.Year, "0000")
        Dim cMonth As Integer = Format(Now.Date.Month, "00")
        ' January to March still belong to the year that began the April before. For example, in
        ' February 2024 cYear becomes 2023, the list runs from Apr.2023 to Dec.2023, and then
        ' Jan.2024 to Mar.2024.
        If cMonth < 4 Then
            cYear = cYear - 1
        End If
        For ii2 As Integer = 1 To 12
            If ii2 = 10 Then
                cYear = cYear + 1
            End If
            cMon.Items.Add(mon(ii2) & cYear)
        Next
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row with this name, which is the number used in
    ''' the table name "L" &amp; id. Returns 0 when no row matches, and also after an error, because
    ''' the function then ends without a Return.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try

            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' A nonzero row count converts to True.
            If r Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Returns one more than the largest voucher number, for example 42 when the highest is 41. An
    ''' empty table yields a null whose text is "", giving 1. After an error, 0 is returned.
    ''' </summary>
    Public Function VoucherNo() As Long
        Dim str As String
        Try
            str = "select max(vNo) from Voucher"
            adp = New OleDb.OleDbDataAdapter(str, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Dim a As Long = ds.Tables("cha").Rows(0).Item(0) + 1
                Return a
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Writes the new number into vno before the insert, so the ledger inserts in Button8 use that
    ''' same number. The exception is shown and rethrown so Button8 stops and reports "Not Saved".
    ''' </summary>
    Public Sub VoucherSave()

        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", pDat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
            Throw
        Finally
        End Try
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If expH.Text = "" Then
            MsgBox("Empty Head.")
            Exit Sub
        End If
        Dim f As New LedgerEntry
        f.rEx.Checked = True
        f.leg.Text = expH.Text
        f.grp.Text = "Indirect Expense"
        f.lna.Text = "Trip Expense"
        f.Show()
    End Sub
    ''' <summary>
    ''' Runs the given SQL into dg1, shows the row count in co and the total of the fourth column in
    ''' tot. The "0" format rounds, so 120.4 + 79.7 gives "200". pshowItem does the same for dg2,
    ''' co2 and tot2.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String)

        Try
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet()
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim total As Single = 0
            For i As Integer = 0 To r - 1
                ' Each cell's text is converted implicitly to a number; a non-numeric cell throws
                ' and ends in the message box.
                total = total + dsDepo.Tables("cha").Rows(i).Item(3).ToString()
            Next
            tot.Text = Format(total, "0")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Public Sub pshowItem(ByVal ddd As String)

        Try
            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet()
            dg2.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co2.Text = r
            dg2.DataSource = dsDepo
            dg2.DataMember = "cha"
            Dim total As Single = 0
            For i As Integer = 0 To r - 1
                total = total + dsDepo.Tables("cha").Rows(i).Item(3).ToString()
            Next
            tot2.Text = Format(total, "0")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub


    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' The last grid row is refused as well; the Excel export also leaves it out.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            pDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            ' A Cr row keeps its amount in the sixth column and a Dr row in the seventh, which
            ' matches the positions Button8 inserts them at.
            If dg1.Rows(e.RowIndex).Cells(2).Value.ToString = "Dr" Then
                pAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            ElseIf dg1.Rows(e.RowIndex).Cells(2).Value.ToString = "Cr" Then
                pAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            End If
            payThr.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            cMon.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            pRem.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString
            loadedVoucher = True
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub pShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pShow.Click
        If payTo.Text = "" Then
            MsgBox("Recever-Name Empty.")
            Exit Sub
        End If
        Dim i As Integer = LedgerId(payTo.Text)
        ' If the name has no ledger, LedgerId gives 0 and the query targets L0.
        st = "select * from L" & i & " order by cdate(VDate),VNo"
        dispVoucher(st)

    End Sub
    Public Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' All three ledgers are checked before anything is written.
            Dim i As Integer = LedgerId(payTo.Text)
            If i = 0 Then
                MsgBox("Receiver-Name Ledger Empty/Not-Created.")
                Exit Sub
            End If
            i = LedgerId(payThr.Text)
            If i = 0 Then
                MsgBox("Bank/Cash Ledger Empty/Not-Created.")
                Exit Sub
            End If
            If LedgerId(lna.Text) = 0 Then
                MsgBox("Expense Ledger Empty/Not-Created.")
                Exit Sub
            End If
            ' The voucher row is written after the ledger checks, so an early exit above uses no
            ' number. A voucher loaded by a double click keeps its number.
            If Not loadedVoucher Then VoucherSave()
            i = LedgerId(payTo.Text)
            ' If the insert fails, only the amount of the existing row with this voucher number is
            ' updated. If that update touches no row, Throw rethrows the insert's exception to the
            ' outer handler.
            Try
                ' A Cr row in the receiver's ledger names the paying account as the party. The
                ' remark is prefixed with the expense ledger's name.
                st = "insert into L" & i & " values(?,?,'Cr',?,?,?,0,?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.Parameters.AddWithValue("?", pDat.Text)
                cmd.Parameters.AddWithValue("?", payThr.Text)
                cmd.Parameters.AddWithValue("?", cMon.Text)
                cmd.Parameters.AddWithValue("?", pAmt.Text)
                cmd.Parameters.AddWithValue("?", lna.Text & ": " & pRem.Text)
                r = cmd.ExecuteNonQuery
            Catch ex As Exception
                st = "Update L" & i & " set Debit=? where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAmt.Text)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                If cmd.ExecuteNonQuery() = 0 Then Throw
            End Try
            i = LedgerId(lna.Text)
            Try
                ' The expense ledger also gets a Cr row, with the receiver as the party and the
                ' paying account in the remark.
                st = "insert into L" & i & " values(?,?,'Cr',?,?,?,0,?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.Parameters.AddWithValue("?", pDat.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text)
                cmd.Parameters.AddWithValue("?", cMon.Text)
                cmd.Parameters.AddWithValue("?", pAmt.Text)
                cmd.Parameters.AddWithValue("?", payThr.Text & ": " & pRem.Text)
                r = cmd.ExecuteNonQuery
            Catch ex As Exception
                st = "Update L" & i & " set Debit=? where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAmt.Text)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                If cmd.ExecuteNonQuery() = 0 Then Throw
            End Try
            i = LedgerId(payThr.Text)
            Try
                ' The bank or cash ledger gets the matching Dr row, with the amount in the seventh
                ' position and 0 in the sixth. Its fallback updates Credit rather than Debit.
                st = "insert into L" & i & " values(?,?,'Dr',?,?,0,?,?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.Parameters.AddWithValue("?", pDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", cMon.Text)
                cmd.Parameters.AddWithValue("?", pAmt.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text & ": " & pRem.Text)
                r = cmd.ExecuteNonQuery
            Catch ex As Exception
                st = "Update L" & i & " set Credit=? where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAmt.Text)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                If cmd.ExecuteNonQuery() = 0 Then Throw
            End Try
            loadedVoucher = False
            MsgBox("Save Successfully.")
        Catch ex As Exception
            MsgBox("Not Saved." & ex.ToString)
        Finally
            ' Runs on every path, including the early Exit Sub exits, so each save starts by
            ' reopening the connection.
            cn.Close()
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            If payTo.Text = "" Then
                MsgBox("Empty Vehicle.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim i As Integer = LedgerId(payTo.Text)
            ' Removes rows for the shown voucher number from the three ledgers in turn. The
            ' Voucher table row stays, so max(vNo) still counts it.
            st = "delete from L" & i & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()
            i = LedgerId(lna.Text)
            st = "delete from L" & i & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()
            i = LedgerId(payThr.Text)
            st = "delete from L" & i & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            MsgBox("Delete Successfully.")
        Catch ex As Exception
            MsgBox("Error Data." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellClick

    End Sub

    Private Sub dg2_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellContentClick

    End Sub


    Private Sub expH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expH.SelectedIndexChanged

    End Sub


    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Clearing loadedVoucher makes the next save take a fresh voucher number. Binding an empty
        ' DataSet empties dg1.
        pAmt.Text = 0
        loadedVoucher = False
        eAmt.Text = 0
        pRem.Text = ""
        eRem.Text = ""
        payTo.Text = ""
        payThr.Text = ""
        Dim ds As New DataSet
        dg1.DataSource = ds
    End Sub
    ''' <summary>
    ''' Opens ledger creation with the receiver's name filled in, under Indirect Expense; Button7
    ''' does the same for the expense head.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If payTo.Text = "" Then
            MsgBox("Empty Head.")
            Exit Sub
        End If
        Dim f As New LedgerEntry
        f.rEx.Checked = True
        f.leg.Text = payTo.Text
        f.grp.Text = "Indirect Expense"
        f.lna.Text = "Vehicle"
        f.Show()
    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.Click

    End Sub


    Private Sub payTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.SelectedIndexChanged

    End Sub


    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
    ''' <summary>
    ''' ReleaseComObject drops the runtime's reference to the Excel object, and the forced
    ''' collection finalizes what is left. Setting obj affects only this ByVal copy.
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
        Dim a As Integer
        Dim b As Integer
        Dim misvalue As Object = System.Reflection.Missing.Value

        'creating object of application  Microsoft office excel
        Dim xlapp As Excel.Application = New Excel.ApplicationClass
        ' The path is resolved against the current directory, so the file lands wherever the
        ' process is running.
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        ' creating new WorkBook within Excel application  
        Dim xlworkbook As Excel.Workbook = xlapp.Workbooks.Add(misvalue)
        ' creating new Excelsheet in workbook 
        Dim xlworksheet As Excel.Worksheet = xlworkbook.Sheets("sheet1")

        'columname 
        For a = 0 To dg1.ColumnCount - 1
            ' Headers go in row 1 and data starts in row 2, because Excel cells are numbered from
            ' 1.
            xlworksheet.Cells(1, a + 1) = dg1.Columns(a).HeaderText
        Next

        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                Try
                    ' An apostrophe prefix makes Excel keep date and code values as text instead
                    ' of converting them.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("dat") Then
                        xlworksheet.Cells(i + 2, j + 1) = "'" & dg1.Item(j, i).Value.ToString

                    Else
                        ' An empty cell's null value throws on ToString; the catch leaves that
                        ' cell blank and moves on.
                        xlworksheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
                    End If
                    If dg1.Columns(j).HeaderText.ToLower.Contains("code") Then
                        xlworksheet.Cells(i + 2, j + 1) = "'" & dg1.Item(j, i).Value.ToString
                    End If
                Catch ex As Exception

                End Try
            Next
        Next
        xlworksheet.Cells.EntireColumn.AutoFit()
        xlworksheet.SaveAs(reportPath)
        xlworkbook.Close()

        releaseObject(xlworkbook)
        releaseObject(xlworksheet)
        Finally
            ' Quit runs even after an error, and turning alerts off stops it from asking about
            ' unsaved work.
            xlapp.DisplayAlerts = False
            xlapp.Quit()
            releaseObject(xlapp)
        End Try

        MsgBox("You can find the file report.xls")
        ' The path is quoted so a folder with spaces reaches Excel as one argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' A month must be chosen, though the query below lists every row of the expense ledger.
        If cMon.Text = "" Then
            MsgBox("Month Empty.")
            Exit Sub
        End If
        Dim i As Integer = LedgerId(lna.Text)
        If i = 0 Then
            MsgBox("Expense Ledger Empty/Not-Created.")
            Exit Sub
        End If
        ' Rows are sorted by date, then by voucher number.
        st = "select * from L" & i & " order by cdate(VDate),VNo"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        dg2.DataSource = ds
        r = adp.Fill(ds, "cha")
        co2.Text = r
        dg2.DataSource = ds
        dg2.DataMember = "cha"

    End Sub


End Class
