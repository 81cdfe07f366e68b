Imports System.Data.OleDb
Partial Public Class DailySheetBank
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the ledger, commodity and challan lists and proposes the next challan number. Ledger
    ''' column 1 holds the ledger name.
    ''' </summary>
    Private Sub PLdisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ds, ds2 As DataSet

        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds1 As New DataSet
        r = adp.Fill(ds1, "cha")

        lna1.Items.Clear()
        lna2.Items.Clear()

        For i = 0 To r - 1
            lna1.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            lna2.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Blna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)

        Next
        ds = New DataSet
        Try
            ' Milling and Paddy are kept out of the commodity list.
            st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            Dim i1 As Integer
            comm.Items.Clear()
            For i1 = 0 To r - 1
                comm.Items.Add(ds.Tables("cha").Rows(i1).Item(0).ToString)
            Next
            st = "select  Challan from SaleMaster order by Challan"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            Dim i3 As Integer
            cNo.Items.Clear()
            For i3 = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(i3).Item(0).ToString)
            Next

            Dim j As Integer
            st = "select max(Challan) from SaleMaster"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' With no challans yet, MAX returns null, so numbering starts at 1. Otherwise the next
            ' number is max + 1: a highest challan of 57 gives 58.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                cNo.Text = 1
            Else
                j = ds.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = j
            End If
            ds2 = New DataSet
            dg1.DataSource = ds2
        Catch ex As Exception
            MsgBox("  Database Read Error " + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one voucher by number from the party ledger in lna1, from the bank ledger in Blna,
    ''' and from Voucher. Both ledger rows share the same vNo, so one number removes both sides of
    ''' the entry.
    ''' </summary>
    Private Sub delete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete1.Click

        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim Lid As Integer = LedgerId(lna1.Text)
            ' A failure in either ledger delete is ignored, so the Voucher row is still removed
            ' afterwards.
            Try

                st = "delete from L" & Lid & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Lid = LedgerId(Blna.Text)
            Try
                st = "delete from L" & Lid & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")

            ' Reloads the payment list for the chosen date so the deleted row disappears.
            show1_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Header clicks (row -1) and the grid's last row are rejected before any cell is read.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            cNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            comm.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            bag.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
            ckg.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            qt.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            rat.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            amt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            CGSTrat.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString
            lessRat.Text = dg1.Rows(e.RowIndex).Cells(8).Value.ToString
            CGSTamt.Text = dg1.Rows(e.RowIndex).Cells(9).Value.ToString
            less.Text = dg1.Rows(e.RowIndex).Cells(10).Value.ToString
            net.Text = dg1.Rows(e.RowIndex).Cells(11).Value.ToString
            TyNa.Text = dg1.Rows(e.RowIndex).Cells(12).Value.ToString


        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally
        End Try
    End Sub
    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub
    ''' <summary>
    ''' Takes the next voucher number, writes it into vno, and stores it with the picker's date
    ''' text. Callers read vno.Text afterwards, so this must run before any ledger insert.
    ''' </summary>
    Sub VoucherSave()
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            r = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Returns the highest Voucher number plus one: a highest number of 41 gives 42. If the query
    ''' fails, a message is shown and the function returns the Long default, 0.
    ''' </summary>
    Function VoucherNo() As Long


        Try
            Dim st1 As String
            st1 = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st1, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' An empty Voucher table gives a null MAX, so numbering starts at 1.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Dim LSal As Long
                LSal = ds.Tables("cha").Rows(0).Item(0) + 1
                Return LSal
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Posts a payment. The bank ledger (Blna) is entered as Dr and the party ledger (lna1) as Cr,
    ''' both under one voucher number.
    ''' </summary>
    Private Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save1.Click
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If

        Dim i As Integer
        Try
            i = LedgerId(lna1.Text)
            ' LedgerId returning 0 is treated as an unknown ledger name.
            If i = 0 Then
                MsgBox(lna1.Text & " Invalid Ledger.")
                Exit Sub
            End If
            If dAmt1.Text = "" Then
                MsgBox("Empty  Amount.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The connection is already open here, so VoucherSave does not reopen it. The Finally
            ' below closes it for both.
            Call VoucherSave()
            'Bank Ledger
            i = LedgerId(Blna.Text)
            ' Ledger table columns in order are vNo, date, Dr/Cr label, counter ledger name,
            ' vType, Cr amount, Dr amount and remarks. A Dr row puts the amount in the Dr column
            ' and 0 in the Cr column.
            st = "insert into L" & i & " values(?,?,'Dr',?,'Payment Journal',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna1.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt1.Text))
            cmd.Parameters.AddWithValue("?", rema1.Text)
            cmd.ExecuteNonQuery()
            i = LedgerId(lna1.Text)
            ' This is the mirror row. It is labelled Cr, names the bank ledger, and puts the
            ' amount in the Cr column.
            st = "insert into L" & i & " values(?,?,'Cr',?,'Payment Journal',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", Blna.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt1.Text))
            cmd.Parameters.AddWithValue("?", rema1.Text)
            cmd.ExecuteNonQuery()

            ' Refreshes the list before the amount box is cleared, so a second click cannot resend
            ' the same amount.
            show1_Click(sender, e)
            dAmt1.Text = ""

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub show1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show1.Click
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If
        Dim i As Integer = LedgerId(Blna.Text)
        ' Lists only payment rows of the bank ledger, so receipts posted to it do not appear. Both
        ' sides go through cdate, so the stored date text and the picker text compare as dates
        ' rather than as strings.
        st = "select * from L" & i & " where vType='Payment Journal' and cdate(vDate)=cdate(?) order by cdate(VDate),VNo"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", dDat.Text)
        Dim ds As New DataSet

        dg3.DataSource = ds
        r = adp.Fill(ds, "cha")
        ' co1 shows how many payment rows were found for that date.
        co1.Text = r

        dg3.DataSource = ds
        dg3.DataMember = "cha"

    End Sub


    ''' <summary>
    ''' Adds the opening values from Ledger columns 8 and 9 to the summed Cr and Dr columns of table
    ''' L{id}. A value is returned only when Dr exceeds Cr. Example: Cr 500 and Dr 800 give 300,
    ''' while Cr 800 and Dr 500 give 0. id and leg must refer to the same ledger.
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
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", leg & "")
            dr1 = New DataSet
            r = adp.Fill(dr1, "cha")
            ' Without a matching Ledger row, both opening values stay 0.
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
                ' Val turns blank or non-numeric cells into 0, so such rows add nothing.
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
    ''' This mirrors CreditBalance but returns a value only when Cr exceeds Dr. Example: Cr 800 and
    ''' Dr 500 give 300, while Cr 500 and Dr 800 give 0. Any error is swallowed and the function
    ''' returns 0.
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

    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ledgerForm As New LedgerEntry
        ledgerForm.Show()
    End Sub

    ''' <summary>
    ''' Posts a receipt, the reverse of a payment. The bank ledger is entered as Cr and the party
    ''' ledger (lna2) as Dr, both under one voucher number.
    ''' </summary>
    Private Sub save2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save2.Click
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If

        Dim i As Integer
        Try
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


            Call VoucherSave()
            'Bank Ledger
            i = LedgerId(Blna.Text)
            ' The column layout is the same as in payments. The amount goes in the Cr column and 0
            ' in the Dr column.
            st = "insert into L" & i & " values(?,?,'Cr',?,'Receipt Journal',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna2.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt2.Text))
            cmd.Parameters.AddWithValue("?", rema2.Text)
            cmd.ExecuteNonQuery()
            i = LedgerId(lna2.Text)
            st = "insert into L" & i & " values(?,?,'Dr',?,'Receipt Journal',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", Blna.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt2.Text))
            cmd.Parameters.AddWithValue("?", rema2.Text)
            cmd.ExecuteNonQuery()
            show2_Click(sender, e)

            dAmt2.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The list is rebuilt on every click so ledgers added elsewhere show up without reopening the
    ''' form.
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

    Private Sub lna1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna1.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna1.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Ledger column 6 is shown in comAdd1 for the chosen ledger.
                comAdd1.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            Else
                MsgBox("Wrong Ledger.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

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

    ''' <summary>
    ''' Loads a listed payment back into the payment fields, so delete1 can act on its voucher
    ''' number and party ledger.
    ''' </summary>
    Private Sub dg3_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg3.CellClick
        Try

            If e.RowIndex < 0 Or e.RowIndex = dg3.RowCount - 1 Then
                Exit Sub
            End If
            vno.Text = dg3.Rows(e.RowIndex).Cells(0).Value.ToString
            ' Column 3 of a bank ledger row holds the counter ledger, which is the party ledger
            ' that delete1 removes from.
            lna1.Text = dg3.Rows(e.RowIndex).Cells(3).Value.ToString
            ' Payment rows in the bank ledger carry the amount in the Dr column, column 6.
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
