' Keeps four balance-sheet schedule tables (BSLoan, BSLiability, BSSecurity and BSBank) and shows
' them in grids dg2 to dg5. Each table holds ledger and amount pairs. Picking a ledger in a combo
' fills its amount from CreditBalance or DebitBalance, which add a ledger's opening figures to the
' totals of its own transaction table. The add and remove buttons then insert or delete rows and
' call the matching Show handler to rebind the grid, and clicking a grid row copies its pair back
' into the inputs. The reset button rebuilds all four tables from the single BSpint row, and every
' method shares the form-level connection cn and the scratch fields st, cmd, adp and r,
' overwriting them on each call.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel


Partial Public Class BSdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the clicked row's first two cells, ledger then amount, into the loan inputs. A header
    ''' click gives row index -1 and the grid's last row is also ignored. An empty cell makes
    ''' ToString throw, and the Catch reports it.
    ''' </summary>
    Private Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg2.RowCount - 1 Then Exit Sub
            lAc.Text = dg2.Rows(e.RowIndex).Cells(0).Value.ToString()
            lAmt.Text = dg2.Rows(e.RowIndex).Cells(1).Value.ToString()
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString())
        Finally

        End Try
    End Sub

    Private Sub dg2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellContentClick

    End Sub

    ''' <summary>
    ''' Does the same row-to-input copy as dg2_CellClick, for the liability inputs OutAc and OutAmt.
    ''' </summary>
    Private Sub dg3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg3.RowCount - 1 Then Exit Sub
            OutAc.Text = dg3.Rows(e.RowIndex).Cells(0).Value.ToString()
            OutAmt.Text = dg3.Rows(e.RowIndex).Cells(1).Value.ToString()
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString())
        Finally

        End Try
    End Sub

    Private Sub dg3_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellContentClick

    End Sub

    ''' <summary>
    ''' Does the same row-to-input copy, for the security inputs SecAc and SecAmt.
    ''' </summary>
    Private Sub dg4_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg4.CellClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg4.RowCount - 1 Then Exit Sub
            SecAc.Text = dg4.Rows(e.RowIndex).Cells(0).Value.ToString()
            SecAmt.Text = dg4.Rows(e.RowIndex).Cells(1).Value.ToString()
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString())
        Finally

        End Try
    End Sub

    Private Sub dg4_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg4.CellContentClick

    End Sub

    ''' <summary>
    ''' Does the same row-to-input copy, for the bank inputs BankAc and BankAmt.
    ''' </summary>
    Private Sub dg5_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg5.CellClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg5.RowCount - 1 Then Exit Sub
            BankAc.Text = dg5.Rows(e.RowIndex).Cells(0).Value.ToString()
            BankAmt.Text = dg5.Rows(e.RowIndex).Cells(1).Value.ToString()

        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString())
        Finally

        End Try
    End Sub

    Private Sub dg5_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg5.CellContentClick

    End Sub

    ''' <summary>
    ''' Inserts the loan inputs as a new BSLoan row, then refreshes dg2 through LoanShow_Click while
    ''' cn is still open. The Finally closes the connection only after that refresh.
    ''' </summary>
    Private Sub LoanAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoanAdd.Click

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into BSLoan values(?,?)"
            cmd = New OleDbCommand(st, cn)
            ' OleDb binds "?" markers by position, not by name, so these two calls must stay in
            ' the table's column order: ledger first, then amount.
            cmd.Parameters.AddWithValue("?", lAc.Text)
            ' CDbl throws on blank or non-numeric text, so no row is inserted and the Catch shows
            ' the error.
            cmd.Parameters.AddWithValue("?", CDbl(lAmt.Text))
            cmd.ExecuteNonQuery()
            Call LoanShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same insert-and-refresh as LoanAdd_Click, writing OutAc and OutAmt into BSLiability
    ''' and rebinding dg3.
    ''' </summary>
    Private Sub LiabAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiabAdd.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into BSLiability values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", OutAc.Text)
            cmd.Parameters.AddWithValue("?", CDbl(OutAmt.Text))
            cmd.ExecuteNonQuery()
            Call LiabShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same insert-and-refresh, writing SecAc and SecAmt into BSSecurity and rebinding
    ''' dg4.
    ''' </summary>
    Private Sub DepoAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepoAdd.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into BSSecurity values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", SecAc.Text)
            cmd.Parameters.AddWithValue("?", CDbl(SecAmt.Text))
            cmd.ExecuteNonQuery()
            Call DepoShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same insert-and-refresh, writing BankAc and BankAmt into BSBank and rebinding dg5.
    ''' </summary>
    Private Sub BankAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankAdd.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into BSBank values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", BankAc.Text)
            cmd.Parameters.AddWithValue("?", CDbl(BankAmt.Text))
            cmd.ExecuteNonQuery()
            Call BankShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every BSLiability row whose Ledger equals OutAc, so duplicate entries for one ledger
    ''' all go at once. When nothing matches, nothing is deleted and the grid is still refreshed.
    ''' </summary>
    Private Sub LiabRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiabRemo.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from BSLiability where Ledger=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", OutAc.Text)
            cmd.ExecuteNonQuery()
            Call LiabShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes every BSSecurity row for SecAc, in the same way as LiabRemo_Click.
    ''' </summary>
    Private Sub DepoRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepoRemo.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from BSSecurity where Ledger=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", SecAc.Text)
            cmd.ExecuteNonQuery()
            Call DepoShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes every BSBank row for BankAc, in the same way as LiabRemo_Click.
    ''' </summary>
    Private Sub BankRemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankRemo.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from BSBank where Ledger=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", BankAc.Text)
            cmd.ExecuteNonQuery()
            Call BankShow_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds dg2 to a fresh DataSet of all BSLoan rows. Fill opens and closes cn itself when it
    ''' is closed, so this works both alone and when the add handlers call it with cn already open.
    ''' </summary>
    Private Sub LoanShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoanShow.Click

        Try
            st = "select * from BSLoan"
            adp = New OleDbDataAdapter(st, cn)
            Dim rs As New DataSet
            r = adp.Fill(rs, "cha")
            dg2.DataSource = rs
            dg2.DataMember() = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Copies the first BSpint row into the header boxes and the four schedule tables, then rebinds
    ''' every grid. The header figures come from fixed columns 1, 11, 73, 75 and 71, and the
    ''' schedules come from fixed runs of ledger and amount columns.
    ''' </summary>
    Private Sub reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reset.Click
        st = "select * from BSpint"
        adp = New OleDbDataAdapter(st, cn)
        Dim rrr As New DataSet
        r = adp.Fill(rrr, "cha")

        ' With no BSpint row the method stops here, before any delete runs, so the existing
        ' schedules are kept.
        If r > 0 Then
            cBal.Text = rrr.Tables("cha").Rows(0).Item(1).ToString
            SCAmt.Text = rrr.Tables("cha").Rows(0).Item(11).ToString
            CloseAmt.Text = rrr.Tables("cha").Rows(0).Item(73).ToString
            SDAmt.Text = rrr.Tables("cha").Rows(0).Item(75).ToString
            gstAmt.Text = rrr.Tables("cha").Rows(0).Item(71).ToString

        Else
            Exit Sub
        End If


        If cn.State = ConnectionState.Closed Then cn.Open()

        Dim pAc As String, pAmt As String

        ' All four tables are emptied before copying, so running reset twice gives the same rows
        ' instead of duplicates.
        st = "delete from  BSLoan"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "delete from  BSLiability"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "delete from  BSSecurity"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "delete from  BSBank"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        Dim i As Integer, a1 As Integer
        i = 0
        ' Loan pairs occupy columns 2 to 9: a1 = 0 reads items 2 and 3, and a1 = 3 reads items 8
        ' and 9.
        For a1 = 0 To 3
            ' Each pair has its own Try, so a pair that fails, for example an amount CDbl cannot
            ' parse, is skipped silently and the loop goes on.
            Try
                pAc = rrr.Tables("cha").Rows(0).Item(i + 2).ToString
                pAmt = rrr.Tables("cha").Rows(0).Item(i + 3).ToString()
                ' i advances before the zero test, so a skipped pair still moves the reader on to
                ' the next two columns. Val gives 0 for blank text, so blank amounts are skipped
                ' as well.
                i = i + 2
                If Val(pAmt) = 0 Then Continue For

                st = "insert into BSLoan values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAc)
                cmd.Parameters.AddWithValue("?", CDbl(pAmt))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
            End Try

        Next

        i = 0
        ' Liability pairs are six, in columns 12 to 23; a1 = 5 reads items 22 and 23.
        For a1 = 0 To 5
            Try
                pAc = rrr.Tables("cha").Rows(0).Item(i + 12).ToString
                pAmt = rrr.Tables("cha").Rows(0).Item(i + 13).ToString()
                i = i + 2
                If Val(pAmt) = 0 Then Continue For

                st = "insert into BSLiability values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAc)
                cmd.Parameters.AddWithValue("?", CDbl(pAmt))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
            End Try

        Next

        i = 0
        ' Security pairs are four, in columns 62 to 69.
        For a1 = 0 To 3
            Try
                pAc = rrr.Tables("cha").Rows(0).Item(i + 62).ToString
                pAmt = rrr.Tables("cha").Rows(0).Item(i + 63).ToString()
                i = i + 2
                If Val(pAmt) = 0 Then Continue For

                st = "insert into BSSecurity values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAc)
                cmd.Parameters.AddWithValue("?", CDbl(pAmt))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
            End Try

        Next

        i = 0
        ' Bank pairs are four, in columns 76 to 83.
        For a1 = 0 To 3
            Try
                pAc = rrr.Tables("cha").Rows(0).Item(i + 76).ToString
                pAmt = rrr.Tables("cha").Rows(0).Item(i + 77).ToString()
                i = i + 2
                If Val(pAmt) = 0 Then Continue For

                st = "insert into BSBank values(?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", pAc)
                cmd.Parameters.AddWithValue("?", CDbl(pAmt))
                cmd.ExecuteNonQuery()

            Catch ex As Exception
            End Try

        Next

        ' Rebinds all four grids in the same way as the Show handlers, while cn stays open until
        ' the final Close.
        st = "select * from BSLoan"
        adp = New OleDbDataAdapter(st, cn)
        Dim rs As New DataSet
        r = adp.Fill(rs, "cha")
        dg2.DataSource = rs
        dg2.DataMember() = "cha"

        st = "select * from BSLiability"
        adp = New OleDbDataAdapter(st, cn)
        Dim rs1 As New DataSet
        r = adp.Fill(rs1, "cha")
        dg3.DataSource = rs1
        dg3.DataMember() = "cha"

        st = "select * from BSSecurity"
        adp = New OleDbDataAdapter(st, cn)
        Dim rs11 As New DataSet
        r = adp.Fill(rs11, "cha")
        dg4.DataSource = rs11
        dg4.DataMember() = "cha"

        st = "select * from BSBank"
        adp = New OleDbDataAdapter(st, cn)
        Dim rs12 As New DataSet
        r = adp.Fill(rs12, "cha")
        dg5.DataSource = rs12
        dg5.DataMember() = "cha"

        cn.Close()
    End Sub
    '*****credit balance of the Ledger
    Public Function CreditBalance(ByVal id As Integer, ByVal leg As String) As Double

        ' Adds up column 5 and column 6 over every row of table L<id>, then adds the Ledger row's
        ' columns 8 and 9 to those totals. It returns a value only when the column-6 side is
        ' larger. Example: opening 100 and 0, column 5 total 50, column 6 total 300 gives 150 −
        ' 300 = −150, which is returned as 150. Any difference of zero or more returns 0.
        Dim rs As New DataSet(), lAmtc As Double, lAmtd As Double
        lAmtc = 0
        lAmtd = 0
        ' When an error is caught the result stays 0, so callers get 0 after the message box.
        CreditBalance = 0
        'get opening balance
        Dim priod As String
        Dim rr As DataSet
        Try
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", leg)
            rr = New DataSet
            r = adp.Fill(rr, "cha")
            ' With no Ledger row the opening figures stay 0 and only the transactions count. An
            ' empty opening cell makes CDbl throw, and the Catch shows the error.
            If r <> 0 Then
                priod = rr.Tables("cha").Rows(0).Item(7).ToString()
                lAmtc = CDbl(rr.Tables("cha").Rows(0).Item(8).ToString())
                lAmtd = CDbl(rr.Tables("cha").Rows(0).Item(9).ToString())
            End If

            rs = New DataSet

            ' id is joined into the table name, so each ledger is read from its own table.
            st = "SELECT * from L" & id
            adp = New OleDbDataAdapter(st, cn)

            r = adp.Fill(rs, "INV")
            Dim crBal As Double, debBal As Double
            crBal = 0
            debBal = 0

            For a As Integer = 0 To r - 1
                ' Val reads blank or non-numeric cells as 0, so such cells add nothing instead of
                ' throwing.
                crBal = crBal + Val(rs.Tables("INV").Rows(a).Item(5).ToString())
                debBal = debBal + Val(rs.Tables("INV").Rows(a).Item(6).ToString())
            Next

            crBal = crBal + lAmtc
            debBal = debBal + lAmtd

            CreditBalance = crBal - debBal
            If CreditBalance < 0 Then
                CreditBalance = Math.Abs(CreditBalance)
            Else
                CreditBalance = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function
    '*****Debit balance of the Ledger
    Public Function DebitBalance(ByVal id As Integer, ByVal leg As String) As Double
        ' Builds the same two totals as CreditBalance but returns the difference only when the
        ' column-5 side is larger. Example: opening 0 and 0, column 5 total 300, column 6 total
        ' 100 gives 200. This means at most one of the two functions is nonzero for a given
        ' ledger.
        Dim rs As New DataSet, lAmtc As Double, lAmtd As Double
        lAmtc = 0
        lAmtd = 0
        DebitBalance = 0
        'get opening balance
        Dim priod As String
        Dim rr As DataSet
        Try
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", leg)
            rr = New DataSet
            r = adp.Fill(rr, "cha")
            If r <> 0 Then
                priod = rr.Tables("cha").Rows(0).Item(7).ToString()
                lAmtc = CDbl(rr.Tables("cha").Rows(0).Item(8).ToString())
                lAmtd = CDbl(rr.Tables("cha").Rows(0).Item(9).ToString())
            End If

            rs = New DataSet
            st = "SELECT * from L" & id
            adp = New OleDbDataAdapter(st, cn)

            r = adp.Fill(rs, "INV")
            Dim crBal As Double, debBal As Double
            crBal = 0
            debBal = 0

            For a As Integer = 0 To r - 1
                crBal = crBal + Val(rs.Tables("INV").Rows(a).Item(5).ToString())
                debBal = debBal + Val(rs.Tables("INV").Rows(a).Item(6).ToString())
            Next
            crBal = crBal + lAmtc
            debBal = debBal + lAmtd
            DebitBalance = crBal - debBal
            If DebitBalance > 0 Then
                DebitBalance = Math.Abs(DebitBalance)
            Else
                DebitBalance = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Picking a loan ledger fills lAmt with its CreditBalance. The Double is turned into text by
    ''' an implicit conversion that uses the current culture's number format.
    ''' </summary>
    Private Sub lAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lAc.SelectedIndexChanged
        Try
            Dim id As Integer
            id = LedgerId(lAc.Text)
            Dim iop As Double
            iop = CreditBalance(id, lAc.Text)
            lAmt.Text = iop
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Liability ledgers also use CreditBalance.
    ''' </summary>
    Private Sub OutAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutAc.SelectedIndexChanged
        Try
            Dim id As Integer
            id = LedgerId(OutAc.Text)
            Dim iop As Double
            iop = CreditBalance(id, OutAc.Text)
            OutAmt.Text = iop
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Security ledgers use DebitBalance instead.
    ''' </summary>
    Private Sub SecAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecAc.SelectedIndexChanged
        Try
            Dim id As Integer
            id = LedgerId(SecAc.Text)
            Dim iop As Double
            iop = DebitBalance(id, SecAc.Text)
            SecAmt.Text = iop
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Bank ledgers use DebitBalance, the same as security ledgers.
    ''' </summary>
    Private Sub BankAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankAc.SelectedIndexChanged
        Try
            Dim id As Integer
            id = LedgerId(BankAc.Text)
            Dim iop As Double
            iop = DebitBalance(id, BankAc.Text)
            BankAmt.Text = iop
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Both updat and Button2 open a new, non-modal LedgerEntry window on each click. This form
    ''' does not wait for that window or reload anything afterwards.
    ''' </summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click, Button2.Click

        Dim ledg As New LedgerEntry
        ledg.Show()
    End Sub

    ''' <summary>
    ''' Rebinds dg5 to all BSBank rows, in the same way as LoanShow_Click.
    ''' </summary>
    Private Sub BankShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankShow.Click

        Try

            st = "select * from BSBank"
            adp = New OleDbDataAdapter(st, cn)
            Dim rs As New DataSet
            r = adp.Fill(rs, "cha")
            dg5.DataSource = rs
            dg5.DataMember() = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds dg3 to all BSLiability rows, in the same way as LoanShow_Click.
    ''' </summary>
    Private Sub LiabShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LiabShow.Click
        Try

            st = "select * from BSLiability"
            adp = New OleDbDataAdapter(st, cn)
            Dim rs As New DataSet
            r = adp.Fill(rs, "cha")
            dg3.DataSource = rs
            dg3.DataMember() = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds dg4 to all BSSecurity rows. Unlike the other Show handlers, its Catch is empty, so a
    ''' failure shows no message.
    ''' </summary>
    Private Sub DepoShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepoShow.Click
        Try

            st = "select * from BSSecurity"
            adp = New OleDbDataAdapter(st, cn)
            Dim rs As New DataSet
            r = adp.Fill(rs, "cha")
            dg4.DataSource = rs
            dg4.DataMember() = "cha"
        Catch ex As Exception
        Finally
        End Try
    End Sub
    '**** to load the basic required figures
    Private Sub loadBasic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles loadBasic.Click
        ' Fills four header boxes with two decimals from group figures: credit side for Capital
        ' Account and Sundry Creditors, debit side for Sundry Debtors and GST A/c. CloseAmt is
        ' left as it is here, whereas reset_Click also sets it from BSpint.
        cBal.Text = Format(GroupCreditBalance("Capital Account"), "0.00")
        SCAmt.Text = Format(GroupCreditBalance("Sundry Creditors"), "0.00")
        SDAmt.Text = Format(GroupDebitBalance("Sundry Debtors"), "0.00")
        gstAmt.Text = Format(GroupDebitBalance("GST A/c"), "0.00")

        MsgBox("Loading Complete.")
    End Sub
End Class
