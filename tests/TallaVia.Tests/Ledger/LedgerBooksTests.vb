''' <summary>Adjustment entries and the cash, bank and day books.</summary>
Public Class LedgerBooksTests
    Implements IDisposable

    Public Sub New()
        ' Each test starts from its own fresh database file, so rows inserted by one test never
        ' reach another.
        FreshDatabase("LedgerBooksTests")
        ' Cash is seeded. Two parties, a bank account and an expense head, with their tables.
        Execute("insert into Ledger values(2,'Ram','Sundry Debtors','Assets','','','','01-04-2025',0,0,'')")
        Execute("insert into Ledger values(3,'Shyam','Sundry Creditors','Liabilities','','','','01-04-2025',0,0,'')")
        ' The bank ledger carries 1000 in its numeric column, which the bank book later reports as
        ' OpenDebit, and '5000' in its fifth column, which is added to the closing balance.
        Execute("insert into Ledger values(4,'SBI-C/A, 123','Cash & Bank Balances','Assets','5000','','','01-04-2025',1000,0,'')")
        Execute("insert into Ledger values(5,'Light Bill','Indirect Expenses','Expenses','','','','01-04-2025',0,0,'')")
        For i As Integer = 2 To 5
            ' Each ledger keeps its vouchers in a table named L plus its id, created here for ids
            ' 2 to 5; Cash's table is reached through LedgerId("Cash") instead.
            Execute("create table L" & i & "(vNo double primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit double,Credit double,Remark Text)")
        Next
        ' This row ties ledger 4 to bank SBI and account 123, the pair the bank book's two combos
        ' choose from.
        Execute("insert into BankMaster values(4,'SBI-C/A, 123','C/A','SBI','Main','123')")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing these windows matters because Report takes the last open RepotPRINT, and a
        ' window left from an earlier test would be read in its place.
        For Each x As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf x Is RepotPRINT Or TypeOf x Is Adjustment Or TypeOf x Is CashBook Or TypeOf x Is BankBook Or TypeOf x Is DayBook Then x.Close()
        Next
    End Sub

    Private Function Report() As DataTable
        ' The window is left open here; Dispose closes it after the test.
        Return ViewerRows(Application.OpenForms.OfType(Of RepotPRINT).Last.CRV1)
    End Function

    <Fact>
    Public Sub AdjustmentPostsBothPartiesAndIsDeletedFromTheGrid()
        ' The buyer and supplier names come from the sale and wheat tables, and the combos show
        ' them merged with the ledger parties in alphabetical order.
        Execute("insert into SaleMasterATTA(Invoice,Buyer) values(1,'Walk-in Buyer')")
        Execute("insert into WheatMaster(BILL_NO,Supplier) values(1,'Farmer Singh')")
        Dim f As New Adjustment
        f.Show()
        Assert.Equal({"Ram", "Walk-in Buyer"}, f.rBuy.Items.Cast(Of String).ToArray)
        Assert.Equal({"Farmer Singh", "Shyam"}, f.pSup.Items.Cast(Of String).ToArray)
        f.rBuy.Text = "Ram"
        f.pSup.Text = "Shyam"
        f.rdat.Value = New Date(2025, 5, 2)
        ' The first save has no amount, so it is refused with a message and nothing is written.
        f.Button2.PerformClick()
        Assert.Contains("Amount is Empty.", Messages)
        f.adjAmt.Text = "150.5"
        f.Button2.PerformClick()
        Assert.Contains("Successfully Saved.", Messages)
        Dim buyer = Query("select * from L2").Rows(0)
        ' The buyer's ledger row names the supplier and holds the amount in Credit, and the
        ' supplier's row mirrors it under Cr with the amount in Debit; both share voucher 1 and
        ' the dd-mm-yyyy date.
        Assert.Equal({"1", "02-05-2025", "Dr", "Shyam", "Adjustment", "0", "150.5"}, Enumerable.Range(0, 7).Select(Function(i) buyer(i).ToString).ToArray)
        Dim supplier = Query("select * from L3").Rows(0)
        Assert.Equal({"Cr", "Ram", "150.5", "0"}, {supplier(2).ToString, supplier(3).ToString, supplier(5).ToString, supplier(6).ToString})
        Assert.Equal("02-05-2025", Query("select VDate from Voucher where VNo=1").Rows(0)(0))

        f.disp.PerformClick()
        Assert.Equal("150.50", f.totc.Text)
        ' The fields are cleared first, so the cell click alone must refill them from grid row 0.
        f.vno.Text = ""
        f.adjAmt.Text = ""
        ClickCell(f.dg1, 0, 0)
        Assert.Equal("1", f.vno.Text)
        Assert.Equal("150.5", f.adjAmt.Text)
        f.dele.PerformClick()
        ' Deleting voucher 1 must remove both ledger rows and the voucher row, so the three counts
        ' sum to zero.
        Assert.Equal(0, Query("select * from L2").Rows.Count + Query("select * from L3").Rows.Count + Query("select * from Voucher").Rows.Count)
    End Sub

    <Fact>
    Public Sub CashBookHasTheOpeningFromEarlierVouchersAndTheClosing()
        ' Voucher 1 falls before the period and gives the 500 opening; vouchers 2 and 3 fall
        ' inside it; voucher 4 in May is outside and must not appear.
        Execute("insert into L" & LedgerId("Cash") & " values(1,'01-04-2025','Cr','Ram','Receipt',500,0,'')")
        Execute("insert into L" & LedgerId("Cash") & " values(2,'02-04-2025','Cr','Ram','Receipt',300,0,'')")
        Execute("insert into L" & LedgerId("Cash") & " values(3,'03-04-2025','Dr','Light Bill','Payment',0,120,'')")
        Execute("insert into L" & LedgerId("Cash") & " values(4,'01-05-2025','Cr','Ram','Receipt',999,0,'')")
        Dim f As New CashBook
        f.Show()
        f.dp1.Value = New Date(2025, 4, 2)
        f.dp2.Value = New Date(2025, 4, 30)
        f.print.PerformClick()
        Dim rows = Report()
        Assert.Empty(Messages)
        Assert.Equal({"2", "3"}, rows.Rows.Cast(Of DataRow).Select(Function(x) x("vNo").ToString).ToArray)
        Dim first = rows.Rows(0)
        Assert.Equal("Cash Book", first("HeadLedger"))
        Assert.Equal("02-04-2025 To 30-04-2025", first("Period"))
        Assert.Equal(500.0, CDbl(first("OpenDebit")))
        ' 500 + 300 - 120 = 680, stored in CloseCredit with 'Dr' as the books write it.
        Assert.Equal(680.0, CDbl(first("CloseCredit")))
        Assert.Equal("Dr", first("CloseDrCr"))
        Assert.Equal("Ledger", Module1.Type)
    End Sub

    <Fact>
    Public Sub CashExpenditureListsIndirectExpenseDebitsOfThePeriod()
        ' In April the two debits are 120 + 30.5 = 150.5, reported as one row for the expense
        ' head; the June payment of 70 falls outside the range.
        Execute("insert into L5 values(1,'02-04-2025','Cr','Cash','Payment',120,0,'')")
        Execute("insert into L5 values(2,'05-04-2025','Cr','Cash','Payment',30.5,0,'')")
        Execute("insert into L5 values(3,'01-06-2025','Cr','Cash','Payment',70,0,'')")
        Dim f As New CashBook
        f.Show()
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2025, 4, 30)
        f.printPur.PerformClick()
        Dim rows = Report()
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal("Light Bill", rows.Rows(0)("Buyer"))
        Assert.Equal(150.5, CDbl(rows.Rows(0)("NetAmt")))
        Assert.Equal("01-04-2025 To 30-04-2025", rows.Rows(0)("BrandName"))
        ' The expenditure list reuses the PaddySumm layout, so the head, total and period arrive
        ' in its Buyer, NetAmt and BrandName columns.
        Assert.Equal("PaddySumm", Module1.Type)
    End Sub

    <Fact>
    Public Sub BankBookPicksTheAccountShowsItsBalanceAndPrintsTheBook()
        ' The opening 1000 plus the 400 receipt minus the 150 contra gives the 1250 shown in Bal.
        Execute("insert into L4 values(1,'02-04-2025','Cr','Ram','Receipt',400,0,'')")
        Execute("insert into L4 values(2,'03-04-2025','Dr','Cash','Contra',0,150,'')")
        Dim f As New BankBook
        f.Show()
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2025, 4, 30)
        ' The bank list is clicked first, as a person would, before a bank and account are
        ' selected, and that choice sets the ledger.
        Click(f.toBan)
        f.toBan.SelectedItem = "SBI"
        f.toAcno.SelectedItem = "123"
        Assert.Equal("SBI-C/A, 123", f.leg.Text)
        Assert.True(f.rd2.Checked)
        Assert.Equal("1250", f.Bal.Text)
        f.print.PerformClick()
        Dim rows = Report()
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("SBI-C/A, 123 Book", rows.Rows(0)("HeadLedger"))
        Assert.Equal(1000.0, CDbl(rows.Rows(0)("OpenDebit")))
        ' Ledger column 4 (5000) plus the closing 1250.
        Assert.Equal("Available Balance=6250", rows.Rows(0)("Remark"))
    End Sub

    <Fact>
    Public Sub DayBookListsJournalsOfEveryLedgerButNotCashVouchers()
        ' The rows show the owning ledger's name (Ram, Shyam), not the name written in the row;
        ' the cash receipt and the May journal must both be left out.
        Execute("insert into L2 values(1,'02-04-2025','Cr','Sales','Sale Journal',800,0,'')")
        Execute("insert into L" & LedgerId("Cash") & " values(2,'02-04-2025','Cr','Ram','Receipt',300,0,'')")
        Execute("insert into L3 values(3,'03-04-2025','Dr','Purchase','Purchase Journal',0,450,'')")
        Execute("insert into L3 values(4,'04-05-2025','Dr','Purchase','Purchase Journal',0,99,'')")
        Dim f As New DayBook
        f.Show()
        f.dp1.Value = New Date(2025, 4, 1)
        f.dp2.Value = New Date(2025, 4, 30)
        f.print.PerformClick()
        Dim rows = Report()
        Assert.Empty(Messages)
        Assert.Equal({"Ram 800 0", "Shyam 0 450"}, rows.Rows.Cast(Of DataRow).Select(Function(x) x("Lname").ToString & " " & x("Debit").ToString & " " & x("Credit").ToString).ToArray)
        Assert.Equal("For the Day of 01-04-2025 To 30-04-2025", rows.Rows(0)("Period"))
        Assert.Equal("daybook", Module1.Type)
    End Sub
End Class
