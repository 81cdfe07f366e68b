Imports System.Data.OleDb

''' <summary>
''' The program's globals: the one connection to the database, the working query, adapter,
''' command and data sets that the forms share, and what a report form reads when it opens.
''' </summary>
Module Module1
    Public cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Application.StartupPath, "TallaVia.mdb"))
    Public st As String
    Public adp As OleDbDataAdapter
    Public cmd As OleDbCommand
    Public r As Integer
    Public ds1 As DataSet
    Public dsDepo As DataSet
    Public pds As DataSet

    ' What RepotPRINT shows: Type picks the report, stPrint is its query.
    Public Type As String
    Public stPrint As String
    ' Which copy set CashMemo_PRINT shows: 1 GST invoice, 2 without GST, 3 bill of supply.
    Public PrintFlag As Integer

    Public fy As String
    Public MyPass As String
    ' The database's table names (loadTables).
    Public tables() As String

    Public smonth(12) As String

    ' The amount in words: NumberInWords writes a number into w from the word lists u, teen and t.
    Public w As String
    Public u(9) As String
    Public teen(9) As String
    Public t(9) As String

    ' The memo numbers that RepotPRINT's "MemoAllPrint" prints, and the one it is printing.
    Public arr() As String
    Public CH As String

    ' Shared working values of the stock and account builders.
    Public p As Integer
    Public startDat As String
    Public mon(12) As String

    ''' <summary>A party and the amount it owes (dena) or is owed (pauna).</summary>
    Public Structure DenaPauna
        Public na As String
        Public amt As String
    End Structure

    ''' <summary>Fills the lookup arrays: smonth(1..12) the month names; u, teen and t the words.</summary>
    Public Sub initItem()
        For i As Integer = 1 To 12
            smonth(i) = MonthName(i)
        Next
        u = New String() {"", "One", "Two", "Three", "Four", "Five", "Six", "Seven", "Eight", "Nine"}
        teen = New String() {"Ten", "Eleven", "Twelve", "Thirteen", "Fourteen", "Fifteen", "Sixteen", "Seventeen", "Eighteen", "Nineteen"}
        t = New String() {"", "Ten", "Twenty", "Thirty", "Forty", "Fifty", "Sixty", "Seventy", "Eighty", "Ninety"}
    End Sub

    ''' <summary>
    ''' Appends the words for 1 to 99 to w. NumberInWords never passes 0 or more than 99.
    ''' </summary>
    Sub TwoDigitsInWords(ByVal n As Int32)
        If (n > 10 And n < 20) Then
            w = w + teen(n Mod 10)
        ElseIf (n > 0 And n < 10) Then
            w = w + u(n)
        ElseIf (n Mod 10 = 0) Then
            w = w + t(Int(n / 10))
        Else
            ' Example: 47 gives t(4), a space, then u(7).
            w = w + t(Int(n / 10)) + " " + u(n Mod 10)
        End If
    End Sub 

    ''' <summary>
    ''' Writes n into w in Indian grouping: crore (10,000,000), lac (100,000), thousand, hundred,
    ''' then the last two digits. Each group passed to TwoDigitsInWords lies in 1 to 99, and groups that are zero
    ''' add no word. Example: 1234567 gives TwoDigitsInWords(12) Lac, TwoDigitsInWords(34) Thousand, TwoDigitsInWords(5) Hundred, TwoDigitsInWords(67).
    ''' </summary>
    Sub NumberInWords(ByVal n As Int32)
        If (n > 9999999 And n < 1000000000) Then
            TwoDigitsInWords(Int(n / 10000000))
            w = w + " Crore "
            n = n Mod 10000000
        End If
        If (n > 99999 And n < 10000000) Then
            TwoDigitsInWords(Int(n / 100000))
            w = w + " Lac "
            n = n Mod 100000
        End If
        If (n > 999 And n < 100000) Then
            TwoDigitsInWords(Int(n / 1000))
            w = w + " Thousand "
            n = n Mod 1000
        End If
        If (n > 99 And n < 1000) Then
            TwoDigitsInWords(Int(n / 100))
            w = w + " Hundred "
            n = n Mod 100
        End If
        ' What is left here is 1 to 99. If it is zero nothing is added, so whole hundreds,
        ' thousands and so on end with the group word, as 2000 gives TwoDigitsInWords(2) Thousand.
        If (n <> 0) Then
            TwoDigitsInWords(n)
        End If
    End Sub

    ''' <summary>
    ''' Returns column 0 of the first ledger with this exact name, or 0 when no ledger has it; tr is
    ''' the connection's pending transaction, if any.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String, Optional ByVal tr As OleDbTransaction = Nothing) As Integer
        Try
            Dim ds As DataSet
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(New OleDbCommand(st, cn, tr))
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>Fills tables with the names of the database's tables.</summary>
    Public Sub loadTables()
        Dim d As New DataSet
        Dim a As New OleDbDataAdapter("select name from sqlite_master where type='table' order by name", cn)
        a.Fill(d, "t")
        ReDim tables(d.Tables("t").Rows.Count - 1)
        For i As Integer = 0 To tables.Length - 1
            tables(i) = d.Tables("t").Rows(i).Item(0).ToString
        Next
    End Sub
End Module
