' Declares a Windows Forms window's controls and its shared public state, and sets up and tears
' down the form. The constructor builds the controls, and Dispose releases the form's component
' container before the base form cleans up. The Imports bring in reporting, SQL client, printing
' and Office interop types for use in the class.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MillWork
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit dispose, not from the finalizer, and
            ' only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls.
    ''' </summary>
    Friend WithEvents OtherAmt3 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents OtherAmt2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents OtherLess3 As System.Windows.Forms.ComboBox
    Friend WithEvents OtherLess2 As System.Windows.Forms.ComboBox
    Friend WithEvents OtherLess1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button

    Dim pFlag As Integer
    Dim f As Integer
    ''' <summary>
    ''' Each new form instance starts these totals at zero, and being Public, other code can read
    ''' and change them.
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
    Public OthChar As String
    Public OthAmt As String

    ''' <summary>
    ''' InitializeComponent must run first, because the WithEvents control fields stay Nothing until
    ''' it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
