''' <summary>
''' Stores up to six JPEG document images for one record key, `bno`, as files named
''' "&lt;bno&gt;-DocumentN.jpg" in the Papers folder beside the executable, with N from 1 to 6. Each
''' slot has its own set of handlers. On Load, each file that exists is shown in its picture box.
''' ButtonN copies a picked JPG over slot N's file and reloads the preview. deleN releases the
''' preview and removes the file. dispN opens the stored file full screen through rundll32. The
''' handlers share only `bno` and the single open-file dialog `od1`, and every path is rebuilt from
''' `bno` at the moment of each call, so the caller should set `bno` before showing the form.
''' </summary>
Public Class SetDocumentChall

    ''' <summary>
    ''' Record key that prefixes every stored file name; for example, `bno` "A12" makes slot 3's
    ''' file StartupPath\Papers\A12-Document3.jpg.
    ''' </summary>
    Public bno As String
    ''' <summary>
    ''' Replaces slot 1's document. The steps are: pick a file, release the current preview, copy
    ''' the file into Papers under the slot's name, then show the stored copy. The handlers for
    ''' slots 2 to 6 repeat these steps with only the slot number changed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' The filter is set on every click because all six slots share `od1`; it only limits
            ' what the dialog lists, so a typed name with another extension still gets through.
            od1.Filter = "JPG files (*.jpg)|*.jpg"
            ' Cancel leaves before the preview is touched, so the slot keeps showing its current
            ' image.
            If (od1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
            Dim str As String = od1.FileName
            ' The preview is disposed first because an image loaded with Bitmap.FromFile in Load
            ' keeps its file open, and the File.Copy below overwrites that same path.
            If pic1.Image IsNot Nothing Then pic1.Image.Dispose()
            pic1.Image = Nothing
            ' When the name from the dialog does not exist, the preview stays empty and only a
            ' message is shown; no file is written.
            If IO.File.Exists(str) Then
                ' If the picked file cannot be decoded as an image, FromFile throws, so the Catch
                ' runs and nothing is copied.
                Dim bitmap1 As Image = Bitmap.FromFile(str)
                ' This replaces whatever was on the user's clipboard with a copy of the picked
                ' image, so the picked file can be released at once (Mono's clipboard keeps the
                ' image it is given).
                Clipboard.SetImage(New Bitmap(bitmap1))
                bitmap1.Dispose()
                bitmap1 = Nothing
                Dim iData As IDataObject = Clipboard.GetDataObject()
                Dim tempImage As Image = CType(iData.GetData(GetType(Bitmap)), Image)
                pic1.Image = tempImage
                pic1.Image = Nothing
                ' GetData returns Nothing when the clipboard holds no bitmap, so the dispose is
                ' guarded.
                If tempImage IsNot Nothing Then tempImage.Dispose()
                ' Overwrite is True, so picking again for the same slot replaces its stored file.
                ' The Papers folder is not created here, so if it is missing the copy throws and
                ' the Catch reports it.
                System.IO.File.Copy(str, Application.StartupPath + "\Papers\" & bno & "-Document1.jpg", True)

                ' Zoom scales the whole picture to fit the box while keeping its proportions.
                pic1.SizeMode = PictureBoxSizeMode.Zoom
                ' The preview is read back from the stored copy, not the picked source, so what
                ' appears is exactly what was saved.
                pic1.Load(Application.StartupPath + "\Papers\" & bno & "-Document1.jpg")
            Else
                MsgBox("FILE Not Exist.")
            End If
        Catch ex As Exception
            ' Any failure shows the full exception text; by then the preview was already cleared,
            ' so the slot stays blank until the form reloads or a later pick succeeds.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 2 version of Button1_Click, using pic2 and "&lt;bno&gt;-Document2.jpg".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            od1.Filter = "JPG files (*.jpg)|*.jpg"
            If (od1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
            Dim str As String = od1.FileName
            If pic2.Image IsNot Nothing Then pic2.Image.Dispose()
            pic2.Image = Nothing
            If IO.File.Exists(str) Then
                Dim bitmap1 As Image = Bitmap.FromFile(str)
                Clipboard.SetImage(New Bitmap(bitmap1))
                bitmap1.Dispose()
                bitmap1 = Nothing
                Dim iData As IDataObject = Clipboard.GetDataObject()
                Dim tempImage As Image = CType(iData.GetData(GetType(Bitmap)), Image)
                pic2.Image = tempImage
                pic2.Image = Nothing
                If tempImage IsNot Nothing Then tempImage.Dispose()
                System.IO.File.Copy(str, Application.StartupPath + "\Papers\" & bno & "-Document2.jpg", True)

                pic2.SizeMode = PictureBoxSizeMode.Zoom
                pic2.Load(Application.StartupPath + "\Papers\" & bno & "-Document2.jpg")
            Else
                MsgBox("FILE Not Exist.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 3 version of Button1_Click, using pic3 and "&lt;bno&gt;-Document3.jpg".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            od1.Filter = "JPG files (*.jpg)|*.jpg"
            If (od1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
            Dim str As String = od1.FileName
            If pic3.Image IsNot Nothing Then pic3.Image.Dispose()
            pic3.Image = Nothing
            If IO.File.Exists(str) Then
                Dim bitmap1 As Image = Bitmap.FromFile(str)
                Clipboard.SetImage(New Bitmap(bitmap1))
                bitmap1.Dispose()
                bitmap1 = Nothing
                Dim iData As IDataObject = Clipboard.GetDataObject()
                Dim tempImage As Image = CType(iData.GetData(GetType(Bitmap)), Image)
                pic3.Image = tempImage
                pic3.Image = Nothing
                If tempImage IsNot Nothing Then tempImage.Dispose()
                System.IO.File.Copy(str, Application.StartupPath + "\Papers\" & bno & "-Document3.jpg", True)

                pic3.SizeMode = PictureBoxSizeMode.Zoom
                pic3.Load(Application.StartupPath + "\Papers\" & bno & "-Document3.jpg")
            Else
                MsgBox("FILE Not Exist.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 4 version of Button1_Click, using pic4 and "&lt;bno&gt;-Document4.jpg".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            od1.Filter = "JPG files (*.jpg)|*.jpg"
            If (od1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
            Dim str As String = od1.FileName
            If pic4.Image IsNot Nothing Then pic4.Image.Dispose()
            pic4.Image = Nothing
            If IO.File.Exists(str) Then
                Dim bitmap1 As Image = Bitmap.FromFile(str)
                Clipboard.SetImage(New Bitmap(bitmap1))
                bitmap1.Dispose()
                bitmap1 = Nothing
                Dim iData As IDataObject = Clipboard.GetDataObject()
                Dim tempImage As Image = CType(iData.GetData(GetType(Bitmap)), Image)
                pic4.Image = tempImage
                pic4.Image = Nothing
                If tempImage IsNot Nothing Then tempImage.Dispose()
                System.IO.File.Copy(str, Application.StartupPath + "\Papers\" & bno & "-Document4.jpg", True)

                pic4.SizeMode = PictureBoxSizeMode.Zoom
                pic4.Load(Application.StartupPath + "\Papers\" & bno & "-Document4.jpg")
            Else
                MsgBox("FILE Not Exist.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 5 version of Button1_Click, using pic5 and "&lt;bno&gt;-Document5.jpg".
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Try
            od1.Filter = "JPG files (*.jpg)|*.jpg"
            If (od1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
            Dim str As String = od1.FileName
            If pic5.Image IsNot Nothing Then pic5.Image.Dispose()
            pic5.Image = Nothing
            If IO.File.Exists(str) Then
                Dim bitmap1 As Image = Bitmap.FromFile(str)
                Clipboard.SetImage(New Bitmap(bitmap1))
                bitmap1.Dispose()
                bitmap1 = Nothing
                Dim iData As IDataObject = Clipboard.GetDataObject()
                Dim tempImage As Image = CType(iData.GetData(GetType(Bitmap)), Image)
                pic5.Image = tempImage
                pic5.Image = Nothing
                If tempImage IsNot Nothing Then tempImage.Dispose()
                System.IO.File.Copy(str, Application.StartupPath + "\Papers\" & bno & "-Document5.jpg", True)

                pic5.SizeMode = PictureBoxSizeMode.Zoom
                pic5.Load(Application.StartupPath + "\Papers\" & bno & "-Document5.jpg")
            Else
                MsgBox("FILE Not Exist.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 6 version of Button1_Click, using pic6 and "&lt;bno&gt;-Document6.jpg".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            od1.Filter = "JPG files (*.jpg)|*.jpg"
            If (od1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
                Exit Sub
            End If
            Dim str As String = od1.FileName
            If pic6.Image IsNot Nothing Then pic6.Image.Dispose()
            pic6.Image = Nothing
            If IO.File.Exists(str) Then
                Dim bitmap1 As Image = Bitmap.FromFile(str)
                Clipboard.SetImage(New Bitmap(bitmap1))
                bitmap1.Dispose()
                bitmap1 = Nothing
                Dim iData As IDataObject = Clipboard.GetDataObject()
                Dim tempImage As Image = CType(iData.GetData(GetType(Bitmap)), Image)
                pic6.Image = tempImage
                pic6.Image = Nothing
                If tempImage IsNot Nothing Then tempImage.Dispose()
                System.IO.File.Copy(str, Application.StartupPath + "\Papers\" & bno & "-Document6.jpg", True)

                pic6.SizeMode = PictureBoxSizeMode.Zoom
                pic6.Load(Application.StartupPath + "\Papers\" & bno & "-Document6.jpg")
            Else
                MsgBox("FILE Not Exist.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills each preview whose stored file exists; a missing file just leaves that box empty, with
    ''' no message. Images made by FromFile hold their files open while they live, which is why the
    ''' pick and delete handlers dispose the preview before writing or deleting the same path. No
    ''' Try is used here, so a stored file that cannot be decoded raises an error out of Load.
    ''' </summary>
    Private Sub SetDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document1.jpg") Then
            pic1.Image = Bitmap.FromFile(Application.StartupPath + "\Papers\" & bno & "-Document1.jpg")
        End If
        If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document2.jpg") Then
            pic2.Image = Bitmap.FromFile(Application.StartupPath + "\Papers\" & bno & "-Document2.jpg")
        End If
        If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document3.jpg") Then
            pic3.Image = Bitmap.FromFile(Application.StartupPath + "\Papers\" & bno & "-Document3.jpg")
        End If
        If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document4.jpg") Then
            pic4.Image = Bitmap.FromFile(Application.StartupPath + "\Papers\" & bno & "-Document4.jpg")
        End If
        If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document5.jpg") Then
            pic5.Image = Bitmap.FromFile(Application.StartupPath + "\Papers\" & bno & "-Document5.jpg")
        End If
        If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document6.jpg") Then
            pic6.Image = Bitmap.FromFile(Application.StartupPath + "\Papers\" & bno & "-Document6.jpg")
        End If
    End Sub

    ''' <summary>
    ''' Removes slot 1's stored file after releasing the preview image that keeps it open. If the
    ''' box has no image, the Dispose call throws before anything is deleted; the Catch then shows
    ''' the error only if the file exists.
    ''' </summary>
    Private Sub dele1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele1.Click
        Try
            pic1.Image.Dispose()
            ' Clearing the reference keeps the box from trying to draw the disposed image.
            pic1.Image = Nothing
            ' A failure from here on is shown only when the stored file is still there
            ' afterwards.
            System.IO.File.Delete(Application.StartupPath + "\Papers\" & bno & "-Document1.jpg")
            ' When File.Delete has already removed the file, this second delete finds nothing and
            ' throws. The Catch then sees no file and stays silent, so a normal delete ends with
            ' no message.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Papers\" & bno & "-Document1.jpg")
        Catch ex As Exception
            If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document1.jpg") Then MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 2 version of dele1_Click.
    ''' </summary>
    Private Sub dele2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele2.Click
        Try
            pic2.Image.Dispose()
            pic2.Image = Nothing
            System.IO.File.Delete(Application.StartupPath + "\Papers\" & bno & "-Document2.jpg")
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Papers\" & bno & "-Document2.jpg")
        Catch ex As Exception
            If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document2.jpg") Then MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 3 version of dele1_Click.
    ''' </summary>
    Private Sub dele3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele3.Click
        Try
            pic3.Image.Dispose()
            pic3.Image = Nothing
            System.IO.File.Delete(Application.StartupPath + "\Papers\" & bno & "-Document3.jpg")
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Papers\" & bno & "-Document3.jpg")
        Catch ex As Exception
            If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document3.jpg") Then MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 4 version of dele1_Click.
    ''' </summary>
    Private Sub dele4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele4.Click
        Try
            pic4.Image.Dispose()
            pic4.Image = Nothing
            System.IO.File.Delete(Application.StartupPath + "\Papers\" & bno & "-Document4.jpg")
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Papers\" & bno & "-Document4.jpg")
        Catch ex As Exception
            If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document4.jpg") Then MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 5 version of dele1_Click.
    ''' </summary>
    Private Sub dele5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele5.Click
        Try
            pic5.Image.Dispose()
            pic5.Image = Nothing
            System.IO.File.Delete(Application.StartupPath + "\Papers\" & bno & "-Document5.jpg")
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Papers\" & bno & "-Document5.jpg")
        Catch ex As Exception
            If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document5.jpg") Then MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Slot 6 version of dele1_Click.
    ''' </summary>
    Private Sub dele6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele6.Click
        Try
            pic6.Image.Dispose()
            pic6.Image = Nothing
            System.IO.File.Delete(Application.StartupPath + "\Papers\" & bno & "-Document6.jpg")
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Papers\" & bno & "-Document6.jpg")
        Catch ex As Exception
            If IO.File.Exists(Application.StartupPath + "\Papers\" & bno & "-Document6.jpg") Then MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opens slot 1's stored file full screen by running rundll32 with a Windows image viewer DLL
    ''' and its ImageView_Fullscreen entry point. The path is passed whether or not the file exists,
    ''' and there is no Try, so an exception from Process.Start leaves this handler uncaught.
    ''' </summary>
    Private Sub disp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp1.Click
        Dim a As String
        a = Application.StartupPath + "\Papers\" & bno & "-Document1.jpg"
        ' This is an exact, case-sensitive match on the full OS name, so every other edition or
        ' version takes the Else branch.
        If My.Computer.Info.OSFullName = "Microsoft Windows 10 Enterprise" Then
            Dim a1, a2 As String
            a1 = "C:\Windows\System32\rundll32.exe"
            ' The DLL path is wrapped in doubled quotes so it reaches rundll32 quoted; the image
            ' path follows after the entry point name.
            a2 = """C:\WINDOWS\System32\shimgvw.dll"", ImageView_Fullscreen " + a
            Process.Start(a1, a2)
        Else
            Dim b1, b2 As String
            b1 = "C:\Windows\System32\rundll32.exe"
            ' The Else branch calls the same entry point name, but in PhotoViewer.dll under
            ' Program Files.
            b2 = """C:\Program Files\Windows Photo Viewer\PhotoViewer.dll"", ImageView_Fullscreen " + a
            Process.Start(b1, b2)
        End If
    End Sub

    ''' <summary>
    ''' Slot 2 version of disp1_Click.
    ''' </summary>
    Private Sub disp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp2.Click
        Dim a As String
        a = Application.StartupPath + "\Papers\" & bno & "-Document2.jpg"
        If My.Computer.Info.OSFullName = "Microsoft Windows 10 Enterprise" Then
            Dim a1, a2 As String
            a1 = "C:\Windows\System32\rundll32.exe"
            a2 = """C:\WINDOWS\System32\shimgvw.dll"", ImageView_Fullscreen " + a
            Process.Start(a1, a2)
        Else
            Dim b1, b2 As String
            b1 = "C:\Windows\System32\rundll32.exe"
            b2 = """C:\Program Files\Windows Photo Viewer\PhotoViewer.dll"", ImageView_Fullscreen " + a
            Process.Start(b1, b2)
        End If
    End Sub

    ''' <summary>
    ''' Slot 3 version of disp1_Click.
    ''' </summary>
    Private Sub disp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp3.Click
        Dim a As String
        a = Application.StartupPath + "\Papers\" & bno & "-Document3.jpg"
        If My.Computer.Info.OSFullName = "Microsoft Windows 10 Enterprise" Then
            Dim a1, a2 As String
            a1 = "C:\Windows\System32\rundll32.exe"
            a2 = """C:\WINDOWS\System32\shimgvw.dll"", ImageView_Fullscreen " + a
            Process.Start(a1, a2)
        Else
            Dim b1, b2 As String
            b1 = "C:\Windows\System32\rundll32.exe"
            b2 = """C:\Program Files\Windows Photo Viewer\PhotoViewer.dll"", ImageView_Fullscreen " + a
            Process.Start(b1, b2)
        End If
    End Sub

    ''' <summary>
    ''' Slot 4 version of disp1_Click.
    ''' </summary>
    Private Sub disp4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp4.Click
        Dim a As String
        a = Application.StartupPath + "\Papers\" & bno & "-Document4.jpg"
        If My.Computer.Info.OSFullName = "Microsoft Windows 10 Enterprise" Then
            Dim a1, a2 As String
            a1 = "C:\Windows\System32\rundll32.exe"
            a2 = """C:\WINDOWS\System32\shimgvw.dll"", ImageView_Fullscreen " + a
            Process.Start(a1, a2)
        Else
            Dim b1, b2 As String
            b1 = "C:\Windows\System32\rundll32.exe"
            b2 = """C:\Program Files\Windows Photo Viewer\PhotoViewer.dll"", ImageView_Fullscreen " + a
            Process.Start(b1, b2)
        End If
    End Sub

    ''' <summary>
    ''' Slot 5 version of disp1_Click.
    ''' </summary>
    Private Sub disp5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp5.Click
        Dim a As String
        a = Application.StartupPath + "\Papers\" & bno & "-Document5.jpg"
        If My.Computer.Info.OSFullName = "Microsoft Windows 10 Enterprise" Then
            Dim a1, a2 As String
            a1 = "C:\Windows\System32\rundll32.exe"
            a2 = """C:\WINDOWS\System32\shimgvw.dll"", ImageView_Fullscreen " + a
            Process.Start(a1, a2)
        Else
            Dim b1, b2 As String
            b1 = "C:\Windows\System32\rundll32.exe"
            b2 = """C:\Program Files\Windows Photo Viewer\PhotoViewer.dll"", ImageView_Fullscreen " + a
            Process.Start(b1, b2)
        End If
    End Sub

    ''' <summary>
    ''' Slot 6 version of disp1_Click.
    ''' </summary>
    Private Sub disp6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp6.Click
        Dim a As String
        a = Application.StartupPath + "\Papers\" & bno & "-Document6.jpg"
        If My.Computer.Info.OSFullName = "Microsoft Windows 10 Enterprise" Then
            Dim a1, a2 As String
            a1 = "C:\Windows\System32\rundll32.exe"
            a2 = """C:\WINDOWS\System32\shimgvw.dll"", ImageView_Fullscreen " + a
            Process.Start(a1, a2)
        Else
            Dim b1, b2 As String
            b1 = "C:\Windows\System32\rundll32.exe"
            b2 = """C:\Program Files\Windows Photo Viewer\PhotoViewer.dll"", ImageView_Fullscreen " + a
            Process.Start(b1, b2)
        End If
    End Sub


End Class
