Imports System.Data.OleDb
Imports System.Data
Imports System.DataTable
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop


''' <summary>
''' Report form whose handlers rebuild scratch tables (LedgerPrint, SalePrint, ExpMonthTemp) over
''' the shared connection cn and the shared fields st, cmd, adp and r. After filling a table, each
''' handler sets Type and stPrint and opens RepotPRINT. Each report handler opens cn if it is closed
''' and closes it in a Finally, so the reports can run in any order. Each handler empties its
''' scratch table first, so a report reflects only the most recent click. dp1.Text and dp2.Text give
''' the From and To of the period, and BETWEEN includes both ends.
''' </summary>
Public Class ExpenseReport
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns the first column of the Ledger row whose Lname equals ln, as an Integer, and callers
    ''' build the transaction table name "L" &amp; id from it. Zero means not found. A missing
    ''' ledger shows a message and returns 0. On an exception the message is shown and the function
    ''' ends without a Return, so the Integer default 0 comes back too. The expense handlers skip a
    ''' ledger when they get 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            Dim ds1 As New DataSet
            ' Fill returns the number of rows added, so r doubles as a found flag in the next
            ' test, where any nonzero count is True. With duplicate names, the first row's id is
            ' returned.
            r = adp.Fill(ds1, "cha")
            If r Then
                ' Val reads the leading number from the text and yields 0 for non-numeric text, so
                ' a non-numeric key also comes back as 0.
                Return Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Else
                MsgBox("Invalid Ledger-" & ln)
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Builds the Cash book for the period. It copies the Cash ledger's period transactions into
    ''' LedgerPrint, tags salary lines, and stamps the period and heading on every row. It then
    ''' writes an opening balance from the ledger's opening figures plus all earlier transactions,
    ''' and lets a ledger opening dated on or after the From date replace it. Finally it computes
    ''' the closing balance and shows the report. The order matters because each later step reads
    ''' LedgerPrint as the earlier ones left it.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            Dim obid As Integer
            Dim openingDr, openingCr, openingFinal, closeFinal, closeDr, closeCr, prevDr, prevCr As Double
            Dim ds As DataSet
            Dim headName As String

            ' Opens cn only when it is closed, so a connection already open is reused.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' headName is fixed to Cash here, so the report always covers the Cash ledger, and
            ' obid selects its transaction table L<id>.
            obid = LedgerId("Cash")
            headName = "Cash"
            ' LedgerPrint is shared with Button1_Click, so it is emptied first to keep rows from a
            ' previous report out of this one.
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' SELECT * copies columns by position, so LedgerPrint's leading columns must line up
            ' with the ledger table's. Later steps read Debit and Credit by position as columns 5
            ' and 6. vDate is wrapped in cdate on both sides so that dates held as text are
            ' compared as dates rather than as strings.
            st = "insert into LedgerPrint SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery
            ' With no transactions in the period, a placeholder row dated at the To date with zero
            ' amounts is added. This gives the table-wide updates below a row to write to, and
            ' gives the closing step a row 0 to read.
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            End If
            Dim ds111 As New DataSet
            ' Finds the rows posted to the combined salary head so that each can be tagged with
            ' the name from its voucher.
            st = "select * from LedgerPrint where Lname='" & "Salary, Wages, Bonus & Advance" & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim INVRowCount1 As Integer
            Dim i1 As Integer
            INVRowCount1 = adp.Fill(ds111, "INV")
            Try
                ' For each salary row, column 0 (vNo) selects its BonusSalaryItem lines, and
                ' column 4 of the first line is prefixed to Lname. For example, a name N turns the
                ' label into "N-Salary, Wages, Bonus & Advance". Vouchers without item rows keep
                ' the plain label. Because the WHERE also requires the unchanged label, a vNo
                ' appearing on several rows is prefixed once, on its first pass. Any failure stops
                ' the tagging but lets the report continue.
                For i1 = 0 To INVRowCount1 - 1
                    Dim invid1, RowCount1 As Integer
                    Dim name11 As String
                    invid1 = Val(ds111.Tables("INV").Rows(i1).Item(0).ToString)
                    Dim ds2 As New DataSet
                    st = "select * from BonusSalaryItem where vNo=" & invid1
                    adp = New OleDbDataAdapter(st, cn)
                    RowCount1 = adp.Fill(ds2, "INV")
                    If RowCount1 = 0 Then Continue For
                    name11 = ds2.Tables("INV").Rows(0).Item(4).ToString
                    st = "update LedgerPrint set Lname=? & '-' & Lname where Lname='" & "Salary, Wages, Bonus & Advance" & "' and vNo=" & invid1
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Lname", name11)
                    cmd.ExecuteNonQuery()

                Next i1
            Catch ex As Exception

            End Try

            ' These updates have no WHERE, so Period, HeadLedger and Type land on every row and
            ' the report can read them from any row.
            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' With headName fixed to Cash, the first branch is the one taken, giving "Cash Book"
            ' and an empty Type. The else branch labels any other ledger "Ledger Account".
            If headName.Contains("C/A") Or headName.Contains("OD") Or headName.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger='" & headName & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & headName & "',Type='Ledger Account'"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ds = New DataSet
            openingCr = 0 : openingDr = 0
            ' Reads the opening figures from the Ledger row, taking column 8 as the opening debit
            ' and column 9 as the opening credit. Assigning the text to a Double converts it, so
            ' an empty or non-numeric value throws into the outer Catch, and no report is shown.
            st = "select * from Ledger where LName='" & headName & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsopeing As New DataSet
            r = adp.Fill(dsopeing, "cha")
            If r Then
                Dim opendate As String = dsopeing.Tables("cha").Rows(0).Item(7).ToString
                openingDr = (dsopeing.Tables("cha").Rows(0).Item(8).ToString)
                openingCr = (dsopeing.Tables("cha").Rows(0).Item(9).ToString)
            End If
            ds = New DataSet
            ' Transactions strictly before the From date are summed below, carrying the balance
            ' forward to the start of the period.
            st = "SELECT * from L" & obid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)

            r = adp.Fill(ds, "INV")

            prevDr = 0 : prevCr = 0
            Dim i As Integer
            For i = 0 To r - 1
                prevDr += Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                prevCr += Val(ds.Tables("INV").Rows(i).Item(6).ToString)
            Next i
            prevDr += openingDr
            prevCr += openingCr
            ' openingFinal is total debit minus total credit, including the ledger's opening. For
            ' example, an opening Dr of 1000 with earlier Dr 500 and Cr 200 gives 1300, written as
            ' OpenDebit 1300 with OpenDrCr 'Cr'. A result of zero or below goes to OpenCredit as
            ' its absolute value with 'Dr', so -250 gives OpenCredit 250.
            openingFinal = prevDr - prevCr
            If openingFinal > 0 Then
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & openingFinal & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(openingFinal)
            End If

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Reset so that the first lookup's figures don't carry into the override test below.
            openingDr = 0 : openingCr = 0
            Try
                ' Matches only when the ledger's OpenDate falls on or after the From date. In that
                ' case the ledger's own opening date and amounts replace the carried-forward
                ' opening written above. Errors here show a message, but the report still goes on.
                st = "select * from Ledger where LName='" & headName & "' and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                adp = New OleDbDataAdapter(st, cn)
                Dim dsopeing1 As New DataSet()
                r = adp.Fill(dsopeing1, "cha")
                If r Then
                    Dim opendate As String = dsopeing1.Tables("cha").Rows(0).Item(7).ToString
                    openingDr = (dsopeing1.Tables("cha").Rows(0).Item(8).ToString)
                    openingCr = (dsopeing1.Tables("cha").Rows(0).Item(9).ToString)
                    ' A credit-only opening is written to OpenCredit with 'Dr', a debit-only
                    ' opening to OpenDebit with 'Cr', and an all-zero opening leaves the label
                    ' empty.
                    If openingDr = 0 And openingCr <> 0 Then
                        st = "update LedgerPrint set OpenDate='" & opendate & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & openingCr
                    ElseIf openingCr = 0 And openingDr <> 0 Then
                        st = "update LedgerPrint set OpenDate='" & opendate & "',OpenDrCr='Cr',OpenDebit=" & openingDr & ",OpenCredit=0"
                    ElseIf openingCr = 0 And openingDr = 0 Then
                        st = "update LedgerPrint set OpenDate='" & opendate & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"

                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            ds = New DataSet
            ' Every LedgerPrint row is summed for the closing balance, including the placeholder
            ' row, whose amounts are zero. This query is also the first value of stPrint, which is
            ' replaced before the report opens by a query that also orders by vno.
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            closeDr = 0 : closeCr = 0
            Try

                For i = 0 To r - 1
                    closeDr += Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                    closeCr += Val(ds.Tables("INV").Rows(i).Item(6).ToString)
                Next i
                ' Columns 13 and 14 are added once, from row 0 only, not per row. If LedgerPrint
                ' were empty this read would throw, which the placeholder insert guards against. A
                ' failure here is swallowed, and whatever sums were gathered so far are used.
                closeDr += Val(ds.Tables("INV").Rows(0).Item(13).ToString)
                closeCr += Val(ds.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception

            End Try
            ' A closeFinal above 0 is written to CloseCredit with 'Dr'; otherwise its absolute
            ' value goes to CloseDebit with 'Cr'. For example, a total Dr of 5000 and Cr of 3200
            ' give 1800 in CloseCredit.
            closeFinal = closeDr - closeCr
            If closeFinal > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(closeFinal)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(closeFinal) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are shared fields and are set before RepotPRINT is created and
            ' shown. The final query orders by date and then vno, so vouchers on the same day list
            ' in number order.
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on both success and failure, so cn is closed even when a step throws. Every
            ' report handler reopens it if it is closed.
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Lists, in SalePrint, one line per expense ledger that has an empty group name and whose
    ''' LName is not used as any group name. Each line holds that ledger's total debits for the
    ''' period. Ledgers that LedgerId can't find, that have no transactions in the period, or whose
    ''' transaction query fails are skipped.
    ''' </summary>
    Private Sub printPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPur.Click
        Dim i As Integer
        ' Dp starts with one slot that stays empty. Entries are stored from index 1 up to i, which
        ' is why the insert loop runs 1 To i, and i counts the ledgers kept.
        Dim Dp(0) As DenaPauna
        i = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds, ds1 As DataSet
            Dim rowCount, j As Integer
            Dim LedgerName As String
            Dim ob As String
            Dim obid As Integer
            Dim openingCr, openingdr1 As Double
            Dim opendate As String

            ' gName matches both singular and plural spellings of Direct and Indirect Expenses.
            ' Column 1 of each row is the ledger name passed to LedgerId.
            st = "select * from Ledger mm where LName not in(select name from  Ledger where name<>'') and gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name=''"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            rowCount = adp.Fill(ds, "cha")
            LedgerName = ""
            For j = 0 To rowCount - 1
                LedgerName = ds.Tables("cha").Rows(j).Item(1).ToString
                opendate = ds.Tables("cha").Rows(j).Item(5).ToString
                ob = ds.Tables("cha").Rows(j).Item(3).ToString
                obid = LedgerId(LedgerName)
                If obid = 0 Then Continue For
                ds1 = New DataSet
                openingdr1 = 0
                openingCr = 0
                Dim Pauna, pauna1 As Double
                Dim name1 As String
                name1 = ""
                Pauna = 0
                pauna1 = 0
                Try
                    ' Column 5 (Debit) sums into pauna1 and column 6 (Credit) into Pauna. The
                    ' stored amount is the absolute value of pauna1 formatted to two decimals, so
                    ' 1234.5 becomes "1234.50".
                    st = "SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds1, "INV")
                    ' Continue For inside the Try still moves on to the next ledger, so nothing is
                    ' stored for a ledger with no rows in the period.
                    If r = 0 Then Continue For
                    Dim i1 As Integer
                    For i1 = 0 To r - 1
                        pauna1 += Val(ds1.Tables("INV").Rows(i1).Item(5).ToString)
                        Pauna += Val(ds1.Tables("INV").Rows(i1).Item(6).ToString)
                    Next i1
                Catch ex As Exception
                    Continue For
                End Try
                pauna1 += openingdr1
                Pauna += openingCr
                ' i grows only for ledgers that reach this point, and ReDim Preserve extends Dp by
                ' one slot while keeping earlier entries.
                i = i + 1
                ReDim Preserve Dp(i)
                Dp(i) = New DenaPauna
                Dp(i).na = LedgerName
                Dp(i).amt = Format(Math.Abs(pauna1), "0.00")
            Next j
            Dim k As Integer
            Dim totalBh As Double
            totalBh = 0
            For k = 1 To i

                ' The amount goes into the SQL text directly, while the name is bound as a
                ' parameter. totalBh keeps a running sum of the stored amounts.
                st = "insert into SalePrint(Buyer,NetAmt) values(?," & Dp(k).amt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", If(Dp(k).na, ""))
                cmd.ExecuteNonQuery()

                totalBh = totalBh + Dp(k).amt
            Next k


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' This is a separate Try, so the report step runs even if collecting failed, and it
        ' reopens cn if it is closed. Zero-amount lines are removed first. Then the heading,
        ' remark and period text are written to every row, and SalePrint is shown sorted by Buyer.
        Try
            Type = "expRepo"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in DEMO TRADERS PVT.LTD Office',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same Cash book steps as print_Click, except that the opening balance is forced
    ''' to zero. The else branch therefore always runs, writing OpenDrCr 'Dr' with OpenCredit 0, and
    ''' there is no override from the ledger's own opening date. The closing balance comes from the
    ''' period's rows plus columns 13 and 14 of the first row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim obid As Integer
            Dim openingDr, openingCr, openingFinal, closeFinal, closeDr, closeCr, prevDr, prevCr As Double
            Dim ds As DataSet
            Dim headName As String

            If cn.State = ConnectionState.Closed Then cn.Open()
            obid = LedgerId("Cash")
            headName = "Cash"
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into LedgerPrint SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            End If
            Dim ds111 As New DataSet
            st = "select * from LedgerPrint where Lname='" & "Salary, Wages, Bonus & Advance" & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim INVRowCount1 As Integer
            Dim i1 As Integer
            INVRowCount1 = adp.Fill(ds111, "INV")
            Try
                For i1 = 0 To INVRowCount1 - 1
                    Dim invid1, RowCount1 As Integer
                    Dim name11 As String
                    invid1 = Val(ds111.Tables("INV").Rows(i1).Item(0).ToString)
                    Dim ds2 As New DataSet
                    st = "select * from BonusSalaryItem where vNo=" & invid1
                    adp = New OleDbDataAdapter(st, cn)
                    RowCount1 = adp.Fill(ds2, "INV")
                    If RowCount1 = 0 Then Continue For
                    name11 = ds2.Tables("INV").Rows(0).Item(4).ToString
                    st = "update LedgerPrint set Lname=? & '-' & Lname where Lname='" & "Salary, Wages, Bonus & Advance" & "' and vNo=" & invid1
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Lname", name11)
                    cmd.ExecuteNonQuery()

                Next i1
            Catch ex As Exception

            End Try

            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            If headName.Contains("C/A") Or headName.Contains("OD") Or headName.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger='" & headName & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & headName & "',Type='Ledger Account'"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ds = New DataSet
            openingCr = 0 : openingDr = 0
            st = "select * from Ledger where LName='" & headName & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsopeing As New DataSet
            r = adp.Fill(dsopeing, "cha")
            If r Then
                Dim opendate As String = dsopeing.Tables("cha").Rows(0).Item(7).ToString
                openingDr = (dsopeing.Tables("cha").Rows(0).Item(8).ToString)
                openingCr = (dsopeing.Tables("cha").Rows(0).Item(9).ToString)
            End If
            ds = New DataSet
            st = "SELECT * from L" & obid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)

            r = adp.Fill(ds, "INV")

            prevDr = 0 : prevCr = 0
            Dim i As Integer
            For i = 0 To r - 1
                prevDr += Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                prevCr += Val(ds.Tables("INV").Rows(i).Item(6).ToString)
            Next i
            prevDr += openingDr
            prevCr += openingCr
            openingFinal = 0
            If openingFinal > 0 Then
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & openingFinal & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(openingFinal)
            End If

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ds = New DataSet
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds, "INV")
            closeDr = 0 : closeCr = 0
            Try

                For i = 0 To r - 1
                    closeDr += Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                    closeCr += Val(ds.Tables("INV").Rows(i).Item(6).ToString)
                Next i
                closeDr += Val(ds.Tables("INV").Rows(0).Item(13).ToString)
                closeCr += Val(ds.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception

            End Try
            closeFinal = closeDr - closeCr
            If closeFinal > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(closeFinal)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(closeFinal) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub CashBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds an expense report by group. For each distinct non-empty group name among expense
    ''' ledgers, the period debits of all member ledgers are added into one SalePrint line labelled
    ''' with the group name. pauna1 is reset per group, not per ledger, so it accumulates across the
    ''' inner loop. A line is stored for every group, even when every member was skipped. Such lines
    ''' carry 0.00 and are removed by the NetAmt=0 delete.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim i As Integer
        Dim Dp(0) As DenaPauna
        i = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds, ds1, ds2 As DataSet
            Dim rowCount, r1, j As Integer
            Dim LedgerName As String
            Dim ob As String
            Dim obid As Integer
            Dim openingCr, openingdr1 As Double
            Dim opendate As String

            ' Column 0 is the group name. The per-group query below fetches the member ledgers,
            ' whose column 1 gives each ledger's name.
            st = "select distinct name  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name<>''"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            rowCount = adp.Fill(ds, "cha")
            LedgerName = ""
            For j = 0 To rowCount - 1
                LedgerName = ds.Tables("cha").Rows(j).Item(0).ToString
                st = "select *  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@name", LedgerName)
                ds1 = New DataSet
                r1 = adp.Fill(ds1, "cha")
                Dim Pauna, pauna1 As Double
                Dim name, name1 As String
                pauna1 = 0
                Pauna = 0
                Dim k As Integer
                ' A member that LedgerId can't find, that has an empty period, or whose query
                ' fails moves on to the next member without adding anything. Otherwise all its
                ' period debits add to the group's total. For example, members with debits of 300
                ' and 450 give one line of 750.00.
                For k = 0 To r1 - 1
                    name = ds1.Tables("cha").Rows(k).Item(1).ToString
                    opendate = ds1.Tables("cha").Rows(k).Item(5).ToString
                    ob = ds1.Tables("cha").Rows(k).Item(3).ToString
                    obid = LedgerId(name)
                    If obid = 0 Then Continue For
                    ds2 = New DataSet
                    openingdr1 = 0
                    openingCr = 0
                    name1 = ""
                    Try
                        st = "SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                        adp = New OleDbDataAdapter(st, cn)
                        r = adp.Fill(ds2, "INV")
                        If r = 0 Then Continue For
                        Dim i1 As Integer
                        For i1 = 0 To r - 1
                            pauna1 += Val(ds2.Tables("INV").Rows(i1).Item(5).ToString)
                            Pauna += Val(ds2.Tables("INV").Rows(i1).Item(6).ToString)
                        Next i1
                    Catch ex As Exception
                        Continue For
                    End Try
                    pauna1 += openingdr1
                    Pauna += openingCr
                Next k
                i = i + 1
                ReDim Preserve Dp(i)
                Dp(i) = New DenaPauna
                Dp(i).na = LedgerName
                Dp(i).amt = Format(Math.Abs(pauna1), "0.00")
            Next j
            Dim p As Integer
            Dim totalBh As Double
            totalBh = 0
            For p = 1 To i

                st = "insert into SalePrint(Buyer,NetAmt) values(?," & Dp(p).amt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", If(Dp(p).na, ""))
                cmd.ExecuteNonQuery()

                totalBh = totalBh + Dp(p).amt
            Next p


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Type = "expRepo"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in DEMO TRADERS PVT.LTD Office',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same group selection as Button2_Click, but writes one SalePrint line per member
    ''' ledger, labelled with the ledger's own name and holding its period debits. The groups only
    ''' decide which ledgers are visited. Ledgers with no transactions in the period get no line.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim i As Integer
        Dim Dp(0) As DenaPauna
        i = 0
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds, ds1, ds2 As DataSet
            Dim rowCount, r1, j As Integer
            Dim LedgerName As String
            Dim ob As String
            Dim obid As Integer
            Dim openingCr, openingdr1 As Double
            Dim opendate As String

            st = "select distinct name  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name<>''"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            rowCount = adp.Fill(ds, "cha")
            LedgerName = ""
            For j = 0 To rowCount - 1
                LedgerName = ds.Tables("cha").Rows(j).Item(0).ToString
                st = "select *  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@name", LedgerName)
                ds1 = New DataSet
                r1 = adp.Fill(ds1, "cha")

                Dim k As Integer
                For k = 0 To r1 - 1
                    ' Pauna and pauna1 are reset for each ledger, so each line holds only that
                    ' ledger's debits.
                    Dim Pauna, pauna1 As Double
                    Dim name, name1 As String
                    openingdr1 = 0
                    openingCr = 0
                    name = ds1.Tables("cha").Rows(k).Item(1).ToString
                    ob = ds1.Tables("cha").Rows(k).Item(5).ToString
                    opendate = ds1.Tables("cha").Rows(k).Item(3).ToString
                    obid = LedgerId(name)
                    If obid = 0 Then Continue For
                    ds2 = New DataSet
                    Pauna = 0
                    pauna1 = 0
                    name1 = ""
                    Try
                        st = "SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                        adp = New OleDbDataAdapter(st, cn)
                        r = adp.Fill(ds2, "INV")
                        If r = 0 Then Continue For
                        Dim i1 As Integer
                        For i1 = 0 To r - 1
                            pauna1 += Val(ds2.Tables("INV").Rows(i1).Item(5).ToString)
                            Pauna += Val(ds2.Tables("INV").Rows(i1).Item(6).ToString)
                        Next i1
                    Catch ex As Exception
                        Continue For
                    End Try
                    pauna1 += openingdr1
                    Pauna += openingCr
                    i = i + 1
                    ReDim Preserve Dp(i)
                    Dp(i) = New DenaPauna
                    Dp(i).na = name
                    Dp(i).amt = Format(Math.Abs(pauna1), "0.00")
                Next k
            Next j
            Dim p As Integer
            Dim totalBh As Double
            totalBh = 0
            For p = 1 To i

                st = "insert into SalePrint(Buyer,NetAmt) values(?," & Dp(p).amt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", If(Dp(p).na, ""))
                cmd.ExecuteNonQuery()

                totalBh = totalBh + Dp(p).amt
            Next p


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            Type = "expRepo"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint where  NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrint set BankDetails='ACCOUNT HEAD NAME',Remark='Expenditure Details in DEMO TRADERS PVT.LTD Office',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a month-wise expense report by group. One ExpMonthTemp row is created per distinct
    ''' group name. Every period transaction of each member ledger then adds its debit into the
    ''' column for its month. For example, debits of 200 and 50 in two March entries leave MAR at
    ''' 250. Afterwards TOTAL sums the twelve columns, zero-total rows are deleted, and the table is
    ''' shown ordered by Ledger.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from ExpMonthTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds, ds1, ds2 As DataSet
            Dim rowCount, r1, j As Integer
            Dim LedgerName As String
            Dim obid As Integer

            st = "select distinct name  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name<>''"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            rowCount = adp.Fill(ds, "cha")
            LedgerName = ""
            For j = 0 To rowCount - 1
                LedgerName = ds.Tables("cha").Rows(j).Item(0).ToString
                st = "select *  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@name", LedgerName)
                ds1 = New DataSet
                r1 = adp.Fill(ds1, "cha")

                ' The group row is inserted before any updates because every month update finds it
                ' by its Ledger value. It is inserted whether or not any member has transactions.
                st = "insert into ExpMonthTemp(Ledger) values(?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Ledger", LedgerName)
                cmd.ExecuteNonQuery()
                Dim k As Integer
                For k = 0 To r1 - 1
                    Dim name As String
                    name = ds1.Tables("cha").Rows(k).Item(1).ToString
                    obid = LedgerId(name)
                    If obid = 0 Then Continue For
                    ds2 = New DataSet
                    Try
                        st = "SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                        adp = New OleDbDataAdapter(st, cn)
                        r = adp.Fill(ds2, "INV")
                        If r = 0 Then Continue For
                        Dim date1 As String
                        Dim month1 As Integer
                        Dim dr As Double
                        Dim i1 As Integer
                        For i1 = 0 To r - 1
                            ' Column 1 is vDate and column 5 is Debit. Assigning the text to a
                            ' Double throws on non-numeric text, and the Catch below turns that
                            ' into skipping the rest of that ledger.
                            date1 = ds2.Tables("INV").Rows(i1).Item(1).ToString
                            dr = ds2.Tables("INV").Rows(i1).Item(5).ToString
                            ' The month is first read from the two characters starting at index 3,
                            ' which hold it for day-first text such as dd/MM/yyyy. For example,
                            ' the characters "07" give 7 and update JULY. If that text doesn't
                            ' parse or is below 1, CDate parses the whole string and its Month is
                            ' used instead.
                            If Not Integer.TryParse(If(date1.Length >= 5, date1.Substring(3, 2), ""), month1) OrElse month1 < 1 Then month1 = CDate(date1).Month

                            ' Each update adds dr to one month column of the row whose Ledger
                            ' matches the bound group name.
                            Select Case month1
                                Case 1 : st = "update ExpMonthTemp set JAN=JAN+" & dr & " where Ledger=?"
                                Case 2 : st = "update ExpMonthTemp set FEB=FEB+" & dr & " where Ledger=?"
                                Case 3 : st = "update ExpMonthTemp set MAR=MAR+" & dr & " where Ledger=?"
                                Case 4 : st = "update ExpMonthTemp set APRIL=APRIL+" & dr & " where Ledger=?"
                                Case 5 : st = "update ExpMonthTemp set MAY=MAY+" & dr & " where Ledger=?"
                                Case 6 : st = "update ExpMonthTemp set JUNE=JUNE+" & dr & " where Ledger=?"
                                Case 7 : st = "update ExpMonthTemp set JULY=JULY+" & dr & " where Ledger=?"
                                Case 8 : st = "update ExpMonthTemp set AUG=AUG+" & dr & " where Ledger=?"
                                Case 9 : st = "update ExpMonthTemp set SEPT=SEPT+" & dr & " where Ledger=?"
                                Case 10 : st = "update ExpMonthTemp set OCT=OCT+" & dr & " where Ledger=?"
                                Case 11 : st = "update ExpMonthTemp set NOV=NOV+" & dr & " where Ledger=?"
                                Case 12 : st = "update ExpMonthTemp set DEC=DEC+" & dr & " where Ledger=?"
                            End Select
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("@Ledger", LedgerName)
                            cmd.ExecuteNonQuery()
                        Next i1

                    Catch ex As Exception
                    End Try
                Next k
            Next j

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Runs even if collection failed part-way, so whatever was filled is still totalled and
        ' shown. TOTAL must be computed before the delete that tests it.
        Try
            Type = "expRepoMonth"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update ExpMonthTemp set TOTAL=DEC+NOV+OCT+SEPT+AUG+JULY+JUNE+MAY+APRIL+MAR+FEB+JAN"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "delete from ExpMonthTemp where  TOTAL=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from ExpMonthTemp order by Ledger"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Works like Button4_Click, but with one ExpMonthTemp row per member ledger, keyed by the
    ''' ledger's name. A row is inserted only for ledgers that LedgerId finds, and before their
    ''' transactions are read, so a found ledger with an empty period still gets a row.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from ExpMonthTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds, ds1, ds2 As DataSet
            Dim rowCount, r1, j As Integer
            Dim LedgerName As String
            Dim obid As Integer

            st = "select distinct name  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name<>''"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            rowCount = adp.Fill(ds, "cha")
            LedgerName = ""
            For j = 0 To rowCount - 1
                LedgerName = ds.Tables("cha").Rows(j).Item(0).ToString
                st = "select *  from Ledger where gName in('Indirect Expenses','Direct Expenses','Indirect Expense','Direct Expense') and name=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@name", LedgerName)
                ds1 = New DataSet
                r1 = adp.Fill(ds1, "cha")
                Dim k As Integer
                For k = 0 To r1 - 1
                    Dim name As String
                    name = ds1.Tables("cha").Rows(k).Item(1).ToString
                    obid = LedgerId(name)
                    If obid = 0 Then Continue For
                    st = "insert into ExpMonthTemp(Ledger) values(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Ledger", name)
                    cmd.ExecuteNonQuery()
                    ds2 = New DataSet
                    Try
                        st = "SELECT * from L" & obid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                        adp = New OleDbDataAdapter(st, cn)
                        r = adp.Fill(ds2, "INV")
                        If r = 0 Then Continue For
                        Dim date1 As String
                        Dim month1 As Integer
                        Dim dr As Double
                        Dim i1 As Integer
                        For i1 = 0 To r - 1
                            date1 = ds2.Tables("INV").Rows(i1).Item(1).ToString
                            dr = ds2.Tables("INV").Rows(i1).Item(5).ToString
                            If Not Integer.TryParse(If(date1.Length >= 5, date1.Substring(3, 2), ""), month1) OrElse month1 < 1 Then month1 = CDate(date1).Month
                            Select Case month1
                                Case 1 : st = "update ExpMonthTemp set JAN=JAN+" & dr & " where Ledger=?"
                                Case 2 : st = "update ExpMonthTemp set FEB=FEB+" & dr & " where Ledger=?"
                                Case 3 : st = "update ExpMonthTemp set MAR=MAR+" & dr & " where Ledger=?"
                                Case 4 : st = "update ExpMonthTemp set APRIL=APRIL+" & dr & " where Ledger=?"
                                Case 5 : st = "update ExpMonthTemp set MAY=MAY+" & dr & " where Ledger=?"
                                Case 6 : st = "update ExpMonthTemp set JUNE=JUNE+" & dr & " where Ledger=?"
                                Case 7 : st = "update ExpMonthTemp set JULY=JULY+" & dr & " where Ledger=?"
                                Case 8 : st = "update ExpMonthTemp set AUG=AUG+" & dr & " where Ledger=?"
                                Case 9 : st = "update ExpMonthTemp set SEPT=SEPT+" & dr & " where Ledger=?"
                                Case 10 : st = "update ExpMonthTemp set OCT=OCT+" & dr & " where Ledger=?"
                                Case 11 : st = "update ExpMonthTemp set NOV=NOV+" & dr & " where Ledger=?"
                                Case 12 : st = "update ExpMonthTemp set DEC=DEC+" & dr & " where Ledger=?"
                            End Select
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("@Ledger", name)
                            cmd.ExecuteNonQuery()
                        Next i1

                    Catch ex As Exception
                    End Try
                Next k
            Next j

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' As in Button4_Click, TOTAL is computed before zero-total rows are deleted, and the
        ' report is shown ordered by ledger name.
        Try
            Type = "expRepoMonth"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update ExpMonthTemp set TOTAL=DEC+NOV+OCT+SEPT+AUG+JULY+JUNE+MAY+APRIL+MAR+FEB+JAN"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "delete from ExpMonthTemp where  TOTAL=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from ExpMonthTemp order by Ledger"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
