''' <summary>StockReg: site registers Stock&lt;Site&gt;_&lt;Item&gt; from the site tables, their summaries, and the item balances.</summary>
Public Class StockBagMillStockRegTests
    ''' <summary>
    ''' d0 is six days before today, so the five-day window d0 to d0+4 ends two days before today.
    ''' </summary>
    Private ReadOnly d0 As Date = Date.Today.AddDays(-6)
    ''' <summary>
    ''' The form is a field, so xUnit's new instance for each Fact gives every test its own
    ''' StockReg.
    ''' </summary>
    Private ReadOnly f As New StockReg

    Public Sub New()
        FreshDatabase("StockBagMillStockReg")
        f.Show()
        ' The register builders sit in a group that the designer hides.
        f.pur_gb1.Visible = True
        ' dp is today, and the period runs five days, from Day(0) to Day(4).
        f.dp.Value = Date.Today : f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(4)
    End Sub

    Private Function Day(ByVal n As Integer) As String
        Return d0.AddDays(n).ToString("dd-MM-yyyy")
    End Function

    Private Function Nums(ByVal row As DataRow, ParamArray cols() As String) As Double()
        ' Nums reads the named columns of one row as Doubles, in the order given.
        Return cols.Select(Function(c) CDbl(row(c))).ToArray()
    End Function

    ''' <summary>GODOWN: wheat 1000 + bought 400 - 300 sent to MILL - 5 short; MILL: wheat 200 + 300 - 250 issued, atta 500.</summary>
    Private Sub Sites()
        Execute("insert into CommoLocation values('WHEAT','GODOWN',1000,'" & Day(0) & "')")
        Execute("insert into CommoLocation values('WHEAT','MILL',200,'" & Day(0) & "')")
        Execute("insert into CommoLocation values('ATTA','MILL',500,'" & Day(0) & "')")
        ' A purchase of 400 into GODOWN on Day(1).
        Execute("insert into PurchaseItemPost values('" & Day(1) & "','WHEAT','GODOWN',400)")
        Execute("insert into SiteToSiteMaster values(1,'" & Day(2) & "','GODOWN','MILL')")
        ' Transfer 1 moves 300 wheat from GODOWN to MILL on Day(2): an issue at one site and a
        ' receipt at the other.
        Execute("insert into SiteToSiteItem values(1,'WHEAT',300)")
        Execute("insert into Issue_Master values(1,'" & Day(3) & "','MILL')")
        ' Issue 1 takes 250 wheat out of MILL on Day(3).
        Execute("insert into Issue_Item values(1,'WHEAT',250)")
        Execute("insert into ShortageMaster values(1,'" & Day(3) & "','GODOWN')")
        ' Shortage 1 takes 5 wheat out of GODOWN on Day(3), which also counts as an issue.
        Execute("insert into ShortageItem values(1,'WHEAT',5)")
    End Sub

    <Fact>
    Public Sub AllSitesRegisterAndItemAndSiteSummaries()
        Sites()
        f.StockAll.PerformClick()
        Assert.Contains("Successfully Stock Register Created.", Messages)
        f.Button2.PerformClick()
        Dim rep = ReportRows()
        Assert.Equal(3, rep.Rows.Count)
        Dim cols = {"OpeKg", "PurKg", "IssKg", "CloKg"}
        ' GODOWN wheat: 1000 opening, 400 bought, 300 transferred + 5 short = 305 issued, 1000 +
        ' 400 - 305 = 1095 closing.
        Assert.Equal({1000.0, 400, 305, 1095}, Nums(rep.Select("Commodity='WHEAT' and Location='GODOWN'")(0), cols))
        ' MILL wheat: the 300 transferred in counts as a receipt, so 200 + 300 - 250 = 250.
        Assert.Equal({200.0, 300, 250, 250}, Nums(rep.Select("Commodity='WHEAT' and Location='MILL'")(0), cols))
        ' Atta has no movement, so it closes at its opening of 500.
        Assert.Equal({500.0, 0, 0, 500}, Nums(rep.Select("Location='MILL' and Commodity='ATTA'")(0), cols))
        ' Site based: the same rows (RepotPRINT has no weekALLSite branch: the table is what it gets).
        f.Button3.PerformClick()
        ReportRows()
        Assert.Equal("weekALLSite", Type)
        ' FromDate holds both ends of the period as one text, and there is one row for each of the
        ' three site-and-item pairs.
        Assert.Equal(3, Count("select count(*) from RateAmtTempNew where FromDate='" & Day(0) & " To " & Day(4) & "'"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemSiteAndOnePairRegistersThenDatewise()
        Sites()
        f.cnam.Text = "WHEAT"
        f.StockItemBased.PerformClick()
        ' Item-based builds one register for each site that holds the item, named site_item.
        Assert.Equal({"GODOWN_WHEAT", "MILL_WHEAT"}, Query("select Item_Name from stock order by 1").Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString))
        f.God.Text = "MILL"
        f.StockSiteBased.PerformClick()
        ' Site-based builds one register for each item held at the chosen site.
        Assert.Equal({"MILL_ATTA", "MILL_WHEAT"}, Query("select Item_Name from stock order by 1").Rows.Cast(Of DataRow).Select(Function(x) x(0).ToString))
        f.God.Text = "GODOWN"
        f.StockDateWise.PerformClick()
        ' Date-wise builds the single register for the chosen site and item.
        Assert.Equal(1, Count("select count(*) from stock"))
        f.comStoDate.PerformClick()
        ReportRows()
        Dim q = Query("select Commodity,ToDate,CloKg from RateAmtTempNew order by cdate(ToDate)")
        ' GODOWN wheat closes at 1000 on Day(0), 1400 after buying 400, 1100 after sending 300,
        ' 1095 after the shortage of 5, and stays at 1095 on Day(4).
        Assert.Equal({1000.0, 1400, 1100, 1095, 1095}, q.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x("CloKg"))).ToArray())
        ' The Commodity column names the item together with its site.
        Assert.Equal("WHEAT in GODOWN", q.Rows(0)("Commodity"))
        f.Close()
    End Sub

    <Fact>
    Public Sub PurchaseDatedInAnotherFormKeepsTheLaterMovementsInTheRegister()
        Execute("insert into CommoLocation values('WHEAT','GODOWN',1000,'" & Day(0) & "')")
        ' The purchase date is written as yyyy-MM-dd rather than dd-MM-yyyy.
        Execute("insert into PurchaseItemPost values('" & d0.AddDays(1).ToString("yyyy-MM-dd") & "','WHEAT','GODOWN',400)")
        Execute("insert into ShortageMaster values(1,'" & Day(3) & "','GODOWN')")
        Execute("insert into ShortageItem values(1,'WHEAT',5)")
        f.StockAll.PerformClick()
        ' Day(3) closes at 1000 + 400 - 5 = 1395, so the purchase in the other date format is
        ' still counted before the shortage.
        Assert.Equal(1395.0, CDbl(Query("select CloQty from StockGODOWN_WHEATTemp where SDate='" & Day(3) & "'").Rows(0)(0)))
        f.Close()
    End Sub

    <Fact>
    Public Sub RegisterWithoutSiteOpeningIsRefused()
        f.cnam.Text = "WHEAT"
        f.StockItemBased.PerformClick()
        f.Close()
        ' Messages holds exactly this one message, so nothing else was reported before the
        ' refusal.
        Assert.Equal({"Opening Data Not Present."}, Messages)
    End Sub

    ''' <summary>Wheat: opening 1000, bought 400, milled 300; atta: opening 500, milled 250, sold 100.</summary>
    Private Sub Items()
        Execute("insert into Commo values('WHEAT',25,1000,'" & Day(0) & "',10)")
        Execute("insert into Commo values('ATTA',30,500,'" & Day(0) & "',5)")
        Execute("insert into WheatMaster(BILL_NO,BILL_Dat,Qty) values(1,'" & Day(1) & "',400)")
        ' Batch 1 on Day(2) takes in 300 wheat and gives 250 atta and 40 BHU.
        Execute("insert into MillingMaster(BatchNo,SDate,WheatQty,ATTAQty,BHUQty) values(1,'" & Day(2) & "',300,250,40)")
    End Sub

    <Fact>
    Public Sub SummaryBalanceRunsDayByDay()
        Items()
        ' SaleItemATTA belongs to the sales parts.
        Execute("create table if not exists SaleItemATTA(Invoice number, Commodity Text, Bags number, Qty number)")
        Execute("insert into SaleMasterATTA(Invoice,Invoice_Date) values(1,'" & Day(3) & "')")
        Execute("insert into SaleItemATTA(Invoice,Commodity,Bags,Qty) values(1,'ATTA',2,100)")
        f.cnam.Text = "WHEAT"
        f.balSumm.PerformClick()
        ' The Rate column holds the running balance for wheat: 1000, then 1000 + 400 = 1400, then
        ' 1400 - 300 = 1100.
        Assert.Equal({1000.0, 1400, 1100}, ReportRows().Rows.Cast(Of DataRow).Select(Function(x) CDbl(x("Rate"))).ToArray())
        f.cnam.Text = "ATTA"
        f.balSumm.PerformClick()
        Dim rep = ReportRows()
        ' For atta the running balance is 500, then 500 + 250 = 750 milled, then 750 - 100 = 650
        ' sold on Day(3).
        Assert.Equal({500.0, 750, 650}, rep.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x("Rate"))).ToArray())
        Assert.Equal("summ", Type)
        f.Close()
    End Sub

    <Fact>
    Public Sub DayByDayBalanceAndAllStockReport()
        Items()
        Execute("insert into SaleMaster(Challan,Challan_Date,Buyer) values(1,'" & Day(3) & "','RAM')")
        ' The sale of 100 atta goes through the challan tables, SaleMaster and SaleItem, and not
        ' the invoice ones.
        Execute("insert into SaleItem(Challan,Commodity,Qty) values(1,'ATTA',100)")
        f.cnam.Text = "ATTA"
        f.balDetail.PerformClick()
        Dim rep = ReportRows()
        Assert.Equal({"Opening Balance", "Sale/Issue"}, rep.Rows.Cast(Of DataRow).Select(Function(x) x("Title").ToString))
        ' The detail lists only the opening 500 and the sale, whose balance is 500 - 100 = 400;
        ' the milling output does not show here.
        Assert.Equal({500.0, 400}, rep.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x("Rate"))).ToArray())
        ' ALL Stock: quantity at the mean of the opening rate and the average purchase rate.
        f.balALL.PerformClick()
        ReportRows()
        ' Atta has an opening rate of 30 and no purchases, so the rate is (30 + 0) / 2 = 15, and
        ' 400 × 15 = 6000.
        Assert.Equal({400.0, 15, 6000}, Nums(Query("select * from RateAmtTemp where iName='ATTA'").Rows(0), "Qty", "Rate", "Amount"))
        Assert.Equal("PurchDetail-3", Type)
        f.Close()
    End Sub
End Class
