''' <summary>The ledgers a wheat bill posts to, and a saved bill.</summary>
Public Module WheatSeed
    ''' <summary>
    ''' Ledger ids are fixed because the tests read tables such as L2, L4 and L6 directly; Advance
    ''' is found by name. fy is the year code that appears in the invoice numbers.
    ''' </summary>
    Public Sub AddWheatLedgers()
        AddTraderLedger(2, "Ram Traders", "Sundry Creditors")
        AddTraderLedger(3, "Shyam Agro", "Sundry Creditors")
        AddTraderLedger(4, "Unloading Charges", "Indirect Expenses")
        AddTraderLedger(5, "Freight Paid", "Indirect Expenses")
        AddTraderLedger(6, "Brokerage", "Indirect Expenses")
        AddTraderLedger(7, "Baksis", "Indirect Expenses")
        AddTraderLedger(10, "Advance", "Loans & Advances")
        AddTraderLedger(9, "Bag Amount Less", "Indirect Incomes")
        fy = "2526"
    End Sub

    ''' <summary>A wheat bill entered and saved as a person does; the form stays open.</summary>
    Public Function SaveBill(ByVal day As Integer, ByVal supplier As String, ByVal qty As String, ByVal rate As String,
                             Optional ByVal unloading As String = "0", Optional ByVal brokerage As String = "0", Optional ByVal advance As String = "0") As PurchasePaddys
        Dim f As New PurchasePaddys
        f.Show()
        ' Every bill is dated February 2026 on the given day, with vehicle "WB-0" & day, so day 10
        ' gives WB-010. The charges default to "0" because a blank charge stops the save.
        f.rdat.Value = New Date(2026, 2, day)
        f.rBuy.Text = supplier
        f.rAdd.Text = "Kalna"
        f.tno.Text = "WB-0" & day
        f.pNam.Text = "WHEAT_A"
        f.pQty.Text = qty
        f.pRat.Text = rate
        f.pUn.Text = unloading
        f.pCom.Text = brokerage
        f.advAmt.Text = advance
        f.saveMaster.PerformClick()
        Return f
    End Function

    Public Function OpenReport() As DataTable
        ' The newest RepotPRINT is the report just opened. Its rows are read and the window is
        ' closed, so each report click needs its own OpenReport.
        Dim rp = Application.OpenForms.OfType(Of RepotPRINT).Last
        Dim rows = ViewerRows(rp.CRV1)
        rp.Close()
        Return rows
    End Function

    Public Function Col(ByVal t As DataTable, ByVal name As String) As String()
        Return t.Rows.Cast(Of DataRow).Select(Function(x) x(name).ToString).ToArray
    End Function
End Module
