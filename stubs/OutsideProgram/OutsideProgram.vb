' Stand-in for the outside programs that TallaVia starts: StoreApp.exe and
' FlourMill2324OnlySaleChallan.exe (from the main menu), and Excel (excel.Exe, from the exports,
' with the file they wrote). Those programs are not part of this project and cannot be had, so
' each is this plain window that names itself; given a file, it shows the file's rows (the
' comma-separated text that the Excel stand-in's SaveAs writes), read-only.
Module OutsideProgram
    Sub Main(ByVal args() As String)
        Dim name As String = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Dim f As New Windows.Forms.Form()
        f.Text = name
        If args.Length = 0 Then
            f.Controls.Add(New Windows.Forms.Label() With {.Text = name & " (stand-in)", .AutoSize = True, .Left = 20, .Top = 20})
        Else
            Dim file As String = Located(String.Join(" ", args))
            f.Text = name & " (stand-in) - " & file
            f.Width = 800
            Dim grid As New Windows.Forms.DataGridView() With {.Dock = Windows.Forms.DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
            Using p As New FileIO.TextFieldParser(file)
                p.SetDelimiters(",")
                While Not p.EndOfData
                    Dim cells As String() = p.ReadFields()
                    If cells.Length > grid.ColumnCount Then grid.ColumnCount = cells.Length
                    grid.Rows.Add(cells)
                End While
            End Using
            f.Controls.Add(grid)
        End If
        Windows.Forms.Application.Run(f)
    End Sub

    ' Mono passes the argument on as a command line, split at spaces (joined again above) and with
    ' a backslash escaping the next character, so a Windows name such as StartupPath & "\" & file
    ' arrives without its separator: where the named file is not there, it is looked for as a
    ' folder followed by a file in it.
    Function Located(ByVal file As String) As String
        If IO.File.Exists(file) Then Return file
        For i As Integer = 1 To file.Length - 1
            If IO.File.Exists(file.Insert(i, "/")) Then Return file.Insert(i, "/")
        Next
        Return file
    End Function
End Module
