' This partial form class saves an expense payment voucher and fills the form's lists from the
' Ledger and BankMaster tables. save_Click checks the form and calls VoucherSave. It writes one
' detail row into the item table of the first visible panel, adds a BankItem row for rd22
' payments, then posts a Cr row and a Dr row into the tables named "L" plus each ledger's
' LedgerId. dispVoucher then reloads the grid and totals from the expense ledger's table. The
' methods share class-level st, adp, ds1, r and cmd, so each call overwrites them and results must
' be read before the next query runs.
Imports System.Data.OleDb
Partial Public Class CommonExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the first matching Ledger row's column 9 through Val, so blank or non-numeric text
    ''' gives 0. No match also gives 0, and an exception shows a message and returns the default 0.
    ''' lna_SelectedIndexChanged copies this same column into dAmt in loan mode.
    ''' </summary>
    Public Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            ' If(ln, "") turns Nothing into an empty string so the parameter always has a value.
            ' OLE DB "?" parameters bind by the order they are added, not by name.
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            ' Fill returns the number of rows loaded. That count goes into the shared field r,
            ' which other handlers overwrite.
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenCredit = Val(ds.Tables("cha").Rows(0).Item(9).ToString)
            Else
                LedgerOpenCredit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the bank name list each time the box is clicked. When the expense ledger is "Bank
    ''' OD Charges", only OD banks are offered. Distinct keeps a bank with several accounts from
    ''' showing up more than once.
    ''' </summary>
    Private Sub toBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.Click
        Try
            If lna.Text = "Bank OD Charges" Then
                st = "select distinct BName from BankMaster where AType='OD' order by BName"
            Else
                st = "select distinct BName from BankMaster order by BName"
            End If
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' Clearing first stops repeated clicks from piling up duplicate names.
            toBan.Items.Clear()
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists column 5 of every BankMaster row for the chosen bank in toAcno. toAcno is cleared only
    ''' when rows are found, so an unknown bank leaves the previous account list in place. Any
    ''' exception shows the opening-balance message, whatever the cause.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                toAcno.Items.Clear()
                For i = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(i).Item(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try

    End Sub

    ''' <summary>
    ''' Looks up one bank account by name and account number and returns Val of the first column as
    ''' a Long, or 0 when nothing matches. The local st shadows the shared field, but adp and r are
    ''' still the shared ones.
    ''' </summary>
    Function BankFind(ByVal na As String, ByVal ac As String) As Long
        Dim st As String = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", If(na, ""))
        adp.SelectCommand.Parameters.AddWithValue("?", If(ac, ""))
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            BankFind = 0
        Else
            If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
                ' rd1 and rd2 are the same radios that save_Click reads as the account type, so
                ' this call sets the account type used by the next bank save.
                rd1.Checked = True
            ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
                rd2.Checked = True
            Else
                MsgBox("A/C Type Not Given.")
            End If
            ' Any type other than "OD" or "C/A" still returns this value and leaves the radios as
            ' they were. Val of non-numeric text is 0, so that case looks the same to callers as
            ' no match.
            BankFind = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
        End If
    End Function

    ''' <summary>
    ''' Fills payTo with column 1 of every Ledger row, then fills grp with each distinct gName. Both
    ''' queries reuse adp, ds1 and r in turn.
    ''' </summary>
    Private Sub showAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAll.Click
        Try
            st = "select * from Ledger order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
            ' The first result set has already been copied into payTo, so it is safe to replace
            ' ds1 and r here.
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            For i = 0 To r - 1
                grp.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub



    ''' <summary>
    ''' printAmt is captured before any check, so it holds dAmt even when the save is abandoned
    ''' below.
    ''' </summary>
    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        printAmt = dAmt.Text
        Try
            ' A LedgerId of 0 means no such ledger exists. Both ledgers are checked before the
            ' blank-field test, so an empty lna reports the Under-Ledger message first.
            Dim m As Integer = LedgerId(lna.Text)
            If m = 0 Then
                MsgBox(lna.Text + "'Under-Ledger' Box is Empty.")
                Exit Sub
            End If
            m = LedgerId(payTo.Text)
            If m = 0 Then
                MsgBox(payTo.Text + "'Pay-Through' Box is Empty.")
                Exit Sub
            End If
            ' VB Or evaluates every operand, which is harmless here because each one is a plain
            ' text comparison. An amount of "0" is rejected by exact match, but text such as
            ' "0.00" passes.
            If lna.Text = "" Or dAmt.Text = "0" Or dAmt.Text = "" Or payTo.Text = "" Or vty.Text = "" Then
                MsgBox("Empty Ledger or Amount.")
                Exit Sub
            End If
            Dim u As String = ""
            ' rd22 is the branch that needs an account type and a bank and account number, and
            ' later writes BankItem. rd11 and rd33 skip all of these bank checks.
            If rd11.Checked = False And rd22.Checked = False And rd33.Checked = False Then
                MsgBox("Cash/Cheque/Credit Not Selected.")
                Exit Sub
            ElseIf rd22.Checked = True Then
                Dim h As String = ""
                If rd1.Checked = True Then
                    h = "OD"
                ElseIf rd2.Checked = True Then
                    h = "C/A"
                Else
                    MsgBox("A/c Type Not Selected.")
                    Exit Sub
                End If
                ' And binds tighter than Or, so the last clause means neither radio is checked.
                ' The earlier type check has already ruled that out.
                If toBan.Text = "" Or toAcno.Text = "" Or rd1.Checked = False And rd2.Checked = False Then
                    MsgBox("Empty Bank Data.")
                    Exit Sub
                End If
                ' calBalance sets bal for the pay-through ledger. A negative balance only warns;
                ' the save still goes on.
                calBalance(payTo.Text)
                If Val(bal.Text) < 0 Then
                    MsgBox("Insufficient Fund in the Account.")
                End If
            End If

            ' Opening here and closing in Finally means every path, including each Exit Sub and
            ' any caught exception, ends with cn closed.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The fuel fields are checked before VoucherSave runs, so a missing fuel name or
            ' quantity stops the save before VoucherSave is called.
            If fual.Visible = True And (fNam.Text = "" Or fQty.Text = "") Then
                MsgBox("Fual Type Not Selected.")
                Exit Sub
            End If
            VoucherSave()

            m = LedgerId(lna.Text)
            ' The panels are tested in this order and only the first visible one writes a detail
            ' row. Tax and repair jump straight to jj and write no item row. Each insert has its
            ' own Try, so a failed detail insert shows a message and the ledger posting still
            ' runs.
            If fual.Visible = True Then
                Try
                    If fNam.Text = "" Or fQty.Text = "" Then
                        MsgBox("Fual Type Not Selected.")
                        Exit Sub
                    End If
                    st = "insert into FualItem values(?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", fNam.Text)
                    cmd.Parameters.AddWithValue("?", fQty.Text)
                    cmd.Parameters.AddWithValue("?", fFor.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

            ElseIf tax.Visible = True Then
                GoTo jj
            ElseIf loan.Visible = True Then
                Try
                    ' Interest is recorded only when rdInt is checked. After that, lna is switched
                    ' to "Loan Interest", so the postings and the grid refresh below use that
                    ' ledger instead of the one the user picked.
                    If rdInt.Checked = True Then
                        st = "insert into LoanInterestItem values(?,?,?,?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", vno.Text)
                        cmd.Parameters.AddWithValue("?", dDat.Text)
                        cmd.Parameters.AddWithValue("?", lna.Text)
                        cmd.Parameters.AddWithValue("?", dAmt.Text)
                        cmd.ExecuteNonQuery()
                        lna.Text = "Loan Interest"
                        lnagrp.Text = "Indirect Expenses"
                        m = LedgerId(lna.Text)
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            ElseIf salary.Visible = True Then
                Try
                    ' If no radio is checked, mgg stays empty and the row is still inserted with
                    ' an empty type.
                    Dim mgg As String = ""
                    If rdSal.Checked = True Then
                        mgg = "Salary"
                    ElseIf rdWas.Checked = True Then
                        mgg = "Wages"
                    ElseIf rdBon.Checked = True Then
                        mgg = "Bonus"
                    ElseIf rdAdv.Checked = True Then
                        mgg = "Advance"
                    End If
                    ' This check runs after VoucherSave has already been called, so leaving here
                    ' does not undo what VoucherSave did.
                    If cnam.Text = "" Or camt.Text = "" Or cMon.Text = "" Then
                        MsgBox("Month/Name/Amount Not Selected.")
                        Exit Sub
                    End If
                    st = "insert into BonusSalaryItem values(?,?,?,?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", dDat.Text)
                    cmd.Parameters.AddWithValue("?", cMon.Text)
                    cmd.Parameters.AddWithValue("?", mgg)
                    cmd.Parameters.AddWithValue("?", cnam.Text)
                    cmd.Parameters.AddWithValue("?", cadd.Text)
                    cmd.Parameters.AddWithValue("?", dAmt.Text)
                    cmd.Parameters.AddWithValue("?", desc.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            ElseIf repair.Visible = True Then
                GoTo jj
            ElseIf Depre.Visible = True Then
                Try
                    ' afterVal and asNote are inserted without being checked, so they may be
                    ' blank.
                    If asNam.Text = "" Or curVal.Text = "" Or dVal.Text = "" Then
                        MsgBox("Name/Amount Not Selected.")
                        Exit Sub
                    End If
                    st = "insert into DepreItem values(?,?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", asNam.Text)
                    cmd.Parameters.AddWithValue("?", curVal.Text)
                    cmd.Parameters.AddWithValue("?", dVal.Text)
                    cmd.Parameters.AddWithValue("?", afterVal.Text)
                    cmd.Parameters.AddWithValue("?", asNote.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            ElseIf common.Visible = True Then
                Try
                    ' Only comNa is required. comAdd and comNote may be blank, and the Deposits
                    ' update at the end matches on both comNa and comAdd.
                    If comNa.Text = "" Then
                        MsgBox("Name Not Selected.")
                        Exit Sub
                    End If
                    st = "insert into CommonItem values(?,?,?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", dDat.Text)
                    cmd.Parameters.AddWithValue("?", lna.Text)
                    cmd.Parameters.AddWithValue("?", comNa.Text)
                    cmd.Parameters.AddWithValue("?", comAdd.Text)
                    cmd.Parameters.AddWithValue("?", dAmt.Text)
                    cmd.Parameters.AddWithValue("?", comNote.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
' The tax and repair panels land here directly, so their vouchers get only bank and ledger rows.
jj:
            '=================bank=========================
            If rd22.Checked = True Then
                Try
                    ' Column order is idno, vno, dche, bank name, then cheque date, matching
                    ' BankItem's columns by position.
                    st = "insert into BankItem values(?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", idno.Text)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", dche.Text)
                    cmd.Parameters.AddWithValue("?", toBan.Text)
                    cmd.Parameters.AddWithValue("?", chDat.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If

            ' Every payment posts two rows. The expense ledger gets 'Cr' with the amount in column
            ' 5 and the pay-through name as narration. The pay-through ledger gets 'Dr' with the
            ' amount in column 6 and the expense name. For example, with lna's id 7, payTo's id 3
            ' and an amount of 500, L7 receives (...,'Cr',payTo,'Payment Journal',500,0,rema) and
            ' L3 receives (...,'Dr',lna,'Payment Journal',0,500,rema). The table name is built
            ' from the integer m, so only digits are joined into the SQL.
            If rd22.Checked = True Then
                m = LedgerId(lna.Text)
                st = "insert into L" & m & " values(?,?,'Cr',?,'Payment Journal',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()

                m = LedgerId(payTo.Text)
                st = "insert into L" & m & " values(?,?,'Dr',?,'Payment Journal',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            ElseIf rd11.Checked = True Then

                m = LedgerId(lna.Text)
                st = "insert into L" & m & " values(?,?,'Cr',?,'Payment',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()

                m = LedgerId(payTo.Text)
                st = "insert into L" & m & " values(?,?,'Dr',?,'Payment',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            ElseIf rd33.Checked = True Then
                m = LedgerId(lna.Text)
                st = "insert into L" & m & " values(?,?,'Cr',?,'Payment Journal',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()

                m = LedgerId(payTo.Text)
                st = "insert into L" & m & " values(?,?,'Dr',?,'Payment Journal',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            Else

            End If

            ' The grid is refreshed from lna's table, sorted by VDate converted with cdate and
            ' then by VNo. After a loan-interest save, this is the Loan Interest ledger.
            m = LedgerId(lna.Text)
            st = "select * from L" & m & " order by cdate(VDate),VNo"
            dispVoucher(st)
            ' Clearing the amount stops a second click on save from posting the same sum again
            ' without it being re-entered.
            dAmt.Text = ""
            ' For the Deposits ledger, the voucher number is stored on the DepositsMaster row
            ' matched by the common panel's name and address boxes.
            If lna.Text = "Deposits" Then
                st = "update DepositsMaster set vNo=? where AssetName=? and AssetNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", comNa.Text)
                cmd.Parameters.AddWithValue("?", comAdd.Text)
                cmd.ExecuteNonQuery()
            End If
            ' Exit Try jumps to Finally, which closes the connection.
            Exit Try
        Catch ex As Exception
            MsgBox(ex.ToString)
            Exit Sub
        Finally
            cn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Runs the given query into a new DataSet and binds it to dg1 on table "cha". It then sets co
    ''' to the row count and totals columns 5 and 6 into totD and totc with two decimals. For
    ''' example, rows holding 500 and 250 in column 5 give totD "750.00". Non-numeric cells count as
    ''' 0 through Val.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            ' The DataSource is assigned again after Fill, together with DataMember, so the grid
            ' shows the "cha" table and not the DataSet's table list.
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim s, t As Double
            s = 0 : t = 0
            For i = 0 To r - 1
                s += Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                t += Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(s, "0.00")
            totc.Text = Format(t, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' The first st assignment is replaced at once, so only the date-range query runs. Its bounds
    ''' are the dp1 and dp2 text converted with cdate, and between includes both end dates.
    ''' </summary>
    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim m As Integer
        m = LedgerId(lna.Text)
        st = "select * from L" & m & " order by cdate(VDate),VNo"
        st = "select * from L" & m & " where cdate(VDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub


    ''' <summary>
    ''' Copies column 6 of the chosen ledger into comAdd and column 2 into lnagrp. In loan mode it
    ''' also prefills the amount from column 9, the same column LedgerOpenCredit reads. Any
    ''' exception shows the opening-balance message, whatever the cause.
    ''' </summary>
    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
                lnagrp.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
                If loan.Visible = True Then
                    dAmt.Text = ds1.Tables("cha").Rows(0).Item(9).ToString
                End If
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try

    End Sub

    ''' <summary>
    ''' The body is empty, so picking a group changes no other field.
    ''' </summary>
    Private Sub lnaGr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnagrp.SelectedIndexChanged

    End Sub

End Class
