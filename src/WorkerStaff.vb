''' <summary>The worker master for Staffs (menu Staff Entry): WorkerEntry on the table WorkerStaff.</summary>
Public Class WorkerStaff
    Inherits WorkerEntry

    Public Sub New()
        workTab = "WorkerStaff"
        Me.Text = "Staff Entry"
        Label3.Text = "Staff Entry"
    End Sub
End Class
