Imports System.Data.OleDb
Public Class PayToParty

    ''' <summary>
    ''' Holds the amount of the last save, because save_Click clears dAmt afterwards; PayPrint_Click
    ''' falls back to it when dAmt is blank, so a receipt can still be printed right after saving.
    ''' </summary>
    Dim printAmt As String               'For Pay Copy Print
    ''' <summary>
    ''' Word tables and buffer for amounts in words: u holds one to nine, t holds ten to ninety by
    ''' tens digit, teen holds eleven to nineteen by units digit. PayPrint_Click fills them, index 0
    ''' is never set, and w collects the words that NumberInWords builds.
    ''' </summary>
    Dim u(10), t(9), teen(9), mon(12), w As String
    ''' <summary>
    ''' Set by printFooter to 1 when the user confirms the memo and 0 when they decline;
    ''' PayPrint_Click prints only when it is 1.
    ''' </summary>
    Dim pFlag As Integer 'print flag
    Public totamt As Double = 0          'accumulate the total amount
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String


    ''' <summary>
    ''' Receipt text built by PrintHeader and printFooter and consumed page by page in
    ''' PrintDocument1_PrintPage.
    ''' </summary>
    Dim TextToPrint As String = ""
    Public oi As String
    Public oiP As String
    Public oiR As String
    Public ff As String
    Public ffR As String
    Public OthChar1 As String
    Public OthAmt1 As String
    Public OthChar2 As String
    Public OthAmt2 As String
    Public OthChar3 As String
    Public OthAmt3 As String

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, e.g. Ind'l Co
    ''' becomes Ind''l Co; every ledger, bank and name filter below goes through it.
    ''' </summary>
    Private Function SqlStr(ByVal s As String) As String
        Return Replace(s, "'", "''")
    End Function

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub


    Private Sub rd44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub rd44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Fills the payment fields for a bank transfer and enables the bank panel so bank and
        ' account can be chosen.
        vty.Text = "Payment"
        payTo.Text = "<Bank Name>"
        dche.Text = "Transfer"

        PanelBnk.Enabled = True
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged

    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged

    End Sub

    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        ' Cash mode: the receipt button appears only here, Pay-Through is fixed to the Cash ledger
        ' and the bank panel is hidden, so no BankItem row is written for this mode.
        PayPrint.Visible = True 'make visible
        vty.Text = "Payment"
        payTo.Text = "Cash"
        dche.Text = ""

        PanelBnk.Visible = False
    End Sub

    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        ' Bank mode: hides receipt printing, shows the bank panel and limits Pay-Through to
        ' ledgers in the 'Cash & Bank Balances' group; payTo_Click keeps that short list while
        ' this mode is checked.
        PayPrint.Visible = False 'make invisible
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""

        PanelBnk.Visible = True
        Try
            ' Column 2 of Ledger is the ledger name, so "order by 2" sorts by name and Item(1)
            ' reads the name for the list.
            st = "select * from Ledger  where gName='Cash & Bank Balances' order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub rd33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.CheckedChanged

    End Sub

    Private Sub rd33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.Click
        ' Credit mode: no bank panel and no receipt, with every ledger offered as Pay-Through.
        PayPrint.Visible = False 'make invisible
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""


        PanelBnk.Visible = False
        Try
            st = "select * from Ledger  order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Public Sub CommonExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The receipt printed by PayPrint_Click goes to this printer, chosen by its installed
        ' name.
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"          'set the defult printer

        Dim ds As DataSet

        Try
            ' Both lists start with every ledger sorted by name; Item(1) is the name column.
            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            payTo.Items.Clear()
            lna.Items.Clear()
            For j = 0 To r - 1
                payTo.Items.Add(ds.Tables("cha").Rows(j).Item(1).ToString)
                lna.Items.Add(ds.Tables("cha").Rows(j).Item(1).ToString)
            Next
            Try    ' populate deposit ledgers
                ' When the form's caption is 'Advance & Security Deposits', the Under-Ledger list
                ' is replaced with only the ledgers of the two deposit groups, while Pay-Through
                ' keeps the full list.
                If Text = "Advance & Security Deposits" Then
                    st = "select * from Ledger  where gName in('Security Deposits','Advance & Deposits') order by 2"
                    adp = New OleDbDataAdapter(st, cn)
                    ds1 = New DataSet
                    r = adp.Fill(ds1, "cha")
                    lna.Items.Clear()
                    For i = 0 To r - 1
                        lna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
                    Next
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the next voucher number as the current maximum vNo plus one, e.g. a maximum of 57
    ''' gives 58; with no vouchers the max is NULL, read as an empty string, so numbering starts at
    ''' 1. On a query error it shows a message and returns the default 0.
    ''' </summary>
    Public Function VoucherNo() As Long                                        ' voucher number created
        Dim vno As DataSet
        Try
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            vno = New DataSet
            r = adp.Fill(vno, "cha")
            If vno.Tables("cha").Rows(0).Item(0).ToString = "" Then
                VoucherNo = 1
                Exit Function
            Else
                ' The max arrives as an Object, which late binding adds 1 to before it is stored
                ' as Long.
                Dim p As Long = vno.Tables("cha").Rows(0).Item(0) + 1
                VoucherNo = p
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a ledger by exact name and returns its id from column 0, or 0 when no row matches
    ''' or the query fails. The id names the per-ledger table, so ledger 12 keeps its entries in
    ''' table L12; every posting, balance and listing below depends on this.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Dim i As Integer
        'After selecting the database, you can create a data adapter.
        Try
            st = "select * from Ledger  where Lname='" & SqlStr(ln) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet

            'Now you can create a DataSet object and populate it with the data from the Data Adapter.
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' Fill returns the row count; any non-zero count is True, and only the first matching
            ' row is used.
            If r Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                Exit Function
            Else

                LedgerId = 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refr.Click
        ' Setting Checked in code raises CheckedChanged but not Click, so the mode handlers' side
        ' effects (panel visibility, Pay-Through list) do not run here; reloading through
        ' CommonExp_Load restores the full ledger lists.
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        lna.Text = ""
        comAdd.Text = ""
        toAcno.Text = ""
        rema.Text = ""
        payTo.Text = ""
        toBan.Text = ""
        bal.Text = ""
        idno.Text = ""
        toBal.Text = ""
        dche.Text = ""
        dAmt.Text = ""
        CommonExp_Load(sender, e)
    End Sub

    ''' <summary>
    ''' Reserves a voucher number by inserting it with the entry date into Voucher, and leaves the
    ''' number in vno for the postings that follow in save_Click.
    ''' </summary>
    Public Sub VoucherSave()

        Try
            If cn.State = ConnectionState.Closed Then 'open connection
                cn.Open()
            End If


            ' The number shown in vno is the one passed as the insert parameter, so both always
            ' agree.
            vno.Text = VoucherNo()   'get the voucher no.
            'prepare the sql command for Voucher table
            st = "insert into Voucher values(?,'" & dDat.Text & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            r = cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' Rethrown so save_Click's outer handler stops before any ledger posting is written
            ' for a voucher that was not created.
            Throw 'wrong entry
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Handles clicks on both Pay-Through and Under-Ledger, refreshing the Under-Ledger list with
    ''' every ledger each time.
    ''' </summary>
    Public Sub payTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.Click, lna.Click 'show all item names

        Try
            ' Read before the lists are touched; in bank mode Pay-Through must keep only the bank
            ' ledgers loaded by rd22_Click.
            Dim keepPay As Boolean = rd22.Checked 'the bank mode keeps payTo's bank ledgers
            st = "select * from Ledger  order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            lna.Items.Clear()
            If Not keepPay Then payTo.Items.Clear()
            For j = 0 To r - 1
                lna.Items.Add(ds1.Tables("cha").Rows(j).Item(1).ToString)
                If Not keepPay Then payTo.Items.Add(ds1.Tables("cha").Rows(j).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the Pay-Through ledger's group (column 2) and nature (column 3); a name typed that
    ''' matches no ledger gives 'Wrong Ledger.'.
    ''' </summary>
    Private Sub payTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname='" & SqlStr(payTo.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r Then
                'display the group and nature
                grp.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
                gNat.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")

        End Try
    End Sub

    ''' <summary>
    ''' Runs when an account number is picked for the chosen bank; the bank name and account number
    ''' together must match one BankMaster row.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim st As String = "select * from BankMaster where BName='" & SqlStr(toBan.Text) & "' and AcNo='" & SqlStr(toAcno.Text) & "'"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As DataSet = New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then

            MsgBox("Bnak Data Not Valid.")
        Else
            ' BankMaster column 0 is the bank record id; save_Click writes it, read back from
            ' idno, as the first value of the BankItem row.
            idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString ' set id no under text box
            ' Column 2 holds the account type. The Pay-Through name is built from bank, type and
            ' account, e.g. bank City with OD account 501 gives "City-OD, 501", so a ledger with
            ' exactly that name must exist for calBalance to find it.
            If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
                rd1.Checked = True
                payTo.Text = toBan.Text + "-OD, " + toAcno.Text
            ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
                rd2.Checked = True
                payTo.Text = toBan.Text + "-C/A, " + toAcno.Text
            Else
                MsgBox("A/C Type Not Given.")
                payTo.Text = ""
                toBal.Text = ""
                bal.Text = ""
                Exit Sub
            End If
            ' Recalculates the running balance of the ledger just composed into payTo.
            calBalance(payTo.Text) 'set ledbalance
        End If
    End Sub

    ''' <summary>
    ''' Computes a ledger's balance on the entry date: opening debit and credit from Ledger, plus
    ''' every row of its L table dated on or before dDat. toBal gets debit minus credit and bal the
    ''' balance left after dAmt. Example: opening 1000 Dr and 200 Cr, rows summing 500 in column 5
    ''' and 300 in column 6, gives toBal 1000; with dAmt 250, bal is 750.
    ''' </summary>
    Public Sub calBalance(ByVal le As String)
        Try

            ' An id of 0 means the name matched no ledger, so there is no L table to total.
            Dim i As Integer = LedgerId(le)
            Dim ds As DataSet
            Dim drTotB, crTotB As Double
            If i = 0 Then
                MsgBox("Invalid Ledger.")

                Exit Sub
            End If
            drTotB = LedgerOpenDebit(le)
            crTotB = LedgerOpenCredit(le)
            ' cdate turns the stored date text into a date, so the cut-off compares dates rather
            ' than strings.
            st = "select * from L" & i & " where cdate(VDate) <= cdate('" + dDat.Text + "')  order by cdate(VDate)"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For j = 0 To r - 1
                drTotB = drTotB + Val(ds.Tables("cha").Rows(j).Item(5).ToString)
                crTotB = crTotB + Val(ds.Tables("cha").Rows(j).Item(6).ToString)
            Next

            ' Assigning a Double to Text converts it with the current culture's number format.
            toBal.Text = drTotB - crTotB
            bal.Text = Val(toBal.Text) - Val(dAmt.Text)
        Catch ex As Exception
            MsgBox("Error." & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a ledger's opening debit from Ledger column 8, or 0 when the name matches no row.
    ''' </summary>
    Public Function LedgerOpenDebit(ByVal ln As String) As Double
        Dim i As Integer
        'After selecting the database, you can create a data adapter.
        Try
            st = "select * from Ledger  where Lname='" & SqlStr(ln) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet

            'Now you can create a DataSet object and populate it with the data from the Data Adapter.
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                LedgerOpenDebit = Val(ds.Tables("cha").Rows(0).Item(8).ToString)
                Exit Function
            Else

                LedgerOpenDebit = 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Returns a ledger's opening credit from Ledger column 9, or 0 when the name matches no row;
    ''' it mirrors LedgerOpenDebit apart from the column.
    ''' </summary>
    Public Function LedgerOpenCredit(ByVal ln As String) As Double
        Dim i As Integer
        'After selecting the database, you can create a data adapter.
        Try
            st = "select * from Ledger  where Lname='" & SqlStr(ln) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet

            'Now you can create a DataSet object and populate it with the data from the Data Adapter.
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                LedgerOpenCredit = Val(ds.Tables("cha").Rows(0).Item(9).ToString)
                Exit Function
            Else

                LedgerOpenCredit = 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' Fills the bank list each time it is clicked, so new BankMaster rows show without reloading
    ''' the form.
    ''' </summary>
    Private Sub toBan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.Click
        Try

            ' For the 'Bank OD Charges' head only banks holding an OD account are offered.
            If lna.Text = "Bank OD Charges" Then
                st = "select distinct BName from BankMaster where AType='OD' order by BName"
            Else
                st = "select distinct BName from BankMaster order by BName"
            End If
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every account number (BankMaster column 5) held at the chosen bank; picking one then
    ''' triggers toAcno_SelectedIndexChanged.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName='" & SqlStr(toBan.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r Then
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
    ''' Returns the BankMaster id for a bank name and account number, or 0 with a message when none
    ''' matches; as a side effect it ticks rd1 for OD or rd2 for C/A.
    ''' </summary>
    Public Function BankFind(ByVal na As String, ByVal ac As String) As Long
        Dim st As String = "select * from BankMaster where BName='" & SqlStr(na) & "' and AcNo='" & SqlStr(ac) & "'"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As DataSet = New DataSet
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
            Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
        End If
    End Function

    ''' <summary>
    ''' Reloads Pay-Through with all ledgers, even in bank mode, and the group list with each
    ''' distinct group name once.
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
    ''' Saves one payment voucher: validates the form, reserves a voucher number, writes the
    ''' BankItem row in bank mode, posts the amount to the Under-Ledger and Pay-Through ledger
    ''' tables under the same vNo, then shows the Under-Ledger's entries.
    ''' </summary>
    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        ' Captured before anything else because dAmt is cleared after a successful save.
        printAmt = dAmt.Text

        Try
            ' Both ledgers must exist by name before anything is written; a 0 id stops the save
            ' with a message.
            Dim i As Integer = LedgerId(lna.Text)

            If i = 0 Then  'Select the head ledger 
                MsgBox(lna.Text + "'Under-Ledger' Box is Empty.")
                Exit Sub
            End If
            i = LedgerId(payTo.Text)
            If i = 0 Then  'Select the pay-through ledger 
                MsgBox(payTo.Text + "'Pay-Through' Box is Empty.")
                Exit Sub
            End If
            ' dAmt must be non-empty and not the literal text "0".
            If lna.Text = "" Or dAmt.Text = "0" Or dAmt.Text = "" Or payTo.Text = "" Or vty.Text = "" Then 'check ledger and amount
                MsgBox("Empty Ledger or Amount.")
                Exit Sub
            End If


            Dim chk As String = ""
            ' One of cash, bank or credit must be chosen, since it decides which postings are
            ' written below.
            If Not rd11.Checked And Not rd22.Checked And Not rd33.Checked Then 'Select the payment mode
                MsgBox("Cash/Cheque/Credit Not Selected.")
                Exit Sub
            End If
            ' Bank mode additionally needs an account type, bank and account number, and refreshes
            ' the bank ledger's balance for the entry date.
            If rd22.Checked Then
                'Select the account type and check balance
                Dim acTy As String = ""
                If rd1.Checked Then
                    acTy = "OD"
                ElseIf rd2.Checked Then
                    acTy = "C/A"
                Else
                    MsgBox("A/c Type Not Selected.")
                    Exit Sub

                End If
                If toBan.Text = "" Or toAcno.Text = "" Or (Not rd1.Checked And Not rd2.Checked) Then 'Select the account
                    MsgBox("Empty Bank Data.")
                    Exit Sub
                End If
                calBalance(payTo.Text)
                ' A negative remaining balance only warns; the save still goes on.
                If Val(bal.Text) < 0 Then
                    MsgBox("Insufficient Fund in the Account.")

                End If
            End If


            ' Opened here and closed in Finally; VoucherSave on the next line needs it open and
            ' its failure skips all postings.
            If cn.State = ConnectionState.Closed Then 'open connection 
                cn.Open()
            End If
            'get the Voucher no.
            VoucherSave()
            i = LedgerId(lna.Text)

            If rd22.Checked Then 'when paying through bank
                Try

                    ' idno and chDat come from the selected bank account and cheque date; only the
                    ' voucher number is a parameter, the rest is built into the text.
                    st = "insert into BankItem values(" & idno.Text & ",?,'" & SqlStr(dche.Text) & "','" & SqlStr(toBan.Text) & "','" & chDat.Text & "')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@vNo", vno.Text)
                    cmd.ExecuteNonQuery()   'insert data into bankitem 

                Catch ex As Exception
                    MsgBox(ex.ToString)

                End Try
            End If

            ' Bank and credit modes post the same pair of rows, typed 'Payment Journal'; cash mode
            ' below posts the same pair typed 'Payment'.
            If rd22.Checked Or rd33.Checked Then 'paying through banking account, or on credit
                i = LedgerId(lna.Text)
                ' Under-Ledger row: marked Cr with the Pay-Through ledger as counter-name, amount
                ' in column 5 and 0 in column 6. OLE DB fills ? markers by position, so vNo must
                ' be added before the amount.
                st = "insert into L" & i & " values(?,'" & dDat.Text & "','" & "Cr" & "','" & SqlStr(payTo.Text) & "','Payment Journal',?,0,'" & SqlStr(rema.Text) & "')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vNo", vno.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.ExecuteNonQuery()

                i = LedgerId(payTo.Text)

                ' Pay-Through row: marked Dr with the Under-Ledger as counter-name, 0 in column 5
                ' and the amount in column 6, so each voucher writes the amount once into each
                ' column across the two tables.
                st = "insert into L" & i & " values(?,'" & dDat.Text & "','" & "Dr" & "','" & SqlStr(lna.Text) & "','Payment Journal',0,?,'" & SqlStr(rema.Text) & "')"

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vNo", vno.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.ExecuteNonQuery()


            ElseIf rd11.Checked Then ' paying by cash 
                i = LedgerId(lna.Text)
                'insert item in right ledger
                st = "insert into L" & i & " values(?,'" & dDat.Text & "','" & "Cr" & "','" & SqlStr(payTo.Text) & "','Payment',?,0,'" & SqlStr(rema.Text) & "')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vNo", vno.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.ExecuteNonQuery()
                i = LedgerId(payTo.Text)

                st = "insert into L" & i & " values(?,'" & dDat.Text & "','" & "Dr" & "','" & SqlStr(lna.Text) & "','Payment',0,?,'" & SqlStr(rema.Text) & "')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vNo", vno.Text)
                cmd.Parameters.AddWithValue("@Amt", dAmt.Text)
                cmd.ExecuteNonQuery()


            Else

            End If

            ' Shows the Under-Ledger's whole table after posting so the new entry is visible with
            ' updated totals.
            i = LedgerId(lna.Text)
            'show the ledger transactions
            st = "select * from L" & i & " order by cdate(VDate),VNo"
            dispVoucher(st)
            ' Clearing the amount also clears comAmt through dAmt_TextChanged; printAmt still
            ' holds it for the receipt.
            dAmt.Text = ""
            ' For the 'Deposits' head the voucher number is recorded on the matching
            ' DepositsMaster row, found by the chosen name and the address text.
            If lna.Text = "Deposits" Then
                st = "update DepositsMaster set vNo=? where AssetName='" & SqlStr(comNa.Text) & "' and AssetNo='" & SqlStr(comAdd.Text) & "'"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vNo", vno.Text)
                cmd.ExecuteNonQuery()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs after success or failure, so every save ends with the connection closed.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs a query into the grid, shows its row count in co and sums columns 5 and 6 into the two
    ''' totals, e.g. rows of 100 and 250 in column 5 show 350.00. For commonItem queries column 5 is
    ''' the amount and column 6 the purpose text, which Val reads as 0 unless it starts with digits.
    ''' </summary>
    Public Sub dispVoucher(ByVal ss As String)
        Dim ds As DataSet
        Dim vtotD, vtotC As Double


        Try   'SHOW THE VOUCHER ITEMS
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            ' The grid is bound again after Fill together with DataMember, so it shows the filled
            ' "cha" table.
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r  'set number of records
            dg1.DataSource = ds
            dg1.DataMember = "cha"

            vtotD = 0 'set tot amt

            vtotC = 0
            For i = 0 To r - 1
                vtotD += Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                vtotC += Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            'set total amt
            totD.Text = Format(vtotD, "0.00") 'set total amt label
            totc.Text = Format(vtotC, "0.00")

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub

    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim i As Integer = LedgerId(lna.Text)

        st = "select * from L" & i & " order by cdate(VDate),VNo"
        ' Lists the Under-Ledger's entries dated between dp1 and dp2, both ends included, ordered
        ' by date then voucher number.
        st = "select * from L" & i & " where cdate(VDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(VDate),VNo"


        dispVoucher(st)

    End Sub

    ''' <summary>
    ''' Shows the chosen Under-Ledger's address (column 6) and group (column 2).
    ''' </summary>
    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname='" & SqlStr(lna.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r Then
                comAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString  'show address
                lnagrp.Text = ds1.Tables("cha").Rows(0).Item(2).ToString 'show group 
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")

        End Try
    End Sub

    Private Sub lnaGr_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnagrp.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Loads a grid row back into the form fields for deleting or checking; column order is that of
    ''' an L table: vNo, date, Dr/Cr, counter-ledger, type, then the two amount columns.
    ''' </summary>
    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            'was clicked on a Row in the dataGrid 
            'transaction and enables the possibility to update 
            'the database table either by modifying or deleting
            'records in the table


            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then 'last row
                ' RowIndex -1 is the header and the last grid row is the empty new-row line, so
                ' neither holds an entry.
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If

            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            dDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            drcr.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
            payTo.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            vty.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString

            ' The amount is taken from whichever amount column is non-zero; if neither shows
            ' exactly "0", dAmt keeps its previous value.
            If dg1.Rows(e.RowIndex).Cells(5).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString 'positive amt
            ElseIf dg1.Rows(e.RowIndex).Cells(6).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString 'negative amt
            End If

            ' Only the counter-names Cash and Cheque set a mode, and setting Checked here does not
            ' run the mode Click handlers.
            If dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cash" Then 'cash pay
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
    ''' Points the Under-Ledger at the Loan group and lists only ledgers of that group.
    ''' </summary>
    Private Sub rdLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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

    Private Sub rdInt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' rdLoan_Click runs last, so lna ends up showing "&lt;Loan A/C&gt;" with the Loan ledgers
    ''' listed; only lnagrp keeps the value set here.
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
    ''' Fixes the Under-Ledger to 'Bank Charges' and empties its list, so another ledger can only be
    ''' typed.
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

    ''' <summary>
    ''' Fixes the Under-Ledger name and group without touching its list.
    ''' </summary>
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

    'print entire ledger
    Public Sub printing(ByVal ss As String)
        ' Fills the LedgerPrint table with the caller's insert statement ss, stamps the heading
        ' and opens the report form.
        Try

            If cn.State = ConnectionState.Closed Then 'open connection with database
                cn.Open()
            End If
            Dim u As String = lna.Text
            ' LedgerPrint is emptied first so it holds only this print's rows.
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()    'clear the print table
            st = ss
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()  'put the transaction data LedgerPrint

            ' Bank and cash ledgers print as books, e.g. "City-OD, 501" becomes "City-OD, 501
            ' Book" with an empty type; any other ledger prints under its own name as 'Ledger
            ' Account'.
            If u.Contains("C/A") Or u.Contains("OD") Or u.Contains("Cash") Then 'update the LedgerPrint record type and heading
                st = "update LedgerPrint set HeadLedger='" & SqlStr(u) & " Book',Type=''"
            Else
                st = "update LedgerPrint set HeadLedger='" & SqlStr(u) & "',Type='Ledger Account'"
            End If


            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            'put transaction detail into report table
            Dim ds As New DataSet
            Module1.Type = "Salary"

            'get the print rows in date order
            st = "select * from LedgerPrint order by cdate(vDate)"
            ' stPrint carries the ordered select for the report form opened next.
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally


            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Opens the ledger form prefilled to create the Pay-Through name as a Sundry Creditors ledger,
    ''' with its update button hidden.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim fg As New LedgerEntry
        fg.rLi.Checked = True
        fg.leg.Text = payTo.Text
        fg.grp.Text = "Sundry Creditors"
        fg.updat.Visible = False

        fg.Show()

    End Sub

    ''' <summary>
    ''' Binds any query to the grid and shows its row count, without the totals dispVoucher adds.
    ''' </summary>
    Public Sub showGrid(ByVal ss As String)
        Try   'SHOW THE ITEMS

            adp = New OleDbDataAdapter(ss, cn)
            Dim ds As DataSet = New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r  'set no of records
            'display the records
            dg1.DataSource = ds
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every commonItem entry filed under the current Under-Ledger.
    ''' </summary>
    Private Sub comShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comShow.Click
        st = "select * from commonItem where UnderLedger='" & SqlStr(lna.Text) & "' order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    ''' <summary>
    ''' Narrows the commonItem list to one recipient under the current Under-Ledger; a recipient
    ''' must be chosen first.
    ''' </summary>
    Private Sub comSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comSingle.Click

        If comNa.Text = "" Then
            MsgBox("Name Not Selected.")
            Exit Sub
        End If


        st = "select * from commonItem where UnderLedger='" & SqlStr(lna.Text) & "' and RecName='" & SqlStr(comNa.Text) & "' order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    Private Sub comNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comNa.Click
        Try
            ' Offers each recipient recorded under the current Under-Ledger once.
            st = "select distinct RecName  from commonItem where UnderLedger='" & SqlStr(lna.Text) & "' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            comNa.Items.Clear()
            For i = 0 To r - 1
                comNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Prefills address, amount and purpose from the recipient's latest commonItem entry; the query
    ''' matches the name under any ledger.
    ''' </summary>
    Private Sub comNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comNa.SelectedIndexChanged

        Try
            st = "select *  from commonItem where RecName='" & SqlStr(comNa.Text) & "' order by cdate(vDate)"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' Rows are ordered by date, so index r - 1 is the most recent entry.
            If r Then
                'display the last entry
                comAdd.Text = ds1.Tables("cha").Rows(r - 1).Item(4).ToString  'show address
                comAmt.Text = ds1.Tables("cha").Rows(r - 1).Item(5).ToString 'show amt
                comNote.Text = ds1.Tables("cha").Rows(r - 1).Item(6).ToString 'show Purpose

            Else
                comAdd.Text = ""  'show address
                comAmt.Text = 0 'show amt
                comNote.Text = "" 'show Purpose
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub comAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comAmt.TextChanged

    End Sub

    Private Sub rdIns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Deletes the voucher in vno everywhere: from every ledger's L table, from each table named in
    ''' tables, then from Voucher, and then shows the Under-Ledger's remaining entries.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            If cn.State = ConnectionState.Closed Then 'open connection
                cn.Open()
            End If


            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' Every ledger is tried because the voucher's rows can sit in any L table.
            For j = 0 To r - 1

                ' The id text is converted to Integer to build the table name.
                Dim i As Integer = ds1.Tables("cha").Rows(j).Item(0).ToString
                Try

                    st = "delete from L" & i & " where vNo=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@vNo", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            Next

            ' Each delete has its own empty Catch, so a table that fails does not stop the rest.
            For k = 0 To tables.Length - 1 'loop on the voucher tables
                'delete the voucher records in the table

                Try

                    st = "delete from " + tables(k) + " where VNo=?"

                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@vNo", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

            Next
            'delete the voucher
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            'show the ledger transactions
            Dim i1 As Integer = LedgerId(lna.Text)
            ' Reloads the Under-Ledger's table so the deleted rows disappear from the grid.
            st = "select * from L" & i1 & " order by cdate(VDate),VNo"
            dispVoucher(st)

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fg As New LedgerEntry
        fg.rLi.Checked = True
        fg.leg.Text = lna.Text
        fg.grp.Text = "Sundry Creditors"
        fg.updat.Visible = False
        fg.remov.Visible = False

        fg.Show()
    End Sub

    ''' <summary>
    ''' Deletes from every ledger's L table all rows whose stored date text equals dDat exactly;
    ''' errors in single tables are ignored.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If cn.State = ConnectionState.Closed Then 'open connection
                cn.Open()
            End If
            st = "select * from Ledger"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            For j = 0 To r - 1

                Dim i As Integer = ds.Tables("cha").Rows(j).Item(0).ToString

                Try

                    st = "delete from L" & i & " where vDate='" & dDat.Text & "'"

                    cmd = New OleDbCommand(st, cn)

                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

            Next
            MsgBox("Done")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the cheque date equal to the entry date whenever the entry date changes.
    ''' </summary>
    Private Sub dDat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        chDat.Text = dDat.Text
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Clears the Under-Ledger so a new ledger name can be typed, defaulting its group to 'Indirect
    ''' Expenses'.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Create New Ledger Name in 'Under-Ledger' Box.")
        lna.Text = ""
        lnagrp.Text = "Indirect Expenses"
    End Sub

    ''' <summary>
    ''' Mirrors the amount into comAmt.
    ''' </summary>
    Private Sub dAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dAmt.TextChanged

        comAmt.Text = dAmt.Text

    End Sub

    ''' <summary>
    ''' Releases a COM object's reference and forces a garbage collection so Excel's objects are
    ''' freed; errors from release are swallowed.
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
    ''' Copies the grid into a new workbook, saves it as report.xls and opens it in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click

        Dim exap As New Microsoft.Office.Interop.Excel.Application
        Dim appbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim missing As Object = System.Reflection.Missing.Value
        Dim appsheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        ' A relative name resolves against the current working directory.
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        exap.DisplayAlerts = False
        Try
            appbook = exap.Workbooks.Add(missing)
            appsheet = appbook.Sheets("sheet1")
            Dim i As Integer
            Dim j As Integer
            ' Row 1 gets the column headers; Excel cells are 1-based, hence i + 1.
            For i = 0 To Me.dg1.ColumnCount - 1
                appsheet.Cells(1, i + 1) = Me.dg1.Columns(i).HeaderText
            Next
            ' RowCount - 2 stops before the grid's empty new-row line; grid row i lands on sheet
            ' row i + 2, below the headers.
            For i = 0 To Me.dg1.RowCount - 2
                For j = 0 To Me.dg1.ColumnCount - 1
                    appsheet.Cells(i + 2, j + 1) = Me.dg1(j, i).Value.ToString()
                Next
            Next
            appsheet.SaveAs(reportPath)
        Finally
            ' Runs even when the export fails, so Excel is closed and released; the exception then
            ' continues and the message and launch below are skipped.
            If appbook IsNot Nothing Then appbook.Close(False)
            exap.Quit()
            releaseObject(exap)
            releaseObject(appbook)
            releaseObject(appsheet)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so a folder name with spaces reaches Excel as one
        ' argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' Appends the words for 1 to 99 to w. 11 to 19 use teen, 1 to 9 use u, whole tens such as 10
    ''' or 40 use t alone, and the rest join tens and units, e.g. 23 gives t(2) and u(3). Zero adds
    ''' nothing since t(0) is never set.
    ''' </summary>
    Public Sub TwoDigitsInWords(ByVal n As Integer)
        If n > 10 And n < 20 Then
            w += teen(n Mod 10)
        ElseIf n > 0 And n < 10 Then
            w += u(n)
        ElseIf (n Mod 10 = 0) Then
            w += t(Int(n / 10))
        Else
            w += t(Int(n / 10)) + " " + u(n Mod 10)
        End If
    End Sub

    ''' <summary>
    ''' Builds an amount in words with Indian grouping by taking crores, lakhs, thousands and
    ''' hundreds in turn, each reducing n into the next range. Example: 2345678 takes 23 lakhs,
    ''' leaving 45678, then 45 thousand, leaving 678, then 6 hundred, leaving 78 for the last call.
    ''' </summary>
    Public Sub NumberInWords(ByVal n As Integer)
        ' Only values up to 999999999 get a crore part, so that part always has at most two
        ' digits.
        If n > 9999999 And n < 1000000000 Then
            TwoDigitsInWords(Int(n / 10000000))
            w += " Crore "
            n = n Mod 10000000
        End If
        If n > 99999 And n < 10000000 Then
            TwoDigitsInWords(Int(n / 100000))
            w += " Lac "
            n = n Mod 100000
        End If
        If n > 999 And n < 100000 Then
            TwoDigitsInWords(Int(n / 1000))
            w += " Thousand "
            n = n Mod 1000
        End If
        If n > 99 And n < 1000 Then
            TwoDigitsInWords(Int(n / 100))
            w += " Hundred "
            n = n Mod 100
        End If
        ' Whatever remains below 100 is spoken last; a remainder of 0 adds nothing.
        If Not n = 0 Then
            TwoDigitsInWords(n)
        End If
    End Sub

    ''' <summary>
    ''' Prints a cash money receipt: fills the word tables, writes one LedgerPrint row with the
    ''' amount in words, builds the memo text from it, asks for confirmation and sends it to
    ''' PrintDocument1.
    ''' </summary>
    Private Sub PayPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayPrint.Click
        u(1) = " One"
        u(2) = " Two"
        u(3) = " Three"
        u(4) = " Four"
        u(5) = " Five"
        u(6) = " Six"
        u(7) = " Seven"
        u(8) = " Eight"
        u(9) = " Nine"
        t(1) = " Ten"
        t(2) = " Twenty"
        t(3) = " Thirty"
        t(4) = " Fourty"
        t(5) = " Fifty"
        t(6) = " Sixty"
        t(7) = " Seventy"
        t(8) = " Eighty"
        t(9) = " Ninety"
        teen(1) = " Eleven"
        teen(2) = " Twelve"
        teen(3) = " Thirteen"
        teen(4) = " Fourteen"
        teen(5) = " Fifteen"
        teen(6) = " Sixteen"
        teen(7) = " Seventeen"
        teen(8) = " Eighteen"
        teen(9) = " Nineteen"

        Try

            ' A blank amount means the entry was already saved, so the amount captured by
            ' save_Click is used instead.
            Dim amt As String = ""
            If dAmt.Text = "" Then
                amt = printAmt    'amount of the last saved entry
            Else
                amt = dAmt.Text
            End If

            ' Receipts are only for cash payments.
            If Not rd11.Checked Then
                MsgBox("Print Not Possible for Non-Cash")
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then 'open connection
                cn.Open()
            End If
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()    'clear the print table
            ' w must be emptied first because the word methods only append to it.
            w = ""
            ' Only the whole part is spoken, e.g. 150.75 is printed in words as One Hundred Fifty.
            NumberInWords(Int(Val(amt)))
            Dim wordAmt As String = w
            ' The columns are reused for the receipt: DrCr holds the Under-Ledger name, Lname the
            ' address, vType the words and Debit the amount; PrintHeader reads them back in that
            ' order.
            st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(?,'" & dDat.Text & "','" & SqlStr(lna.Text) & "','" & SqlStr(comAdd.Text) & "','" & wordAmt & "',?,0,'" & "" & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.Parameters.AddWithValue("@Amt", amt)
            cmd.ExecuteNonQuery()

            ' Order matters: PrintHeader starts TextToPrint afresh and printFooter appends to it
            ' and sets pFlag.
            PrintHeader()   'print the header records from LedgerPrint
            ItemsToBePrinted() 'items print to LedgerPrint
            printFooter() 'display Print
            If pFlag = 1 Then 'if print then

                ' StandardPrintController sends the job without the printing-progress dialog.
                Dim ppdia As New System.Drawing.Printing.StandardPrintController
                PrintDocument1.PrintController = ppdia
                Try
                    PrintDocument1.Print()
                Catch ex As Exception
                    MsgBox(ex.Message) 'MsgBox OK
                End Try

            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds TextToPrint from the first LedgerPrint row: a centred title, the date, then name,
    ''' address, amount and the amount in words, between dashed rules.
    ''' </summary>
    Public Sub PrintHeader()  'Print the Letter head details
        TextToPrint = ""
        Dim c As Integer 'to calculate the length of text
        Dim CPI As String = "" 'compressed prints
        Dim FFp As String = "" 'form feed
        c = FFp.Length
        st = "MONEY RECEIPT"
        c = st.Length
        ' Centres the title on a 40-character line: (40 - 13) / 2 is 13.5, which VB's
        ' round-to-even conversion makes 14 spaces.
        Dim SpcNeeded As String = New String(" ", (40 - c) / 2)   'set length
        TextToPrint = TextToPrint + SpcNeeded + st + Environment.NewLine
        st = "----------------------------------------^--" 'limit the letter head size



        TextToPrint = TextToPrint + st + Environment.NewLine
        ds1 = New DataSet
        st = "select  vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from LedgerPrint"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")

        ' Without a LedgerPrint row only the title and rule stay in the text; the footer is still
        ' added and shown.
        If r Then 'if the record exist for print
            Dim vNum As String = Val(ds1.Tables("cha").Rows(0).Item(0).ToString) 'vNo
            Dim vDate As String = ds1.Tables("cha").Rows(0).Item(1).ToString  'date
            Dim drCr As String = ds1.Tables("cha").Rows(0).Item(2).ToString  'drcr
            Dim acc As String = ds1.Tables("cha").Rows(0).Item(3).ToString 'Ac
            Dim purpose As String = ds1.Tables("cha").Rows(0).Item(4).ToString 'Purpose
            Dim amount As String = ds1.Tables("cha").Rows(0).Item(5).ToString 'Amount
            st = "              Date :" + vDate
            TextToPrint = TextToPrint + st + Environment.NewLine

            st = "----------------------------------------^--"

            TextToPrint = TextToPrint + st + Environment.NewLine
            'add the st to the text to print

            st = "NAME: " + Environment.NewLine + drCr ' add to the texttoprint the name
            ' drCr and acc hold the Under-Ledger name and address as written by PayPrint_Click,
            ' each printed on the line below its label.
            TextToPrint = TextToPrint + st + Environment.NewLine
            st = "Address : " + Environment.NewLine + acc
            TextToPrint = TextToPrint + st + Environment.NewLine


            st = "Amount : " + Format(Val(amount), "0.00")
            TextToPrint = TextToPrint + st + Environment.NewLine
            st = "(" + purpose + ")"
            TextToPrint = TextToPrint + st + Environment.NewLine

        Else
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine

    End Sub

    Public Sub ItemsToBePrinted()
        'total amt to b printed on items
        'making the item blank lines// to make the writing down 
    End Sub

    ''' <summary>
    ''' Appends the signature lines and shows the whole memo for confirmation; Yes sets pFlag to 1,
    ''' No to 0.
    ''' </summary>
    Public Sub printFooter()
        Dim c As Integer = 0
        Dim CPI As String = ""
        st = ""
        TextToPrint = TextToPrint + st + Environment.NewLine + Environment.NewLine + Environment.NewLine

        st = "Auth. Sign." 'NEW
        TextToPrint = TextToPrint + st + Environment.NewLine + Environment.NewLine + Environment.NewLine + Environment.NewLine ' print the Auth. sign
        st = "Receiver Sign."
        TextToPrint = TextToPrint + st + Environment.NewLine + Environment.NewLine + Environment.NewLine
        If MessageBox.Show(TextToPrint + Environment.NewLine + " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then 'display text before printing and check to print
            pFlag = 0
        Else

            pFlag = 1
        End If
    End Sub

    ''' <summary>
    ''' Character offset into TextToPrint where the next page starts; it persists between PrintPage
    ''' calls.
    ''' </summary>
    Dim g As Integer

    ''' <summary>
    ''' Prints TextToPrint across as many pages as needed, each page drawing what fits in the
    ''' printable area from offset g on.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim drawFont As New Font("Courier New", 8, FontStyle.Bold)
            Dim leftmargin, topmargin, bottommargin As Integer
            Dim PrintAreaHeight, PrintAreaWidth As Integer

            ' Margins are zero, so text starts at the top-left corner of the printable area.
            With PrintDocument1.DefaultPageSettings  'set the default page settings
                PrintAreaHeight = e.PageSettings.PrintableArea.Height 'high
                PrintAreaWidth = e.PageSettings.PrintableArea.Width 'wid
                leftmargin = 0
                topmargin = 0
            End With
            bottommargin = Math.Round(PrintAreaHeight / 1)
            Dim printableArea As Rectangle = New Rectangle(leftmargin, topmargin, PrintAreaWidth, PrintAreaHeight)
            Dim strFormat As New StringFormat(StringFormatFlags.LineLimit)

            Dim linesFilled As Integer
            Dim charsFitted As Integer
            ' Mid is 1-based and Substring 0-based, so both start at the same character;
            ' charsFitted is how many of them fit on this page.
            e.Graphics.MeasureString(Mid(TextToPrint, g + 1), drawFont, New SizeF(CSng(PrintAreaWidth), CSng(PrintAreaHeight)), strFormat, charsFitted, linesFilled)
            e.Graphics.DrawString(TextToPrint.Substring(g, charsFitted), drawFont, System.Drawing.Brushes.Black, printableArea, strFormat)
            drawFont.Dispose()
            strFormat.Dispose()

            ' More pages are requested while text remains, e.g. 900 characters with 600 fitting
            ' per page print on two pages.
            g += charsFitted
            If g < TextToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Reset so the next print starts from the beginning of the text.
                g = 0

            End If



        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
End Class
