''' <summary>Sale returns against NonGST and GST invoices (SaleOthersAttaRetu, SaleOthersAttaRetuGST).</summary>
Public Class SaleReturnTests
    Implements IDisposable

    ''' <summary>No job may end in an error message (the forms show the exception text).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after every test, so each test also fails on any exception text
        ' among the messages.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
    End Sub

    Public Sub New()
        FreshDatabase("SaleReturns")
        AddBuyerLedger(2, "Ram", "Park Street")
        AddBuyerLedger(3, "Shyam")
        AddCommodity(4, "ATTA")
        AddCommodity(5, "BRAN")
        ' Ram's NonGST invoice 1 (ATTA 10 bags of 50 Kg at 30, BRAN 5 bags of 40 Kg at 20), on credit.
        Dim s As New SaleOthersAtta
        s.Show()
        NewInvoice(s, "Ram", "05-01-2026")
        AddItem(s, "ATTA", "ATTA - 50 Kg", 10, 0, 30)
        AddItem(s, "BRAN", "BHUSHI - 40 Kg", 5, 0, 20)
        s.rd33.PerformClick()
        ' Finalizing the sale takes the invoice's voucher before any return is made, which is why
        ' a finalized return later gets voucher 2.
        s.finalS.PerformClick()
        s.Close()
        Messages.Clear()
    End Sub

    ''' <summary>Return 1 against invoice 1 on 10-01-2026: 2 of the 10 ATTA bags (the first line shown).</summary>
    Private Function AttaReturn() As SaleOthersAttaRetu
        ' Two of ATTA's 50 Kg bags come back: 100 kg at 30 is 3000.
        Dim f As New SaleOthersAttaRetu
        f.Show()
        f.cNo1.SelectedItem = "1"
        f.Button3.PerformClick()
        f.cdat.Text = "10-01-2026"
        f.saveMaster.PerformClick()
        ReturnItem(f, 0, 2)
        Return f
    End Function

    ''' <summary>
    ''' The owner's designer hides the return forms' Print, GST Bills, Summary, Details and party
    ''' ledger buttons (nothing shows them); the test shows one to click it.
    ''' </summary>
    Private Sub ClickHidden(ByVal b As Button)
        ' The hidden button is made visible before it is clicked.
        b.Visible = True
        b.PerformClick()
    End Sub

    ''' <summary>Picks line row of the invoice shown, returns bags of it and saves the item.</summary>
    Private Sub ReturnItem(ByVal f As Form, ByVal row As Integer, ByVal bags As Double)
        ' The double-click loads the chosen invoice line into the entry boxes.
        DoubleClickRow(Ctl(f, "dg1"), row)
        Ctl(f, "sBag").Text = bags
        ' Leaving the bags box and then the rate box runs their handlers in the order a user tabs
        ' through them, so the kg and the amount are filled before the item is saved.
        Raise(Ctl(f, "sBag"), "Leave")
        Raise(Ctl(f, "srat"), "Leave")
        Ctl(f, "bsave_1").PerformClick()
    End Sub

    <Fact>
    Public Sub ShowInvoiceGivesTheBuyerAndItemsAndTheReturnKeepsItsNumber()
        Dim f As New SaleOthersAttaRetu
        f.Show()
        ' A new form offers the next return number, which is 1 on an empty table.
        Assert.Equal("1", f.cNo.Text)
        f.saveMaster.PerformClick()
        ' Saving before any invoice is shown is refused for the empty buyer.
        Assert.Contains(" Empty Buyer Name.", Messages)
        f.cNo1.SelectedItem = "1"
        ' Showing invoice 1 copies its buyer, date, vehicle and credit mode into the return and
        ' lists its two lines.
        f.Button3.PerformClick()
        Assert.Equal("Ram", f.bNam.Text)
        Assert.Equal("05-01-2026", f.cdat1.Text)
        Assert.Equal("WB01 1234", f.tno.Text)
        Assert.True(f.rd33.Checked)
        Assert.Equal(2, f.dg1.Rows.Count - 1)
        f.cdat.Text = "10-01-2026"
        f.saveMaster.PerformClick()
        ReturnItem(f, 0, 2)
        Assert.Equal("1", f.cNo.Text)
        Dim m = Query("select Buyer, Return_Date, Vehicle, NetAmt from SaleMasterATTARetu where ReturnNo=1")
        Assert.Equal("Ram", m.Rows(0)("Buyer"))
        Assert.Equal("10-01-2026", m.Rows(0)("Return_Date"))
        Assert.Equal(3000.0, CDbl(m.Rows(0)("NetAmt")))
        Dim it = Query("select Commodity, KgBag, Bags, Qty, Rate, Amount from SaleItemATTARetu where ReturnNo=1")
        Assert.Equal("ATTA", it.Rows(0)("Commodity"))
        ' The kg is worked out from the bags: 2 × 50 = 100 kg, and 100 at 30 is 3000.
        Assert.Equal(100.0, CDbl(it.Rows(0)("Qty")))
        Assert.Equal(3000.0, CDbl(it.Rows(0)("Amount")))
        Assert.Equal("3000", f.fAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FinalizeCreditsTheBuyerDebitsTheCommodityAndTakesTheStockBack()
        Dim f = AttaReturn()
        f.finalS.PerformClick()
        Assert.Contains(" Successfully Finalized Invoice.", Messages)
        ' The return's voucher follows the sale's, which was finalized in the constructor.
        Dim v = CDbl(Query("select VNo from SaleMasterATTARetu").Rows(0)(0))
        Assert.Equal(2.0, v)
        ' The buyer's ledger row is credited with the 3000, under the Sale Return type.
        Dim buyer = Query("select DrCr, vType, Debit, Credit from L2 where vNo=2")
        Assert.Equal("Sale Return", buyer.Rows(0)("vType"))
        Assert.Equal(3000.0, CDbl(buyer.Rows(0)("Credit")))
        Assert.Equal("Dr", buyer.Rows(0)("DrCr"))
        ' ATTA's ledger (id 4) carries the 3000 as a debit.
        Assert.Equal(3000.0, CDbl(Query("select Debit from L4 where vNo=2").Rows(0)(0)))
        Assert.Equal("Cr", Query("select DrCr from L" & LedgerId("ATTA") & " where vNo=2").Rows(0)(0))
        ' Returned kg are entered as negative Delivered on the return date.
        Assert.Equal(-100.0, CDbl(Query("select Delivered from stockATTA where SDate='10-01-2026'").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ReturnItemIsDeletedAndTheReturnDeleted()
        Dim f = AttaReturn()
        ' Showing the invoice again refills the grid with its lines, so row 1 is the BRAN line.
        ' One BRAN bag of 40 Kg at 20 adds 800: 3000 + 800 = 3800.
        f.Button3.PerformClick()
        ReturnItem(f, 1, 1)
        Assert.Equal("3800", f.fAmt.Text)
        DoubleClickRow(f.dg1, 1)
        f.delete_item.PerformClick()
        Assert.Equal(1, Query("select * from SaleItemATTARetu").Rows.Count)
        ' Deleting the BRAN line takes its 800 off the return's total.
        Assert.Equal("3000", f.fAmt.Text)
        ' A second ATTA line: one row in the commodity's ledger with both lines' amounts.
        f.Button3.PerformClick()
        ReturnItem(f, 0, 1)
        f.finalS.PerformClick()
        Assert.Contains(" Successfully Finalized Invoice.", Messages)
        Dim atta = Query("select Debit from L" & LedgerId("ATTA") & " where vNo=2")
        Assert.Equal(1, atta.Rows.Count)
        ' The two ATTA lines share one ledger row: 3000 + 1500 (one more 50 Kg bag) = 4500. Their
        ' stock adds up too: −100 − 50 = −150.
        Assert.Equal(4500.0, CDbl(atta.Rows(0)(0)))
        Assert.Equal(-150.0, CDbl(Query("select Delivered from stockATTA where SDate='10-01-2026'").Rows(0)(0)))
        f.cDELETE.PerformClick()
        Assert.Contains(" Invoice Deleted.", Messages)
        For Each t As String In New String() {"SaleMasterATTARetu", "SaleItemATTARetu", "L4 where vNo=2", "Voucher where VNo=2"}
            ' Deleting the return clears its master, items, commodity posting and voucher.
            Assert.Equal(0, Query("select * from " & t).Rows.Count)
        Next
        ' The stock row stays, with Delivered brought back to 0.
        Assert.Equal(0.0, CDbl(Query("select Delivered from stockATTA where SDate='10-01-2026'").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub SavedReturnsAreBrowsed()
        Dim f = AttaReturn()
        f.new_inv.PerformClick()
        ' The number box moves on to 2 for the next return.
        Assert.Equal("2", f.cNo.Text)
        f.cNo1.SelectedItem = "1"
        f.Button3.PerformClick()
        f.cdat.Text = "12-01-2026"
        f.saveMaster.PerformClick()
        ' Return 2 takes one BRAN bag, 800.
        ReturnItem(f, 1, 1)
        ' downMemo and upMemo step between saved returns by number, loading each one's date and
        ' total.
        f.downMemo.PerformClick()
        Assert.Equal("1", f.cNo.Text)
        Assert.Equal("10-01-2026", f.cdat.Text)
        Assert.Equal("3000", f.fAmt.Text)
        f.upMemo.PerformClick()
        Assert.Equal("12-01-2026", f.cdat.Text)
        Assert.Equal("800", f.fAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReturnBillPrintsWithTheAmountInWords()
        Dim f = AttaReturn()
        ClickHidden(f.Button1)
        Dim rows = ReportRows()
        Assert.Equal(1, rows.Rows.Count)
        ' Note1 carries the return's 3000 written out in words.
        Assert.Equal("INR Three Thousand  Only.", rows.Rows(0)("Note1"))
        Assert.Equal("ATTA", rows.Rows(0)("Commodity"))
        f.Close()
    End Sub

    <Fact>
    Public Sub SummaryAndDetailsListTheReturnsOfThePeriod()
        Dim f = AttaReturn()
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "31-01-2026"
        ClickHidden(f.BillSumm)
        Dim s = ReportRows()
        Assert.Equal(1, s.Rows.Count)
        Assert.Equal(3000.0, CDbl(s.Rows(0)("NetAmt")))
        Assert.Equal("01-01-2026  To  31-01-2026", s.Rows(0)("Note1"))
        ClickHidden(f.Button7)
        Dim d = ReportRows()
        Assert.Equal(1, d.Rows.Count)
        ' The detail row shows the return's kg and number.
        Assert.Equal(100.0, CDbl(d.Rows(0)("Qty")))
        Assert.Equal(1.0, CDbl(d.Rows(0)("ReturnNo")))
        ' Button8 lists the period's returns in the grid.
        f.Button8.PerformClick()
        Assert.Equal(1, f.dg1.Rows.Count - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub PartyLedgerShowsTheSaleAndTheReturn()
        Dim f = AttaReturn()
        f.finalS.PerformClick()
        ClickHidden(f.newPrint)
        Dim rows = ReportRows()
        Assert.Equal(2, rows.Rows.Count)
        ' The party ledger runs from the 19000 sale to a balance of 16000 after the 3000 return.
        Assert.Equal(16000.0, CDbl(rows.Rows(1)("Balance")))
        Assert.Equal(100.0, CDbl(rows.Rows(1)("Qty")))
        f.Close()
    End Sub

    <Fact>
    Public Sub GstReturnTakesTheGstInvoiceAndItsTax()
        Dim s As New SaleOthersAttaGST
        s.Show()
        NewInvoice(s, "Shyam", "06-01-2026")
        s.sTy.SelectedItem = "ATTA - 1 Kg Pkt"
        ' Shyam's GST invoice is numbered 1 in its own series, apart from Ram's NonGST invoice 1.
        AddItem(s, "ATTA", "ATTA - 1 Kg Pkt", 40, 0, 25)
        s.Close()
        Dim f As New SaleOthersAttaRetuGST
        f.Show()
        f.cNo1.SelectedItem = "1"
        f.Button3.PerformClick()
        Assert.Equal("Shyam", f.bNam.Text)
        Assert.Equal(1, f.dg1.Rows.Count - 1)
        f.cdat.Text = "11-01-2026"
        f.saveMaster.PerformClick()
        DoubleClickRow(f.dg1, 0)
        f.sTy.SelectedItem = "ATTA - 1 Kg Pkt"
        ' The GST return is entered by packets in sqt, with no bag step.
        f.sqt.Text = "10"
        Raise(f.srat, "Leave")
        f.bsave_1.PerformClick()
        ' 10 packets at 25 make 250, and CGST is 6.25 of that. Both the memo's total and the
        ' stored NetAmt read 262.
        Assert.Equal("6.25", f.CGSTamt.Text)
        Assert.Equal("262", f.fAmt.Text)
        Assert.Equal(262.0, CDbl(Query("select NetAmt from SaleMasterATTARetuGST").Rows(0)(0)))
        f.dp1.Text = "01-01-2026"
        ClickHidden(f.Button6)
        ' The GST report's TotalTax is 12.5, twice the 6.25 CGST.
        Assert.Equal(12.5, CDbl(ReportRows().Rows(0)("TotalTax")))
        f.Close()
    End Sub

    <Fact>
    Public Sub SumAndExportOfTheList()
        Dim f = AttaReturn()
        f.dg1.ClearSelection()
        ' Column 5 holds the line's kg, so the one selected cell sums to 100.
        f.dg1.Rows(0).Cells(5).Selected = True
        f.dgSum.PerformClick()
        ' This form reports the sum as a message, where the purchase form opens a window.
        Assert.Contains(Messages, Function(m) m.Contains("Total = 100"))
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        ' The old file was deleted first, so the ATTA found must come from this export.
        Assert.Contains("ATTA", IO.File.ReadAllText("report.xls"))
        f.Close()
    End Sub
End Class
