''' <summary>Sauda contracts (Purchase Sauda, Sale) and their dashboards.</summary>
Public Class SaudaTests
    ''' <summary>
    ''' The party ids are fixed so the tests' SQL can name them, and WHEAT is the commodity that
    ''' every sauda here trades.
    ''' </summary>
    Public Sub New()
        FreshDatabase("SaudaTests")
        AddLedger(2, "Ram Traders", "Sundry Creditors")
        AddLedger(3, "Shyam Stores", "Sundry Debtors")
        AddLedger(4, "Mohan Mills", "Sundry Creditors")
        Execute("insert into Commo values('WHEAT',2400,0,'01-04-2025',0)")
    End Sub

    ''' <summary>
    ''' Dates in these tables are dd-MM-yyyy text, so today's date is built in that same form for
    ''' the inserted sauda rows and for the sale form's date box.
    ''' </summary>
    Private Function Today() As String
        Return Date.Today.ToString("dd-MM-yyyy")
    End Function

    <Fact>
    Public Sub PurchaseSaudaIsSavedUpdatedBrowsedAndListedWithDeliveries()
        Dim f As New SaudaPur
        f.Show()
        ' A new form in an empty database proposes sauda number 1.
        Assert.Equal("1", f.rNo.Text)
        ' Saving with nothing filled in is refused, and its message is the first one recorded,
        ' which is checked at the end of this test.
        f.saveMaster.PerformClick()
        f.rBuy.Text = "Ram Traders" : f.bro.Text = "Ram Traders" : f.broRat.Text = "0.5" : f.cdRate.Text = "2"
        f.saveMaster.PerformClick()
        f.comm.Text = "WHEAT" : f.sBag.Text = "100" : f.sqt.Text = "5000" : f.srat.Text = "24.5"
        ' The item's amount is quantity times rate: 5000 × 24.5 = 122500.
        f.bsave_1.PerformClick()
        Assert.Equal("1 WHEAT 100 5000 24.5 122500", String.Join(" ", Query("select SaudaNo,Commodity,Bag,Qty,Rate,Amount from SaudaPurItem").Rows(0).ItemArray))
        ' cnew starts sauda 2, for Mohan Mills, with 500 units at 25.
        f.cnew.PerformClick()
        f.rBuy.Text = "Mohan Mills" : f.saveMaster.PerformClick()
        f.comm.Text = "WHEAT" : f.sBag.Text = "10" : f.sqt.Text = "500" : f.srat.Text = "25" : f.bsave_1.PerformClick()
        ' cupdat saves the changed remark onto sauda 2's master row, which is read back below.
        f.rrem.Text = "by rail" : f.cupdat.PerformClick()
        ' downMemo moves back to sauda 1 and refills its master fields, including the brokerage
        ' rate and the status.
        f.downMemo.PerformClick()
        Assert.Equal("1", f.rNo.Text) : Assert.Equal("0.5", f.broRat.Text) : Assert.Equal("Valid", f.L1.Text)
        ' A double click on the list's second row opens that sauda.
        f.cdisp.PerformClick()
        ' The commodity box is cleared so that the double-click has to fill it again from sauda
        ' 2's item.
        f.comm.Text = ""
        DoubleClickRow(f.dg1, 1)
        Assert.Equal("2|Mohan Mills|by rail|WHEAT", f.rNo.Text & "|" & f.rBuy.Text & "|" & f.rrem.Text & "|" & f.comm.Text)
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("Check Selection"))
        Assert.Equal("by rail", Query("select Remark from SaudaPurMaster where SaudaNo=2").Rows(0)(0))
        ' Two deliveries against sauda 1, one paid in part.
        Execute("insert into WheatMaster(BILL_NO,BILL_Dat,Supplier,SaudaNo,Commodity,Bag,Qty,NetAmt) values(1,'02-04-2025','Ram Traders','1','WHEAT',40,2000,49000)")
        Execute("insert into WheatMaster(BILL_NO,BILL_Dat,Supplier,SaudaNo,Commodity,Bag,Qty,NetAmt) values(2,'05-04-2025','Ram Traders','1','WHEAT',20,1000,24500)")
        Execute("insert into WheatMasterPay values(1,'Ram Traders','03-04-2025',30000,'Cash',9,'')")
        f.Button2.PerformClick()
        ' Two saudas are listed. totQ of 2500 is sauda 1's due 2000 plus sauda 2's 500, which has
        ' had no delivery.
        Assert.Equal("2", f.co.Text)
        Assert.Equal("2500", f.totQ.Text)
        ' Qty1 and Qty2 are the two deliveries, and the due quantity is 5000 − 3000 = 2000.
        Assert.Equal("2000 1000 3000 2000", String.Join(" ", Query("select Qty1,Qty2,ReceiveQty,DueQuantity from SaudaPurTemp where SaudaNo=1").Rows(0).ItemArray))
        f.Close()
        ' The dashboard: all saudas with deliveries, brokerage and payments.
        Dim d As New DashPurSauda
        d.Show()
        d.Button1.PerformClick()
        Assert.Equal("2", d.co2.Text)
        Dim row = Query("select Bag1,Bag2,ReceiveBag,DueBag,BrokerageAmt,PurchaseAmt,AmtAfterCD,AmtPaid,AmtDue from SaudaPurTemp where SaudaNo=1").Rows(0)
        ' Bags are 40 + 20 = 60 of 100, leaving 40 due. Brokerage is 3000 received × 0.5 = 1500.
        ' Purchases are 49000 + 24500 = 73500, which becomes 72030 after the 2 % cash discount and
        ' 42030 after the 30000 paid.
        Assert.Equal("40 20 60 40 1500 73500 72030 30000 42030", String.Join(" ", row.ItemArray))
        d.Close()
        ' The purchase lists still run after the dashboard dropped the numbered columns.
        Dim g As New SaudaPur
        g.Show()
        g.Button2.PerformClick()
        Assert.Equal("2", g.co.Text)
        ' Button1 opens DashBoardSelect for the broker typed in bro, and it counts one sauda for
        ' Ram Traders.
        g.bro.Text = "Ram Traders" : g.Button1.PerformClick()
        Dim b = Application.OpenForms.OfType(Of DashBoardSelect)().Last()
        Assert.Equal("1", b.co1.Text)
        b.Close()
        ' cdele, with rNo set to 2, deletes sauda 2 together with its items.
        g.rNo.Text = "2" : g.cdele.PerformClick()
        g.Close()
        Assert.Equal(0, Count("select count(*) from SaudaPurItem where SaudaNo=2"))
        Assert.Equal(" Empty Field Data.", Messages(0))
    End Sub

    <Fact>
    Public Sub SaleSaudaIsSavedAndListedWithDespatchesAndReceipts()
        Dim f As New SaudaSale
        f.Show()
        ' The broker rate is 1 per unit and the cash discount is 1 %.
        f.rBuy.Text = "Shyam Stores" : f.bro.Text = "Shyam Stores" : f.broRat.Text = "1" : f.cdRate.Text = "1"
        f.rDatS.Text = Today()
        f.saveMaster.PerformClick()
        f.comm.Text = "WHEAT" : f.sBag.Text = "50" : f.sqt.Text = "2500" : f.srat.Text = "30"
        f.bsave_1.PerformClick()
        ' Sauda 1 has one despatch invoice, with 1000 units at 30 and a net of 30000.
        Execute("insert into SaleMasterATTA(Invoice,Invoice_Date,Buyer,SaudaNo,NetAmt) values(1,'02-04-2025','Shyam Stores','1',30000)")
        Execute("insert into SaleItemATTA(Invoice,Commodity,Bags,Qty,Rate) values(1,'WHEAT',20,1000,30)")
        ' The 10000 receipt is written both to SaleMasterATTARece and as a matching row in Shyam's
        ' book, L3.
        Execute("insert into SaleMasterATTARece values(1,'Shyam Stores','03-04-2025',10000,'Cash',7,'')")
        Execute("insert into L3 values(7,'03-04-2025','Dr','Cash','Receipt',0,10000,'')")
        f.cdisp.PerformClick()
        Assert.Equal("1", f.co.Text)
        ' 2500 × 30 = 75000, and 1000 despatched leaves 1500 due. Here the discount is taken on
        ' the sauda amount, 75000 × 0.99 = 74250, and the 10000 received leaves 64250.
        Assert.Equal("2500 75000 1000 1500 74250 10000 64250", String.Join(" ", Query("select SaudaQty,SaudaAmount,Qty1,DueQuantity,AmtAfterCD,AmtReceive,AmtDue from SaudaSaleTemp").Rows(0).ItemArray))
        f.Button6.PerformClick()
        Assert.Equal("1", f.co.Text)
        ' totType lists only the commodity typed in comm1, and the one WHEAT sauda stays listed.
        f.comm1.Text = "WHEAT" : f.totType.PerformClick()
        Assert.Equal("1", f.co.Text)
        f.Close()
        Dim d As New DashSaleSauda
        d.Show()
        d.Button1.PerformClick()
        Assert.Equal("1", d.co.Text)
        ' The dashboard works from the invoice instead. 20 bags despatched leave 30 of 50,
        ' brokerage is 1000 × 1, and 30000 × 0.99 = 29700, which leaves 19700 after the 10000
        ' received.
        Assert.Equal("20 30 1000 29700 10000 19700", String.Join(" ", Query("select DespatchBag,DueBag,BrokerageAmt,AmtAfterCD,AmtReceive,AmtDue from SaudaSalTemp").Rows(0).ItemArray))
        d.Close()
        Assert.Empty(Messages.Where(Function(m) m.StartsWith("Error")))
    End Sub

    <Fact>
    Public Sub PurchaseSaudaListsAndDashboardsKeepTheFractionOfTheReceivedQuantity()
        ' The sauda and its delivery are written by SQL, so only the listing code is exercised.
        ' The delivered 2000.4 units carry a fraction.
        Execute("insert into SaudaPurMaster values(1,'01-04-2025','" & Today() & "','30-04-2025','Ram Traders','Ram Traders',0,'Valid',1,'')")
        Execute("insert into SaudaPurItem values(1,'WHEAT','','',100,5000,24.5,122500)")
        Execute("insert into WheatMaster(BILL_NO,BILL_Dat,Supplier,SaudaNo,Commodity,Bag,Qty,NetAmt) values(1,'02-04-2025','Ram Traders','1','WHEAT',40,2000.4,49009.8)")
        Dim f As New SaudaPur
        f.Show()
        f.Button2.PerformClick()
        ' The received quantity must keep its .4 rather than being rounded to a whole number.
        Assert.Equal("2000.4", Query("select ReceiveQty from SaudaPurTemp where SaudaNo=1").Rows(0)(0).ToString)
        Dim d As New DashPurSauda
        d.Show()
        d.Button1.PerformClick()
        ' Both the dashboard and DashBoardSelect, checked below, must keep 2000.4 and 49009.8
        ' unrounded.
        Assert.Equal("2000.4 49009.8", String.Join(" ", Query("select BrokerageAmt,PurchaseAmt from SaudaPurTemp where SaudaNo=1").Rows(0).ItemArray))
        d.Close()
        f.bro.Text = "Ram Traders" : f.Button1.PerformClick()
        Dim b = Application.OpenForms.OfType(Of DashBoardSelect)().Last()
        Assert.Equal("2000.4 49009.8", String.Join(" ", Query("select BrokerageAmt,PurchaseAmt from SaudaPurTemp where SaudaNo=1").Rows(0).ItemArray))
        b.Close()
        f.Close()
        Assert.Empty(Messages.Where(Function(m) m.StartsWith("Error")))
    End Sub

    ''' <summary>Shyam's two valid sale saudas; sauda 1 has despatches in two invoice tables, one with a fractional quantity.</summary>
    Private Sub TwoSaleSaudas()
        ' Two sale saudas for Shyam Stores are set up: 2500 and 500 units, both at 30.
        Execute("insert into SaudaSaleMaster values(1,'01-04-2025','" & Today() & "','30-04-2025','Shyam Stores','Shyam Stores',1,'Valid',1,'')")
        Execute("insert into SaudaSaleMaster values(2,'01-04-2025','" & Today() & "','30-04-2025','Shyam Stores','Shyam Stores',1,'Valid',1,'')")
        Execute("insert into SaudaSaleItem values(1,'WHEAT','','',50,2500,30,75000)")
        Execute("insert into SaudaSaleItem values(2,'WHEAT','','',10,500,30,15000)")
        ' Sauda 1's despatches are split over two invoice tables: 20 bags and 1000.5 units in
        ' SaleMasterATTA, and 10 bags and 500 units in SaleMasterATTAGST.
        Execute("insert into SaleMasterATTA(Invoice,Invoice_Date,Buyer,SaudaNo,NetAmt) values(1,'02-04-2025','Shyam Stores',1,30015)")
        Execute("insert into SaleItemATTA(Invoice,Commodity,Bags,Qty,Rate) values(1,'WHEAT',20,1000.5,30)")
        Execute("insert into SaleMasterATTAGST(Invoice,Invoice_Date,Buyer,SaudaNo,NetAmt) values(1,'04-04-2025','Shyam Stores',1,15000)")
        Execute("insert into SaleItemATTAGST(Invoice,Commodity,Bags,Qty,Rate) values(1,'WHEAT',10,500,30)")
    End Sub

    <Fact>
    Public Sub ValidSaleListShowsEachSaudaOnceWithItsFractionalDespatch()
        TwoSaleSaudas()
        Dim f As New SaudaSale
        f.Show()
        f.Button2.PerformClick()
        ' The count is 2 even though sauda 1 has two invoices, so each sauda appears once.
        Assert.Equal("2", f.co.Text)
        Assert.Equal("1000.5", Query("select DespatchQty from SaudaSaleTemp where SaudaNo=1").Rows(0)(0).ToString)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaleDashboardsCountDespatchesOfEveryInvoiceTableWithTheirFraction()
        TwoSaleSaudas()
        Dim d As New DashSaleSauda
        d.Show()
        d.Button1.PerformClick()
        Assert.Equal("1000.5", Query("select BrokerageAmt from SaudaSalTemp where SaudaNo=1").Rows(0)(0).ToString)
        d.Close()
        Dim f As New SaudaSale
        f.Show()
        f.bro.Text = "Shyam Stores" : f.Button1.PerformClick()
        Dim b = Application.OpenForms.OfType(Of DashBoardSelect)().Last()
        Assert.Equal("2", b.co1.Text)
        ' DashBoardSelect adds up both invoice tables: 20 + 10 = 30 bags of 50 leaves 20 due, and
        ' brokerage is 1000.5 + 500 = 1500.5.
        Assert.Equal("20 10 30 20 1500.5", String.Join(" ", Query("select Bag1,Bag2,DespatchBag,DueBag,BrokerageAmt from SaudaSalTemp where SaudaNo=1").Rows(0).ItemArray))
        b.Close()
        f.Close()
        Assert.Empty(Messages.Where(Function(m) m.StartsWith("Error")))
    End Sub

    <Fact>
    Public Sub SellerListShowsEachOfTheSellersAgreementsOnce()
        Execute("insert into SaudaPurMaster values(1,'01-04-2025','02-04-2025','30-04-2025','Ram Traders','Ram Traders',0,'Valid',1,'')")
        Execute("insert into SaudaPurMaster values(2,'01-04-2025','03-04-2025','30-04-2025','Ram Traders','Ram Traders',0,'Valid',1,'')")
        Execute("insert into SaudaPurItem values(1,'WHEAT','','',100,5000,24.5,122500)")
        Execute("insert into SaudaPurItem values(2,'WHEAT','','',10,500,25,12500)")
        Dim f As New SaudaPur
        f.Show()
        f.Button2.PerformClick()
        ' Each agreement is counted once: 5000 + 500 = 5500 units and 122500 + 12500 = 135000.
        Assert.Equal("2 5500 135000", f.co.Text & " " & f.totQ.Text & " " & f.stotAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub SaleListSetsOffReceiptsOnlyAgainstTheirOwnSauda()
        TwoSaleSaudas()
        Execute("insert into SaleMasterATTARece values(1,'Shyam Stores','03-04-2025',10000,'Cash',7,'')")
        Execute("insert into L3 values(7,'03-04-2025','Dr','Cash','Receipt',0,10000,'')")
        Dim f As New SaudaSale
        f.Show()
        f.cdisp.PerformClick()
        ' Sauda 1 is 75000 × 0.99 = 74250, less its 10000, giving 64250. Sauda 2 is 15000 × 0.99 =
        ' 14850 and gets none of that receipt.
        Assert.Equal("1 10000 64250 2 0 14850", String.Join(" ", Query("select SaudaNo,AmtReceive,AmtDue from SaudaSaleTemp order by SaudaNo").Rows.Cast(Of DataRow)().SelectMany(Function(row) row.ItemArray)))
        f.Close()
    End Sub

    <Fact>
    Public Sub SaudaListsKeepAnAgreementAmountOfMoreThanSevenDigits()
        Execute("insert into SaudaPurMaster values(1,'01-04-2025','02-04-2025','30-04-2025','Ram Traders','Ram Traders',0,'Valid',1,'')")
        ' 12345678.5 has eight digits before the point, and both sauda lists must show it whole.
        Execute("insert into SaudaPurItem values(1,'WHEAT','','',1000,5000,2469.1357,12345678.5)")
        Execute("insert into SaudaSaleMaster values(1,'01-04-2025','02-04-2025','30-04-2025','Shyam Stores','Shyam Stores',1,'Valid',1,'')")
        Execute("insert into SaudaSaleItem values(1,'WHEAT','','',1000,5000,2469.1357,12345678.5)")
        Dim f As New SaudaPur
        f.Show()
        f.Button2.PerformClick()
        Assert.Equal("12345678.5", f.stotAmt.Text)
        ' Filtering by commodity must keep the same full amount.
        f.comm1.Text = "WHEAT" : f.totType.PerformClick()
        Assert.Equal("12345678.5", f.stotAmt.Text)
        f.Close()
        Dim g As New SaudaSale
        g.Show()
        g.Button2.PerformClick()
        Assert.Equal("12345678.5", Query("select SaudaAmount from SaudaSaleTemp").Rows(0)(0).ToString)
        g.Close()
    End Sub
End Class
