''' <summary>What every sale form does alike: a new invoice after a finalized one, and the lists and fields its events fill.</summary>
Public Class SaleFormTests
    Implements IDisposable

    ''' <summary>No job may end in an error message (the forms show the exception text).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit builds a fresh instance for each fact and disposes it afterwards, so this check
        ' runs after every test. It fails if any collected message carries exception text, even
        ' one from a step the test itself never asserted on.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
    End Sub

    ''' <summary>
    ''' Each fact gets its own "SaleForm" database with buyer ledger 2 (with an address) and
    ''' commodity ATTA on ledger 4, so no test sees another's invoices.
    ''' </summary>
    Public Sub New()
        FreshDatabase("SaleForm")
        AddBuyerLedger(2, "Ram", "Park Street")
        AddCommodity(4, "ATTA")
    End Sub

    ''' <summary>Invoice for Ram after clicking button b: 100 Kg of ATTA at 16, discount d (none typed when 0), paid in cash (to the buyer where the form hides the choice), finalized.</summary>
    Private Sub CashInvoice(ByVal f As Form, ByVal b As String, ByVal d As Double)
        ' Button b is either "new_inv" or "cnew". Both must clear the form left by the previous
        ' invoice.
        Ctl(f, b).PerformClick()
        Ctl(f, "cdat").Text = "05-01-2026"
        Ctl(f, "bNam").SelectedItem = "Ram"
        ' The invoice header has to be saved before an item line can be added to it.
        Ctl(f, "saveMaster").PerformClick()
        ' 100 Kg at 16 gives a line amount of 100 × 16 = 1600. The 2 bags do not enter the amount
        ' because the quantity is typed.
        AddItem(f, "ATTA", "ATTA - 50 Kg", 2, 100, 16)
        ' With d = 0 the discount field is neither typed nor left. Any discount the form still
        ' shows from the previous invoice therefore stays there for the assertions to catch.
        If d <> 0 Then
            Ctl(f, "sless").Text = d
            Raise(Ctl(f, "sless"), "Leave")
        End If
        Ctl(f, "rd11").PerformClick()
        Ctl(f, "finalS").PerformClick()
    End Sub

    <Fact>
    Public Sub NewInvoiceStartsEmptyAfterAFinalizedOne()
        For Each f As Form In New Form() {New SaleOthersAtta, New SaleOthersAttaComp, New SaleOthersAttaGST, New SaleOthersAttaGSTBoS}
            ' Derives the master table from the form's type name. SaleOthersAttaGSTBoS becomes
            ' SaleMasterATTAGSTBoS, and SaleOthersAttaComp becomes SaleMasterATTAComp.
            Dim master As String = f.GetType().Name.Replace("SaleOthers", "SaleMaster").Replace("Atta", "ATTA")
            f.Show()
            ' The first invoice carries a 100.4 discount, leaving state behind that the following
            ' invoices must not inherit.
            CashInvoice(f, "new_inv", 100.4)
            For Each b As String In New String() {"new_inv", "cnew"}
                ' Cleared so that the success message asserted below can only come from this
                ' invoice.
                Messages.Clear()
                CashInvoice(f, b, 0)
                Dim m = Query("select NetAmt, VNo, Discount, Ledger from " & master & " where Invoice=" & Ctl(f, "cNo").Text)
                ' 1600 net with 0 discount shows that the previous invoice's 100.4 was not applied
                ' again.
                Assert.Equal(1600.0, CDbl(m.Rows(0)("NetAmt")))
                Assert.Equal(0.0, CDbl(m.Rows(0)("Discount")))
                ' The buyer's ledger table is L plus the ledger id. Its row for this voucher must
                ' be debited with the same 1600.
                Assert.Equal(1600.0, CDbl(Query("select Debit from L" & LedgerId(m.Rows(0)("Ledger")) & " where vNo=" & m.Rows(0)("VNo")).Rows(0)(0)))
                ' The count drops the grid's blank new-row, leaving exactly this invoice's one
                ' line and none from before.
                Assert.Equal(1, CType(Ctl(f, "dg1"), DataGridView).Rows.Count - 1)
                Assert.Contains(" Successfully Finalized Invoice.", Messages)
            Next
            f.Close()
        Next
    End Sub

    <Fact>
    Public Sub ListsAreReadAtTheClickAndPicksFillTheirFields()
        Dim f As New SaleOthersAttaGST
        f.Show()
        ' A second form saves invoice 1 after f is already open. f's invoice list can only contain
        ' "1" if it is read at the click.
        Dim other As New SaleOthersAttaGST
        other.Show()
        NewInvoice(other, "Ram", "05-01-2026")
        other.Close()
        ' The bank row and both commodities are inserted after f was shown, for the same reason.
        Execute("insert into BankMaster values(1,'SBI-C/A, 111','C/A','SBI','Park','111')")
        Execute("insert into Commo values('MAIDA',31.5,0,'01-04-2025',0)")
        Execute("insert into Commo values('BRAN',12,0,'01-04-2025',0)")
        Raise(f.cNo, "Click")
        Assert.Contains("1", f.cNo.Items.Cast(Of String))
        Raise(f.toBan, "Click")
        Assert.Contains("SBI", f.toBan.Items.Cast(Of String))
        Raise(f.comm, "Click")
        ' Picking a commodity copies its Commo rate into srat; the row inserted above gives 31.5.
        ' The bran panel stays hidden for anything but BRAN.
        f.comm.SelectedItem = "MAIDA"
        Assert.Equal("31.5", f.srat.Text)
        Assert.False(f.PanBran.Visible)
        f.comm.SelectedItem = "BRAN"
        Assert.Equal("12", f.srat.Text)
        Assert.True(f.PanBran.Visible)
        f.Close()
        Dim b As New SaleOthersAttaGSTBoS
        b.Show()
        Execute("insert into BankMaster values(2,'UCO-OD, 222','OD','UCO','Park','222')")
        Raise(b.toBan, "Click")
        Assert.Contains("UCO", b.toBan.Items.Cast(Of String))
        b.Close()
        Dim c As New SaleOthersAttaComp
        c.Show()
        ' Picking the buyer fills the address from the Ledger row that the constructor created.
        c.bNam.SelectedItem = "Ram"
        Assert.Equal("Park Street", c.bAdd.Text)
        c.Close()
    End Sub

    <Fact>
    Public Sub TaxAmountsAndBranFiguresGiveTheTotals()
        Dim f As New SaleOthersAttaGST
        f.Show()
        NewInvoice(f, "Ram", "05-01-2026")
        f.sTy.SelectedItem = "ATTA - 1 Kg Pkt"
        ' 100 packets at 10 come to 1000. The unit carries 2.5% CGST plus 2.5% SGST, so 1000 + 50
        ' = 1050.
        AddItem(f, "ATTA", "ATTA - 1 Kg Pkt", 100, 0, 10)
        Assert.Equal("1050", f.fAmt.Text)
        f.CGSTamt.Text = "30"
        ' Typing CGST 30 leaves SGST at 25, so the total tax is 30 + 25 = 55 and the final amount
        ' 1000 + 55 = 1055.
        Assert.Equal("55", f.ttax.Text)
        Assert.Equal("1055", f.fAmt.Text)
        ' The bran figures change net1, and the tax is worked out again from net.
        f.foil.Text = "24.65"
        Assert.Equal("50", f.net1.Text)
        ' Recomputing from net discards the typed 30 and restores 2.5% of 1000 = 25.00, bringing
        ' the final amount back to 1050.
        Assert.Equal("25.00", f.CGSTamt.Text)
        Assert.Equal("1050", f.fAmt.Text)
        ' The typed state is echoed into the lna label.
        f.state.Text = "Bihar"
        Assert.Equal("Bihar", f.lna.Text)
        f.Close()
    End Sub
End Class
