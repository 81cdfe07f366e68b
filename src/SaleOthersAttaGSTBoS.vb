' Declares the controls and form-level state of a Windows Forms window, along with its
' construction and disposal. The control fields are WithEvents, so any handler declared with a
' Handles clause on one of them is attached whenever a control is assigned to that field. The
' public fields let other code read or set totals, counters and text values on a form instance.
' Dispose releases the component container before handing off to the base form.
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleOthersAttaGSTBoS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from any code in the same assembly, not only this form.
    ''' Because the fields are WithEvents, assigning a new control instance moves Handles-clause
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents Label41 As System.Windows.Forms.Label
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
    ''' Form-level running value that starts at 0 for each new form instance, not shared between
    ''' instances.
    ''' </summary>
    Dim balQty As Double = 0

    ''' <summary>
    ''' printAmt has no initializer, so it stays Nothing until assigned. pFlag starts at 0.
    ''' </summary>
    Dim printAmt As String
    Dim pFlag As Integer
    ''' <summary>
    ''' Public, so code holding a reference to this form can read or reset these totals, counters
    ''' and strings directly.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String
    Private TextToPrint As String = ""
    ''' <summary>
    ''' In a VB declaration list one As clause types every name, so all eleven of these fields are
    ''' String, and each stays Nothing until assigned.
    ''' </summary>
    Public oi, oiP, oiR, ff, ffR, OthChar1, OthAmt1, OthChar2, OthAmt2, OthChar3, OthAmt3 As String

    ''' <summary>
    ''' InitializeComponent runs first so the control fields are populated before any other code on
    ''' this instance uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees the base form's disposal still runs even if disposing the
        ' component container throws.
        Try
            ' The container is cleaned up only on an explicit Dispose call (disposing True), not
            ' during finalization, and is skipped when no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
