''' <summary>The rice purchase memo (PurchaseRice), opened as the menu's Button45 opens it.</summary>
Public Class RicePurchaseTests
    ''' <summary>
    ''' The seller is ledger 2. Each commodity has a purchase ledger under its own name (ids 3 and
    ''' 4), a Commo row, and a stock table that the memo writes production into.
    ''' </summary>
    Public Sub New()
        FreshDatabase("RicePurchase")
        AddTraderLedger(2, "Ram Traders", "Sundry Creditors")
        AddTraderLedger(3, "RICE_A", "Purchase Accounts")
        AddTraderLedger(4, "RICE_B", "Purchase Accounts")
        Execute("insert into Commo values('RICE_A',3000,0,'01-04-2025',0)")
        Execute("insert into Commo values('RICE_B',2500,0,'01-04-2025',0)")
        AddStock("RICE_A")
        AddStock("RICE_B")
    End Sub

    ''' <summary>A credit memo of Ram Traders dated 05-01-2026 with two items, the second by typing.</summary>
    Private Function CreditMemo() As PurchaseRice
        Dim f As New PurchaseRice
        f.Show()
        f.cdat.Value = New Date(2026, 1, 5)
        f.rd33.PerformClick()
        f.cBuy.Text = "Ram Traders"
        f.tno.Text = "WB-01"
        f.saveMaster.PerformClick()
        Item(f, "RICE_A", "10", "5", "3000", "15000", "Gold")
        Item(f, "RICE_B", "4", "2", "2500", "5000", "Silver")
        Return f
    End Function

    Private Sub Item(ByVal f As PurchaseRice, ByVal c As String, ByVal bags As String, ByVal qty As String, ByVal rate As String, ByVal amount As String, ByVal brand As String)
        f.comm.Text = c
        f.bag.Text = bags
        f.qt.Text = qty
        f.rat.Text = rate
        f.amt.Text = amount
        ' The net is set equal to the amount, so these items carry no tax.
        f.net.Text = amount
        f.TyNa.Text = brand
        f.bsave_1.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedMemoHoldsItsItemsPostingsAndStock()
        Dim f = CreditMemo()
        Assert.Equal("20000", f.totB.Text)
        f.OtherLess1.Text = "Unloading"
        f.OtherAmt1.Text = "150"
        ' The final amount is typed as the items' 20000 plus the 150 unloading charge, and finalS
        ' posts that figure.
        f.fAmt.Text = "20150.00"
        f.finalS.PerformClick()
        f.Close()
        Assert.Equal({" Successfully Saved Data.", " Successfully Saved Data.", " Successfully Ledger Saved."}, Messages.ToArray)
        Dim m = Query("select Buyer,Vehicle,vNo,NetAmount,OtherCharge,Ledger from PurchaseRiceMaster where Challan=1").Rows(0)
        ' For a credit memo, the master's Ledger column names the seller; the cash memo below
        ' stores Cash there instead.
        Assert.Equal({"Ram Traders", "WB-01", "1", "20150", "Unloading", "Ram Traders"}, m.ItemArray.Select(Function(x) x.ToString).ToArray)
        Assert.Equal(2L, Scalar("select count(*) from PurchaseRiceItem where Challan=1"))
        Assert.Equal(1L, Scalar("select count(*) from Voucher where VNo=1"))
        ' The commodity ledgers are debited, the seller credited with the final amount.
        Assert.Equal("Cr|Ram Traders|Purchase Journal|15000|0", Query("select DrCr||'|'||Lname||'|'||vType||'|'||Debit||'|'||Credit from L3").Rows(0)(0))
        Assert.Equal(5000.0, CDbl(Scalar("select Debit from L4 where vNo=1")))
        ' The seller's ledger holds a single row: credit of the final 20150, with Lname giving
        ' RICE_B, the last item's commodity.
        Assert.Equal("Dr|RICE_B|0|20150", Query("select DrCr||'|'||Lname||'|'||Debit||'|'||Credit from L2").Rows(0)(0))
        ' Each item's qty becomes production in its commodity's stock table on the memo date: 5
        ' for RICE_A and 2 for RICE_B.
        Assert.Equal("05-01-2026|5", Query("select SDate||'|'||Production from stockRICE_A").Rows(0)(0))
        Assert.Equal(2.0, CDbl(Scalar("select Production from stockRICE_B")))
    End Sub

    <Fact>
    Public Sub CashMemoCreditsCashAndFinalizingAgainKeepsOneEntry()
        ' rd11 fills the seller box with "Direct Purchase", so that ledger must exist for the
        ' master to save.
        AddTraderLedger(5, "Direct Purchase", "Sundry Creditors")
        Dim f As New PurchaseRice
        f.Show()
        f.cdat.Value = New Date(2026, 1, 6)
        f.rd11.PerformClick()
        Assert.Equal("Direct Purchase", f.cBuy.Text)
        f.saveMaster.PerformClick()
        Item(f, "RICE_A", "2", "1", "3000", "3000", "Gold")
        f.fAmt.Text = "3000"
        f.finalS.PerformClick()
        f.fAmt.Text = "3100"
        f.finalS.PerformClick()
        f.Close()
        ' The cash ledger has a single row holding the later amount, 3100, so finalizing a second
        ' time replaces the first entry rather than adding to it.
        Assert.Equal("Dr|Direct Purchase|Purchase", Query("select DrCr||'|'||Lname||'|'||vType from L" & LedgerId("Cash")).Rows(0)(0))
        Assert.Equal(3100.0, CDbl(Scalar("select Credit from L" & LedgerId("Cash"))))
        Assert.Equal("Cash", Scalar("select Lname from L3"))
        Assert.Equal(1L, Scalar("select count(*) from L" & LedgerId("Cash")))
        Assert.Equal("Cash", Scalar("select Ledger from PurchaseRiceMaster"))
    End Sub

    <Fact>
    Public Sub MemoNeedsAModeAndAKnownSeller()
        Dim f As New PurchaseRice
        f.Show()
        f.cBuy.Text = "Ram Traders"
        ' No mode has been picked yet, so the save stops at the mode check. After rd33, the
        ' unknown seller Shyam is refused next.
        f.saveMaster.PerformClick()
        f.rd33.PerformClick()
        f.cBuy.Text = "Shyam"
        f.saveMaster.PerformClick()
        f.Close()
        Assert.Equal({" Credit/Cash/Cheque Not Selected.", "Buyer is New One. At first Create its Ledger."}, Messages.ToArray)
        ' Neither refused save writes a master or a voucher.
        Assert.Equal(0L, Scalar("select count(*) from PurchaseRiceMaster"))
        Assert.Equal(0L, Scalar("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub DeleteItemTakesItsRowPostingAndStockBack()
        Dim f = CreditMemo()
        ' Double-clicking row 0 loads that item into the entry boxes, which is what delete_item
        ' acts on.
        DoubleClickRow(f.dg1, 0)
        Assert.Equal("RICE_A", f.comm.Text)
        f.delete_item.PerformClick()
        f.Close()
        Assert.Equal("RICE_B", Scalar("select group_concat(Commodity) from PurchaseRiceItem"))
        Assert.Equal(0L, Scalar("select count(*) from L3"))
        ' Deleting the item takes its posting out of L3 and brings RICE_A's production back to 0,
        ' but the stock row itself stays.
        Assert.Equal(0.0, CDbl(Scalar("select Production from stockRICE_A")))
    End Sub

    <Fact>
    Public Sub DeleteMemoRemovesMasterItemsPostingsVoucherAndStock()
        CreditMemo().Close()
        Dim f As New PurchaseRice
        f.Show()
        ' Typing a memo number loads that memo and fills the seller.
        f.cNo.Text = "1"
        Assert.Equal("Ram Traders", f.cBuy.Text)
        f.cDELETE.PerformClick()
        f.Close()
        Assert.Equal(" Successfully Delete Receipt.", Messages.Last)
        ' Every table the memo wrote to ends empty, including the seller's ledger and both
        ' commodity ledgers.
        For Each tb As String In {"PurchaseRiceMaster", "PurchaseRiceItem", "Voucher", "L2", "L3", "L4"}
            Assert.Equal(0L, Scalar("select count(*) from " & tb))
        Next
        ' The stock row stays, with its production brought back to 0.
        Assert.Equal(0.0, CDbl(Scalar("select Production from stockRICE_A")))
    End Sub

    <Fact>
    Public Sub DeleteThatFailsPartwayDeletesNothing()
        CreditMemo().Close()
        Dim f As New PurchaseRice
        f.Show()
        f.cNo.Text = "1"
        ' The voucher number box cleared: the deletes by voucher fail, after the master's.
        f.vno.Text = ""
        f.cDELETE.PerformClick()
        f.Close()
        Assert.Equal("Duplicate Challanor Empty Data or Improper Data Enter. Check Properly.", Messages.Last)
        ' Master and both items still being there shows that the master's delete, which came
        ' first, was undone.
        Assert.Equal("1|2", Scalar("select (select count(*) from PurchaseRiceMaster)||'|'||(select count(*) from PurchaseRiceItem)"))
    End Sub

    <Fact>
    Public Sub BrowsingLoadsTheNextMemo()
        CreditMemo().Close()
        Dim f = CreditMemo()
        f.new_inv.PerformClick()
        ' With the number box empty, the first upMemo loads memo 1, and each later click moves to
        ' the next number.
        f.cNo.Text = ""
        f.upMemo.PerformClick()
        Assert.Equal("1", f.cNo.Text)
        f.upMemo.PerformClick()
        Assert.Equal("2", f.cNo.Text)
        Assert.Equal("20000", f.totB.Text)
        ' The grid count less one leaves out the trailing row, so the two items of memo 2 are
        ' listed.
        Assert.Equal(2, f.dg1.RowCount - 1)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportsSelectByPeriodSellerAndCommodity()
        CreditMemo().Close()
        Dim f As New PurchaseRice
        f.Show()
        f.dp1.Value = New Date(2026, 1, 1)
        f.dp2.Value = New Date(2026, 1, 31)
        f.totPeri.PerformClick()
        ' co counts the listed item rows: two for the one memo in January.
        Assert.Equal("2", f.co.Text)
        f.comm1.Text = "RICE_B"
        f.totType.PerformClick()
        Assert.Equal("1", f.co.Text)
        ' Filtering by commodity leaves RICE_B's single line and its 5000.
        Assert.Equal("5000", f.totB.Text)
        f.cBuy.Text = "Ram Traders"
        f.totSeller.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.dp1.Value = New Date(2026, 1, 6)
        ' The seller report also keeps to the period, so starting it on 6 January drops the memo
        ' dated the 5th.
        f.totSeller.PerformClick()
        Assert.Equal("0", f.co.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ExportWritesTheGridToReportXls()
        CreditMemo().Close()
        Dim f As New PurchaseRice
        f.Show()
        f.Button2.PerformClick()
        ' The old file is removed so the lines read below can only come from this export.
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        f.Close()
        Dim lines = IO.File.ReadAllLines("report.xls")
        ' The three lines are one line plus the two items, and the RICE_B item comes last.
        Assert.Equal(3, lines.Length)
        Assert.Contains("RICE_B", lines(2))
    End Sub

    <Fact>
    Public Sub ChequeAfterCreditOpensTheBankPanel()
        Dim f As New PurchaseRice
        f.Show()
        f.rd33.PerformClick()
        ' Switching from credit to cheque enables the bank panel.
        f.rd22.PerformClick()
        Assert.True(f.PanelBnk.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReturnItemKeepsItsAmountAndNet()
        Dim f As New PurchaseRiceRetu
        f.Show()
        f.cdat.Value = New Date(2026, 1, 7)
        f.rd33.PerformClick()
        f.cBuy.Text = "Ram Traders"
        f.saveMaster.PerformClick()
        f.comm.Text = "RICE_A"
        f.bag.Text = "10"
        f.ckg.Text = "0"
        f.qt.Text = "5"
        f.rat.Text = "3000"
        f.amt.Text = "15000"
        f.CGSTrat.Text = "5"
        f.CGSTamt.Text = "750"
        ' The net is typed as the amount plus CGST: 15000 + 750 (5% of 15000) = 15750.
        f.net.Text = "15750"
        f.TyNa.Text = "Gold"
        f.bsave_1.PerformClick()
        f.Close()
        Assert.Equal(" Successfully Saved Data.", Messages.Last)
        Assert.Equal(15000.0, CDbl(Scalar("select Amount from PurchaseRiceItemRetu")))
        ' Amount and NetAmt are stored separately, so the item keeps both 15000 and 15750.
        Assert.Equal(15750.0, CDbl(Scalar("select NetAmt from PurchaseRiceItemRetu")))
    End Sub

    <Fact>
    Public Sub SumOfSelectedCellsShowsTheTotal()
        Dim f = CreditMemo()
        f.dg1.ClearSelection()
        ' Column 6 holds the item amounts, so the two selected cells sum to 15000 + 5000.
        f.dg1.Rows(0).Cells(6).Selected = True
        f.dg1.Rows(1).Cells(6).Selected = True
        f.dgSum.PerformClick()
        Dim d = Application.OpenForms.OfType(Of Sum_Display).Last
        ' The sum opens a Sum_Display window that shows the cell count and the total.
        Assert.Contains("Total:(2) = 20000", d.t1.Text)
        d.Close()
        f.Close()
    End Sub
End Class
