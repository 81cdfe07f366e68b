''' <summary>
''' What the small report forms share: the title bar (ti), the dates dp1 (Start Date) and dp2 (End
''' Date), print and Close (Button9), and opening RepotPRINT. DebitNoteReg is this layout as it
''' stands; DailySheet (and GatePassToday on it) shows one date; DueRece adds the buyer, Summary
''' and a grid. Each form sets its title and moves what differs in New, and handles print itself.
''' </summary>
Public Class PeriodReport

    Public Sub New()
        InitializeComponent()
        Me.Name = Me.GetType().Name
    End Sub

    ''' <summary>Opens RepotPRINT's report ty on the query q (RepotPRINT runs stPrint as it is).</summary>
    Protected Sub ShowReport(ByVal ty As String, ByVal q As String)
        stPrint = q
        Type = ty
        Dim fbk As New RepotPRINT
        fbk.Show()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
