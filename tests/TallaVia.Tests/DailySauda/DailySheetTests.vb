''' <summary>The daily sheets: cash (menu Daily Sheet > Cash) and bank (menu Bank).</summary>
Public Class DailySheetTests
    ''' <summary>
    ''' The ledger ids are fixed here so the tests can read postings as Book(2), Book(4) and L5
    ''' without looking them up. ATTA is both a sales ledger and a Commo row, and it gets its own
    ''' stockATTA table.
    ''' </summary>
    Public Sub New()
        FreshDatabase("DailySheetTests")
        AddLedger(2, "Ram Traders", "Sundry Creditors")
        AddLedger(3, "Shyam Stores", "Sundry Debtors")
        AddLedger(4, "ATTA", "Sales Account")
        AddLedger(5, "SBI Bank", "Bank Accounts")
        Execute("insert into Commo values('ATTA',1250,0,'01-04-2025',0)")
        Execute("create table stockATTA(SDate Text, Opening number, Production number, Delivered number, Closing number)")
    End Sub

    ''' <summary>Types one item as the memo's boxes compute it: 10 bags of 50 kg at 1250, 2 % less, 5 % GST.</summary>
    Private Sub TypeItem(ByVal comm As ComboBox, ByVal boxes As Control())
        comm.Text = "ATTA"
        ' The boxes come in a fixed order (bags, kg, rate, less %, GST %, net), so one helper can
        ' fill both sheet forms.
        Dim bag = boxes(0), ckg = boxes(1), rat = boxes(2), lessRat = boxes(3), CGSTrat = boxes(4), net = boxes(5)
        ' Each value is followed by leaving its box, because the memo recomputes when a box is
        ' left: 10 bags of 50 kg give qt = 500 / 100 = 5.
        bag.Text = "10" : ckg.Text = "50" : LeaveBox(ckg)
        rat.Text = "1250" : LeaveBox(rat)
        lessRat.Text = "2" : LeaveBox(lessRat)
        CGSTrat.Text = "5" : LeaveBox(CGSTrat)
        ' The less box is found by name on the combo's own form. Leaving it settles the net: 6250
        ' − 125 (2 %) + 312.5 (5 % GST) = 6437.5.
        LeaveBox(Field(CType(comm.FindForm(), Form), "less"))
    End Sub

    <Fact>
    Public Sub CashPaymentsAndReceiptsPostToCashAndListAndDelete()
        Dim f As New DailySheetCash
        f.Show()
        f.lna1.Text = "Ram Traders" : f.dAmt1.Text = "500" : f.save1.PerformClick()
        f.lna1.Text = "Ram Traders" : f.dAmt1.Text = "200" : f.save1.PerformClick()
        f.lna2.Text = "Shyam Stores" : f.dAmt2.Text = "900" : f.save2.PerformClick()
        ' An unknown party is refused with a message and posts nothing, so Cash's book shows only
        ' the three real entries.
        f.lna2.Text = "No Such Party" : f.dAmt2.Text = "5" : f.save2.PerformClick()
        ' Voucher numbers run across payments and receipts alike (1, 2, 3). Cash's book names the
        ' party, and each party's book names Cash.
        Assert.Equal({"1 Dr Ram Traders Payment 0 500", "2 Dr Ram Traders Payment 0 200", "3 Cr Shyam Stores Receipt 900 0"}, Book(LedgerId("Cash")))
        Assert.Equal({"1 Cr Cash Payment 500 0", "2 Cr Cash Payment 200 0"}, Book(2))
        Assert.Equal({"3 Dr Cash Receipt 0 900"}, Book(3))
        ' co1 and co2 count the payments and the receipts listed in the sheet.
        Assert.Equal("2", f.co1.Text)
        Assert.Equal("1", f.co2.Text)
        ' Clicking dg3's first row picks voucher 1, the 500 payment. Deleting it removes it from
        ' both Cash's book and Ram's book and leaves vouchers 2 and 3.
        ClickCell(f.dg3, 0, 0)
        f.delete1.PerformClick()
        f.Close()
        Assert.Equal({"2 Dr Ram Traders Payment 0 200", "3 Cr Shyam Stores Receipt 900 0"}, Book(LedgerId("Cash")))
        Assert.Equal({"2 Cr Cash Payment 200 0"}, Book(2))
        Assert.Equal(2, Count("select count(*) from Voucher"))
        Assert.Contains("No Such Party Invalid Ledger.", Messages)
    End Sub

    <Fact>
    Public Sub CashMemoSavesItemsFinalizesAndDeletes()
        Dim f As New DailySheetCash
        f.Show()
        f.new_inv.PerformClick()
        Assert.Equal("1", f.cNo.Text)
        f.cBuy.Text = "Shyam Stores" : f.tno.Text = "WB 11 2222"
        TypeItem(f.comm, {f.bag, f.ckg, f.rat, f.lessRat, f.CGSTrat, f.net})
        Assert.Equal("5", f.qt.Text)
        Assert.Equal("6250.00", f.amt.Text)
        ' Both less and GST are taken on the full 6250: 2 % gives 125 and 5 % gives 312.5, not 5 %
        ' of the 6125 left after less.
        Assert.Equal("125", f.less.Text)
        Assert.Equal("312.5", f.CGSTamt.Text)
        Assert.Equal("6437.50", f.net.Text)
        f.bsave_1.PerformClick()
        ' Items saved with bsave_1 are posted only when the memo is finalized. Cash then gets the
        ' 6437.5 in Debit, naming the buyer, and ATTA gets it in Credit, naming Cash.
        f.finalS.PerformClick()
        Assert.Equal({"1 Cr Shyam Stores Sale 6437.5 0"}, Book(LedgerId("Cash")))
        Assert.Equal({"1 Dr Cash Sale 0 6437.5"}, Book(4))
        ' The finalized memo's SaleMaster row carries the buyer, the vehicle, voucher 1, a total
        ' quantity of 5 and the net amount.
        Assert.Equal("1 Shyam Stores WB 11 2222 1 5 6437.5", String.Join(" ", Query("select Challan,Buyer,Vehicle,vNo,TotQty,NetAmount from SaleMaster").Rows(0).ItemArray))
        Assert.Equal("ATTA 10 6437.5", String.Join(" ", Query("select BagName,Bags,'' || (select NetAmt from SaleItem) from Bag").Rows(0).ItemArray))
        ' A second memo, then its item and the first memo are deleted.
        f.cnew.PerformClick()
        f.cBuy.Text = "Shyam Stores"
        TypeItem(f.comm, {f.bag, f.ckg, f.rat, f.lessRat, f.CGSTrat, f.net})
        f.bsave_1.PerformClick()
        ' delete_item removes the second memo's only item, so challan 2 is left with no items.
        f.delete_item.PerformClick()
        Assert.Equal(0, Count("select count(*) from SaleItem where Challan=2"))
        ' Choosing challan 1 in the list reloads that memo, including its voucher number 1.
        f.cNo.Text = "1" : f.cNo.Items.Add("1") : f.cNo.SelectedItem = "1"
        Assert.Equal("1", f.vno.Text)
        ' Deleting the memo removes its master row, its items and both of its postings.
        f.cDELETE.PerformClick()
        f.Close()
        Assert.Equal(0, Count("select count(*) from SaleMaster where Challan=1"))
        Assert.Equal(0, Count("select count(*) from SaleItem"))
        Assert.Empty(Book(LedgerId("Cash")))
        Assert.Empty(Book(4))
        Assert.Equal(1, Count("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub BankMemoAndPaymentsPostToTheBankLedger()
        Dim f As New DailySheetBank
        f.Show()
        ' Saving before a bank ledger is chosen gives the first message and posts nothing, so
        ' numbering below still starts at 1.
        f.save1.PerformClick()
        ' Both bank boxes name ledger 5, so the journal entries and the finalized sale all post to
        ' L5.
        f.Blna.Text = "SBI Bank" : f.lna3.Text = "SBI Bank"
        f.lna1.Text = "Ram Traders" : f.dAmt1.Text = "400" : f.save1.PerformClick()
        f.lna2.Text = "Shyam Stores" : f.dAmt2.Text = "250" : f.save2.PerformClick()
        f.new_inv.PerformClick()
        f.cBuy.Text = "Shyam Stores"
        TypeItem(f.comm, {f.bag, f.ckg, f.rat, f.lessRat, f.CGSTrat, f.net})
        f.bsave_1.PerformClick()
        f.finalS.PerformClick()
        f.Close()
        Assert.Equal("Bank Ledger Not Given.", Messages(0))
        ' (Read as text: the book's first rows hold whole numbers.)
        Assert.Equal({"1 Dr Ram Traders Payment Journal 0 400", "2 Cr Shyam Stores Receipt Journal 250 0", "3 Cr Shyam Stores Sale 6437.5 0"},
                     Query("select vNo||' '||DrCr||' '||Lname||' '||vType||' '||Debit||' '||Credit from L5 order by vNo").Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString))
        ' The sale continues the numbering at 3, and the ATTA ledger names the bank rather than
        ' Cash.
        Assert.Equal({"3 Dr SBI Bank Sale 0 6437.5"}, Book(4))
        Assert.Equal("SBI Bank", Query("select Ledger from SaleMaster").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub MemoAmountsKeepThePaise()
        ' 12.5 a quintal for 3.3 quintals is 41.25; 5 % GST on 1030 is 51.5.
        Dim f As New DailySheetCash
        f.Show()
        ' 3.3 bags of 100 kg each gives 3.3 as the quantity the rate is applied to.
        f.bag.Text = "3.3" : f.ckg.Text = "100" : LeaveBox(f.ckg)
        f.rat.Text = "12.5" : LeaveBox(f.rat)
        Assert.Equal("41.25", f.amt.Text)
        f.amt.Text = "1030" : f.CGSTrat.Text = "5" : LeaveBox(f.CGSTrat)
        Assert.Equal("51.5", f.CGSTamt.Text)
        ' Less is also taken on the typed amount: 2.5 % of 1030 = 25.75.
        f.lessRat.Text = "2.5" : LeaveBox(f.lessRat)
        Assert.Equal("25.75", f.less.Text)
        f.Close()
    End Sub
End Class
