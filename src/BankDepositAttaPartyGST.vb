''' <summary>
''' A form that records money received from a buyer against one of that buyer's invoices in
''' saleTable. Picking a buyer in recFrom lists the invoices, and cNoDue gets those whose receipts
''' do not yet equal NetAmt; picking one of those fills dueAmt. The receiving side is either the
''' ledger named "Cash" (rd11) or a bank ledger built from a BankMaster row chosen through toBan and
''' toAcno, which also sets idno and triggers calBalance. save_Click calls VoucherSave first to
''' obtain vno, then writes every other row under that number: an optional BankItem row, a pair of
''' rows in the two per-ledger tables "L" &amp; LedgerId(name), and a receipt row in receTable.
''' dele_Click removes them again by the same vno, using the values that dg1_CellClick copies back
''' into the form's text boxes.
''' </summary>
Public Class BankDepositAttaPartyGST
    Public tnOut As Integer = 0
    ' The invoices received against and the table of receipts; BankDepositAttaParty reads the
    ' non-GST pair.
    Protected saleTable As String = "SaleMasterATTAGST"
    ''' <summary>
    ''' Both table names are joined into the SQL text rather than passed as parameters. Receipt rows
    ''' in receTable are matched on their Invoice, Buyer, ReceAmt and VNo columns by the queries
    ''' below.
    ''' </summary>
    Protected receTable As String = "SaleMasterATTAReceGST"
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cash path: lna is set to the ledger literally named "Cash", which save_Click resolves
    ''' through LedgerId. The bank fields are cleared and the bank panel is disabled. Because only
    ''' rd22 leads to a BankItem insert, no cheque row is written here.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        lna.Text = "Cash"
        dban.Text = ""
        dche.Text = ""
        save.Enabled = True
        PanelBankFrom.Enabled = False
    End Sub

    ''' <summary>
    ''' Posts one receipt. It validates the input, opens the connection and creates the voucher,
    ''' then inserts the ledger pair and the receipt row, all keyed by the same voucher number. The
    ''' connection is closed in Finally whether the save succeeds or fails.
    ''' </summary>
    Protected Overridable Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        Dim ln As Integer
        ' The invoice number is required because the receipt row stores Val(cNoDue.Text) as its
        ' Invoice.
        If cNoDue.Text = "" Then
            MsgBox("Invoice-No Empty.")
            Exit Sub
        End If
        If Val(dueAmt.Text) = 0 Then
            MsgBox("No Due for Invoice.")
        End If

        Try
            ' Both ledgers must resolve to a nonzero id, because their entries are written to
            ' tables named "L" followed by that id.
            ln = LedgerId(lna.Text)
            If ln = 0 Then
                MsgBox(lna.Text + "Invalid Ledger.")
                Exit Sub
            End If
            ln = LedgerId(recFrom.Text)
            If ln = 0 Then
                MsgBox(recFrom.Text + "Invalid Ledger.")
                Exit Sub
            End If
            If dAmt.Text = "" Or recFrom.Text = "" Or lna.Text = "" Then
                MsgBox("Empty Ledger or Amount.")
                Exit Sub
            End If

            ' When rd2 is checked, toBan and toAcno must both be filled before anything is
            ' written.
            If rd2.Checked = True Then
                If toBan.Text = "" Or toAcno.Text = "" Then
                    MsgBox("Empty Deposit Bank Data.")
                    Exit Sub
                End If
            End If

            If rd11.Checked = False And rd22.Checked = False Then
                MsgBox("Cash/Cheque Not Selected.")
                Exit Sub
            End If

            ' The connection is opened once here so that every insert below runs on it.
            ' VoucherSave opens it too if it is still closed.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' This must run first. It fills vno.Text with the next voucher number, which all later
            ' inserts use. Because it rethrows on failure, a failed voucher insert jumps straight
            ' to the outer Catch before any ledger row is written.
            VoucherSave()

            ' The cheque path adds a BankItem row in its own Try. A failure here shows the error,
            ' but the ledger postings below still go ahead.
            If rd22.Checked = True Then
                Try
                    st = "insert into BankItem values(?,?,?,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    ' idno holds the BankMaster id set by toAcno_SelectedIndexChanged.
                    cmd.Parameters.AddWithValue("?", Val(idno.Text))
                    cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                    cmd.Parameters.AddWithValue("?", dche.Text)
                    cmd.Parameters.AddWithValue("?", toBan.Text)
                    cmd.Parameters.AddWithValue("?", chDat.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            End If

            ln = LedgerId(lna.Text)
            ' This row goes in the receiving ledger's table. Its columns are the voucher number,
            ' the date, 'Cr', the buyer ledger as counterpart, the voucher type, the amount at
            ' index 5, 0 at index 6, and the remark. For example, 5000 puts 5000 at index 5, which
            ' is the column the summing loops add into db.
            st = "insert into L" & ln & " values(?,?,'Cr',?,'Receipt Journal',?,0,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", recFrom.Text)
            cmd.Parameters.AddWithValue("?", Val(dAmt.Text))
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()

            ln = LedgerId(recFrom.Text)
            ' This is the mirror row in the buyer's ledger table. Here lna is the counterpart,
            ' index 5 is 0, the amount sits at index 6, and the last column is the fixed text
            ' "Receive". Both rows carry the same vno, so dele_Click can find them.
            st = "insert into L" & ln & " values(?,?,'Dr',?,'Receipt Journal',0,?,'" & "Receive" & "')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", Val(dAmt.Text))
            cmd.ExecuteNonQuery()

            ' The receipt row holds the invoice, buyer, date, amount, receiving ledger, voucher
            ' number and an empty last column. Its ReceAmt is what cNoDue_SelectedIndexChanged and
            ' the due list add up. For example, after saving 5000 against an invoice of 11800, the
            ' due amount shown becomes 6800.00.
            st = "insert into " & receTable & " values(?,?,?,?,?,?,''" & ")"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(cNoDue.Text))
            cmd.Parameters.AddWithValue("?", recFrom.Text)
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", Val(dAmt.Text))
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            MsgBox(" Successfully Saved.")
            ' Only the amount is cleared; the buyer, invoice and ledger fields keep their values.
            dAmt.Text = ""

        Catch ex As Exception
            MsgBox("Bank Data already present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the BankMaster row whose idno equals the ledger's id, then sums columns 5 and 6
    ''' over every row of that ledger's table, with no date limit. It shows the difference and
    ''' returns it. If the first query throws, the message is shown and the function falls through,
    ''' returning 0.
    ''' </summary>
    Function creditBankBal(ByVal ln As String) As Double
        Try
            Dim idn As Integer = LedgerId(ln)
            Dim ds As DataSet
            st = "select * from BankMaster where idno=" & idn
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' Returns 1 without summing when no BankMaster row has this ledger's id.
            If r = 0 Then
                Return 1
            End If

            st = "select * from L" & idn & " order by cdate(VDate),VNo"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            Dim db As Double = 0
            Dim cre As Double = 0
            ' For example, rows of 5000/0 and 0/1200 give db 5000 and cre 1200, so 3800 is shown
            ' and returned.
            For i As Integer = 0 To r - 1
                db = db + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cre = cre + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            MsgBox("Current Balance Debit Bank(" & ln & ")=" & db - cre)
            Return db - cre
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Runs any query it is given into dg1. It sets co to the row count and totD/totc to the sums
    ''' of columns 5 and 6, so the query must return the ledger-table column layout.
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

            Dim db As Double = 0
            Dim cre As Double = 0
            For i As Integer = 0 To r - 1
                db = db + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cre = cre + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(db, "0.00")
            totc.Text = Format(cre, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the BankMaster row for a bank name and account number and returns its id from column
    ''' 0, or 0 with a message when there is none. Column 2 holds the account type, which checks rd1
    ''' for "OD" or rd2 for "C/A".
    ''' </summary>
    Function BankFind(ByVal na As String, ByVal ac As String) As Long
        Dim st As String
        st = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", na)
        adp.SelectCommand.Parameters.AddWithValue("?", ac)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Return 0
        Else
            If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
                rd1.Checked = True
            ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
                rd2.Checked = True
            Else
                MsgBox("A/C Type Not Given.")
            End If
            ' The id is returned even when the type is neither value.
            Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
        End If
    End Function
    ''' <summary>
    ''' Shows the selected ledger's entries between dp1 and dp2 in dg1, with totals of columns 5 and
    ''' 6. dele_Click calls this to refresh the grid after a delete.
    ''' </summary>
    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim ln As Integer = LedgerId(recFrom.Text)
        st = "select * from L" & ln & " order by cdate(VDate),VNo"
        ' The OleDb "?" parameters are positional, so dp1 must be added before dp2. cdate converts
        ' the stored text dates and the picker text so they compare as dates; both ends of the
        ' range are included.
        st = "select * from L" & ln & " where cdate(VDate) between cdate(?) and cdate(?) order by cdate(VDate),VNo"
        Try
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"

            Dim db As Double = 0
            Dim cre As Double = 0
            ' For example, a Cr row of 5000/0 and a Dr row of 0/1200 give totD 5000.00 and totc
            ' 1200.00.
            For i As Integer = 0 To r - 1
                db = db + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cre = cre + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(db, "0.00")
            totc.Text = Format(cre, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The bank-name list is rebuilt from BankMaster on every click, so banks added elsewhere
    ''' appear without reopening the form.
    ''' </summary>
    Private Sub toBan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toBan.Click
        Try
            st = "select distinct BName from BankMaster order by BName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            For i As Integer = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills toAcno with column 5 of every BankMaster row for the chosen bank.
    ''' toAcno_SelectedIndexChanged then matches that value against AcNo.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                toAcno.Items.Clear()
                For i As Integer = 0 To r - 1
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
    ''' Resolves the chosen bank and account to a BankMaster row. It stores the row's id in idno for
    ''' the BankItem insert and for dele_Click's check. From the account type it builds the bank
    ''' ledger name in lna and then shows that ledger's balance.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim st As String
        st = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        Else
            idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString
            If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
                rd1.Checked = True
                ' For example, bank "North" with account "1001" gives the ledger name "North-OD,
                ' 1001". loadLeg_Click finds this same pattern with LIKE '%-OD%'.
                lna.Text = toBan.Text + "-OD, " + toAcno.Text
            ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
                rd2.Checked = True
                lna.Text = toBan.Text + "-C/A, " + toAcno.Text
            Else
                MsgBox("A/C Type Not Given.")
                lna.Text = ""
                toBal.Text = ""
                bal.Text = ""
                Exit Sub
            End If
            ' calBalance works only when a Ledger row exists with exactly this built name;
            ' otherwise it shows "Invalid Ledger."
            calBalance(lna.Text)
        End If
    End Sub

    ''' <summary>
    ''' Computes a ledger's balance as of dDat. It starts from the opening debit and credit in the
    ''' Ledger row, then adds columns 5 and 6 of each ledger-table row dated on or before dDat.
    ''' </summary>
    Sub calBalance(ByVal le As String)
        Try
            Dim ln As Integer = LedgerId(le)
            If ln = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            Dim db As Double = 0
            Dim cre As Double = 0
            db = LedgerOpenDebit(le)
            cre = LedgerOpenCredit(le)

            st = "select * from L" & ln & " where cdate(VDate) <= cdate(?) " & " order by cdate(VDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dDat.Text)
            Dim ds As New DataSet
            Dim v As Integer = adp.Fill(ds, "cha")
            For i As Integer = 0 To v - 1
                db = db + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cre = cre + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next

            ' For example, an opening balance of 1000/0 plus rows summing 2500/500 gives toBal
            ' 3000.
            toBal.Text = db - cre
            ' bal adds the amount being entered, so with dAmt 400 the example above shows 3400.
            bal.Text = Val(toBal.Text) + Val(dAmt.Text)

        Catch ex As Exception
            MsgBox("Error." + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns column 8 of the ledger's Ledger row, or 0 when no row has that name.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(8).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns column 9 of the ledger's Ledger row, or 0 when no row has that name.
    ''' </summary>
    Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(9).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged

    End Sub

    ''' <summary>
    ''' Bank path: enables the bank panel and sets the voucher type text to "Receipt". save_Click
    ''' writes a BankItem row only while this option is checked.
    ''' </summary>
    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        vty.Text = "Receipt"
        dche.Text = ""
        save.Enabled = True
        PanelBankFrom.Enabled = True
    End Sub

    Private Sub rd44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rd44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Deletes everything save_Click wrote for the voucher in vno: the BankItem row, the rows in
    ''' both ledgers' tables, the Voucher row and the receipt row.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Dim ln As Integer
        ' dAmt and vno are filled by dg1_CellClick, while idno is filled only by
        ' toAcno_SelectedIndexChanged.
        If idno.Text = "" Or dAmt.Text = "" Then
            MsgBox("Transaction Not Selected.")
            Exit Sub
        End If

        If MessageBox.Show("Confirm Delete?", "Delete", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
        MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then _
        Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The first three deletes each sit in their own Try with an empty Catch, so an error
            ' in one still lets the remaining deletes run. A cash receipt, for example, has no
            ' BankItem row to remove.
            Try
                st = "delete from BankItem where vno=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                r = cmd.ExecuteNonQuery
            Catch ex As Exception

            End Try

            ' recFrom names one ledger of the pair. lna names the other, because dg1_CellClick
            ' copies the counterpart column into lna.
            Dim lg As Integer = LedgerId(recFrom.Text)
            Try
                st = "delete from L" & lg & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            ln = LedgerId(lna.Text)
            Try
                st = "delete from L" & ln & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            ' These two deletes are outside the inner Try blocks. If either throws, the outer
            ' Catch shows the error and both the success message and the grid refresh are skipped.
            st = "delete from Voucher where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            st = "delete from " & receTable & " where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            MsgBox("Successfully Deleted.")
            ' Reloads the grid for recFrom over the dp1–dp2 range, so the deleted rows disappear
            ' from view.
            disp_Click(sender, e)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Fills recFrom with each distinct Buyer in saleTable. Errors are swallowed, leaving the list
    ''' empty, and Button2_Click calls this again after a reset.
    ''' </summary>
    Overridable Sub BankDeposit_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            st = "select distinct Buyer from " & saleTable & " order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns one more than the largest vNo in Voucher. For example, a maximum of 41 gives 42. On
    ''' an empty table max() is Null, which reads as "", so the result is 1. On an error it shows
    ''' the message and returns 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim st As String
            st = "select max(vNo) from Voucher"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Return ds.Tables("cha").Rows(0).Item(0) + 1
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Returns column 0 of the Ledger row whose Lname matches. It returns 0 when there is no match,
    ''' and also after showing an error. Callers treat 0 as an invalid ledger, and the id is
    ''' appended to "L" to name that ledger's entry table.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Assigns the next voucher number to vno.Text and inserts it with dDat into Voucher.
    ''' </summary>
    Sub VoucherSave()
        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Rethrows after the message so that save_Click stops before posting anything under a
            ' voucher that was not stored.
            Throw
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Copies a ledger-table row from the grid back into the form so that dele_Click can remove its
    ''' voucher.
    ''' </summary>
    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' A negative index is the header row. The last grid row is rejected as well.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            vno.Text = dg1.Rows(e.RowIndex).Cells.Item(0).Value.ToString
            dDat.Text = dg1.Rows(e.RowIndex).Cells.Item(1).Value.ToString
            ' The amount is read from index 6 for Dr rows and index 5 for Cr rows, mirroring where
            ' save_Click stores it in each row of the pair.
            If dg1.Rows(e.RowIndex).Cells.Item(2).Value.ToString = "Dr" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells.Item(6).Value.ToString
            ElseIf dg1.Rows(e.RowIndex).Cells.Item(2).Value.ToString = "Cr" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells.Item(5).Value.ToString
            End If
            ' Column 3 holds the counterpart ledger. After clicking a row in the buyer's ledger
            ' grid, lna therefore names the receiving ledger, and dele_Click deletes from both
            ' tables.
            lna.Text = dg1.Rows(e.RowIndex).Cells.Item(3).Value.ToString
            vty.Text = dg1.Rows(e.RowIndex).Cells.Item(4).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally

        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub recFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles recFrom.Click
    End Sub

    ''' <summary>
    ''' Lists all of the buyer's invoices in cNo, then adds to cNoDue only those whose receipts do
    ''' not match NetAmt. Both steps swallow errors.
    ''' </summary>
    Private Sub recFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles recFrom.SelectedIndexChanged
        Try
            Dim i As Integer
            st = "select Invoice  from " & saleTable & " where Buyer=? order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", recFrom.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cNo.Items.Clear()
            For i = 0 To r - 1
                cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
            Try
                Me.Cursor = Cursors.WaitCursor
                ' The same invoice query runs a second time; here each invoice is checked for an
                ' outstanding balance.
                st = "select Invoice  from " & saleTable & " where Buyer=? order by 1"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", recFrom.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "com")
                cNoDue.Items.Clear()
                For i = 0 To r - 1
                    Dim invo As Long = ds1.Tables("com").Rows(i).Item(0).ToString
                    ' UNION drops duplicate rows. If the summed ReceAmt equals NetAmt, only one
                    ' row comes back and the invoice is left out. For example, NetAmt 11800 with
                    ' receipts of 11800 returns one row, while receipts of 5000 return two. With
                    ' no receipts the sum is Null, which differs from NetAmt, so two rows come
                    ' back and the invoice is listed.
                    st = "select sum(ReceAmt) from " & receTable & " where Invoice=" & invo & " union select NetAmt from " & saleTable & " where Invoice=" & invo
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds As New DataSet
                    Dim r3 As Integer = adp.Fill(ds, "com")
                    If r3 = 2 Then
                        cNoDue.Items.Add(invo)
                    End If
                Next
            Catch ex As Exception
            Finally
                ' Restores the cursor even when a query fails.
                Me.Cursor = Cursors.Default
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears the entry fields and both payment options, and empties the grid with a fresh DataSet.
    ''' It then reloads the buyer list through BankDeposit_Load, which a derived form may override.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        recFrom.Text = ""
        dAmt.Text = ""
        cNo.Text = ""
        cNoDue.Text = ""
        dueAmt.Text = 0
        lna.Text = ""
        dche.Text = ""
        rema.Text = ""
        rd11.Checked = False
        rd22.Checked = False
        ds1 = New DataSet
        dg1.DataSource = ds1
        BankDeposit_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Replaces the buyer list with every ledger name from column 1, so receipts can come from any
    ''' ledger. It also fills grp with the distinct group names.
    ''' </summary>
    Private Sub showAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAll.Click
        Try
            st = "select * from Ledger order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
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

    ''' <summary>
    ''' Shows the chosen ledger's group, from column 2 of its Ledger row, in lnagrp.
    ''' </summary>
    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                lnagrp.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    ''' <summary>
    ''' Limits recFrom to bank ledgers, picked out by the "-OD" and "-C/A" parts that
    ''' toAcno_SelectedIndexChanged builds into their names.
    ''' </summary>
    Private Sub loadLeg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadLeg.Click
        Try
            st = "select * from Ledger  where LName like '%-OD%' or LName like '%-C/A%' order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike toBan_Click, this query has no distinct, so a bank with several BankMaster rows
    ''' appears once per row.
    ''' </summary>
    Private Sub dban_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dban.Click
        Try
            st = "select BName from BankMaster order by BName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            dban.Items.Clear()
            For i As Integer = 0 To r - 1
                dban.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Finds the ledgers whose names start with the chosen bank name and puts the first match, in
    ''' the order the query returns them, into recFrom's text. The list items are cleared.
    ''' </summary>
    Private Sub dban_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dban.SelectedIndexChanged
        Try
            st = "select * from Ledger  where LName like ?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dban.Text & "%")
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            If r <> 0 Then
                recFrom.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new LedgerEntry form without waiting for it. recFrom's name is preset as the ledger,
    ''' "Indirect Incomes" as the group and rIn is checked. Its updat and remov controls are hidden.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim obj As New LedgerEntry
        obj.rIn.Checked = True
        obj.leg.Text = recFrom.Text
        obj.grp.Text = "Indirect Incomes"
        obj.updat.Visible = False
        obj.remov.Visible = False
        obj.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the deposit-name list from DepositsMaster on every click.
    ''' </summary>
    Private Sub dNam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dNam.Click
        Try
            st = "select distinct AssetName from DepositsMaster order by AssetName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            dNam.Items.Clear()
            For i As Integer = 0 To r - 1
                dNam.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills dNo with column 1 of each row for the chosen name; dNo_SelectedIndexChanged matches
    ''' that value as AssetNo.
    ''' </summary>
    Private Sub dNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dNam.SelectedIndexChanged
        Try
            st = "select * from DepositsMaster where AssetName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dNam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                dNo.Items.Clear()
                For i As Integer = 0 To r - 1
                    dNo.Items.Add(ds1.Tables("cha").Rows(i).Item(1))
                Next
            Else
                MsgBox("Wrong Name.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    ''' <summary>
    ''' Shows columns 3, 4, 6 and 8 of the matching DepositsMaster row in amt, dat, atNam and Note.
    ''' </summary>
    Private Sub dNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dNo.SelectedIndexChanged
        Dim st As String
        st = "select * from DepositsMaster where AssetName=? and AssetNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", dNam.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dNo.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Data Not Valid.")
            Exit Sub
        Else
            amt.Text = ds.Tables("cha").Rows(0).Item(3).ToString
            dat.Text = ds.Tables("cha").Rows(0).Item(4).ToString
            atNam.Text = ds.Tables("cha").Rows(0).Item(6).ToString
            Note.Text = ds.Tables("cha").Rows(0).Item(8).ToString
        End If
    End Sub

    Private Sub printDepre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printDepre.Click
    End Sub

    ''' <summary>
    ''' Runs the query it is given, as showDepre_Click does with st.
    ''' </summary>
    Sub showGrid(ByVal ss As String)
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

    ''' <summary>
    ''' Shows every DepositsItem row, ordered by date and then voucher number.
    ''' </summary>
    Private Sub showDepre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showDepre.Click
        st = "select * from DepositsItem order by cdate(VDate),VNo"
        showGrid(st)
    End Sub

    ''' <summary>
    ''' Rebuilds the group list from Ledger on every click.
    ''' </summary>
    Private Sub grp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grp.Click
        st = "select distinct gName  from Ledger order by gName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        grp.Items.Clear()
        For i As Integer = 0 To r - 1
            grp.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub grp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grp.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Due amount is the invoice's NetAmt (the amount recFrom's due list compares the receipts with)
    ''' minus the summed receipts. With no receipts the sum
    ''' is Null and counts as 0. For example, 11800 − 5000 gives 6800.00.
    ''' </summary>
    Private Sub cNoDue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNoDue.SelectedIndexChanged
        Dim ds As DataSet
        st = "select  * from " & saleTable & " where Invoice=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(cNoDue.Text))
        ds = New DataSet()
        r = adp.Fill(ds, "cha")
        ' Column 1 of the invoice row fills cdat.
        cdat.Text = ds.Tables("cha").Rows(0).Item(1).ToString
        Dim tax As Double = ds.Tables("cha").Rows(0).Item("NetAmt").ToString
        ' The sum covers every receipt that save_Click stored for this invoice, across all earlier
        ' vouchers.
        st = "select sum(ReceAmt) from " & receTable & " where Invoice=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(cNoDue.Text))
        ds = New DataSet()
        r = adp.Fill(ds, "cha")
        Dim rece As Double = 0
        If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then rece = ds.Tables("cha").Rows(0).Item(0).ToString
        dueAmt.Text = Format(tax - rece, "0.00")

    End Sub

    ''' <summary>
    ''' Shows all of the buyer's receipt rows from receTable, ordered by invoice. Because these are
    ''' not ledger rows, totD and totc are left unchanged.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        st = "select  * from " & receTable & " where Buyer=? order by Invoice"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", recFrom.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
    End Sub


    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged

    End Sub
End Class
