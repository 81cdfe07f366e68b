' Holds part of the PurchaseBag Windows form: its disposal logic, a set of text box, label and
' combo box controls, and public and private fields that other code of the form can read or set.
' The constructor runs InitializeComponent before anything else touches these controls.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PurchaseBag
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Components are released only on explicit disposal, not during finalization, and only
            ' when a container exists.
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
    ''' WithEvents lets Handles clauses attach event handlers to these controls.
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
    Friend WithEvents Label30 As System.Windows.Forms.Label

    ''' <summary>
    ''' A bare Dim at class level makes pFlag Private.
    ''' </summary>
    Dim pFlag As Integer
    ''' <summary>
    ''' totamt and count start at zero for each new form instance.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    Public forma As String
    Public forma2 As String
    Public forma3 As String
    Private TextToPrint As String = ""
    Public oi As String
    Public oiP As String
    Public oiR As String
    Public ff As String
    Public ffR As String
    Public OthChar As String
    Public OthAmt As String
    Private i As Integer

    Public Sub New()
        Me.InitializeComponent()
    End Sub
End Class
