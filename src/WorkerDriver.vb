''' <summary>The worker master for Drivers (menu Driver Entry): WorkerEntry on the table WorkerDriver.</summary>
Public Class WorkerDriver
    Inherits WorkerEntry

    Public Sub New()
        workTab = "WorkerDriver"
        Me.Text = "Driver Entry"
        Label3.Text = "Driver Entry"
    End Sub
End Class
