Imports System.Data.OleDb
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ' The handlers the designer joins and no code had, written after PurchasePaddysRetu's.

    '=============Save Voucher================
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The number VoucherNo returns goes into vno first, so the Voucher row and the form
            ' hold the same value, paired with the bill date in rdat.
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            ' Throw with no argument passes the exception on to the caller with its original stack
            ' trace, and the connection opened above is left open.
            Throw
        End Try
    End Sub

    ' The WheatMaster row of the bill rNo names, or Nothing after the message when there is none.
    Private Function BillRow() As DataRow
        st = "select  * from WheatMaster where BILL_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        ' CDbl throws on blank or non-numeric text in rNo, so every caller wraps this in a Try;
        ' only the first matching row is returned.
        adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox(" Invalid BILL_NO.")
            Return Nothing
        End If
        Return ds.Tables("cha").Rows(0)
    End Function

    ' The bill's columns 1 to 29 into their boxes (14 and 15 have none).
    Private Sub rNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo.SelectedIndexChanged
        Try
            Dim row As DataRow = BillRow()
            If row Is Nothing Then Exit Sub
            ' Box i receives column i+1, so column 0 is never copied, and positions must stay
            ' aligned: for example boxes(9) is vno and gets column 10, the voucher number
            ' dele_Click reads.
            Dim boxes() As Control = {rdat, rBuy, rAdd, tno, rrem, rGst, pQty, pRat, pAmt, vno, pUn, pFri, pCom, Nothing, Nothing, _
                OtherCh, OtherAmt, trwt, kless, advAmt, Bjut, Bpp, Btot, sNo, pLess, pBak, inv, invDate, pNam}
            For i As Integer = 0 To boxes.Length - 1
                If boxes(i) IsNot Nothing Then boxes(i).Text = row.Item(i + 1).ToString
            Next
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        End Try
    End Sub

    Private Sub rShExAmt_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExAmt.Click
        Try
            ' Only the rate goes through CDbl, and the quantity text is converted by the
            ' multiplication itself, so 2.5 and 40 give 100.00; bad input shows the message and
            ' leaves the amount unchanged.
            rShExAmt.Text = Format((CDbl(rShExRat.Text) * (rShExQt.Text)), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        If System.Windows.Forms.MessageBox.Show("Confirm Delete The Bill?", "Delete", MessageBoxButtons.YesNo, _
               MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        Try
            Dim row As DataRow = BillRow()
            If row Is Nothing Then Exit Sub
            ' Column 10 is the bill's first voucher number, the same column the loader shows in
            ' vno.
            Dim vnn As Long = CLng(row.Item(10).ToString)
            ' The bill's voucher is followed by one voucher for each charge above 0 (saveMaster), in
            ' the supplier's, Cash's and the charge's own ledger: vouchers vnn to last.
            Dim last As Long = vnn
            Dim ledgers As New List(Of String) From {row.Item(2).ToString, "Cash"}
            ' Only how many charges are above 0 changes last, not their order; with vnn 100,
            ' unloading 50 and brokerage 20 give last 102 and ledgers supplier, Cash, Unloading
            ' Charges, Brokerage.
            For Each ch As KeyValuePair(Of Integer, String) In New Dictionary(Of Integer, String) From {{11, "Unloading Charges"}, {12, "Freight Paid"}, {25, "Bag Amount Less"}, {13, "Brokerage"}, {26, "Baksis"}, {20, "Advance"}}
                ' Val gives 0 for blank or non-numeric text, so such a charge adds no voucher.
                If Val(row.Item(ch.Key).ToString) > 0 Then
                    last += 1
                    ledgers.Add(ch.Value)
                End If
            Next
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The statements run one after another without a transaction, so a failure partway
            ' leaves the earlier deletes in place.
            st = "delete from WheatMaster where BILL_NO=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            cmd.ExecuteNonQuery()
            For Each ln As String In ledgers
                ' Each ledger's entries sit in a table named L plus its id, and the whole range
                ' vnn to last is cleared in every listed ledger.
                st = "delete from L" & LedgerId(ln) & " where vNo between ? and ?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", vnn)
                cmd.Parameters.AddWithValue("?", last)
                cmd.ExecuteNonQuery()
            Next
            st = "delete from Voucher Where VNo between ? and ?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vnn)
            cmd.Parameters.AddWithValue("?", last)
            cmd.ExecuteNonQuery()
            ' The grid is reloaded with the newest bills first.
            showItem("select * from WheatMaster order by BILL_NO desc ")
            MsgBox(" Successfully Bill Deleted.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' This also runs after Exit Sub inside the Try, so the connection is closed even when
            ' BillRow finds no bill.
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Header clicks give a negative row index, and the grid's last row is not treated as a
            ' bill.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            ' Cell 0 of the clicked row is taken as the bill number.
            rNo.Text = CStr(dg1.Rows.Item(e.RowIndex).Cells(0).Value)
        Catch ex As Exception
            MsgBox(" Database error.")
        End Try
    End Sub

    ''' <summary>
    ''' This runs on every keystroke in the rate, so blank or partial text throws and is ignored,
    ''' leaving pAmt as it was.
    ''' </summary>
    Private Sub crat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pRat.Leave, pRat.TextChanged, pAmt.Click
        Try
            pAmt.Text = Format((CDbl(pQty.Text) * (pRat.Text)), "0.00")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Button2_Click(sender, e)
            ' WheatPrint is emptied, refilled with the bills whose date falls in dp1 to dp2 with
            ' both ends included, labelled with the period in note1, and then read by the report
            ' through stPrint and Module1.Type.
            st = "delete from WheatPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into WheatPrint select * from WheatMaster where cdate(BILL_Dat) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            st = "update WheatPrint set note1=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", " " & dp1.Text & "  To  " & dp2.Text)
            cmd.ExecuteNonQuery()
            st = "select * from WheatPrint  order by cdate(BILL_Dat),BILL_NO"
            stPrint = st
            Module1.Type = "PurchaseReg"
            Dim s As New RepotPRINT
            ' The report is shown non-modally, so the Finally closes the connection as soon as
            ' Show returns.
            s.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        ' Fill returns the row count, used as the loop bound, and the list is rebuilt on each
        ' click so it reflects the vehicles saved so far.
        st = "select distinct Vehicle from WheatMaster order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        tno.Items.Clear()
        For i As Integer = 0 To r - 1
            tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        ' The ledger form opens pre-filled to create a Sundry Creditors ledger named after the
        ' buyer in rBuy, with its update and remove buttons hidden.
        Dim ss As New LedgerEntry
        ss.rLi.Checked = True
        ss.leg.Text = rBuy.Text
        ss.grp.Text = "Sundry Creditors"
        ss.updat.Visible = False
        ss.remov.Visible = False
        ss.Show()
    End Sub
End Class
