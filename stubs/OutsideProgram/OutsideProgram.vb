' Stand-in for the outside programs that TallaVia's main menu starts (StoreApp.exe and
' FlourMill2324OnlySaleChallan.exe): those programs are not part of this project and cannot be had,
' so each is this plain window that names itself.
Module OutsideProgram
    Sub Main()
        Dim name As String = Reflection.Assembly.GetExecutingAssembly().GetName().Name
        Dim f As New Windows.Forms.Form()
        f.Text = name
        f.Controls.Add(New Windows.Forms.Label() With {.Text = name & " (stand-in)", .AutoSize = True, .Left = 20, .Top = 20})
        Windows.Forms.Application.Run(f)
    End Sub
End Module
