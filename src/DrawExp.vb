' Declares the state of a partial class: fixed-bound string arrays, a Double and an Integer that
' both start at zero, public string fields, and a constructor that calls InitializeComponent.
Imports System.Data.OleDb

Partial Public Class DrawExp
    ''' <summary>
    ''' A Visual Basic array bound is the upper index, so u has 11 elements, 0 to 10.
    ''' </summary>
    Dim u(10) As String
    Dim t(9) As String
    Dim teen(9) As String
    ''' <summary>
    ''' mon has 13 elements, indices 0 to 12.
    ''' </summary>
    Dim mon(12) As String
    Dim w As String
    Dim printAmt As String

    Dim pFlag As Integer
    Public totamt As Double = 0
    Public count As Integer = 0

    Public forma As String
    Public forma2 As String
    Public forma3 As String


    Private TextToPrint As String = ""
    Public oi As String
    Public oiP As String
    Public oiR As String
    Public ff As String
    Public ffR As String
    Public OthChar1 As String
    Public OthAmt1 As String
    Public OthChar2 As String
    Public OthAmt2 As String
    Public OthChar3 As String
    Public OthAmt3 As String

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
