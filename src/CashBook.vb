' Builds printable reports by refilling scratch tables and then opening RepotPRINT. Two handlers
' copy the Cash ledger's entries for the dp1–dp2 range from its per-ledger table L<id> into
' LedgerPrint. They then stamp every row with the period, heading and opening and closing
' balances. One of them computes the opening balance and the other writes it as zero. The third
' handler puts each 'Indirect Expenses' ledger's period total into SalePrint. All share st, cmd,
' adp, r and cn, open cn when it is closed, close it in a Finally block, and set Type and stPrint
' before the report form is shown.
Imports System.Data.OleDb
Public Class CashBook

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns column 0 of the first Ledger row with this name, the number the other methods append
    ''' to "L" to name that ledger's entry table (an id of 4 gives L4). No match or an error shows a
    ''' message and returns 0, so callers treat 0 as no ledger.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' Fill returns the row count, and any nonzero count is taken as True; with duplicate
            ' names only the first row is used.
            If r Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                MsgBox("Invalid Ledger-" & ln)
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try
    End Function
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim dt, TotDr, TotCr As Double

            Dim LId As Integer = LedgerId("Cash")
            Dim LName As String = "Cash"
            ' LedgerPrint is emptied first so that rows from an earlier report never mix with this
            ' one.
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Copies the entries dated from dp1 through dp2 inclusive; cdate turns both the stored
            ' vDate text and the picker text into dates, so the comparison is by date rather than
            ' by string.
            st = "insert into LedgerPrint SELECT * from L" & LId & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)

            r = cmd.ExecuteNonQuery()
            If r = 0 Then
                ' With no entries in range, one blank row dated dp2 is added so the later updates,
                ' which touch every row, still have a row to carry the period and balances.
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
            Dim snld As New DataSet, sim As DataSet
            st = "select * from LedgerPrint where Lname='Salary, Wages, Bonus & Advance'"
            adp = New OleDbDataAdapter(st, cn)
            Dim srs As Integer = adp.Fill(snld, "INV")
            Try
                ' Each salary row gets its BonusSalaryItem name (column 4) and "-" put in front.
                ' A voucher with no BonusSalaryItem row keeps the plain name.
                For i = 0 To srs - 1
                    Dim vno As Integer = Val(snld.Tables("INV").Rows(i).Item(0).ToString)
                    sim = New DataSet
                    st = "select * from BonusSalaryItem where vNo=" & vno
                    adp = New OleDbDataAdapter(st, cn)
                    Dim sm As Integer = adp.Fill(sim, "INV")
                    If sm = 0 Then Continue For
                    Dim nn As String = sim.Tables("INV").Rows(0).Item(4).ToString
                    ' Testing the plain name in the WHERE keeps a row from being prefixed twice:
                    ' once a vNo is renamed, a later pass for another row with that vNo matches
                    ' nothing. The name goes in as a parameter, while vno is already a number from
                    ' Val.
                    st = "update LedgerPrint set Lname=?&Lname where Lname='Salary, Wages, Bonus & Advance' and vNo=" & vno
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", nn & "-")
                    cmd.ExecuteNonQuery()
                Next
            Catch ex As Exception

            End Try

            ' An error in the renaming loop is swallowed, so rows not yet reached keep the plain
            ' name and the report still continues from here.
            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' LName is fixed to "Cash" here, so the first branch runs and the heading becomes
            ' "Cash Book" with an empty Type. The Else branch serves names containing none of C/A,
            ' OD or Cash.
            If (LName.Contains("C/A") Or LName.Contains("OD") Or LName.Contains("Cash")) Then
                st = "update LedgerPrint set HeadLedger='" & LName & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & LName & "',Type='Ledger Account'"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim ds As New DataSet
            Dim ObD, Obc As Double
            ObD = 0 : Obc = 0
            st = "select * from Ledger where LName='" & LName & "'"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                Dim dfd1 As String = ds.Tables("cha").Rows(0).Item(7).ToString

                ' Columns 8 and 9 are converted from text to Double implicitly and added to the
                ' earlier entries below. A cell that doesn't parse raises an error that the outer
                ' Catch shows, and no report opens.
                ObD = ds.Tables("cha").Rows(0).Item(8).ToString
                Obc = ds.Tables("cha").Rows(0).Item(9).ToString
            End If

            ds = New DataSet

            ' Entries before dp1 are summed (column 5 debit, column 6 credit) and added to the
            ' ledger's own amounts to get the balance carried into the period.
            st = "SELECT * from L" & LId & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")

            Dim Dr, cr As Double
            Dr = 0 : cr = 0
            For i = 0 To r - 1

                Dr = Dr + Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                cr = cr + Val(ds.Tables("INV").Rows(i).Item(6).ToString)

            Next
            Dr = Dr + ObD
            cr = cr + Obc

            ' O is debit minus credit. With Dr 1500 and cr 400, O is 1100 and the rows get
            ' OpenDrCr 'Cr' and OpenDebit 1100. With O of -300 they get 'Dr' and OpenCredit 300.
            ' An O of exactly 0 takes the Else branch, writing 'Dr' with both amounts 0.
            Dim O As Double = Dr - cr
            If O > 0 Then
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & O & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(O)
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ObD = 0 : Obc = 0
            Try
                ' When dp1 falls on or before the ledger's OpenDate (column 7), the figures just
                ' written are replaced by the ledger's stored amounts and that date. The branches
                ' cover credit only, debit only, and both zero. Errors here are shown but don't
                ' stop the report.
                st = "select * from Ledger where LName='" & LName & "' and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet
                r = adp.Fill(ds, "cha")
                If r Then
                    Dim dfs As String = ds.Tables("cha").Rows(0).Item(7).ToString

                    ObD = ds.Tables("cha").Rows(0).Item(8).ToString
                    Obc = ds.Tables("cha").Rows(0).Item(9).ToString
                    If ObD = 0 And Obc <> 0 Then
                        st = "update LedgerPrint set OpenDate='" & dfs & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Obc
                    ElseIf Obc = 0 And ObD <> 0 Then
                        st = "update LedgerPrint set OpenDate='" & dfs & "',OpenDrCr='Cr',OpenDebit=" & ObD & ",OpenCredit=0"
                    ElseIf Obc = 0 And ObD = 0 Then
                        st = "update LedgerPrint set OpenDate='" & dfs & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            ds = New DataSet
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            TotDr = 0 : TotCr = 0
            Try
                For i = 0 To r - 1
                    ' Period totals: column 5 is debit and column 6 credit of each row, and a
                    ' placeholder row adds 0.
                    TotDr = TotDr + Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                    TotCr = TotCr + Val(ds.Tables("INV").Rows(i).Item(6).ToString)
                Next
                ' Columns 13 and 14 are added once, from row 0 only, not per row. LedgerPrint
                ' always has at least one row by now, and any error leaves the totals as summed so
                ' far.
                TotDr = TotDr + Val(ds.Tables("INV").Rows(0).Item(13).ToString)
                TotCr = TotCr + Val(ds.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception

            End Try

            ' A dt of 2000 writes 'Dr' with CloseCredit 2000. A dt of -500 writes 'Cr' with
            ' CloseDebit 500, and 0 writes 'Cr' with CloseDebit 0.
            dt = TotDr - TotCr
            If dt > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(dt)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(dt) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "Ledger"
            ' The final query, left in stPrint for the report form, orders rows by date and then
            ' by vno within a date.
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            Dim dc As New RepotPRINT
            dc.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Puts the column 5 total of each 'Indirect Expenses' ledger's entries within dp1..dp2 into
    ''' SalePrint, one row per ledger, then shows the report. Continue For skips a ledger whose
    ''' lookup returns 0, whose range has no entries, or whose query fails.
    ''' </summary>
    Private Sub printPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPur.Click

        Try
            Dim cnt As Integer = 0
            ' Slot 0 is never filled, and ReDim Preserve grows the array by one for each kept
            ' ledger. With three kept ledgers it spans 0..3, and the insert loop reads indices 1
            ' to cnt.
            Dim bala(0) As DenaPauna
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select * from Ledger where gName in('Indirect Expenses')"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim lr As Integer = adp.Fill(ds, "cha")
            Dim Lname As String = ""
            For i = 0 To lr - 1
                Lname = ds.Tables("cha").Rows(i).Item(1).ToString
                Dim Gname As String = ds.Tables("cha").Rows(i).Item(2).ToString
                Dim Ldr As String = ds.Tables("cha").Rows(i).Item(3).ToString
                Dim id As Integer = LedgerId(Lname)
                If id = 0 Then Continue For
                Dim ds1 As New DataSet
                Dim RecBal, recCr, payDr, PayBal As Double
                ' payDr and recCr stay 0, so the additions after the loop leave the totals
                ' unchanged.
                payDr = 0 : recCr = 0
                Dim payNa As String = ""
                PayBal = 0 : RecBal = 0

                Try

                    st = "SELECT * from L" & id & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")
                    If r = 0 Then Continue For
                    For jj = 0 To r - 1

                        PayBal = PayBal + Val(ds1.Tables("INV").Rows(jj).Item(5).ToString)
                        RecBal = RecBal + Val(ds1.Tables("INV").Rows(jj).Item(6).ToString)

                    Next
                Catch ex As Exception
                    Continue For
                End Try

                PayBal = PayBal + payDr
                RecBal = RecBal + recCr

                cnt = cnt + 1
                ReDim Preserve bala(cnt)
                bala(cnt) = New DenaPauna
                bala(cnt).na = Lname

                ' Only the debit sum is kept, as its absolute value with two decimals, so 1234.5
                ' becomes "1234.50"; RecBal is not written.
                bala(cnt).amt = Format(Math.Abs(PayBal), "0.00")

            Next
            Dim ii As Integer = 1
            Dim netpay As Double = 0
            While ii <= cnt
                ' The amount is concatenated into the SQL text, while the ledger name is passed as
                ' a parameter.
                st = "insert into SalePrint(Buyer,NetAmt) values(?," & bala(ii).amt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", bala(ii).na)
                cmd.ExecuteNonQuery()
                netpay = netpay + bala(ii).amt
                ii = ii + 1
            End While
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' This block runs even when the one above failed, so the report shows whatever SalePrint
        ' holds. cn is still open from the first block unless it closed, and the state check
        ' covers both cases.
        Try

            Type = "PaddySumm"
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Ledgers whose period debits sum to 0, such as those with only credits in range, are
            ' removed before printing.
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Every remaining row gets the same heading text and the "dp1 To dp2" period in
            ' BrandName.
            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in Northfield Grain Works Office',BrandName='" & dp1.Text & " To " & dp2.Text & "'"

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim dg As New RepotPRINT
            dg.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Follows print_Click's steps for the Cash ledger, except that the opening balance is written
    ''' as zero and the ledger's stored opening figures are never applied.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim dt, TotDr, TotCr As Double

            Dim LId As Integer = LedgerId("Cash")
            Dim LName As String = "Cash"
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into LedgerPrint SELECT * from L" & LId & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)

            r = cmd.ExecuteNonQuery()
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If
            Dim snld As New DataSet, sim As DataSet
            st = "select * from LedgerPrint where Lname='Salary, Wages, Bonus & Advance'"
            adp = New OleDbDataAdapter(st, cn)
            Dim srs As Integer = adp.Fill(snld, "INV")
            Try
                For i = 0 To srs - 1
                    Dim vno As Integer = Val(snld.Tables("INV").Rows(i).Item(0).ToString)
                    sim = New DataSet
                    st = "select * from BonusSalaryItem where vNo=" & vno
                    adp = New OleDbDataAdapter(st, cn)
                    Dim sm As Integer = adp.Fill(sim, "INV")
                    If sm = 0 Then Continue For
                    Dim nn As String = sim.Tables("INV").Rows(0).Item(4).ToString
                    st = "update LedgerPrint set Lname=?&Lname where Lname='Salary, Wages, Bonus & Advance' and vNo=" & vno
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", nn & "-")
                    cmd.ExecuteNonQuery()
                Next
            Catch ex As Exception

            End Try

            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            If (LName.Contains("C/A") Or LName.Contains("OD") Or LName.Contains("Cash")) Then
                st = "update LedgerPrint set HeadLedger='" & LName & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & LName & "',Type='Ledger Account'"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim ds As New DataSet
            Dim ObD, Obc As Double
            ObD = 0 : Obc = 0
            st = "select * from Ledger where LName='" & LName & "'"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                Dim dfd1 As String = ds.Tables("cha").Rows(0).Item(7).ToString

                ObD = ds.Tables("cha").Rows(0).Item(8).ToString
                Obc = ds.Tables("cha").Rows(0).Item(9).ToString
            End If

            ds = New DataSet

            st = "SELECT * from L" & LId & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")

            Dim Dr, cr As Double
            Dr = 0 : cr = 0
            For i = 0 To r - 1

                Dr = Dr + Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                cr = cr + Val(ds.Tables("INV").Rows(i).Item(6).ToString)

            Next
            Dr = Dr + ObD
            cr = cr + Obc

            ' O is fixed at 0, so the Else branch always runs. Every row gets OpenDrCr 'Dr' with
            ' OpenDebit and OpenCredit 0, and the Dr and cr sums above are not written.
            Dim O As Double = 0
            If O > 0 Then
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & O & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(O)
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ds = New DataSet
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            TotDr = 0 : TotCr = 0
            Try
                For i = 0 To r - 1
                    TotDr = TotDr + Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                    TotCr = TotCr + Val(ds.Tables("INV").Rows(i).Item(6).ToString)
                Next
                TotDr = TotDr + Val(ds.Tables("INV").Rows(0).Item(13).ToString)
                TotCr = TotCr + Val(ds.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception

            End Try

            ' Debits of 900 and credits of 1200 give dt -300, written as 'Cr' with CloseDebit 300,
            ' plus whatever columns 13 and 14 of row 0 add.
            dt = TotDr - TotCr
            If dt > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(dt)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(dt) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            Dim dc As New RepotPRINT
            dc.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
End Class
