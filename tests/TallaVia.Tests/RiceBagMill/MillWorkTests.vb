''' <summary>The mill labour work memo (MillWork), opened as the menu's Button51 opens it.</summary>
Public Class MillWorkTests
    Public Sub New()
        FreshDatabase("MillWork")
        ' The ledger ids are used later as table names, so L3 is Loading's ledger and L4 is
        ' Stitching's. The agents sit under Sundry Creditors and the works under Direct Expenses.
        AddTraderLedger(2, "Ramu Agent", "Sundry Creditors")
        AddTraderLedger(3, "Loading", "Direct Expenses")
        AddTraderLedger(4, "Stitching", "Direct Expenses")
        AddTraderLedger(5, "Kalu Agent", "Sundry Creditors")
        ' MillWorkBng pairs a work name with its rate, and the form fills the amount from it: 200
        ' Loading at 2.5 is 500.00, and 100 Stitching at 1.5 is 150.00, as Work asserts.
        Execute("insert into MillWorkBng values('Loading',2.5)")
        Execute("insert into MillWorkBng values('Stitching',1.5)")
    End Sub

    ''' <summary>
    ''' Builds a memo dated the given day of March 2026 with two works, 300 in number and 650 in
    ''' amount. The master is saved before any work is added, and charge goes into OtherAmt1 first.
    ''' Kalu's memo with charge 50 later shows a final amount of 700.00 (650 + 50).
    ''' </summary>
    Private Function Memo(ByVal agent As String, ByVal day As Integer, Optional ByVal charge As String = "0") As MillWork
        Dim f As New MillWork
        f.Show()
        f.cdat.Value = New Date(2026, 3, day)
        f.rd33.PerformClick()
        f.cBuy.Text = agent
        f.OtherAmt1.Text = charge
        f.saveMaster.PerformClick()
        Work(f, "Loading", "200", "500.00")
        Work(f, "Stitching", "100", "150.00")
        Return f
    End Function

    ''' <summary>Picks the work (its rate comes with it) and types the number of works.</summary>
    Private Sub Work(ByVal f As MillWork, ByVal w As String, ByVal n As String, ByVal amount As String)
        ' Picking the work brings its rate, so typing the number alone is enough for the amount to
        ' be filled.
        f.comm.Text = w
        f.bag.Text = n
        Assert.Equal(amount, f.amt.Text)
        ' Raises the amount box's Leave handler through reflection, as tabbing out would, so its
        ' handling runs before the item is saved.
        LeaveBox(f.amt)
        ' TyNa is stored as the item's BrandName.
        f.TyNa.Text = "Bag"
        f.bsave_1.PerformClick()
    End Sub

    <Fact>
    Public Sub SavedWorkHoldsItsItemsAndPostings()
        Dim f = Memo("Ramu Agent", 2)
        ' The totals are sums over the saved items: 200 + 100 = 300 works and 500 + 150 = 650.
        Assert.Equal("300", f.totQ.Text)
        Assert.Equal("650", f.totB.Text)
        f.Close()
        Assert.Equal({" Successfully Saved Data.", " Successfully Saved Data."}, Messages.ToArray)
        Assert.Equal("Ramu Agent|1", Scalar("select printf('%s|%g', Buyer, vNo) from MillWorkMaster where Challan=1"))
        ' printf's %g drops trailing zeros, so 2.5 and 500 compare as text without decimals.
        Assert.Equal("Loading|200|2.5|500|Bag", Scalar("select printf('%s|%g|%g|%g|%s', WorkName, Bags, Rate, Amount, BrandName) from MillWorkItem where WorkName='Loading'"))
        ' The work's ledger row is a Cr entry naming the agent. Stitching's own ledger carries its
        ' 150 as a debit.
        Assert.Equal("Cr|Ramu Agent|Payment Journal", Scalar("select DrCr||'|'||Lname||'|'||vType from L3"))
        Assert.Equal(150.0, CDbl(Scalar("select Debit from L4")))
    End Sub

    <Fact>
    Public Sub WorkNeedsAKnownAgentAndAWorkWithALedger()
        Dim f As New MillWork
        f.Show()
        f.rd33.PerformClick()
        f.cBuy.Text = "Nobody"
        ' The first save is refused because "Nobody" has no ledger, and only the second save makes
        ' a master.
        f.saveMaster.PerformClick()
        f.cBuy.Text = "Ramu Agent"
        f.saveMaster.PerformClick()
        Execute("insert into MillWorkBng values('Sweeping',1)")
        ' The combo was filled when the form opened, before Sweeping was inserted, so it is added
        ' to the list by hand.
        f.comm.Items.Add("Sweeping")
        f.comm.Text = "Sweeping"
        f.bag.Text = "10"
        f.bsave_1.PerformClick()
        f.Close()
        Assert.Equal({"Agent is New One. At first Create its Ledger.", "Sweeping Invalid Ledger. Create New Ledger."}, Messages.ToArray)
        ' Sweeping has a rate but no ledger, so its item is refused, and only the one master from
        ' the second save exists.
        Assert.Equal(1L, Scalar("select count(*) from MillWorkMaster"))
    End Sub

    <Fact>
    Public Sub BrowsedMemoShowsItsFinalAndDeletesTakeTheirPostings()
        Memo("Kalu Agent", 1, "50").Close()
        Dim f = Memo("Ramu Agent", 2)
        ' Memo 2 is still open, so row 0 is its Loading line, and deleting it leaves only
        ' Stitching's 150 in the total.
        DoubleClickRow(f.dg1, 0)
        f.delete_item.PerformClick()
        Assert.Equal("150", f.totB.Text)
        Dim works = "select vNo from L" & LedgerId("Loading") & " union all select vNo from L" & LedgerId("Stitching")
        ' The rows left are Kalu's two work postings plus Ramu's Stitching: three in all.
        Assert.Equal(3L, Scalar("select count(*) from (" & works & ")"))
        f.cNo.Text = "1"
        ' Loading memo 1 by number shows its final amount, 650 of works plus the 50 charge.
        Assert.Equal("700.00", f.fAmt.Text)
        f.cDELETE.PerformClick()
        f.Close()
        ' Memo 2 and its Stitching (voucher 2) are all that stay.
        Assert.Equal({"2", "2", "2", "2"}, Col(Query("select Challan as x from MillWorkMaster union all select Challan from MillWorkItem union all select VNo from Voucher union all " & works), "x"))
    End Sub

    <Fact>
    Public Sub ReportsOfWorksAgentsCostRatesAndSummary()
        Memo("Ramu Agent", 2).Close()
        Memo("Kalu Agent", 9).Close()
        Dim f As New MillWork
        f.Show()
        ' The period reports read dp1 and dp2, and both memos (2 and 9 March) fall inside.
        f.dp1.Value = New Date(2026, 3, 1)
        f.dp2.Value = New Date(2026, 3, 31)
        Dim rows = Report(Sub() f.totPeri.PerformClick(), "MillWork")
        ' The period report has four rows: two memos with two works each.
        Assert.Equal(4, rows.Rows.Count)
        Assert.Equal("", rows.Rows(0)("Buyer"))
        Assert.Equal("01-03-2026 To 31-03-2026", rows.Rows(0)("InvoiceDetails"))
        f.cBuy.Text = "Kalu Agent"
        ' For the seller report, cBuy selects Kalu's memo only, giving its two work rows.
        Assert.Equal(2, Report(Sub() f.totSeller.PerformClick(), "MillWork").Rows.Count)
        f.comm1.Text = "Loading"
        ' The Loading report has one Loading row from each memo.
        Assert.Equal(2, Report(Sub() f.totType.PerformClick(), "MillWork").Rows.Count)
        rows = Report(Sub() f.Button5.PerformClick(), "MillWorkRate")
        ' The rate report groups Loading across both memos: 200 + 200 = 400 bags and 500 + 500 =
        ' 1000.
        Assert.Equal("Loading|2.5|400|1000", String.Join("|", rows.Rows(0)("WorkName"), rows.Rows(0)("Rate"), rows.Rows(0)("Bags"), rows.Rows(0)("Amount")))
        rows = Report(Sub() f.Button6.PerformClick(), "MillWorkSumm")
        ' The summary has one row per agent, each with the 650 of its memo.
        Assert.Equal("Kalu Agent|650;Ramu Agent|650", String.Join(";", rows.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer") & "|" & x("Amount"))))
        f.Close()
    End Sub

    <Fact>
    Public Sub DeleteThatFailsPartwayDeletesNothing()
        Memo("Ramu Agent", 2).Close()
        Dim f As New MillWork
        f.Show()
        f.cNo.Text = "1"
        ' The voucher number box cleared: the deletes by voucher fail, after the master's.
        f.vno.Text = ""
        f.cDELETE.PerformClick()
        f.Close()
        Assert.Equal("Duplicate Challanor Empty Data or Improper Data Enter. Check Properly.", Messages.Last)
        ' The counts 1|2|1 show that the master, both items and the Loading posting all remain, so
        ' the master's delete, which ran first, did not persist.
        Assert.Equal("1|2|1", Scalar("select (select count(*) from MillWorkMaster)||'|'||(select count(*) from MillWorkItem)||'|'||(select count(*) from L" & LedgerId("Loading") & ")"))
    End Sub

    ''' <summary>Runs the click and returns the rows of the report window it opened.</summary>
    Private Function Report(ByVal click As Action, ByVal typ As String) As DataTable
        ' The click must set Module1.Type to the expected report name. The newest RepotPRINT
        ' window is read through its viewer and closed, so later reports in the same test open
        ' their own.
        click()
        Assert.Equal(typ, Module1.Type)
        Dim p = Application.OpenForms.OfType(Of RepotPRINT).Last
        Dim rows = ViewerRows(p.CRV1)
        p.Close()
        Return rows
    End Function
End Class
