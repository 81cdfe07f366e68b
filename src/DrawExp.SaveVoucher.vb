' Handles the payment-voucher part of the DrawExp form. It fills the bank, account, ledger and
' group lists from BankMaster and Ledger, checks the entered voucher, and posts it as a credit row
' in the under-ledger's table, a credit row in Mill_Owner and a debit row in the payee's table.
' Each per-ledger table is named L plus the ledger id. After saving, and from the display buttons,
' dispVoucher loads a query into the grid and totals two amount columns, and clicking a grid row
' copies it back into the entry fields. Handlers share form-level query text, adapter, dataset and
' row-count fields, so each one overwrites what the previous one left there.
Imports System.Data.OleDb

Partial Public Class DrawExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refills the bank list every time the box is clicked. When the ledger text is exactly "Bank
    ''' OD Charges", as rdOD_Click sets it, only OD-type banks are offered; otherwise every bank
    ''' appears. DISTINCT reduces a bank with several accounts to one entry.
    ''' </summary>
    Private Sub toBan_Click(sender As Object, e As EventArgs) Handles toBan.Click
        Try
            If lna.Text = "Bank OD Charges" Then
                st = "select distinct BName from BankMaster where AType='OD' order by BName"
            Else
                st = "select distinct BName from BankMaster order by BName"
            End If
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            ' Fill returns the number of rows loaded, so an empty table runs the loop zero times
            ' and leaves the list cleared.
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    
    ''' <summary>
    ''' Choosing a bank loads every account number of that bank into toAcno, taken from index 5 of
    ''' each BankMaster row. With no match the previous account list stays and only a message is
    ''' shown. Any exception shows the same fixed balance message, whatever its cause.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toBan.SelectedIndexChanged
        Try

            st = "select * from BankMaster where BName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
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
    ''' Looks up one BankMaster row by bank name and account number and returns its first column
    ''' through Val. A missing row gives 0 after a message, and non-numeric text in that column also
    ''' gives 0. It replaces the shared adapter that callers may have left set.
    ''' </summary>
    Public Function BankFind(ByVal na As String, ByVal ac As String) As Long

        Dim ds0 As DataSet
        Dim st0 As String
        st0 = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(st0, cn)
        adp.SelectCommand.Parameters.AddWithValue("@BName", na)
        adp.SelectCommand.Parameters.AddWithValue("@AcNo", ac)
        ds0 = New DataSet
        r = adp.Fill(ds0, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            BankFind = 0
        Else
            ' Besides returning the id, this checks rd1 for an OD account and rd2 for a C/A
            ' account. Any other type only warns and leaves both as they were. Only the first
            ' matching row is read.
            If ds0.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
                rd1.Checked = True
            ElseIf ds0.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
                rd2.Checked = True
            Else
                MsgBox("A/C Type Not Given.")
            End If
            BankFind = Val(ds0.Tables("cha").Rows(0).Item(0).ToString)
        End If
    End Function

    Private Sub showAll_Click(sender As Object, e As EventArgs) Handles showAll.Click
        Try
            ' "order by 2" sorts on the second column, which is the same column (index 1) added to
            ' payTo, so payee names appear sorted.
            st = "select * from Ledger order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)

            Next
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
    ''' Validates the entry, then posts one payment in every mode as three rows: a credit in the lna
    ''' ledger table, a credit in Mill_Owner carrying the category, and a debit in the payTo ledger
    ''' table. Cheque payments also add a BankItem row. Cash uses the voucher type 'Payment'; cheque
    ''' and credit use 'Payment Journal'.
    ''' </summary>
    Private Sub save_Click(sender As Object, e As EventArgs) Handles save.Click
        ' Only an empty amount or the exact text "0" is rejected, so "0.00" passes. This check
        ' sits before the Try, so its exit skips the Finally block.
        If lna.Text = "" Or dAmt.Text = "0" Or dAmt.Text = "" Or payTo.Text = "" Or cat.Text = "" Then
            MsgBox("Empty Ledger or Amount.")
            Exit Sub
        Else
            ' printAmt is set before the ledger and mode checks, so it keeps this amount even when
            ' a later check stops the save.
            printAmt = dAmt.Text
        End If
        Try
            Dim lid As Integer
            ' A ledger id of 0 is treated as no such ledger. Both names are checked before
            ' anything is written, so an unknown name stops the save before any row is inserted.
            ' Exit Sub inside this Try still runs the Finally block.
            lid = LedgerId(lna.Text)
            If lid = 0 Then
                MsgBox(lna.Text & "'Under-Ledger' Box is Empty.")
                Exit Sub
            End If
            lid = LedgerId(payTo.Text)
            If lid = 0 Then
                MsgBox(payTo.Text & "'Pay-Through' Box is Empty.")
                Exit Sub
            End If
            Dim loA As String
            loA = ""
            If rd11.Checked = False And rd22.Checked = False And rd33.Checked = False Then
                MsgBox("Cash/Cheque/Credit Not Selected.")
                Exit Sub
            End If
            ' Cheque payments need an account type (rd1 or rd2, which BankFind can set), a bank
            ' and an account number. calBalance runs only in this mode, before any insert.
            If rd22.Checked = True Then
                Dim va As String
                va = ""
                If rd1.Checked Then
                    va = "OD"
                ElseIf rd2.Checked Then
                    va = "C/A"
                Else
                    MsgBox("A/c Type Not Selected.")
                    Exit Sub
                End If
                If toBan.Text = "" Or toAcno.Text = "" Or (Not rd1.Checked And Not rd2.Checked) Then
                    MsgBox("Empty Bank Data.")
                    Exit Sub
                End If
                calBalance(payTo.Text)
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' VoucherSave runs before any ledger row is inserted, and the lna ledger id is looked
            ' up again after it.
            VoucherSave()
            lid = LedgerId(lna.Text)
            If rd22.Checked Then
                Try
                    ' The BankItem row ties the id and voucher number to the cheque number, bank
                    ' and cheque date. Its own Try means a failure here is only shown, and the
                    ' ledger rows below are still written.
                    st = "insert into BankItem values(?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@IdNo", idno.Text)
                    cmd.Parameters.AddWithValue("@VNo", vno.Text)
                    cmd.Parameters.AddWithValue("@Cheque", dche.Text)
                    cmd.Parameters.AddWithValue("@Bank", toBan.Text)
                    cmd.Parameters.AddWithValue("@ChDate", chDat.Text)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If
            If (rd22.Checked) Then
                lid = LedgerId(lna.Text)
                ' The ledger id picks the table, so id 12 gives table L12. Values go in the order
                ' number, date, side, counterparty, type, two amount columns and remark. A credit
                ' puts the amount in the first amount column and 0 in the second, and dispVoucher
                ' sums those columns separately.
                st = "insert into L" & lid & " values(?,?,'Cr',?,'Payment Journal',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", payTo.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()
                ' Mill_Owner receives the same credit row plus the category as an eighth value.
                st = "insert into Mill_Owner values(?,?,'Cr',?,'Payment Journal',?,0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", payTo.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.Parameters.AddWithValue("@Cat", cat.Text)
                cmd.ExecuteNonQuery()
                'For bank with payto
                lid = LedgerId(payTo.Text)
                ' The mirror debit goes to the payTo ledger and names lna as the counterparty. It
                ' has 0 in the first amount column and the amount in the second, so the voucher
                ' appears once on each side.
                st = "insert into L" & lid & " values(?,?,'Dr',?,'Payment Journal',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", lna.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()

            ElseIf rd11.Checked Then
                'For cash
                lid = LedgerId(lna.Text)
                ' Cash differs from cheque only in the type text 'Payment' and in having no
                ' BankItem row or calBalance call.
                st = "insert into L" & lid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", payTo.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()
                st = "insert into Mill_Owner values(?,?,'Cr',?,'Payment',?,0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", payTo.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.Parameters.AddWithValue("@Cat", cat.Text)
                cmd.ExecuteNonQuery()
                lid = LedgerId(payTo.Text)
                st = "insert into L" & lid & " values(?,?,'Dr',?,'Payment',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", lna.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()

            ElseIf rd33.Checked Then
                'for credit

                lid = LedgerId(lna.Text)
                ' Credit writes the same three rows as cheque, but adds no bank row and makes no
                ' calBalance call.
                st = "insert into L" & lid & " values(?,?,'Cr',?,'Payment Journal',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", payTo.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()
                st = "insert into Mill_Owner values(?,?,'Cr',?,'Payment Journal',?,0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", payTo.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.Parameters.AddWithValue("@Cat", cat.Text)
                cmd.ExecuteNonQuery()
                lid = LedgerId(payTo.Text)
                st = "insert into L" & lid & " values(?,?,'Dr',?,'Payment Journal',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@VNo", vno.Text)
                cmd.Parameters.AddWithValue("@VDate", dDat.Text)
                cmd.Parameters.AddWithValue("@Name", lna.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.Parameters.AddWithValue("@Remark", rema.Text)
                cmd.ExecuteNonQuery()

            End If

            ' In every mode the grid is then reloaded from the lna ledger table, ordered by
            ' converted date and then voucher number. The amount box is cleared only when every
            ' insert above succeeded.
            lid = LedgerId(lna.Text)
            st = "select * from L" & lid & " order by cdate(VDate),VNo"
            dispVoucher(st)
            dAmt.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' This runs on success, on error and on the Exit Sub paths inside the Try.
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Binds any query's result to dg1, shows the row count, and totals indexes 5 and 6 of each row
    ''' into totD and totc. Val turns blank or non-numeric cells into 0. For example, rows holding
    ''' (500, 0) and (0, 200) give totD 500.00 and totc 200.00.
    ''' </summary>
    Public Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds0 As DataSet
            ds0 = New DataSet
            dg1.DataSource = ds0
            r = adp.Fill(ds0, "cha")
            co.Text = r

            dg1.DataSource = ds0
            dg1.DataMember = "cha"
            Dim a As Double = 0
            Dim b As Double = 0
            For i = 0 To r - 1
                a = a + Val(ds0.Tables("cha").Rows(i).Item(5).ToString)
                b = b + Val(ds0.Tables("cha").Rows(i).Item(6).ToString)
            Next
            ' Format "0.00" always shows two decimals, so a total of 0 displays as 0.00.
            totD.Text = Format(a, "0.00")
            totc.Text = Format(b, "0.00")

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub

    Private Sub disp_Click(sender As Object, e As EventArgs) Handles disp.Click
        Dim ii As Integer
        ii = LedgerId(lna.Text)

        st = "select * from L" & ii & " order by cdate(VDate),VNo"

        ' Shows the lna ledger's rows whose converted VDate lies between the two picker texts,
        ' both ends included. Single quotes are doubled so the text stays inside the SQL literal.
        ' cdate converts both sides so the stored text dates compare as dates.
        st = "select * from L" & ii & " where cdate(VDate) between cdate('" & Replace(dp1.Text, "'", "''") & "') and cdate('" & Replace(dp2.Text, "'", "''") & "') order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    ''' <summary>
    ''' Picking a ledger shows index 6 of its first Ledger row in comAdd. Any further rows with the
    ''' same name are ignored.
    ''' </summary>
    Private Sub lna_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lna.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", lna.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If

        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub lnaGr_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    
    ''' <summary>
    ''' Copies a clicked voucher row back into the entry fields. Header clicks (RowIndex -1) and the
    ''' last grid row are refused. The amount is taken from the amount column whose partner holds
    ''' "0", so (0, 200) gives 200. If neither holds exactly "0", the old amount stays. The mode is
    ''' set only when the counterparty cell reads "Cash" or "Cheque".
    ''' </summary>
    Private Sub dg1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellClick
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
            If dg1.Rows(e.RowIndex).Cells(5).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            ElseIf dg1.Rows(e.RowIndex).Cells(6).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            End If
            If dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cash" Then
                rd11.Checked = True
            ElseIf dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cheque" Then
                rd22.Checked = True
            End If
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)

        Finally

        End Try

    End Sub

    Private Sub rdLoan_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' This has no Handles clause, so it runs only when called, as rdInt_Click does. It sets the
    ''' ledger text to &lt;Loan A/C&gt; and lists every ledger in group Loan, sorted on the second
    ''' column.
    ''' </summary>
    Private Sub rdLoan_Click(sender As Object, e As EventArgs)
        lna.Text = "<Loan A/C>"
        Try
            st = "select * from Ledger  where gName='Loan' order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            lna.Items.Clear()
            For i = 0 To r - 1
                lna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub rdInt_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Sets "Loan Interest", but rdLoan_Click then replaces that text with &lt;Loan A/C&gt; and
    ''' reloads the Loan ledgers. The box therefore ends with that text and the loan list.
    ''' </summary>
    Private Sub rdInt_Click(sender As Object, e As EventArgs)
        lna.Items.Clear()
        lna.Text = "Loan Interest"
        rdLoan_Click(sender, e)
    End Sub

    Private Sub rdBank_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Empties the ledger list so only the "Bank Charges" text remains. Because that text is not
    ''' "Bank OD Charges", toBan_Click then offers every bank.
    ''' </summary>
    Private Sub rdBank_Click(sender As Object, e As EventArgs)
        lna.Items.Clear()
        lna.Text = "Bank Charges"
    End Sub

    Private Sub rdOD_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' toBan_Click tests for this exact text to list only OD banks.
    ''' </summary>
    Private Sub rdOD_Click(sender As Object, e As EventArgs)
        lna.Items.Clear()
        lna.Text = "Bank OD Charges"
    End Sub

    Private Sub rdTrad_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' Unlike the bank handlers, this one keeps the existing list items.
    ''' </summary>
    Private Sub rdTrad_Click(sender As Object, e As EventArgs)
        lna.Text = "Trade Licence"
    End Sub

    Private Sub rdProf_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' The professional and panchayat tax handlers also set the group box to Indirect Expenses; the
    ''' other handlers leave it unchanged.
    ''' </summary>
    Private Sub rdProf_Click(sender As Object, e As EventArgs)
        lna.Text = "Professional Tax"
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub rdPan_CheckedChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub rdPan_Click(sender As Object, e As EventArgs)
        lna.Text = "Panchyat Tax"
        lnagrp.Text = "Indirect Expenses"
    End Sub
    ''' <summary>
    ''' Rebuilds LedgerPrint for a report. Every row is deleted, the caller's statement runs as a
    ''' non-query to refill the table, and then every row gets the same header and type, since the
    ''' updates have no WHERE clause. The select text and [Type] are set before the report window is
    ''' created and shown.
    ''' </summary>
    Public Sub printing(ByVal ss As String)
        Try
            Dim ds2 As DataSet
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim ltype As String
            ltype = lna.Text

            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = ss
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Names containing C/A, -OD, or Cash print as a book with a blank Type; for example,
            ' "Cash" becomes "Cash Book". All other ledgers print as 'Ledger Account'.
            If ltype.Contains("C/A") Or ltype.Contains("-OD,") Or ltype.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger=?,Type=''"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@HeadLedger", ltype & " Book")
            Else
                st = "update LedgerPrint set HeadLedger=?,Type='Ledger Account'"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@HeadLedger", ltype)
            End If
            cmd.ExecuteNonQuery()


            ds2 = New DataSet
            [Type] = "Salary"
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            Dim vo As New RepotPRINT
            vo.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Opens LedgerEntry prefilled to add the payee under Sundry Creditors, with its update and
    ''' remove buttons hidden.
    ''' </summary>
    Private Sub creaSunCr_Click(sender As Object, e As EventArgs) Handles creaSunCr.Click
        Dim a As New LedgerEntry
        a.rLi.Checked = True
        a.leg.Text = payTo.Text
        a.grp.Text = "Sundry Creditors"
        a.updat.Visible = False
        a.remov.Visible = False
        a.Show()
    End Sub
    ''' <summary>
    ''' Binds any query to dg1 and shows its row count, like dispVoucher but without totals, so the
    ''' result needs no amount columns at indexes 5 and 6.
    ''' </summary>
    Public Sub showGrid(ByVal ss As String)
        Try
            adp = New OleDbDataAdapter(ss, cn)
            Dim ds As DataSet
            ds = New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"

        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub
    Private Sub comShow_Click(sender As Object, e As EventArgs) Handles comShow.Click
        ' Lists the commonItem rows filed under the current ledger name, ordered by date and then
        ' voucher number. Doubling quotes keeps a name that contains an apostrophe inside the
        ' literal.
        st = "select * from commonItem where UnderLedger='" & Replace(lna.Text, "'", "''") & "' order by cdate(VDate),VNo"

        dispVoucher(st)

    End Sub

    ''' <summary>
    ''' Narrows the same commonItem list to one receiver name, and refuses to run while that name is
    ''' empty.
    ''' </summary>
    Private Sub comSingle_Click(sender As Object, e As EventArgs) Handles comSingle.Click
        If comNa.Text = "" Then
            MsgBox("Name Not Selected.")
            Exit Sub
        End If
        st = "select * from commonItem where UnderLedger='" & Replace(lna.Text, "'", "''") & "' and RecName='" & Replace(comNa.Text, "'", "''") & "' order by cdate(VDate),VNo"

        dispVoucher(st)
    End Sub

End Class
