Imports System.Reflection

''' <summary>What the sale tests share: ledgers, commodities, and entering an invoice as a user.</summary>
Public Module SaleHelp
    ''' <summary>The control of this name on form f.</summary>
    Public Function Ctl(ByVal f As Form, ByVal n As String) As Object
        Return f.Controls.Find(n, True)(0)
    End Function

    ''' <summary>Raises the control's event as the user's click or leaving the field does.</summary>
    Public Sub Raise(ByVal c As Control, ByVal ev As String)
        GetType(Control).GetMethod("On" & ev, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>A ledger with its L table (the program makes these in LedgerEntry).</summary>
    Public Sub AddBuyerLedger(ByVal id As Integer, ByVal name As String, Optional ByVal address As String = "", Optional ByVal openDr As Double = 0)
        Execute("insert into Ledger values(" & id & ",'" & name & "','Sundry Debtors','Assets','','" & name & "','" & address & "','01-04-2025'," & openDr & ",0,'')")
        Execute("create table L" & id & "(vNo number primary key, vDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text)")
    End Sub

    ''' <summary>A commodity: its Commo row, its ledger and its stock table.</summary>
    Public Sub AddCommodity(ByVal id As Integer, ByVal name As String)
        AddBuyerLedger(id, name)
        Execute("insert into Commo values('" & name & "',0,0,'01-04-2025',0)")
        Execute("create table stock" & name & "(SDate Text, Opening number, Received number, Delivered number, Closing number)")
    End Sub

    ''' <summary>Enters an item line: commodity, unit, bags (left), quantity and rate (left; 0 keeps what the form gave), Save Item.</summary>
    Public Sub AddItem(ByVal f As Form, ByVal comm As String, ByVal unit As String, ByVal bags As Double, ByVal qty As Double, ByVal rate As Double)
        Ctl(f, "comm").Text = comm
        Ctl(f, "sTy").Text = unit
        Ctl(f, "sBag").Text = bags
        Raise(Ctl(f, "sBag"), "Leave")
        If qty <> 0 Then Ctl(f, "sqt").Text = qty
        If rate <> 0 Then Ctl(f, "srat").Text = rate
        Raise(Ctl(f, "srat"), "Leave")
        Raise(Ctl(f, "samt"), "Click")
        Ctl(f, "bsave_1").PerformClick()
    End Sub

    ''' <summary>A new invoice for the buyer picked from the list, saved.</summary>
    Public Sub NewInvoice(ByVal f As Form, ByVal buyer As String, ByVal dat As String)
        Ctl(f, "new_inv").PerformClick()
        Ctl(f, "cdat").Text = dat
        Ctl(f, "bNam").SelectedItem = buyer
        If buyer = "Direct Sale" Then Ctl(f, "bNam").Text = buyer
        Ctl(f, "tno").Text = "WB01 1234"
        Ctl(f, "saveMaster").PerformClick()
    End Sub
End Module
