''' <summary>
''' Shows the sum of the selected grid cells that a form writes into t1.
''' </summary>
Public Class Sum_Display

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
