Imports System.IO

''' <summary>
''' Data Backup (Tools menu, shown with ShowDialog): copies the database file that cn names into
''' the folder the user picks, as &lt;name&gt;_dd-MM-yyyy&lt;ext&gt;.
''' </summary>
Public Class backup

    Private Sub brow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles brow.Click
        If fb.ShowDialog() = DialogResult.OK Then
            fold.Text = fb.SelectedPath
        End If
    End Sub

    Private Sub bk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bk.Click
        Try
            If fold.Text = "" Then
                MsgBox("Select the Backup Folder.")
                Exit Sub
            End If
            Dim src As String = cn.DataSource
            Dim dest As String = Path.Combine(fold.Text, Path.GetFileNameWithoutExtension(src) & "_" & Format(Now, "dd-MM-yyyy") & Path.GetExtension(src))
            cn.Close()
            File.Copy(src, dest, True)
            MsgBox(" Successfully Backup Taken: " & dest)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
