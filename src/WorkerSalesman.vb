''' <summary>The worker master for Salesmans (menu Salesman Entry): WorkerEntry on the table WorkerSales.</summary>
Public Class WorkerSalesman
    Inherits WorkerEntry

    Public Sub New()
        workTab = "WorkerSales"
        Me.Text = "Salesman Entry"
        Label3.Text = "Salesman Entry"
    End Sub
End Class
