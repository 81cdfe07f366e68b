''' <summary>Staff, Driver, Labour and Salesman Entry: one worker master on four tables.</summary>
Public Class MastersWorkerTests
    Public Sub New()
        ' Each test of this class starts on a new database of this name.
        FreshDatabase("MastersWorker")
    End Sub

    ''' <summary>
    ''' Add takes a WorkerEntry, so it serves all four worker forms, which derive from it.
    ''' </summary>
    Private Sub Add(ByVal f As WorkerEntry, ByVal name As String, ByVal mobile As String)
        f.wnam.Text = name
        f.mob.Text = mobile
        f.save.PerformClick()
    End Sub

    <Fact>
    Public Sub AddChangeRemoveAndListWorkers()
        Dim f As New WorkerStaff
        f.Show()
        Add(f, "Ramesh", "111")
        Add(f, "Amit", "222")
        ' The second Amit is refused with a message starting " Worker already present."
        Add(f, "Amit", "333")
        ' Double click Ramesh (second row after order by WName), rename him, then delete Amit.
        Assert.Equal("Ramesh", f.dg1.Item(3, 1).Value)
        ' The double-click handler is called directly to load Ramesh into the fields before updat.
        f.dg1_CellDoubleClick(f.dg1, New DataGridViewCellEventArgs(3, 1))
        f.wnam.Text = "Ramesh Kumar"
        f.updat.PerformClick()
        ' After the rename Amit is still row 0, so this loads Amit for dele.
        f.dg1_CellDoubleClick(f.dg1, New DataGridViewCellEventArgs(3, 0))
        f.dele.PerformClick()
        f.Close()
        Assert.Contains(Messages, Function(m) m.StartsWith(" Worker already present."))
        Dim rows = Query("select * from WorkerStaff")
        Assert.Equal(1, rows.Rows.Count)
        Assert.Equal("Ramesh Kumar", rows.Rows(0)(3))
        ' Column 2, the mobile, keeps 111 through the rename; only the name changed.
        Assert.Equal("111", rows.Rows(0)(2))
    End Sub

    <Fact>
    Public Sub EachKindOfWorkerHasItsOwnTable()
        Dim forms As WorkerEntry() = {New WorkerDriver, New WorkerLabour, New WorkerSalesman}
        For Each f In forms
            f.Show()
            Add(f, f.Text, "")
            f.Close()
        Next
        Assert.Equal("Driver Entry", Query("select WName from WorkerDriver").Rows(0)(0))
        Assert.Equal("Labour Entry", Query("select WName from WorkerLabour").Rows(0)(0))
        Assert.Equal("Salesman Entry", Query("select WName from WorkerSales").Rows(0)(0))
        Assert.Equal(0, Query("select * from WorkerStaff").Rows.Count)
    End Sub
End Class
