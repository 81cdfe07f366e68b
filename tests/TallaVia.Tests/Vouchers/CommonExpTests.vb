''' <summary>The expense voucher (CommonExp) as the menu buttons open it.</summary>
Public Class CommonExpTests
    Public Sub New()
        FreshDatabase("CommonExpTests")
        ' loadTables and NoPrintingSystem set up the voucher tables and printing, and the ledgers
        ' below are the heads that the tests post to.
        loadTables()
        NoPrintingSystem()
        AddLedger(2, "Internet Expenses", "Indirect Expenses")
        AddLedger(3, "Coolie Cartage", "Indirect Expenses")
        AddLedger(4, "Ram Traders", "Sundry Creditors")
        ' The trailing 100 is this bank ledger's balance, which later shows in toBal.
        AddLedger(5, "SBI-C/A, 1234", "Cash & Bank Balances", 100)
        AddLedger(6, "Depreciation W/o", "Indirect Expenses")
        ' This BankMaster row ties ledger 5 to account number 1234, which lets choosing that
        ' account fill in payTo.
        Execute("insert into BankMaster values(5,'SBI-C/A, 1234','C/A','SBI','Main','1234')")
    End Sub

    ' Button24 [Internet Expenses].
    Private Function Open(Optional ByVal title As String = "Internet Expenses") As CommonExp
        Dim f As New CommonExp
        ' The Load handler is run before the title goes into Text, ti and lna; lna is the
        ' under-ledger that the expense is booked to.
        f.CommonExp_Load(Nothing, EventArgs.Empty)
        f.Text = title
        f.ti.Text = title
        f.lna.Text = title
        f.Show()
        Return f
    End Function

    Private Sub Pay(ByVal f As CommonExp, ByVal amount As String)
        ' Each save posts the current form, so calling Pay twice gives two vouchers.
        f.dAmt.Text = amount
        f.save.PerformClick()
    End Sub

    <Fact>
    Public Sub CashPaymentWritesVoucherAndBothLedgerRows()
        Dim f = Open()
        ' rd11 makes this a cash payment.
        f.rd11.PerformClick()
        Pay(f, "250")
        Pay(f, "100")
        f.Close()
        Assert.Empty(Messages)
        Assert.Equal(2, Count("select count(*) from Voucher"))
        ' Each book line reads voucher number, side, the other ledger, voucher type, then the two
        ' amounts.
        Assert.Equal({"1 Cr Cash Payment 250 0", "2 Cr Cash Payment 100 0"}, Book(2))
        Assert.Equal({"1 Dr Internet Expenses Payment 0 250", "2 Dr Internet Expenses Payment 0 100"}, Book(LedgerId("Cash")))
    End Sub

    <Fact>
    Public Sub BankPaymentWritesBankItemAndWarnsWhenTheFundIsShort()
        Dim f = Open()
        ' rd22 makes this a bank payment, which needs a bank, an account and a cheque.
        f.rd22.PerformClick()
        f.dAmt.Text = "300"
        f.toBan.Text = "SBI"
        f.toAcno.Items.Add("1234")
        f.toAcno.SelectedIndex = 0
        ' Choosing account 1234 fills payTo with the bank ledger's name and toBal with its balance
        ' of 100.
        Assert.Equal("SBI-C/A, 1234", f.payTo.Text)
        Assert.Equal("100", f.toBal.Text)
        f.chDat.Text = "05-01-2026"
        f.dche.Text = "000777"
        f.save.PerformClick()
        f.Close()
        ' 300 is more than the balance of 100, so a warning is shown, but the voucher is still
        ' posted, as the rows below show.
        Assert.Contains("Insufficient Fund in the Account.", Messages)
        ' BankItem records the bank ledger, the voucher number, the cheque number, the bank and
        ' the cheque date.
        Assert.Equal("5 1 000777 SBI 05-01-2026", String.Join(" ", Query("select * from BankItem").Rows(0).ItemArray))
        Assert.Equal({"1 Cr SBI-C/A, 1234 Payment Journal 300 0"}, Book(2))
        Assert.Equal({"1 Dr Internet Expenses Payment Journal 0 300"}, Book(5))
    End Sub

    <Fact>
    Public Sub CreditPaymentWithTheCommonPanelWritesCommonItemAndShowsIt()
        ' MainMenu Button11 [Coolie Cartage] shows the common panel.
        Dim f As New CommonExp
        f.CommonExp_Load(Nothing, EventArgs.Empty)
        f.Text = "Coolie Cartage" : f.ti.Text = "Coolie Cartage" : f.lna.Text = "Coolie Cartage"
        f.common.Visible = True
        f.Show()
        ' rd33 makes this a credit payment, charged to the creditor typed into payTo.
        f.rd33.PerformClick()
        f.payTo.Text = "Ram Traders"
        f.comNa.Text = ""
        Pay(f, "80")
        ' With the common panel shown, an empty name stops the save, and this is the only message.
        Assert.Equal({"Name Not Selected."}, Messages)
        f.comNa.Text = "Hari" : f.comAdd.Text = "Riverside" : f.comNote.Text = "unloading"
        Pay(f, "80")
        f.comNa.Text = "Shyam"
        Pay(f, "40")
        ' Book(3) is the expense side and Book(4) the creditor side, each with the two saved
        ' vouchers.
        Assert.Equal({"2 Cr Ram Traders Payment Journal 80 0", "3 Cr Ram Traders Payment Journal 40 0"}, Book(3))
        Assert.Equal({"2 Dr Coolie Cartage Payment Journal 0 80", "3 Dr Coolie Cartage Payment Journal 0 40"}, Book(4))
        f.comShow.PerformClick()
        ' comShow lists every common row, so co counts 2.
        Assert.Equal("2", f.co.Text)
        f.comNa.Text = "Hari"
        f.comSingle.PerformClick()
        ' comSingle keeps only the rows for the name typed, so co counts 1.
        Assert.Equal("1", f.co.Text)
        f.Close()
        ' The CommonItem row for voucher 2 keeps the name, address, amount and note typed before
        ' that save.
        Assert.Equal("2 Coolie Cartage Hari Riverside 80 unloading", String.Join(" ", Query("select VNo,UnderLedger,RecName,Address,Amount,Note from CommonItem where VNo=2").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub WrongLedgerOrEmptyAmountPostsNothing()
        Dim f = Open()
        f.rd11.PerformClick()
        f.lna.Text = "No Such Head"
        ' An under-ledger that does not exist is refused, and the message begins with the name
        ' typed.
        Pay(f, "10")
        f.lna.Text = "Internet Expenses"
        ' With a valid ledger but an empty amount, the save is refused again.
        Pay(f, "")
        f.Close()
        Assert.Equal({"No Such Head'Under-Ledger' Box is Empty.", "Empty Ledger or Amount."}, Messages)
        Assert.Equal(0, Count("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub DepreciationVoucherWritesDepreItemAndShowsIt()
        ' MainMenu Button10 [Depreciation W/o].
        Dim f As New CommonExp
        f.CommonExp_Load(Nothing, EventArgs.Empty)
        f.Text = "Depreciation W/o" : f.ti.Text = "Depreciation W/o" : f.lna.Text = "Depreciation W/o"
        f.Depre.Visible = True
        f.Show()
        f.rd33.PerformClick()
        f.payTo.Text = "Ram Traders"
        ' The asset's current value is 1000 and its depreciation is 150, the same as the amount
        ' paid.
        f.asNam.Text = "Mill Motor" : f.curVal.Text = "1000" : f.dVal.Text = "150"
        Pay(f, "150")
        f.showDepre.PerformClick()
        ' showDepre lists the saved depreciation rows, so co counts 1.
        Assert.Equal("1", f.co.Text)
        f.Close()
        Assert.Equal("1 Mill Motor 1000 150", String.Join(" ", Query("select VNo,AssetName,CurrValue,DepreValue from DepreItem").Rows(0).ItemArray))
    End Sub

    <Fact>
    Public Sub LedgerShowsThePeriodAndDeleteRemovesTheVoucherEverywhere()
        Dim f = Open()
        f.rd11.PerformClick()
        f.dDat.Value = New Date(2025, 6, 10)
        Pay(f, "70")
        f.dDat.Value = New Date(2025, 9, 10)
        Pay(f, "30")
        ' The September window leaves out the June voucher.
        f.dp1.Value = New Date(2025, 9, 1)
        f.dp2.Value = New Date(2025, 9, 30)
        f.disp.PerformClick()
        Assert.Equal("1", f.co.Text)
        ' Only the September voucher is listed, so co is 1 and the total is 30.00.
        Assert.Equal("30.00", f.totD.Text)
        f.vno.Text = "1"
        ' dele removes voucher 1, the June payment of 70, from the voucher table and from both
        ' books.
        f.dele.PerformClick()
        f.Close()
        Assert.Equal({"Successfully Deleted."}, Messages)
        Assert.Equal({"2 Cr Cash Payment 30 0"}, Book(2))
        Assert.Equal({"2 Dr Internet Expenses Payment 0 30"}, Book(LedgerId("Cash")))
        Assert.Equal(1, Count("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub DeleteErrorRemovesEveryLedgerRowOfTheDate()
        Dim f = Open()
        f.rd11.PerformClick()
        f.dDat.Value = New Date(2025, 6, 10)
        Pay(f, "70")
        f.dDat.Value = New Date(2025, 6, 11)
        Pay(f, "30")
        f.dDat.Value = New Date(2025, 6, 10)
        ' Button4 removes the ledger rows dated on the chosen day, so the June 10 rows go.
        f.Button4.PerformClick()
        f.Close()
        Assert.Equal({"2 Cr Cash Payment 30 0"}, Book(2))
        Assert.Equal({"2 Dr Internet Expenses Payment 0 30"}, Book(LedgerId("Cash")))
        ' Both vouchers remain, as only ledger rows are removed by that button.
        Assert.Equal(2, Count("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub CreatePayThroughLedgerOpensLedgerEntryWithTheName()
        Dim f = Open()
        f.payTo.Text = "New Party"
        ' creaSunCr opens a LedgerEntry form with the name from payTo already in it.
        f.creaSunCr.PerformClick()
        Dim l = Application.OpenForms.OfType(Of LedgerEntry)().Last()
        Assert.Equal("New Party", l.leg.Text)
        l.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridToReportXls()
        Dim f = Open()
        f.rd11.PerformClick()
        Pay(f, "250")
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        f.Close()
        ' The single message points to the exported file.
        Assert.Equal({"You can find the file report.xls"}, Messages)
        Dim lines = IO.File.ReadAllLines("report.xls")
        Assert.Contains("250", lines(1))
        Assert.Contains("Cash", lines(1))
    End Sub

    <Fact>
    Public Sub PaymentSlipWritesTheAmountInWordsAndHandsThePrintOver()
        Dim f = Open()
        f.rd11.PerformClick()
        Pay(f, "1250.75")
        ' The question asked before printing is answered Yes.
        Answer = DialogResult.Yes
        f.PayPrint.PerformClick()
        f.Close()
        ' LedgerPrint holds the ledger name in DrCr, the whole rupees 1250 in words in vType, and
        ' the amount in Debit.
        Assert.Equal("Internet Expenses One Thousand  Two Hundred  Fifty 1250.75", String.Join(" ", Query("select DrCr,trim(vType),Debit from LedgerPrint").Rows(0).ItemArray))
        ' The slip is handed to PrintDocument1 for the named printer, which is not here.
        Assert.Equal("RP3150 STAR(U) 1", f.PrintDocument1.PrinterSettings.PrinterName)
        ' A message about printing is shown, since the named printer cannot be found.
        Assert.Contains(Messages, Function(m) m.Contains("Print"))
    End Sub

    <Fact>
    Public Sub SalaryPrintShowsTheSalaryRowsInTheReport()
        Dim f = Open("Staff Salary")
        ' The salary panel is shown, and rdSal switches the save to salary rows.
        f.salary.Visible = True
        f.lna.Text = "Internet Expenses"
        f.rdSal.Checked = True
        ' The name is typed into payTo too; Cash then pays it.
        f.cnam.Text = "Mohan" : f.cadd.Text = "Riverside" : f.cMon.SelectedIndex = 0 : f.camt.Text = "900"
        f.rd11.PerformClick()
        Pay(f, "900")
        f.dp1.Value = Date.Today.AddDays(-1)
        f.dp2.Value = Date.Today
        ' print_Click is not public, so reflection calls it with the form as sender.
        f.GetType().GetMethod("print_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        f.Close()
        Assert.Empty(Messages)
        Assert.Equal("Salary", Module1.Type)
        Dim rows = ReportRows()
        Assert.Equal(1, rows.Rows.Count)
        ' vType joins the staff name and address with an asterisk.
        Assert.Equal("Mohan*Riverside", rows.Rows(0)("vType"))
        Assert.Equal(900.0, CDbl(rows.Rows(0)("Debit")))
    End Sub
End Class
