' Declares the SaleOthers class's instance state, numeric totals and string fields, plus a
' constructor that only runs InitializeComponent.
Imports System.Data.OleDb


Partial Public Class SaleOthers
    Dim balQty As Double = 0
    Dim printAmt As String
    Dim pFlag As Integer
    ''' <summary>
    ''' Public total and count both start at zero, so outside code can read or reset them.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String

    Dim TextToPrint As String = ""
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

    ''' <summary>
    ''' Runs InitializeComponent and nothing else.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
