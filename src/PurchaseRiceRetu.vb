' Declares part of a Windows Forms form: its text box, label and combo box controls, fields the
' rest of the class shares, a constructor that builds the controls, and a Dispose override that
' releases the component container before the base form.
Imports System
Imports Microsoft.Office.Interop
Imports System.Array
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop.Excel
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseRiceRetu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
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
    ''' <summary>
    ''' Public, so code outside the form can read or reset the running total and counter, both
    ''' starting at zero.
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

    Dim m As Integer

    ''' <summary>
    ''' The WithEvents fields stay Nothing until InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form's Dispose run even if disposing the container throws.
        Try
            ' The container is released only on an explicit Dispose call, and only when it was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
