' Lets the user pick ledgers for a voucher and see their balances. It fills the payee and ledger
' combo boxes from the Ledger table over the shared OleDb connection. The option buttons set the
' voucher type and narrow the payee list. Choosing a bank and account number builds that account's
' ledger name, and calBalance then combines the ledger's opening debit and credit with its own
' L<id> transaction table up to the voucher date. VoucherSave takes the next voucher number and
' inserts a Voucher row. Every query reuses the shared st, adp, ds1 and r fields, so each handler
' overwrites what the previous one left in them.
Imports System.Data.OleDb
Partial Public Class DrawExp
    Inherits System.Windows.Forms.Form

    Public WithEvents comNa As System.Windows.Forms.ComboBox
    Public WithEvents comAdd As System.Windows.Forms.TextBox
    Public WithEvents dele As System.Windows.Forms.Button
    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents lnagrp As System.Windows.Forms.ComboBox
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents dp2 As System.Windows.Forms.DateTimePicker
    Public WithEvents dp1 As System.Windows.Forms.DateTimePicker

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub rd44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Sets up a bank transfer payment: a placeholder payee and "Transfer" in the cheque field, and
    ''' it enables the bank panel rather than changing its visibility.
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
    ''' A cash payment fixes the payee as Cash, shows the print button and hides the bank panel.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        PayPrint.Visible = True
        vty.Text = "Payment"
        payTo.Text = "Cash"
        dche.Text = ""
        PanelBnk.Visible = False
    End Sub
    ''' <summary>
    ''' A journal against cash or bank limits the payee list to ledgers in the 'Cash &amp; Bank
    ''' Balances' group; payTo_Click leaves this list alone while this option is checked.
    ''' </summary>
    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        PayPrint.Visible = False
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""
        PanelBnk.Visible = True
        Dim i As Integer
        Try
            st = "select * from Ledger  where gName='Cash & Bank Balances' order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            ' Fill returns the row count, so the loop runs 0 to r-1 and zero rows leaves the list
            ' empty; index 1 is the second column, the same one the query sorts by.
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i)(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub rd33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.CheckedChanged
    End Sub
    ''' <summary>
    ''' A general journal hides the bank panel and offers every ledger; unlike rd22, a later click
    ''' on the list refills it without the Stock-in-Trade ledgers.
    ''' </summary>
    Private Sub rd33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.Click
        PayPrint.Visible = False
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""
        PanelBnk.Visible = False
        Dim i As Integer
        Try
            st = "select * from Ledger  order by 2"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds1.Tables("cha").Rows(i)(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Fills both lists with every ledger name in LName order. When the form title is the deposits
    ''' title, lna is then narrowed to the two deposit groups. Button2 calls this again to reset the
    ''' lists.
    ''' </summary>
    Sub CommonExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"
        Dim i, j As Integer
        Try
            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds11 As New DataSet
            r = adp.Fill(ds11, "cha")
            payTo.Items.Clear()
            lna.Items.Clear()
            For i = 0 To r - 1
                payTo.Items.Add(ds11.Tables("cha").Rows(i)(1).ToString)
                lna.Items.Add(ds11.Tables("cha").Rows(i)(1).ToString)
            Next
            ' The narrowing has its own Try, and lna is cleared only after its Fill succeeds, so a
            ' failed narrowing query leaves the full list in place.
            Try
                If Me.Text = "Advance & Security Deposits" Then
                    st = "select * from Ledger  where gName in('Security Deposits','Advance & Deposits') order by 2"
                    adp = New OleDbDataAdapter(st, cn)
                    ds1 = New DataSet
                    r = adp.Fill(ds1, "cha")
                    lna.Items.Clear()
                    For j = 0 To r - 1
                        lna.Items.Add(ds1.Tables("cha").Rows(j)(1).ToString)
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
    ''' Returns max(vNo)+1, for example 42 when the highest stored number is 41. An empty table
    ''' yields DBNull, whose text is empty, so numbering starts at 1. After an error the message is
    ''' shown and the function returns the Long default 0.
    ''' </summary>
    Function VoucherNo() As Long
        Dim ds As DataSet
        Dim str As String
        Dim lvnmax As Long
        Try
            str = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(str, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0)(0).ToString = "" Then
                VoucherNo = 1
                Exit Function
            End If
            lvnmax = ds.Tables("cha").Rows(0)(0) + 1
            VoucherNo = lvnmax
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose name matches, converted with Val.
    ''' Nothing is sent as an empty string. No match, or any exception, gives 0, which calBalance
    ''' treats as an invalid ledger.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerId = Val(ds.Tables("cha").Rows(0)(0).ToString)
                Exit Function
            Else
                LedgerId = 0
            End If
            Exit Function
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Resets the form. It binds an empty DataSet to dg1 to clear the grid, unchecks the three
    ''' voucher options, blanks the inputs and reloads both lists through CommonExp_Load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        cat.Text = ""
        Dim d As DataSet
        d = New DataSet
        dg1.DataSource = d
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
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
    ''' The connection is opened here only if it is closed. The voucher number is fetched just
    ''' before the insert, and the row stores that number with the date text from dDat.
    ''' </summary>
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo
            st = "insert into Voucher values(" & vno.Text & ",'" & dDat.Text & "')"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Rethrows after the message so a caller can stop before writing anything that depends
            ' on the voucher row.
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Both combo boxes share this handler, so clicking either one refreshes both.
    ''' </summary>
    Sub payTo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.Click, lna.Click
        Dim i As Integer
        Try
            st = "select * from Ledger  order by 2"
            ' Clicking either list refills both with every ledger except those in Stock-in-Trade,
            ' ordered by name; a list already narrowed by the journal option or the deposits title
            ' is left as it is.
            st = "select * from Ledger where gName not in('Stock-in-Trade') order by Lname"
            Dim keepPay As Boolean = rd22.Checked
            Dim keepLna As Boolean = (Me.Text = "Advance & Security Deposits")

            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' When both flags are set the query still runs, but neither list changes.
            If Not keepLna Then lna.Items.Clear()
            If Not keepPay Then payTo.Items.Clear()
            For i = 0 To r - 1
                If Not keepLna Then lna.Items.Add(ds1.Tables("cha").Rows(i)(1).ToString)
                If Not keepPay Then payTo.Items.Add(ds1.Tables("cha").Rows(i)(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the group and the group's nature from columns 2 and 3 of the selected ledger's row.
    ''' No match warns of a wrong ledger, and any exception shows the opening-balance message
    ''' whatever its cause.
    ''' </summary>
    Private Sub payTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", payTo.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                grp.Text = ds1.Tables("cha").Rows(0)(2).ToString
                gNat.Text = ds1.Tables("cha").Rows(0)(3).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub
    ''' <summary>
    ''' Checks the bank name and account number pair against BankMaster and puts the row's first
    ''' column into idno. The ledger name is built from the account type. For example, bank "Alpha"
    ''' and account "100" of type OD give "Alpha-OD, 100", and a ledger of exactly that name must
    ''' exist for the balance to work. This handler has no Try, so a failed query raises out of it.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim st As String
        st = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As DataSet = New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
        Else
            idno.Text = (ds.Tables("cha").Rows(0)(0)).ToString
            ' Column 2 holds the account type; any other value clears the ledger and balance.
            If ds.Tables("cha").Rows(0)(2).ToString = "OD" Then
                rd1.Checked = True
                payTo.Text = toBan.Text + "-OD, " + toAcno.Text
            ElseIf ds.Tables("cha").Rows(0)(2).ToString = "C/A" Then
                rd2.Checked = True
                payTo.Text = toBan.Text + "-C/A, " + toAcno.Text
            Else
                MsgBox("A/C Type Not Given.")
                payTo.Text = ""
                toBal.Text = ""
                bal.Text = ""
                Exit Sub
            End If
            calBalance(payTo.Text)
        End If
    End Sub
    ''' <summary>
    ''' Balance up to the voucher date. It adds the opening debit and column 5 of each transaction,
    ''' then subtracts the opening credit and column 6. For example, opening debit 500 with rows of
    ''' 200 debit and 50 credit gives toBal 650, and an amount of 100 leaves bal at 550. Val turns
    ''' blank cells and a blank amount into 0.
    ''' </summary>
    Sub calBalance(ByVal le As String)
        Dim lid As Integer
        Dim ds As DataSet
        Dim othop, othcl As Double
        Dim j As Integer

        Try
            lid = LedgerId(le)
            If lid = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            othop = LedgerOpenDebit(le)
            othcl = LedgerOpenCredit(le)
            ' Each ledger has its own table named from its id (id 7 reads L7). cdate on both sides
            ' compares the dates as dates, not as text.
            st = "select * from L" + CStr(lid) + " where cdate(VDate) <= cdate('" + dDat.Text + "') " & " order by cdate(VDate)"

            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For j = 0 To r - 1
                othop += Val(ds.Tables("cha").Rows(j)(5).ToString)
                othcl += Val(ds.Tables("cha").Rows(j)(6).ToString)
            Next
            toBal.Text = othop - othcl
            bal.Text = Val(toBal.Text) - Val(dAmt.Text)
        Catch ex As Exception
            MsgBox("Error." + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns column 8 of the ledger's row as the opening debit. An unmatched name gives 0, and
    ''' after an error the message is shown and the Double default 0 is returned.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenDebit = Val(ds.Tables("cha").Rows(0)(8).ToString)
                Exit Function
            Else
                LedgerOpenDebit = 0
            End If
            Exit Function
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as LedgerOpenDebit but reads column 9, the opening credit, so calBalance queries
    ''' the same Ledger row three times.
    ''' </summary>
    Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenCredit = Val(ds.Tables("cha").Rows(0)(9).ToString)
                Exit Function
            Else
                LedgerOpenCredit = 0
            End If
            Exit Function
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
            Exit Function
        End Try
    End Function
End Class
