''' <summary>stock and stockBag: the hidden periodic and weekly reports, Sum of selected cells, Export to Excel, Refresh.</summary>
Public Class StockBagMillReportsTests
    ''' <summary>
    ''' d0 is six days before today, so the dates used here lie in the past.
    ''' </summary>
    Private ReadOnly d0 As Date = Date.Today.AddDays(-6)

    Public Sub New()
        FreshDatabase("StockBagMillReports")
    End Sub

    Private Function Day(ByVal n As Integer) As String
        Return d0.AddDays(n).ToString("dd-MM-yyyy")
    End Function

    ''' <summary>A button that the designer hides, shown and clicked.</summary>
    Private Sub Click(ByVal b As Button)
        ' PerformClick raises Click only when the button can be selected, and a hidden button
        ' cannot be.
        b.Visible = True
        b.PerformClick()
    End Sub

    Private Sub Opening(ByVal o As SetOpening, ByVal name As String, ByVal rate As String, ByVal qty As String, ByVal bags As String)
        o.Show()
        o.cnam.Text = name : o.rat.Text = rate : o.qty11.Text = qty : o.bag.Text = bags : o.sdat.Value = d0
        o.csave.PerformClick()
        o.Close()
    End Sub

    ''' <summary>
    ''' Column reads one column of every row as a Double, in row order.
    ''' </summary>
    Private Function Column(ByVal t As DataTable, ByVal c As String) As Double()
        Return t.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x(c))).ToArray()
    End Function

    ''' <summary>Sum of the two selected cells, then Export to Excel: report.xls holds the grid.</summary>
    Private Sub SumAndExport(ByVal dg1 As DataGridView, ByVal dgSum As Button, ByVal exp_excel As Button, ByVal total As String)
        ' Clearing first leaves only the two chosen cells selected, so the sum covers just those
        ' two.
        dg1.ClearSelection()
        dg1.Rows(1).Cells(2).Selected = True
        ' With the columns SDate, Opening, Production, Total, Delivered and Closing, this adds row
        ' 1's Production to row 2's Delivered, e.g. 400 + 300 = 700 for wheat.
        dg1.Rows(2).Cells(4).Selected = True
        Click(dgSum)
        ' The sum is shown in a new Sum_Display, so the last one opened belongs to this click.
        Dim d = Application.OpenForms.OfType(Of Sum_Display).Last
        Assert.Contains("Total:(2) = " & total, d.t1.Text)
        d.Close()
        ' The old file is removed first, so the lines read below come from this export alone.
        IO.File.Delete("report.xls")
        Click(exp_excel)
        EndStarted("excel.Exe")
        Dim lines = IO.File.ReadAllLines("report.xls")
        ' The file has one line for each grid row, counting the header as one.
        Assert.Equal(dg1.RowCount, lines.Length)
        Assert.StartsWith("SDate,Opening,Production,Total,Delivered,Closing", lines(0))
    End Sub

    <Fact>
    Public Sub StockPeriodicReportSumAndExport()
        Opening(New SetOpening, "WHEAT", "25", "1000", "10")
        Execute("insert into stockWHEAT values('" & Day(1) & "',0,400,0,0)")
        ' The register rows are inserted directly: a receipt of 400 on Day(1) and a delivery of
        ' 300 on Day(2).
        Execute("insert into stockWHEAT values('" & Day(2) & "',0,0,300,0)")
        Dim f As New stock
        f.Show()
        f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(3)
        ' creat builds the temporary register for the period before the periodic totals are read.
        Click(f.creat)
        f.cnam.Text = "WHEAT"
        Click(f.periodic)
        ' The totals are 400 received and 300 delivered, which gives 1000 + 400 - 300 = 1100
        ' closing.
        Assert.Equal({"400", "300", "1100"}, {f.tpro.Text, f.tdeli.Text, f.tclo.Text})
        Click(f.perrepo)
        ReportRows()
        Assert.Equal("stockcomm", Type)
        Dim p = Query("select * from stockPrint")
        ' The print table closes day by day at 1000, 1400, 1100 and 1100 for Day(0) to Day(3).
        Assert.Equal({1000.0, 1400, 1100, 1100}, Column(p, "Closing"))
        Assert.Equal("WHEAT", p.Rows(0)("Commodity"))
        SumAndExport(f.dg1, f.dgSum, f.exp_excel, "700")
        f.Close()
    End Sub

    <Fact>
    Public Sub StockWeeklyAndAllItemReports()
        Opening(New SetOpening, "WHEAT", "25", "1000", "10")
        Opening(New SetOpening, "ATTA", "30", "500", "5")
        ' The sale tables that Create Stock Data reads (their parts define them in full).
        For Each tb As String In {"ATTARetu", "ATTARetuGST"}
            Execute("create table if not exists SaleMaster" & tb & "(ReturnNo number, Return_Date Text)")
            Execute("create table if not exists SaleItem" & tb & "(ReturnNo number, Commodity Text, Bags number, Qty number)")
        Next
        For Each tb As String In {"ATTA", "Others", "ATTAGST", "ATTAGSTBoS", "ATTAComp"}
            Execute("create table if not exists SaleMaster" & tb & "(Invoice number, Invoice_Date Text)")
            Execute("create table if not exists SaleItem" & tb & "(Invoice number, Commodity Text, Bags number, Qty number, KgBag Text)")
        Next
        ' WheatMasterRetu is created empty, so the rebuild finds no wheat returns.
        Execute("create table if not exists WheatMasterRetu(Return_NO number, Return_Dat Text, Qty number)")
        Execute("insert into WheatMaster(BILL_NO,BILL_Dat,Qty,Amount) values(1,'" & Day(1) & "',400,10000)")
        ' Batch 1 on Day(2) turns 300 wheat (6 bags) into 250 atta (5 bags).
        Execute("insert into MillingMaster(BatchNo,SDate,WheatQty,WheatBag,ATTAQty,ATTABag) values(1,'" & Day(2) & "',300,6,250,5)")
        Execute("insert into SaleMasterATTA(Invoice,Invoice_Date) values(1,'" & Day(3) & "')")
        Execute("insert into SaleItemATTA(Invoice,Commodity,Bags,Qty,KgBag) values(1,'ATTA',2,100,'')")
        Dim f As New stock
        f.Show()
        f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(3)
        f.newLocaStock.PerformClick()
        ' WHEAT Stock (weekly) and the other items (Button2), in thousands.
        Click(f.weekly)
        Dim w = ReportRows()
        Assert.Equal("week", Type)
        ' For wheat, milling counts as Sale: 1000 opening + 400 received - 300 = 1100, shown in
        ' thousands.
        Assert.Equal({1.0, 0.4, 0.3, 1.1}, {"Opening", "Received", "Sale", "Closing"}.Select(Function(c) CDbl(w.Rows(0)(c))).ToArray())
        Click(f.Button2)
        ' Button2 lists the items other than wheat, and here that is only atta.
        Assert.Equal({"ATTA"}, ReportRows().Rows.Cast(Of DataRow).Select(Function(x) x("Commodity").ToString))
        ' Every item of the last Create Stock Data, over the period.
        Click(f.Button3)
        Dim a = ReportRows()
        Assert.Equal("weekALL", Type)
        ' Atta closes at 500 + 250 - 100 = 650 and wheat at 1100.
        Assert.Equal({650.0, 1100}, Column(a, "CloKg"))
        f.Close()
    End Sub

    <Fact>
    Public Sub BagPeriodicReportSumExportAndRefresh()
        Opening(New SetOpeningBag, "JUTE_BAG", "20", "100", "100")
        Execute("insert into stockJUTE_BAG values('" & Day(1) & "',0,40,0,0)")
        ' A receipt of 40 bags on Day(1) and a delivery of 15 on Day(2).
        Execute("insert into stockJUTE_BAG values('" & Day(2) & "',0,0,15,0)")
        Dim f As New stockBag
        f.Show()
        f.dp1.Value = d0 : f.dp2.Value = d0.AddDays(3)
        Click(f.creat)
        f.cnam.Text = "JUTE_BAG"
        Click(f.periodic)
        ' The closing is 100 + 40 - 15 = 125.
        Assert.Equal({"40", "15", "125"}, {f.tpro.Text, f.tdeli.Text, f.tclo.Text})
        Click(f.perrepo)
        ReportRows()
        ' The bag print table closes at 100, 140, 125 and 125 for Day(0) to Day(3).
        Assert.Equal({100.0, 140, 125, 125}, Column(Query("select * from stockPrint where Commodity='JUTE_BAG'"), "Closing"))
        ' Row 1's Production plus row 2's Delivered gives 40 + 15 = 55.
        SumAndExport(f.dg1, f.dgSum, f.exp_excel, "55")
        f.Button1.PerformClick()
        ' After Refresh the grid holds no data rows; the row kept for new input is not counted.
        Assert.Equal(0, f.dg1.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
        ' All bags of the last Create Stock Data (Button3, Type weekALL).
        f.newLocaStock.PerformClick()
        Click(f.Button3)
        Dim b = ReportRows().Rows(0)
        ' The result is 100 opening, 0 issued and 100 closing, so the rows inserted straight into
        ' stockJUTE_BAG do not appear in it.
        Assert.Equal({100.0, 0, 100}, {"OpeBag", "IssBag", "CloBag"}.Select(Function(c) CDbl(b(c))).ToArray())
        f.Close()
    End Sub
End Class
