''' <summary>The bank and cash forms that the menu opens: accounts, deposits, withdrawals, transfers, loans.</summary>
Public Class BankFormsTests
    ''' <summary>
    ''' xUnit builds a new instance of this class for every test, so each test starts by calling
    ''' FreshDatabase with this class's name before anything else runs.
    ''' </summary>
    Public Sub New()
        FreshDatabase("BankForms")
    End Sub

    ' An account made as a person makes it in BankAccHandle.
    Private Sub AddAccount(ByVal bank As String, ByVal acNo As String, ByVal od As Boolean)
        ' The account is made through the form's own boxes and Save button, so the BankMaster row,
        ' the Ledger row and the account's posting table all come from the form's code rather than
        ' from SQL written here.
        Dim f As New BankAccHandle
        f.Show()
        f.BName.Text = bank
        f.Branch.Text = "Main Road"
        f.AcNo.Text = acNo
        ' The radio choice sets the account type that goes into the ledger name: OD gives "SBI-OD,
        ' 1001" and the current account gives "HDFC-C/A, 2002" in the transfer test.
        If od Then f.rdOD.Checked = True Else f.rdCA.Checked = True
        f.save.PerformClick()
        f.Close()
    End Sub

    Private Sub AddParty(ByVal id As Integer, ByVal name As String)
        ' The party is written straight into Ledger with the caller's IDno, along with an empty
        ' posting table L<id> laid out like the forms' tables, so the id must not clash with one
        ' the forms have already given.
        Execute("insert into Ledger values(" & id & ",'" & name & "','Sundry Debtors','Assets','','','','01-04-2025',0,0,'')")
        Execute("Create table L" & id & "(vNo number primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit Number,Credit Number,Remark Text)")
    End Sub

    <Fact>
    Public Sub AnAccountGetsItsBankMasterRowAndItsOwnLedger()
        AddAccount("SBI", "1001", True)
        Dim bank = Query("select * from BankMaster")
        Assert.Equal(1, bank.Rows.Count)
        Assert.Equal("SBI-OD, 1001", bank.Rows(0)("Lname"))
        Assert.Equal("OD", bank.Rows(0)("AType"))
        Dim led = Query("select IDno, gName from Ledger where LName='SBI-OD, 1001'")
        Assert.Equal("Cash & Bank Balances", led.Rows(0)("gName"))
        ' The BankMaster row and the Ledger row share one number, and the account's posting table
        ' is L followed by that number, which holds no rows until something is posted.
        Assert.Equal(CLng(bank.Rows(0)("IdNo")), CLng(led.Rows(0)("IDno")))
        Assert.Equal(0, Query("select * from L" & CLng(led.Rows(0)("IDno"))).Rows.Count)

        ' The same bank and number again is refused as a duplicate, and an empty account number is
        ' refused before saving, so BankMaster still holds only the first row.
        AddAccount("SBI", "1001", True)
        AddAccount("SBI", "", True)
        Assert.Contains("Ledger Already Present.", Messages)
        Assert.Contains("Empty Bank Name or A/c No.", Messages)
        Assert.Equal(1, Query("select * from BankMaster").Rows.Count)
    End Sub

    <Fact>
    Public Sub AnAccountIsChangedAndRemovedFromItsGridRow()
        AddAccount("SBI", "1001", True)
        Dim id As Integer = LedgerId("SBI-OD, 1001")
        Dim f As New BankAccHandle
        f.Show()
        ' Clicking the grid's first row loads that account into the form, and Update and Remove
        ' then act on it.
        ClickCell(f.dg1, 0, 0)
        f.rdCA.Checked = True
        f.updat.PerformClick()
        ' Update renames the ledger in place: the IDno stays the same and only the type part of
        ' the name changes, from OD to C/A.
        Assert.Equal("SBI-C/A, 1001", Query("select LName from Ledger where IDno=" & id).Rows(0)(0))
        f.remov.PerformClick()
        f.Close()
        Assert.Equal(0, Query("select * from BankMaster").Rows.Count)
    End Sub

    <Fact>
    Public Sub ANeftReceiptDebitsTheBankAndCreditsThePayer()
        AddAccount("SBI", "1001", True)
        AddParty(3, "Ram Traders")
        Dim f As New BankDeposit
        ' rd22 selects the receipt-from-a-party mode, and hiding rd11 leaves only that mode on
        ' offer.
        f.rd11.Visible = False
        f.rd22.Checked = True
        f.Show()
        f.recFrom.Text = "Ram Traders"
        f.toBan.Text = "SBI"
        f.toAcno.Text = "1001"
        f.dche.Text = "UTR778"
        ' A save without an amount is refused and writes no voucher, which the single voucher at
        ' the end depends on.
        f.save.PerformClick()
        Assert.Contains("Empty Ledger or Amount.", Messages)
        Assert.Equal(0, Query("select * from Voucher").Rows.Count)

        f.dAmt.Text = "5000"
        f.dDat.Value = New Date(2025, 6, 12)
        ' The cheque date is kept apart from the deposit date: BankItem stores chDat's 10 June as
        ' the text 10-06-2025.
        f.chDat.Value = New Date(2025, 6, 10)
        f.save.PerformClick()
        ' The listed deposit, clicked, gives back its amount.
        f.dp1.Value = New Date(2025, 6, 1)
        ' The list starts on 1 June, so the 12 June deposit falls inside it.
        f.disp.PerformClick()
        ClickCell(f.dg1, 0, 0)
        Assert.Equal("5000", f.dAmt.Text)
        f.Close()
        Dim bank = Query("select * from L" & LedgerId("SBI-OD, 1001"))
        ' Each side's row names the other ledger. The bank's row names Ram Traders with 5000 in
        ' Debit, and the party's row names the bank with the same 5000 in Credit.
        Assert.Equal("Cr", bank.Rows(0)("DrCr"))
        Assert.Equal("Ram Traders", bank.Rows(0)("Lname"))
        Assert.Equal(5000.0, CDbl(bank.Rows(0)("Debit")))
        Dim party = Query("select * from L" & LedgerId("Ram Traders"))
        Assert.Equal("Dr", party.Rows(0)("DrCr"))
        Assert.Equal(5000.0, CDbl(party.Rows(0)("Credit")))
        Dim item = Query("select * from BankItem")
        Assert.Equal(CLng(LedgerId("SBI-OD, 1001")), CLng(item.Rows(0)("IdNo")))
        Assert.Equal("UTR778", item.Rows(0)("ChequeNo"))
        Assert.Equal("10-06-2025", item.Rows(0)("ChequeDate"))
        Assert.Equal(1, Query("select * from Voucher").Rows.Count)
    End Sub

    <Fact>
    Public Sub ACashDepositCreditsCash()
        AddAccount("SBI", "1001", True)
        Dim f As New BankDeposit
        f.rd22.Visible = False
        ' Hiding the other mode and the bank-from panel leaves only the cash mode that rd11
        ' selects.
        f.PanelBankFrom.Visible = False
        f.Show()
        f.rd11.PerformClick()
        f.toBan.Text = "SBI"
        f.toAcno.Text = "1001"
        f.dAmt.Text = "700"
        f.save.PerformClick()
        f.Close()
        ' Cash is a ledger of its own, found by name, and it takes the 700 in Credit while the
        ' bank takes the matching Debit.
        Assert.Equal(700.0, CDbl(Query("select Credit from L" & LedgerId("Cash")).Rows(0)(0)))
        Assert.Equal(700.0, CDbl(Query("select Debit from L" & LedgerId("SBI-OD, 1001")).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub AWithdrawalCreditsTheBankAndDebitsCash()
        AddAccount("SBI", "1001", True)
        Dim f As New CashWithdrawl
        f.Show()
        f.toBan.Text = "SBI"
        f.toAcno.Text = "1001"
        f.dAmt.Text = "2000"
        f.save.PerformClick()
        f.Close()
        Dim bank = Query("select * from L" & LedgerId("SBI-OD, 1001"))
        Assert.Equal(2000.0, CDbl(bank.Rows(0)("Credit")))
        ' A withdrawal is posted as a Contra voucher: 2000 in the bank's Credit and 2000 in Cash's
        ' Debit.
        Assert.Equal("Contra", bank.Rows(0)("vType"))
        Assert.Equal(2000.0, CDbl(Query("select Debit from L" & LedgerId("Cash")).Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub ATransferMovesMoneyBetweenOwnAccountsOnly()
        AddAccount("SBI", "1001", True)
        AddAccount("HDFC", "2002", False)
        Dim f As New BankToBankTranfer
        f.Show()
        ' The from-list holds exactly the two accounts made here, so Cash and other ledgers are
        ' not on it.
        Assert.Equal(2, f.recFrom.Items.Count)
        f.recFrom.Text = "SBI-OD, 1001"
        f.toBan.Text = "SBI"
        f.toAcno.Text = "1001"
        f.dAmt.Text = "1500"
        f.save.PerformClick()
        ' A transfer from an account to itself is refused before anything is posted, so the retry
        ' below leaves one voucher.
        Assert.Contains("Same Bank Account.", Messages)
        f.toBan.Text = "HDFC"
        f.toAcno.Text = "2002"
        f.save.PerformClick()
        f.Close()
        Assert.Equal(1500.0, CDbl(Query("select Credit from L" & LedgerId("SBI-OD, 1001")).Rows(0)(0)))
        Assert.Equal(1500.0, CDbl(Query("select Debit from L" & LedgerId("HDFC-C/A, 2002")).Rows(0)(0)))
        Assert.Equal(1, Query("select * from Voucher").Rows.Count)
    End Sub

    <Fact>
    Public Sub ALoanLedgerGoesIntoTheLoanGroup()
        Dim f As New LoanEntry
        f.Show()
        f.leg.Text = "HDFC Term Loan"
        f.creat.PerformClick()
        f.Close()
        Dim led = Query("select gName from Ledger where LName='HDFC Term Loan'")
        ' Creating a loan ledger places it in the group named Loan.
        Assert.Equal("Loan", led.Rows(0)(0))
    End Sub
End Class
