''' <summary>
''' Cash drawn from one of the mill's bank accounts (toBan, toAcno, cheque in PanelBankFrom): the
''' bank's L table gets the credit, Cash's the debit.
''' </summary>
Public Class CashWithdrawl
    Inherits BankDeposit

    Public Sub New()
        MyBase.New()
        rd11.Visible = False
        rd22.Visible = False
        Me.Text = "Cash Withdrawal from Bank"
        tit.Text = Me.Text
        Label2.Visible = False
        recFrom.Visible = False
    End Sub

    Protected Overrides Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        recFrom.Text = BankLedger()
        lna.Text = "Cash"
        PostVoucher(lna.Text, recFrom.Text, "Contra")
    End Sub
End Class
