''' <summary>
''' The sales register (SaleRegist), the credit note register (CreditNoteReg) and receipts against
''' GST invoices (BankDepositAttaPartyGST), on Ram's GST invoices 1 (1050) and 2 (630) and Shyam's
''' NonGST invoice 1 (6000), all of January 2026.
''' </summary>
Public Class SaleRegisterReceiptTests
    Implements IDisposable

    ''' <summary>No job may end in an error message (the forms show the exception text).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit calls Dispose after every test, so each test is also checked for an exception text
        ' among the messages.
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
    End Sub

    ''' <summary>
    ''' Ram is ledger 2, Shyam is ledger 3 and ATTA is commodity 4. The GST invoices are 40 packets
    ''' at 25 (1000, net 1050) and 20 at 30 (600, net 630). The NonGST invoice is 4 bags of 50 Kg,
    ''' so 200 kg at 30 for 6000.
    ''' </summary>
    Public Sub New()
        FreshDatabase("SaleRegisterReceipt")
        AddBuyerLedger(2, "Ram", "Park Street")
        AddBuyerLedger(3, "Shyam")
        AddCommodity(4, "ATTA")
        Dim g As New SaleOthersAttaGST
        g.Show()
        GstInvoice(g, "05-01-2026", 40, 25)
        GstInvoice(g, "07-01-2026", 20, 30)
        g.Close()
        Dim s As New SaleOthersAtta
        s.Show()
        NewInvoice(s, "Shyam", "06-01-2026")
        AddItem(s, "ATTA", "ATTA - 50 Kg", 4, 0, 30)
        s.Close()
        ' Messages is cleared so each test sees only what its own steps report.
        Messages.Clear()
    End Sub

    Private Sub GstInvoice(ByVal g As SaleOthersAttaGST, ByVal dat As String, ByVal pkts As Double, ByVal rate As Double)
        NewInvoice(g, "Ram", dat)
        ' Clearing the selection first makes the SelectedItem assignment a real change, so the
        ' form's selection handling runs even when that item was already selected.
        g.sTy.SelectedIndex = -1
        g.sTy.SelectedItem = "ATTA - 1 Kg Pkt"
        AddItem(g, "ATTA", "ATTA - 1 Kg Pkt", pkts, 0, rate)
    End Sub

    Private Function Register() As SaleRegist
        Dim f As New SaleRegist
        f.Show()
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "31-01-2026"
        Return f
    End Function

    <Fact>
    Public Sub SalesRegisterDetailsListEveryItemOfThePeriod()
        Dim f = Register()
        f.Button7.PerformClick()
        ' The detail report has one row per invoice line. Shyam's row shows the 200 kg worked out
        ' from his bags.
        Dim rows = ReportRows()
        Assert.Equal(3, rows.Rows.Count)
        Assert.Equal(New String() {"Ram", "Ram", "Shyam"}, rows.Rows.Cast(Of DataRow).Select(Function(x) x("Buyer").ToString).ToArray)
        Assert.Equal(200.0, CDbl(rows.Rows(2)("Qty")))
        Assert.Equal("01-01-2026  To  31-01-2026", rows.Rows(0)("Note1"))
        ' Moving the end of the period to 5 January leaves only Ram's first invoice.
        f.dp2.Text = "05-01-2026"
        f.Button7.PerformClick()
        Assert.Equal(1, ReportRows().Rows.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub SalesRegisterSummaryHasOneRowPerInvoice()
        Dim f = Register()
        f.BillSumm.PerformClick()
        Dim rows = ReportRows()
        Assert.Equal(3, rows.Rows.Count)
        ' The summary has one row per invoice, in date order: 5, 6 and 7 January.
        Assert.Equal(New Double() {1050, 6000, 630}, rows.Rows.Cast(Of DataRow).Select(Function(x) CDbl(x("NetAmt"))).ToArray)
        f.Close()
    End Sub

    <Fact>
    Public Sub SalesRegisterPartyBasedTotalsEachBuyer()
        Dim f = Register()
        f.Button1.PerformClick()
        Dim rows = ReportRows()
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal("Ram", rows.Rows(0)("Buyer"))
        ' Ram's two invoices are totalled: 1050 + 630 = 1680 in amount, and 40 + 20 = 60 packets.
        Assert.Equal(1680.0, CDbl(rows.Rows(0)("Amount")))
        Assert.Equal(60.0, CDbl(rows.Rows(0)("Qty")))
        Assert.Equal(6000.0, CDbl(rows.Rows(1)("Amount")))
        f.Close()
    End Sub

    ''' <summary>A return against invoice 1 of the form's invoices: the first line, with qty kg.</summary>
    Private Sub SaleReturn(ByVal f As Form, ByVal dat As String, ByVal qty As Double)
        ' The control lookups by name let the same steps drive both return forms, NonGST and GST.
        f.Show()
        Ctl(f, "cNo1").SelectedItem = "1"
        Ctl(f, "Button3").PerformClick()
        Ctl(f, "cdat").Text = dat
        Ctl(f, "saveMaster").PerformClick()
        DoubleClickRow(Ctl(f, "dg1"), 0)
        Ctl(f, "sqt").Text = qty
        ' Raising the rate box's Leave handler works out the line amount from the typed quantity
        ' before the item is saved.
        Raise(Ctl(f, "srat"), "Leave")
        Ctl(f, "bsave_1").PerformClick()
        f.Close()
    End Sub

    <Fact>
    Public Sub CreditNoteRegisterListsTheSaleReturnsOfBothKinds()
        ' 50 kg back at 30 gives 1500; 4 packets back at 25 gives 100.
        SaleReturn(New SaleOthersAttaRetu, "10-01-2026", 50)
        SaleReturn(New SaleOthersAttaRetuGST, "12-01-2026", 4)
        ' A bare WheatMasterRetu row inside the period adds no row here: only the two atta returns
        ' are listed.
        Execute("insert into WheatMasterRetu(Return_NO,Return_Dat) values(1,'11-01-2026')")
        Dim f As New CreditNoteReg
        f.Show()
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "31-01-2026"
        f.print.PerformClick()
        Dim rows = ReportRows()
        Assert.Equal(2, rows.Rows.Count)
        Assert.Equal(1500.0, CDbl(rows.Rows(0)("Amount")))
        Assert.Equal(100.0, CDbl(rows.Rows(1)("Amount")))
        Assert.Equal("01-01-2026 To 31-01-2026", rows.Rows(1)("Note1"))
        ' Ending the period on 11 January keeps the 10 January return and drops the GST return of
        ' the 12th.
        f.dp2.Text = "11-01-2026"
        ' Summary and Details are hidden in the owner's designer; the test shows them to click.
        f.Button1.Visible = True
        f.Button1.PerformClick()
        rows = ReportRows()
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal(1500.0, CDbl(rows.Rows(0)("NetAmt")))
        f.Button2.Visible = True
        f.Button2.PerformClick()
        Assert.Equal(50.0, CDbl(ReportRows().Rows(0)("Qty")))
        f.Close()
    End Sub

    ''' <summary>The receipt form with Ram picked and invoice inv chosen.</summary>
    Private Function Receipt(ByVal inv As String) As BankDepositAttaPartyGST
        Dim f As New BankDepositAttaPartyGST
        f.Show()
        f.recFrom.SelectedItem = "Ram"
        ' The due list holds the invoice numbers as Long values, so the selection must be a Long
        ' too.
        f.cNoDue.SelectedItem = CLng(inv)
        Return f
    End Function

    Private Sub Receive(ByVal f As BankDepositAttaPartyGST, ByVal amt As Double)
        ' rd11 files the receipt against Cash, which is the ledger the receipt row and postings
        ' name.
        f.rd11.PerformClick()
        f.dDat.Text = "15-01-2026"
        f.dAmt.Text = amt
        f.save.PerformClick()
    End Sub

    <Fact>
    Public Sub DueOfAnInvoiceIsItsNetAmountLessItsReceipts()
        Dim f = Receipt("1")
        ' Only Ram's GST invoices are offered, and choosing one shows its date and its full net as
        ' due.
        Assert.Equal(New Object() {1L, 2L}, f.cNoDue.Items.Cast(Of Object).ToArray)
        Assert.Equal("05-01-2026", f.cdat.Text)
        Assert.Equal("1050.00", f.dueAmt.Text)
        Receive(f, 400)
        ' Selecting another invoice and then back reruns the due calculation: 1050 − 400 = 650.
        f.cNoDue.SelectedItem = 2L
        f.cNoDue.SelectedItem = 1L
        Assert.Equal("650.00", f.dueAmt.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceiptPostsCashAndBuyerAndIsShown()
        Dim f = Receipt("2")
        Receive(f, 630)
        Assert.Contains(" Successfully Saved.", Messages)
        ' The receipt takes voucher 1 here, because nothing in this setup was finalized.
        Assert.Equal(1, Count("select count(*) from Voucher where VNo=1 and VDate='15-01-2026'"))
        Dim cash = Query("select DrCr, Lname, vType, Debit from L" & LedgerId("Cash") & " where vNo=1")
        Assert.Equal("Ram", cash.Rows(0)("Lname"))
        Assert.Equal(630.0, CDbl(cash.Rows(0)("Debit")))
        ' Cash is debited and Ram's ledger credited with the same 630, both under the receipt's
        ' voucher.
        Assert.Equal(630.0, CDbl(Query("select Credit from L2 where vNo=1").Rows(0)(0)))
        Dim rece = Query("select Invoice, Buyer, ReceDate, ReceAmt, Ledger, VNo from SaleMasterATTAReceGST")
        Assert.Equal(New Object() {2.0, "Ram", "15-01-2026", 630.0, "Cash", 1.0}, rece.Rows(0).ItemArray)
        f.Button1.PerformClick()
        ' Button1 lists the receipts, and co counts the one saved.
        Assert.Equal("1", f.co.Text)
        ' Paid in full, invoice 2 leaves the due list.
        f.recFrom.SelectedItem = Nothing
        f.recFrom.SelectedItem = "Ram"
        Assert.Equal(New Object() {1L}, f.cNoDue.Items.Cast(Of Object).ToArray)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceiptPickedInTheLedgerIsDeleted()
        ' Invoice 1 finalized on credit: Ram's ledger has the sale (voucher 1) before the receipt.
        Dim g As New SaleOthersAttaGST
        g.Show()
        g.cNo.SelectedItem = "1"
        ' Finalizing on credit posts the sale to Ram's ledger first, so the receipt that follows
        ' takes voucher 2.
        g.rd33.PerformClick()
        g.finalS.PerformClick()
        g.Close()
        Dim f = Receipt("1")
        Receive(f, 400)
        f.dp1.Text = "01-01-2026"
        f.dp2.Text = "31-01-2026"
        f.disp.PerformClick()
        ' Ram's ledger for January totals the 1050 sale as debit and the 400 receipt as credit.
        Assert.Equal("1050.00", f.totD.Text)
        Assert.Equal("400.00", f.totc.Text)
        ' Clicking a ledger row loads that entry. Only the receipt row, the second one, brings the
        ' Cash ledger, and that is the entry deleted.
        ClickCell(f.dg1, 0, 1)
        Assert.Equal("1050", f.dAmt.Text)
        ClickCell(f.dg1, 1, 1)
        Assert.Equal("400", f.dAmt.Text)
        Assert.Equal("Cash", f.lna.Text)
        ' Answer stands in for the user's reply to the delete confirmation.
        Answer = DialogResult.Yes
        f.dele.PerformClick()
        Assert.Contains("Successfully Deleted.", Messages)
        ' The deleted entries are the receipt's voucher, its cash posting, Ram's row for voucher 2
        ' and the receipt record.
        For Each t As String In New String() {"Voucher where VNo=2", "L" & LedgerId("Cash"), "L" & LedgerId("Ram") & " where vNo=2", "SaleMasterATTAReceGST"}
            Assert.Equal(0, Count("select count(*) from " & t))
        Next
        f.Close()
    End Sub
End Class
