Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: TallaVia.Tests.FinalizersBetweenTests>

''' <summary>
''' What every test needs: a database file of its own, made from TallaVia.sql as the program makes
''' it, and the message boxes that the forms raise, closed as they open, their text recorded.
''' </summary>
Public Module Harness
    Public ReadOnly Messages As New List(Of String)
    ' How a Yes/No question is answered.
    Public Answer As DialogResult = DialogResult.Yes
    Private closer As Timer
    ' The test's database file.
    Public Database As String

    ''' <summary>Points the program's cn at a new database and starts closing message boxes.</summary>
    Public Sub FreshDatabase(ByVal name As String)
        HoldFinalizers()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "tallavia-tests-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(dir)
        Dim exeDir As String = AppDomain.CurrentDomain.BaseDirectory
        Dim db As String = Path.Combine(dir, name & ".mdb")
        File.Delete(db)
        File.Copy(Path.Combine(exeDir, "TallaVia.sql"), Path.Combine(dir, name & ".sql"), True)
        cn.Close()
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & db
        Database = db
        ' The program makes the file from the .sql on first use.
        cn.Open()
        cn.Close()
        initItem()
        NoPrintingSystem()
        Messages.Clear()
        Answer = DialogResult.Yes
        If closer Is Nothing Then
            closer = New Timer() With {.Interval = 50}
            AddHandler closer.Tick, AddressOf CloseMessageBoxes
            closer.Start()
        End If
    End Sub

    ' Mono runs finalizers on a thread of their own, and there libgdiplus frees what Mono's controls
    ' left undisposed (window Graphics, fonts, regions, string formats). Freeing a window's Graphics
    ' talks to the X display while the test thread draws on it, and that now and then corrupts the
    ' native heap or Xlib's request queue (free(): invalid pointer, "[xcb] Unknown sequence number",
    ' SIGABRT mid-run). So from FreshDatabase to the end of the test the finalizer thread waits in a
    ' Gate's finalizer, and what was left to it runs between tests (FinalizersBetweenTests).
    Private ReadOnly finalizersFree As New Threading.ManualResetEventSlim(True)
    Private ReadOnly gateEntered As New Threading.ManualResetEventSlim(False)
    Private gateGeneration As Integer

    Private Class Gate
        Private ReadOnly generation As Integer = gateGeneration

        Protected Overrides Sub Finalize()
            ' Only the first Gate of this hold waits; after 30 s it gives up (a test takes a few).
            If generation <> gateGeneration OrElse gateEntered.IsSet Then Return
            gateEntered.Set()
            finalizersFree.Wait(TimeSpan.FromSeconds(30))
        End Sub
    End Class

    ''' <summary>Runs the finalizers due, then holds the finalizer thread until RunFinalizers.</summary>
    Public Sub HoldFinalizers()
        RunFinalizers()
        gateGeneration += 1
        gateEntered.Reset()
        finalizersFree.Reset()
        Do
            DropGate()
            GC.Collect()
        Loop Until gateEntered.Wait(100)
    End Sub

    Private Sub DropGate()
        Dim g As New Gate()
    End Sub

    ''' <summary>Lets the finalizer thread go and waits until it has run all that is due.</summary>
    Public Sub RunFinalizers()
        finalizersFree.Set()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>
    ''' Mono throws when a form names a printer that CUPS does not know (Windows only marks the
    ''' settings invalid). The forms that print set PrinterName in their Load, so the tests run as
    ''' on a machine without a printing system: Mono's own "no CUPS" path.
    ''' </summary>
    Public Sub NoPrintingSystem()
        Dim t = GetType(System.Drawing.Printing.PrintDocument).Assembly.GetType("System.Drawing.Printing.PrintingServicesUnix")
        If t Is Nothing Then Return
        Runtime.CompilerServices.RuntimeHelpers.RunClassConstructor(t.TypeHandle)
        t.GetField("cups_installed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).SetValue(Nothing, False)
    End Sub

    Private Sub CloseMessageBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Messages.Add(CStr(text.GetValue(f)))
                Dim buttons = CType(f.GetType().GetField("msgbox_buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(buttons = MessageBoxButtons.OK, DialogResult.OK, Answer)
                f.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs a query on the test's database.</summary>
    Public Function Query(ByVal sql As String) As DataTable
        Dim d As New DataTable
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database), command As New Mono.Data.Sqlite.SqliteCommand(sql, c), a As New Mono.Data.Sqlite.SqliteDataAdapter(command)
            a.Fill(d)
        End Using
        Return d
    End Function

    ''' <summary>Runs a statement on the test's database.</summary>
    Public Sub Execute(ByVal sql As String)
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Database)
            c.Open()
            Using command As New Mono.Data.Sqlite.SqliteCommand(sql, c)
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Raises a control's Click as the form would, for one PerformClick cannot reach (a button in
    ''' a hidden panel, a text box).
    ''' </summary>
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks a grid cell as a person does: the grid raises CellClick.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As Integer)
        Dim raise = GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        raise.Invoke(grid, New Object() {New DataGridViewCellEventArgs(column, row)})
    End Sub

    ''' <summary>A double click on the first cell of a grid row.</summary>
    Public Sub DoubleClickRow(ByVal dg As DataGridView, ByVal row As Integer)
        Dim m = GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        m.Invoke(dg, New Object() {New DataGridViewCellEventArgs(0, row)})
    End Sub

    ''' <summary>The report window that a job opened, closed after its rows are read.</summary>
    Public Function ReportRows() As DataTable
        Dim f = Application.OpenForms.OfType(Of RepotPRINT)().Last()
        Dim rows = ViewerRows(f.CRV1)
        f.Close()
        Return rows
    End Function

    ''' <summary>
    ''' The outside program (a stand-in beside the tests) that a job of this process started, found
    ''' by its name within 5 seconds and ended, so that no window stays open: its command line.
    ''' </summary>
    Public Function EndStarted(ByVal program As String) As String
        Dim child As String = "PPid:" & vbTab & Process.GetCurrentProcess().Id & vbLf
        For n As Integer = 1 To 50
            For Each x As Process In Process.GetProcesses()
                Try
                    Dim line As String = File.ReadAllText("/proc/" & x.Id & "/cmdline").Replace(ChrW(0), " ")
                    If line.Contains(program) AndAlso File.ReadAllText("/proc/" & x.Id & "/status").Contains(child) Then
                        x.Kill()
                        Return line
                    End If
                Catch ex As IOException
                    ' The process has ended meanwhile.
                End Try
            Next
            Threading.Thread.Sleep(100)
        Next
        Return Nothing
    End Function

    ''' <summary>The rows that a report viewer shows.</summary>
    Public Function ViewerRows(ByVal viewer As CrystalDecisions.Windows.Forms.CrystalReportViewer) As DataTable
        Return CType(viewer.Grid.DataSource, DataTable)
    End Function
End Module

''' <summary>Runs after every test: the finalizers held since FreshDatabase run now.</summary>
<AttributeUsage(AttributeTargets.Assembly)>
Public Class FinalizersBetweenTests
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub After(ByVal methodUnderTest As Reflection.MethodInfo)
        RunFinalizers()
    End Sub
End Class
