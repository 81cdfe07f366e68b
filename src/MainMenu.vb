Imports System.Xml.XPath
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this class bind to these controls. Assigning
    ''' a different control to one of these fields detaches its handlers from the old control and
    ''' attaches them to the new one.
    ''' </summary>
    Friend WithEvents Button70 As System.Windows.Forms.Button
    ''' <summary>
    ''' A WithEvents field holds Nothing until a control is assigned to it, and while it is Nothing
    ''' any handler bound to it through a Handles clause receives no events.
    ''' </summary>
    Friend WithEvents Button71 As System.Windows.Forms.Button
    Friend WithEvents CreditNote As System.Windows.Forms.Button
    Friend WithEvents DebitNote As System.Windows.Forms.Button
    Friend WithEvents DailySheetToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button74 As System.Windows.Forms.Button
    Friend WithEvents Button75 As System.Windows.Forms.Button
    Friend WithEvents Button76 As System.Windows.Forms.Button
    Friend WithEvents SalesRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DebitNoteRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditNoteRegisterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutstandingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillsReceivableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BillsPayableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The order in which these fields are declared has no effect on where the controls appear or
    ''' on their tab order. Those come from the control properties and from the order in which the
    ''' controls are added to the form.
    ''' </summary>
    Friend WithEvents Button72 As System.Windows.Forms.Button
    Friend WithEvents Button73 As System.Windows.Forms.Button
    Friend WithEvents Button77 As System.Windows.Forms.Button
    Friend WithEvents Button79 As System.Windows.Forms.Button
    Friend WithEvents Button78 As System.Windows.Forms.Button
    Friend WithEvents Button80 As System.Windows.Forms.Button
    Friend WithEvents Button81 As System.Windows.Forms.Button
    Friend WithEvents Button83 As System.Windows.Forms.Button
    Friend WithEvents Button82 As System.Windows.Forms.Button
    Friend WithEvents Button84 As System.Windows.Forms.Button
    Friend WithEvents StaffEntryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DriverEntryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LabourEntryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesmanEntryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button85 As System.Windows.Forms.Button
    Friend WithEvents Button86 As System.Windows.Forms.Button
    Friend WithEvents Button87 As System.Windows.Forms.Button
    Friend WithEvents Button88 As System.Windows.Forms.Button
    Friend WithEvents Button89 As System.Windows.Forms.Button
    Friend WithEvents Button90 As System.Windows.Forms.Button
    Friend WithEvents MonthwiseExpensesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button91 As System.Windows.Forms.Button
    Friend WithEvents Button92 As System.Windows.Forms.Button
    Friend WithEvents ChallanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button93 As System.Windows.Forms.Button
    Friend WithEvents Button94 As System.Windows.Forms.Button


    ''' <summary>
    ''' Environment.Exit does not return. Any statement placed after the call in this handler would
    ''' never run, so work that must happen before shutdown, such as saving, has to come before it.
    ''' </summary>
    Private Sub EXITToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXITToolStripMenuItem1.Click
        ' Ends the whole process at once with exit code 0. It does not go through
        ' Application.Exit, so other open forms get no FormClosing or FormClosed event and cannot
        ' ask to save entries still being typed.
        System.Environment.Exit(0)
    End Sub


    
    Private Sub COMPANYToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COMPANYToolStripMenuItem.Click

    End Sub


End Class
