''' <summary>Ledgers, commodities and stock tables that the rice-memo forms post to.</summary>
Public Module RiceMemoSeed
    ''' <summary>A ledger and its L table, as the ledger entry makes them.</summary>
    Public Sub AddTraderLedger(ByVal id As Integer, ByVal name As String, ByVal grp As String, Optional ByVal openDebit As Double = 0)
        Execute("insert into Ledger values(" & id & ",'" & name & "','" & grp & "','','','" & name & "','Town " & id & "','01-04-2025'," & openDebit & ",0,'')")
        Execute("create table L" & id & "(vNo number primary key, vDate Text, DrCr Text, Lname Text, vType Text, Debit number, Credit number, Remark Text)")
    End Sub

    ''' <summary>A stock table of the purchase shape: date, opening, production, delivered, closing.</summary>
    Public Sub AddStock(ByVal commodity As String)
        Execute("create table stock" & commodity & "(SDate Text, Opening number, Production number, Delivered number, Closing number)")
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        Return Query(sql).Rows(0)(0)
    End Function

    ''' <summary>The user leaves the box (its Leave event).</summary>
    Public Sub LeaveBox(ByVal c As Control)
        Dim m = GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(c, New Object() {EventArgs.Empty})
    End Sub
End Module
