''' <summary>Sales without GST (SaleOthersAtta, SaleOthers) and the complementary stock-out.</summary>
Public Class SaleNoGstTests
    Implements IDisposable

    ''' <summary>No job may end in an error message (the forms show the exception text).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after every fact. Any collected message holding exception text fails the test, even
        ' when the test's own assertions passed.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
    End Sub

    ''' <summary>
    ''' Each fact gets a "SaleNoGst" database with two buyers and two commodities: ATTA on ledger 4
    ''' and BRAN on ledger 5.
    ''' </summary>
    Public Sub New()
        FreshDatabase("SaleNoGst")
        AddBuyerLedger(2, "Ram", "Park Street")
        AddBuyerLedger(3, "Shyam")
        AddCommodity(4, "ATTA")
        AddCommodity(5, "BRAN")
    End Sub

    ''' <summary>Ram's invoice 1 on the NonGST form: ATTA 10 bags of 50 Kg at 30, BRAN 5 bags of 40 Kg at 20.</summary>
    Private Function AttaInvoice() As SaleOthersAtta
        Dim f As New SaleOthersAtta
        f.Show()
        NewInvoice(f, "Ram", "05-01-2026")
        ' 10 × 50 Kg = 500 Kg at 30 gives 15000. The BRAN line, 5 × 40 Kg = 200 Kg at 20, gives
        ' 4000, for a total of 19000.
        AddItem(f, "ATTA", "ATTA - 50 Kg", 10, 0, 30)
        AddItem(f, "BRAN", "BHUSHI - 40 Kg", 5, 0, 20)
        Return f
    End Function

    <Fact>
    Public Sub InvoiceIsSavedWithItsItemsAndTotals()
        Dim f = AttaInvoice()
        Dim m = Query("select Buyer, Address, Vehicle, Invoice_Date from SaleMasterATTA where Invoice=1")
        Dim it = Query("select Commodity, KgBag, Bags, Qty, Rate, Amount from SaleItemATTA where Invoice=1 order by Commodity")
        Assert.Equal("Ram", m.Rows(0)("Buyer"))
        Assert.Equal("Park Street", m.Rows(0)("Address"))
        Assert.Equal("WB01 1234", m.Rows(0)("Vehicle"))
        Assert.Equal(2, it.Rows.Count)
        Assert.Equal(500.0, CDbl(it.Rows(0)("Qty")))
        Assert.Equal(15000.0, CDbl(it.Rows(0)("Amount")))
        Assert.Equal(200.0, CDbl(it.Rows(1)("Qty")))
        Assert.Equal("19000", f.fAmt.Text)
        Assert.Equal(2, f.dg1.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemWithoutQuantityIsRefused()
        Dim f = AttaInvoice()
        Messages.Clear()
        ' With bags, quantity and unit all empty or zero, Save Item must refuse the line. The
        ' table keeps only the two earlier rows.
        f.sqt.Text = "0"
        AddItem(f, "ATTA", "", 0, 0, 30)
        Assert.Contains(" Empty Data.", Messages)
        Assert.Equal(2, Query("select * from SaleItemATTA").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub FinalizePostsToTheLedgersVoucherAndStock()
        Dim f = AttaInvoice()
        f.rd33.PerformClick()
        ' rd33 posts the sale to the buyer's ledger. The voucher number 1 ties together the master
        ' row, the Voucher row and each ledger row.
        f.finalS.PerformClick()
        Assert.Contains(" Successfully Finalized Invoice.", Messages)
        Assert.Equal(1.0, CDbl(Query("select VNo from SaleMasterATTA").Rows(0)(0)))
        Assert.Equal(19000.0, CDbl(Query("select NetAmt from SaleMasterATTA").Rows(0)(0)))
        Assert.Equal(1, Query("select * from Voucher where VNo=1").Rows.Count)
        Dim buyer = Query("select DrCr, Lname, Debit, Credit from L2")
        ' The buyer's row is debited with the whole 19000 but marked "Cr". Each commodity ledger
        ' is credited with its own line, 15000 and 4000, and marked "Dr".
        Assert.Equal(19000.0, CDbl(buyer.Rows(0)("Debit")))
        Assert.Equal("Cr", buyer.Rows(0)("DrCr"))
        Assert.Equal(15000.0, CDbl(Query("select Credit from L4 where Lname='Ram'").Rows(0)(0)))
        Assert.Equal("Dr", Query("select DrCr from L" & LedgerId("ATTA")).Rows(0)(0))
        Assert.Equal(4000.0, CDbl(Query("select Credit from L5").Rows(0)(0)))
        ' Stock delivered is written under the invoice date, 500 Kg of ATTA.
        Assert.Equal(500.0, CDbl(Query("select Delivered from stockATTA where SDate='05-01-2026'").Rows(0)(0)))
        ' A second finalize is refused, and the buyer's ledger still holds one row.
        f.finalS.PerformClick()
        Assert.Contains("Invoice already Finalized.", Messages)
        Assert.Equal(1, Query("select * from L2").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemPickedInTheGridIsUpdatedOrDeleted()
        Dim f = AttaInvoice()
        ' Double-clicking a grid row loads that item back into the entry fields.
        DoubleClickRow(Ctl(f, "dg1"), 0)
        Assert.Equal("ATTA", f.comm.Text)
        f.srat.Text = "32"
        Raise(f.srat, "Leave")
        f.updat.PerformClick()
        ' The new rate gives 500 × 32 = 16000, so the total becomes 16000 + 4000 = 20000. Deleting
        ' the BRAN line then leaves 16000.
        Assert.Equal(16000.0, CDbl(Query("select Amount from SaleItemATTA where Commodity='ATTA'").Rows(0)(0)))
        Assert.Equal("20000", f.fAmt.Text)
        DoubleClickRow(Ctl(f, "dg1"), 1)
        f.delete_item.PerformClick()
        Assert.Equal(0, Query("select * from SaleItemATTA where Commodity='BRAN'").Rows.Count)
        Assert.Equal("16000", f.fAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteInvoiceRemovesItsRowsPostingsAndStock()
        Dim f = AttaInvoice()
        ' A second ATTA line: the commodity's ledger gets one row with both lines' amounts.
        AddItem(f, "ATTA", "ATTA - 26 Kg", 4, 0, 35)
        f.rd33.PerformClick()
        f.finalS.PerformClick()
        Assert.Contains(" Successfully Finalized Invoice.", Messages)
        Dim atta = Query("select Credit from L" & LedgerId("ATTA"))
        Assert.Equal(1, atta.Rows.Count)
        ' 15000 + 3640 = 18640 on the single ATTA ledger row. The stock delivered is 500 + 104 =
        ' 604.
        Assert.Equal(18640.0, CDbl(atta.Rows(0)(0)))
        Assert.Equal(604.0, CDbl(Query("select Delivered from stockATTA").Rows(0)(0)))
        ' Deleting empties the master, items, both ledgers, the commodity ledger and the voucher,
        ' and sets the delivered stock back to 0. The invoice number stays at 1.
        f.cDELETE.PerformClick()
        Assert.Contains(" Invoice Deleted.", Messages)
        For Each t As String In New String() {"SaleMasterATTA", "SaleItemATTA", "L2", "L4", "L5", "Voucher"}
            Assert.Equal(0, Query("select * from " & t).Rows.Count)
        Next
        Assert.Equal(0.0, CDbl(Query("select Delivered from stockATTA").Rows(0)(0)))
        Assert.Equal("1", f.cNo.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SavedInvoicesAreBrowsed()
        Dim f = AttaInvoice()
        NewInvoice(f, "Shyam", "06-01-2026")
        AddItem(f, "ATTA", "ATTA - 26 Kg", 4, 0, 35)
        ' downMemo goes back to invoice 1 with its two lines. upMemo moves forward to invoice 2
        ' (3640); a further upMemo finds nothing more.
        f.downMemo.PerformClick()
        Assert.Equal("1", f.cNo.Text)
        Assert.Equal("Ram", f.bNam.Text)
        Assert.Equal("19000", f.fAmt.Text)
        Assert.Equal(2, f.dg1.Rows.Count - 1)
        f.upMemo.PerformClick()
        Assert.Equal("Shyam", f.bNam.Text)
        Assert.Equal("06-01-2026", f.cdat.Text)
        Assert.Equal("3640", f.fAmt.Text)
        f.upMemo.PerformClick()
        Assert.Contains("No more Invoice.", Messages)
        f.cNo.SelectedItem = "1"
        Assert.Equal("Ram", f.bNam.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ListsShowThePeriodTheCommodityAndTheBuyer()
        Dim f = AttaInvoice()
        NewInvoice(f, "Shyam", "06-01-2026")
        AddItem(f, "ATTA", "ATTA - 26 Kg", 4, 0, 35)
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "05-01-2026"
        ' The period ends on 05-01-2026, so only invoice 1 is listed, and the count label shows 1.
        f.Button8.PerformClick()
        Assert.Equal(1, f.dg1.Rows.Count - 1)
        Assert.Equal("1", f.co.Text)
        f.Button3.PerformClick()
        Assert.Equal(2, f.dg1.Rows.Count - 1)
        f.dp2.Text = "31-01-2026"
        ' Over the whole month, both the commodity total and the buyer total list two rows.
        f.comm1.Text = "ATTA"
        f.totType.PerformClick()
        Assert.Equal(2, f.dg1.Rows.Count - 1)
        f.bNam.Text = "Ram"
        f.totSeller.PerformClick()
        Assert.Equal(2, f.dg1.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub PartyLedgerReportRunsTheBuyersBalance()
        Dim f = AttaInvoice()
        f.rd33.PerformClick()
        f.finalS.PerformClick()
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "31-01-2026"
        f.newPrint.PerformClick()
        Dim rows = ReportRows()
        ' The first row is the opening balance. The invoice row's balance runs to 19000, with
        ' quantity 500 + 200 = 700.
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("Opening Balance", rows.Rows(0)("Remark"))
        Assert.Equal(19000.0, CDbl(rows.Rows(1)("Balance")))
        Assert.Equal(700.0, CDbl(rows.Rows(1)("Qty")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SelectedCellsAreSummedAndTheGridExported()
        Dim f = AttaInvoice()
        f.dg1.ClearSelection()
        ' Column 7 holds the line amounts: 15000 + 4000 = 19000 is what the sum message reports.
        f.dg1.Rows(0).Cells(7).Selected = True
        f.dg1.Rows(1).Cells(7).Selected = True
        f.dgSum.PerformClick()
        Assert.Contains("No of cells selected=2" & Environment.NewLine & "Total = 19000", Messages)
        ' The old file is removed so that only this export can satisfy the checks. EndStarted
        ' stops the spreadsheet program the export opens.
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        Dim x = IO.File.ReadAllText("report.xls")
        Assert.Contains("Commodity", x)
        Assert.Contains("BHUSHI - 40 Kg", x)
        f.Close()
    End Sub

    <Fact>
    Public Sub AttaInvoicePrintsAsACashMemoWithoutGst()
        Dim f = AttaInvoice()
        f.Button1.PerformClick()
        Dim memo As CashMemo_PRINT = Application.OpenForms.OfType(Of CashMemo_PRINT)().Last()
        Dim rows = ViewerRows(memo.CRV1)
        ' PrintFlag 2 is the non-GST layout, one viewer row per item.
        Assert.Equal(2, PrintFlag)
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("INR Nineteen Thousand  Only.", rows.Rows(0)("Note1"))
        ' Note2 is the form's LA1 prefix followed by the invoice number padded to four digits.
        Assert.Equal(f.LA1.Text & "0001", rows.Rows(1)("Note2"))
        memo.Close()
        f.Close()
    End Sub

    <Fact>
    Public Sub SaleOthersPrintsTheInvoiceAndItsReports()
        AddCommodity(6, "WHEAT")
        Dim f As New SaleOthers
        f.Show()
        NewInvoice(f, "Shyam", "05-01-2026")
        f.sTy.Text = "Kg"
        ' The Kg unit takes the quantity as typed: 1000 × 25.5 = 25500.
        AddItem(f, "WHEAT", "Kg", 0, 1000, 25.5)
        Assert.Equal(1, Query("select * from SaleItemOthers").Rows.Count)
        f.Button1.PerformClick()
        Dim memo As CashMemo_PRINT = Application.OpenForms.OfType(Of CashMemo_PRINT)().Last()
        Dim rows = ViewerRows(memo.CRV1)
        Assert.Equal(2, PrintFlag)
        Assert.Equal("INR Twenty Five Thousand Five Hundred  Only.", rows.Rows(0)("Note1"))
        Assert.Equal("GALRERIO0001", rows.Rows(0)("Note2"))
        ' On this form the KgBag column carries the commodity name.
        Assert.Equal("WHEAT", rows.Rows(0)("KgBag"))
        Assert.Equal(1, ViewerRows(memo.CRV3).Rows.Count)
        memo.Close()
        f.dp1.Text = "01-01-2026"
        ' Only the start date is set here; one row is listed.
        f.Button8.PerformClick()
        Assert.Equal(1, f.dg1.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub ComplementaryStockOutKeepsItsOwnTables()
        Dim f As New SaleOthersAttaComp
        f.Show()
        NewInvoice(f, "Shyam", "05-01-2026")
        ' 3 bags of 10 Kg make 30 Kg. Rate 0 keeps whatever the form gives, and finalizing needs
        ' no payment choice.
        AddItem(f, "ATTA", "ATTA - 10 Kg", 3, 0, 0)
        f.finalS.PerformClick()
        Assert.Equal(30.0, CDbl(Query("select Qty from SaleItemATTAComp").Rows(0)(0)))
        Assert.Equal(1.0, CDbl(Query("select VNo from SaleMasterATTAComp").Rows(0)(0)))
        ' The stock-out is delivered from the same ATTA stock table, while the regular
        ' SaleMasterATTA stays empty.
        Assert.Equal(30.0, CDbl(Query("select Delivered from stockATTA").Rows(0)(0)))
        Assert.Equal(0, Query("select * from SaleMasterATTA").Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub DiscountAndRoundOffGiveTheFinalAmount()
        Dim f As New SaleOthersAtta
        f.Show()
        NewInvoice(f, "Ram", "05-01-2026")
        ' 100 × 12.3456 = 1234.56.
        AddItem(f, "ATTA", "ATTA - 1 Kg Pkt", 0, 100, 12.3456)
        Assert.Equal("1234.56", f.samt.Text)
        f.sless.Text = "100"
        ' Leaving the discount field and clicking the tax total recompute the figures. 1234.56 −
        ' 100 = 1134.56 rounds up to 1135, so the round-off is −0.44.
        Raise(f.sless, "Leave")
        Raise(f.ttax, "Click")
        Assert.Equal("1134.56", f.net.Text)
        ' The Replace makes the check accept the tax amount shown either as 0 or as 0.00.
        Assert.Equal("0", f.CGSTamt.Text.Replace("0.00", "0"))
        Assert.Equal("-0.44", f.rOff.Text)
        Assert.Equal("1135", f.fAmt.Text)
        ' 1234.56 − 100.1 = 1134.46 rounds down to 1134, with a round-off of 0.46.
        f.sless.Text = "100.1"
        Raise(f.sless, "Leave")
        Raise(f.net, "Leave")
        Assert.Equal("0.46", f.rOff.Text)
        Assert.Equal("1134", f.fAmt.Text)
        f.Close()
    End Sub
End Class
