Partial Public Class DailySheetBank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The memo, payment and receipt work this sheet shares with DailySheetCash (DailySheetBook.vb):
    ''' on the bank ledger in Blna, with Payment Journal and Receipt Journal vouchers.
    ''' </summary>
    Private mBook As DailySheetBook
    Private ReadOnly Property Book() As DailySheetBook
        Get
            If mBook Is Nothing Then mBook = New DailySheetBook(Me, "Payment Journal", "Receipt Journal")
            Return mBook
        End Get
    End Property

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        Book.bsave_1_Click(sender, e)
    End Sub

    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        Book.saveMaster_Click(sender, e)
    End Sub

    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        Book.delete_item_Click(sender, e)
    End Sub

    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        Book.cDELETE_Click(sender, e)
    End Sub

    Private Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles finalS.Click
        Book.finalS_Click(sender, e)
    End Sub
End Class
