''' <summary>
''' Receipts against non-GST sale invoices: BankDepositAttaPartyGST on SaleMasterATTA, with the
''' receipts in SaleMasterATTARece.
''' </summary>
Public Class BankDepositAttaParty
    Inherits BankDepositAttaPartyGST

    Public Sub New()
        MyBase.New()
        saleTable = "SaleMasterATTA"
        receTable = "SaleMasterATTARece"
        Me.Text = "Receive Payment from ATTA Party"
        tit.Text = Me.Text
        Label2.Text = "Party Ledger"
        disp.Text = "Show Party Ledger"
    End Sub
End Class
