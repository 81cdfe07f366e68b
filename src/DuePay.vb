' Builds due-payment reports for creditors over the dates in dp1 and dp2, narrowed by the supplier
' in rBuy or the address in rAdd, where a blank or "NA" choice means no narrowing. The per-bill
' report (dueFunc) and the per-party summary (dueFuncSumm) each empty DueRecePrint and refill it.
' The result then goes to a RepotPRINT, the grid dg1, an Excel file, or the closing balances in
' LedgerBalance. Party figures come from the party's own table, named "L" plus the id LedgerId
' returns, and ledgerdetail rebuilds WheatLedgerPrint with a running balance for one party.
' Readers of these scratch tables must call the rebuilding method first, and those methods close
' cn when they finish.
Imports System.Data.OleDb
Public Class DuePay

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function
    ''' <summary>
    ''' Lists bills from the query ss with what is still owed on each. Columns 0, 1, 2 and 9 of each
    ''' row are read as the bill number, the bill date, a text field and the bill amount. Payments
    ''' in the period come from WheatMasterPay. A five-day due date and the overdue days are also
    ''' worked out for each bill.
    ''' </summary>
    Sub dueFunc(ByVal ss As String)
        Try
            ' The connection is opened only when closed, and the Finally block closes it on every
            ' path, including after an error.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Emptying the table first keeps rows from an earlier bill report or party summary out
            ' of this report.
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = ss
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            ' r is the number of bills returned; with none, the loop is skipped and the report
            ' shows only the empty table.
            r = adp.Fill(ds1, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                Dim bill As Long
                Dim tBill, sd, ld, pd As String
                Dim bamt, grAmt, Rs As Double

                ' The bill number passes through text into a Long. A value that is not numeric
                ' throws, the Catch shows it, and the report is not opened, leaving only the rows
                ' written so far.
                bill = ds1.Tables("cha").Rows(i).Item(0).ToString
                ' Pads the bill number to at least four digits after the fy prefix, so bill 27
                ' gives "BILL" & fy & "0027" and bill 12345 keeps all five digits.
                tBill = "BILL" & fy & Format(bill, "0000")
                sd = ds1.Tables("cha").Rows(i).Item(1).ToString
                ld = ds1.Tables("cha").Rows(i).Item(2).ToString
                bamt = ds1.Tables("cha").Rows(i).Item(9).ToString
                ' Only payments with PayDate inside the chosen period count, and "between" takes
                ' in both end dates.
                st = "select sum(PayAmt) from WheatMasterPay where BILL_NO=" & bill & " and cdate(PayDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                adp = New OleDbDataAdapter(st, cn)
                Dim dspay As New DataSet
                adp.Fill(dspay, "cha")
                Rs = 0
                ' SUM over no matching payments gives one row holding Null, which reads as empty
                ' text, so Rs stays 0.
                If dspay.Tables("cha").Rows(0).Item(0).ToString <> "" Then Rs = dspay.Tables("cha").Rows(0).Item(0).ToString
                ' Format rounds to two places and the text is turned back into a Double: a bamt of
                ' 1500 with Rs of 1000.5 gives 499.5.
                grAmt = Format(bamt - Rs, "0.00")

                ' Today's date as text, with day and month padded to two digits and the year to
                ' four, separated by dashes.
                pd = Format(System.DateTime.Now.Day, "00") & "-" & Format(System.DateTime.Now.Month, "00") & "-" & Format(System.DateTime.Now.Year, "0000")

                Dim atime, atime2 As DateTime

                ' The bill date text is converted by the usual culture-dependent rules, and the
                ' due date is set five days later.
                atime = sd
                atime2 = atime.AddDays(5)

                Dim atime3 As DateTime
                atime3 = pd
                Dim over As Integer
                ' Days from the due date to today: a due date ten days back gives 10, and one
                ' still ahead gives a negative count.
                over = DateDiff(DateInterval.Day, atime2, atime3)

                ' Bills not yet due show 0 overdue days instead of a negative number.
                If over < 0 Then over = 0

                ' The values follow DueRecePrint's column order: invoice, date, text field,
                ' amount, paid, pending, the first ten characters of the due date's text, overdue
                ' days and two blanks.
                st = "insert into DueRecePrint values('" & SqlText(tBill) & "','" & SqlText(sd) & "','" & SqlText(ld) & "'," & bamt & "," & Rs & "," & grAmt & ",'" & atime2.ToString.Substring(0, 10) & "','" & over & "','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next
            ' The period is stamped on all rows in one statement after the loop, so every row of
            ' this run carries the same text.
            st = "update DueRecePrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Type and stPrint are set before the RepotPRINT is created, so they already hold this
            ' report's kind and query when it opens.
            Type = "billpay"

            st = "select * from DueRecePrint order by Buyer,Invoice"
            stPrint = st

            Dim rp As New RepotPRINT
            rp.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A supplier choice takes precedence; rAdd is looked at only when rBuy is blank or "NA", and
    ''' with both unset every bill dated in the period is listed.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        If rBuy.Text = "" Or rBuy.Text = "NA" Then
            If rAdd.Text = "" Or rAdd.Text = "NA" Then
                st = "select *  from WheatMaster where cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by BILL_NO"
            Else
                st = "select * from WheatMaster where Address='" & SqlText(rAdd.Text) & "' and cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by BILL_NO"
            End If
        Else
            st = "select * from WheatMaster where Supplier='" & SqlText(rBuy.Text) & "' and cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by BILL_NO"
        End If

        dueFunc(st)
    End Sub

    ''' <summary>
    ''' Fill opens and closes the connection by itself when it is closed, which is why this handler
    ''' never opens cn.
    ''' </summary>
    Private Sub DuePay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        st = "select Lname from Ledger where gname='Sundry Creditors' UNION select Distinct Supplier from WheatMaster order by 1"
        st = "select Lname from Ledger where gName='Sundry Creditors' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        Dim i As Integer
        rBuy.Items.Clear()
        ' "NA" goes in first as the no-filter choice that the click handlers test for.
        rBuy.Items.Add("NA")

        For i = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
        ' UNION drops duplicate addresses between Ledger and WheatMaster, and "order by 1" sorts
        ' on the single returned column.
        st = "select Address from Ledger where gname='Sundry Creditors' UNION select Distinct Address from WheatMaster order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rAdd.Items.Clear()
        rAdd.Items.Add("NA")

        For i = 0 To r - 1
            rAdd.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Builds the same query as print_Click and leads to the same per-bill report.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If rBuy.Text = "" Or rBuy.Text = "NA" Then
            If rAdd.Text = "" Or rAdd.Text = "NA" Then
                st = "select *  from WheatMaster where cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by BILL_NO"
            Else
                st = "select * from WheatMaster where Address='" & SqlText(rAdd.Text) & "' and cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by BILL_NO"
            End If
        Else
            st = "select * from WheatMaster where Supplier='" & SqlText(rBuy.Text) & "' and cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by BILL_NO"
        End If

        dueFunc(st)
    End Sub

    ''' <summary>
    ''' Picks the creditor names to summarise with the same supplier-before-address rule, rebuilds
    ''' DueRecePrint, shows it in dg1 and opens the summary report.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If rBuy.Text = "" Or rBuy.Text = "NA" Then
            If rAdd.Text = "" Or rAdd.Text = "NA" Then
                st = "select Lname from Ledger where gName='Sundry Creditors' order by 1"
            Else
                st = "select Lname from Ledger where Address='" & SqlText(rAdd.Text) & "' and gName='Sundry Creditors' order by 1"
            End If
        Else
            st = "select Lname from Ledger where Lname='" & SqlText(rBuy.Text) & "' and gName='Sundry Creditors' order by 1"
        End If

        ' dueFuncSumm closes cn when it returns; the Fill below opens and closes it again by
        ' itself.
        dueFuncSumm(st)
        ' NetAmt is renamed so the grid header reads BillAmt_With_PrevBal.
        st = "select Buyer, NetAmt as BillAmt_With_PrevBal, RecAmt, PendingAmt   from DueRecePrint order by Buyer,Invoice"
        adp = New OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        adp.Fill(dsDepo, "cha")
        ' The grid shows the "cha" table once DataMember names it after the fill.
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"

        ' Excel export becomes available only after a summary has been built.
        exp_excel.Enabled = True
        Type = "billpaySumm"

        st = "select * from DueRecePrint order by Buyer,Invoice"
        stPrint = st

        ' This local r is the report form and hides the shared row count r inside this handler.
        Dim r As New RepotPRINT
        r.Show()

    End Sub
    ''' <summary>
    ''' Rebuilds DueRecePrint with one row per ledger name in column 0 of ss, holding the credit
    ''' total, the debit total and their difference; for debtors (DueRece) the debit total, the
    ''' credit total and their difference.
    ''' </summary>
    Sub dueFuncSumm(ByVal ss As String, Optional ByVal debtors As Boolean = False)
        ' pname is declared outside the Try so the error message can name the party being
        ' processed when the failure happened.
        Dim pname As String = ""
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim r1 As Integer = adp.Fill(ds2, "cha")
            Dim i As Integer
            For i = 0 To r1 - 1
                pname = ds2.Tables("cha").Rows(i).Item(0).ToString
                Dim lid As Integer
                ' Names with no Ledger row give an id of 0 and are skipped, so they get no summary
                ' row.
                lid = LedgerId(pname)
                If lid = 0 Then Continue For
                ' LedgerPrint is emptied for each party so it holds only that party's entries.
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' For id 12 the entries come from table L12. rr counts the rows copied, and that
                ' count picks between the two ways of building the summary row below.
                st = "insert into LedgerPrint SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDbCommand(st, cn)
                Dim rr As Integer
                rr = cmd.ExecuteNonQuery()

                Dim ds3 As New DataSet
                Dim op, cr, ob, os, oc As Double
                ob = 0 : os = 0
                ' When Ledger has no row for the name, ob and os stay 0.
                st = "select * from Ledger where LName='" & SqlText(pname) & "'"
                adp = New OleDbDataAdapter(st, cn)
                Dim d31 As New DataSet
                r = adp.Fill(d31, "cha")
                If r <> 0 Then
                    Dim od As String
                    od = d31.Tables("cha").Rows(0).Item(7).ToString
                    ob = d31.Tables("cha").Rows(0).Item(8).ToString
                    os = d31.Tables("cha").Rows(0).Item(9).ToString
                End If

                ' With no entries in the period, the summary uses the stored ob and os plus the
                ' entries before the start date: os 50000 and ob 20000 leave 30000 pending.
                If rr = 0 Then
                    st = "SELECT * from L" & lid & " where cdate(vDate)< cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    r = adp.Fill(ds3, "INV")
                    ' Val reads the leading number of the text, so a blank or non-numeric amount
                    ' counts as 0.
                    For j As Integer = 0 To r - 1
                        ob = ob + Val(ds3.Tables("INV").Rows(j).Item(5).ToString)
                        os = os + Val(ds3.Tables("INV").Rows(j).Item(6).ToString)
                    Next
                    ' In a single-line If every colon-separated statement belongs to the Then
                    ' part, so the whole swap through oc happens only for debtors.
                    If debtors Then oc = ob : ob = os : os = oc
                    ' Amounts go in unquoted as numbers, after two blank text columns and the
                    ' party name.
                    st = "insert into DueRecePrint values('','','" & SqlText(pname) & "'," & os & "," & ob & "," & os - ob & ",'','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Else
                    ds3 = New DataSet
                    st = "SELECT * from L" & lid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds3, "INV")
                    op = 0 : cr = 0
                    Dim j As Integer
                    For j = 0 To r - 1
                        op = op + Val(ds3.Tables("INV").Rows(j).Item(5).ToString)
                        cr = cr + Val(ds3.Tables("INV").Rows(j).Item(6).ToString)
                    Next
                    ' oc covers every entry before the start date, plus the stored ledger
                    ' amounts. Debits of 70000 plus ob 5000, against credits of
                    ' 60000 plus os 0, give oc = 15000, written as 'Cr' in OpenDebit.
                    op = op + ob : cr = cr + os
                    'Update Opening Bal CB St
                    oc = op - cr
                    ' An oc of zero or less is written as 'Dr', and exactly zero puts 0 in both
                    ' opening columns.
                    If oc > 0 Then
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & oc & ",OpenCredit=0"
                    Else
                        st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(oc)
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    ob = 0 : os = 0
                    ' An error here is shown but does not stop the party's summary row from being
                    ' written.
                    Try
                        st = "select * from Ledger where LName='" & SqlText(pname) & "'"
                        adp = New OleDbDataAdapter(st, cn)
                        Dim d7 As New DataSet
                        r = adp.Fill(d7, "cha")
                        If r <> 0 Then
                            Dim od As String
                            od = d7.Tables("cha").Rows(0).Item(7).ToString
                            ob = d7.Tables("cha").Rows(0).Item(8).ToString
                            os = d7.Tables("cha").Rows(0).Item(9).ToString
                            ' These branches set only the open date, and when ob and os are both
                            ' non-zero no branch builds an update, so the opening written from oc
                            ' above is not replaced.
                            If ob = 0 And os <> 0 Then
                                st = "update LedgerPrint set OpenDate='" & od & "'"
                            ElseIf os = 0 And ob <> 0 Then
                                st = "update LedgerPrint set OpenDate='" & od & "'"
                            ElseIf os = 0 And ob = 0 Then
                                st = "update LedgerPrint set OpenDate='" & od & "'"
                            End If
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try

                    ds3 = New DataSet
                    st = "select * from LedgerPrint order by cdate(vDate)"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    ' The totals cover every LedgerPrint row of this party, and at least one
                    ' exists because rr was not zero.
                    r = adp.Fill(ds3, "INV")
                    Dim ltotal, Rtotal, Balan As Double
                    ltotal = 0 : Rtotal = 0
                    Try
                        For j = 0 To r - 1
                            ltotal = ltotal + Val(ds3.Tables("INV").Rows(j).Item(5).ToString)
                            Rtotal = Rtotal + Val(ds3.Tables("INV").Rows(j).Item(6).ToString)
                        Next
                        ' The opening amounts in columns 13 and 14 are taken from row 0 only,
                        ' since the earlier update wrote the same opening into every row. If that
                        ' read fails, the empty Catch leaves the totals without it.
                        ltotal = ltotal + Val(ds3.Tables("INV").Rows(0).Item(13).ToString)
                        Rtotal = Rtotal + Val(ds3.Tables("INV").Rows(0).Item(14).ToString)
                    Catch ex As Exception

                    End Try

                    ' The balance is the credit total minus the debit total, so 80000 against
                    ' 30000 gives 50000 (for debtors the debit total less the credit total).
                    If debtors Then Balan = ltotal : ltotal = Rtotal : Rtotal = Balan
                    Balan = Rtotal - ltotal

                    st = "Update SalePrint set NetAmt=" & ltotal & ",LessAmt=" & Rtotal & ",Amount=" & Balan & " where Buyer='" & SqlText(pname) & "'"
                    ' Only this party's SalePrint rows with BrandName 'pay' change; when none
                    ' match, nothing is updated.
                    st = "Update SalePrint set OtherChargeAmt=" & Rtotal & ",OtherChargeAmt2=" & ltotal & ",NetAmount=" & Balan & " where Buyer='" & SqlText(pname) & "' and BrandName='pay'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    ' Rtotal, ltotal and Balan go in the same positions as os, ob and os - ob in
                    ' the other branch, so both branches fill the same columns.
                    st = "insert into DueRecePrint values('','','" & SqlText(pname) & "'," & Rtotal & "," & ltotal & "," & Balan & ",'','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If

            Next
            ' The period is stamped on every summary row after the loop.
            st = "update DueRecePrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(pname & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns column 0 of the first Ledger row with this name, read through Val. With no row, or
    ''' on an error, it returns 0, which callers take to mean that no ledger exists.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname='" & SqlText(ln) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsl As New DataSet
            r = adp.Fill(dsl, "cha")
            If r <> 0 Then
                LedgerId = Val(dsl.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Releases an Excel COM object. Failures are caught so the caller's cleanup goes on, and
    ''' GC.Collect runs in every case.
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
    ''' Rebuilds the summary with the current filters and writes dg1 to a single worksheet, then
    ''' opens the saved file in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim h_date As String = dp1.Text & "-To-" & dp2.Text
        Dim fileName As String
        If rBuy.Text = "" Or rBuy.Text = "NA" Then
            If rAdd.Text = "" Or rAdd.Text = "NA" Then
                st = "select Lname from Ledger where gName='Sundry Creditors' order by 1"
            Else
                st = "select Lname from Ledger where Address='" & SqlText(rAdd.Text) & "' and gName='Sundry Creditors' order by 1"
            End If
        Else
            st = "select Lname from Ledger where Lname='" & SqlText(rBuy.Text) & "' and gName='Sundry Creditors' order by 1"
        End If

        ' This refreshes DueRecePrint and reloads dg1 from it, so the sheet gets the summary for
        ' the current period and filter.
        dueFuncSumm(st)
        st = "select Buyer, NetAmt as BillAmt_With_PrevBal, RecAmt, PendingAmt   from DueRecePrint order by Buyer,Invoice"
        adp = New OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        adp.Fill(dsDepo, "cha")
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Try

            Dim oSheet(3) As Microsoft.Office.Interop.Excel.Worksheet

            Dim missing As Object = System.Reflection.Missing.Value
            oExcel = New Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet0 As Microsoft.Office.Interop.Excel.Worksheet
            Dim I, j As Integer
            oBooks = oExcel.Workbooks.Add(missing)
            oSheet0 = oBooks.Sheets("sheet1")
            ' Three more worksheets are added to the workbook, and data goes only to the sheet
            ' named sheet1.
            For I = 0 To 2 'add three sheets
                oSheet(I) = New Microsoft.Office.Interop.Excel.Worksheet
                oBooks.Worksheets.Add(3, , , )
            Next
            ' Row 1 gets the grid headers, and data rows start at row 2.
            For i = 0 To dg1.ColumnCount - 1
                oSheet0.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next
            ' The grid's last row is left out; in a grid that lets users add rows, that row is the
            ' blank new row.
            For j = 0 To dg1.RowCount - 2
                For i = 0 To dg1.ColumnCount - 1
                    ' A leading apostrophe makes Excel keep the text as typed instead of turning
                    ' it into a date or number. None of the four summary headers contains "dat" or
                    ' "code", so every cell is written plain.
                    If dg1.Columns(i).HeaderText.ToLower.Contains("dat") Then
                        oSheet0.Cells(j + 2, i + 1) = "'" & dg1.Item(i, j).Value.ToString
                    Else
                        oSheet0.Cells(j + 2, i + 1) = dg1.Item(i, j).Value.ToString
                    End If
                    If dg1.Columns(i).HeaderText.ToLower.Contains("code") Then
                        oSheet0.Cells(j + 2, i + 1) = "'" & dg1.Item(i, j).Value.ToString
                    End If
                Next
            Next
            ' The file name holds both period texts, so exporting the same period again targets
            ' the same file.
            fileName = "E:\DuePayable-" & h_date & ".xls"
            oSheet0.Cells.EntireColumn.AutoFit()
            ' Saving through the sheet writes the whole workbook to the file.
            oSheet0.SaveAs(fileName)
            oBooks.Close()
            releaseObject(oBooks)
            releaseObject(oSheet0)
            MsgBox("You can find the file " & fileName)
            ' The file is reopened in a separate Excel process, while the Finally block quits the
            ' instance used for writing it.
            System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Excel is quit also when the export fails, so no hidden Excel stays running.
            If oExcel IsNot Nothing Then
                oExcel.DisplayAlerts = False
                oExcel.Quit()
                releaseObject(oExcel)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Asks for a sheet count and fills that many new sheets with a fixed header row and a 3 by 4
    ''' block of values. For k 1, j 2 and sheet 3 the block holds "123".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim No As Integer
        Dim I As Integer
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application

        If xlApp Is Nothing Then
            MessageBox.Show("Excel is not properly installed!!")
            Exit Sub
        End If
        Dim xlBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add()
        Dim xlSheet As New Microsoft.Office.Interop.Excel.Worksheet()
        ' Input that is not a whole number closes the workbook without saving and quits Excel
        ' before any sheet is added.
        If Not Integer.TryParse(InputBox("enter no of sheet="), No) Then
            xlBook.Close(False)
            xlApp.Quit()
            releaseObject(xlBook)
            releaseObject(xlApp)
            Exit Sub
        End If
        ' Sheets added without a Before or After go before the active sheet, so indexes 1 to No
        ' reach the new ones.
        xlSheet = xlApp.Worksheets.Add(Count:=No)

        For I = 1 To No
            xlApp.Visible = True
            xlSheet = xlBook.Worksheets(I)
            xlSheet.Activate()
            xlBook.Sheets(I).Name = ("sh-" & I)
            xlSheet.Cells(1, 1).Value = "EmpNo"
            xlSheet.Cells(1, 2).Value = "EmpName"
            xlSheet.Cells(1, 3).Value = "HireDate"
            xlSheet.Cells(1, 4).Value = "VacNo"
            xlSheet.Cells(1, 5).Value = "VacName"
            xlSheet.Cells(1, 6).Value = "VacDaysNo"
            xlSheet.Cells(1, 7).Value = "BalanceDate"
            xlSheet.Cells(1, 8).Value = "DueDate"
            xlSheet.Cells(1, 9).Value = "Bal"
            xlSheet.Cells(1, 10).Value = "ToDate"
            Dim k, j As Integer
            For k = 0 To 2
                For j = 0 To 3
                    xlSheet.Cells(k + 3, j + 1) = k & j & I

                Next
            Next
        Next
        ' xlWorkbookNormal saves in the older .xls workbook format.
        xlBook.SaveAs("e:\Vacations.xls", Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal, , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
        xlBook.Close(True)
        xlApp.Quit()
        releaseObject(xlBook)
        releaseObject(xlApp)
        MsgBox("done")

    End Sub
    ''' <summary>
    ''' Builds a workbook with an Index sheet listing every creditor's totals, each name linked to a
    ''' Party_n sheet that holds that party's ledger for the period.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim oXL As Microsoft.Office.Interop.Excel.Application = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            st = "select Lname from Ledger where gName='Sundry Creditors' order by 1"
            ' Every creditor is summarised here, whatever rBuy and rAdd hold.
            dueFuncSumm(st)
            st = "select Buyer, NetAmt as BillAmt_With_PrevBal, RecAmt, PendingAmt   from DueRecePrint order by Buyer,Invoice"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsP As New DataSet
            Dim rc As Integer = adp.Fill(dsP, "cha")
            ' Leaving inside the Try still runs the Finally, so the cursor is reset, and Excel has
            ' not been started yet.
            If rc = 0 Then
                MsgBox("No Record Found.")
                Exit Sub
            End If
            ' One sheet for the index plus one for each party: three parties need four sheets.
            Dim row1 As Integer = rc + 1
            oXL = New Microsoft.Office.Interop.Excel.Application
            If oXL Is Nothing Then
                MessageBox.Show("Excel is not properly installed!!")
                Exit Sub
            End If
            Dim oWB As Microsoft.Office.Interop.Excel.Workbook = oXL.Workbooks.Add()
            Dim oSheet As New Microsoft.Office.Interop.Excel.Worksheet()
            ' The added sheets come first, and the loop names them Index, Party_1, Party_2 and so
            ' on.
            oSheet = oXL.Worksheets.Add(Count:=row1)
            For i As Integer = 1 To row1
                oSheet = oWB.Worksheets(i)
                oSheet.Activate()
                If i = 1 Then
                    oWB.Sheets(i).Name = ("Index")
                Else
                    oWB.Sheets(i).Name = ("Party_" & (i - 1))
                End If
            Next
            ' Removes the sheets named Sheet1, Sheet2 and Sheet3, which the renaming loop left
            ' alone.
            If rc <> 0 Then
                oWB.Sheets("Sheet1").Delete()
                oWB.Sheets("Sheet2").Delete()
                oWB.Sheets("Sheet3").Delete()
            End If

            oSheet = oWB.Worksheets(1)
            oSheet.Activate()
            oSheet.Cells(1, 1).Value = "SL.No"
            oSheet.Cells(1, 2).Value = "Party Name"
            oSheet.Cells(1, 3).Value = "Bill-Amt+Prev-Amt"
            oSheet.Cells(1, 4).Value = "Payment Amount"
            oSheet.Cells(1, 5).Value = "Pending Amount"

            Dim sumAmt, sumPAmt, sumPen As Double
            sumAmt = 0
            sumPAmt = 0
            sumPen = 0
            ' Party i goes on row i + 2, so three parties fill rows 2 to 4 and the totals land on
            ' row 5.
            For i As Integer = 0 To rc - 1
                oSheet.Cells(i + 2, 1).Value = "P-" & (i + 1)
                oSheet.Cells(i + 2, 2).Value = dsP.Tables("cha").Rows(i).Item(0).ToString
                oSheet.Cells(i + 2, 3).Value = dsP.Tables("cha").Rows(i).Item(1).ToString
                oSheet.Cells(i + 2, 4).Value = dsP.Tables("cha").Rows(i).Item(2).ToString
                oSheet.Cells(i + 2, 5).Value = dsP.Tables("cha").Rows(i).Item(3).ToString

                sumAmt = sumAmt + Val(dsP.Tables("cha").Rows(i).Item(1).ToString)
                sumPAmt = sumPAmt + Val(dsP.Tables("cha").Rows(i).Item(2).ToString)
                sumPen = sumPen + Val(dsP.Tables("cha").Rows(i).Item(3).ToString)
                Dim oBook = oWB.Worksheets(1)
                ' The link takes the party name as its text and jumps to A1 of Party_(i+1). This
                ' holds only because the detail loop below reads parties in the same Buyer order.
                oBook.Hyperlinks.Add(Anchor:=oSheet.Cells(i + 2, 2), Address:="", SubAddress:="Party_" & (i + 1) & "!A1", ScreenTip:="Details of Ledger.", TextToDisplay:=oSheet.Cells(i + 2, 2).Value)


            Next
            oSheet.Cells(rc + 2, 2).Value = "TOTAL ::"
            oSheet.Cells(rc + 2, 3).Value = sumAmt
            oSheet.Cells(rc + 2, 4).Value = sumPAmt
            oSheet.Cells(rc + 2, 5).Value = sumPen
            oSheet.Cells.EntireColumn.AutoFit()

            st = "select Buyer  from DueRecePrint order by Buyer"
            adp = New OleDbDataAdapter(st, cn)
            Dim d9 As New DataSet
            Dim da As Integer = adp.Fill(d9, "cha")
            Dim j As Integer
            For j = 0 To da - 1

                Dim party As String
                party = d9.Tables("cha").Rows(j).Item(0).ToString

                ' ledgerdetail rebuilds WheatLedgerPrint for this party and closes cn; the Fill
                ' below opens it again by itself.
                Call ledgerdetail(party)

                st = "select * from WheatLedgerPrint"
                adp = New OleDbDataAdapter(st, cn)
                Dim d1 As New DataSet
                Dim lc As Integer = adp.Fill(d1, "cha")


                ' The first sheet is the index, so party j is written to sheet j + 2, which is
                ' Party_(j+1).
                oSheet = oWB.Worksheets(j + 2)
                oSheet.Activate()
                oSheet.Cells(1, 1).Value = "LEDGER"
                oSheet.Cells(2, 1).Value = party
                oSheet.Cells(1, 2).Value = "DATE"
                oSheet.Cells(1, 3).Value = "Particulars"
                oSheet.Cells(1, 4).Value = "Voucher"
                oSheet.Cells(1, 5).Value = "Vehicle"
                oSheet.Cells(1, 6).Value = "Weight KG"
                oSheet.Cells(1, 7).Value = "Rate/KG"
                oSheet.Cells(1, 8).Value = "Debit  Amount"
                oSheet.Cells(1, 9).Value = "Credit  Amount"
                oSheet.Cells(1, 10).Value = "Balance"

                Dim drTot, ctot As Double
                drTot = 0
                ctot = 0
                Dim i As Integer
                ' Ledger rows begin at row 2 but use columns 2 to 10, so the party name in A2 is
                ' kept. Columns 0 and 3 to 10 follow the order in which ledgerdetail inserts date,
                ' particulars, voucher, the three WheatMaster fields, debit, credit and balance.
                For i = 0 To lc - 1
                    oSheet.Cells(i + 2, 2).Value = d1.Tables("cha").Rows(i).Item(0).ToString
                    oSheet.Cells(i + 2, 3).Value = d1.Tables("cha").Rows(i).Item(3).ToString
                    oSheet.Cells(i + 2, 4).Value = d1.Tables("cha").Rows(i).Item(4).ToString
                    oSheet.Cells(i + 2, 5).Value = d1.Tables("cha").Rows(i).Item(5).ToString
                    oSheet.Cells(i + 2, 6).Value = d1.Tables("cha").Rows(i).Item(6).ToString
                    oSheet.Cells(i + 2, 7).Value = d1.Tables("cha").Rows(i).Item(7).ToString
                    oSheet.Cells(i + 2, 8).Value = d1.Tables("cha").Rows(i).Item(8).ToString
                    oSheet.Cells(i + 2, 9).Value = d1.Tables("cha").Rows(i).Item(9).ToString
                    oSheet.Cells(i + 2, 10).Value = d1.Tables("cha").Rows(i).Item(10).ToString
                    drTot = drTot + Val(d1.Tables("cha").Rows(i).Item(8).ToString)
                    ctot = ctot + Val(d1.Tables("cha").Rows(i).Item(9).ToString)
                Next
                ' After the loop i equals lc, so the totals sit just below the last entry, on row
                ' 2 when the ledger is empty.
                oSheet.Cells(i + 2, 1).Value = "TOTAL ::"
                oSheet.Cells(i + 2, 8).Value = drTot
                oSheet.Cells(i + 2, 9).Value = ctot
                oSheet.Cells.EntireColumn.AutoFit()
            Next
            oSheet = oWB.Worksheets(1)
            oSheet.Activate()
            ' The file goes in the program's folder and is named from the end-date text.
            Dim fileName As String = Application.StartupPath & "\" & dp2.Text & "-Payable.xls"
            oWB.SaveAs(fileName, Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookNormal, , , , , Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange)
            ' Close(True) saves the workbook again before the Finally block quits Excel.
            oWB.Close(True)
            releaseObject(oWB)
            System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If oXL IsNot Nothing Then
                oXL.DisplayAlerts = False
                oXL.Quit()
                releaseObject(oXL)
            End If
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Fills WheatLedgerPrint with an opening-balance row and one row for each entry of the party
    ''' in the period, each with a running balance. Vehicle, weight and rate values are looked up
    ''' from WheatMaster by voucher number.
    ''' </summary>
    Sub ledgerdetail(ByVal buy As String)

        Dim d2 As New DataSet
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            Dim lid As Integer
            Dim rc As Integer
            lid = LedgerId(buy)
            Dim ds3 As New DataSet
            Dim op, cr, ob, os, oc As Double
            ob = 0 : os = 0
            st = "select * from Ledger where LName='" & SqlText(buy) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim d31 As New DataSet
            rc = adp.Fill(d31, "cha")
            If rc <> 0 Then
                Dim od As String
                od = d31.Tables("cha").Rows(0).Item(7).ToString
                ob = d31.Tables("cha").Rows(0).Item(8).ToString
                os = d31.Tables("cha").Rows(0).Item(9).ToString
            End If
            ds3 = New DataSet
            ' The opening here counts only entries before the start date, as dueFuncSumm does.
            st = "SELECT * from L" & lid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)
            rc = adp.Fill(ds3, "INV")
            op = 0 : cr = 0
            Dim j As Integer
            For j = 0 To rc - 1
                op = op + Val(ds3.Tables("INV").Rows(j).Item(5).ToString)
                cr = cr + Val(ds3.Tables("INV").Rows(j).Item(6).ToString)
            Next
            ' Opening debits op 12000 against credits cr 9000 give oc 3000, labelled 'Cr' and put
            ' in oDr, which matches dueFuncSumm's opening rule.
            op = op + ob : cr = cr + os
            'Update Opening Bal CB St
            oc = op - cr
            Dim oDrCr As String = ""
            Dim oDr, oCr As Double
            oDr = 0 : oCr = 0
            If oc > 0 Then
                oDrCr = "Cr" : oDr = oc
            Else
                oDrCr = "Dr" : oCr = Math.Abs(oc)
            End If


            Dim i, j2 As Integer
            st = "select * from PurchaseTemp order by cdate(SDate),SLNO"
            st = "SELECT * from L" & lid & " order by cdate(vDate),vNo"
            st = "SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim k5 As New DataSet
            rc = adp.Fill(k5, "cha")
            ' An upper bound of rc + 1 gives rc + 2 slots; slot 0 holds the opening and slots 1 to
            ' rc hold the entries in date and voucher order.
            Dim ledgArr(rc + 1) As ledg
            ledgArr(0).fd0 = 0
            ledgArr(0).fd1 = dp1.Text
            ledgArr(0).fd2 = oDrCr                         'Dr -Cr
            ledgArr(0).fd3 = buy
            ledgArr(0).fd4 = oDrCr                         'Dr - Cr
            ledgArr(0).fd5 = oDr
            ledgArr(0).fd6 = oCr
            ledgArr(0).fd7 = "Opening Balance"
            ledgArr(0).fd8 = 0
            ledgArr(0).fd9 = ""
            ledgArr(0).fd10 = 0
            ledgArr(0).fd11 = 0
            For i = 0 To rc - 1
                ledgArr(i + 1).fd0 = k5.Tables("cha").Rows(i).Item(0).ToString
                ledgArr(i + 1).fd1 = k5.Tables("cha").Rows(i).Item(1).ToString
                ledgArr(i + 1).fd2 = k5.Tables("cha").Rows(i).Item(2).ToString
                ledgArr(i + 1).fd3 = k5.Tables("cha").Rows(i).Item(3).ToString
                ledgArr(i + 1).fd4 = k5.Tables("cha").Rows(i).Item(4).ToString
                ' Debit and credit are kept as text with three decimals, which later becomes
                ' numbers in the running balance and the insert.
                ledgArr(i + 1).fd5 = Format(Val(k5.Tables("cha").Rows(i).Item(5).ToString), "0.000")
                ledgArr(i + 1).fd6 = Format(Val(k5.Tables("cha").Rows(i).Item(6).ToString), "0.000")
                ledgArr(i + 1).fd7 = k5.Tables("cha").Rows(i).Item(7).ToString
                ledgArr(i + 1).fd8 = 0
                ' The voucher number fd0 goes unquoted, so it is matched as a number. When no
                ' WheatMaster row matches, the three fields are blank or 0.
                st = "select  * from WheatMaster where VNo=" & ledgArr(i + 1).fd0
                adp = New OleDbDataAdapter(st, cn)
                Dim d4 As New DataSet
                j2 = adp.Fill(d4, "cha")
                If j2 <> 0 Then
                    ledgArr(i + 1).fd9 = d4.Tables("cha").Rows(0).Item(4).ToString
                    ledgArr(i + 1).fd10 = d4.Tables("cha").Rows(0).Item(7).ToString
                    ledgArr(i + 1).fd11 = d4.Tables("cha").Rows(0).Item(8).ToString
                Else
                    ledgArr(i + 1).fd9 = ""
                    ledgArr(i + 1).fd10 = 0
                    ledgArr(i + 1).fd11 = 0
                End If
            Next
            ' Each balance is the previous one plus credit minus debit. An opening oDr of 3000
            ' gives -3000, and a following credit of 5000 brings it to 2000.
            For i = 0 To rc
                If i = 0 Then
                    ledgArr(i).fd8 = ledgArr(i).fd6 - ledgArr(i).fd5
                Else
                    ledgArr(i).fd8 = ledgArr(i - 1).fd8 + ledgArr(i).fd6 - ledgArr(i).fd5
                End If
            Next
            For i = 0 To rc
                ' Column order: date, party, blank, particulars, voucher, the three WheatMaster
                ' fields, debit, credit, balance and four blanks.
                st = "INSERT INTO WheatLedgerPrint VALUES('" & ledgArr(i).fd1 & "','" & SqlText(buy) & "','','" & SqlText(ledgArr(i).fd7) & "'," & ledgArr(i).fd0 & ",'" & SqlText(ledgArr(i).fd9) & "'," & ledgArr(i).fd10 & "," & ledgArr(i).fd11 & "," & ledgArr(i).fd5 & "," & ledgArr(i).fd6 & "," & ledgArr(i).fd8 & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next

            ' Rows with no debit or credit go after the balances are worked out, so the rows that
            ' remain keep their running figures. An opening of exactly zero is removed here too.
            st = "Delete FROM  WheatLedgerPrint WHERE Debit=0 and Credit=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Every remaining row gets the same period note.
            st = "Update WheatLedgerPrint set Note1='Period: " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select * from WheatLedgerPrint"
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves every creditor's pending amount from a fresh summary as a closing balance in
    ''' LedgerBalance, in place of the one saved before for that creditor.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Cursor = Cursors.WaitCursor
        st = "select Lname from Ledger where gName='Sundry Creditors' order by 1"
        ' dueFuncSumm closes cn on return, which is why the connection is reopened below.
        dueFuncSumm(st)
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim ds As DataSet
            Dim cnt As Integer
            st = "select Buyer, NetAmt, RecAmt, PendingAmt   from DueRecePrint"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            cnt = adp.Fill(ds, "cha")

            ' Leaving here still runs the Finally, which closes cn and restores the cursor.
            If cnt = 0 Then
                MsgBox("No Record Found.")
                Exit Sub
            End If

            Dim i As Integer
            ' A row saved by an earlier click for the same name is removed before the new one goes in,
            ' so each creditor keeps one closing balance.
            For i = 0 To cnt - 1
                Dim pname As String
                Dim amt As Double
                pname = ds.Tables("cha").Rows(i).Item(0).ToString
                ' Column 3 is PendingAmt, the balance worked out by dueFuncSumm.
                amt = ds.Tables("cha").Rows(i).Item(3).ToString
                st = "delete from LedgerBalance where Lname=? and gName='Sundry Creditors'"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pname)
                cmd.ExecuteNonQuery()

                ' A pending amount of zero or more goes in the third value, and a negative one
                ' goes as its absolute value in the second: -250 is saved as 250 and 0.
                If amt >= 0 Then
                    st = "insert into LedgerBalance values('" & SqlText(pname) & "',0," & amt & ",'Sundry Creditors')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Else
                    st = "insert into LedgerBalance values('" & SqlText(pname) & "'," & Math.Abs(amt) & ",0,'Sundry Creditors')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
            Next
            MsgBox("Save Sundry Creditors=" & cnt)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub
End Class
