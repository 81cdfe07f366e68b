''' <summary>Daily Sheet, Gate Pass, Debit Note Register and Bills Receivable: their reports.</summary>
Public Class MastersRegisterTests
    Public Sub New()
        ' Each test of this class starts on a new database of this name.
        FreshDatabase("MastersRegister")
    End Sub

    Private Function OpenedReport() As DataTable
        ' Last picks the report window opened most recently. ViewerRows reads the rows bound to
        ' its viewer, and closing the window means the next call finds the next report.
        Dim rp = Application.OpenForms.OfType(Of RepotPRINT)().Last()
        Dim rows = ViewerRows(rp.CRV1)
        rp.Close()
        Return rows
    End Function

    <Fact>
    Public Sub DailySheetShowsTheChallansOfTheDay()
        ' The tables are made with only the columns the report reads, and "if not exists" keeps
        ' this harmless if they are already there.
        Execute("create table if not exists SaleMaster(Challan number, Challan_Date Text, Buyer Text, Vehicle Text)")
        Execute("create table if not exists SaleItem(Challan number, Commodity Text, Bags number)")
        Execute("insert into SaleMaster(Challan,Challan_Date,Buyer,Vehicle) values(1,'02-04-2025','Ram','WB01'),(2,'03-04-2025','Shyam','WB02')")
        Execute("insert into SaleItem(Challan,Commodity,Bags) values(1,'ATTA',10),(1,'MAIDA',5),(2,'ATTA',7)")
        Dim f As New DailySheet
        f.Show()
        ' Only challan 1 falls on 02-04-2025. Its two items, ATTA and MAIDA, give the 2 rows;
        ' challan 2 of 03-04 is left out.
        f.dp1.Value = New Date(2025, 4, 2)
        f.print.PerformClick()
        f.Close()
        Dim rows = OpenedReport()
        ' Module1.Type carries the report key set by the print handler.
        Assert.Equal("daily", Module1.Type)
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("Ram", rows.Rows(0)("Buyer"))
    End Sub

    <Fact>
    Public Sub GatePassShowsTodaysDespatches()
        ' All three sale families, with suffixes "", "GST" and "GSTBoS", are created. GSTBoS stays
        ' empty, so it adds no rows.
        For Each sfx As String In {"", "GST", "GSTBoS"}
            Execute("create table if not exists SaleMasterATTA" & sfx & "(Invoice number, Invoice_Date Text, Buyer Text, Vehicle Text, NetAmt number)")
            Execute("create table if not exists SaleItemATTA" & sfx & "(Invoice number, Commodity Text, Bags number, Qty number)")
        Next
        ' Today's date in the dd-MM-yyyy text the tables hold. Invoice 2, dated 01-04-2025, is not
        ' today and is left out.
        Dim today As String = Format(Now, "dd-MM-yyyy")
        Execute("insert into SaleMasterATTA(Invoice,Invoice_Date,Buyer,Vehicle) values(1,'" & today & "','Ram','WB01'),(2,'01-04-2025','Old','WB09')")
        Execute("insert into SaleItemATTA(Invoice,Commodity,Bags,Qty) values(1,'ATTA',10,500),(2,'ATTA',1,50)")
        Execute("insert into SaleMasterATTAGST(Invoice,Invoice_Date,Buyer,Vehicle) values(7,'" & today & "','Shyam','WB02')")
        Execute("insert into SaleItemATTAGST(Invoice,Commodity,Bags,Qty) values(7,'MAIDA',4,200)")
        Dim f As New GatePassToday
        f.Show()
        f.print.PerformClick()
        f.Close()
        Dim rows = OpenedReport()
        Assert.Equal("gatepass", Module1.Type)
        ' One despatch comes from the plain family (WB01) and one from GST (WB02). The plain row
        ' comes first.
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("WB01", rows.Rows(0)("Vehicle"))
        Assert.Equal("WB02", rows.Rows(1)("Vehicle"))
    End Sub

    <Fact>
    Public Sub DebitNoteRegisterListsThePurchaseReturnsOfThePeriod()
        Execute("create table if not exists WheatMasterRetu(Return_NO number, Return_Dat Text, Supplier Text, Note1 Text)")
        Execute("create table if not exists WheatPrintRetu(Return_NO number, Return_Dat Text, Supplier Text, Note1 Text)")
        ' The third return, dated 10-05-2025, lies outside April. Sohan's return comes first
        ' although it was inserted second; both its number and its date are the lowest.
        Execute("insert into WheatMasterRetu(Return_NO,Return_Dat,Supplier) values(2,'10-04-2025','Mohan'),(1,'05-04-2025','Sohan'),(3,'10-05-2025','Late')")
        Dim f As New DebitNoteReg
        f.Show()
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2025, 4, 30)
        f.print.PerformClick()
        f.Close()
        Dim rows = OpenedReport()
        Assert.Equal("PurchaseRegRetu", Module1.Type)
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("Sohan", rows.Rows(0)("Supplier"))
        ' Each row's Note1 carries the period as " dd-MM-yyyy  To  dd-MM-yyyy".
        Assert.Equal(" 01-04-2025  To  30-04-2025", rows.Rows(1)("Note1"))
    End Sub

    <Fact>
    Public Sub BillsReceivableBillWiseAndSummary()
        Execute("create table if not exists SaleMasterATTAGST(Invoice number, Invoice_Date Text, Buyer Text, Vehicle Text, NetAmt number)")
        Execute("create table if not exists SaleMasterATTAReceGST(Invoice number, Buyer Text, ReceAmt number)")
        Execute("insert into SaleMasterATTAGST(Invoice,Invoice_Date,Buyer,NetAmt) values(1,'02-04-2025','Ram',11800),(2,'03-04-2025','Shyam',500)")
        Execute("insert into SaleMasterATTAReceGST(Invoice,Buyer,ReceAmt) values(1,'Ram',3000),(1,'Ram',2000)")
        ' Ram's ledger is given IDno 5 by hand, so its posting table L5 is created by hand as
        ' well.
        Execute("insert into Ledger VALUES(5,'Ram','Sundry Debtors','Assets','','Ram','','01-04-2025',0,0,'')")
        Execute("create table L5(vNo number primary key, vDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text)")
        Execute("create table if not exists SalePrint(Buyer Text, BrandName Text, OtherChargeAmt number, OtherChargeAmt2 number, NetAmount number)")
        ' As the sale and the receipt post them: the sale in Debit, the receipt in Credit.
        Execute("insert into L" & LedgerId("Ram") & " values(1,'02-04-2025','Cr','Sale','Sale',11800,0,''),(2,'05-04-2025','Dr','Cash','Receipt',0,5000,'')")
        Dim f As New DueRece
        f.Show()
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2025, 4, 30)
        f.print.PerformClick()
        Dim bills = OpenedReport()
        Assert.Equal("billrec", Module1.Type)
        Assert.Equal(2, bills.Rows.Count)
        ' Bill 1 has two receipts, 3000 + 2000 = 5000, leaving 11800 − 5000 = 6800 pending.
        Assert.Equal(5000.0, CDbl(bills.Rows(0)("RecAmt")))
        Assert.Equal(6800.0, CDbl(bills.Rows(0)("PendingAmt")))
        ' Bill 2, dated 03-04-2025, falls due on 08-04-2025, five days later.
        Assert.Equal("08-04-2025", bills.Rows(1)("DueDate"))
        ' Button1 prints the buyer-wise summary from the same open form before it is closed.
        f.Button1.PerformClick()
        f.Close()
        Dim summ = OpenedReport()
        ' Neither print showed any message.
        Assert.Empty(Messages)
        Assert.Equal("billrecSumm", Module1.Type)
        ' Only Ram appears: billed 11800, received 5000, pending 6800. Shyam, who has a bill but
        ' no ledger, gets no summary row.
        Assert.Equal(1, summ.Rows.Count)
        Assert.Equal("Ram", summ.Rows(0)("Buyer"))
        Assert.Equal(11800.0, CDbl(summ.Rows(0)("NetAmt")))
        Assert.Equal(5000.0, CDbl(summ.Rows(0)("RecAmt")))
        Assert.Equal(6800.0, CDbl(summ.Rows(0)("PendingAmt")))
    End Sub
End Class
