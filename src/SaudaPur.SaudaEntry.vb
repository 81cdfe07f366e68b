Imports System.Data.OleDb

''' <summary>
''' SaudaPur on the shared sauda code (SaudaBook.vb): its tables SaudaPurMaster / SaudaPurItem,
''' the party column Seller (Sundry Creditors) and the date ReceiveDate.
''' </summary>
Partial Public Class SaudaPur
    Inherits System.Windows.Forms.Form

    Private Book As New SaudaBook(Me, "SaudaPurMaster", "SaudaPurItem", "Seller", "ReceiveDate", "Sundry Creditors")

    Private Sub SaudaPur_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Book.Load(sender, e, AddressOf bro_Click)
    End Sub

    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        Book.cnew_Click(sender, e)
    End Sub

    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        SaudaPur_Load(sender, e)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        Book.saveMaster_Click(sender, e)
    End Sub

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        Book.bsave_1_Click(sender, e)
    End Sub

    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        Book.delete_item_Click(sender, e)
    End Sub

    Private Sub cupdat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cupdat.Click
        Book.cupdat_Click(sender, e)
    End Sub

    Private Sub cdele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdele.Click
        Book.cdele_Click(sender, e)
    End Sub

    Private Sub rNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo.SelectedIndexChanged
        Book.rNo_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Book.Browse(sender, e, 1)
    End Sub

    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Book.Browse(sender, e, -1)
    End Sub

    Private Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Book.dg1_CellDoubleClick(sender, e)
    End Sub

    Private Sub rBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.Click
        Book.rBuy_Click(sender, e)
    End Sub

    ''' <summary>Shows the chosen seller's address.</summary>
    Private Sub rBuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.SelectedIndexChanged
        st = "select Address from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then rAdd.Text = ds1.Tables("cha").Rows(0).Item(0).ToString
    End Sub

    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Book.creaSunCr_Click(sender, e)
    End Sub

    Private Sub srat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles srat.Leave, sBag.Leave, sqt.Click, comm.SelectedIndexChanged
        Book.srat_Leave(sender, e)
    End Sub

    ''' <summary>All saudas of every status with their items.</summary>
    Private Sub cdisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdisp.Click
        pur_gb1.Visible = False
        showItem(Book.Listing() & " order by cdate(ReceiveDate),ii.SaudaNo")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Book.Button8_Click(sender, e)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim d As New DashBoardSelect
        d.rBuy.Text = bro.Text
        d.pur_Click(sender, e)
        d.Show()
    End Sub

    Public Sub showItem(ByVal ddd As String, ByVal ParamArray pars() As Object)
        Book.showItem(ddd, pars)
    End Sub

    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Book.dgSum_Click(sender, e)
    End Sub

    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Book.exp_excel_Click(sender, e)
    End Sub
End Class
