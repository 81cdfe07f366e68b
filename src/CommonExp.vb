' Windows form for entering expense vouchers. Radio-button clicks choose the voucher type and
' refill the payTo list from the Ledger table, and choosing a payee or bank account looks up its
' group and running balance. Every query goes through the shared st, adp, ds1, r, cmd and cn
' variables, so each call overwrites what the previous query left there and a handler must read
' its results before running another query. Saving takes the next number from VoucherNo and
' inserts the voucher row. The load handler fills the ledger lists and a month list for the
' current April-to-March year, and the reset button clears the inputs and reruns it.
Imports System.Data.OleDb

Partial Public Class CommonExp
    Inherits System.Windows.Forms.Form

    Public WithEvents rdBank As System.Windows.Forms.RadioButton
    Public WithEvents rdInt As System.Windows.Forms.RadioButton
    Public WithEvents rdLoan As System.Windows.Forms.RadioButton
    Public WithEvents rdPol As System.Windows.Forms.RadioButton
    Public WithEvents rdIns As System.Windows.Forms.RadioButton
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents comNa As System.Windows.Forms.ComboBox
    Public WithEvents comAdd As System.Windows.Forms.TextBox
    Public WithEvents lnagrp As System.Windows.Forms.ComboBox
    Public WithEvents dele As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    ''' <summary>
    ''' Its text is the voucher date stored by VoucherSave and the cut-off date for entries counted
    ''' by calBalance.
    ''' </summary>
    Friend WithEvents dDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents exp_excel As System.Windows.Forms.Button
    Friend WithEvents PayPrint As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    ''' <summary>
    ''' Amount subtracted from the ledger balance in calBalance to show what remains after this
    ''' voucher.
    ''' </summary>
    Public WithEvents dAmt As System.Windows.Forms.TextBox

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub rd44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sets up a bank transfer payment with a placeholder payee, transfer mode and an enabled bank
    ''' panel.
    ''' </summary>
    Private Sub rd44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        vty.Text = "Payment"
        payTo.Text = "<Bank Name>"
        dche.Text = "Transfer"
        PanelBnk.Enabled = True
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged

    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cash payment: the payee is fixed as Cash, the print button is shown, and the loan and bank
    ''' panels are hidden.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        PayPrint.Visible = True

        vty.Text = "Payment"
        payTo.Text = "Cash"
        dche.Text = ""
        loan.Visible = False
        PanelBnk.Visible = False
    End Sub

    ''' <summary>
    ''' Bank journal: only ledgers in the Cash &amp; Bank Balances group are offered as payee.
    ''' payTo_Click reads rd22.Checked so that it keeps this narrowed list.
    ''' </summary>
    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        PayPrint.Visible = False
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""
        PanelBnk.Visible = True
        loan.Visible = False
        Try
            st = "select * from Ledger  where gName='Cash & Bank Balances' order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            ' Fill returns the row count, so r bounds the loop; column index 1 is the second
            ' column, the one "order by 2" sorts on.
            For i As Integer = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next i
        Catch es As Exception
            MsgBox(es.ToString)
        End Try
    End Sub

    Private Sub rd33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.CheckedChanged

    End Sub

    ''' <summary>
    ''' General journal: every ledger is offered, and the bank and loan panels are hidden.
    ''' </summary>
    Private Sub rd33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.Click

        PayPrint.Visible = False
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""
        loan.Visible = False
        PanelBnk.Visible = False

        Try
            st = "select * from Ledger  order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i As Integer = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next i
        Catch es As Exception
            MsgBox(es.ToString)
        End Try
    End Sub

    Public Sub CommonExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the target printer by a fixed name before anything is printed.
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"
        Try
            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            payTo.Items.Clear()
            lna.Items.Clear()
            For i As Integer = 0 To r - 1
                payTo.Items.Add(ds.Tables("cha").Rows(i).Item(1).ToString)
                lna.Items.Add(ds.Tables("cha").Rows(i).Item(1).ToString)
            Next i
            Try
                ' Text is the form caption. On the deposits form lna is narrowed to the two
                ' deposit groups, which payTo_Click also keeps.
                If Text = "Advance & Security Deposits" Then
                    st = "select * from Ledger  where gName in('Security Deposits','Advance & Deposits') order by 2"
                    adp = New OleDbDataAdapter(st, cn)
                    ds1 = New DataSet
                    r = adp.Fill(ds1, "cha")
                    lna.Items.Clear()
                    For i As Integer = 0 To r - 1
                        lna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
                    Next i
                End If
            Catch es As Exception
                MsgBox(es.ToString)
            End Try

            ' Index 0 is unused and index 1 is April, so the list follows an April-to-March year.
            Dim mon(12) As String
            mon(1) = "Apr."
            mon(2) = "May."
            mon(3) = "Jun."
            mon(4) = "Jul."
            mon(5) = "Aug."
            mon(6) = "Sept."
            mon(7) = "Oct."
            mon(8) = "Nov."
            mon(9) = "Dec."
            mon(10) = "Jan."
            mon(11) = "Feb."
            mon(12) = "Mar."
            Dim yr As Integer
            cMon.Items.Clear()
            yr = Format(Date.Now.Date.Year, "0000")
            Dim mo As Integer = Format(Date.Now.Date.Month, "00")
            ' Before April, the year began in the previous calendar year. Example: in February
            ' 2024 yr becomes 2023, giving Apr.2023 to Dec.2023; at i = 10 it turns 2024 for
            ' Jan.2024 to Mar.2024. In May 2024 the list runs from Apr.2024 to Mar.2025.
            If mo < 4 Then yr = yr - 1
            For i As Integer = 1 To 12
                If i = 10 Then yr = yr + 1
                cMon.Items.Add(mon(i) & yr)
            Next i
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The next voucher number is the highest vNo plus one, so a maximum of 41 gives 42. An empty
    ''' table makes max return null, whose text is empty, so numbering starts at 1. On an error the
    ''' message is shown and the function returns its default of 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim sq As String
            sq = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(sq, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                VoucherNo = 1
                Exit Function
            End If
            VoucherNo = ds.Tables("cha").Rows(0).Item(0) + 1
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first column of the first ledger row with that name, read through Val. It
    ''' returns 0 when no row matches or the query fails, and calBalance treats 0 as an invalid
    ''' ledger.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                Exit Function
            End If
            LedgerId = 0
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Reset: clears the voucher type choice and every input, then reruns the load handler so the
    ''' lists and month choices are rebuilt.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        lna.Text = ""
        comAdd.Text = ""
        toAcno.Text = ""
        rema.Text = ""
        cMon.Text = ""
        cnam.Text = ""
        desc.Text = ""
        payTo.Text = ""
        toBan.Text = ""
        bal.Text = ""
        idno.Text = ""
        toBal.Text = ""
        dche.Text = ""
        dAmt.Text = ""

        CommonExp_Load(sender, e)
    End Sub

    Sub VoucherSave()
        Try
            ' An explicit open is needed because ExecuteNonQuery requires an open connection,
            ' whereas adapter Fill opens one by itself.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The number is taken just before the insert. If VoucherNo fails it returns 0, and
            ' then nothing is inserted and the save stops.
            Dim nv As Long = VoucherNo()
            If nv = 0 Then Throw New InvalidOperationException("Voucher number not available.")
            vno.Text = nv
            ' The voucher row holds the number and then the date picker's text, in that column
            ' order.
            st = "insert into Voucher values(" & vno.Text & ",?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dDat.Text)
            r = cmd.ExecuteNonQuery
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' After the message, the error is rethrown so the caller can stop the rest of its
            ' save.
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Clicking either list refills both lists with every ledger outside the stock groups;
    ''' on the deposits form lna keeps its deposit ledgers, and after RTGS/NEFT payTo keeps its
    ''' bank ledgers.
    ''' </summary>
    Public Sub payTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.Click, lna.Click
        Try
            Dim keepLna As Boolean = (Text = "Advance & Security Deposits")
            Dim keepPay As Boolean = rd22.Checked
            st = "select * from Ledger where gName not in('Stock-in-hand','Stock-in-Trade') order by Lname"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If Not keepLna Then lna.Items.Clear()
            If Not keepPay Then payTo.Items.Clear()
            ' One pass over the same rows fills whichever lists are being rebuilt, so both end up
            ' in name order.
            For i As Integer = 0 To r - 1
                If Not keepLna Then lna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
                If Not keepPay Then payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next i
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows columns 2 and 3 of the chosen payee's ledger row in grp and gNat. Typed text that
    ''' matches no ledger gives a warning, and any exception is reported with the opening-balance
    ''' message.
    ''' </summary>
    Private Sub payTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", payTo.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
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
    ''' Looks up the bank name and account number together. The first column becomes idno and column
    ''' 2, the account type, decides the payee text. Example: bank ABC, account 1001 and type C/A
    ''' set rd2 and payTo to "ABC-C/A, 1001". That text must also be a ledger name for calBalance to
    ''' find it. There is no Try here, so a query error propagates.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim sq As String
        sq = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(sq, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")

        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        End If
        idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString

        If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
            rd1.Checked = True
            payTo.Text = toBan.Text & "-OD, " & toAcno.Text
        ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
            rd2.Checked = True
            payTo.Text = toBan.Text & "-C/A, " & toAcno.Text
        Else
            ' Any other type clears the payee and both balance boxes and skips the balance.
            MsgBox("A/C Type Not Given.")
            payTo.Text = ""
            toBal.Text = ""
            bal.Text = ""
            Exit Sub
        End If

        calBalance(payTo.Text)
    End Sub

    ''' <summary>
    ''' Balance of a ledger up to the date in dDat. It starts from the opening debit and credit and
    ''' adds columns 5 and 6 of every entry in that ledger's own table, L followed by its id.
    ''' Example: an opening debit of 1000 plus entries of debit 500 and credit 300 gives toBal 1200;
    ''' with dAmt 200, bal shows 1000.
    ''' </summary>
    Public Sub calBalance(ByVal le As String)
        Dim jn As Integer, dena As Double, deno As Double
        Try
            jn = LedgerId(le)
            ' An id of 0 means no ledger has that name, so the per-ledger table name cannot be
            ' built.
            If jn = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            deno = LedgerOpenDebit(le)
            dena = LedgerOpenCredit(le)
            ' cdate converts both VDate and the picker text to dates, so the cut-off and the
            ' ordering follow the calendar rather than text order.
            st = "select * from L" & jn & " where cdate(VDate) <= cdate(?)  order by cdate(VDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dDat.Text)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            For i As Integer = 0 To r - 1
                ' Val turns empty or non-numeric cells into 0, so blank debit or credit cells add
                ' nothing.
                deno += Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                dena += Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next i
            toBal.Text = deno - dena
            bal.Text = Val(toBal.Text) - Val(dAmt.Text)
        Catch ex As Exception
            MsgBox("Error." & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The opening debit is column 8 of the ledger's row. It is 0 when the name matches nothing or
    ''' the query fails.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenDebit = Val(ds.Tables("cha").Rows(0).Item(8).ToString)
                Exit Function
            End If
            LedgerOpenDebit = 0
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
End Class
