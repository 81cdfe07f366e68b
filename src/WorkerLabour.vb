''' <summary>The worker master for Labours (menu Labour Entry): WorkerEntry on the table WorkerLabour.</summary>
Public Class WorkerLabour
    Inherits WorkerEntry

    Public Sub New()
        workTab = "WorkerLabour"
        Me.Text = "Labour Entry"
        Label3.Text = "Labour Entry"
    End Sub
End Class
