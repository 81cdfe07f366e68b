''' <summary>The wheat purchase bill (PurchasePaddys), opened as the menu's Button19 opens it.</summary>
Public Class WheatPurchaseTests
    Public Sub New()
        FreshDatabase("WheatPurchase")
        AddWheatLedgers()
    End Sub

    <Fact>
    Public Sub SavedBillHoldsTheBillItsPostingsAndVouchers()
        ' This bill is 100 quintals at 2500, with unloading 500, brokerage 200 and advance 1000.
        ' The form is closed at once.
        SaveBill(10, "Ram Traders", "100", "2500", "500", "200", "1000").Close()
        Assert.Equal({"Successfully Saved."}, Messages.ToArray)
        Dim m = Query("select BILL_NO,BILL_Dat,Supplier,Vehicle,Qty,Amount,VNo,Unloading,Commission,AdvanceAmt,Commodity,NetAmt from WheatMaster").Rows(0)
        ' Amount is 100 × 2500 = 250000. NetAmt equals Amount, so the charges are not taken off
        ' it. The vehicle is "WB-0" & 10 = WB-010, and VNo 1 is the bill's own voucher.
        Assert.Equal("1|10-02-2026|Ram Traders|WB-010|100|250000|1|500|200|1000|WHEAT_A|250000", String.Join("|", m.ItemArray))
        ' The bill and each charge has its own voucher.
        Assert.Equal(4L, Scalar("select count(*) from Voucher"))
        ' In the supplier's book the bill and the brokerage journal sit in Credit, while the
        ' unloading and advance payments sit in Debit. Voucher numbers follow the order bill,
        ' unloading, brokerage, advance.
        Assert.Equal({"1|Dr|Purchase Journal|0|250000", "2|Cr|Payment|500|0", "3|Dr|Journal|0|200", "4|Cr|Payment|1000|0"},
                     Col(Query("select vNo||'|'||DrCr||'|'||vType||'|'||Debit||'|'||Credit as x from L2 order by vNo"), "x"))
        ' Cash pays the charges; each charge ledger takes its amount.
        Assert.Equal(1700.0, CDbl(Scalar("select sum(Credit) from L" & LedgerId("Cash"))))
        ' Each charge ledger takes its amount in Debit under that charge's own voucher number.
        Assert.Equal(500.0, CDbl(Scalar("select Debit from L4 where vNo=2")))
        Assert.Equal(200.0, CDbl(Scalar("select Debit from L6 where vNo=3")))
        Assert.Equal(1000.0, CDbl(Scalar("select Debit from L" & LedgerId("Advance") & " where vNo=4")))
    End Sub

    <Fact>
    Public Sub EmptyChargeOrUnknownSupplierSavesNothing()
        Dim f As New PurchasePaddys
        f.Show()
        f.rdat.Value = New Date(2026, 2, 10)
        f.rBuy.Text = "Ram Traders"
        f.pQty.Text = "10"
        f.pUn.Text = ""
        ' A blank unloading box stops the save with the first message.
        f.saveMaster.PerformClick()
        f.pUn.Text = "0"
        f.rBuy.Text = "New Party"
        ' A zero charge passes that check, but a supplier with no ledger stops the save. Neither
        ' attempt writes WheatMaster or Voucher rows.
        f.saveMaster.PerformClick()
        f.Close()
        Assert.Equal({"Empty Unloading/Frieght/Brokerage/Advance Data.", "Supplier is New One. At first Create its Ledger."}, Messages.ToArray)
        Assert.Equal(0L, Scalar("select count(*) from WheatMaster"))
        Assert.Equal(0L, Scalar("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub BillsAreBrowsedByNumberAndArrowsAndNewEntryProposesTheNext()
        SaveBill(10, "Ram Traders", "100", "2500").Close()
        SaveBill(12, "Shyam Agro", "40", "2600").Close()
        Messages.Clear()
        Dim f As New PurchasePaddys
        f.Show()
        ' A new form proposes the number after the last saved bill, 3.
        Assert.Equal("3", f.rNo.Text)
        ' Typing a number in rNo loads that bill, showing amount 250000 and its date.
        f.rNo.Text = "1"
        Assert.Equal("Ram Traders|100|250000|10-02-2026", f.rBuy.Text & "|" & f.pQty.Text & "|" & f.pAmt.Text & "|" & f.rdat.Text)
        ' upMemo moves to bill 2 and downMemo back to bill 1.
        f.upMemo.PerformClick()
        Assert.Equal("Shyam Agro|WB-012", f.rBuy.Text & "|" & f.tno.Text)
        f.downMemo.PerformClick()
        Assert.Equal("Ram Traders", f.rBuy.Text)
        f.new_inv.PerformClick()
        ' new_inv clears the entry and again proposes bill 3.
        Assert.Equal("|0|3", f.rBuy.Text & "|" & f.pQty.Text & "|" & f.rNo.Text)
        ' Clicking tno fills its list with the vehicles of the saved bills.
        Click(f.tno)
        Assert.Equal({"WB-010", "WB-012"}, f.tno.Items.Cast(Of String).ToArray)
        f.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub DeletedBillTakesItsPurchaseAndChargePostingsWithIt()
        ' Bill 1 with unloading and brokerage writes vouchers 1 to 3. Bill 2 with unloading only
        ' writes 4 and 5.
        Dim f = SaveBill(10, "Ram Traders", "100", "2500", "500", "200")
        SaveBill(12, "Ram Traders", "40", "2600", "300").Close()
        f.rNo.Text = "1"
        f.dele.PerformClick()
        f.Close()
        ' Messages 0 and 1 are the two save messages, so the prompt and the result come next.
        Assert.Equal("Confirm Delete The Bill?", Messages(2))
        Assert.Equal(" Successfully Bill Deleted.", Messages(3))
        Assert.Equal({"2"}, Col(Query("select BILL_NO from WheatMaster"), "BILL_NO"))
        ' Bill 1 wrote vouchers 1 to 3 (its unloading and brokerage); bill 2's 4 and 5 stay.
        Assert.Equal({"4", "5"}, Col(Query("select VNo from Voucher order by 1"), "VNo"))
        Dim l As Func(Of String, String) = Function(n) " select vNo from L" & LedgerId(n)
        ' Vouchers 4 and 5 remain in Ram Traders' book. Voucher 5 (bill 2's unloading) remains in
        ' Cash and Unloading Charges, and Brokerage is left empty.
        Assert.Equal({"4", "5", "5", "5"}, Col(Query(l("Ram Traders") & " union all" & l("Cash") & " union all" & l("Unloading Charges") & " union all" & l("Brokerage")), "vNo"))
    End Sub

    <Fact>
    Public Sub QuantityMoistureLessBagAndShortExcessRules()
        Dim f As New PurchasePaddys
        f.Show()
        f.cqt.Text = "100"
        f.mPer.Text = "2"
        ' A 2% moisture on 100 gives mQty 2.00 when the box is left.
        LeaveBox(f.mPer)
        Assert.Equal("2.00", f.mQty.Text)
        f.lpq.Text = "0.05"
        LeaveBox(f.lpq)
        ' Net quantity: gross less moisture less the per-quintal less.
        Assert.Equal("5.00|93", f.lessq.Text & "|" & f.pQty.Text)
        f.trwt.Text = "1000"
        f.kless.Text = "2"
        LeaveBox(f.kless)
        ' A truck weight of 1000 with kless 2 sets the quantity to 980.00, replacing 93.
        Assert.Equal("980.00", f.pQty.Text)
        f.pRat.Text = "2500"
        ' Setting the rate alone recomputes the amount, with no LeaveBox: 980 × 2500 = 2450000.00.
        Assert.Equal("2450000.00", f.pAmt.Text)
        f.Bjut.Text = "150"
        f.Bpp.Text = "250"
        LeaveBox(f.Bpp)
        ' Btot is the two bag figures added: 150 + 250 = 400.
        Assert.Equal("400", f.Btot.Text)
        f.rShExQt.Text = "2"
        f.rShExRat.Text = "120"
        LeaveBox(f.rShExRat)
        f.rd22.PerformClick()
        ' The short/excess amount is 2 × 120 = 240.00, and rd22 marks it Excess.
        Assert.Equal("240.00|Excess", f.rShExAmt.Text & "|" & f.rShEx.Text)
        f.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub BlankQuantityOrLessBoxLeavesTheNetQuantityAsItWas()
        Dim f As New PurchasePaddys
        f.Show()
        f.pQty.Text = "50"
        f.cqt.Text = ""
        f.lpq.Text = "0.05"
        LeaveBox(f.lpq)
        f.kless.Text = ""
        LeaveBox(f.kless)
        ' With cqt and kless blank, leaving lpq and kless keeps the typed 50.
        Assert.Equal("50", f.pQty.Text)
        f.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub RegistersBillReportAndPrintedBillShowTheBills()
        Dim f = SaveBill(10, "Ram Traders", "100", "2500")
        SaveBill(12, "Shyam Agro", "40", "2600").Close()
        f.dp1.Value = New Date(2026, 2, 1)
        f.dp2.Value = New Date(2026, 2, 28)
        f.Button1.PerformClick()
        ' Button1's report holds only Ram Traders, although both bills fall in February.
        Assert.Equal({"Ram Traders"}, Col(OpenReport(), "Supplier"))
        f.totPeri.PerformClick()
        Dim reg = OpenReport()
        Assert.Equal({"Ram Traders", "Shyam Agro"}, Col(reg, "Supplier"))
        ' Note1 carries the period as dd-MM-yyyy text.
        Assert.Equal(" 01-02-2026  To  28-02-2026", reg.Rows(0)("Note1"))
        f.rNo.Text = "1"
        ' Button3 writes bill 1 into WheatPrint and opens a RepotPRINT window, which is closed at
        ' once.
        f.Button3.PerformClick()
        ' RepotPRINT has no "PaddyPurchase" report: the window opens empty on the bill's WheatPrint row.
        Application.OpenForms.OfType(Of RepotPRINT).Last.Close()
        Dim bill = Query("select * from WheatPrint")
        ' Note2 holds the bill amount, 250000, in words.
        Assert.Equal("1| Two Lac  Fifty Thousand  Only.", bill.Rows(0)("BILL_NO").ToString & "|" & bill.Rows(0)("Note2").ToString)
        Messages.Clear()
        ' Answer scripts the reply No to the question printPur asks; the text shown before it
        ' lands in Messages(0).
        Answer = DialogResult.No
        f.printPur.PerformClick()
        f.Close()
        Assert.Contains("Seller Name: Ram Traders", Messages(0))
        Assert.Contains("Net Quantity    : 100.00", Messages(0))
    End Sub

    <Fact>
    Public Sub PartyLedgerAndDuesFollowTheSupplierLedger()
        Dim f = SaveBill(10, "Ram Traders", "100", "2500", "500", "200", "1000")
        f.dp1.Value = New Date(2026, 2, 1)
        f.dp2.Value = New Date(2026, 2, 28)
        f.newPrint.PerformClick()
        Dim led = OpenReport()
        ' The running balance is credits less debits; the bill's own row carries its quantity and rate.
        Assert.Equal({"250000", "249500", "249700", "248700"}, Col(led, "Balance"))
        Assert.Equal("100|2500|WB-010", led.Rows(0)("Qty").ToString & "|" & led.Rows(0)("Rate").ToString & "|" & led.Rows(0)("Vehicle").ToString)
        f.Button4.PerformClick()
        Dim due = OpenReport().Rows(0)
        ' NetAmt is 250000 + 200 of credits, LessAmt is 500 + 1000 of debits, and Amount is 250200
        ' − 1500 = 248700.
        Assert.Equal("Ram Traders|250200|1500|248700", String.Join("|", {due("Buyer"), due("NetAmt"), due("LessAmt"), due("Amount")}))
        f.Button12.PerformClick()
        Assert.Equal({"248700"}, Col(OpenReport(), "Amount"))
        f.Close()
        Assert.Equal({"Successfully Saved."}, Messages.ToArray)
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridToReportXls()
        Dim f = SaveBill(10, "Ram Traders", "100", "2500")
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        f.Close()
        Dim lines = IO.File.ReadAllLines("report.xls")
        ' report.xls is comma-separated text whose first line holds the column names.
        Assert.StartsWith("BILL_NO,BILL_Dat,Supplier", lines(0))
        Assert.Contains("Ram Traders", lines(1))
    End Sub
End Class
