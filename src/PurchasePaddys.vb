' Declares part of a Windows form: the constructor, disposal, input controls declared WithEvents
' so their events can be handled, and numeric, string and string-array fields.
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's cleanup run even if disposing the components
        ' container throws.
        Try
            ' Components are released only on an explicit dispose, and only if the container was
            ' ever created, since it may be Nothing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents pLess As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents pBak As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents OtherCh As System.Windows.Forms.ComboBox
    Friend WithEvents OtherAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents invDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents inv As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Dim pFlag As Integer
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String

    ''' <summary>
    ''' VB array bounds are inclusive, so u(10) holds 11 elements, t(9) and teen(9) hold 10, and
    ''' mon(12) holds 13.
    ''' </summary>
    Dim u(10) As String, t(9) As String, teen(9) As String, mon(12) As String, w As String

    'Print Documents'
    Private TextToPrint As String = ""
End Class
