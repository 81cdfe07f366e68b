' Holds the field declarations and disposal logic for a Windows Forms form: controls created
' elsewhere by InitializeComponent, plus plain numeric and string fields that start empty or at
' zero. Disposal releases the designer's component container before handing off to the base form.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleOthersAttaRetuGST
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so event handlers bound with Handles clauses attach automatically once
    ''' InitializeComponent assigns each control; Friend lets other code in the same assembly reach
    ''' them.
    ''' </summary>
    Friend WithEvents SGSTamt As TextBox
    Friend WithEvents CGSTrat As TextBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents SGSTrat As TextBox
    Friend WithEvents bNam As ComboBox
    Friend WithEvents Button6 As Button
    Friend WithEvents BillSumm As Button
    Friend WithEvents Label66 As Label
    Friend WithEvents code As ComboBox
    Friend WithEvents Label67 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents gstNo As ComboBox
    Friend WithEvents Label65 As Label
    Friend WithEvents Label68 As Label
    Friend WithEvents sTy As ComboBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents sBag As TextBox
    Friend WithEvents Button7 As Button
    Friend WithEvents Label71 As Label
    Friend WithEvents supDat As DateTimePicker
    Friend WithEvents supPla As ComboBox
    Friend WithEvents shipTo As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Panel5 As Panel
    Friend WithEvents rOff As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents LA1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents gtot As TextBox
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents crem As TextBox
    Friend WithEvents newPrint As Button
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label56 As Label
    Friend WithEvents fRec As TextBox
    Friend WithEvents Label59 As Label
    Friend WithEvents cdat1 As DateTimePicker
    Friend WithEvents Label57 As Label
    Friend WithEvents cNo1 As ComboBox
    Friend WithEvents Button3 As Button
    Friend WithEvents Button8 As Button

    Dim balQty As Double = 0

    Dim printAmt As String
    Dim pFlag As Integer
    ''' <summary>
    ''' Public fields can be read or changed by any code holding this form instance; totamt and
    ''' count start at zero on each new form.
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

    ''' <summary>
    ''' Each numbered pair is stored as String, so numeric use needs conversion first.
    ''' </summary>
    Public OthChar1 As String
    Public OthAmt1 As String
    Public OthChar2 As String
    Public OthAmt2 As String
    Public OthChar3 As String
    Public OthAmt3 As String

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, since every one stays Nothing
    ''' until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if releasing
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose, and only if the container was
            ' ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
