Imports System.Data.OleDb
Partial Public Class DailySheetCash
    Inherits System.Windows.Forms.Form

    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        st = "select  Challan from SaleMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For c = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
        st = "select max(Challan) from SaleMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' MAX returns NULL on an empty SaleMaster, and NULL reads as an empty string, so numbering
        ' starts at 1.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            cNo.Text = 1
        Else
            Dim n As Integer
            ' The next challan number is the highest stored one plus one, so 57 gives 58. Deleted
            ' numbers in between are never reused.
            n = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = n
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim s As New SetOpening
        s.Show()
    End Sub

    Private Sub comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm.Click
        ' Milling and Paddy are never offered as sale commodities here.
        st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        comm.Items.Clear()
        For c = 0 To r - 1
            comm.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
    End Sub
    Private Sub comm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comm.SelectedIndexChanged
        Try
            st = "select * from Commo where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' The commodity's rate is read from the second column of Commo by position, so
                ' that column order must hold.
                rat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
                less.Text = "0"
            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
            ' Any commodity whose name contains "bran", in any case, shows the bran panel and gets
            ' a 5% tax rate. Every other commodity gets 0.
            If comm.Text.ToLower.Contains("bran") Then
                PanBran.Visible = True
                CGSTrat.Text = 5
            Else
                PanBran.Visible = False
                CGSTrat.Text = 0
            End If
        Catch ex As Exception
            ' Every failure in this handler, not only a missing opening balance, shows this
            ' message.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.Click
        Try
            st = "select distinct BrandName from Bag order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            TyNa.Items.Clear()
            For c = 0 To r - 1
                TyNa.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TyNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.SelectedIndexChanged

    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckg.Leave
        Try
            ' Quantity is bags times ckg divided by 100, so 10 and 50 give 5. Non-numeric text
            ' throws and only shows the message.
            qt.Text = bag.Text * ckg.Text / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub ckg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckg.TextChanged
    End Sub

    Private Sub rat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rat.Leave
        Try
            Dim x As Double
            ' A rate of 12.5 and a quantity of 3.3 give 41.25, shown as "41.25".
            x = rat.Text * qt.Text
            amt.Text = Format(x, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rat.TextChanged
    End Sub

    Private Sub lessRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lessRat.Leave
        Try
            Dim x As Double
            ' Bad input is ignored and leaves the previous value in place.
            x = amt.Text * lessRat.Text / 100
            less.Text = x
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lessRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lessRat.TextChanged
    End Sub

    Private Sub less_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles less.Leave
        netCalcu()
    End Sub

    Private Sub less_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles less.TextChanged
    End Sub

    Sub netCalcu()
        Try
            Dim x As Double
            ' Net is amount plus tax plus net1 minus discount. "+ 0" and "* 1" turn the text into
            ' numbers so "+" adds instead of joining strings. 1000 + 50 + 0 - 20 gives "1030.00".
            x = amt.Text + 0 + CGSTamt.Text * 1 + 0 + (net1.Text * 1) - (less.Text * 1)
            net.Text = Format(x, "0.00")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub amt_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles amt.Leave
        ' Leaving the amount box resets net to the bare amount. Tax and discount come back only
        ' when netCalcu runs again.
        net.Text = amt.Text
    End Sub

    Sub finalAmt()
        Try
            ' The final amount follows totB only.
            fAmt.Text = Format((totB.Text * 1) + 0, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This also runs when the tax amount box is clicked, so clicking it recomputes tax from the
    ''' current amount and rate. 5% of 1030 is 51.5.
    ''' </summary>
    Private Sub CGSTrat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.Leave, CGSTamt.Click
        Try
            Dim x As Double
            x = amt.Text * CGSTrat.Text / 100
            CGSTamt.Text = x
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CGSTrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.TextChanged
    End Sub

    Private Sub net_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles net.Click
        netCalcu()
    End Sub

    Private Sub net_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles net.TextChanged

    End Sub

    Private Sub fAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fAmt.Click
        finalAmt()
    End Sub

    Private Sub fAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fAmt.TextChanged

    End Sub
    Sub init()
        TyNa.Text = ""
        Dim ds2 As New DataSet
        ' Binding an empty DataSet clears the item grid.
        dg1.DataSource = ds2
        crem.Text = ""
        tno.Text = ""
        rat.Text = 0
        amt.Text = 0
        bag.Text = "1"
        qt.Text = "0"
        totB.Text = "0"
        totQ.Text = "0"
        vno.Text = "0"
        cBuy.Text = ""
        comm.Text = ""
        oil.Text = "0"
        ffa.Text = "0"
        oilP.Text = "0"
        oilR.Text = "0"
        ffaR.Text = "0"
        fAmt.Text = "0"
        net.Text = "0"
        net1.Text = "0"
        CGSTrat.Text = "0"
        CGSTamt.Text = "0"
    End Sub
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        ' The next challan number is set first because init does not touch cNo.
        cnew_Click(sender, e)
        init()
    End Sub

    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        ' Clearing first keeps fields from the previous challan from mixing with the new one.
        init()
        Try
            ' Non-numeric challan text throws here and ends in the selection error message. The
            ' parse also keeps the concatenated queries below purely numeric.
            Dim challanNo As Integer = Integer.Parse(cNo.Text)
            st = "select  * from SaleMaster where Challan=" & challanNo
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Challan Code.")
                Exit Sub
            End If
            ' SaleMaster fields are read by column position, so any change to that table's column
            ' order shifts these fields.
            cBuy.Text = ds.Tables("cha").Rows(0).Item(2).ToString
            tno.Text = ds.Tables("cha").Rows(0).Item(4).ToString
            crem.Text = ds.Tables("cha").Rows(0).Item(5).ToString
            vno.Text = ds.Tables("cha").Rows(0).Item(6).ToString
            fAmt.Text = ds.Tables("cha").Rows(0).Item(8).ToString
            foil.Text = ds.Tables("cha").Rows(0).Item(12).ToString
            ffa.Text = ds.Tables("cha").Rows(0).Item(13).ToString
            oilP.Text = ds.Tables("cha").Rows(0).Item(14).ToString
            oilR.Text = ds.Tables("cha").Rows(0).Item(15).ToString
            ffaR.Text = ds.Tables("cha").Rows(0).Item(16).ToString
            st = "select  * from SaleItem where Challan=" & challanNo
            showItem(st)
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub show2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles show2.Click
        Dim mLid As Integer
        mLid = LedgerId("Cash")
        ' Each ledger has its own table named "L" plus its id. CDate on both sides compares dates,
        ' not text. OLE DB binds "?" by position, so the parameter's name has no effect.
        st = "select * from L" & mLid & " where vType='Receipt'  and cdate(vDate)=cdate(?) order by cdate(VDate),VNo"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@vDate", dDat.Text)
        Dim ds2 As New DataSet
        ' The grid is bound to the empty set before the fill, so it is cleared even if the fill
        ' fails.
        dg2.DataSource = ds2
        r = adp.Fill(ds2, "cha")
        ' The number of matching journal rows.
        co2.Text = r
        dg2.DataSource = ds2
        dg2.DataMember = "cha"

    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        Try
            st = "select distinct Vehicle from SaleMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            For c = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        init()
        Dim ds1 As New DataSet
        dg2.DataSource = ds1
        dg3.DataSource = ds1
        ' init set vno to "0", so it is blanked again here.
        vno.Text = ""
        dAmt1.Text = 0
        dAmt2.Text = 0
        lna1.Text = ""
        lna2.Text = ""
        rema1.Text = ""
        rema2.Text = ""
        comAdd1.Text = ""
        comAdd2.Text = ""
    End Sub

    Private Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellClick
        Try
            ' Header clicks and the grid's last row are ignored. The last row is the empty new-row
            ' line when adding rows is allowed.
            If (e.RowIndex) < 0 Or (e.RowIndex) = (dg2.RowCount - 1) Then Exit Sub
            ' Cells are read by position: 0 is the voucher number, 3 the ledger, 5 the amount and
            ' 7 the remark.
            vno.Text = dg2.Rows.Item(e.RowIndex()).Cells(0).Value.ToString
            lna2.Text = dg2.Rows.Item(e.RowIndex()).Cells(3).Value.ToString
            dAmt2.Text = dg2.Rows.Item(e.RowIndex()).Cells(5).Value.ToString
            rema2.Text = dg2.Rows.Item(e.RowIndex()).Cells(7).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub dg2_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg2.CellContentClick

    End Sub

    Private Sub totB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totB.TextChanged
        finalAmt()
    End Sub


    Private Sub creaLedg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaLedg1.Click
        Dim l As New LedgerEntry
        ' This opens the ledger form for creating a Sundry Creditors ledger only. Update and
        ' remove are hidden.
        l.rEx.Checked = True
        l.leg.Text = lna1.Text
        l.grp.Text = "Sundry Creditors"
        l.updat.Visible = False
        l.remov.Visible = False
        l.Show()
    End Sub

    Private Sub creaLedg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaLedg2.Click
        Dim l As New LedgerEntry
        ' This is the same as creaLedg1, but for a Sundry Debtors ledger.
        l.rIn.Checked = True
        l.leg.Text = lna2.Text
        l.grp.Text = "Sundry Debtors"
        l.updat.Visible = False
        l.remov.Visible = False
        l.Show()
    End Sub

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
    ''' Deletes one voucher by number from the party ledger in lna1, from the Cash ledger,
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
            Lid = LedgerId("Cash")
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
    ''' Posts a payment. The Cash ledger is entered as Dr and the party ledger (lna1) as Cr,
    ''' both under one voucher number.
    ''' </summary>
    Private Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save1.Click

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
            'Cash Ledger
            i = LedgerId("Cash")
            ' Ledger table columns in order are vNo, date, Dr/Cr label, counter ledger name,
            ' vType, Cr amount, Dr amount and remarks. A Dr row puts the amount in the Dr column
            ' and 0 in the Cr column.
            st = "insert into L" & i & " values(?,?,'Dr',?,'Payment',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna1.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt1.Text))
            cmd.Parameters.AddWithValue("?", rema1.Text)
            cmd.ExecuteNonQuery()
            i = LedgerId(lna1.Text)
            ' This is the mirror row. It is labelled Cr, names Cash, and puts the
            ' amount in the Cr column.
            st = "insert into L" & i & " values(?,?,'Cr',?,'Payment',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", "Cash")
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
        Dim i As Integer = LedgerId("Cash")
        ' Lists only payment rows of the Cash ledger, so receipts posted to it do not appear. Both
        ' sides go through cdate, so the stored date text and the picker text compare as dates
        ' rather than as strings.
        st = "select * from L" & i & " where vType='Payment' and cdate(vDate)=cdate(?) order by cdate(VDate),VNo"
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
    ''' Deletes the item chosen in dg1 (commodity and brand) from the memo in cNo, with its Bag row
    ''' and its posting in the commodity ledger, then shows the memo again.
    ''' </summary>
    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        If cNo.Text = "" Or comm.Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SaleItem where Challan=? and Commodity=? and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()
            st = "delete from Bag where VNo=? and BagName=? and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()
            Dim ino As Integer = LedgerId(comm.Text)
            Try
                st = "delete from L" & ino & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            MsgBox(" Item Deleted.")
            st = "select  * from SaleItem where Challan=" & CLng(cNo.Text)
            showItem(st)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the memo in cNo: its master and items, its Bag rows, the postings of its voucher in
    ''' the commodity ledgers and in lna3, and the voucher.
    ''' </summary>
    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        If MessageBox.Show(" Confirm Delete Cash Memo? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Try
            If cNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "select * from SaleItem where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CLng(cNo.Text))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            Dim l As Integer
            For i As Integer = 0 To r - 1
                l = LedgerId(ds.Tables("cha").Rows(i).Item(1).ToString)
                Try
                    st = "delete from L" & l & " where vNo=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", Val(vno.Text))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            l = LedgerId(lna3.Text)
            Try
                st = "delete from L" & l & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            st = "delete from SaleItem where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.ExecuteNonQuery()
            st = "delete from SaleMaster where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Bag where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            init()
            cnew_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the memo's totals, vehicle, remark and buyer to SaleMaster and posts the final amount
    ''' to the cash or bank ledger in lna3 (the amount in the Debit column, as a receipt).
    ''' </summary>
    Private Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles finalS.Click
        If cNo.Text = "" Or cBuy.Text = "" Or lna3.Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        finalAmt()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update SaleMaster set Buyer=?,Vehicle=?,Remark=?,TotQty=?,NetAmount=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cBuy.Text.Trim)
            cmd.Parameters.AddWithValue("?", tno.Text.Trim)
            cmd.Parameters.AddWithValue("?", crem.Text)
            cmd.Parameters.AddWithValue("?", Val(totQ.Text))
            cmd.Parameters.AddWithValue("?", Val(fAmt.Text))
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.ExecuteNonQuery()
            Dim cha As Integer = LedgerId(lna3.Text)
            If cha = 0 Then
                MsgBox(lna3.Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            Try
                st = "insert into L" & cha & " values(?,?,'Cr',?,'Sale',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", cBuy.Text)
                cmd.Parameters.AddWithValue("?", Val(fAmt.Text))
                cmd.Parameters.AddWithValue("?", crem.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                st = "Update L" & cha & " set Debit=? where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(fAmt.Text))
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            End Try
            MsgBox(" Successfully Ledger Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub vno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vno.SelectedIndexChanged

    End Sub

    Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click

    End Sub
End Class
