''' <summary>The Ledger form: create, find, change and delete ledgers, their lists and balances, and the voucher tools.</summary>
Public Class LedgerEntryTests
    Implements IDisposable

    ''' <summary>
    ''' The form under test. Each test assigns it, directly or through Open, and Dispose closes it,
    ''' so a test that stops early does not leave a LedgerEntry open for the next test.
    ''' </summary>
    Private f As LedgerEntry

    Public Sub New()
        ' Each test of this class starts on a new database of this name, so ledgers made by one
        ' test are absent from the next. A Cash ledger is already present, as the ID check and the
        ' voucher test rely on it.
        FreshDatabase("LedgerEntryTests")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing Then f.Close()
    End Sub

    ' Opens the form as a party form does to create a ledger, and saves it.
    Private Sub Create(ByVal name As String, ByVal group As String, ByVal nature As RadioButton, Optional ByVal opDr As String = "0", Optional ByVal head As String = "")
        ' Create needs f to be shown already, since it only fills f's controls. The opening credit
        ' is always "0", so a ledger made here starts with a debit opening or none.
        nature.Checked = True
        f.leg.Text = name
        f.grp.Text = group
        f.lna.Text = head
        f.opDr.Text = opDr
        f.opCr.Text = "0"
        f.creat.PerformClick()
    End Sub

    Private Sub Open()
        ' A new form each time. The voucher test closes the old one first, so only one LedgerEntry
        ' is open at a time.
        f = New LedgerEntry
        f.Show()
    End Sub

    <Fact>
    Public Sub SaveLedgerWritesLedgerGroupAndItsTableWithTheNature()
        f = New LedgerEntry
        f.rLi.Checked = True
        f.leg.Text = "Ram Traders"
        f.grp.Text = "Sundry Creditors"
        f.Show()
        f.opDat.Value = New Date(2025, 4, 1)
        f.creat.PerformClick()
        Dim row = Query("select * from Ledger where LName='Ram Traders'").Rows(0)
        ' The new ledger takes the ID right after Cash's on this database. For example, if Cash is
        ' 1, Ram Traders is 2.
        Assert.Equal(CLng(LedgerId("Cash") + 1), CLng(row("IDno")))
        Assert.Equal("Sundry Creditors", row("gName"))
        Assert.Equal("Liabilities", row("Bal"))
        Assert.Equal("01-04-2025", row("OpenDate"))
        Assert.Equal("Liabilities", Query("select Bal from LGroup where LGroup='Sundry Creditors'").Rows(0)(0))
        ' Each ledger gets its own posting table, named "L" plus its IDno, so ID 7 gives L7. Later
        ' tests insert postings straight into these tables.
        Assert.Equal(1, Query("select name from sqlite_master where name='L" & LedgerId("Ram Traders") & "'").Rows.Count)
        Assert.Contains("Ledger Created.", Messages)
        Assert.Contains("Ram Traders", f.legL.Items.Cast(Of String))
        Assert.Contains("Sundry Creditors", f.grpL.Items.Cast(Of String))

        ' The same name again is refused.
        Create("Ram Traders", "Sundry Debtors", f.rAs)
        Assert.Contains("Ledger is Already Present.", Messages)
        ' Still one row, so the duplicate check goes by name alone.
        Assert.Equal(1, Query("select * from Ledger where LName='Ram Traders'").Rows.Count)
    End Sub

    <Fact>
    Public Sub PickedLedgerIsUpdatedAndDeleted()
        Open()
        Create("Shyam", "Sundry Debtors", f.rIn)
        ' Selecting the name in leg loads the saved ledger into the form: its IDno, group and
        ' nature radio.
        f.leg.SelectedItem = "Shyam"
        Dim id As Integer = LedgerId("Shyam")
        Assert.Equal(CStr(id), f.idno.Text)
        Assert.Equal("Sundry Debtors", f.grp.Text)
        Assert.True(f.rIn.Checked)
        f.ladd.Text = "Patna"
        f.rAs.Checked = True
        ' Update writes to the loaded IDno. Switching to rAs changes Bal to "Assets" and keeps the
        ' name.
        f.updat.PerformClick()
        Dim row = Query("select * from Ledger where IDno=" & id).Rows(0)
        Assert.Equal("Patna", row("Address"))
        Assert.Equal("Assets", row("Bal"))
        Assert.Contains("Ledger Updated.", Messages)

        ' Remove acts on the same loaded ledger. It drops both its Ledger row and its L table.
        f.remov.PerformClick()
        Assert.Equal(0, Query("select * from Ledger where IDno=" & id).Rows.Count)
        Assert.Equal(0, Query("select name from sqlite_master where name='L" & id & "'").Rows.Count)
    End Sub

    <Fact>
    Public Sub GroupsFollowTheNatureAndAGroupSetsTheNature()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs)
        Create("Light Bill", "Indirect Expenses", f.rEx)
        ' PerformClick rather than Checked, so the click handler runs and refills grp. It lists
        ' only the groups of saved ledgers with that nature; for Expenses that is just Indirect
        ' Expenses.
        f.rEx.PerformClick()
        Assert.Equal({"Indirect Expenses"}, f.grp.Items.Cast(Of String).ToArray)
        f.rAs.PerformClick()
        ' The Assets list holds Cash-in-hand (from the Cash ledger) and Sundry Debtors, in
        ' alphabetical order.
        Assert.Equal({"Cash-in-hand", "Sundry Debtors"}, f.grp.Items.Cast(Of String).ToArray)
        f.rEx.Checked = True
        ' This checks the other direction. With Expenses checked, choosing an Assets group
        ' switches the radio to Assets.
        f.grp.Items.Add("Sundry Debtors")
        f.grp.SelectedItem = "Sundry Debtors"
        Assert.True(f.rAs.Checked)
    End Sub

    <Fact>
    Public Sub LedgerListsAndAClickedRowLoadsTheLedger()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs, head:="Shyam Lal")
        Create("Mohan", "Sundry Debtors", f.rAs, head:="Shyam Lal")
        Create("Light Bill", "Indirect Expenses", f.rEx)
        ' sho lists every ledger: the three made here plus Cash gives 4 in co.
        f.sho.PerformClick()
        Assert.Equal("4", f.co.Text)
        f.grp.Text = "Sundry Debtors"
        ' grpBased filters on grp.Text, leaving Shyam and Mohan. Button10 then filters on the head
        ' typed in lna, which both of them share.
        f.grpBased.PerformClick()
        Assert.Equal("2", f.co.Text)
        f.lna.Text = "Shyam Lal"
        f.Button10.PerformClick()
        Assert.Equal("2", f.co.Text)
        ' Rows are in LName order: Mohan first.
        f.dg1.CurrentCell = f.dg1.Rows(0).Cells(1)
        f.dg1.Rows(0).Cells(1).Selected = True
        ClickCell(f.dg1, 0, 1)
        Assert.Equal("Mohan", f.leg.Text)
        Assert.Equal(CStr(LedgerId("Mohan")), f.idno.Text)
    End Sub

    <Fact>
    Public Sub HeadBalanceSumsOpeningAndPostingsPerLedger()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs, "100", "Shyam Lal")
        ' Postings go straight into Shyam's table in the order vNo, vDate, DrCr, Lname, vType,
        ' Debit, Credit, Remark: 250 in Debit here, 50 in Credit on the next row.
        Execute("insert into L" & LedgerId("Shyam") & " values(1,'02-04-2025','Cr','Cash','Sale',250,0,'')")
        Execute("insert into L" & LedgerId("Shyam") & " values(2,'03-04-2025','Dr','Cash','Receipt',0,50,'')")
        f.lna.Text = "Shyam Lal"
        ' Button11 fills LedgerPrint with one row for each ledger under the head in lna, and fills
        ' dg1 from it.
        f.Button11.PerformClick()
        Dim row = Query("select * from LedgerPrint").Rows(0)
        Assert.Equal("Shyam", row("Lname"))
        Assert.Equal(100.0, CDbl(row("OpenDebit")))
        Assert.Equal(250.0, CDbl(row("Debit")))
        Assert.Equal(50.0, CDbl(row("Credit")))
        ' CloseDebit is the 100 opening plus the 250 posted debit, 350. CloseCredit is the 0
        ' opening plus the 50 posted credit. The grid Balance is 350 − 50 = 300.
        Assert.Equal(350.0, CDbl(row("CloseDebit")))
        Assert.Equal(50.0, CDbl(row("CloseCredit")))
        Assert.Equal(300.0, CDbl(f.dg1.Rows(0).Cells("Balance").Value))
    End Sub

    <Fact>
    Public Sub HeadBalanceListsALedgerThatHasOnlyItsOpening()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs, "100", "Shyam Lal")
        f.lna.Text = "Shyam Lal"
        f.Button11.PerformClick()
        ' A ledger with no postings still gets a row, and its closing debit is just its 100
        ' opening.
        Assert.Equal(100.0, CDbl(Query("select CloseDebit from LedgerPrint where Lname='Shyam'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub VoucherToolsFindRetypeAndRemoveAVoucherEverywhere()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs)
        ' Voucher 7 is recorded in Voucher and posted in both Cash and Shyam. Voucher 8 is only in
        ' Shyam's ledger, to show the tools leave other numbers alone.
        Execute("insert into Voucher values(7,'02-04-2025')")
        Execute("insert into L" & LedgerId("Cash") & " values(7,'02-04-2025','Cr','Shyam','Receipt',100,0,'')")
        Execute("insert into L" & LedgerId("Shyam") & " values(7,'02-04-2025','Dr','Cash','Receipt',0,100,'')")
        Execute("insert into L" & LedgerId("Shyam") & " values(8,'02-04-2025','Dr','Cash','Receipt',0,5,'')")
        ' The form is reopened so the voucher tools run on a form opened after the postings exist.
        f.Close()
        Open()
        ' With no voucher number nothing can be retyped, so it is not reported as done.
        f.vty.Text = "Contra"
        ' Button8 with vno empty must not report the retype as done.
        f.Button8.PerformClick()
        Assert.DoesNotContain("'Voucher Type' Updated Successfully.", Messages)
        f.vno.Text = "7"
        ' Button5 lists in lb1 every ledger that holds voucher 7. The order is not relied on, so
        ' the names are sorted before comparing.
        f.Button5.PerformClick()
        Assert.Equal({"Cash", "Shyam"}, f.lb1.Items.Cast(Of String).OrderBy(Function(x) x).ToArray)
        f.vty.Text = "Contra"
        f.Button8.PerformClick()
        Assert.Equal("Contra", Query("select vType from L" & LedgerId("Shyam") & " where vNo=7").Rows(0)(0))
        Assert.Equal("Receipt", Query("select vType from L" & LedgerId("Shyam") & " where vNo=8").Rows(0)(0))
        ' Button4 removes voucher 7 from each listed ledger and from Voucher. Shyam is left with
        ' only voucher 8.
        f.Button4.PerformClick()
        Assert.Equal(0, Query("select * from L" & LedgerId("Cash") & " where vNo=7").Rows.Count)
        Assert.Equal(0, Query("select * from Voucher").Rows.Count)
        Assert.Equal(1, Query("select * from L" & LedgerId("Shyam")).Rows.Count)
    End Sub

    <Fact>
    Public Sub OpeningsFromLastYearNeedTheLicenceServerWhichRefuses()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs, "100")
        Execute("insert into LedgerBalance values('Shyam',900,0,'Sundry Debtors')")
        ' Button12 shows AdvisedListDele modally, and PerformClick does not return until that
        ' dialog closes. This timer ticks inside the dialog's message loop and fills and confirms
        ' the prompt.
        Dim typer As New Timer With {.Interval = 50}
        AddHandler typer.Tick, Sub()
                                   For Each d As AdvisedListDele In Application.OpenForms.OfType(Of AdvisedListDele).ToList
                                       d.pass.Text = "secret"
                                       d.ok.PerformClick()
                                   Next
                               End Sub
        typer.Start()
        f.Button12.PerformClick()
        typer.Stop()
        ' The opening fetch is refused with a message starting "Internet Connection Failure."
        Assert.Contains(Messages, Function(m) m.StartsWith("Internet Connection Failure."))
        ' Shyam's opening stays 100: the 900 in LedgerBalance was not applied.
        Assert.Equal(100.0, CDbl(Query("select OpenDebit from Ledger where LName='Shyam'").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub SumOfSelectedCellsAndExportToExcel()
        Open()
        Create("Shyam", "Sundry Debtors", f.rAs, "100.5")
        Create("Mohan", "Sundry Debtors", f.rAs, "20")
        f.sho.PerformClick()
        ' Only the two cells picked next are selected; row 0 is left out.
        f.dg1.ClearSelection()
        f.dg1.Rows(1).Cells("OpenDebit").Selected = True
        f.dg1.Rows(2).Cells("OpenDebit").Selected = True
        ' dgSum opens a Sum_Display showing the count and total of the selected cells: 100.5 + 20
        ' = 120.5 over 2 cells.
        f.dgSum.PerformClick()
        Dim s = Application.OpenForms.OfType(Of Sum_Display).Single
        Assert.Contains("Total:(2) = 120.5", s.t1.Text)
        s.Close()
        ' The old file is deleted so the lines read below come from this export.
        IO.File.Delete("report.xls")
        f.exp_excel.PerformClick()
        ' EndStarted returns the command line given to excel.Exe. It ends with the report's full
        ' path and a trailing space.
        Assert.EndsWith("excel.Exe " & IO.Path.GetFullPath("report.xls") & " ", EndStarted("excel.Exe"))
        Dim lines = IO.File.ReadAllLines("report.xls")
        ' Four lines: a header line plus Cash, Mohan and Shyam. Shyam comes last, matching the
        ' LName order.
        Assert.Equal(4, lines.Length)
        Assert.Contains("Shyam", lines(3))
    End Sub
End Class
