''' <summary>The other voucher forms of the part, each opened as its menu button opens it.</summary>
Public Class VoucherFormsTests
    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts from this database. Book(id)
    ''' reads the ledgers back by the fixed ids given here: 3 is the vehicle, 2 the freight income,
    ''' 4 the fuel head, 5 the debtor, 6 the salary head, 7 the staff member and 10 the mill owner
    ''' account.
    ''' </summary>
    Public Sub New()
        FreshDatabase("VoucherFormsTests")
        loadTables()
        NoPrintingSystem()
        AddLedger(2, "Freight Receive", "Indirect Incomes")
        AddLedger(3, "WB 01 1234", "Vehicles")
        ' The fifth argument fills the ledger's head column. ExpenseReport groups ledgers 4 and 6
        ' under these heads, Vehicle and Salary.
        AddLedger(4, "Vehicle Fuel Expenses", "Indirect Expenses", 0, "Vehicle")
        AddLedger(5, "Ram Traders", "Sundry Debtors")
        AddLedger(6, "Staff Salary", "Indirect Expenses", 0, "Salary")
        AddLedger(7, "Mohan", "Staff")
        AddLedger(10, "MILL OWNER A/c", "Capital Account")
    End Sub

    <Fact>
    Public Sub FreightReceiptCreditsTheVehicleAndTheIncomeAndDebitsCash()
        ' MainMenu Button36 [Freight Receive].
        Dim f As New VehicleIncome
        ' These are the captions the menu button sets before showing the form. lna names the
        ' income ledger that every receipt is posted against, which is why Freight Receive appears
        ' as the contra in the vehicle and cash books.
        f.Text = "Freight Receive" : f.ti.Text = "Freight Receive" : f.lna.Text = "Freight Receive"
        f.Show()
        f.tno.Text = "WB 01 1234"
        ' Field finds the amount box by name because the form keeps it private. Each Button8 click
        ' saves one voucher, so the two clicks become voucher numbers 1 and 2.
        Field(f, "pAmt").Text = "500" : f.Button8.PerformClick()
        Field(f, "pAmt").Text = "300" : f.Button8.PerformClick()
        ' Book joins each row's columns with spaces, so the type "Receive Cash" reads as two
        ' words. The vehicle and income books carry the amount in Credit and cash carries it in
        ' Debit, while the DrCr text reads the opposite word; the test pins both.
        Assert.Equal({"1 Dr Freight Receive Receive Cash 0 500", "2 Dr Freight Receive Receive Cash 0 300"}, Book(3))
        Assert.Equal({"1 Dr WB 01 1234 Receive Cash 0 500", "2 Dr WB 01 1234 Receive Cash 0 300"}, Book(2))
        Assert.Equal({"1 Cr Freight Receive Receive Cash 500 0", "2 Cr Freight Receive Receive Cash 300 0"}, Book(LedgerId("Cash")))
        f.dp1.Value = Date.Today : f.dp2.Value = Date.Today
        ' Both vouchers carry today's date, so a period of today alone lists both and co shows 2.
        f.pShow.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.vno.Text = "1"
        ' Button6 deletes the voucher numbered in vno. Voucher 1 then leaves the cash book, which
        ' keeps only voucher 2.
        f.Button6.PerformClick()
        f.tno.Text = "No Such Truck"
        ' An unknown vehicle stops the save at a message and posts nothing. The cash book below
        ' still holds a single row.
        Field(f, "pAmt").Text = "10" : f.Button8.PerformClick()
        f.Close()
        ' Messages collects the message texts in order. The leading space of the last one is part
        ' of the form's text.
        Assert.Equal({"Save Successfully.", "Save Successfully.", "Delete Successfully.", " Vehicle Ledger Not Created. Create New Ledger."}, Messages)
        Assert.Equal({"2 Cr Freight Receive Receive Cash 300 0"}, Book(LedgerId("Cash")))
    End Sub

    <Fact>
    Public Sub VehicleExpenseDebitsVehicleAndHeadAndCreditsCash()
        ' MainMenu Button80 [Vehicle Fuel Expenses].
        Dim f As New VehicleExpense
        f.Text = "Vehicle Fuel Expenses" : f.ti.Text = "Vehicle Fuel Expenses" : f.lna.Text = "Vehicle Fuel Expenses"
        f.Show()
        f.tno.Text = "WB 01 1234"
        Field(f, "pAmt").Text = "700" : f.Button8.PerformClick()
        Field(f, "pAmt").Text = "50" : f.Button8.PerformClick()
        ' This is the reverse of a receipt: the vehicle and fuel books take 700 and 50 in Debit,
        ' and cash takes them in Credit.
        Assert.Equal({"1 Cr Vehicle Fuel Expenses Payment 700 0", "2 Cr Vehicle Fuel Expenses Payment 50 0"}, Book(3))
        Assert.Equal({"1 Cr WB 01 1234 Payment 700 0", "2 Cr WB 01 1234 Payment 50 0"}, Book(4))
        Assert.Equal({"1 Dr Vehicle Fuel Expenses Payment 0 700", "2 Dr Vehicle Fuel Expenses Payment 0 50"}, Book(LedgerId("Cash")))
        f.dp1.Value = Date.Today : f.dp2.Value = Date.Today
        f.pShow.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.vno.Text = "2"
        ' Deleting voucher 2 leaves only the 700 row in the cash book.
        f.Button6.PerformClick()
        ' The old file is removed first, so the Exists check proves the export wrote the file
        ' again.
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        EndStarted("excel.Exe")
        f.Close()
        Assert.Equal({"1 Dr Vehicle Fuel Expenses Payment 0 700"}, Book(LedgerId("Cash")))
        Assert.True(IO.File.Exists("report.xls"))
    End Sub

    <Fact>
    Public Sub SalaryPaymentPostsThreeRowsForTheMonthAndDeletes()
        ' MainMenu Button1 [Staff Salary] lists WorkerStaff names in payTo.
        Dim f As New WorkerSalary
        f.Text = "Staff Salary" : f.ti.Text = "Staff Salary" : f.lna.Text = "Staff Salary"
        ' The menu fills payTo with staff names; here Mohan is added by hand.
        f.payTo.Items.Add("Mohan")
        f.Show()
        ' cMon index 0 picks the first month. Its text becomes the voucher type of every posting,
        ' so the asserts read it back instead of naming a month.
        f.payTo.Text = "Mohan" : f.payThr.Text = "Cash" : f.cMon.SelectedIndex = 0
        Field(f, "pAmt").Text = "9000" : f.Button8.PerformClick()
        Field(f, "pAmt").Text = "1000" : f.Button8.PerformClick()
        Dim month = f.cMon.Text
        ' Each salary voucher posts three rows. Mohan's book has Debit against Cash, the salary
        ' head has Debit against Mohan, and the cash book has Credit against Staff Salary.
        Assert.Equal({"1 Cr Cash " & month & " 9000 0", "2 Cr Cash " & month & " 1000 0"}, Book(7))
        Assert.Equal({"1 Cr Mohan " & month & " 9000 0", "2 Cr Mohan " & month & " 1000 0"}, Book(6))
        Assert.Equal({"1 Dr Staff Salary " & month & " 0 9000", "2 Dr Staff Salary " & month & " 0 1000"}, Book(LedgerId("Cash")))
        f.pShow.PerformClick()
        ' Both the pShow list and the Button5 list count the same two vouchers.
        Assert.Equal("2", f.co.Text)
        f.Button5.PerformClick()
        Assert.Equal("2", f.co2.Text)
        f.vno.Text = "1"
        f.Button6.PerformClick()
        f.Close()
        Assert.Equal({"2 Cr Cash " & month & " 1000 0"}, Book(7))
        ' After voucher 1 is deleted, Mohan's book and the cash book each keep one row, voucher 2.
        Assert.Equal(1, Book(LedgerId("Cash")).Count)
    End Sub

    <Fact>
    Public Sub SalaryEditedByDoubleClickUpdatesTheVoucherAndAMissingHeadSavesNothing()
        Dim f As New WorkerSalary
        f.Text = "Staff Salary" : f.ti.Text = "Staff Salary" : f.lna.Text = "Staff Salary"
        ' payTo gets no items in this test; its Text alone names the staff ledger.
        f.Show()
        f.payTo.Text = "Mohan" : f.payThr.Text = "Cash" : f.cMon.SelectedIndex = 0
        Field(f, "pAmt").Text = "9000" : f.Button8.PerformClick()
        f.pShow.PerformClick()
        ' Double-clicking the first grid row loads voucher 1. The next save at 8000 therefore
        ' replaces it instead of adding a voucher, and the 500 save after it becomes voucher 2.
        DoubleClickRow(f.dg1, 0)
        Field(f, "pAmt").Text = "8000" : f.Button8.PerformClick()
        Field(f, "pAmt").Text = "500" : f.Button8.PerformClick()
        ' The amount is unchanged, but lna now names a ledger that does not exist. The save stops
        ' with a message, and the Voucher table stays at 2 rows.
        f.lna.Text = "Labour Salary" : f.Button8.PerformClick()
        f.Close()
        Dim month = f.cMon.Text
        Assert.Equal({"1 Cr Cash " & month & " 8000 0", "2 Cr Cash " & month & " 500 0"}, Book(7))
        Assert.Equal({"1 Dr Staff Salary " & month & " 0 8000", "2 Dr Staff Salary " & month & " 0 500"}, Book(LedgerId("Cash")))
        Assert.Equal(2, Count("select count(*) from Voucher"))
        Assert.Equal("Expense Ledger Empty/Not-Created.", Messages.Last())
    End Sub

    <Fact>
    Public Sub VehicleExpenseForAnUnknownVehicleUsesNoVoucher()
        Dim f As New VehicleExpense
        f.Text = "Vehicle Fuel Expenses" : f.ti.Text = "Vehicle Fuel Expenses" : f.lna.Text = "Vehicle Fuel Expenses"
        f.Show()
        f.tno.Text = "No Such Truck"
        ' The failed save takes no voucher number: the good save that follows is voucher 1, and
        ' the Voucher table holds one row.
        Field(f, "pAmt").Text = "10" : f.Button8.PerformClick()
        f.tno.Text = "WB 01 1234"
        Field(f, "pAmt").Text = "700" : f.Button8.PerformClick()
        f.Close()
        Assert.Equal({"Vehicle Ledger Empty/Not-Created.", "Save Successfully."}, Messages)
        Assert.Equal({"1 Cr Vehicle Fuel Expenses Payment 700 0"}, Book(3))
        Assert.Equal(1, Count("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub CashReceiptPostsBothLedgersAndTheMillOwnerRow()
        ' MainMenu Button31 [Receive ].
        Dim f As New CashReceive
        f.Show()
        ' The text in cat becomes the Category of the Mill_Owner row written with type Receipt.
        f.lna.Text = "Cash" : f.recFrom.Text = "Ram Traders" : f.cat.Text = "Sales"
        f.dAmt.Text = "400" : f.save.PerformClick()
        f.dAmt.Text = "600" : f.save.PerformClick()
        ' A blank amount yields "Empty  Amount." (two spaces) and an unknown party yields "Nobody
        ' Invalid Ledger."; neither posts anything.
        f.dAmt.Text = "" : f.save.PerformClick()
        f.recFrom.Text = "Nobody" : f.dAmt.Text = "5" : f.save.PerformClick()
        Assert.Equal({"Empty  Amount.", "Nobody Invalid Ledger."}, Messages)
        Assert.Equal({"1 Cr Ram Traders Receipt 400 0", "2 Cr Ram Traders Receipt 600 0"}, Book(LedgerId("Cash")))
        Assert.Equal({"1 Dr Cash Receipt 0 400", "2 Dr Cash Receipt 0 600"}, Book(5))
        Assert.Equal(2, Count("select count(*) from Mill_Owner where Category='Sales' and vType='Receipt'"))
        f.dp1.Value = Date.Today : f.dp2.Value = Date.Today
        f.disp.PerformClick()
        ' totD sums the listed receipts with two decimals: 400 + 600 = 1000.00.
        Assert.Equal("1000.00", f.totD.Text)
        f.recFrom.Text = "Ram Traders" : f.vno.Text = "1"
        ' The delete removes voucher 1 from the cash book, from Mill_Owner and from Voucher,
        ' leaving one row in each.
        f.dele.PerformClick()
        f.Close()
        Assert.Equal({"2 Cr Ram Traders Receipt 600 0"}, Book(LedgerId("Cash")))
        Assert.Equal(1, Count("select count(*) from Mill_Owner"))
        Assert.Equal(1, Count("select count(*) from Voucher"))
    End Sub

    <Fact>
    Public Sub MillOwnerDrawingWritesMillOwnerRowsAndShowsThemByCategory()
        ' MainMenu Button65 [MILL OWNER A/c].
        Dim f As New DrawExp
        f.CommonExp_Load(Nothing, EventArgs.Empty)
        f.Show()
        f.lna.Text = "MILL OWNER A/c"
        ' rd11 chooses Cash as the paying ledger, as the Cash contra in the mill owner's book
        ' shows.
        f.rd11.PerformClick()
        f.cat.Text = "Home" : f.dAmt.Text = "200" : f.save.PerformClick()
        f.cat.Text = "Travel" : f.dAmt.Text = "70" : f.save.PerformClick()
        Assert.Equal({"1 Cr Cash Payment 200 0", "2 Cr Cash Payment 70 0"}, Book(LedgerId("MILL OWNER A/c")))
        Assert.Equal({"1 Dr MILL OWNER A/c Payment 0 200", "2 Dr MILL OWNER A/c Payment 0 70"}, Book(LedgerId("Cash")))
        f.cat.Text = "Home"
        f.Button1.PerformClick()
        ' With category Home, Button1 lists only the 200 drawing, while Button5 lists both
        ' categories.
        Assert.Equal("1", f.co.Text)
        f.Button5.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PaymentToPartyInCashPostsBothLedgers()
        ' MainMenu Button47 [Payment].
        Dim f As New PayToParty
        f.CommonExp_Load(Nothing, EventArgs.Empty)
        f.Text = "Payment To Party" : f.ti.Text = "Payment To Party" : f.lna.Text = "" : f.lnagrp.Text = "Sundry Creditors"
        f.rd33.Visible = False
        f.Show()
        f.lna.Text = "Ram Traders"
        f.rd11.PerformClick()
        f.dAmt.Text = "1500" : f.save.PerformClick()
        f.dAmt.Text = "500" : f.save.PerformClick()
        ' refr must not add postings; each book still holds exactly the two payments.
        f.refr.PerformClick()
        f.Close()
        Assert.Equal({"1 Cr Cash Payment 1500 0", "2 Cr Cash Payment 500 0"}, Book(5))
        Assert.Equal({"1 Dr Ram Traders Payment 0 1500", "2 Dr Ram Traders Payment 0 500"}, Book(LedgerId("Cash")))
    End Sub

    <Fact>
    Public Sub ExpenseReportsSumTheExpenseLedgersOfThePeriod()
        ' Rows written straight into the ledger tables give the report data without a form. Dates
        ' are dd-MM-yyyy text: L4 (head Vehicle) has 700 in May and 50 in June, and L6 (head
        ' Salary) has 9000 in June.
        Execute("insert into L4 values(1,'10-05-2025','Cr','Cash','Payment',700,0,'')")
        Execute("insert into L4 values(2,'12-06-2025','Cr','Cash','Payment',50,0,'')")
        Execute("insert into L6 values(3,'12-06-2025','Cr','Cash','Payment',9000,0,'')")
        ' Ledger 9 has no head. Its 120 is the only figure in the by-ledger report that printPur
        ' builds.
        AddLedger(9, "Internet Expenses", "Indirect Expenses")
        Execute("insert into L9 values(4,'01-06-2025','Cr','Cash','Payment',120,0,'')")
        Dim f As New ExpenseReport
        f.Show()
        f.dp1.Value = New Date(2025, 4, 1) : f.dp2.Value = New Date(2026, 3, 31)
        f.printPur.PerformClick()
        Assert.Equal("expRepo", Module1.Type)
        Dim rows = ReportRows()
        Assert.Equal("Internet Expenses=120", String.Join(";", rows.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer").ToString & "=" & CDbl(x("NetAmt")))))
        ' Button2 groups by head: Salary is 9000, and Vehicle is 700 + 50 = 750.
        f.Button2.PerformClick()
        rows = ReportRows()
        Assert.Equal("Salary=9000;Vehicle=750", String.Join(";", rows.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer").ToString & "=" & CDbl(x("NetAmt")))))
        f.Button4.PerformClick()
        Assert.Equal("expRepoMonth", Module1.Type)
        rows = ReportRows()
        f.Close()
        Assert.Empty(Messages)
        Dim v = rows.Rows.Cast(Of DataRow).First(Function(x) x("Ledger").ToString = "Vehicle")
        Assert.Equal(700.0, CDbl(v("MAY")))
        Assert.Equal(50.0, CDbl(v("JUNE")))
        ' The month report names its columns by month, so the Vehicle row holds MAY 700, JUNE 50
        ' and TOTAL 750.
        Assert.Equal(750.0, CDbl(v("TOTAL")))
    End Sub
End Class
