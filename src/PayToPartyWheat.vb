' A Windows Forms form that declares its controls, including buttons, labels, a date picker, two
' combo boxes, a due-amount text box and a print document, along with string arrays, counters and
' public text fields. Public fields such as totamt, count and the OthChar/OthAmt pairs can be read
' or set by other code. The constructor runs InitializeComponent, and Dispose releases the
' component container before the base form.
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PayToPartyWheat
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents exp_excel As System.Windows.Forms.Button
    Friend WithEvents PayPrint As System.Windows.Forms.Button
    ''' <summary>
    ''' WithEvents lets this print document's events be handled through Handles clauses.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dueAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cNoDue As System.Windows.Forms.ComboBox
    Friend WithEvents cNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label

    Dim printAmt As String
    ''' <summary>
    ''' VB array bounds are upper indexes, so u holds 11 entries (0 to 10), t and teen hold 10 each,
    ''' and mon holds 13.
    ''' </summary>
    Dim u(10) As String
    Dim t(9) As String
    Dim teen(9) As String
    Dim mon(12) As String
    Dim w As String
    Dim pFlag As Integer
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

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if releasing components throws.
        ' Components is skipped when it is Nothing or when disposing is False.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
