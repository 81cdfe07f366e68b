Imports System.Data.OleDb

''' <summary>
''' Commodities and their opening stock. A Commo row holds Commodity, Rate, OpeningQty, OpeningDate
''' and OpeningBag; the commodity's stock register stock&lt;Commodity&gt; (and its Temp table, which
''' the stock forms fill) is made here with its opening row. SetOpeningBag is the same form on
''' CommoBag.
''' </summary>
Public Class SetOpening
    ' The master table: Commo for commodities, CommoBag for bags (SetOpeningBag).
    Protected commoTab As String = "Commo"

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub SetOpening_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            st = "select Commodity from " & commoTab & " order by Commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For j As Integer = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(j).Item(0))
            Next
            cdisp_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cnam_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cnam.KeyUp
        If e.KeyCode = Keys.Space Then
            MsgBox("Don't use Space in Commodity Name. Only use Underscore(_).")
        End If
    End Sub

    Private Sub cnam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged
        ' Removing the picked commodity (cdele) leaves nothing picked: nothing to look up.
        If cnam.SelectedIndex = -1 Then Exit Sub
        Try
            st = "select * from " & commoTab & " where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                rat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
                qty11.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
                If ds1.Tables("cha").Rows(0).Item(3).ToString <> "" Then sdat.Value = CDate(ds1.Tables("cha").Rows(0).Item(3).ToString)
                bag.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            Else
                MsgBox("Invalid Commodity.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A new commodity: its master row, then its stock register with the opening row (cset).
    ''' </summary>
    Private Sub csave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csave.Click
        Try
            If cnam.Text = "" Or rat.Text = "" Or qty11.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            cnam.Text = cnam.Text.Trim()
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into " & commoTab & " values(?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
            cmd.Parameters.AddWithValue("?", sdat.Text)
            cmd.Parameters.AddWithValue("?", Val(bag.Text))
            cmd.ExecuteNonQuery()
            cnam.Items.Add(cnam.Text)
        Catch ex As System.Exception
            MsgBox(" Commodity already present." + ex.ToString())
            Exit Sub
        Finally
            cn.Close()
        End Try
        cset_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Sets the opening of a commodity: its master row gets the quantity, rate, date and bags, and
    ''' stock&lt;Commodity&gt; (SDate, Opening, Production, Delivered, Closing) gets the opening on
    ''' that date. The register and its Temp table are made when they do not exist yet.
    ''' </summary>
    Private Sub cset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cset.Click
        Try
            If cnam.Text = "" Or rat.Text = "" Or qty11.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & commoTab & " set OpeningQty=?, Rate=?, OpeningDate=?, OpeningBag=? where Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", sdat.Text)
            cmd.Parameters.AddWithValue("?", Val(bag.Text))
            cmd.Parameters.AddWithValue("?", cnam.Text)
            If cmd.ExecuteNonQuery() = 0 Then
                MsgBox("Invalid Commodity. Save New Commodity first.")
                Exit Sub
            End If
            ' If the tables already exist, the CREATE fails and the error is ignored.
            Try
                st = "CREATE TABLE stock" & cnam.Text & "(SDate text primary key,Opening number,Production number,Delivered number,Closing number)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                st = "CREATE TABLE stock" & cnam.Text & "Temp (SDate text,Opening number,Production number,Total number,Delivered number,Closing number,Remark Text,Period Text)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Either a new row is added for that date or its Opening is replaced.
            st = "select * from stock" & cnam.Text & " where cdate(SDate)=cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", sdat.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                st = "insert into stock" & cnam.Text & " values(?,?,0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", sdat.Text)
                cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
            Else
                st = "update stock" & cnam.Text & " set Opening=? where cdate(SDate)=cdate(?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
                cmd.Parameters.AddWithValue("?", sdat.Text)
            End If
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Opening Balance Saved.")
            cdisp_Click(sender, e)
        Catch ex As System.Exception
            MsgBox(ex.ToString())
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cupdat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cupdat.Click
        Try
            If cnam.Text = "" Or rat.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & commoTab & " set Rate=? where Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
            MsgBox(" Successfully Commodity Rate Updated.")
            cdisp_Click(sender, e)
        Catch ex As Exception
            MsgBox("Wrong Data Input.")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cdele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdele.Click
        Try
            If cnam.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            If MessageBox.Show(" Commodity Stock Register will be deleted, Confirm Delete?", "Delete",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
= DialogResult.No Then
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from " & commoTab & " where Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.ExecuteNonQuery()
            Try
                cmd = New OleDbCommand("Drop Table stock" & cnam.Text, cn)
                cmd.ExecuteNonQuery()
                cmd = New OleDbCommand("Drop Table stock" & cnam.Text & "Temp", cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            MsgBox(" Successfully Commodity Deleted.")
            cnam.Items.Remove(cnam.Text)
            qty11.Text = "0"
            cdisp_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cdisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdisp.Click
        Try
            st = "select * from " & commoTab & " order by Commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox("Commodity Not Created.")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cnam.Text = ""
        rat.Text = "0"
        qty11.Text = "0"
        bag.Text = "0"
        cdisp_Click(sender, e)
    End Sub
End Class
