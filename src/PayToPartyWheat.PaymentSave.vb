' Records a payment from one ledger to a wheat supplier and shows ledger vouchers for review and
' printing. save_Click checks the form and calls VoucherSave. For cheque or cash it then writes a
' credit row into the source ledger's table and a debit row into the pay-to ledger's table; these
' tables are named "L" plus the LedgerId result. It also logs the payment against a bill in
' WheatMasterPay, which lna_SelectedIndexChanged reads to decide which bills still go into cNoDue.
' Every handler reuses the form-level cn, adp, cmd, ds1, r and st. Of these handlers, only
' save_Click and printing open cn themselves, and both close it in Finally.
Partial Public Class PayToPartyWheat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the first column of the matching BankMaster row, or 0 when no row matches. Column 2
    ''' holds the account type, which also sets rd1 or rd2.
    ''' </summary>
    Public Function BankFind(ByVal na As String, ByVal ac As String) As Long
        Dim aa As String
        Dim c As DataSet
        aa = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(aa, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", na)
        adp.SelectCommand.Parameters.AddWithValue("?", ac)
        c = New DataSet
        ' r is the form-level counter shared with the other handlers, and Fill returns how many
        ' rows it added, so 0 means no bank matched both the name and the account number.
        r = adp.Fill(c, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Return 0
        End If
        ' A type other than "OD" or "C/A" leaves both radio buttons as they were, but the row's id
        ' is still returned.
        If c.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
            rd1.Checked = True
        ElseIf c.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
            rd2.Checked = True
        Else
            MsgBox("A/C Type Not Given.")
        End If
        ' Val gives 0 for text that does not start with a number, so such an id looks to the
        ' caller the same as no match.
        Return Val(c.Tables("cha").Rows(0).Item(0).ToString)
    End Function
    ''' <summary>
    ''' Refills both pick lists from Ledger, clearing each one first so repeated clicks add no
    ''' duplicates: payTo gets every ledger name, sorted by that name column, and grp gets each
    ''' group name once.
    ''' </summary>
    Private Sub showAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAll.Click
        Try
            st = "select * from Ledger order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i As Integer = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            For i As Integer = 0 To r - 1
                grp.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        ' printAmt is taken before any check, so it holds the typed amount even when the save is
        ' refused.
        printAmt = dAmt.Text
        Try
            Dim tGrp As Integer
            Dim mod1, tBank As String
            '*********************************************** Validation ***************************
            tGrp = LedgerId(lna.Text)
            If tGrp = 0 Then
                MsgBox(lna.Text + "'Under-Ledger' Box is Empty.")
                Exit Sub
            End If
            tGrp = LedgerId(payTo.Text)
            If tGrp = 0 Then
                MsgBox(payTo.Text + "'Pay-Through' Box is Empty.")
                Exit Sub
            End If

            If lna.Text = "" Or dAmt.Text = "0" Or dAmt.Text = "" Or payTo.Text = "" Or vty.Text = "" Then
                MsgBox("Empty Ledger or Amount.")
                Exit Sub
            End If


            mod1 = ""
            ' rd11, rd22 and rd33 are cash, cheque and credit; only cheque needs the bank account
            ' type and bank fields below.
            If (rd11.Checked = False And rd22.Checked = False And rd33.Checked = False) Then
                MsgBox("Cash/Cheque/Credit Not Selected.")
                Exit Sub
            ElseIf rd22.Checked = True Then
                tBank = ""
                If rd1.Checked = True Then
                    tBank = "OD"
                ElseIf rd2.Checked = True Then
                    tBank = "C/A"
                Else
                    MsgBox("A/c Type Not Selected.")
                    Exit Sub
                End If
                If toBan.Text = "" Or toAcno.Text = "" Or (rd1.Checked = False And rd2.Checked = False) Then
                    MsgBox("Empty Bank Data.")
                    Exit Sub
                End If
            End If

            ' ExecuteNonQuery needs an open connection, unlike adapter Fill, so it is opened here
            ' and the outer Finally closes it on success or failure.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            VoucherSave()
            tGrp = LedgerId(lna.Text)
            If rd22.Checked = True Then
                ' The bank insert has its own Try, so a failure here shows a message but the
                ' ledger and bill rows below are still written.
                Try
                    st = "insert into BankItem values(?,?,?,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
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

            ' Double entry with one amount: the source ledger gets a 'Cr' row naming payTo, and
            ' the pay-to ledger gets a 'Dr' row naming lna. For example, ids 7 and 12 write into
            ' tables L7 and L12. Columns 5 and 6 are the two amount sides: the 'Cr' row puts the
            ' amount in column 5 and the 'Dr' row puts it in column 6.
            If rd22.Checked = True Then
                tGrp = LedgerId(lna.Text)
                st = "insert into L" & tGrp & " values(?,?,'Cr',?,'Payment Journal',?,0,'Bank Payment')"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.ExecuteNonQuery()
                tGrp = LedgerId(payTo.Text)
                st = "insert into L" & tGrp & " values(?,?,'Dr',?,'Payment Journal',0,?,?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            ElseIf rd11.Checked = True Then
                tGrp = LedgerId(lna.Text)
                st = "insert into L" & tGrp & " values(?,?,'Cr',?,'Payment',?,0,'Cash Payment')"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", payTo.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.ExecuteNonQuery()

                tGrp = LedgerId(payTo.Text)
                st = "insert into L" & tGrp & " values(?,?,'Dr',?,'Payment',0,?,?)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vno.Text)
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", dAmt.Text)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            End If
            ' Links the payment to the bill chosen in cNoDue; the PayAmt sums that
            ' lna_SelectedIndexChanged computes come from these rows.
            st = "insert into WheatMasterPay values(?,?,?,?,?,?,'')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cNoDue.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", dAmt.Text)
            cmd.Parameters.AddWithValue("?", payTo.Text)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Saved.")
            ' Only the amount is cleared, so the party, date and mode stay filled for the next
            ' payment.
            dAmt.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds the query result to dg1, shows the row count in co, and totals columns 5 and 6 into
    ''' totD and totc; callers must pass a query whose columns 5 and 6 hold amounts. Rows with (100,
    ''' 0) and (0, 250) give totD "100.00" and totc "250.00", because Val counts blank or
    ''' non-numeric cells as 0.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim dr, cr As Double
            dr = 0
            cr = 0
            For i As Integer = 0 To r - 1
                dr = dr + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cr = cr + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(dr, "0.00")
            totc.Text = Format(cr, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Sub

    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim tGrp As Integer
        tGrp = LedgerId(lna.Text)
        If tGrp = 0 Then
            MsgBox("Invalid Party Ledger.")
            Exit Sub
        Else
            st = "select * from L" & tGrp & " order by cdate(VDate),VNo"
            ' The date pickers' text goes straight into cdate(), so it must be in a form the
            ' database can parse; rows are ordered by the converted date, then by voucher number.
            st = "select * from L" & tGrp & " where cdate(VDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(VDate),VNo"
            dispVoucher(st)
        End If
    End Sub

    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged
        Try
            ' cNo gets every bill of the selected supplier, whether or not it is fully paid.
            st = "select BILL_NO  from WheatMaster where Supplier=? order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cNo.Items.Clear()
            For i As Integer = 0 To r - 1
                cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
            '**************************************************************************************
            Try
                ' The inner Try shows errors, and Finally always restores the cursor.
                Me.Cursor = Cursors.WaitCursor
                st = "select BILL_NO  from WheatMaster where Supplier=? order by 1"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "com")
                cNoDue.Items.Clear()
                For i As Integer = 0 To r - 1
                    Dim billNo As Integer
                    Dim ds2 As DataSet
                    billNo = Val(ds1.Tables("com").Rows(i).Item(0).ToString)
                    ' UNION drops duplicate rows, so the result has one row when the paid sum
                    ' equals the bill amount and two when they differ or nothing has been paid
                    ' yet.
                    st = "select sum(PayAmt) from WheatMasterPay where BILL_NO=" & billNo & " union select Amount from WheatMaster where BILL_NO=" & billNo
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    ds2 = New DataSet
                    Dim r2 As Integer
                    r2 = adp.Fill(ds2, "com")
                    ' For example, a bill of 500 with payments of 200 and 300 gives one row and is
                    ' left out, while a payment of only 200, or none at all (a Null sum), gives
                    ' two rows and the bill is listed.
                    If r2 = 2 Then
                        cNoDue.Items.Add(billNo)
                    End If
                Next

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                Me.Cursor = Cursors.Default
            End Try
            '**************************************************************************************
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub lnaGr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnagrp.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Copies a clicked voucher row back into the edit fields, in the same column order the ledger
    ''' inserts use; the grid's last row is refused as the blank new row.
    ''' </summary>
    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            dDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            drcr.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
            payTo.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            vty.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            ' The amount is taken from whichever side is not "0"; if both sides are non-zero, dAmt
            ' keeps its previous text.
            If dg1.Rows(e.RowIndex).Cells(5).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            ElseIf dg1.Rows(e.RowIndex).Cells(6).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            End If
            ' Only a counterparty named exactly "Cash" or "Cheque" switches the payment mode; any
            ' other name leaves the radio buttons unchanged.
            If dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cash" Then
                rd11.Checked = True
            ElseIf dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cheque" Then
                rd22.Checked = True
            End If
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)

        Finally

        End Try
    End Sub

    Private Sub rdLoan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Fills lna with the ledgers of the Loan group, sorted by name, after setting a placeholder
    ''' text in the box.
    ''' </summary>
    Private Sub rdLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Text = "<Loan A/C>"
        Try
            st = "select * from Ledger  where gName='Loan' order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            lna.Items.Clear()
            For i As Integer = 0 To r - 1
                lna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub


    Private Sub rdInt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Presets the expense group, then reuses rdLoan_Click to load the Loan ledgers into lna.
    ''' </summary>
    Private Sub rdInt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Items.Clear()
        lna.Text = "Loan Interest"
        lnagrp.Text = "Indirect Expenses"
        rdLoan_Click(sender, e)

    End Sub

    Private Sub rdBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Presets lna and lnagrp for a fixed expense ledger; save_Click accepts the name only if
    ''' LedgerId can resolve it.
    ''' </summary>
    Private Sub rdBank_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Items.Clear()
        lna.Text = "Bank Charges"
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub rdOD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rdOD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Items.Clear()
        lna.Text = "Bank OD Charges"
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub rdTrad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rdTrad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Text = "Trade Licence"
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub rdProf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rdProf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Text = "Professional Tax"
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub rdPan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rdPan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Text = "Panchyat Tax"
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub camt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    ''' <summary>
    ''' Builds report data. LedgerPrint is emptied first so that the report shows only the rows the
    ''' query in ss then inserts. Every row is stamped with a heading: a name containing "C/A", "OD"
    ''' or "Cash" becomes, for example, "Main C/A Book" with a blank Type, and any other name is
    ''' used as it stands with "Ledger Account". The final select is left in stPrint for RepotPRINT
    ''' to read when it opens.
    ''' </summary>
    Public Sub printing(ByVal ss As String)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim lname As String
            lname = lna.Text
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = ss
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            If lname.Contains("C/A") Or lname.Contains("OD") Or lname.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger=?,Type=''"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", lname + " Book")
            Else
                st = "update LedgerPrint set HeadLedger=?,Type='Ledger Account'"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", lname)
            End If
            cmd.ExecuteNonQuery()
            Dim ds2 As New DataSet
            Type = "Salary"

            st = "select * from LedgerPrint order by cdate(vDate)"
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
    ''' Opens the ledger entry form with payTo's name already under Sundry Creditors and its update
    ''' button hidden, so the form is used to create a new ledger.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim newLed As New LedgerEntry
        newLed.rLi.Checked = True
        newLed.leg.Text = payTo.Text
        newLed.grp.Text = "Sundry Creditors"
        newLed.updat.Visible = False
        newLed.Show()
    End Sub
    ''' <summary>
    ''' Does the same binding as dispVoucher, but without the debit and credit totals.
    ''' </summary>
    Public Sub showGrid(ByVal ss As String)
        Try
            adp = New OleDb.OleDbDataAdapter(ss, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub comShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comShow.Click
        ' Doubling each apostrophe keeps a ledger name such as O'Brien inside the quoted SQL
        ' literal.
        st = "select * from commonItem where UnderLedger='" + Replace(lna.Text, "'", "''") + "' order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    Private Sub comSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comSingle.Click
        If comNa.Text = "" Then
            MsgBox("Name Not Selected.")
            Exit Sub
        End If
        ' Narrows the commonItem listing to one recipient, quoting both names the same way as
        ' comShow_Click.
        st = "select * from commonItem where UnderLedger='" + Replace(lna.Text, "'", "''") + "' and RecName='" + Replace(comNa.Text, "'", "''") + "' order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    ''' <summary>
    ''' Reloads the recipient list on each click, with each distinct name once, for the current lna
    ''' only.
    ''' </summary>
    Private Sub comNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comNa.Click
        Try
            st = "select distinct RecName  from commonItem where UnderLedger=? order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            comNa.Items.Clear()
            For i As Integer = 0 To r - 1
                comNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The rows are filtered by RecName alone, across all under-ledgers, and sorted by date, so row
    ''' r - 1 is the latest entry; its columns 4 to 6 prefill the address, amount and note, and no
    ''' match resets them.
    ''' </summary>
    Private Sub comNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comNa.SelectedIndexChanged
        Try
            st = "select *  from commonItem where RecName=? order by cdate(vDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", comNa.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd.Text = ds1.Tables("cha").Rows(r - 1).Item(4).ToString
                comAmt.Text = ds1.Tables("cha").Rows(r - 1).Item(5).ToString
                comNote.Text = ds1.Tables("cha").Rows(r - 1).Item(6).ToString
            Else
                comAdd.Text = ""
                comAmt.Text = 0
                comNote.Text = ""
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub comAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comAmt.TextChanged
    End Sub

    Private Sub rdIns_CheckedChanged(sender As System.Object, e As System.EventArgs)

    End Sub
End Class
