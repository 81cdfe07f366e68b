''' <summary>
''' Money moved between two of the mill's own bank accounts: from the account ledger in recFrom
''' (credited) to the account picked in toBan and toAcno (debited).
''' </summary>
Public Class BankToBankTranfer
    Inherits BankDeposit

    Public Sub New()
        MyBase.New()
        rd11.Visible = False
        rd22.Visible = False
        Me.Text = "Transfer between Own Bank Accounts"
        tit.Text = Me.Text
        Label2.Text = "From Account"
    End Sub

    ''' <summary>Only the bank account ledgers may pay.</summary>
    Public Overrides Sub BankDeposit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select LName from Ledger where LName in (select Lname from BankMaster) order by 1"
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

    Protected Overrides Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lna.Text = BankLedger()
        If lna.Text = recFrom.Text Then
            MsgBox("Same Bank Account.")
            Exit Sub
        End If
        PostVoucher(lna.Text, recFrom.Text, "Contra")
    End Sub
End Class
