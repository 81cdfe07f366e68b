' Drives a wheat-party payment form. Each mode radio button sets the voucher type and payee
' defaults, and it can refill payTo from the Ledger table. Choosing a bank and then an account
' number builds the payee text and calls calBalance, which shows the ledger balance up to dDat
' before and after dAmt. All queries share the class-level st, adp, ds1, r, i and cn, so each
' handler overwrites what the previous one left there. VoucherSave opens cn if needed, takes its
' number from VoucherNo and inserts the voucher row.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft
Imports System.Drawing.Printing
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class PayToPartyWheat
    Inherits System.Windows.Forms.Form

    Public WithEvents Button4 As System.Windows.Forms.Button
    Public WithEvents ti As System.Windows.Forms.Label
    ''' <summary>
    ''' calBalance subtracts this amount from toBal to get bal.
    ''' </summary>
    Public WithEvents dAmt As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Serves as the cutoff date in calBalance and as the date text VoucherSave stores.
    ''' </summary>
    Public WithEvents dDat As System.Windows.Forms.DateTimePicker
    Public WithEvents refr As System.Windows.Forms.Button
    Public WithEvents rema As System.Windows.Forms.TextBox
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents dp2 As System.Windows.Forms.DateTimePicker
    Public WithEvents dp1 As System.Windows.Forms.DateTimePicker

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    Private Sub rd44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Sets up bank transfer mode. It enables PanelBnk, while rd11 and rd22 switch the panel's
    ''' visibility instead.
    ''' </summary>
    Private Sub rd44_Click(ByVal sender As Object, ByVal e As System.EventArgs)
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
    ''' Cash mode is the only mode that shows PayPrint. It fixes the payee to "Cash" and hides the
    ''' bank panel.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rd11.Click
        PayPrint.Visible = True
        vty.Text = "Payment"
        payTo.Text = "Cash"
        dche.Text = ""
        PanelBnk.Visible = False
    End Sub

    ''' <summary>
    ''' Journal mode limits payees to ledgers in group 'Cash &amp; Bank Balances' and shows the bank
    ''' panel.
    ''' </summary>
    Private Sub rd22_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rd22.Click
        PayPrint.Visible = False
        vty.Text = "Journal"
        payTo.Text = ""
        dche.Text = ""
        PanelBnk.Visible = True
        Try

            st = "select * from Ledger  where gName='Cash & Bank Balances' order by 2"


            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            ' Fill returns the row count, so the loop below runs zero times when nothing matches
            ' and payTo stays empty.
            r = adp.Fill(ds1, "cha")
            payTo.Items.Clear()
            For i = 0 To r - 1
                ' Column 1 is also the sort column in the query, so the list comes out in that
                ' order.
                payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)

            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub rd33_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd33.CheckedChanged

    End Sub

    ''' <summary>
    ''' Same as rd22_Click, but it lists every ledger and keeps the bank panel hidden.
    ''' </summary>
    Private Sub rd33_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rd33.Click
        PayPrint.Visible = False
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

    ''' <summary>
    ''' Fills lna with distinct Supplier names from WheatMaster. Errors are swallowed, so a failed
    ''' query leaves the list empty with no message. The refresh button also calls this to
    ''' repopulate the list.
    ''' </summary>
    Sub CommonExp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"


        Try


            st = "select distinct Supplier from WheatMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            lna.Items.Clear()
            For i = 0 To r - 1
                lna.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

            Next
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Returns one more than the largest vNo. On an empty table max is null and its text is "",
    ''' which gives 1. A max of 41 gives 42. On error it shows a message and returns 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim wstr As String = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(wstr, cn)
            Dim wds As New DataSet
            r = adp.Fill(wds, "cha")
            If (wds.Tables("cha").Rows(0).Item(0).ToString = "") Then
                VoucherNo = 1
            Else
                VoucherNo = wds.Tables("cha").Rows(0).Item(0) + 1
            End If

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try

    End Function
    ''' <summary>
    ''' Returns column 0 of the first Ledger row whose Lname matches, run through Val. If no row
    ''' matches, or the text is not numeric, the result is 0, and calBalance treats 0 as an invalid
    ''' ledger. If (r) is True for any nonzero count.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"

            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If (r) Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Resets the form. It unchecks the three mode buttons, clears the input fields, sets dueAmt to
    ''' 0 and reruns the load routine to refresh lna.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refr.Click
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        cNo.Text = ""
        cNoDue.Text = ""
        dueAmt.Text = 0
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
    ''' Needs cn open, so it opens a closed connection first. vno shows the new number before the
    ''' insert runs. Any error is rethrown to the caller.
    ''' </summary>
    Sub VoucherSave()
        Try
            If (cn.State = ConnectionState.Closed) Then
                Call cn.Open()
            End If

            vno.Text = VoucherNo()

            ' The inserted row holds only the voucher number and the date text from dDat.
            st = "insert into Voucher values(" & vno.Text & ",'" & dDat.Text & "')"
            cmd = New OleDbCommand(st, cn)

            r = cmd.ExecuteNonQuery

        Catch ex As Exception
            Throw

        Finally
        End Try
    End Sub

    Sub payTo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles payTo.Click, _
            lna.Click

        Try
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows columns 2 and 3 of the chosen ledger in grp and gNat. Any exception gives the
    ''' opening-balance message, whatever its cause.
    ''' </summary>
    Private Sub payTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles payTo.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", payTo.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If (r) Then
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
    ''' Needs toBan chosen first, because the row must match both bank name and account number.
    ''' There is no Try, so query errors reach the caller. The local st and ds1 hide the class
    ''' fields of the same names.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim st As String = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("@AcNo", toAcno.Text)
        Dim ds1 As New DataSet

        r = adp.Fill(ds1, "cha")
        If (r = 0) Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        Else
            idno.Text = ds1.Tables("cha").Rows(0).Item(0).ToString
            ' Column 2 holds the account type. Only "OD" and "C/A" are accepted, and anything else
            ' clears the payee and both balances.
            If (ds1.Tables("cha").Rows(0).Item(2).ToString = "OD") Then
                rd1.Checked = True
                ' For example, a bank "XBank" with account "123" gives "XBank-OD, 123". calBalance
                ' then looks up a ledger with exactly that name.
                payTo.Text = toBan.Text + "-OD, " & toAcno.Text
            ElseIf (ds1.Tables("cha").Rows(0).Item(2).ToString = "C/A") Then
                rd2.Checked = True
                payTo.Text = toBan.Text + "-C/A, " & toAcno.Text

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
    ''' Opening debit and credit come from Ledger, then the transaction table for that ledger is
    ''' read. For example, ledger id 7 reads table L7. Its columns 5 and 6 are summed into debit and
    ''' credit. With opening 1000 debit and 200 credit, and rows adding 500 debit and 300 credit,
    ''' toBal is 1000. A dAmt of 250 then makes bal 750.
    ''' </summary>
    Sub calBalance(ByVal le As String)
        Try
            Dim lid As Integer = LedgerId(le)
            If (lid = 0) Then
                MsgBox("Invalid Ledger.")

                Exit Sub
            End If
            Dim opD, opC As Double
            opD = LedgerOpenDebit(le)
            opC = LedgerOpenCredit(le)
            ' cdate on both sides compares dates rather than text, and rows dated on dDat itself
            ' are included.
            st = "select * from L" & lid & " where cdate(VDate) <= cdate('" & dDat.Text & "')  order by cdate(VDate)"

            adp = New OleDbDataAdapter(st, cn)
            Dim wds As New DataSet
            r = adp.Fill(wds, "cha")
            For i = 0 To r - 1

                opD += Val(wds.Tables("cha").Rows(i).Item(5).ToString)
                opC += Val(wds.Tables("cha").Rows(i).Item(6).ToString)
            Next

            toBal.Text = opD - opC

            bal.Text = Val(toBal.Text) - Val(dAmt.Text)

        Catch ex As Exception
            MsgBox("Error." & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Opening debit is column 8 of the matching Ledger row, and 0 when no row matches.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"

            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If (r) Then
                LedgerOpenDebit = Val(ds.Tables("cha").Rows(0).Item(8).ToString)
            Else
                LedgerOpenDebit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Opening credit is column 9 of the matching Ledger row, and 0 when no row matches.
    ''' </summary>
    Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"

            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If (r) Then
                LedgerOpenCredit = Val(ds.Tables("cha").Rows(0).Item(9).ToString)
            Else
                LedgerOpenCredit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the bank list on every click. When lna is 'Bank OD Charges', only banks with OD
    ''' accounts appear.
    ''' </summary>
    Private Sub toBan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toBan.Click
        Try
            If (lna.Text = "Bank OD Charges") Then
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
    ''' Lists the account numbers (column 5) of every BankMaster row for the chosen bank. When no
    ''' row matches, toAcno is not cleared and keeps its previous items.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If (r) Then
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
End Class
