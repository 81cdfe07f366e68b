' Opens the sale and purchase dashboard windows, creating a new modeless form instance on every
' click of their menu buttons.
Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    Private Sub Button94_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button94.Click
        Dim Dash As New DashSaleSauda
        Dash.Show()
    End Sub

    Private Sub Button93_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button93.Click
        Dim Dash As New DashPurSauda
        Dash.Show()
    End Sub

End Class
