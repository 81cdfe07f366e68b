''' <summary>Stock register, bag stock and milling: the stock figures rest on the opening, receipts, issues and closing.</summary>
Public Class StockBagMillTests
    ''' <summary>
    ''' Every date in these tests is counted from this fixed first day, so the openings, the
    ''' inserted rows and the date pickers all fall on the same calendar.
    ''' </summary>
    Private ReadOnly d0 As New Date(2025, 4, 1)

    Public Sub New()
        ' xUnit builds a new instance for each Fact, so each test starts on its own fresh database
        ' and sees no rows left by another test.
        FreshDatabase("StockBagMill")
    End Sub

    ''' <summary>An opening through SetOpening (or SetOpeningBag) as the menu does.</summary>
    Private Sub Opening(ByVal f As SetOpening, ByVal name As String, ByVal rate As String, ByVal qty As String, ByVal bags As String)
        ' Show raises the form's Load first, so the values typed next are the ones csave reads
        ' rather than any defaults that Load sets.
        f.Show()
        ' The opening is dated on d0, so every movement inserted at Day(1) or later comes after it
        ' and is carried forward from it.
        f.cnam.Text = name : f.rat.Text = rate : f.qty11.Text = qty : f.bag.Text = bags : f.sdat.Value = d0
        f.csave.PerformClick()
        f.Close()
    End Sub

    ''' <summary>The sale and return tables that the rebuild reads (their parts define them in full).</summary>
    Private Sub SaleTables()
        ' Replace("Master", "Item") gives each master its item table, e.g. SaleMasterATTA pairs
        ' with SaleItemATTA.
        For Each tb As String In {"SaleMasterATTA", "SaleMasterOthers", "SaleMasterATTAGST", "SaleMasterATTAGSTBoS", "SaleMasterATTAComp"}
            ' "if not exists" lets this run even when the table is already there, so calling the
            ' helper twice in one test is harmless.
            Execute("create table if not exists " & tb & "(Invoice number, Invoice_Date Text)")
            Execute("create table if not exists " & tb.Replace("Master", "Item") & "(Invoice number, Commodity Text, Bags number, Qty number, KgBag Text)")
        Next
    End Sub

    Private Function Day(ByVal n As Integer) As String
        ' Dates are written as dd-MM-yyyy text, the form the tables hold; e.g. Day(2) gives
        ' "03-04-2025".
        Return d0.AddDays(n).ToString("dd-MM-yyyy")
    End Function

    <Fact>
    Public Sub CreateStockDataAndShowStockCarryOpeningReceiptsIssuesToClosing()
        Opening(New SetOpening, "WHEAT", "25", "1000", "10")
        SaleTables()
        ' A purchase of 400 on Day(1) is the only receipt in this test.
        Execute("insert into WheatMaster(BILL_NO,BILL_Dat,Qty,Amount) values(1,'" & Day(1) & "',400,10000)")
        ' The milling batch on Day(2) uses 300 of the wheat, which counts as an issue.
        Execute("insert into MillingMaster(BatchNo,SDate,WheatQty,WheatBag) values(1,'" & Day(2) & "',300,6)")
        Execute("insert into SaleMasterATTA(Invoice,Invoice_Date) values(1,'" & Day(2) & "')")
        ' A sale of 100 wheat on Day(2) adds to the issues, so that day issues 300 + 100 = 400.
        Execute("insert into SaleItemATTA(Invoice,Commodity,Bags,Qty,KgBag) values(1,'WHEAT',2,100,'')")
        Dim f As New stock
        f.Show()
        f.newLocaStock.PerformClick()
        Assert.Contains("Successfully Stock Register Created.", Messages)
        ' The live register keeps its five columns and its opening row.
        Assert.Equal(5, Query("select * from stockWHEAT").Columns.Count)
        ' On Day(2) the opening is 1000 + 400 = 1400 carried from Day(1), nothing is bought, 400
        ' is issued, and 1400 - 400 = 1000 closes.
        Dim q = Query("select OpeQty,PurQty,IssQty,CloQty from StockNewWHEATTemp where SDate='" & Day(2) & "'")
        Assert.Equal({1400.0, 0.0, 400.0, 1000.0}, q.Rows(0).ItemArray.Select(Function(x) CDbl(x)).ToArray())
        ' The four-day period d0 to d0+3 covers every movement above.
        f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(3)
        f.Button4.PerformClick()
        Dim rep = ReportRows()
        f.Close()
        ' Opening 1000, received 400, total 1400, issued 400, closing 1000 (in thousands).
        Dim w = rep.Select("Commodity='WHEAT'")(0)
        ' The report shows thousands, so 1000 reads as 1.0 and 400 as 0.4.
        Assert.Equal({1.0, 0.4, 1.4, 0.4, 1.0}, {"Opening", "Received", "Total", "Sale", "Closing"}.Select(Function(c) CDbl(w(c))).ToArray())
    End Sub

    <Fact>
    Public Sub DatewiseStockListsEachDay()
        Opening(New SetOpening, "ATTA", "30", "500", "5")
        SaleTables()
        ' Milled atta is the only movement: 250 produced on Day(1).
        Execute("insert into MillingMaster(BatchNo,SDate,ATTAQty,ATTABag) values(1,'" & Day(1) & "',250,5)")
        Dim f As New stock
        f.Show()
        f.newLocaStock.PerformClick()
        f.cnam.Text = "ATTA"
        ' d0 to d0+2 takes in three days, one report row for each, with both ends counted.
        f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(2)
        f.comStoDate.PerformClick()
        Dim rep = ReportRows()
        f.Close()
        Assert.Equal(3, rep.Rows.Count)
        ' On Day(1) the milling output counts as a receipt: 500 opening + 250 = 750 closing.
        Assert.Equal({500.0, 250.0, 750.0}, {"OpeKg", "PurKg", "CloKg"}.Select(Function(c) CDbl(rep.Select("ToDate='" & Day(1) & "'")(0)(c))).ToArray())
    End Sub

    <Fact>
    Public Sub BagReceiveAndLossGoToBagStockAndDeleteTakesThemBack()
        Opening(New SetOpeningBag, "JUTE_BAG", "20", "100", "100")
        Dim f As New BagHandle
        f.Show()
        f.rdat.Value = d0.AddDays(1)
        ' Trd2 saves the bags as a receipt, which lands in the register's Production column.
        f.cnam.Text = "JUTE_BAG" : f.bag.Text = "40" : f.Trd2.Checked = True
        f.saveMaster.PerformClick()
        ' new_inv clears the form for the next entry, so the date is set again below.
        f.new_inv.PerformClick()
        f.rdat.Value = d0.AddDays(1)
        ' Trd3 saves a loss of 15, which lands in the Delivered column.
        f.cnam.Text = "JUTE_BAG" : f.bag.Text = "15" : f.Trd3.Checked = True
        f.saveMaster.PerformClick()
        Assert.Equal(2, Count("select count(*) from Bag"))
        ' The sums are opening 100, receipt 40 and loss 15, one register row each.
        Assert.Equal({100.0, 40.0, 15.0}, Query("select sum(Opening),sum(Production),sum(Delivered) from stockJUTE_BAG").Rows(0).ItemArray.Select(Function(x) CDbl(x)).ToArray())
        ' Each saved bag entry also posts one voucher.
        Assert.Equal(2, Count("select count(*) from Voucher"))
        ' Delete the loss (the form still shows it).
        f.dele.PerformClick()
        f.Close()
        Assert.Equal(1, Count("select count(*) from Bag"))
        ' Deleting the loss takes its 15 back out of the register's Delivered column.
        Assert.Equal(0.0, CDbl(Query("select sum(Delivered) from stockJUTE_BAG").Rows(0)(0)))
        ' Bag stock: opening 100 + received 40 - sold 5 = 135 (Create Stock Data, then BAG Stock).
        SaleTables()
        ' A raw sale row of 5 bags on Day(2) is added straight to Bag so that Create Stock Data
        ' has a sale to count.
        Execute("insert into Bag values(9,'" & Day(2) & "','Sale',5,0,'','','JUTE_BAG','','','',0,0,'')")
        Dim s As New stockBag
        s.Show()
        s.newLocaStock.PerformClick()
        ' The closing counts only what is left in Bag: 100 + 40 - 5 = 135, with the deleted loss
        ' of 15 no longer counted.
        Assert.Equal(135.0, CDbl(Query("select CloBag from StockNewJUTE_BAGTemp where SDate='" & Day(2) & "'").Rows(0)(0)))
        s.dp1.Value = d0 : s.dp2.Value = d0.AddDays(2)
        s.Button2.PerformClick()
        Dim rep = ReportRows()
        s.Close()
        ' The report's Closing2 column holds the same 135 as text.
        Assert.Equal("135", rep.Rows(0)("Closing2").ToString)
    End Sub

    <Fact>
    Public Sub BagSaleThroughALedgerNotCreatedWritesNothing()
        ' The buyer ledger exists but the pay-through ledger typed below does not, so the save
        ' must be refused.
        AddLedger(7, "Ram", "Sundry Debtors")
        Dim f As New BagHandle
        f.Show()
        f.rdat.Value = d0.AddDays(1)
        f.cnam.Text = "JUTE_BAG" : f.bag.Text = "5" : f.Trd1.Checked = True
        f.rBuy.Text = "Ram" : f.lna.Text = "Cash Box" : f.drat.Text = "20" : f.damt.Text = "100"
        f.saveMaster.PerformClick()
        f.Close()
        Assert.Contains("Invalid Pay-Through Ledger. Create New Ledger.", Messages)
        ' The refusal writes no bag row, no voucher and no line in the buyer's book.
        Assert.Equal(0, Count("select count(*) from Bag"))
        Assert.Equal(0, Count("select count(*) from Voucher"))
        Assert.Empty(Book(7))
    End Sub

    <Fact>
    Public Sub BagAmountWithAnEmptyBoxIsZeroAndBagsTimesRateOtherwise()
        Dim f As New BagHandle
        f.Show()
        f.bag.Text = "" : f.drat.Text = ""
        ' With both boxes empty, leaving the rate box sets the amount to 0.00.
        LeaveBox(f.drat)
        Dim leftEmpty = f.damt.Text
        f.bag.Text = "40"
        ' Bags alone are not enough: with the rate still empty, clicking the amount box also gives
        ' 0.00.
        Click(f.damt)
        Dim clickedEmpty = f.damt.Text
        f.drat.Text = "12.5"
        ' 40 bags at 12.5 gives 40 × 12.5 = 500.00.
        LeaveBox(f.drat)
        f.Close()
        Assert.Equal({"0.00", "0.00", "500.00"}, {leftEmpty, clickedEmpty, f.damt.Text})
    End Sub

    <Fact>
    Public Sub BagRowDatedInAnotherFormKeepsTheLaterMovementsInTheRegisters()
        Opening(New SetOpeningBag, "JUTE_BAG", "20", "100", "100")
        SaleTables()
        ' The receipt of 40 carries the date as 2-4-2025, without leading zeros, unlike the
        ' dd-MM-yyyy rows around it.
        Execute("insert into stockJUTE_BAG values('2-4-2025',0,40,0,0)")
        Execute("insert into stockJUTE_BAG values('" & Day(3) & "',0,0,5,0)")
        Execute("insert into Bag values(8,'2-4-2025','Receive',40,0,'','','JUTE_BAG','','','',0,0,'')")
        Execute("insert into Bag values(9,'" & Day(3) & "','Sale',5,0,'','','JUTE_BAG','','','',0,0,'')")
        Dim s As New stockBag
        s.Show()
        ' creat is hidden by the designer, and PerformClick raises Click only on a button that can
        ' be selected, so it is made visible first.
        s.creat.Visible = True
        s.creat.PerformClick()
        s.newLocaStock.PerformClick()
        s.Close()
        ' Day(3) closes at 100 + 40 - 5 = 135, so the receipt written without leading zeros is
        ' still read as falling before the sale.
        Assert.Equal(135.0, CDbl(Query("select Closing from stockJUTE_BAGTemp where SDate='" & Day(3) & "'").Rows(0)(0)))
        Assert.Equal(135.0, CDbl(Query("select CloBag from StockNewJUTE_BAGTemp where SDate='" & Day(3) & "'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub MillingBatchSavesUpdatesPrintsAndDeletes()
        Dim f As New MillingProcess
        f.Show()
        f.bNo.Text = "1" : f.tdat.Value = d0.AddDays(1)
        ' The outputs 700 + 200 + 60 + 40 add up to the 1000 of wheat put in.
        f.padQ.Text = "1000" : f.padB.Text = "20" : f.attaQ.Text = "700" : f.bhusQ.Text = "200" : f.bhusB.Text = "5"
        f.rejeQ.Text = "60" : f.rejeB.Text = "2" : f.broQ.Text = "40" : f.broB.Text = "1" : f.totAB.Text = "14"
        ' Every bag-size box but Bag50 is zeroed, so the 14 bags of 50 match totAB.
        For Each b In {f.Bag1Pkt, f.Bag1, f.Bag5, f.Bag10, f.Bag26}
            b.Text = "0"
        Next
        f.Bag50.Text = "14"
        f.lsave.PerformClick()
        f.attaQ.Text = "720"
        ' The update rewrites batch 1 in place with atta at 720, and leaves its wheat and bag
        ' figures as they were.
        f.lupdate.PerformClick()
        Assert.Equal({1000.0, 720.0, 14.0}, Query("select WheatQty,ATTAQty,ATTABag from MillingMaster where BatchNo=1").Rows(0).ItemArray.Select(Function(x) CDbl(x)).ToArray())
        f.ricN.Text = "ATTA"
        f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(2)
        f.Button4.PerformClick()
        Dim rep = ReportRows()
        Assert.Equal(1, rep.Rows.Count)
        ' The single report row carries the chosen period as its Remark.
        Assert.Equal("Period: From " & Day(0) & " to " & Day(2), rep.Rows(0)("Remark"))
        f.ldelete.PerformClick()
        f.Close()
        Assert.Equal(0, Count("select count(*) from MillingMaster"))
    End Sub

    <Fact>
    Public Sub StockWithoutOpeningIsRefused()
        SaleTables()
        Dim f As New stock
        f.Show()
        f.newLocaStock.PerformClick()
        f.Close()
        ' Without an opening for any item, Create Stock Data stops with this message.
        Assert.Contains("Opening Data Not Present.", Messages)
    End Sub
End Class
