Imports System.IO

''' <summary>
''' The final accounts: BSdisplay (menu Balance Sheet) and PLdisplay (menu Profit && Loss A/c),
''' with the other programs' databases behind Dsn=quavivia and Dsn=RationAddi.
''' </summary>
Public Class FinalAccountsTests
    Public Sub New()
        FreshDatabase("FinalAccounts")
        ' The ODBC stand-ins beside the tests are shared by every test: start them empty.
        For Each dsn As String In New String() {"quavivia", "RationAddi"}
            ' The same nine tables are emptied in each of the two files.
            For Each t As String In New String() {"Commo", "CommoStockTemp", "MemoItem", "MemoMaster", "Dealer", "DoMaster", "DoQtyLifted", "RateGodown", "RateDealer"}
                Odbc(dsn, "delete from " & t)
            Next
        Next
    End Sub

    Private Shared Sub Odbc(ByVal dsn As String, ByVal sql As String)
        ' The SQLite file named after the DSN in the working directory is opened directly, one
        ' statement is run on it, and the file is closed again.
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Path.Combine(Environment.CurrentDirectory, dsn & ".db"))
            c.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, c)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>A ledger with its L table and postings (date, party, debit, credit).</summary>
    Private Shared Sub Ledger(ByVal id As Integer, ByVal name As String, ByVal group As String, ByVal ParamArray rows As Object()())
        ' A Ledger row is added, then its L<id> posting table in the same layout the forms use.
        Execute("insert into Ledger values(" & id & ",'" & name & "','" & group & "','','','" & name & "','','01-04-2025',0,0,'')")
        Execute("create table L" & id & "(vNo number primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit Number,Credit Number,Remark Text)")
        ' Posting numbers start at id × 100 + 1, so rows of different ledgers do not collide as
        ' long as each ledger has fewer than 100 rows. DrCr, vType and Remark are left empty.
        Dim v As Integer = id * 100
        For Each row In rows
            v += 1
            Execute("insert into L" & id & " values(" & v & ",'" & row(0) & "','','" & row(1) & "',''," & row(2) & "," & row(3) & ",'')")
        Next
    End Sub

    Private Shared Function Report() As DataTable
        ' The newest RepotPRINT window is read and closed, so the next Report call finds the
        ' window printed after it.
        Dim f = Application.OpenForms.OfType(Of RepotPRINT)().Last()
        Dim rows = ViewerRows(f.CRV1)
        f.Close()
        Return rows
    End Function

    Private Shared Function OpenBS() As BSdisplay
        Dim f As New BSdisplay
        f.Show()
        ' The period is set after Show, and the buttons clicked later read it.
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2026, 3, 31)
        Return f
    End Function

    Private Shared Function OpenPL() As PLdisplay
        Dim f As New PLdisplay
        ' Unlike OpenBS, the period is set before Show, because some tests read PLdisplay's loaded
        ' figures straight after it opens.
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2026, 3, 31)
        f.Show()
        Return f
    End Function

    ''' <summary>The P&amp;L's figures: stock, sales and carriage from both ODBC databases, the rest from ledgers.</summary>
    Private Shared Sub SeedProfitAndLoss()
        ' Stock, sales and carriage rows are split over both ODBC files, so the P&L has to read
        ' each of them.
        Odbc("quavivia", "insert into Commo values('WHEAT',20,50)")
        Odbc("RationAddi", "insert into Commo values('RICE',10,10)")
        Odbc("quavivia", "insert into MemoItem values(1,12.5,8)")
        Odbc("RationAddi", "insert into MemoItem values(2,10,3)")
        Odbc("quavivia", "insert into DoMaster values('D1','G1')")
        Odbc("quavivia", "insert into DoQtyLifted values('D1',50)")
        Odbc("quavivia", "insert into RateGodown values('G1',10,2,1)")
        Odbc("RationAddi", "insert into CommoStockTemp values('RICE',30)")
        Ledger(2, "Electricity", "Indirect Expenses", {"10-05-2025", "Cash", 500, 0})
        Ledger(3, "Interest Received", "Indirect Incomes", {"11-05-2025", "Bank", 0, 80})
        Ledger(4, "Purchase Return", "Direct Incomes", {"12-05-2025", "Ramu", 0, 120})
        Ledger(5, "Wages", "Direct Expenses", {"13-05-2025", "Cash", 400, 0})
        Ledger(6, "Milling Income", "Direct Incomes", {"14-05-2025", "Cash", 0, 900})
    End Sub

    <Fact>
    Public Sub SaveAndPrintPLAccountBuildsTheAccountFromLedgersAndBothOdbcDatabases()
        SeedProfitAndLoss()
        Dim f = OpenPL()
        f.BalSheet.PerformClick()
        Dim rows = Report()
        ' Saving the account leaves one row in dg1.
        Assert.Equal(1, f.dg1.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
        f.Close()
        Assert.Empty(Messages)
        Assert.Equal(1, rows.Rows.Count)
        Dim p = rows.Rows(0)
        ' The expected figures fit the seeded rows: 1100 = 20 × 50 + 10 × 10, carriage 650 = 50 ×
        ' (10 + 2 + 1), sales 130 = 12.5 × 8 + 10 × 3, and closing stock 300 = 30 × 10.
        Assert.Equal("Opening Stock", p("to1")) : Assert.Equal(1100.0, CDbl(p("to1amt")))
        Assert.Equal("Carriage Inward", p("to3")) : Assert.Equal(650.0, CDbl(p("to3amt")))
        Assert.Equal("Wages", p("to4")) : Assert.Equal(400.0, CDbl(p("to4amt")))
        Assert.Equal("Sales", p("by1")) : Assert.Equal(130.0, CDbl(p("by1amt")))
        Assert.Equal(120.0, CDbl(p("by2amt")))
        Assert.Equal("Closing Stock", p("by3")) : Assert.Equal(300.0, CDbl(p("by3amt")))
        Assert.Equal("Milling Income", p("by4")) : Assert.Equal(900.0, CDbl(p("by4amt")))
        ' Indirect ledgers fill the toLeg and ByLeg columns, while direct ones take the numbered
        ' to and by slots.
        Assert.Equal("Electricity", p("toLeg")) : Assert.Equal(500.0, CDbl(p("toLegamt")))
        Assert.Equal("Interest Received", p("ByLeg")) : Assert.Equal(80.0, CDbl(p("ByLegamt")))
        Assert.Equal("01-04-2025 To 31-03-2026", p("Period"))
    End Sub

    <Fact>
    Public Sub BalanceSheetsHiddenPLDisplayBuildsTheSameAccountAndRemoveClearsIt()
        SeedProfitAndLoss()
        Dim f = OpenPL()
        Dim b = OpenBS()
        ' BSdisplay's disp builds the same account while PLdisplay is open, and the printed row
        ' matches the one built by BalSheet.
        Click(b.disp)
        Dim rows = Report()
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(1100.0, CDbl(rows.Rows(0)("to1amt")))
        Assert.Equal(900.0, CDbl(rows.Rows(0)("by4amt")))
        Assert.Equal("Electricity", rows.Rows(0)("toLeg"))
        ' remov empties both PLpint and PLToByMaster. Its confirmation is the only message this
        ' test records.
        Click(f.remov)
        Assert.Equal(0, Query("select * from PLpint").Rows.Count)
        Assert.Equal(0, Query("select * from PLToByMaster").Rows.Count)
        b.Close() : f.Close()
        Assert.Equal({"Confirm Delete The PL A/c?"}, Messages.ToArray())
    End Sub

    ''' <summary>Both builders of the P&amp;L (PLdisplay's BalSheet, BSdisplay's disp): the PLpint rows they print.</summary>
    Private Shared Function BothAccounts() As DataTable()
        Dim f = OpenPL()
        f.BalSheet.PerformClick()
        Dim pl = Report()
        Dim b = OpenBS()
        Click(b.disp)
        Dim bs = Report()
        b.Close() : f.Close()
        Return {pl, bs}
    End Function

    <Fact>
    Public Sub IndirectIncomesBeyondTheNumberOfIndirectExpensesAreListed()
        Ledger(2, "Electricity", "Indirect Expenses", {"10-05-2025", "Cash", 500, 0})
        Ledger(3, "Interest Received", "Indirect Incomes", {"11-05-2025", "Bank", 0, 80})
        Ledger(4, "Rent Received", "Indirect Incomes", {"12-05-2025", "Bank", 0, 60})
        Ledger(5, "Purchase Return", "Direct Incomes")
        For Each rows In BothAccounts()
            ' The longer side sets the number of rows. The second income gets a row whose expense
            ' side is empty with 0. Sorting makes the comparison independent of row order.
            Assert.Equal({"=0|Rent Received=60", "Electricity=500|Interest Received=80"}, rows.Rows.Cast(Of DataRow).Select(Function(x) x("toLeg") & "=" & CDbl(x("toLegamt")) & "|" & x("ByLeg") & "=" & CDbl(x("ByLegamt"))).OrderBy(Function(x) x).ToArray())
        Next
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub DirectLedgersBeyondTheFourSlotsAreAddedIntoTheLastSlot()
        ' Five direct expenses of 100 to 500 and five direct incomes of 10 to 50 are made, one
        ' more of each than there are slots.
        Dim names = {"Wages", "Power", "Freight", "Packing", "Loading"}
        For n = 0 To 4
            Ledger(10 + n, names(n), "Direct Expenses", {"13-05-2025", "Cash", 100 * (n + 1), 0})
            Ledger(20 + n, names(n) & " Income", "Direct Incomes", {"14-05-2025", "Cash", 0, 10 * (n + 1)})
        Next
        Ledger(2, "Electricity", "Indirect Expenses", {"10-05-2025", "Cash", 500, 0})
        Ledger(5, "Purchase Return", "Direct Incomes")
        For Each rows In BothAccounts()
            Dim p = rows.Rows(0)
            Assert.Equal("Wages", p("to4")) : Assert.Equal(100.0, CDbl(p("to4amt")))
            ' There are four slots, to4 to to7. Wages takes the first, and the ledgers beyond the
            ' fourth are joined into the last: 400 + 500 = 900, and 40 + 50 = 90 on the income
            ' side.
            Assert.Equal("Packing, Loading", p("to7")) : Assert.Equal(900.0, CDbl(p("to7amt")))
            Assert.Equal("Wages Income", p("by4")) : Assert.Equal(10.0, CDbl(p("by4amt")))
            Assert.Equal("Packing Income, Loading Income", p("by7")) : Assert.Equal(90.0, CDbl(p("by7amt")))
        Next
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PLLoadListsDirectAndIndirectExpensesCapitalStockAndPurchases()
        Ledger(2, "Electricity", "Indirect Expenses", {"10-05-2025", "Cash", 500, 0})
        Ledger(5, "Wages", "Direct Expenses", {"13-05-2025", "Cash", 400, 0})
        Ledger(9, "Owner Capital", "Capital Account", {"15-05-2025", "Cash", 700, 0})
        Execute("insert into Commo values('PADDY_A',10,100,'01-04-2025',0)")
        Execute("insert into PaddyMaster(Receipt_NO,Receipt_Dat,NetAmount) values(1,'05-06-2025',3000)")
        Execute("insert into PurchaseRiceMaster(Challan,Challan_Date,NetAmount) values(1,'06-06-2025',2000)")
        Execute("insert into SaleMaster(Challan,Challan_Date,Ledger) values(1,'07-06-2025','Cash')")
        Execute("insert into SaleItem(Challan,Commodity,NetAmt) values(1,'RICE_A',1500)")
        Dim f = OpenPL()
        Assert.Empty(Messages)
        ' Opening stock is 10 × 100 = 1000, purchases are 3000 of paddy plus 2000 of rice, and the
        ' cash sale is 1500.
        Assert.Equal("1000", f.eOpenSto.Text)
        Assert.Equal("5000", f.ePur.Text)
        Assert.Equal("1500", f.SDAmt.Text)
        Assert.Equal("Wages", f.dg2.Rows(0).Cells(0).Value)
        Assert.Equal("Electricity", f.dg4.Rows(0).Cells(0).Value)
        Assert.Equal("(Amt:0,500.00)", f.totD.Text)
        ' The capital ledger is listed in dg3 with its 700 and is also offered in costAc.
        Assert.Equal(700.0, CDbl(f.dg3.Rows(0).Cells(1).Value))
        Assert.Contains("Owner Capital", f.costAc.Items.Cast(Of String))
        ' Choosing an expense fills in its amount and its head.
        f.expAc.SelectedItem = "Electricity"
        Assert.Equal("500", f.expAmt.Text)
        Assert.Equal("Electricity", f.lna.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PLClosingStockIsTheLastDaysClosingAtTheAverageRate()
        Execute("insert into Commo values('PADDY_A',10,100,'01-04-2025',0)")
        Execute("create table stockPADDY_ATemp(SDate text,Opening number,Production number,Total number,Delivered number,Closing number,Remark Text,Period Text)")
        Execute("insert into stockPADDY_ATemp values('01-04-2025',100,0,100,0,100,'',''),('02-04-2025',100,50,150,30,120,'','')")
        Execute("insert into PaddyItem(Receipt_NO,UnderPaddy,Rate) values(1,'PADDY_A',20),(2,'PADDY_A',30)")
        Dim f = OpenPL()
        ' The closing stock is the last day's closing of 120 at the average of the two rates, (20
        ' + 30) / 2 = 25, which gives 3000.
        Assert.Equal("3000", f.eCloseSto.Text)
        f.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub PLListsAddRemoveAndPickRowsFromTheirGrids()
        Dim f = OpenPL()
        f.costAc.Text = "Diesel" : f.costAmt.Text = "250"
        f.CostAdd.PerformClick()
        f.salAc.Text = "Partner A" : f.salAmt.Text = "900"
        f.SalAdd.PerformClick()
        f.expAc.Text = "Phone" : f.expAmt.Text = "60" : f.lna.Text = "Office"
        f.ExpAdd.PerformClick()
        f.BankAc.Text = "SBI" : f.BankAmt.Text = "75"
        Click(f.BankAdd)
        ' A harmless mistake: no amount. The code's own message, and nothing is added.
        f.costAc.Text = "Oil" : f.costAmt.Text = ""
        ' A missing amount gives one message and adds nothing, so PLCost still holds only Diesel.
        f.CostAdd.PerformClick()
        Assert.Single(Messages)
        Assert.Equal(1, Query("select * from PLCost").Rows.Count)
        Assert.Equal("Partner A", Query("select Ledger from PLSalary").Rows(0)(0))
        Assert.Equal("Office", Query("select Head from PLExp").Rows(0)(0))
        Assert.Equal(75.0, CDbl(Query("select Amount from BSBank where Ledger='SBI'").Rows(0)(0)))

        ' A grid row picks the account for Remove.
        f.costAc.Text = "" : f.costAmt.Text = ""
        ' The current cell is set first, and the click then copies that row into the account and
        ' amount boxes.
        f.dg2.CurrentCell = f.dg2.Rows(0).Cells(0)
        ClickCell(f.dg2, 0, 0)
        Assert.Equal("Diesel", f.costAc.Text)
        Assert.Equal("250", f.costAmt.Text)
        f.CostRemo.PerformClick()
        f.expAc.Text = "Phone"
        f.ExpRemo.PerformClick()
        ' The grid is emptied along with the tables.
        Assert.Equal(0, Query("select * from PLCost").Rows.Count)
        Assert.Equal(0, Query("select * from PLExp").Rows.Count)
        Assert.Equal(0, f.dg2.Rows.Cast(Of DataGridViewRow).Count(Function(x) Not x.IsNewRow))
        f.Close()
    End Sub

    <Fact>
    Public Sub MonthlyCashStatementPairsExpensesWithReceiptsAndShowsCashInHand()
        Execute("update Ledger set OpenDebit=5000 where IDno=" & LedgerId("Cash"))
        ' A posting before the year (2000 in Debit, 500 in Credit) adds 1500 to the opening debit
        ' of 5000.
        Execute("insert into L" & LedgerId("Cash") & " values(99,'20-03-2025','','Shyam','',2000,500,'')")
        Ledger(2, "Electricity", "Indirect Expenses", {"11-06-2025", "Cash", 200, 0})
        Ledger(3, "SAMPLE PARTNER (NORTH DEPOT)", "Sundry Creditors", {"12-05-2025", "Cash", 250, 0})
        Ledger(4, "Ramu", "Sundry Creditors")
        Ledger(5, "Shyam", "Sundry Debtors")
        Execute("insert into WheatMaster(BILL_NO,Supplier) values(1,'Ramu')")
        ' Cash vouchers made in their forms: Electricity paid (CommonExp), Ramu's wheat bill paid
        ' (PayToPartyWheat) and Shyam's money received (CashReceive).
        Dim c As New CommonExp
        c.CommonExp_Load(Nothing, EventArgs.Empty)
        c.Text = "Electricity" : c.ti.Text = "Electricity" : c.lna.Text = "Electricity"
        c.Show()
        c.rd11.PerformClick()
        c.dDat.Value = New Date(2025, 5, 10) : c.dAmt.Text = "300" : c.save.PerformClick()
        c.Close()
        Dim w As New PayToPartyWheat
        w.Show()
        w.dDat.Value = New Date(2025, 5, 13) : w.lna.Text = "Ramu" : w.rd11.Checked = True : w.payTo.Text = "Cash" : w.cNoDue.Text = "1"
        w.dAmt.Text = "1000" : w.save.PerformClick()
        w.Close()
        Dim cr As New CashReceive
        cr.Show()
        cr.dDat.Value = New Date(2025, 5, 14) : cr.lna.Text = "Cash" : cr.recFrom.Text = "Shyam"
        cr.dAmt.Text = "700" : cr.save.PerformClick()
        cr.Close()
        Execute("insert into SaleMaster(Challan,Challan_Date,Ledger,OtherChargeAmt) values(1,'15-05-2025','Cash',50)")
        Execute("insert into SaleItem(Challan,Commodity,NetAmt) values(1,'RICE_A',400)")
        Dim f = OpenBS()
        f.cMon.SelectedIndex = 0
        Click(f.cashOpen)
        ' The cash opening is 5000 + 2000 − 500 = 6500.
        Assert.Equal("6500", f.cashOpen.Text)
        f.ExpInc.PerformClick()
        Dim rows = Report()
        f.Close()
        Assert.Equal({" Successfully Saved."}, Messages.ToArray())
        Dim lines = rows.Rows.Cast(Of DataRow).Select(Function(x) x("Lname") & "=" & CDbl(x("Debit")) & "|" & x("vType") & "=" & CDbl(x("Credit"))).ToArray()
        ' The expenses are 300 + 200 for Electricity and 1000 to the paddy supplier. The cash sale
        ' is 400 + 50 other charge = 450. Cash in hand comes to 6500 + 450 + 700 − 500 − 1000 −
        ' 250 = 5900.
        Assert.Equal({"Miscellaneous Expenses=500|Opening Balanceas on 01-04-2025=6500",
                      "Paid to Paddy Suppliers=1000|Cash Sale=450",
                      "Cash Transfer to SAMPLE PARTNER (NORTH DEPOT)=250|Received from Shyam=700",
                      "=0|=0", "Cash In Hand on 31-03-2026=5900|=0", "=0|=0"}, lines)
        ' Month index 0 makes the statement's heading start at April.
        Assert.StartsWith("Apr.", rows.Rows(0)("HeadLedger").ToString)
    End Sub

    <Fact>
    Public Sub DenaPaunaListsWhatEachPartyOwesOrIsOwedWithTheNetProfit()
        Ledger(2, "Ram Traders", "Sundry Debtors", {"10-05-2025", "Sale", 900, 100})
        Ledger(3, "Hari Mills", "Sundry Creditors", {"11-05-2025", "Purchase", 0, 300})
        Dim f = OpenBS()
        Click(f.DenaPauna)
        Dim g = f.dg1
        ' dg1 puts parties owed on the left and parties owing on the right. Ram owes 900 − 100 =
        ' 800.
        Assert.Equal("Hari Mills", g.Rows(0).Cells(0).Value)
        Assert.Equal(300.0, CDbl(g.Rows(0).Cells(1).Value))
        Assert.Equal("Ram Traders", g.Rows(0).Cells(2).Value)
        Assert.Equal(800.0, CDbl(g.Rows(0).Cells(3).Value))
        Assert.Equal("Net Profit", g.Rows(2).Cells(0).Value)
        ' The 500 fits 800 owed in less 300 owed out.
        Assert.Equal(500.0, CDbl(g.Rows(2).Cells(1).Value))
        f.Close()
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub DenaPaunaListsAPartyThatHasOnlyItsOpening()
        Ledger(2, "Ram Traders", "Sundry Debtors")
        Execute("update Ledger set OpenDebit=250 where LName='Ram Traders'")
        Dim f = OpenBS()
        Click(f.DenaPauna)
        ' A party with no postings is still listed when it has an opening balance, here 250 owed.
        Assert.Equal("Ram Traders", f.dg1.Rows(0).Cells(2).Value)
        Assert.Equal(250.0, CDbl(f.dg1.Rows(0).Cells(3).Value))
        f.Close()
    End Sub

    <Fact>
    Public Sub BalanceSheetListsAreSavedResetFromTheSavedSheetAndRemoved()
        Ledger(2, "Bank Loan", "Loan", {"10-05-2025", "Bank", 0, 4000})
        Ledger(3, "Owner", "Capital Account", {"10-05-2025", "Cash", 0, 9000})
        Dim f = OpenBS()
        f.lAc.Text = "Bank Loan" : f.lAmt.Text = "4000"
        Click(f.LoanAdd)
        f.lAc.Text = "Car Loan" : f.lAmt.Text = "1500"
        Click(f.LoanAdd)
        f.OutAc.Text = "Rent Due" : f.OutAmt.Text = "300"
        Click(f.LiabAdd)
        f.SecAc.Text = "Electric Deposit" : f.SecAmt.Text = "200"
        Click(f.DepoAdd)
        f.BankAc.Text = "SBI" : f.BankAmt.Text = "650"
        Click(f.BankAdd)
        Click(f.loadBasic)
        ' loadBasic fills the capital box with Owner's 9000 credit.
        Assert.Equal("9000.00", f.cBal.Text)
        f.lAc.Text = "Car Loan"
        Click(f.LoanRemo)
        ' LoanRemo removes the loan named in lAc, which leaves Bank Loan.
        Assert.Equal(1, Query("select * from BSLoan").Rows.Count)

        Click(f.BalSheet)
        Dim saved = Report().Rows(0)
        ' The saved sheet keeps each item in a fixed column: capital at 1, the first loan at 2 and
        ' 3, the first outstanding liability at 12, the first deposit at 62 and the first bank at
        ' 76.
        Assert.Equal(9000.0, CDbl(saved(1)))
        Assert.Equal("Bank Loan", saved(2)) : Assert.Equal(4000.0, CDbl(saved(3)))
        Assert.Equal("Rent Due", saved(12)) : Assert.Equal("Electric Deposit", saved(62)) : Assert.Equal("SBI", saved(76))

        Execute("delete from BSLoan") : Execute("delete from BSBank")
        ' reset rebuilds the emptied lists from the saved sheet and shows them again in the grids.
        Click(f.reset)
        Assert.Equal("Bank Loan", Query("select Ledger from BSLoan").Rows(0)(0))
        Assert.Equal(650.0, CDbl(Query("select Amount from BSBank").Rows(0)(0)))
        Assert.Equal("Bank Loan", f.dg2.Rows(0).Cells(0).Value)

        Click(f.remov)
        ' remov empties BSpint after its confirmation.
        Assert.Equal(0, Query("select * from BSpint").Rows.Count)
        f.Close()
        Assert.Equal({"Loading Complete.", "Confirm Delete The Balance Sheet?"}, Messages.ToArray())
    End Sub

    <Fact>
    Public Sub GridToolsSumSelectedCellsExportToExcelAndRefresh()
        Ledger(2, "Ram Traders", "Sundry Debtors", {"10-05-2025", "Sale", 900, 100})
        Ledger(3, "Hari Mills", "Sundry Creditors", {"11-05-2025", "Purchase", 0, 300})
        Dim f = OpenBS()
        Click(f.DenaPauna)
        f.dg1.ClearSelection()
        f.dg1.Rows(0).Cells(1).Selected = True
        f.dg1.Rows(0).Cells(3).Selected = True
        f.dgSum.PerformClick()
        Dim s = Application.OpenForms.OfType(Of Sum_Display)().Single()
        ' The two selected cells add up to 300 + 800 = 1,100.00.
        Assert.Contains("Total:(2) = 1,100.00", s.t1.Text)
        s.Close()
        ' The old file is deleted first, so the check below can only pass on what this export
        ' writes.
        File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        Assert.Contains("Hari Mills", File.ReadAllText("report.xls"))
        f.Button1.PerformClick()
        ' Button1 clears the grid.
        Assert.Equal(0, f.dg1.RowCount)
        f.Close()
    End Sub
End Class
