''' <summary>GST sales, bills of supply and the cash-memo viewer.</summary>
Public Class SaleGstTests
    Implements IDisposable

    ''' <summary>No job may end in an error message (the forms show the exception text).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after every fact. Any collected message holding exception text fails the test, even
        ' when the test's own assertions passed.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
    End Sub

    ''' <summary>
    ''' Each fact starts from a "SaleGst" database with two buyers (only ledger 2 has an address),
    ''' commodity ATTA on ledger 4, an open sauda and a bank account.
    ''' </summary>
    Public Sub New()
        FreshDatabase("SaleGst")
        AddBuyerLedger(2, "Ram", "Park Street")
        AddBuyerLedger(3, "Shyam")
        AddCommodity(4, "ATTA")
        ' Ram's open sauda 7 at 28.3 a packet, valid over January 2026.
        Execute("insert into SaudaSaleMaster(SaudaNo,SaudaDate,Buyer,Broker,DespatchDate,ValidityDate,CDRate,Status,BroPerQtl) values(7,'01-01-2026','Ram','Gopal','10-01-2026','31-01-2026',0,'Valid',0)")
        ' The sauda line is 100 packets whose amount is 100 × 28.3 = 2830, so its rate 28.3 is
        ' what invoices for this buyer pick up.
        Execute("insert into SaudaSaleItem(SaudaNo,Commodity,BagType,Bag,Qty,Amount,Rate) values(7,'ATTA','ATTA - 1 Kg Pkt',100,100,2830,28.3)")
        Execute("insert into BankMaster values(1,'SBI-C/A, 111','C/A','SBI','Park','111')")
        ' Ledger 9 is named exactly like the bank row's account text and opens with a 5000 debit.
        ' The NEFT test expects both values.
        AddBuyerLedger(9, "SBI-C/A, 111", "", 5000)
    End Sub

    ''' <summary>A GST invoice for Ram on 05-01-2026: 37 packets of ATTA - 1 Kg Pkt at the sauda's rate.</summary>
    Private Function GstInvoice() As SaleOthersAttaGST
        Dim f As New SaleOthersAttaGST
        f.Show()
        NewInvoice(f, "Ram", "05-01-2026")
        f.sTy.SelectedItem = "ATTA - 1 Kg Pkt"
        ' Rate 0 keeps the rate the form took from the sauda, 28.3. Quantity 0 keeps the quantity
        ' the form derived from the 37 packets.
        AddItem(f, "ATTA", "ATTA - 1 Kg Pkt", 37, 0, 0)
        Return f
    End Function

    <Fact>
    Public Sub BuyersOpenSaudaGivesTheRateAndThePacketsTheQuantity()
        Dim f As New SaleOthersAttaGST
        f.Show()
        f.new_inv.PerformClick()
        f.cdat.Text = "05-01-2026"
        f.bNam.SelectedItem = "Ram"
        ' The buyer's sauda 7 is open on the invoice date, since its validity runs to 31-01-2026,
        ' so its number is filled in.
        Assert.Equal("7", f.sNo.Text)
        Assert.Equal("Park Street", f.bAdd.Text)
        f.saveMaster.PerformClick()
        f.sTy.SelectedItem = "ATTA - 1 Kg Pkt"
        ' Choosing the packet unit sets its CGST rate, 2.5.
        Assert.Equal("2.5", f.CGSTrat.Text)
        f.sBag.Text = "37"
        Raise(f.sBag, "Leave")
        ' Leaving the bags field turns 37 packets into a quantity of 37, one per packet.
        Assert.Equal("37", f.sqt.Text)
        Assert.Equal("28.3", f.srat.Text)
        f.bNam.SelectedItem = "Shyam"
        ' The second buyer has no sauda, so the number goes back to 0 rather than keeping 7.
        Assert.Equal("0", f.sNo.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub AnotherBuyerTakesNothingOfThePreviousBuyersGstData()
        For Each t As String In New String() {"SaleMasterATTAGST", "SaleMasterATTAGSTBoS"}
            ' Seeds each GST master table with an earlier invoice for the first buyer. That
            ' invoice carries state Bihar, code 10 and a GST number.
            Execute("insert into " & t & "(Invoice,Invoice_Date,Buyer,Address,State,StateCode,GSTNo,VNo) values(1,'02-01-2026','Ram','Patna','Bihar','10','10ABCDE1234F1Z5',0)")
        Next
        Execute("update Ledger set Address='Howrah' where LName='Shyam'")
        For Each f As Form In New Form() {New SaleOthersAttaGST, New SaleOthersAttaGSTBoS}
            f.Show()
            Ctl(f, "new_inv").PerformClick()
            Ctl(f, "cdat").Text = "05-01-2026"
            Ctl(f, "bNam").SelectedItem = "Ram"
            ' Picking the first buyer brings back the state from his earlier invoice.
            Assert.Equal("Bihar", Ctl(f, "state").Text)
            ' After switching buyers, the second buyer's own ledger address is shown. The GST
            ' number is empty, and the state and code are West Bengal/19, not the first buyer's
            ' Bihar/10.
            Ctl(f, "bNam").SelectedItem = "Shyam"
            Assert.Equal("Howrah", Ctl(f, "bAdd").Text)
            Assert.Equal("", Ctl(f, "gstNo").Text)
            Assert.Equal("West Bengal", Ctl(f, "state").Text)
            Assert.Equal("19", Ctl(f, "code").Text)
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub TaxIsSplitIntoCgstAndSgstAndRoundedOff()
        Dim f = GstInvoice()
        ' 37 × 28.3 = 1047.10. Each half of the tax is 2.5% of that, 26.1775, which rounds to
        ' 26.18, so the total tax is 52.36.
        Assert.Equal("1047.10", f.stotAmt.Text)
        Assert.Equal("26.18", f.CGSTamt.Text)
        Assert.Equal("26.18", f.SGSTamt.Text)
        Assert.Equal("52.36", f.ttax.Text)
        ' 1047.10 + 52.36 = 1099.46. The 0.46 is rounded off, leaving 1099 as the final amount.
        Assert.Equal("1099.46", f.gtot.Text)
        Assert.Equal("0.46", f.rOff.Text)
        Assert.Equal("1099", f.fAmt.Text)
        ' With rd33 chosen, finalizing debits the net 1099 to the buyer's own ledger L2 and stores
        ' sauda 7 on the master row.
        f.rd33.PerformClick()
        f.finalS.PerformClick()
        Dim m = Query("select CGSTAmt, SGSTAmt, TotalTax, RoundOff, NetAmt, SaudaNo from SaleMasterATTAGST")
        Assert.Equal(26.18, CDbl(m.Rows(0)("CGSTAmt")))
        Assert.Equal(52.36, CDbl(m.Rows(0)("TotalTax")))
        Assert.Equal(1099.0, CDbl(m.Rows(0)("NetAmt")))
        Assert.Equal(7.0, CDbl(m.Rows(0)("SaudaNo")))
        Assert.Equal(1099.0, CDbl(Query("select Debit from L2").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub NeftSaleDebitsTheBankAccountAndWritesBankItem()
        Dim f As New SaleOthersAttaGST
        f.Show()
        f.new_inv.PerformClick()
        f.cdat.Text = "05-01-2026"
        ' rd22 makes this a NEFT/RTGS sale. The buyer becomes "Direct Sale", and the bank pickers
        ' supply the account.
        f.rd22.PerformClick()
        Assert.Equal("Direct Sale", f.bNam.Text)
        f.toBan.SelectedItem = "SBI"
        f.toAcno.SelectedItem = "111"
        ' Bank plus account number selects the ledger whose name is the bank row's account text.
        ' Its opening 5000 shows as the balance.
        Assert.Equal("SBI-C/A, 111", f.lna.Text)
        Assert.Equal("5000", f.toBal.Text)
        f.saveMaster.PerformClick()
        ' 2 bags of 50 Kg make 100 Kg, and 100 × 30 = 3000.
        AddItem(f, "ATTA", "ATTA - 50 Kg", 2, 0, 30)
        f.finalS.PerformClick()
        ' The 3000 is debited to the bank's ledger L9, and a BankItem row records the bank under
        ' the same invoice.
        Assert.Equal(3000.0, CDbl(Query("select Debit from L9").Rows(0)(0)))
        Dim b = Query("select IdNo, VNo, BankName, ChequeDate from BankItem")
        Assert.Equal(1.0, CDbl(b.Rows(0)("IdNo")))
        Assert.Equal("SBI", b.Rows(0)("BankName"))
        Assert.Equal("NEFT / RTGS", Query("select PayMode from SaleMasterATTAGST").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintShowsEachCopyOfTheInvoice()
        Dim f = GstInvoice()
        ' Button1 opens a cash-memo window. The newest open one is taken, and PrintFlag reports
        ' which layout was filled: 1 here for a GST invoice.
        f.Button1.PerformClick()
        Dim memo As CashMemo_PRINT = Application.OpenForms.OfType(Of CashMemo_PRINT)().Last()
        Assert.Equal(1, PrintFlag)
        Dim rows = ViewerRows(memo.CRV2)
        ' The final amount 1099 is spelled out in words.
        Assert.Equal("INR One Thousand Ninety Nine Only.", rows.Rows(0)("Note1"))
        Assert.Equal("GALRERIO/BS/24-25/0001", rows.Rows(0)("Note2"))
        Assert.Equal(37.0, CDbl(rows.Rows(0)("Qty")))
        ' Each of the three buttons shows one viewer and hides the others: Button3 shows CRV2,
        ' Button1 shows CRV3, and Button2 shows CRV1.
        memo.Button3.PerformClick()
        Assert.True(memo.CRV2.Visible)
        Assert.False(memo.CRV1.Visible Or memo.CRV3.Visible)
        memo.Button1.PerformClick()
        Assert.True(memo.CRV3.Visible)
        Assert.False(memo.CRV2.Visible)
        memo.Button2.PerformClick()
        Assert.True(memo.CRV1.Visible)
        memo.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub GstBillsListOnlyTaxedInvoices()
        Dim f = GstInvoice()
        NewInvoice(f, "Shyam", "06-01-2026")
        f.sTy.SelectedItem = "ATTA - 50 Kg"
        ' The second invoice uses the 50 Kg unit: 2 × 50 × 30 = 3000, paid in cash via rd11.
        AddItem(f, "ATTA", "ATTA - 50 Kg", 2, 0, 30)
        f.rd11.PerformClick()
        f.finalS.PerformClick()
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "31-01-2026"
        ' Over January the report returns a single row, the first buyer's taxed packet invoice,
        ' even though the 3000 cash invoice is in the same period.
        f.Button6.PerformClick()
        Dim rows = ReportRows()
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal("Ram", rows.Rows(0)("Buyer"))
        ' The cash sale's 3000 is debited to the ledger named Cash.
        Assert.Equal(3000.0, CDbl(Query("select Debit from L" & LedgerId("Cash")).Rows(0)(0)))
        f.Button10.PerformClick()
        Assert.Equal(1, f.dg1.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub BillOfSupplyIsSavedFinalizedAndPrinted()
        Dim f As New SaleOthersAttaGSTBoS
        f.Show()
        NewInvoice(f, "Ram", "05-01-2026")
        f.sTy.SelectedItem = "BHUSHI - 40 Kg"
        ' 10 bags of 40 Kg make 400 Kg, and 400 × 15 = 6000. A bill of supply adds no tax, so 6000
        ' is the final amount.
        AddItem(f, "ATTA", "BHUSHI - 40 Kg", 10, 0, 15)
        Assert.Equal("6000", f.fAmt.Text)
        f.rd11.PerformClick()
        f.finalS.PerformClick()
        Assert.Equal(6000.0, CDbl(Query("select Debit from L" & LedgerId("Cash")).Rows(0)(0)))
        ' Finalizing records 400 delivered in the ATTA stock table.
        Assert.Equal(400.0, CDbl(Query("select Delivered from stockATTA").Rows(0)(0)))
        f.Button1.PerformClick()
        Dim memo As CashMemo_PRINT = Application.OpenForms.OfType(Of CashMemo_PRINT)().Last()
        ' PrintFlag is 3 for a bill of supply; the GST invoice gives 1 and the non-GST forms give
        ' 2.
        Assert.Equal(3, PrintFlag)
        Assert.Equal("INR Six Thousand  Only.", ViewerRows(memo.CRV1).Rows(0)("Note1"))
        memo.Close()
        ' Starting a new invoice and then picking invoice 1 from the list reloads its buyer and
        ' amount.
        f.new_inv.PerformClick()
        f.cNo.SelectedItem = "1"
        Assert.Equal("Ram", f.bNam.Text)
        Assert.Equal("6000", f.fAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PartyLedgerShowsQuantityOfGstInvoicesAndBillsOfSupplyAlike()
        Dim g = GstInvoice()
        g.rd33.PerformClick()
        g.finalS.PerformClick()
        Dim b As New SaleOthersAttaGSTBoS
        b.Show()
        NewInvoice(b, "Ram", "06-01-2026")
        AddItem(b, "ATTA", "BHUSHI - 40 Kg", 10, 0, 15)
        b.rd33.PerformClick()
        b.finalS.PerformClick()
        For Each f As Form In New Form() {g, b}
            Ctl(f, "dp1").Text = "01-01-2026"
            Ctl(f, "dp2").Text = "31-01-2026"
            ' Print Party Ledger is hidden in both designers; the test shows it to click.
            Ctl(f, "newPrint").Visible = True
            Ctl(f, "newPrint").PerformClick()
            Dim rows = ReportRows()
            ' One row per voucher in date order. Each row shows its quantity (37 packets, then 400
            ' Kg) and the vehicle number that NewInvoice typed.
            Assert.Equal("37 WB01 1234, 400 WB01 1234", String.Join(", ", rows.Rows.Cast(Of DataRow)().Select(Function(x) x("Qty") & " " & x("Vehicle"))))
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub BillOfSupplyTakesAnEmptyDiscountAndTaxRate()
        Dim f As New SaleOthersAttaGSTBoS
        f.Show()
        NewInvoice(f, "Ram", "05-01-2026")
        f.sTy.SelectedItem = "BHUSHI - 40 Kg"
        AddItem(f, "ATTA", "BHUSHI - 40 Kg", 10, 0, 15)
        ' Empty discount, tax-rate and tax-amount fields must count as zero, not fail. The 6000
        ' therefore stands unchanged.
        f.sless.Text = ""
        Raise(f.sless, "Leave")
        f.CGSTrat.Text = ""
        f.CGSTamt.Text = ""
        Raise(f.net, "Leave")
        Assert.Equal("6000", f.fAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DuesReportGivesEachInvoicesNetAmountOnce()
        For Each f As Form In New Form() {New SaleOthers, New SaleOthersAtta, New SaleOthersAttaComp, New SaleOthersAttaGST, New SaleOthersAttaGSTBoS}
            f.Show()
            NewInvoice(f, "Ram", "05-01-2026")
            If TypeOf f Is SaleOthers Then
                ' SaleOthers takes quantities in Kg directly: 500 + 260 = 760 Kg at 10. The other
                ' forms reach the same 760 Kg through 10 bags of 50 and 10 bags of 26.
                AddItem(f, "ATTA", "Kg", 0, 500, 10)
                AddItem(f, "ATTA", "Kg", 0, 260, 10)
            Else
                AddItem(f, "ATTA", "ATTA - 50 Kg", 10, 0, 10)
                AddItem(f, "ATTA", "ATTA - 26 Kg", 10, 0, 10)
            End If
            Ctl(f, "rd33").PerformClick()
            Ctl(f, "finalS").PerformClick()
            ' The net is read off the form after finalizing, so taxed and untaxed forms are
            ' compared against their own figure.
            Dim net As Double = Val(Ctl(f, "fAmt").Text)
            Ctl(f, "dp1").Text = "01-01-2026"
            Ctl(f, "dp2").Text = "31-01-2026"
            ' Periodic Dues is hidden in some of the owner's designers; the test shows it to click.
            Ctl(f, "Button4").Visible = True
            Ctl(f, "Button4").PerformClick()
            Dim rows = ReportRows()
            Assert.Equal("Ram", rows.Rows(0)("Buyer"))
            ' The invoice has two item lines. A NetAmt equal to the invoice's net, rather than
            ' twice it, shows the amount is given once per invoice.
            Assert.Equal(net, CDbl(rows.Rows(0)("NetAmt")))
            f.Close()
        Next
    End Sub
End Class
