Imports System.IO

''' <summary>Data Backup and the AdvisedListDele password prompt.</summary>
Public Class MastersToolsTests
    Public Sub New()
        FreshDatabase("MastersTools")
    End Sub

    <Fact>
    Public Sub BackupCopiesTheDatabaseFileIntoTheChosenFolder()
        Execute("insert into Commo values('WHEAT',25,100,'01-04-2025',4)")
        ' The backup folder is made next to the test database.
        Dim dir As String = Path.Combine(Path.GetDirectoryName(Database), "backup-test")
        Directory.CreateDirectory(dir)
        Dim f As New backup
        f.Show()
        ' This first click, with no folder chosen, only asks for one.
        f.bk.PerformClick()
        f.fold.Text = dir
        f.bk.PerformClick()
        f.Close()
        Assert.Equal("Select the Backup Folder.", Messages(0))
        ' The copy is named after the database, then "_", today's date as dd-MM-yyyy, and ".mdb".
        Dim copy As String = Path.Combine(dir, "MastersTools_" & Format(Now, "dd-MM-yyyy") & ".mdb")
        Assert.True(File.Exists(copy))
        ' Pointing Database at the copy makes Query read it, showing the Commo row came along.
        Database = copy
        Assert.Equal("WHEAT", Query("select Commodity from Commo").Rows(0)(0))
    End Sub

    ''' <summary>LedgerEntry's unlock button asks the password through AdvisedListDele; none typed, none used.</summary>
    <Fact>
    Public Sub AnEmptyPasswordStopsTheUnlock()
        ' The timer presses ok on the prompt without typing anything. It is needed because
        ' Button12 blocks until the prompt closes.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each dlg In Application.OpenForms.OfType(Of AdvisedListDele)().ToList()
                                   dlg.ok.PerformClick()
                               Next
                           End Sub
        t.Start()
        Dim f As New LedgerEntry
        f.Show()
        f.Button12.PerformClick()
        t.Stop()
        f.Close()
        ' MyPass stays empty and the only message is the empty-password one.
        Assert.Equal("", MyPass)
        Assert.Equal(New String() {"Password is empty."}, Messages.ToArray())
    End Sub
End Class
