''' <summary>The bag purchase memo (PurchaseBag), opened as BagHandle's Button3 opens it.</summary>
Public Class BagPurchaseTests
    Public Sub New()
        FreshDatabase("BagPurchase")
        ' The ledgers get fixed IDs 2 to 5, so later checks read L2 to L5 directly. The bank
        ' ledger opens at 50000.
        AddTraderLedger(2, "Jute House", "Sundry Creditors")
        AddTraderLedger(3, "BAG_50KG", "Purchase Accounts")
        AddTraderLedger(4, "BAG_25KG", "Purchase Accounts")
        AddTraderLedger(5, "SBI-C/A, 1001", "Bank Accounts", 50000)
        ' The CommoBag rates, 30 and 18, are the rates the memo fills in.
        Execute("insert into CommoBag values('BAG_50KG',30,0,'01-04-2025',0)")
        Execute("insert into CommoBag values('BAG_25KG',18,0,'01-04-2025',0)")
        Execute("insert into BankMaster values(7,'SBI-C/A, 1001','C/A','SBI','Main','1001')")
        ' Both bags need their stock registers, where the memo records production.
        AddStock("BAG_50KG")
        AddStock("BAG_25KG")
    End Sub

    Private Function Memo(ByVal day As Integer) As PurchaseBag
        Dim f As New PurchaseBag
        f.Show()
        f.cdat.Value = New Date(2026, 2, day)
        f.rd33.PerformClick()
        f.cBuy.Text = "Jute House"
        f.invDetail.Text = "JH/17"
        f.tno.Text = "WB-09"
        ' The master is saved before any item is added.
        f.saveMaster.PerformClick()
        Item(f, "BAG_50KG", "100", "3000")
        Item(f, "BAG_25KG", "50", "900")
        Return f
    End Function

    ''' <summary>Picks the bag, types the quantity, and leaves the rate (rate from CommoBag).</summary>
    Private Sub Item(ByVal f As PurchaseBag, ByVal c As String, ByVal bags As String, ByVal amount As String)
        f.comm.Text = c
        f.qt.Text = bags
        ' Leaving rat works out amt as bags × rate: 100 × 30 = 3000 and 50 × 18 = 900.
        LeaveBox(f.rat)
        Assert.Equal(amount & ".00", f.amt.Text)
        ' With no GST or less, net equals the amount.
        f.net.Text = f.amt.Text
        f.TyNa.Text = "Plain"
        f.bsave_1.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedMemoHoldsItsItemsPostingsAndBagStock()
        Dim f = Memo(3)
        f.fAmt.Text = "3900"
        f.finalS.PerformClick()
        f.Close()
        ' One message for each item saved, then one when finalS saves the ledger postings.
        Assert.Equal({" Successfully Saved Data.", " Successfully Saved Data.", " Successfully Ledger Saved."}, Messages.ToArray)
        Assert.Equal("BAG_50KG,BAG_25KG", Scalar("select group_concat(Commodity) from PurchaseBagItem where Challan=1"))
        Assert.Equal(3000.0, CDbl(Scalar("select Debit from L3")))
        ' The seller's posting has Lname built from the bill number and vehicle, and a Remark
        ' naming receipt 1.
        Assert.Equal("(Bill.No.-JH/17),Veh-WB-09|Bag Purchase: Receipt.No-1", Scalar("select Lname||'|'||Remark from L2"))
        ' The seller is credited the memo total, 3000 + 900 = 3900, while each bag ledger is
        ' debited its own amount.
        Assert.Equal(3900.0, CDbl(Scalar("select Credit from L2")))
        ' Each bag's production is entered on the memo date.
        Assert.Equal(100.0, CDbl(Scalar("select Production from stockBAG_50KG where SDate='03-02-2026'")))
        Assert.Equal(50.0, CDbl(Scalar("select Production from stockBAG_25KG")))
    End Sub

    <Fact>
    Public Sub AmountsFollowRateBagsGstLessAndCharges()
        Dim f As New PurchaseBag
        f.Show()
        f.rd33.PerformClick()
        f.comm.Text = "BAG_50KG"
        ' Picking the bag fills its rate from CommoBag.
        Assert.Equal("30", f.rat.Text)
        f.qt.Text = "40"
        LeaveBox(f.rat)
        Assert.Equal("1200.00", f.amt.Text)
        f.CGSTrat.Text = "5"
        LeaveBox(f.CGSTrat)
        ' CGST 5% of 1200 is 60.
        Assert.Equal("60", f.CGSTamt.Text)
        f.lessRat.Text = "2"
        LeaveBox(f.lessRat)
        LeaveBox(f.less)
        ' The less is 2% of 1200, which is 24, so net is 1200 + 60 − 24 = 1236.
        Assert.Equal("1236.00", f.net.Text)
        f.totB.Text = "1236"
        f.OtherAmt1.Text = "14"
        f.OtherAmt3.Text = "-50"
        LeaveBox(f.OtherAmt3)
        ' The final amount is totB plus the charges: 1236 + 14 − 50 = 1200.
        Assert.Equal("1200.00", f.fAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub BrowsedMemoShowsItsFinalAndUpdateChangesItsHead()
        Dim f = Memo(3)
        f.OtherAmt1.Text = "150"
        f.OtherAmt2.Text = "50"
        ' Charges of 150 and 50 on the 3900 of items make the final 4100.
        LeaveBox(f.OtherAmt2)
        f.finalS.PerformClick()
        f.Close()
        f = New PurchaseBag
        f.Show()
        ' Typing a memo number loads it: totB 3900 and final 4100.
        f.cNo.Text = "1"
        Assert.Equal("3900", f.totB.Text)
        Assert.Equal("4100.00", f.fAmt.Text)
        f.finalS.PerformClick()
        ' Saving the loaded memo again leaves the seller's credit at 4100.
        Assert.Equal(4100.0, CDbl(Scalar("select Credit from L" & LedgerId("Jute House"))))
        f.tno.Text = "WB-10"
        f.cdat.Value = New Date(2026, 2, 4)
        ' updat rewrites the head's date and vehicle.
        f.updat.PerformClick()
        f.Close()
        Assert.Equal("04-02-2026|WB-10", Scalar("select Challan_Date||'|'||Vehicle from PurchaseBagMaster"))
    End Sub

    <Fact>
    Public Sub DeleteItemThenMemoTakeEverythingBack()
        Dim f = Memo(3)
        ' Row 1 is the BAG_25KG item. Deleting it takes its 50 bags back out of stock and leaves
        ' one item.
        DoubleClickRow(f.dg1, 1)
        f.delete_item.PerformClick()
        Assert.Equal(0.0, CDbl(Scalar("select Production from stockBAG_25KG")))
        Assert.Equal(1L, Scalar("select count(*) from PurchaseBagItem"))
        ' cDELETE removes the master, the items, the voucher and both bag ledgers' postings, and
        ' BAG_50KG's production falls back to 0.
        f.cDELETE.PerformClick()
        f.Close()
        For Each tb As String In {"PurchaseBagMaster", "PurchaseBagItem", "Voucher", "L3", "L4"}
            Assert.Equal(0L, Scalar("select count(*) from " & tb))
        Next
        Assert.Equal(0.0, CDbl(Scalar("select Production from stockBAG_50KG")))
    End Sub

    <Fact>
    Public Sub BankAccountShowsItsBalance()
        Dim f As PurchaseBag
        ' An 8000 credit to the bank ledger brings its balance from the 50000 opening to 42000.
        Execute("insert into L5 values(9,'01-02-2026','Dr','X','Receipt',0,8000,'')")
        f = New PurchaseBag
        f.Show()
        f.cdat.Value = New Date(2026, 2, 5)
        f.fAmt.Text = "500"
        ' Choosing the bank and then the account number finds the bank ledger by name.
        f.toBan.SelectedIndex = f.toBan.Items.IndexOf("SBI")
        f.toAcno.SelectedIndex = f.toAcno.Items.IndexOf("1001")
        Assert.Equal("SBI-C/A, 1001", f.lna.Text)
        Assert.Equal("42000", f.toBal.Text)
        ' bal is the 42000 balance plus the 500 typed in fAmt.
        Assert.Equal("42500", f.bal.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReportsSelectByPeriodSellerAndBag()
        Memo(3).Close()
        Memo(20).Close()
        Dim f As New PurchaseBag
        f.Show()
        ' Button2 lists every item: 2 memos × 2 items gives 4.
        f.Button2.PerformClick()
        Assert.Equal("4", f.co.Text)
        f.dp1.Value = New Date(2026, 2, 1)
        f.dp2.Value = New Date(2026, 2, 10)
        ' The period 1 to 10 February keeps only the memo of the 3rd and its 2 items.
        f.totPeri.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.comm1.Text = "BAG_25KG"
        ' Narrowing to BAG_25KG leaves 1 row.
        f.totType.PerformClick()
        Assert.Equal("1", f.co.Text)
        f.dp2.Value = New Date(2026, 2, 28)
        f.cBuy.Text = "Jute House"
        f.totSeller.PerformClick()
        Assert.Equal("4", f.co.Text)
        ' Over all of February the seller's 4 items total 2 × 3900 = 7800.
        Assert.Equal("7800", f.totB.Text)
        f.Close()
    End Sub
End Class
