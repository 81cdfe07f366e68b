' Records bank receipts on the daily sheet form: it forwards load, delete, save, show and grid
' clicks to Book, fills the two ledger pickers from the Ledger table, computes a ledger's balance,
' and posts a receipt as a pair of rows in per-ledger tables. All methods reuse the st, adp, cmd,
' r and cn fields, so each query overwrites the previous statement, adapter and row count. A
' receipt can be saved only after a bank ledger is set in Blna and a party ledger is chosen in
' lna2. Saving calls Book.VoucherSave before the two inserts.
Imports System.Data.OleDb
Partial Public Class DailySheetBank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of these handlers passes its event unchanged to the method of the same name on Book, so
    ''' the behaviour of these buttons and grid lives there.
    ''' </summary>
    Private Sub PLdisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Book.PLdisplay_Load(sender, e)
    End Sub

    Private Sub delete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete1.Click
        Book.delete1_Click(sender, e)
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Book.dg1_CellClick(sender, e)
    End Sub
    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save1.Click
        Book.save1_Click(sender, e)
    End Sub

    Private Sub show1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show1.Click
        Book.show1_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Returns the amount by which the Dr side exceeds the Cr side, or 0 otherwise. For example, Cr
    ''' 500 and Dr 800 give -300, and the function returns 300.
    ''' </summary>
    Function CreditBalance(ByVal id As Integer, ByVal leg As String) As Double
        Dim ds1 As New DataSet
        Dim i As Integer
        Dim dr1 As DataSet
        Dim OD As Double = 0
        Dim ODtyp As String
        Dim OK As Double = 0
        Dim ODt As Double = 0

        Try
            ' Concatenating with "" turns a Nothing name into an empty string, so the parameter
            ' value is never null.
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", leg & "")
            dr1 = New DataSet
            r = adp.Fill(dr1, "cha")
            ' If no Ledger row matches, OD and OK stay 0. Columns 8 and 9 convert implicitly from
            ' text, so a non-numeric value throws and the catch makes the function return 0.
            If r <> 0 Then
                ODtyp = dr1.Tables("cha").Rows(0).Item(7).ToString
                OD = dr1.Tables("cha").Rows(0).Item(8).ToString
                OK = dr1.Tables("cha").Rows(0).Item(9).ToString
            End If
            ds1 = New DataSet
            ' Each ledger keeps its entries in its own table named L followed by its id.
            st = "SELECT * from L" & id

            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "INV")

            Dim Cr As Double = 0
            Dim Dr As Double = 0
            ' Fill returned the row count in r, so an empty table leaves both totals at the
            ' opening values.
            For i = 0 To r - 1
                Cr += Val(ds1.Tables("INV").Rows(i).Item(5).ToString)
                Dr += Val(ds1.Tables("INV").Rows(i).Item(6).ToString)
            Next
            Cr += OD
            Dr += OK

            CreditBalance = Cr - Dr
            If CreditBalance < 0 Then
                CreditBalance = Math.Abs(CreditBalance)
            Else
                CreditBalance = 0

            End If
        Catch ex As Exception
        End Try

    End Function
    ''' <summary>
    ''' Mirrors CreditBalance with the same sums but keeps only a positive Cr minus Dr. For example,
    ''' Cr 800 and Dr 500 return 300. For any ledger, at most one of the two functions returns a
    ''' nonzero value.
    ''' </summary>
    Function DebitBalance(ByVal id As Integer, ByVal leg As String) As Double
        Dim ds1 As New DataSet
        Dim i As Integer
        Dim dr1 As DataSet
        Dim OD As Double = 0
        Dim ODtyp As String
        Dim OK As Double = 0
        Dim ODt As Double = 0

        Try
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", leg & "")
            dr1 = New DataSet
            r = adp.Fill(dr1, "cha")
            If r <> 0 Then
                ODtyp = dr1.Tables("cha").Rows(0).Item(7).ToString
                OD = dr1.Tables("cha").Rows(0).Item(8).ToString
                OK = dr1.Tables("cha").Rows(0).Item(9).ToString
            End If


            ds1 = New DataSet
            st = "SELECT * from L" & id

            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "INV")

            Dim Cr As Double = 0
            Dim Dr As Double = 0
            For i = 0 To r - 1
                Cr += Val(ds1.Tables("INV").Rows(i).Item(5).ToString)
                Dr += Val(ds1.Tables("INV").Rows(i).Item(6).ToString)
            Next
            Cr += OD
            Dr += OK

            DebitBalance = Cr - Dr
            If DebitBalance > 0 Then
                DebitBalance = Math.Abs(DebitBalance)
            Else
                DebitBalance = 0

            End If
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' There is no Handles clause here, so this runs only if it is attached elsewhere. Each call
    ''' opens a new, non-modal LedgerEntry window.
    ''' </summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ledgerForm As New LedgerEntry
        ledgerForm.Show()
    End Sub

    ''' <summary>
    ''' The checks run in order: bank ledger given, party ledger known, then amount present. Each
    ''' failed check shows a message and writes nothing.
    ''' </summary>
    Private Sub save2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2.Click
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If

        Dim i As Integer
        Try
            ' LedgerId returning 0 is treated as an unknown ledger name.
            i = LedgerId(lna2.Text)
            If i = 0 Then
                MsgBox(lna2.Text & " Invalid Ledger.")
                Exit Sub
            End If
            If dAmt2.Text = "" Then
                MsgBox("Empty  Amount.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If


            ' The voucher is saved before the ledger rows. Both rows then carry the same voucher
            ' number from vno.
            Call Book.VoucherSave()
            'Bank Ledger
            i = LedgerId(Blna.Text)
            ' The bank ledger gets a Cr row that names the party ledger, with the amount in the
            ' sixth value and 0 in the seventh. CLng or CDbl throws on non-numeric text, which the
            ' catch reports.
            st = "insert into L" & i & " values(?,?,'Cr',?,'Receipt Journal',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna2.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt2.Text))
            cmd.Parameters.AddWithValue("?", rema2.Text)
            cmd.ExecuteNonQuery()
            i = LedgerId(lna2.Text)
            ' The party ledger gets the matching Dr row that names the bank ledger, with 0 first
            ' and then the amount, so each side records the other.
            st = "insert into L" & i & " values(?,?,'Dr',?,'Receipt Journal',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", Blna.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt2.Text))
            cmd.Parameters.AddWithValue("?", rema2.Text)
            cmd.ExecuteNonQuery()
            ' The list is refreshed and the amount cleared only when both inserts succeed. Finally
            ' closes the connection whether or not they do.
            show2_Click(sender, e)

            dAmt2.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The list is rebuilt from column 1 of Ledger on every click, sorted by LName, so ledgers
    ''' added meanwhile appear.
    ''' </summary>
    Private Sub lna1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna1.Click
        Dim ds As DataSet
        Dim i As Integer

        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        r = adp.Fill(ds, "cha")

        lna1.Items.Clear()

        For i = 0 To r - 1
            lna1.Items.Add(ds.Tables("cha").Rows(i).Item(1).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Looks up the chosen ledger and shows its column 6 in comAdd1. This overwrites the shared ds1
    ''' field.
    ''' </summary>
    Private Sub lna1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna1.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd1.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same rebuild as lna1_Click, for the party ledger list used when saving.
    ''' </summary>
    Private Sub lna2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna2.Click
        Dim ds As DataSet
        Dim i As Integer


        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        r = adp.Fill(ds, "cha")

        lna2.Items.Clear()

        For i = 0 To r - 1
            lna2.Items.Add(ds.Tables("cha").Rows(i).Item(1).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Same lookup as lna1_SelectedIndexChanged, shown in comAdd2 for the party ledger.
    ''' </summary>
    Private Sub lna2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna2.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna2.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd2.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub dg3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellClick
        Try

            ' Skips the header row index of -1 and the grid's last row, which is the blank new-row
            ' line when adding is enabled.
            If e.RowIndex < 0 Or e.RowIndex = dg3.RowCount - 1 Then
                Exit Sub
            End If
            ' Grid columns 0, 3, 6 and 7 fill the voucher number, ledger, amount and remark. An
            ' empty cell has no Value, so ToString throws and the message is shown.
            vno.Text = dg3.Rows(e.RowIndex).Cells(0).Value.ToString
            lna1.Text = dg3.Rows(e.RowIndex).Cells(3).Value.ToString
            dAmt1.Text = dg3.Rows(e.RowIndex).Cells(6).Value.ToString
            rema1.Text = dg3.Rows(e.RowIndex).Cells(7).Value.ToString

        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellContentClick

    End Sub
End Class
