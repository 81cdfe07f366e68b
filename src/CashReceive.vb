''' <summary>
''' Records a cash receipt as a double entry and lets the user browse and delete such entries.
''' Saving writes a voucher row, then a 'Cr' row into the table of the ledger chosen in lna and a
''' 'Dr' row into the table of the party chosen in recFrom, then a row into Mill_Owner. Each
''' ledger's table is named "L" followed by the Id that LedgerId finds by name. Other handlers fill
''' the pick lists from Ledger and Mill_Owner and show a ledger's rows in dg1 with totals. A grid
''' click loads a row back into the fields so dele can remove that voucher everywhere. All queries
''' share st, adp, cmd, r, ds1 and the connection cn.
''' </summary>
Public Class CashReceive
    Public tnOut As Integer = 0

    Private Sub CashReceive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only ledgers in the Sundry Debtors group are offered at first, sorted by the second
            ' column and listed by the name in column 1. lna is cleared but not filled here, and
            ' any error is dropped with no message.
            st = "select * from Ledger  where gName in('Sundry Debtors') order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            recFrom.Items.Clear()
            lna.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add((ds.Tables("cha").Rows(i).Item(1).ToString))
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the largest voucher number, or 1 when the table is empty. On error it
    ''' shows the message and falls through, so the Long result is its default 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' max() over an empty table returns a single row holding DBNull, whose ToString is "",
            ' so that case starts numbering at 1.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            End If
            ' For example, a largest vNo of 41 gives 42. The Object value is added to 1 by late
            ' binding.
            Dim tno As Long = ds.Tables("cha").Rows(0).Item(0) + 1
            Return tno
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Looks up a ledger by exact name and returns its first column through Val. It returns 0 when
    ''' no row matches or on error, and every caller treats 0 as an unknown ledger.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Opens cn if needed, takes the next voucher number and writes it into vno. The inserts in
    ''' save_Click and deletes in dele_Click read it back from there, so this must run before them.
    ''' </summary>
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' The exception is rethrown after the message so that save_Click's Catch stops the
            ' ledger inserts for a voucher that was not written.
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Each click on the combo reloads it with every ledger, replacing any Sundry Debtors or
    ''' block-filtered list. It also reloads grp with the distinct group names.
    ''' </summary>
    Private Sub recFrom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles recFrom.Click
        Try
            st = "select * from Ledger order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add((ds1.Tables("cha").Rows(i).Item(1).ToString))
            Next
            '---------  Group List
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            For i As Integer = 0 To r - 1
                grp.Items.Add((ds1.Tables("cha").Rows(i).Item(0).ToString))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Fills comAdd, grp and gNat from columns 6, 2 and 3 of the chosen ledger's row. Any
    ''' exception, not only a missing balance, shows the same message.
    ''' </summary>
    Private Sub recFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles recFrom.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", recFrom.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd.Text = (ds1.Tables("cha").Rows(0).Item(6).ToString)
                grp.Text = (ds1.Tables("cha").Rows(0).Item(2).ToString)
                gNat.Text = (ds1.Tables("cha").Rows(0).Item(3).ToString)
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as a click on recFrom: lists all ledgers and all distinct groups.
    ''' </summary>
    Private Sub showAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showAll.Click
        Try
            st = "select * from Ledger order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()
            For i As Integer = 0 To r - 1
                recFrom.Items.Add((ds1.Tables("cha").Rows(i).Item(1).ToString))
            Next
            '---------  Group List
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            For i As Integer = 0 To r - 1
                grp.Items.Add((ds1.Tables("cha").Rows(i).Item(0).ToString))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Both names must resolve to a nonzero ledger Id and an amount must be typed before anything
    ''' is written.
    ''' </summary>
    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        Try
            Dim tid As Integer = LedgerId(lna.Text)
            If tid = 0 Then
                MsgBox(lna.Text & " Invalid Ledger.")
                Exit Sub
            End If
            tid = LedgerId(recFrom.Text)
            If tid = 0 Then
                MsgBox(recFrom.Text & " Invalid Ledger.")
                Exit Sub
            End If
            If dAmt.Text = "" Then
                MsgBox("Empty  Amount.")
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            'Insert Into  All Ledger  Debit and Credit
            'Only Dr and Cr Ledgers. Will Cr recFrom and Dr lna
            VoucherSave()
            tid = LedgerId(lna.Text)
            ' In lna's table, values go in order: voucher, date, 'Cr', party name, 'Receipt',
            ' amount, 0 and remark. The amount therefore lands in the sixth column, which
            ' dispVoucher sums as the debit total.
            st = "insert into L" & tid & " values(?,?,'Cr',?,'Receipt',?,0,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", recFrom.Text)
            cmd.Parameters.AddWithValue("?", dAmt.Text)
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.ExecuteNonQuery()

            tid = LedgerId(recFrom.Text)
            ' The party's table gets the mirror row: 'Dr', lna's name, 0 in the sixth column, the
            ' amount in the seventh, and the fixed remark 'Cash Received'.
            st = "insert into L" & tid & " values(?,?,'Dr',?,'Receipt',0,?,'Cash Received')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", dAmt.Text)
            cmd.ExecuteNonQuery()
            'Debit  Transaction for Ledger
            st = "insert into Mill_Owner values(?,?,'Dr',?,'Receipt',0,?,?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", dAmt.Text)
            cmd.Parameters.AddWithValue("?", rema.Text)
            cmd.Parameters.AddWithValue("?", cat.Text)
            cmd.ExecuteNonQuery()

            tid = LedgerId(lna.Text)
            ' Reshows lna's ledger, ordered by VDate converted to a date and then by voucher. The
            ' amount box is cleared so a repeated click does not save the same receipt twice
            ' without retyping.
            st = "select * from L" & tid & " order by cdate(VDate),VNo"
            dispVoucher(st)
            dAmt.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed here even though VoucherSave opened it, so each save starts
            ' from a closed cn.
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the given query into dg1 and shows the row count in co. It sums the sixth and seventh
    ''' columns through Val, which counts blank or non-numeric text as 0. For example, rows (500, 0)
    ''' and (0, 200) give totD 500.00, totc 200.00 and cbal 300.00.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            ' DataMember is set after Fill so the grid binds to the "cha" table that now exists in
            ' the DataSet.
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim du As Double = 0
            Dim cu As Double = 0
            For i As Integer = 0 To r - 1
                du = du + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cu = cu + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(du, "0.00")
            totc.Text = Format(cu, "0.00")
            cbal.Text = Format(du - cu, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Works like dispVoucher but sums the fourth and fifth columns and leaves cbal unchanged.
    ''' </summary>
    Sub dispTran(ByVal ss As String)
        Try
            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim du As Double = 0
            Dim cu As Double = 0
            For i As Integer = 0 To r - 1
                du = du + Val(ds.Tables("cha").Rows(i).Item(3).ToString)
                cu = cu + Val(ds.Tables("cha").Rows(i).Item(4).ToString)
            Next
            totD.Text = Format(du, "0.00")
            totc.Text = Format(cu, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Sub


    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click
        Try
        Catch ex As Exception
            MsgBox("Delete Error." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows lna's ledger limited to the dates in dp1 and dp2, with the same totals and balance as
    ''' dispVoucher.
    ''' </summary>
    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim tid As Integer = LedgerId(lna.Text)
        st = "select * from L" & tid & " order by cdate(VDate),VNo"
        ' cdate turns the stored VDate text and both picker texts into dates, so the range and the
        ' ordering compare dates rather than strings.
        st = "select * from L" & tid & " where cdate(VDate) between cdate(?) and cdate(?) order by cdate(VDate),VNo"
        Try
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim du As Double = 0
            Dim cu As Double = 0
            For i As Integer = 0 To r - 1
                du = du + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                cu = cu + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(du, "0.00")
            totc.Text = Format(cu, "0.00")
            cbal.Text = Format(du - cu, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the clicked row into the entry fields so that dele_Click knows which voucher and
    ''' which two ledgers to delete from.
    ''' </summary>
    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' A header click gives RowIndex -1. The last grid row is the empty new-entry row when
            ' the grid allows adding rows, so both cases are refused.
            If e.RowIndex < 0 Or e.RowIndex = (dg1.RowCount - 1) Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            dDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            drcr.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
            recFrom.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            vty.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            ' The amount is taken from whichever of the sixth or seventh columns is "0". For
            ' example, (0, 750) gives 750. If neither is "0", dAmt keeps its earlier text.
            If dg1.Rows(e.RowIndex).Cells(5).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            ElseIf dg1.Rows(e.RowIndex).Cells(6).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            End If
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick
    End Sub

    ''' <summary>
    ''' Deletes the voucher in vno from the recFrom ledger table, the lna ledger table, Voucher and
    ''' Mill_Owner, then reshows lna's ledger.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim tid As Integer = LedgerId(recFrom.Text)
            ' Each ledger-table delete has its own Try. A missing L table for an unknown name,
            ' which gives Id 0, does not stop the remaining deletes.
            Try
                st = "delete from L" & tid & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            tid = LedgerId(lna.Text)
            Try
                st = "delete from L" & tid & " where vNo=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' These two deletes are not wrapped, so an error here skips the success message and
            ' the refresh and goes to the outer Catch.
            st = "delete from Voucher where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()

            st = "delete from Mill_Owner where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            tid = LedgerId(lna.Text)
            st = "select * from L" & tid & " order by cdate(VDate),VNo"
            dispVoucher(st)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the inputs and totals and binds an empty DataSet to the grid. It then reruns the load
    ''' routine so recFrom again lists only Sundry Debtors.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        recFrom.Text = ""
        dAmt.Text = ""
        rema.Text = ""
        co.Text = 0
        totc.Text = "0"
        totD.Text = "0"
        cbal.Text = "0"
        ds1 = New DataSet
        dg1.DataSource = ds1
        CashReceive_Load(sender, e)
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged
    End Sub

    ''' <summary>
    ''' Shows the block panel so the party list can be narrowed by address through blo.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        PanBlock.Visible = True
        MsgBox("Select Block At First")
    End Sub

    Private Sub blo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles blo.Click
        ' The block list is the distinct addresses of ledgers in the M.R.Dealer group, rebuilt on
        ' every click.
        st = "select distinct address  from Ledger where gName='M.R.Dealer' order by address"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        blo.Items.Clear()
        For i As Integer = 0 To r - 1
            blo.Items.Add((ds1.Tables("cha").Rows(i).Item(0).ToString))
        Next
    End Sub

    Private Sub blo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles blo.SelectedIndexChanged
        ' Limits recFrom to M.R.Dealer ledgers whose address equals the chosen block, sorted by
        ' name.
        st = "select LName  from Ledger where Address=? and gName='M.R.Dealer' order by  LName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", blo.Text)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        recFrom.Items.Clear()
        For i As Integer = 0 To r - 1
            recFrom.Items.Add((ds1.Tables("cha").Rows(i).Item(0).ToString))
        Next
    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged
    End Sub

    ''' <summary>
    ''' Hides the block panel and lists every ledger outside the M.R.Dealer group. It clears the
    ''' party and group fields so no dealer selection carries over.
    ''' </summary>
    Private Sub rd22_Click(sender As Object, e As EventArgs) Handles rd22.Click
        PanBlock.Visible = False
        st = "select LName  from Ledger where gName<>'M.R.Dealer' order by LName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        recFrom.Items.Clear()
        For i As Integer = 0 To r - 1
            recFrom.Items.Add((ds1.Tables("cha").Rows(i).Item(0).ToString))
        Next
        recFrom.Text = ""
        grp.Text = ""
        gNat.Text = ""
    End Sub

    ''' <summary>
    ''' Opens LedgerEntry with the typed name and the Sundry Debtors group filled in, its rIn option
    ''' checked, and its updat and remov buttons hidden. The form is shown without waiting, so
    ''' recFrom is not refreshed when it closes.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim frm As New LedgerEntry
        frm.rIn.Checked = True
        frm.leg.Text = recFrom.Text
        frm.grp.Text = "Sundry Debtors"
        frm.updat.Visible = False
        frm.remov.Visible = False
        frm.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            st = "select * from Ledger order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            recFrom.Items.Clear()

            For i As Integer = 0 To r - 1
                recFrom.Items.Add((ds1.Tables("cha").Rows(i).Item(1).ToString))
            Next

            '---------  Group List
            st = "select distinct gName from Ledger order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            grp.Items.Clear()
            For i As Integer = 0 To r - 1
                grp.Items.Add((ds1.Tables("cha").Rows(i).Item(0).ToString))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub lna_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lna.SelectedIndexChanged

    End Sub

    Private Sub cat_Click(sender As Object, e As EventArgs) Handles cat.Click
        ' The category list is rebuilt on each click from the distinct categories already saved in
        ' Mill_Owner. A new category can still be typed, and save_Click stores it from cat.Text.
        st = "select distinct Category from Mill_Owner order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cat.Items.Clear()
        For i As Integer = 0 To r - 1
            cat.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
        Next
    End Sub

    Private Sub cat_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cat.SelectedIndexChanged

    End Sub
End Class
