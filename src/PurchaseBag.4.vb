Imports System.Data.OleDb

' The memo handlers of the bag purchase, after PurchaseRiceRetu's (the same designer), on
' PurchaseBagMaster/PurchaseBagItem; the shared parts are in RiceMemo.
Partial Public Class PurchaseBag
    Inherits System.Windows.Forms.Form

    ' Print position of PrintDocument1 between pages.
    Dim pm As Integer

    Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim b As Double = 0.0
            Dim qtt As Double = 0.0
            Dim i As Integer
            For i = 0 To r - 1
                comm.Text = dsDepo.Tables("cha").Rows(i).Item(1).ToString
                qt.Text = dsDepo.Tables("cha").Rows(i).Item(4).ToString 'qt
                rat.Text = dsDepo.Tables("cha").Rows(i).Item(5).ToString ' rate
                amt.Text = dsDepo.Tables("cha").Rows(i).Item(6).ToString ' amt
                CGSTrat.Text = dsDepo.Tables("cha").Rows(i).Item(7).ToString
                lessRat.Text = dsDepo.Tables("cha").Rows(i).Item(8).ToString ' lessRat
                CGSTamt.Text = dsDepo.Tables("cha").Rows(i).Item(9).ToString
                less.Text = dsDepo.Tables("cha").Rows(i).Item(10).ToString ' lessamt
                TyNa.Text = dsDepo.Tables("cha").Rows(i).Item(12).ToString
                ttax.Text = CGSTamt.Text + 0
                qtt = qtt + dsDepo.Tables("cha").Rows(i).Item(4).ToString 'qt
                b = b + dsDepo.Tables("cha").Rows(i).Item(11).ToString 'net
                net.Text = amt.Text
                totB.Text = b
                fAmt.Text = totB.Text + 0 + Val(OtherAmt1.Text)
                totQ.Text = qtt
            Next
            totB.Text = b
            totQ.Text = qtt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        st = "select ii.*,Challan_Date from PurchaseBagItem ii,PurchaseBagMaster mm where mm.Challan=ii.Challan order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        st = "select ii.*,Challan_Date  from PurchaseBagItem ii,PurchaseBagMaster mm where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        st = "select ii.*,Challan_Date  from PurchaseBagItem ii,PurchaseBagMaster mm where mm.Challan=ii.Challan and Buyer='" & cBuy.Text.Replace("'", "''") & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    Private Sub totType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totType.Click
        st = "select ii.*,Challan_Date  from PurchaseBagItem ii,PurchaseBagMaster mm where mm.Challan=ii.Challan and  Commodity='" & comm1.Text.Replace("'", "''") & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        Dim l As Integer
        If bag.Text = "" Or qt.Text = "" Or comm.Text = "" Or cBuy.Text = "" Or cNo.Text = "" Or lna.Text = "" Then
            MsgBox(" Empty Data.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into PurchaseBagItem values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", CDbl(bag.Text))
            cmd.Parameters.AddWithValue("?", CDbl(ckg.Text))
            cmd.Parameters.AddWithValue("?", CDbl(qt.Text))
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(amt.Text))
            cmd.Parameters.AddWithValue("?", CDbl(CGSTrat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(lessRat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(CGSTamt.Text))
            cmd.Parameters.AddWithValue("?", CDbl(less.Text))
            cmd.Parameters.AddWithValue("?", CDbl(net.Text))
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()
            ' The bags come into stock.
            StockPurchase("save", comm.Text, CDbl(bag.Text), cdat.Text)
            If cn.State = ConnectionState.Closed Then cn.Open()
            l = LedgerId(comm.Text)
            If l = 0 Then
                MsgBox(comm.Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            Try
                Dim pName As String
                If rd11.Checked = True Then
                    st = "insert into L" & l & " values(?,?,'Cr',?,'Purchase',?,0,?)"
                    pName = lna.Text
                ElseIf rd22.Checked = True Then
                    st = "insert into L" & l & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"
                    pName = lna.Text
                Else
                    st = "insert into L" & l & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"
                    pName = cBuy.Text
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
                cmd.Parameters.AddWithValue("?", cdat.Text)
                cmd.Parameters.AddWithValue("?", pName)
                cmd.Parameters.AddWithValue("?", CDbl(net.Text))
                cmd.Parameters.AddWithValue("?", crem.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            MsgBox(" Successfully Saved Data.")
            st = "select  * from PurchaseBagItem where Challan=" & CDbl(cNo.Text)
            showItem(st)
        Catch ex As Exception
            MsgBox("Challan Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub delete_item_Click(ByVal sender As Object, ByVal e As EventArgs) Handles delete_item.Click
        Try
            If MessageBox.Show("Confirm Delete Item?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from PurchaseBagItem where Challan=? and Commodity=?  and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            r = cmd.ExecuteNonQuery()
            If r <> 0 Then StockPurchase("delete", comm.Text, CDbl(bag.Text), cdat.Text)
            Dim chh As Integer = LedgerId(comm.Text)
            st = "delete from L" & chh & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            st = "select  * from PurchaseBagItem where Challan=" & CDbl(cNo.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            showItem(st)
        Catch ex As Exception
            MsgBox("Improper Data. " & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        Dim l As Integer
        If MessageBox.Show(" Confirm Delete Cash Memo? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        Try
            If cNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from PurchaseBagMaster where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()
            ' Each item's commodity ledger loses this voucher's entries, and its bags leave stock.
            st = "select * from PurchaseBagItem where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                l = LedgerId(dsDepo.Tables("cha").Rows(i).Item(1).ToString)
                st = "delete from L" & l & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
                cmd.ExecuteNonQuery()
                StockPurchase("delete", dsDepo.Tables("cha").Rows(i).Item(1).ToString, Val(dsDepo.Tables("cha").Rows(i).Item(2).ToString), cdat.Text)
            Next
            st = "delete from PurchaseBagItem where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()
            l = LedgerId(cBuy.Text)
            st = "delete from L" & l & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            l = LedgerId(lna.Text)
            st = "delete from L" & l & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Delete Receipt.")
        Catch ex As Exception
            MsgBox("Duplicate Challanor Empty Data or Improper Data Enter. Check Properly.")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub saveMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles saveMaster.Click
        If rd11.Checked = False And rd22.Checked = False And rd33.Checked = False Then
            MsgBox(" Credit/Cash/Cheque Not Selected.")
            Exit Sub
        ElseIf cBuy.Text = "" Or cBuy.Text.Contains("<") Then
            MsgBox(" Empty Buyer Name.")
            Exit Sub
        End If
        Try
            If LedgerId(cBuy.Text) = 0 Then
                cAdd.Text = ""
                MsgBox("Buyer is New One. At first Create its Ledger.")
                Exit Sub
            ElseIf cNo.Text.Trim = "" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            vno.Text = NewVoucher(cdat.Text)
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "INSERT INTO PurchaseBagMaster VALUES(?,?,?,?,?,?,?,?,?,?,?,?,'',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.Parameters.AddWithValue("?", cdat.Text)
            cmd.Parameters.AddWithValue("?", cBuy.Text.Trim)
            cmd.Parameters.AddWithValue("?", cAdd.Text.Trim)
            cmd.Parameters.AddWithValue("?", tno.Text.Trim)
            cmd.Parameters.AddWithValue("?", crem.Text)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", OtherAmt1.Text)
            cmd.Parameters.AddWithValue("?", net.Text)
            cmd.Parameters.AddWithValue("?", OtherLess1.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", invDetail.Text)
            cmd.ExecuteNonQuery()
            pur_gb1.Visible = True
            saveMaster.Visible = False
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub updat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles updat.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update PurchaseBagMaster  set Challan_Date=?,Buyer=?,BuyerAddress=?,Vehicle=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cdat.Text)
            cmd.Parameters.AddWithValue("?", cBuy.Text)
            cmd.Parameters.AddWithValue("?", cAdd.Text)
            cmd.Parameters.AddWithValue("?", tno.Text)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.ExecuteNonQuery()
            pur_gb1.Visible = True
            MsgBox(" Successfully Commodity Updated.")
        Catch
            MsgBox("Wrond Data Input.")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cBuy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.Click
        st = "select * from Ledger order by ucase(Lname)"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cBuy.Items.Clear()
        For i As Integer = 0 To r - 1
            cBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString())
        Next i
    End Sub

    Private Sub cBuy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.SelectedIndexChanged
        rd33.Checked = True
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cBuy.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                MsgBox(" Invalid Buyer Data.")
                cAdd.Text = ""
                Exit Sub
            End If
            cAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub comm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comm.Click
        st = "select Commodity from CommoBag order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        comm.Items.Clear()
        comm1.Items.Clear()
        For i As Integer = 0 To r - 1
            comm.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            comm1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next i
    End Sub

    Private Sub comm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comm.SelectedIndexChanged
        Try
            st = "select * from CommoBag where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", comm.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If Not r = 0 Then
                rat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString()
                less.Text = "0"
            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.Leave
        Try
            qt.Text = CDbl(bag.Text) * CDbl(ckg.Text) / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rat_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles rat.Leave
        Try
            Dim amts As Long = CDbl(rat.Text) * CDbl(bag.Text)
            amt.Text = Format(amts, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rd11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd11.Click
        lna.Text = "Cash"
        lnagrp.Text = "Cash & Bank Balances"
        PanelBnk.Visible = False
        cBuy.Text = "Direct Purchase"
    End Sub

    Private Sub rd33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd33.Click
        vty.Text = "Journal"
        lna.Text = ""
        cBuy.Text = ""
        PanelBnk.Enabled = False
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If LedgerId(cBuy.Text) = 0 Then
            MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim setO As New SetOpeningBag
        setO.Show()
    End Sub

    Private Sub creaSunCr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles creaSunCr.Click
        CreateSellerLedger(cBuy.Text)
    End Sub

    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgSum.Click
        SumSelectedCells(dg1)
    End Sub

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        TextToPrint = MemoText("PurchaseBagMaster", "PurchaseBagItem", cNo.Text)
        PrintMemo(TextToPrint, PrintDocument1)
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        PrintMemoPage(e, TextToPrint, pm)
    End Sub

    ' As in PurchaseRiceRetu these events need nothing.
    Private Sub NoAction(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.TextChanged, rat.TextChanged, _
        rd11.CheckedChanged, rd33.CheckedChanged, dg1.CellContentClick
    End Sub
End Class
