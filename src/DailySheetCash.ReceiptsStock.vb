' Records cash receipts as a pair of ledger rows and keeps per-item stock tables in step with
' sales, all through the shared OleDb connection and fields (st, adp, cmd, ds1, r) that every
' method overwrites. save2_Click checks the chosen ledger and amount, saves the voucher through
' Book, then writes a Cr row into the Cash ledger's table and a matching Dr row into the chosen
' ledger's table under the same voucher number and date. The two ledger dropdowns reload their
' names on click and show a field of the selected ledger. RiceSale and GunnySale add or subtract a
' quantity in the stock row for the sheet's date.
Imports System.Data.OleDb
Partial Public Class DailySheetCash
    Inherits System.Windows.Forms.Form

    Private Sub save2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2.Click
        Try
            ' An id of 0 is treated as no such ledger, so nothing is saved.
            Dim cid As Integer = LedgerId(lna2.Text)
            If cid = 0 Then
                MsgBox(lna2.Text & " Invalid Ledger.")
                Return
            End If
            'checking receipt amount
            If dAmt2.Text = "" Then
                ' Only an exactly empty box is rejected here; any other text is passed to the
                ' inserts as the amount.
                MsgBox("Empty  Amount.")
                Return
            End If

            ' Opened only if closed; the Finally block closes it whether or not the inserts
            ' succeed.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' There is no transaction around these steps, so if an insert below throws, the
            ' voucher already saved by Book stays saved.
            Book.VoucherSave()

            ' cid is reused: each ledger has its own table named L plus its id, so an id of 5
            ' targets table L5.
            cid = LedgerId("Cash") 'CASH "Debit"

            ' Cash-side row, with values in column order: voucher no, date, 'Cr', party name,
            ' 'Receipt', amount, 0, remark.
            st = "insert into L" & cid & " values(?,?,'Cr',?,'Receipt',?,0,?)"

            cmd = New OleDbCommand(st, cn)
            ' OleDb binds the ? markers by position, so the AddWithValue order must match the
            ' placeholders; the names are only labels.
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@dat", dDat.Text)
            cmd.Parameters.AddWithValue("@lname", lna2.Text)
            cmd.Parameters.AddWithValue("@amt", dAmt2.Text)
            cmd.Parameters.AddWithValue("@rem", rema2.Text)
            cmd.ExecuteNonQuery()

            cid = LedgerId(lna2.Text) 'receipt
            ' Mirror row in the party's table with 'Cash' as the other side: receiving 500 puts
            ' 500 in column six of the Cash table and in column seven here.
            st = "insert into L" & cid & " values(?,?,'Dr','Cash','Receipt',0,?,?)"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@dat", dDat.Text)
            cmd.Parameters.AddWithValue("@amt", dAmt2.Text)
            cmd.Parameters.AddWithValue("@rem", rema2.Text)
            cmd.ExecuteNonQuery()
            ' Refreshes the display while the connection is still open, before the amount box is
            ' cleared.
            show2_Click(sender, e)

            ' Only the amount is cleared; ledger and remark stay for the next receipt.
            dAmt2.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub lna1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lna1.Click
        ' The list is rebuilt on every click, so ledgers added since the last click appear; Fill
        ' returns the row count used by the loop.
        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        lna1.Items.Clear()
        For i As Integer = 0 To r - 1 Step 1
            lna1.Items.Add(ds.Tables("cha").Rows(i).Item(1).ToString)
        Next
    End Sub

    Private Sub lna1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna1.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@lname", lna1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then

                ' Shows column index 6 of the first row matching the chosen name.
                comAdd1.Text = (ds1.Tables("cha").Rows(0).Item(6).ToString)

            Else
                ' Reached when the typed text matches no ledger name.
                MsgBox("Wrong Ledger.")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub lna2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lna2.Click
        ' Same as lna1_Click, for the dropdown that save2_Click reads.
        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        lna2.Items.Clear()
        For i As Integer = 0 To r - 1 Step 1
            lna2.Items.Add(ds.Tables("cha").Rows(i).Item(1).ToString)
        Next
    End Sub

    Private Sub lna2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna2.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@lname", lna2.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then

                ' Column index 6 of the matched ledger, as for lna1.
                comAdd2.Text = (ds1.Tables("cha").Rows(0).Item(6).ToString)

            Else
                MsgBox("Wrong Ledger.")
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub show3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub show4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub dg3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellClick
        Try
            ' Row -1 is the header and the last row is skipped as well, so neither fills the form.
            If e.RowIndex < 0 Or e.RowIndex = (dg3.RowCount - 1) Then
                Exit Sub
            End If
            ' Copies cells 0, 3, 6 and 7 into the first section's fields; an empty cell makes
            ' ToString throw, which the Catch reports.
            vno.Text = dg3.Rows(e.RowIndex).Cells(0).Value.ToString
            lna1.Text = dg3.Rows(e.RowIndex).Cells(3).Value.ToString
            dAmt1.Text = dg3.Rows(e.RowIndex).Cells(6).Value.ToString
            rema1.Text = dg3.Rows(e.RowIndex).Cells(7).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally

        End Try

    End Sub

    Private Sub dg3_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellContentClick

    End Sub

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        ' Delegates to Book's handler with the same arguments.
        Book.bsave_1_Click(sender, e)
    End Sub


    ''' <summary>
    ''' oper "save" adds qn to Delivered in table stock plus chh for the sheet's date and "delete"
    ''' subtracts it; any other oper does nothing, and the connection is left open for the caller.
    ''' </summary>
    Public Sub RiceSale(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            If oper = "save" Then
                'check if date exist

                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@dat", dDat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    ' First sale on a date creates the row with qn in its fourth column. Example:
                    ' save 2.5 makes 2.5, save 1.5 makes 4, delete 2.5 leaves 1.5.
                    ' InvariantCulture keeps a '.' decimal point in the SQL text whatever the
                    ' locale.
                    st = "insert into stock" & chh & " values(?,0,0," & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0)"
                Else
                    ' Unlike the lookup, which compares SDate to the text directly, the update
                    ' matches dates through cdate on both sides.
                    st = "update stock" & chh & " set Delivered=Delivered+" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"
                End If

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@dat", dDat.Text)
                r = cmd.ExecuteNonQuery()
            ElseIf (oper = "delete") Then
                'check if date exist
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@dat", dDat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' Subtracts only when a row exists for the date; nothing stops Delivered going
                ' below zero.
                If r <> 0 Then

                    st = "update stock" & chh & " set Delivered=Delivered-" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"

                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@dat", dDat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If
        Catch ex As Exception
            ' Every failure, whatever its cause, is shown with this opening-balance message.
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally

        End Try
    End Sub


    ''' <summary>
    ''' Same steps as RiceSale, against the stock table named by chh.
    ''' </summary>
    Public Sub GunnySale(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            If oper = "save" Then
                'check if date exist

                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@dat", dDat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    st = "insert into stock" & chh & " values(?,0,0," & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0)"
                Else
                    st = "update stock" & chh & " set Delivered=Delivered+" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"
                End If

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@dat", dDat.Text)
                r = cmd.ExecuteNonQuery()
            ElseIf (oper = "delete") Then
                'check if date exist
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@dat", dDat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then

                    st = "update stock" & chh & " set Delivered=Delivered-" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"

                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@dat", dDat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If
        Catch ex As Exception
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally

        End Try
    End Sub


    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        ' Delegates to Book's handler with the same arguments.
        Book.saveMaster_Click(sender, e)
    End Sub
End Class
