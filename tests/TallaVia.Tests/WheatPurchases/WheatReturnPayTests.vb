''' <summary>The wheat purchase return (Button71), the purchase register (menu), the payment against
''' wheat bills (Button82) and the bills payable (menu), on two saved bills.</summary>
Public Class WheatReturnPayTests
    ''' <summary>
    ''' Two bills are saved before every test. Bill 1 (10 Feb, 250000) is voucher 1 and bill 2 (12
    ''' Feb, 104000) is voucher 2, so each test's next posting is voucher 3.
    ''' </summary>
    Public Sub New()
        FreshDatabase("WheatReturnPay")
        AddWheatLedgers()
        SaveBill(10, "Ram Traders", "100", "2500").Close()
        SaveBill(12, "Shyam Agro", "40", "2600").Close()
        ' Clearing the messages lets each test see only its own.
        Messages.Clear()
    End Sub

    Private Function SaveReturn() As PurchasePaddysRetu
        Dim f As New PurchasePaddysRetu
        f.Show()
        f.rdat.Value = New Date(2026, 2, 14)
        f.rNo1.Text = "1"
        ' Button6 loads bill 1, named in rNo1, to return against. Leaving pRat works out 10 × 2500
        ' = 25000.
        f.Button6.PerformClick()
        f.pQty.Text = "10"
        f.pRat.Text = "2500"
        LeaveBox(f.pRat)
        f.saveMaster.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub ReturnAgainstABillCreditsTheSupplierBack()
        Dim f = SaveReturn()
        f.dp1.Value = New Date(2026, 2, 1)
        f.dp2.Value = New Date(2026, 2, 28)
        f.totPeri.PerformClick()
        Dim reg = OpenReport()
        f.Close()
        Assert.Equal({"Successfully Saved."}, Messages.ToArray)
        Dim m = Query("select Return_NO,Return_Dat,Supplier,Qty,Amount,VNo,Note2 from WheatMasterRetu").Rows(0)
        ' The return gets the next voucher, 3.
        Assert.Equal("1|14-02-2026|Ram Traders|10|25000|3|1", String.Join("|", m.ItemArray))
        ' The supplier's book takes the 25000 return in Debit under voucher 3.
        Assert.Equal("Cr|Purchase Return|25000|0", Query("select DrCr||'|'||vType||'|'||Debit||'|'||Credit from L2 where vNo=3").Rows(0)(0))
        Assert.Equal(1L, Scalar("select count(*) from Voucher where VNo=3"))
        Assert.Equal({"Ram Traders"}, Col(reg, "Supplier"))
    End Sub

    <Fact>
    Public Sub LossLeftBeforeTheQuantityIsWorkedOutOnceTheQuantityIsThere()
        Dim f As New PurchasePaddysRetu
        f.Show()
        f.cqt.Text = ""
        f.lpq.Text = "0.5"
        LeaveBox(f.lpq)
        f.cqt.Text = "120"
        ' Leaving lpq while cqt is blank changes nothing. Leaving it again once cqt is 120 gives
        ' 120 × 0.5 = 60.00.
        LeaveBox(f.lpq)
        Assert.Equal("60.00", f.lessq.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PurchaseRegisterListsTheBillsOfThePeriod()
        Dim f As New PurchaseRegist
        f.Show()
        f.dp1.Value = New Date(2026, 2, 11)
        f.dp2.Value = New Date(2026, 2, 28)
        f.totPeri.PerformClick()
        f.Close()
        Dim reg = OpenReport()
        ' The period starting 11 Feb leaves out bill 1 (10 Feb). Bill 2 is 40 × 2600 = 104000.
        Assert.Equal({"Shyam Agro"}, Col(reg, "Supplier"))
        Assert.Equal(104000.0, CDbl(reg.Rows(0)("Amount")))
    End Sub

    Private Function Pay(ByVal amount As String) As PayToPartyWheat
        Dim f As New PayToPartyWheat
        f.Show()
        f.dDat.Value = New Date(2026, 2, 20)
        f.lna.Text = "Ram Traders"
        f.rd11.Checked = True
        f.payTo.Text = "Cash"
        ' cNoDue holds the number of the bill being paid, here bill 1 of Ram Traders, paid in cash
        ' on 20 Feb.
        f.cNoDue.Text = "1"
        f.dAmt.Text = amount
        f.save.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub PaymentAgainstABillPostsCashAndLeavesTheRestDue()
        Dim f = Pay("100000")
        Assert.Equal({" Successfully Saved."}, Messages.ToArray)
        Assert.Equal("1|Ram Traders|20-02-2026|100000|Cash|3", String.Join("|", Query("select BILL_NO,Supplier,PayDate,PayAmt,PayThrough,VNo from WheatMasterPay").Rows(0).ItemArray))
        ' The payment is voucher 3. The supplier's book has Debit 100000 against Cash, and the
        ' cash book has Credit 100000 against Ram Traders.
        Assert.Equal("Cr|Cash|100000|0", Query("select DrCr||'|'||Lname||'|'||Debit||'|'||Credit from L2 where vNo=3").Rows(0)(0))
        Assert.Equal("Dr|Ram Traders", Query("select DrCr||'|'||Lname from L" & LedgerId("Cash") & " where vNo=3").Rows(0)(0))
        Assert.Equal(100000.0, CDbl(Scalar("select Credit from L" & LedgerId("Cash") & " where vNo=3")))
        ' The bill stays due until paid in full.
        f.lna.Text = "Shyam Agro"
        f.lna.Text = "Ram Traders"
        ' OnSelectedIndexChanged is protected, so it is called by reflection to run the form's
        ' handler that refills cNoDue for the supplier.
        GetType(ComboBox).GetMethod("OnSelectedIndexChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.lna, {EventArgs.Empty})
        Assert.Equal({"1"}, f.cNoDue.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray)
        f.cNoDue.SelectedIndex = 0
        ' Bill 1 is still listed, with 250000 − 100000 = 150000.00 due.
        Assert.Equal("150000.00", f.dueAmt.Text)
        f.dp1.Value = New Date(2026, 2, 1)
        f.dp2.Value = New Date(2026, 2, 28)
        f.disp.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.Close()
        ' The bill's Summary (wheat payments) lists it from the cash book.
        Dim p As New PurchasePaddys
        p.Show()
        p.dp1.Value = New Date(2026, 2, 1)
        p.dp2.Value = New Date(2026, 2, 28)
        ' Button16 on the purchase form lists the wheat payments of the period from the cash book.
        p.Button16.PerformClick()
        p.Close()
        Assert.Equal({"20-02-2026|Ram Traders|100000"}, OpenReport().Rows.Cast(Of DataRow).Select(Function(x) x("Challan_Date") & "|" & x("Buyer") & "|" & x("NetAmt")).ToArray)
    End Sub

    <Fact>
    Public Sub DeletedPaymentTakesItsPostingsAndBillLinkWithIt()
        loadTables()
        Dim f = Pay("100000")
        f.dele.PerformClick()
        f.Close()
        Assert.Equal({" Successfully Saved.", "Successfully Deleted."}, Messages.ToArray)
        Assert.Equal(0L, Scalar("select count(*) from WheatMasterPay"))
        Assert.Equal(0L, Scalar("select count(*) from Voucher where VNo=3"))
        ' The payment was the only cash posting, so the cash book is empty again. L2 keeps just
        ' bill 1's voucher.
        Assert.Equal(0L, Scalar("select count(*) from L" & LedgerId("Cash")))
        Assert.Equal(1L, Scalar("select count(*) from L2"))
    End Sub

    <Fact>
    Public Sub BillsPayableShowBillWiseDuesSummaryAndClosingBalances()
        Pay("100000").Close()
        Messages.Clear()
        Dim f As New DuePay
        f.Show()
        f.dp1.Value = New Date(2026, 2, 1)
        f.dp2.Value = New Date(2026, 2, 28)
        f.Button2.PerformClick()
        Dim due = OpenReport()
        ' Each invoice is BILL, then the year code 2526 set by AddWheatLedgers, then the bill
        ' number in four digits. Pending is Net less received: 250000 − 100000 and 104000 − 0.
        Assert.Equal({"BILL25260001|Ram Traders|250000|100000|150000", "BILL25260002|Shyam Agro|104000|0|104000"},
                     due.Rows.Cast(Of DataRow).Select(Function(x) String.Join("|", {x("Invoice"), x("Buyer"), x("NetAmt"), x("RecAmt"), x("PendingAmt")})).ToArray)
        f.Button1.PerformClick()
        Dim summ = OpenReport()
        Assert.Equal({"Ram Traders|150000", "Shyam Agro|104000"}, summ.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer").ToString & "|" & x("PendingAmt").ToString).ToArray)
        ' Saved twice, each creditor still has one closing balance.
        f.Button5.PerformClick()
        ' Saving twice still leaves one LedgerBalance row per creditor, with the pending amount as
        ' its opening credit.
        f.Button5.PerformClick()
        Assert.Equal("Save Sundry Creditors=2", Messages.Last)
        Assert.Equal({"Ram Traders|0|150000", "Shyam Agro|0|104000"}, Col(Query("select Lname||'|'||cast(OpenDebit as integer)||'|'||cast(OpenCredit as integer) as x from LedgerBalance order by 1"), "x"))
        ' The workbook of all suppliers is saved beside the program.
        Dim book = IO.Path.Combine(Application.StartupPath, "28-02-2026-Payable.xls")
        IO.File.Delete(book)
        f.Button4.PerformClick()
        EndStarted("excel.Exe")
        f.Close()
        ' Button4 adds no message of its own; the last message is still the save count.
        Assert.Equal("Save Sundry Creditors=2", Messages.Last)
        Assert.Contains("Shyam Agro", IO.File.ReadAllText(book))
    End Sub

    <Fact>
    Public Sub BillsPayableSummaryCountsTheBillsBeforeThePeriod()
        Pay("100000").Close()
        Dim f As New DuePay
        f.Show()
        f.dp1.Value = New Date(2026, 2, 15)
        f.dp2.Value = New Date(2026, 2, 28)
        ' Both bills lie before 15 Feb, yet the summary still shows their pending amounts.
        f.Button1.PerformClick()
        Dim summ = OpenReport()
        f.Close()
        Assert.Equal({"Ram Traders|150000", "Shyam Agro|104000"}, summ.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer").ToString & "|" & x("PendingAmt").ToString).ToArray)
    End Sub
End Class
