' Stand-in for Microsoft Excel's interop library. Excel is a host program that cannot run on this
' machine, so this keeps what the code writes: cells keep their values, and SaveAs writes the
' cells of a sheet (or of every sheet of a workbook) as comma-separated text to the file named.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
    End Enum

    Public Enum XlSaveAsAccessMode
        xlNoChange = 1
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public Property DisplayAlerts As Boolean = True
        Public ReadOnly Property Workbooks As Workbooks

        Public Sub New()
            Workbooks = New Workbooks()
        End Sub

        ' The sheets of the workbook added last.
        Public ReadOnly Property Worksheets As Sheets
            Get
                Return Workbooks.Last.Worksheets
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here; in Excel, Quit closes the application.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Friend Last As Workbook

        Public Function Add(Optional ByVal Template As Object = Nothing) As Workbook
            Last = New Workbook()
            Return Last
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets()

        Public ReadOnly Property Sheets As Sheets
            Get
                Return Worksheets
            End Get
        End Property

        ''' <summary>
        ''' FileFormat and every other option are ignored: the cells of all sheets are written, one
        ''' sheet after another, as comma-separated text, whereas Excel writes the workbook in the
        ''' format named.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AccessMode As Object = Nothing, Optional ByVal ConflictResolution As Object = Nothing, Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing, Optional ByVal Local As Object = Nothing)
            Dim text As New System.Text.StringBuilder()
            For Each sheet As Worksheet In Worksheets.List
                text.Append(sheet.ToCsv())
            Next
            System.IO.File.WriteAllText(CStr(Filename), text.ToString())
        End Sub

        ''' <summary>
        ''' Does nothing here, so SaveChanges is ignored; in Excel, Close with SaveChanges True
        ''' saves the workbook first.
        ''' </summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing, Optional ByVal Filename As Object = Nothing, Optional ByVal RouteWorkbook As Object = Nothing)
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly List As New System.Collections.Generic.List(Of Worksheet)

        Public Sub New()
            For i As Integer = 1 To 3
                List.Add(New Worksheet(Me, "Sheet" & i))
            Next
        End Sub

        ' By 1-based number or by name, case ignored, as Excel finds sheets.
        Default Public ReadOnly Property Item(ByVal Index As Object) As Worksheet
            Get
                If TypeOf Index Is String Then
                    For Each sheet As Worksheet In List
                        If String.Equals(sheet.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return sheet
                    Next
                    Throw New ArgumentException("No sheet named " & CStr(Index))
                End If
                Return List(CInt(Index) - 1)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ' Adds Count new sheets (one where none is given) before the first sheet (the active one
        ' of a new workbook), as Excel does, and returns the first of them.
        Public Function Add(Optional ByVal Before As Object = Nothing, Optional ByVal After As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Type As Object = Nothing) As Worksheet
            ' Before and After are ignored: new sheets always go at the front of the list, where
            ' Excel puts them before or after the sheet given.
            Dim n As Integer = If(Count Is Nothing OrElse TypeOf Count Is System.Reflection.Missing, 1, CInt(Count))
            Dim first As Worksheet = Nothing
            For i As Integer = 1 To Math.Max(n, 1)
                Dim sheet As New Worksheet(Me, "Sheet" & (List.Count + 1))
                List.Insert(i - 1, sheet)
                If first Is Nothing Then first = sheet
            Next
            Return first
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly owner As Sheets
        Friend ReadOnly Values As New System.Collections.Generic.SortedDictionary(Of Long, Object)
        Public Property Name As String

        Public Sub New()
            Me.New(New Sheets(), "Sheet1")
        End Sub

        Friend Sub New(ByVal owner As Sheets, ByVal name As String)
            Me.owner = owner
            Me.Name = name
        End Sub

        Public ReadOnly Property Hyperlinks As New Hyperlinks()

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 0, 0)
            End Get
        End Property

        Public Sub Activate()
        End Sub

        Public Sub Delete()
            owner.List.Remove(Me)
        End Sub

        Public Sub SaveAs(ByVal Filename As String, Optional ByVal FileFormat As Object = Nothing, Optional ByVal Password As Object = Nothing, Optional ByVal WriteResPassword As Object = Nothing, Optional ByVal ReadOnlyRecommended As Object = Nothing, Optional ByVal CreateBackup As Object = Nothing, Optional ByVal AddToMru As Object = Nothing, Optional ByVal TextCodepage As Object = Nothing, Optional ByVal TextVisualLayout As Object = Nothing, Optional ByVal Local As Object = Nothing)
            System.IO.File.WriteAllText(Filename, ToCsv())
        End Sub

        Friend Function ToCsv() As String
            Dim rows As New System.Collections.Generic.SortedDictionary(Of Integer, System.Collections.Generic.SortedDictionary(Of Integer, Object))
            For Each kv In Values
                Dim r As Integer = CInt(kv.Key \ 100000), c As Integer = CInt(kv.Key Mod 100000)
                If Not rows.ContainsKey(r) Then rows(r) = New System.Collections.Generic.SortedDictionary(Of Integer, Object)
                rows(r)(c) = kv.Value
            Next
            Dim text As New System.Text.StringBuilder()
            For Each row In rows.Values
                Dim last As Integer = 1
                For Each cell In row
                    text.Append(New String(","c, Math.Max(cell.Key - last, 0)))
                    Dim s As String = If(cell.Value Is Nothing, "", cell.Value.ToString())
                    If s.IndexOfAny(New Char() {","c, """"c, ControlChars.Lf}) >= 0 Then s = """" & s.Replace("""", """""") & """"
                    text.Append(s)
                    last = cell.Key
                Next
                text.AppendLine()
            Next
            Return text.ToString()
        End Function
    End Class

    ' Links are kept in no file: SaveAs writes values only.
    Public Class Hyperlinks
        Public Sub Add(ByVal Anchor As Object, ByVal Address As String, Optional ByVal SubAddress As Object = Nothing, Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing)
        End Sub
    End Class

    ' A cell (row and column from 1), or the whole sheet's cells (0, 0).
    Public Class Range
        Private ReadOnly sheet As Worksheet
        Private ReadOnly row As Integer, col As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row As Integer, ByVal col As Integer)
            Me.sheet = sheet
            Me.row = row
            Me.col = col
        End Sub

        Default Public Property Item(ByVal RowIndex As Object, Optional ByVal ColumnIndex As Object = Nothing) As Object
            Get
                Return New Range(sheet, CInt(RowIndex), CInt(ColumnIndex))
            End Get
            Set(ByVal v As Object)
                Dim cell As New Range(sheet, CInt(RowIndex), CInt(ColumnIndex))
                cell.Value = v
            End Set
        End Property

        Public Property Value As Object
            Get
                Dim v As Object = Nothing
                sheet.Values.TryGetValue(CLng(row) * 100000 + col, v)
                Return v
            End Get
            Set(ByVal v As Object)
                sheet.Values(CLng(row) * 100000 + col) = v
            End Set
        End Property

        ''' <summary>
        ''' Gives back this same range, not the whole column as Excel does.
        ''' </summary>
        Public ReadOnly Property EntireColumn As Range
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' Does nothing here; in Excel, AutoFit widens the columns to fit their contents.
        ''' </summary>
        Public Sub AutoFit()
        End Sub
    End Class
End Namespace
