''' <summary>
''' The password prompt: OK puts what was typed into MyPass and closes.
''' </summary>
Public Class AdvisedListDele

    Private Sub ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ok.Click
        MyPass = pass.Text
        Me.Close()
    End Sub
End Class
