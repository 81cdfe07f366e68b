<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class CommonExp
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Dim at class level is Private. Bounds are upper limits, not counts: u holds 11 strings, t
    ''' and teen 10 each, and mon 13 (indexes 0 to 12), so a month number 1 to 12 fits without
    ''' subtracting one. Every element starts as Nothing until assigned. printAmt is a single
    ''' String, not an array.
    ''' </summary>
    Dim u(10) As String
    Dim t(9) As String
    Dim teen(9) As String
    Dim mon(12) As String
    ''' <summary>
    ''' These are Public, so other forms can read and change them while this form is open. The
    ''' explicit zeros match the defaults.
    ''' </summary>
    Public totamt As Double = 0
    Public count As Integer = 0
    ''' <summary>
    ''' These start as Nothing, not as empty strings. The &amp; operator treats Nothing as empty,
    ''' but calling a member such as Length on them throws until they are assigned.
    ''' </summary>
    Public forma, forma2, forma3 As String
    ''' <summary>
    ''' Starting at "" rather than Nothing lets text be appended to it or measured without a null
    ''' check.
    ''' </summary>
    Private TextToPrint As String = ""
    'variables to pass to this form
    Public oi, oiP, oiR, ff, ffR As String
    Public OthChar1, OthAmt1, OthChar2, OthAmt2, OthChar3, OthAmt3 As String

    ''' <summary>
    ''' InitializeComponent must run before anything touches the control fields. Until it has run,
    ''' every Friend control field below is Nothing and any access throws a NullReferenceException.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws,
        ' so the form's own window and base resources are still released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' may already be finalized, so the container is left alone. It stays Nothing if the
            ' designer never created it, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This must stay last so the derived cleanup above runs before the base form tears
            ' down its controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
