' Drives a milling batch entry form backed by an OleDb database. On load it fills the month,
' ledger, batch, paddy and rice lists and proposes the next batch number. The handlers then read,
' replace or extend rows of MillingMaster and MillingItem for the batch shown in bNo. All database
' work shares the form-level fields cn, st, adp, ds1, r and cmd, so each handler overwrites what
' the previous one left there. Item rows go in through SalAdd and SalRemo, which reload the item
' grid and write the summed paddy quantity and bags into padQ and padB, values that lupdate later
' stores with the master row.
Imports System.Data.OleDb
Partial Public Class MillingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists and totals the values of the selected cells of dg1 in a Sum_Display window; when every
    ''' cell is selected it only reports the count.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim Cnt As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If Cnt > 0 Then
            MessageBox.Show("No of cells selected=" & Cnt)
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & Cnt, "Selected Cells")
            Else
                Try
                    Dim st As New Text.StringBuilder
                    Dim SmDec As Double = 0
                    For i As Integer = 0 To Cnt - 1
                        st.Append("Item " & (i + 1) & " : " & dg1.SelectedCells.Item(i).Value.ToString)
                        ' Each value goes through text and is converted to Double implicitly, so
                        ' an empty, null or non-numeric cell throws and ends in the Catch with
                        ' "Invalid Data.".
                        SmDec += 0 + dg1.SelectedCells.Item(i).Value.ToString
                        st.Append(Environment.NewLine)
                    Next i
                    ' Rounding passes through a string: 1.5 and 2.25 sum to 3.75, Format gives
                    ' "3.75000", and assigning it back to the Double leaves 3.75 for the Total
                    ' line.
                    SmDec = Format(SmDec, "0.00000")
                    st.Append("Total:(" & Cnt & ") = " & SmDec)

                    Dim mg2 As New Sum_Display
                    mg2.t1.Text = st.ToString
                    mg2.Text = "Selected Cells Values."

                    mg2.Show()
                    mg2.Show()
                Catch ex As Exception
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub MillingProcess_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initItem()
        For x As Integer = 1 To 12
            mon.Items.Add(smonth(x))
        Next
        Dim ztdate As String = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
        ' Format returns a zero-padded string that is converted back to an integer, so March gives
        ' "02" and selects index 2, the third month added above.
        mon.SelectedIndex = Format(Date.Now.Month - 1, "00")

        st = "select * from Ledger order by LName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        ' Fill opens and closes cn itself when it is closed, so no explicit Open is needed here; r
        ' holds the number of rows returned, which bounds the loops.
        r = adp.Fill(ds, "cha")
        AgNa.Items.Clear()

        For j As Integer = 0 To r - 1
            ' Only the second column of each Ledger row is listed.
            AgNa.Items.Add(ds.Tables("cha").Rows(j).Item(1).ToString)
        Next

        '''''''''Loadtransactions
        st = "select  * from MillingMaster order by BatchNo"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        bNo.Items.Clear()
        For j As Integer = 0 To r - 1
            bNo.Items.Add(ds1.Tables("cha").Rows(j).Item(0).ToString)
        Next

        st = "select max(BatchNo) from MillingMaster"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        ' On an empty MillingMaster, max returns a null that prints as an empty string, so
        ' numbering starts at 1; otherwise a maximum of 41 gives 42.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            bNo.Text = 1
        Else
            Dim TrNo As Integer
            TrNo = CInt(ds1.Tables("cha").Rows(0).Item(0) + 1)
            bNo.Text = TrNo
        End If

        'Load Commi
        Try
            ' In the OleDb pattern _ matches any one character and % any run, so only names
            ' starting with PADDY plus at least one more character are listed; each list has its
            ' own Try so one failed query does not stop the other.
            st = "select Commodity from commo where Commodity  like 'PADDY_%' order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cPad.Items.Clear()
            For j As Integer = 0 To r - 1
                cPad.Items.Add(ds1.Tables("cha").Rows(j).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            st = "select Commodity from commo where Commodity  like 'RICE_%' order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ricN.Items.Clear()
            ricN2.Items.Clear()
            For j As Integer = 0 To r - 1
                ricN.Items.Add(ds1.Tables("cha").Rows(j).Item(0).ToString)
                ' ricN and ricN2 receive the same rice names.
                ricN2.Items.Add(ds1.Tables("cha").Rows(j).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the master row of the batch by deleting and reinserting it inside one transaction,
    ''' so a failed insert rolls back the delete and the old row stays.
    ''' </summary>
    Private Sub lupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lupdate.Click
        Dim tr As OleDbTransaction = Nothing
        Try
            Try
                ' Exit Sub here still runs the outer Finally, which closes cn.
                If bNo.Text = "" Then
                    MsgBox(" Empty Field Data.")
                    Exit Sub
                End If
                If cn.State = ConnectionState.Closed Then cn.Open()
                st = "delete from MillingMaster where BatchNo=?"
                tr = cn.BeginTransaction()
                cmd = New OleDb.OleDbCommand(st, cn, tr)
                cmd.Parameters.AddWithValue("?", bNo.Text)
                Dim r1 As Integer = cmd.ExecuteNonQuery()
                ' A batch with no stored master row is refused, so this handler only rewrites rows
                ' that already exist.
                If r1 = 0 Then MsgBox("Invalid Batch No.") : tr.Rollback() : Exit Sub

                ' The placeholders are positional, so the values below must follow the table's
                ' column order; the twentieth column is always written as an empty string.
                st = "insert into MillingMaster values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'')"

                cmd = New OleDb.OleDbCommand(st, cn, tr)
                ' ricN.Text fills the third column; bNo_SelectedIndexChanged reads the other
                ' columns back but not this one.
                For Each v As String In New String() {bNo.Text, tdat.Text, ricN.Text, padQ.Text, padB.Text, _
                                                      attaQ.Text, bhusQ.Text, bhusB.Text, rejeQ.Text, rejeB.Text, _
                                                      Bag1Pkt.Text, Bag1.Text, Bag5.Text, Bag10.Text, Bag26.Text, _
                                                      Bag50.Text, broQ.Text, broB.Text, totAB.Text}
                    cmd.Parameters.AddWithValue("?", v)
                Next
                r = cmd.ExecuteNonQuery()
                tr.Commit()
                MsgBox(" Successfully Updated.")
            Catch ex As Exception
                ' tr is Nothing if the failure came before BeginTransaction, and its Connection is
                ' cleared once it has been committed or rolled back, so rollback runs only on a
                ' live transaction.
                If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
                MsgBox("Invalid Data." & ex.ToString)
            End Try
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cTy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPad.Click
    End Sub

    Private Sub cTy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPad.SelectedIndexChanged
    End Sub

    Private Sub rTy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ricN.Click
    End Sub

    ''' <summary>
    ''' Loads the master row of the chosen batch into the text boxes by column position, in the same
    ''' order lupdate writes them; only the first matching row is read.
    ''' </summary>
    Private Sub bNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNo.SelectedIndexChanged
        Try
            st = "select * from MillingMaster where BatchNo=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", bNo.Text)

            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then MsgBox("No Data Found.") : Exit Sub

            tdat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            padQ.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            padB.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            attaQ.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
            bhusQ.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            bhusB.Text = ds1.Tables("cha").Rows(0).Item(7).ToString
            rejeQ.Text = ds1.Tables("cha").Rows(0).Item(8).ToString
            rejeB.Text = ds1.Tables("cha").Rows(0).Item(9).ToString
            Bag1Pkt.Text = ds1.Tables("cha").Rows(0).Item(10).ToString
            Bag1.Text = ds1.Tables("cha").Rows(0).Item(11).ToString
            Bag5.Text = ds1.Tables("cha").Rows(0).Item(12).ToString
            Bag10.Text = ds1.Tables("cha").Rows(0).Item(13).ToString
            Bag26.Text = ds1.Tables("cha").Rows(0).Item(14).ToString
            Bag50.Text = ds1.Tables("cha").Rows(0).Item(15).ToString
            broQ.Text = ds1.Tables("cha").Rows(0).Item(16).ToString
            broB.Text = ds1.Tables("cha").Rows(0).Item(17).ToString
            totAB.Text = ds1.Tables("cha").Rows(0).Item(18).ToString

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Proposes the next batch number the same way as the load handler; any error is ignored and
    ''' bNo keeps its text.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        Try
            st = "select max(BatchNo) from MillingMaster"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                bNo.Text = 1
            Else
                Dim TrNo As Integer
                TrNo = CInt(ds1.Tables("cha").Rows(0).Item(0) + 1)
                bNo.Text = TrNo
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one item row of batch, paddy name, quantity and bags to MillingItem, then refreshes the
    ''' grid and the totals.
    ''' </summary>
    Private Sub SalAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalAdd.Click
        Try
            Try
                If cn.State = ConnectionState.Closed Then cn.Open()
                ' A quantity counts as missing only when its text is exactly "0".
                If bNo.Text = "" Or cPad.Text = "" Or cQty.Text = "0" Then
                    MsgBox(" Empty Field Data.")
                    Exit Sub
                End If

                st = "insert into MillingItem values(?,?,?,?)"

                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", bNo.Text)
                cmd.Parameters.AddWithValue("?", cPad.Text)
                cmd.Parameters.AddWithValue("?", cQty.Text)
                cmd.Parameters.AddWithValue("?", cBag.Text)
                cmd.ExecuteNonQuery()
                ' LiabShow_Click runs while cn is still open; Fill leaves an open connection open,
                ' and the Finally here closes it afterwards.
                LiabShow_Click(sender, e)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the items of the current batch into dg3 and writes their totals into padQ and padB,
    ''' replacing whatever was typed there.
    ''' </summary>
    Private Sub LiabShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiabShow.Click
        st = "select * from MillingItem where BatchNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", bNo.Text)

        Dim ds3 As New DataSet
        dg3.DataSource = ds3
        r = adp.Fill(ds3, "cha")

        Dim Amt As Double = 0, BagNo As Integer = 0
        For j As Integer = 0 To r - 1
            ' Columns 2 and 3 hold quantity and bags: rows of 12.5 and 7.5 with 25 and 15 bags
            ' give padQ 20 and padB 40. Values are converted implicitly from text, so these
            ' columns must hold numbers.
            Amt += ds3.Tables("cha").Rows(j).Item(2).ToString
            BagNo += ds3.Tables("cha").Rows(j).Item(3).ToString
        Next
        padQ.Text = Amt
        padB.Text = BagNo
        dg3.DataSource = ds3
        dg3.DataMember = "cha"
    End Sub

    Private Sub SalRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalRemo.Click
        Try
            Try
                If cn.State = ConnectionState.Closed Then cn.Open()

                ' Deletes every item row with this batch and paddy name, so repeated entries added
                ' through SalAdd are removed together.
                st = "delete from MillingItem where BatchNo=? and PaddyName=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", bNo.Text)
                cmd.Parameters.AddWithValue("?", cPad.Text)
                cmd.ExecuteNonQuery()
                LiabShow_Click(sender, e)
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellContentClick
    End Sub

    Private Sub dg3_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellClick
        Try
            ' Header clicks give a negative row index and are skipped, along with the grid's last
            ' row.
            If e.RowIndex < 0 Or e.RowIndex = dg3.RowCount - 1 Then Exit Sub
            ' Cells 1 to 3 follow the paddy, quantity and bags order used by the insert in SalAdd,
            ' so a clicked row is ready to be removed or added again.
            cPad.Text = dg3.Rows(e.RowIndex).Cells(1).Value.ToString
            cQty.Text = dg3.Rows(e.RowIndex).Cells(2).Value.ToString
            cBag.Text = dg3.Rows(e.RowIndex).Cells(3).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Fixed percentage values are chosen by the first substring found in the rice name, tested in
    ''' this order; SWARNA and SHYAMOLI get identical figures.
    ''' </summary>
    Private Sub ricN_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ricN.SelectedIndexChanged
        If ricN.Text.Contains("SWARNA") Then
            attaP.Text = 62.5
            bhusP.Text = 3
            rejeP.Text = 2
            rejP.Text = 1
            SbraP.Text = 5
            ObraP.Text = 5
            husP.Text = 10.5
            kurP.Text = 11
        ElseIf ricN.Text.Contains("MINIKIT") Then
            attaP.Text = 58
            bhusP.Text = 3
            rejeP.Text = 2
            rejP.Text = 1
            SbraP.Text = 6
            ObraP.Text = 6
            husP.Text = 11.5
            kurP.Text = 12.5
        ElseIf ricN.Text.Contains("RATNA") Then
            attaP.Text = 60
            bhusP.Text = 3
            rejeP.Text = 2
            rejP.Text = 1
            SbraP.Text = 5.5
            ObraP.Text = 5.5
            husP.Text = 11
            kurP.Text = 12
        ElseIf ricN.Text.Contains("SHYAMOLI") Then
            attaP.Text = 62.5
            bhusP.Text = 3
            rejeP.Text = 2
            rejP.Text = 1
            SbraP.Text = 5
            ObraP.Text = 5
            husP.Text = 10.5
            kurP.Text = 11
        Else
            ' Any other rice name resets every percentage to 0 after the message.
            MsgBox("No Percentage Present.")
            attaP.Text = 0
            bhusP.Text = 0
            rejeP.Text = 0
            rejP.Text = 0
            SbraP.Text = 0
            ObraP.Text = 0
            husP.Text = 0
            kurP.Text = 0

        End If

    End Sub

    Private Sub ricQ_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles attaQ.TextChanged
    End Sub

    Private Sub SbraB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SbraB.TextChanged
    End Sub
End Class
