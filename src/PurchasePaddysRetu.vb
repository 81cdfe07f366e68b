' Partial Windows Forms class for this form: it declares the form's controls and form-level
' fields, a constructor that calls InitializeComponent, and a Dispose override that frees the
' designer's component container before the base form.
Imports System.Data.SqlClient, System.Data, CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic, System.Object
Imports System.IO.Ports, System.Globalization
Imports System.Drawing.Printing, System.IO
Imports Microsoft.Office.Interop.Excel
Imports TallaVia.ConnectionClass
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if disposing the components
        ' throws.
        Try
            ' Components are disposed only on an explicit Dispose call, and only when a container
            ' exists.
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
    ''' WithEvents lets event handlers bound with Handles attach to these controls.
    ''' </summary>
    Friend WithEvents rNo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents rdat1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents pBak As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents pLess As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label

    Dim pFlag As Integer
    ''' <summary>
    ''' totamt and count both start at zero on every new form instance.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String
    ''' <summary>
    ''' VB bounds are upper limits, so u(10) holds 11 Strings and mon(12) holds 13; w is a plain
    ''' String.
    ''' </summary>
    Dim u(10), t(9), teen(9), mon(12), w As String
    Dim TextToPrint As String = ""
    Dim k As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

#Region " O N   L O A D "
#End Region
#Region " E V E N T S  "
#End Region
#Region " C L E A R   F U N C S"
#End Region
#Region "textboxes about status"
#End Region
#Region "combos--items"
#End Region
#Region "comboBox about status"
#End Region
#Region "comboBox Add Items"
#End Region
#Region "only numeric"
#End Region
#Region "DataGrid1"
#End Region
#Region "splitString"

#End Region
End Class
