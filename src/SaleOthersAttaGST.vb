' Declares a Windows Forms window: its label, text box, combo box, button, panel and date picker
' fields, plus instance-level state that the form's other methods share. Construction goes through
' InitializeComponent, and Dispose releases the component container before the base form.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SaleOthersAttaGST
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets other parts of this partial class attach handlers with Handles
    ''' clauses, and assigning a new control to the field moves those handlers to it.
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
    ''' These running values live on the form instance, so they keep their contents between event
    ''' handler calls until the form is discarded.
    ''' </summary>
    Dim balQty As Double = 0
    Dim printAmt As String
    Dim pFlag As Integer
    ''' <summary>
    ''' Public fields can be read and written by any code holding a reference to this form, so their
    ''' values are not protected by the form itself.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    ''' <summary>
    ''' With no initializer, each of the three String variables starts as Nothing, not as an empty
    ''' string.
    ''' </summary>
    Public forma, forma2, forma3 As String

    Dim TextToPrint As String = ""

    ''' <summary>
    ''' As above, each of these five String fields is Nothing until something assigns it.
    ''' </summary>
    Public oi, oiP, oiR, ff, ffR As String

    ''' <summary>
    ''' The six fields hold text in pairs by suffix number, and all start as Nothing.
    ''' </summary>
    Public OthChar1, OthAmt1, OthChar2, OthAmt2, OthChar3, OthAmt3 As String

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally clause makes sure the base form is disposed even if disposing the container
        ' throws.
        Try
            ' When disposing is False, the call comes from finalization, so the managed container
            ' is left alone. The Nothing check covers a form that never created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
