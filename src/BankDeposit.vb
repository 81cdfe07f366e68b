''' <summary>
''' Money received into one of the mill's bank accounts: cash deposited (rd11) or a transfer by
''' NEFT/RTGS from a party (rd22; PanelBankFrom holds the payer's bank and cheque). It is
''' BankDepositAttaPartyGST without the invoice part: the bank's ledger is debited and the payer's
''' credited under a new Voucher, with a BankItem row for the bank account.
''' </summary>
Public Class BankDeposit
    Inherits BankDepositAttaPartyGST

    Public Sub New()
        MyBase.New()
        For Each c As Control In New Control() {cNo, cNoDue, cdat, dueAmt, Label31, Label32, Label34, Label45}
            c.Visible = False
        Next
        Me.Text = "Receive into Bank"
        tit.Text = Me.Text
        Label2.Text = "Received From"
        disp.Text = "Show Ledger"
        Button1.Visible = False
        PanelBankFrom.Visible = True
    End Sub

    ''' <summary>Every ledger may pay in.</summary>
    Public Overrides Sub BankDeposit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select LName from Ledger order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The ledger of the account picked in toBan and toAcno (BankMaster column 1), or "" when
    ''' there is none.
    ''' </summary>
    Protected Function BankLedger() As String
        st = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then Return ""
        idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString
        Return ds.Tables("cha").Rows(0).Item(1).ToString
    End Function

    Protected Overrides Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rd11.Checked = False And rd22.Checked = False Then
            MsgBox("Cash/Cheque Not Selected.")
            Exit Sub
        End If
        If rd11.Checked = True Then recFrom.Text = "Cash"
        lna.Text = BankLedger()
        PostVoucher(lna.Text, recFrom.Text, "Receipt")
    End Sub

    ''' <summary>
    ''' Moves dAmt from payer to receiver under a new voucher: the receiver's L table gets the amount
    ''' as debit (tagged 'Cr'), the payer's as credit (tagged 'Dr'), as dg1_CellClick reads them, and
    ''' BankItem the account (idno), cheque and bank.
    ''' </summary>
    Protected Sub PostVoucher(ByVal receiver As String, ByVal payer As String, ByVal vType As String)
        If Val(dAmt.Text) <= 0 Or receiver = "" Or payer = "" Then
            MsgBox("Empty Ledger or Amount.")
            Exit Sub
        End If
        Dim rid As Integer = LedgerId(receiver)
        Dim pid As Integer = LedgerId(payer)
        If rid = 0 Or pid = 0 Then
            MsgBox(If(rid = 0, receiver, payer) + " Invalid Ledger.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            VoucherSave()
            st = "insert into BankItem values(?,?,?,?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(idno.Text))
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dche.Text)
            cmd.Parameters.AddWithValue("?", toBan.Text)
            cmd.Parameters.AddWithValue("?", chDat.Text)
            cmd.ExecuteNonQuery()

            st = "insert into L" & rid & " values(?,?,'Cr',?,?,?,0,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", payer)
            cmd.Parameters.AddWithValue("?", vType)
            cmd.Parameters.AddWithValue("?", Val(dAmt.Text))
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()

            st = "insert into L" & pid & " values(?,?,'Dr',?,?,0,?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", receiver)
            cmd.Parameters.AddWithValue("?", vType)
            cmd.Parameters.AddWithValue("?", Val(dAmt.Text))
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()

            MsgBox(" Successfully Saved.")
            dAmt.Text = ""
        Catch ex As Exception
            MsgBox("Bank Data already present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
