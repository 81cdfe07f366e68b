' A bank-book form: the user picks a bank name, then one of its account numbers from BankMaster,
' and the form builds a ledger name from bank, account type and account number and shows that
' ledger's balance up to the dp2 date. The print button fills the LedgerPrint table with that
' ledger's vouchers between dp1 and dp2, writes the opening, closing, heading and period fields
' onto its rows, and opens RepotPRINT with the query left in stPrint. Every method reuses the
' shared cn, st, adp, r and cmd variables, so each call replaces the previous query state. The
' steps must run in order: toAcno reads toBan.Text, and print reads the leg.Text that the account
' choice sets.
Imports System.Data.OleDb
Public Class BankBook
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The bank list is reloaded from BankMaster, sorted by name, each time the combo is clicked; r
    ''' is the row count returned by Fill and bounds the loop.
    ''' </summary>
    Private Sub toBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.Click
        Try
            st = "select BName from BankMaster order by BName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' Clearing first keeps repeated clicks from adding the same names again.
            toBan.Items.Clear()
            Dim i As Integer
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Lists column 5 of every BankMaster row with the chosen name, so a bank with several accounts
    ''' gives several entries; with no rows, toAcno keeps its old items and the user is warned.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' OleDb binds ? placeholders by position, so the order of AddWithValue calls matters
            ' and the name "?" does not.
            adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                toAcno.Items.Clear()
                Dim i As Integer
                For i = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(i).Item(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If
        Catch ex As Exception
            ' Any exception here gives this fixed message and the exception text is not shown.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub
    ''' <summary>
    ''' Needs both toBan and toAcno filled; puts column 0 of the matching row into idno and uses
    ''' column 2 as the account type to build leg.Text, e.g. bank "X", type "OD", account "123"
    ''' gives "X-OD, 123".
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim ss As String
        ss = "select * from BankMaster where BName=? and AcNo=?"

        adp = New OleDb.OleDbDataAdapter(ss, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)

        Dim ds As DataSet
        ds = New DataSet
        ' No Try here, so a failing query raises out of the event handler.
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        Else
            idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString
        End If
        ' Only the exact values "OD" and "C/A" are accepted; anything else clears leg and Bal and
        ' skips the balance.
        If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
            rd1.Checked = True
            leg.Text = toBan.Text & "-OD, " & toAcno.Text
        ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
            rd2.Checked = True
            leg.Text = toBan.Text & "-C/A, " & toAcno.Text
        Else
            MsgBox("A/C Type Not Given.")
            leg.Text = ""
            Bal.Text = ""
            Exit Sub
        End If
        ' leg.Text must equal a Ledger.Lname exactly, because calBalance finds the ledger by that
        ' name.
        calBalance(leg.Text)
    End Sub
    ''' <summary>
    ''' Balance as of dp2 is the Ledger row's columns 8 and 9 plus columns 5 and 6 of every dated
    ''' row in table L&lt;id&gt;, then debit minus credit plus dAmt. E.g. 1000 and 200 opening, row
    ''' totals 500 and 300, dAmt 50: 1500 - 500 + 50 = 1050.
    ''' </summary>
    Public Sub calBalance(ByVal le As String)
        Dim ds As DataSet
        Dim ln As Integer
        Dim r, i As Integer
        Dim cro, dro As Double
        Try
            ' A result of 0 means no ledger; LedgerId has already shown its own message before
            ' this one.
            ln = LedgerId(le)
            If ln = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            dro = LedgerOpenDebit(le)
            cro = LedgerOpenCredit(le)
            ' Each ledger's vouchers live in a table named "L" plus its id, e.g. id 7 gives L7;
            ' VDate and dp2.Text are both converted with cdate so the comparison is by date, not
            ' by text.
            st = "select * from L" & (ln) & " where cdate(VDate) <= cdate('" & dp2.Text & "')  order by cdate(VDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For i = 0 To r - 1
                ' Val returns 0 for empty or non-numeric cells, so blank amounts add nothing.
                dro = dro + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cro = cro + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            ' The difference goes through the text box and is read back with Val before dAmt is
            ' added.
            Bal.Text = dro - cro
            Bal.Text = Val(Bal.Text) + Val(dAmt.Text)
        Catch ex As Exception
            MsgBox("Error." & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns column 8 of the first Ledger row whose Lname matches, or 0 when none does; after an
    ''' exception the message is shown and the function ends with the Double default of 0.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(8).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as LedgerOpenDebit but returns column 9.
    ''' </summary>
    Function LedgerOpenCredit(ByVal ln As String) As Double

        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(9).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns column 0 of the matching Ledger row; 0 is the not-found signal that calBalance and
    ''' print_Click test for.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                MsgBox("Invalid Ledger-" & ln)
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds the LedgerPrint scratch table for the chosen ledger and period, stamps summary
    ''' fields on it, then opens the report; the outer Finally closes cn on every path, including
    ''' the early Exit Sub returns.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            Dim ln As Integer
            Dim cro, dro As Double
            Try
                If leg.Text = "" Then
                    MsgBox("Select Ledger  Name.")
                    Exit Sub

                End If
                ' The id also goes into idno, whose text names the L table in the insert below.
                ln = LedgerId(leg.Text)
                If ln = 0 Then
                    MsgBox("Select Ledger Correctly.")
                    Exit Sub
                Else
                    idno.Text = ln
                End If
                'before print ...Account's Data
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                ' LedgerPrint is emptied first so only this run's rows are printed.
                st = "delete from LedgerPrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' INSERT with SELECT * and no column list matches columns by position, so
                ' LedgerPrint's leading columns must follow L<id>'s column order.
                st = "insert into LedgerPrint" & _
                      " SELECT * from L" & idno.Text & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDb.OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
                ' With no voucher in the period, one zero-amount row dated dp2 is added so the
                ' later updates and the report still have a row.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                End If
                '+++++++++++++++++ bonus+++++++++
                Dim dc As DataSet
                Dim rBonus As Integer

                dc = New DataSet
                ' Rows posted to the salary ledger get the employee name from column 4 of the
                ' first BonusSalaryItem row with the same vNo, e.g. vNo 12 and employee "A" gives
                ' "A-Salary, Wages, Bonus & Advance".
                st = "select * from LedgerPrint where Lname='Salary, Wages, Bonus & Advance'"
                adp = New OleDbDataAdapter(st, cn)
                rBonus = adp.Fill(dc, "INV")
                Try


                    Dim i, ii As Integer
                    For i = 0 To rBonus - 1
                        ii = Val(dc.Tables("INV").Rows(i).Item(0).ToString)

                        Dim dc1 As DataSet
                        Dim r1 As Integer
                        dc1 = New DataSet
                        st = "select * from BonusSalaryItem where vNo=" & (ii)
                        adp = New OleDbDataAdapter(st, cn)
                        r1 = adp.Fill(dc1, "INV")
                        ' A voucher with no BonusSalaryItem row keeps its plain ledger name.
                        If r1 = 0 Then Continue For
                        Dim empN As String
                        empN = dc1.Tables("INV").Rows(0).Item(4).ToString
                        ' The WHERE on the unchanged name means a vNo that appears twice in dc is
                        ' only prefixed once.
                        st = "update LedgerPrint set Lname=?&'-'&Lname where Lname='Salary, Wages, Bonus & Advance' and vNo=" & (ii)
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", empN)
                        cmd.ExecuteNonQuery()
                    Next

                Catch ex As Exception
                End Try
                ' These updates have no WHERE, so period, heading, opening, closing and remark are
                ' written to every LedgerPrint row.
                st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                Dim head As String
                ' Ledgers whose name contains "C/A", "-OD," or "Cash" get a " Book" heading and a
                ' blank Type; all others are labelled Ledger Account.
                If leg.Text.Contains("C/A") Or leg.Text.Contains("-OD,") Or leg.Text.Contains("Cash") Then
                    st = "update LedgerPrint set HeadLedger=?,Type=''"
                    head = leg.Text & " Book"
                Else
                    st = "update LedgerPrint set HeadLedger=?,Type='Ledger Account'"
                    head = leg.Text
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", head)
                cmd.ExecuteNonQuery()

                ' ------------------------------------------------------------

                Dim ds As DataSet
                ds = New DataSet
                dro = 0
                cro = 0
                Dim day As String = ""

                'Opening of Day ++++++++++++++++++++++++++++++++++++++++++++++++++++++

                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", leg.Text)
                Dim dss As DataSet
                dss = New DataSet
                ' Columns 8 and 9 of the ledger's master row seed the opening sums, and column 4
                ' is kept in day for the available-balance remark.
                r = adp.Fill(dss, "cha")
                If r <> 0 Then
                    Dim opp As String
                    opp = dss.Tables("cha").Rows(0).Item(7).ToString
                    dro = dss.Tables("cha").Rows(0).Item(8).ToString
                    cro = dss.Tables("cha").Rows(0).Item(9).ToString
                    day = dss.Tables("cha").Rows(0).Item(4).ToString
                End If
                ds = New DataSet
                ' Voucher amounts strictly before dp1 plus the master opening give the balance
                ' brought forward to dp1.
                st = "SELECT * from L" & ln & " where cdate(vDate)< cdate('" & dp1.Text & "')"
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds, "INV")
                Dim drt, crt As Double
                drt = 0
                crt = 0
                For i As Integer = 0 To r - 1
                    drt = drt + Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                    crt = crt + Val(ds.Tables("INV").Rows(i).Item(6).ToString)
                Next
                drt = drt + dro
                crt = crt + cro
                Dim net As Double
                net = drt - crt
                ' For a grp containing "Expenses" the sign is flipped. E.g. drt 800, crt 300 gives
                ' net 500, written as OpenDrCr 'Cr' with OpenDebit 500.
                If grp.Text.Contains("Expenses") Then
                    net = -net
                End If
                If net > 0 Then
                    st = "update LedgerPrint set OpenDate='" & dp1.Text _
                        & "',OpenDrCr='Cr',OpenDebit=" & net & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='" & dp1.Text _
                        & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(net)
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                '=============================================+++++++++++++++++++++++++++++++++++++++++++++++++++++++
                dro = 0
                cro = 0
                Try
                    ' When the ledger's OpenDate is on or after dp1, the master opening amounts,
                    ' dated with column 7, replace the computed brought-forward figure; the name
                    ' is quoted by doubling apostrophes because it is concatenated.
                    st = "select * from Ledger where LName='" & leg.Text.Replace("'", "''") & "' and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                    adp = New OleDbDataAdapter(st, cn)
                    ds = New DataSet
                    r = adp.Fill(ds, "cha")
                    If r <> 0 Then
                        Dim opp As String
                        opp = ds.Tables("cha").Rows(0).Item(7).ToString
                        dro = ds.Tables("cha").Rows(0).Item(8).ToString
                        cro = ds.Tables("cha").Rows(0).Item(9).ToString
                        If dro = 0 And cro <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & opp & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & cro
                        ElseIf cro = 0 And dro <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & opp & "',OpenDrCr='Cr',OpenDebit=" & dro & ",OpenCredit=0"
                        ElseIf cro = 0 And dro = 0 Then
                            st = "update LedgerPrint set OpenDate='" & opp & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        End If

                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()

                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                ds = New DataSet
                ' Closing totals add columns 5 and 6 of all rows plus the opening columns 13 and
                ' 14 from the first row, which every row now shares.
                st = "select * from LedgerPrint order by cdate(vDate)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds, "INV")
                Dim ct As Double = 0
                Dim dt As Double = 0
                Try
                    For i As Integer = 0 To r - 1
                        ct = ct + Val(ds.Tables("INV").Rows(i).Item(5).ToString)
                        dt = dt + Val(ds.Tables("INV").Rows(i).Item(6).ToString)
                    Next

                    ct = ct + Val(ds.Tables("INV").Rows(0).Item(13).ToString)
                    dt = dt + Val(ds.Tables("INV").Rows(0).Item(14).ToString)
                Catch ex As Exception
                End Try
                ' E.g. ct 1200 and dt 400 give 800, written as CloseDrCr 'Dr' with CloseCredit
                ' 800.
                Dim closeBal As Double = ct - dt

                If closeBal > 0 Then
                    st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(closeBal)
                Else
                    st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(closeBal) & ",CloseCredit=0"
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                Dim ttb As String = ""
                ' The remark adds or subtracts the closing amount from day, e.g. day 1000 and
                ' closeBal -300 give "Available Balance=700".
                If closeBal > 0 Then
                    ttb = "Available Balance=" & Val(day) + Math.Abs(closeBal)
                Else
                    ttb = "Available Balance=" & Val(day) - Math.Abs(closeBal)

                End If

                st = "update LedgerPrint set Remark='" & ttb & "'"

                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The report form is driven through Module1.Type and stPrint; the final query also
                ' orders rows by Lname within each date.
                Module1.Type = "Ledger"
                st = "select * from LedgerPrint order by cdate(vDate),Lname"
                stPrint = st
                Dim frm As New RepotPRINT

                frm.Show()

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            ' Runs after every path so the connection opened for the commands never stays open.
            cn.Close()
        End Try
    End Sub
    Private Sub BankBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click

    End Sub
End Class
