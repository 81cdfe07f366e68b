' Declares part of a Windows Forms form. Its Dispose override releases the designer's component
' container and then the base form, and its constructor runs InitializeComponent. Text boxes,
' labels and combo boxes are declared WithEvents so event handlers can attach to them, and other
' fields hold a total, a count and strings for the rest of the class.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseRice
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing the component container
        ' throws.
        Try
            ' Owned components are released only on explicit disposal, and the container may be
            ' Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents invDetail As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OtherAmt3 As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents OtherAmt2 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents OtherLess3 As System.Windows.Forms.ComboBox
    Friend WithEvents OtherLess2 As System.Windows.Forms.ComboBox
    Friend WithEvents OtherLess1 As System.Windows.Forms.ComboBox

    Dim pFlag As Integer
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma, forma2, forma3 As String

    Dim TextToPrint As String = ""

    Public oi, oiP, oiR, ff, ffR As String
    Public OthChar, OthAmt As String

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent runs here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
