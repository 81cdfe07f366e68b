''' <summary>What every sale form does alike: a new invoice after a finalized one, and the lists and fields its events fill.</summary>
Public Class SaleFormTests
    Implements IDisposable

    ''' <summary>No job may end in an error message (the forms show the exception text).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Assert.DoesNotContain(Messages, Function(m) m.Contains("Exception"))
    End Sub

    Public Sub New()
        FreshDatabase("SaleForm")
        AddBuyerLedger(2, "Ram", "Park Street")
        AddCommodity(4, "ATTA")
    End Sub

    ''' <summary>Invoice for Ram after clicking button b: 100 Kg of ATTA at 16, discount d (none typed when 0), paid in cash (to the buyer where the form hides the choice), finalized.</summary>
    Private Sub CashInvoice(ByVal f As Form, ByVal b As String, ByVal d As Double)
        Ctl(f, b).PerformClick()
        Ctl(f, "cdat").Text = "05-01-2026"
        Ctl(f, "bNam").SelectedItem = "Ram"
        Ctl(f, "saveMaster").PerformClick()
        AddItem(f, "ATTA", "ATTA - 50 Kg", 2, 100, 16)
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
            Dim master As String = f.GetType().Name.Replace("SaleOthers", "SaleMaster").Replace("Atta", "ATTA")
            f.Show()
            CashInvoice(f, "new_inv", 100.4)
            For Each b As String In New String() {"new_inv", "cnew"}
                Messages.Clear()
                CashInvoice(f, b, 0)
                Dim m = Query("select NetAmt, VNo, Discount, Ledger from " & master & " where Invoice=" & Ctl(f, "cNo").Text)
                Assert.Equal(1600.0, CDbl(m.Rows(0)("NetAmt")))
                Assert.Equal(0.0, CDbl(m.Rows(0)("Discount")))
                Assert.Equal(1600.0, CDbl(Query("select Debit from L" & LedgerId(m.Rows(0)("Ledger")) & " where vNo=" & m.Rows(0)("VNo")).Rows(0)(0)))
                Assert.Equal(1, CType(Ctl(f, "dg1"), DataGridView).Rows.Count - 1)
                Assert.Contains(" Successfully Finalized Invoice.", Messages)
            Next
            f.Close()
        Next
    End Sub
End Class
