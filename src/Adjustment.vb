' Records an adjustment between a buyer and a supplier ledger as one numbered voucher, shown in a
' grid and removable again. On load the two combo boxes are filled with party names. Saving takes
' a new number from the Voucher table, then writes a debit row into the buyer's per-ledger table
' "L<id>" and a credit row into the supplier's table. Clicking a grid row copies its voucher
' number, party and amount back into the form, which the delete button then uses. The methods
' share the st, adp, ds1, r and cmd variables and the cn connection, so each query replaces the
' previous one's objects.
Imports System.data
Imports System.data.oledb
Public Class Adjustment
    Private Sub Adjustment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'load buyer
        st = "select Lname from Ledger where gname='Sundry Debtors' UNION select Distinct Buyer from SaleMasterATTA order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rBuy.Items.Clear()
        For i = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
        '=======================================================
        st = "select Lname from Ledger where gname='Sundry Creditors' UNION select Distinct Supplier from WheatMaster order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        pSup.Items.Clear()
        For i = 0 To r - 1
            pSup.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose name matches, passed through Val. It
    ''' returns 0 when no row matches or the query fails, and callers build table names from this
    ''' id.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Dim tid As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                tid = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else : tid = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
        Return tid
    End Function
    ''' <summary>
    ''' Binds any query to the grid, shows the row count in co, and totals the sixth and seventh
    ''' columns (indexes 5 and 6) into totD and totc. The query must return at least seven columns.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r

            dg1.DataSource = ds
            dg1.DataMember = "cha"
            Dim tdr As Double = 0
            Dim tcr As Double = 0
            For i = 0 To r - 1
                tdr = tdr + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                tcr = tcr + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            totD.Text = Format(tdr, "0.00")
            totc.Text = Format(tcr, "0.00")
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub


    Private Sub disp_Click(sender As Object, e As EventArgs) Handles disp.Click
        Dim rBid As Integer
        rBid = LedgerId(rBuy.Text)
        If rBid = 0 Then
            MsgBox("Invalid Party Ledger.")
            Exit Sub
        End If
        ' Each ledger has its own table named "L" plus its id, so id 12 reads table L12. Rows are
        ' sorted by date converted with cdate, then by voucher number.
        st = "select * from L" & rBid & " order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    ''' <summary>
    ''' Returns 1 if at least one Ledger row has this exact name and 0 otherwise. It is used only as
    ''' an existence check.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Lname", lna)
        ds1 = New DataSet
        Dim rc As Integer = adp.Fill(ds1, "cha")
        If rc = 0 Then
            Return 0
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Always takes a fresh number and overwrites vno.Text, so a number picked from the grid is not
    ''' reused here. An error is shown and then rethrown, which stops the caller's save.
    ''' </summary>
    Public Sub VoucherSave()

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.Parameters.AddWithValue("@VDate", rdat.Text)
            r = cmd.ExecuteNonQuery()
        Catch ex As Exception : MsgBox(ex.ToString) : Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Next number is the maximum plus one, so a maximum of 41 gives 42. It returns 0 if the query
    ''' fails.
    ''' </summary>
    Public Function VoucherNo() As Long
        Dim tid As Long
        Try
            Dim query As String
            query = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(query, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' On an empty table max returns null, whose text is empty, so numbering starts at 1.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                tid = 1
            Else : tid = ds.Tables("cha").Rows(0).Item(0).ToString - 0 + 1
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
        Return tid
    End Function
    ''' <summary>
    ''' Validates the amount and both ledgers before writing. Nothing is written if the amount is
    ''' zero, negative or not numeric, or if either name is not a ledger.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Try
            Dim rBid As Integer
            Dim lp As Integer
            If Val(adjAmt.Text) <= 0 Then MsgBox("Amount is Empty.") : Exit Sub
            lp = LedgerPresent(rBuy.Text)
            If lp = 0 Then MsgBox("Invalid Buyer Ledger.") : Exit Sub
            lp = LedgerPresent(pSup.Text)
            If lp = 0 Then MsgBox("Invalid Supplier Ledger.") : Exit Sub

            VoucherSave()
            If cn.State = ConnectionState.Closed Then cn.Open()
            rBid = LedgerId(rBuy.Text)
            ' Clears any rows already carrying this number, so the insert leaves exactly one
            ' adjustment row for the voucher.
            st = "delete from L" & rBid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.ExecuteNonQuery()
            ' Debit row for the buyer, with the supplier as the party. The fixed 0 lands in the
            ' sixth column and the amount in the seventh.
            st = "insert into L" & rBid & " values(?,?,'Dr',?,'Adjustment',0,?,'Adjustment')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.Parameters.AddWithValue("@VDate", rdat.Text)
            cmd.Parameters.AddWithValue("@Party", pSup.Text)
            cmd.Parameters.AddWithValue("@Amount", Val(adjAmt.Text))
            cmd.ExecuteNonQuery()

            rBid = LedgerId(pSup.Text)
            st = "delete from L" & rBid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.ExecuteNonQuery()
            ' Mirror credit row for the supplier, with the buyer as the party. Here the amount is
            ' in the sixth column and 0 is in the seventh.
            st = "insert into L" & rBid & " values(?,?,'Cr',?,'Adjustment',?,0,'Adjustment')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.Parameters.AddWithValue("@VDate", rdat.Text)
            cmd.Parameters.AddWithValue("@Party", rBuy.Text)
            cmd.Parameters.AddWithValue("@Amount", Val(adjAmt.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' A negative index is the header. The last index is the grid's empty new-row line,
            ' which has no data.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            Else
                ' Cells 0, 3 and 6 are the voucher number, the party and the seventh column. On a
                ' buyer-ledger debit row these are the voucher, the supplier and the amount.
                vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
                pSup.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
                adjAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            End If
        Catch ex As Exception : MsgBox("Check Selection." + ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Deletes the voucher selected in vno from both ledgers named in the boxes and from the
    ''' Voucher table. It relies on both names still matching the ledgers used when it was saved.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dele.Click
        Try
            Dim cid As Integer
            If cn.State = ConnectionState.Closed Then cn.Open()

            cid = LedgerId(rBuy.Text)
            st = "delete from L" & cid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.ExecuteNonQuery()

            cid = LedgerId(pSup.Text)
            st = "delete from L" & cid & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.ExecuteNonQuery()

            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed here whether the deletes succeed or fail; the other methods
            ' reopen it when they find it closed.
            cn.Close()
        End Try


    End Sub
End Class
