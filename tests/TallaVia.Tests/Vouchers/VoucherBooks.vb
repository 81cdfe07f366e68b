''' <summary>Ledgers as LedgerEntry leaves them: a Ledger row and its L&lt;id&gt; table.</summary>
Public Module VoucherBooks
    ''' <summary>A control the form keeps private, found by its name.</summary>
    Public Function Field(ByVal f As Form, ByVal name As String) As Control
        Return f.Controls.Find(name, True)(0)
    End Function

    Public Sub AddLedger(ByVal id As Integer, ByVal name As String, ByVal group As String, Optional ByVal openDebit As Double = 0, Optional ByVal head As String = "")
        Execute("insert into Ledger values(" & id & ",'" & name & "','" & group & "','','','" & head & "','','01-04-2025'," & openDebit & ",0,'')")
        Execute("create table L" & id & "(vNo number primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit Number,Credit Number,Remark Text)")
    End Sub

    ''' <summary>The rows of L&lt;id&gt; as "vNo DrCr Lname vType Debit Credit".</summary>
    Public Function Book(ByVal id As Integer) As List(Of String)
        Return Query("select vNo,DrCr,Lname,vType,Debit,Credit from L" & id & " order by vNo").Rows.Cast(Of DataRow)() _
            .Select(Function(x) String.Join(" ", x.ItemArray.Select(Function(v) v.ToString()))).ToList()
    End Function

    Public Function Count(ByVal sql As String) As Integer
        Return CInt(Query(sql).Rows(0)(0))
    End Function

End Module
