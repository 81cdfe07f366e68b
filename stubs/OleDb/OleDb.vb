' Stand-in for System.Data.OleDb over SQLite. Mono's own OleDb classes only throw "not
' implemented", and the Access engine behind them cannot run here. These classes keep the OleDb
' surface that TallaVia calls and hand the work on to Mono.Data.Sqlite: "?" parameters stay
' positional, Access's & joins text, and the Access functions that the SQL calls (cdate, format,
' val, ucase, isdate) are registered with Access's meaning. The database file that the connection
' string names is a SQLite file; when it does not exist yet it is made from the .sql file of the
' same base name beside it, as an .mdb would ship with the program.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Private inner As SqliteConnection
        Private text As String = ""

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(AccessCDate))
            SqliteFunction.RegisterFunction(GetType(AccessFormat))
            SqliteFunction.RegisterFunction(GetType(AccessVal))
            SqliteFunction.RegisterFunction(GetType(AccessUCase))
            SqliteFunction.RegisterFunction(GetType(AccessIsDate))
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                If inner IsNot Nothing Then inner.Dispose()
                inner = Nothing
                text = value
            End Set
        End Property

        ' The file named by "Data Source=" (backslashes read as folder separators).
        Public ReadOnly Property DataSource As String
            Get
                For Each part As String In text.Split(";"c)
                    Dim kv() As String = part.Split(New Char() {"="c}, 2)
                    If kv.Length = 2 AndAlso kv(0).Trim().Equals("Data Source", StringComparison.OrdinalIgnoreCase) Then
                        Return kv(1).Trim().Trim(""""c).Replace("\"c, IO.Path.DirectorySeparatorChar)
                    End If
                Next
                Return ""
            End Get
        End Property

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If inner Is Nothing Then
                    Dim file As String = DataSource
                    Dim fresh As Boolean = Not IO.File.Exists(file)
                    inner = New SqliteConnection("Data Source=" & file & ";Version=3")
                    If fresh Then
                        Dim script As String = IO.Path.ChangeExtension(file, ".sql")
                        inner.Open()
                        If IO.File.Exists(script) Then
                            Using c As New SqliteCommand(AccessSql.NumberAsDouble(IO.File.ReadAllText(script)), inner)
                                c.ExecuteNonQuery()
                            End Using
                        End If
                        inner.Close()
                    End If
                End If
                Return inner
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                If inner Is Nothing Then Return ConnectionState.Closed
                Return inner.State
            End Get
        End Property

        Public Sub Open()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            If inner IsNot Nothing Then inner.Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Me, Sqlite.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If inner IsNot Nothing Then inner.Dispose()
            inner = Nothing
        End Sub
    End Class

    ' A transaction on the SQLite connection; once committed or rolled back it has no connection.
    Public Class OleDbTransaction
        Friend ReadOnly Sqlite As SqliteTransaction
        Public Property Connection As OleDbConnection

        Friend Sub New(ByVal connection As OleDbConnection, ByVal transaction As SqliteTransaction)
            Me.Connection = connection
            Sqlite = transaction
        End Sub

        Public Sub Commit()
            Sqlite.Commit()
            Connection = Nothing
        End Sub

        Public Sub Rollback()
            Sqlite.Rollback()
            Connection = Nothing
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(parameterName, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            Me.New(cmdText, connection)
            Me.Transaction = transaction
        End Sub

        Public Property Transaction As OleDbTransaction

        ' The SQLite command: the Access text made SQLite text, the parameters in order.
        Friend Function ToSqlite() As SqliteCommand
            Dim c As New SqliteCommand(AccessSql.NameColumns(AccessSql.NumberAsDouble(AccessSql.Translate(CommandText)), Connection.Sqlite), Connection.Sqlite)
            For Each p As OleDbParameter In Parameters
                Dim v As Object = p.Value
                If v Is Nothing Then
                    v = DBNull.Value
                ElseIf TypeOf v Is Date Then
                    ' A date goes in as its short-date text, as Access stores it in a Text column.
                    v = CDate(v).ToString("dd-MM-yyyy")
                End If
                c.Parameters.Add(New SqliteParameter() With {.Value = v})
            Next
            If Transaction IsNot Nothing Then c.Transaction = Transaction.Sqlite
            Return c
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using c As SqliteCommand = ToSqlite()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand

        Public Sub New()
        End Sub

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnection As OleDbConnection)
            SelectCommand = New OleDbCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        ' Opens and closes the connection itself where it is closed, as a data adapter does.
        Public Function Fill(ByVal dataSet As DataSet, ByVal srcTable As String) As Integer
            Using c As SqliteCommand = SelectCommand.ToSqlite(), a As New SqliteDataAdapter(c)
                Return a.Fill(dataSet, srcTable)
            End Using
        End Function

        Public Function Fill(ByVal dataSet As DataSet) As Integer
            Using c As SqliteCommand = SelectCommand.ToSqlite(), a As New SqliteDataAdapter(c)
                Return a.Fill(dataSet)
            End Using
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using c As SqliteCommand = SelectCommand.ToSqlite(), a As New SqliteDataAdapter(c)
                Return a.Fill(dataTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Quotes identifiers as Access does.
    Public Class OleDbCommandBuilder
        Implements IDisposable

        Public Property QuotePrefix As String = "["
        Public Property QuoteSuffix As String = "]"

        Public Function QuoteIdentifier(ByVal unquotedIdentifier As String) As String
            Return QuotePrefix & unquotedIdentifier.Replace(QuoteSuffix, QuoteSuffix & QuoteSuffix) & QuoteSuffix
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Access SQL made SQLite SQL: outside quoted text, Access's & (join text) becomes ||.
    Friend Module AccessSql
        Function Translate(ByVal sql As String) As String
            Dim out As New Text.StringBuilder(sql.Length + 8)
            Dim quote As Char = Nothing
            For Each ch As Char In sql
                If quote <> Nothing Then
                    If ch = quote Then quote = Nothing
                    out.Append(ch)
                ElseIf ch = "'"c OrElse ch = """"c OrElse ch = "["c Then
                    quote = If(ch = "["c, "]"c, ch)
                    out.Append(ch)
                ElseIf ch = "&"c Then
                    out.Append("||")
                Else
                    out.Append(ch)
                End If
            Next
            Return out.ToString()
        End Function

        ' An Access Number column holds a Double. SQLite's own "number" type is read back by
        ' Mono.Data.Sqlite as the type of the first row's value (0 makes the whole column Int64 and
        ' cuts 100.5 to 100), so in CREATE and ALTER TABLE statements the type becomes double.
        Function NumberAsDouble(ByVal sql As String) As String
            Return Text.RegularExpressions.Regex.Replace(sql, "^\s*(create|alter)\s+table\b[^;]*", Function(m) Text.RegularExpressions.Regex.Replace(m.Value, "\bnumber\b", "double", Text.RegularExpressions.RegexOptions.IgnoreCase), Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Multiline)
        End Function

        ' Access appends "insert into T select * from S" by column name; SQLite by position, all
        ' columns. So the target gets the source's column names: insert into T(a,b,..) select * ...
        ' A select list of plain names (select a,b from S) names the target's columns likewise.
        Function NameColumns(ByVal sql As String, ByVal con As SqliteConnection) As String
            Dim m As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(sql, "^\s*insert\s+into\s+(\[?\w+\]?)\s+(select\s+(\*|\w+(?:\s*,\s*\w+)*)\s+from\s+(\[?\w+\]?)(?!\w).*)$", Text.RegularExpressions.RegexOptions.IgnoreCase Or Text.RegularExpressions.RegexOptions.Singleline)
            If Not m.Success Then Return sql
            If m.Groups(3).Value <> "*" Then Return "insert into " & m.Groups(1).Value & "(" & m.Groups(3).Value & ") " & m.Groups(2).Value
            Dim cols As New List(Of String)
            Dim wasClosed As Boolean = con.State = ConnectionState.Closed
            If wasClosed Then con.Open()
            Using c As New SqliteCommand("pragma table_info(" & m.Groups(4).Value & ")", con), rd As SqliteDataReader = c.ExecuteReader()
                While rd.Read()
                    cols.Add(rd("name").ToString())
                End While
            End Using
            If wasClosed Then con.Close()
            If cols.Count = 0 Then Return sql
            Return "insert into " & m.Groups(1).Value & "(" & String.Join(",", cols) & ") " & m.Groups(2).Value
        End Function

        ' dd-MM-yyyy text (the short date that all stored dates use) as a Date.
        Function ParseDate(ByVal v As Object) As Date?
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return Nothing
            Dim s As String = v.ToString().Trim()
            Dim d As Date
            Dim forms() As String = {"dd-MM-yyyy", "d-M-yyyy", "dd/MM/yyyy", "d/M/yyyy", "dd-MM-yyyy HH:mm:ss", "yyyy-MM-dd", "yyyy-MM-dd HH:mm:ss"}
            If Date.TryParseExact(s, forms, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Nothing
        End Function
    End Module

    ' cdate(text): the date as yyyy-MM-dd text, which compares and sorts as the date does.
    <SqliteFunction(Name:="cdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccessCDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As Date? = ParseDate(args(0))
            If d Is Nothing Then Return DBNull.Value
            Return d.Value.ToString("yyyy-MM-dd")
        End Function
    End Class

    ' format(number, pattern): the number written with the pattern, as text.
    <SqliteFunction(Name:="format", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class AccessFormat
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Microsoft.VisualBasic.Format(Microsoft.VisualBasic.Val(args(0).ToString()), args(1).ToString())
        End Function
    End Class

    ' val(text): the number at the start of the text, 0 where there is none.
    <SqliteFunction(Name:="val", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccessVal
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return Microsoft.VisualBasic.Val(args(0).ToString())
        End Function
    End Class

    ' isdate(text): True (-1) where cdate can read the text as a date, else False (0).
    <SqliteFunction(Name:="isdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccessIsDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(ParseDate(args(0)) Is Nothing, 0, -1)
        End Function
    End Class

    <SqliteFunction(Name:="ucase", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class AccessUCase
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is DBNull Then Return DBNull.Value
            Return args(0).ToString().ToUpperInvariant()
        End Function
    End Class
End Namespace
