Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports Microsoft.Office.Interop.Excel
Partial Public Class DailySheetBank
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
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If
        Dim mLid As Integer
        mLid = LedgerId(Blna.Text)
        ' Each ledger has its own table named "L" plus its id. CDate on both sides compares dates,
        ' not text. OLE DB binds "?" by position, so the parameter's name has no effect.
        st = "select * from L" & mLid & " where vType='Receipt Journal'  and cdate(vDate)=cdate(?) order by cdate(VDate),VNo"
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

    Private Sub Blna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Blna.SelectedIndexChanged
        lna3.Text = Blna.Text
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

End Class
