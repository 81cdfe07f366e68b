' Declares a Windows Forms window: its controls, and form-level fields that keep values for the
' life of each instance. The controls are WithEvents fields built by InitializeComponent, and the
' constructor must run that before any control is touched. Dispose releases the designer's
' component container and then the base form.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleOthersAtta
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents so that handlers using Handles clauses bind to it
    ''' automatically, and they rebind if the field is reassigned. These fields stay Nothing until
    ''' InitializeComponent creates them.
    ''' </summary>
    Friend WithEvents SGSTamt As System.Windows.Forms.TextBox
    Friend WithEvents CGSTrat As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents SGSTrat As System.Windows.Forms.TextBox
    Friend WithEvents bNam As System.Windows.Forms.ComboBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents BillSumm As System.Windows.Forms.Button
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents code As System.Windows.Forms.ComboBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents gstNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents sTy As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents sBag As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents supDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents supPla As System.Windows.Forms.ComboBox
    Friend WithEvents shipTo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents rOff As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents LA1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents gtot As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents crem As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents newPrint As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents fRec As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents sNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button

    ''' <summary>
    ''' Private fields such as balQty and pFlag are visible only inside this class. Fields without
    ''' an initializer start at the type default: 0 for numbers and Nothing for strings.
    ''' </summary>
    Dim balQty As Double = 0.0
    Dim printAmt As String
    Dim pFlag As Integer
    ''' <summary>
    ''' Public fields can be read and changed by any code that holds a reference to this form
    ''' instance. totamt and count begin at zero.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String
    Dim TextToPrint As String = ""
    ''' <summary>
    ''' In a comma list ending in As String, every name is a String, so each of these starts as
    ''' Nothing, not an empty string.
    ''' </summary>
    Public oi, oiP, oiR, ff, ffR As String
    Public OthChar1, OthAmt1, OthChar2, OthAmt2, OthChar3, OthAmt3 As String

    ''' <summary>
    ''' InitializeComponent has to be called first here, because any event fired on a control before
    ''' it is built would hit a Nothing field.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if disposing the
        ' components throws.
        Try
            ' When disposing is False the call comes from finalization, so the components
            ' container is not touched; it is also skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
