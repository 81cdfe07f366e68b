''' <summary>
''' The main menu: every visible entry opens its form with the presets its handler sets. The menu is
''' created but never shown (its Load ends an expired copy); each entry is clicked as a person
''' clicks it.
''' </summary>
Public Class MainMenuTests
    ''' <summary>
    ''' The menu is created but never shown. Its entries are reached by reflection and clicked in
    ''' code.
    ''' </summary>
    Private ReadOnly menu As MainMenu

    Public Sub New()
        FreshDatabase("MainMenu")
        menu = New MainMenu
    End Sub

    ' Clicks the menu entry or button of that name and returns the forms it opened. A dialog
    ' (ShowDialog) is closed as it opens, as a person would close it, and counted too.
    Private Function Click(ByVal entry As String) As List(Of Form)
        ' A snapshot of the forms open before the click, so only forms the click opens are
        ' returned.
        Dim before = Application.OpenForms.Cast(Of Form)().ToList()
        Dim dialogs As New List(Of Form)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    ' A modal form that is not in the snapshot is recorded and
                                    ' closed, so the blocking OnClick can return. MessageBoxForm
                                    ' is left alone.
                                    For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso Not before.Contains(f) AndAlso f.GetType().Name <> "MessageBoxForm").ToList()
                                        dialogs.Add(d)
                                        d.Close()
                                    Next
                                End Sub
        closer.Start()
        ' VB exposes WithEvents controls as properties, so the entry is fetched by name as an
        ' instance property, public or not.
        Dim item As Object = GetType(MainMenu).GetProperty(entry, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(menu, Nothing)
        ' This invokes the entry's protected OnClick(EventArgs), which raises Click as a real
        ' click would, for a menu item and a button alike.
        item.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, New Type() {GetType(EventArgs)}, Nothing).Invoke(item, New Object() {EventArgs.Empty})
        closer.Stop()
        ' Dialogs come first, then the new forms still open, so opened(0) is the first form the
        ' entry brought up.
        Return dialogs.Concat(Application.OpenForms.Cast(Of Form)().Where(Function(f) Not before.Contains(f))).ToList()
    End Function

    Private Shared Sub CloseAll(ByVal forms As List(Of Form))
        For Each f In forms
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub EveryVisibleEntryOpensItsForm()
        ' Each comma-separated pair is an entry name and the type name of the form it should open.
        Dim entries As String = "
            DataBackupToolStripMenuItem backup, DeliveryOrderHandleToolStripMenuItem BSdisplay,
            VoucherToolStripMenuItem LedgerEntry, ArrivalReportToolStripMenuItem PLdisplay,
            AdviceListEntryOrEditToolStripMenuItem LedgerEntry, SupportToolStripMenuItem Developer,
            Button24 CommonExp, Button3 CommonExp, Button5 CommonExp, Button15 CommonExp, Button12 CommonExp,
            Button23 CommonExp, Button31 CashReceive, AdviseListToolStripMenuItem CashBook,
            BankBookToolStripMenuItem BankBook, Button33 CommonExp, Button34 CommonExp, Button1 WorkerSalary,
            Button17 CommonExp, Button6 CommonExp, Button22 CommonExp, Button16 CommonExp, Button13 CommonExp,
            Button29 CommonExp, Button27 CommonExp, Button7 CommonExp, Button19 PurchasePaddys,
            Button20 BagHandle, Button36 VehicleIncome, Button42 CashWithdrawl, Button43 BankDeposit,
            Button41 BankAccHandle, Button44 SetOpening, Button47 PayToParty, Button11 CommonExp,
            Button55 CommonExp, Button56 SaleOthersAtta, Button53 GatePassToday, Button39 MillingProcess,
            Button58 BankToBankTranfer, Button62 CommonExp, Button63 CommonExp, Button64 BankDeposit,
            CashToolStripMenuItem DailySheetCash, RiceOthersToolStripMenuItem PurchaseRice,
            PaddyToolStripMenuItem PurchasePaddys, BankToolStripMenuItem DailySheetBank,
            StockToolStripMenuItem stock, Button68 SaleOthersAttaComp, Button70 SaleOthersAttaRetu,
            Button71 PurchasePaddysRetu, DailySheetToolStripMenuItem1 DailySheet,
            CreditNoteRegisterToolStripMenuItem CreditNoteReg, DebitNoteRegisterToolStripMenuItem DebitNoteReg,
            SalesRegisterToolStripMenuItem SaleRegist, PurchaseRegisterToolStripMenuItem PurchaseRegist,
            BillsReceivableToolStripMenuItem DueRece, BillsPayableToolStripMenuItem DuePay,
            Button83 BankDepositAttaParty, Button82 PayToPartyWheat, Button80 VehicleExpense,
            Button79 VehicleExpense, Button81 VehicleExpense, Button77 WorkerSalary, Button78 WorkerSalary,
            Button84 WorkerSalary, StaffEntryToolStripMenuItem1 WorkerStaff, DriverEntryToolStripMenuItem1 WorkerDriver,
            LabourEntryToolStripMenuItem1 WorkerLabour, SalesmanEntryToolStripMenuItem1 WorkerSalesman,
            Button86 SaudaSale, Button85 SaudaPur, Button87 Adjustment, Button88 SaleOthersAttaGST,
            Button89 SaleOthersAttaRetuGST, Button90 BankDepositAttaPartyGST, Button73 SaleOthers,
            MonthwiseExpensesToolStripMenuItem ExpenseReport, Button91 CommonExp, Button92 SaleOthersAttaGSTBoS,
            Button94 DashSaleSauda, Button93 DashPurSauda"
        Dim wrong As New List(Of String)
        For Each pair In entries.Split(","c)
            Dim p = pair.Trim().Split(" "c)
            Dim opened = Click(p(0))
            ' Only the first opened form's type is checked. Mismatches are gathered, not asserted
            ' one by one, so a single run reports every wrong entry with the forms it did open.
            If opened.Count = 0 OrElse opened(0).GetType().Name <> p(1) Then wrong.Add(p(0) & " -> " & String.Join("/", opened.Select(Function(f) f.GetType().Name)))
            CloseAll(opened)
        Next
        Assert.Empty(wrong)
    End Sub

    <Fact>
    Public Sub ExpenseAndBankEntriesSetTheirCaptionsAndOptions()
        Dim opened = Click("Button24")
        Dim exp = CType(opened(0), CommonExp)
        ' The expense name "Internet Expenses" goes to the caption, the ti title and lna alike.
        Assert.Equal(New String() {"Internet Expenses", "Internet Expenses", "Internet Expenses"}, {exp.Text, exp.ti.Text, exp.lna.Text})
        CloseAll(opened)

        opened = Click("Button43")
        Dim neft = CType(opened(0), BankDeposit)
        Assert.False(neft.rd11.Visible)
        Assert.True(neft.rd22.Checked)
        Assert.True(neft.PanelBankFrom.Visible)
        CloseAll(opened)
        ' A withdrawal and a transfer show the cheque panel too.
        For Each b In {"Button42", "Button58"}
            opened = Click(b)
            Assert.True(CType(opened(0), BankDeposit).PanelBankFrom.Visible, b)
            CloseAll(opened)
        Next

        opened = Click("Button64")
        Dim cash = CType(opened(0), BankDeposit)
        Assert.False(cash.rd22.Visible)
        Assert.False(cash.PanelBankFrom.Visible)
        Assert.True(cash.rd11.Visible)
        CloseAll(opened)
    End Sub

    <Fact>
    Public Sub SalaryEntriesListTheirWorkers()
        For Each w In {"WorkerStaff Ravi", "WorkerLabour Hari", "WorkerDriver Mohan", "WorkerSales Sita"}
            Dim p = w.Split(" "c)
            ' One worker goes into each table; salesmen live in WorkerSales.
            Execute("insert into " & p(0) & "(IdNo,WName) values(1,'" & p(1) & "')")
        Next
        For Each b In {"Button1 Staff_Salary Ravi", "Button77 Labour_Salary Hari", "Button78 Driver_Salary Mohan", "Button84 Salesman_Expenses Sita"}
            Dim p = b.Split(" "c)
            Dim opened = Click(p(0))
            Dim f = CType(opened(0), WorkerSalary)
            ' Underscores in the list stand for spaces in the expected title, so Staff_Salary
            ' means "Staff Salary".
            Assert.Equal(p(1).Replace("_", " "), f.ti.Text)
            ' payTo lists exactly the one worker of the matching table.
            Assert.Equal(New Object() {p(2)}, f.payTo.Items.Cast(Of Object)().ToArray())
            CloseAll(opened)
        Next
    End Sub

    <Fact>
    Public Sub RefreshMarksEveryUserUnused()
        Execute("insert into PASSWORD values('admin','x','y')")
        ' The Refresh entry sets useStatus to "n" on the PASSWORD row.
        Click("RefreshToolStripMenuItem")
        Assert.Equal("n", Query("select useStatus from PASSWORD").Rows(0)(0))
        Assert.Contains("Refreshing Done.", Messages)
    End Sub

    <Fact>
    Public Sub StoreManagementAndChallanStartTheirPrograms()
        For Each entry In {"Button57 StoreApp", "ChallanToolStripMenuItem FlourMill2324OnlySaleChallan"}
            Dim p = entry.Split(" "c)
            Click(p(0))
            ' A non-null command line shows the program was started under that exe name.
            Assert.NotNull(EndStarted(p(1) & ".exe"))
        Next
        ' Neither entry showed a message.
        Assert.Empty(Messages)
    End Sub
End Class
