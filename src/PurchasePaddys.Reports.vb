' Builds paddy purchase reports and grid listings from an OLE DB database, filtered by the date
' range typed into dp1 and dp2. The report handlers clear a scratch table (SalePrint, LedgerPrint
' or WheatPrint), refill it with insert-select statements and patch header text with updates. They
' then set the form-level Type and stPrint and open a RepotPRINT form. The listing handlers
' instead fill dsDepo, bind it to dg1 and write the row count and totals to labels. All handlers
' reuse the form-level cn, cmd, adp, st and r, so each one reassigns them before use.
Imports System.Data.OleDb
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paddy payment summary: copies the credit entries dated within the range from ledger table L8
    ''' into SalePrint. It keeps only payees that appear as a WheatMaster supplier, then stamps the
    ''' label text and the "from To to" range on every row.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Try
            Type = "PaddySumm"
            ' The connection is opened only when closed, and Finally closes it whether the handler
            ' succeeds or fails.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' SalePrint is emptied first so the report holds only this run's rows.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Credit from L8 where cdate(vDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Removing names not found in WheatMaster.Supplier leaves only credits paid to paddy
            ' suppliers.
            st = "delete from SalePrint where  Buyer not in (select Supplier from WheatMaster)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' This update has no where clause, so every remaining row gets the same header and
            ' range text.
            st = "update SalePrint set BankDetails='Paddy Supplier Name',Remark='Paid to Paddy Suppliers Through Northfield Grain Works Office',BrandName='" + dp1.Text + " To " + dp2.Text + "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint order by cdate(Challan_Date)"
            stPrint = st
            Dim obj As New RepotPRINT
            obj.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the bills of one supplier (rBuy) for one commodity (cNam1) by joining the WheatMaster
    ''' header rows to PaddyItem lines on BILL_NO. Amounts and weights are formatted to fixed
    ''' decimals.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Both inputs must be non-empty; rBuy is trimmed before the check, cNam1 is not.
        If rBuy.Text.Trim = "" Or cNam1.Text = "" Then
            MsgBox(" Empty Seller/Paddy.")
        Else
            st = "select m.BILL_NO,BILL_Dat,Supplier,i.Commodity,format(m.Amount,'0') as Net_Amount,format(TruckWt,'0.00') as TR_QTY,format(m.Qty,'0.00') as Neq_QTY,i.UnderPaddy from WheatMaster m,PaddyItem i where m.BILL_NO=i.BILL_NO and Supplier=? and i.Commodity=? and cdate(BILL_Dat) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(BILL_Dat),m.BILL_NO"
            adp = New OleDbDataAdapter(st, cn)
            ' OLE DB parameters are positional, so they must be added in the order of the ? marks,
            ' Supplier then Commodity; the @ names are not matched.
            adp.SelectCommand.Parameters.AddWithValue("@Seller", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", cNam1.Text)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            ' co shows the row count returned by Fill.
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            ' Index 2 is Supplier in the select list.
            dg1.Columns(2).Width = 170
        End If
    End Sub

    ''' <summary>
    ''' Reloads the TyNa dropdown on every click with the commodities matching the 'PADDY_%'
    ''' pattern, sorted. The items are cleared first so repeated clicks do not duplicate them.
    ''' </summary>
    Private Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.Click
        st = "select Commodity from commo where Commodity  like 'PADDY_%' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        TyNa.Items.Clear()
        For i As Integer = 0 To r - 1
            TyNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub TyNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.SelectedIndexChanged

    End Sub

    Private Sub cNam1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNam1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Supplier dues report: SalePrint first gets one row per supplier with its summed purchase
    ''' amount in the range. For each supplier, its ledger table is copied into LedgerPrint and an
    ''' opening balance is set. The debit and credit totals are then written back over that
    ''' supplier's SalePrint row.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Grouping by Supplier gives one SalePrint row per supplier.
            st = "insert into SalePrint(Buyer,NetAmt) select Supplier,sum(Amount) from WheatMaster where  cdate(BILL_Dat) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') group by Supplier"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim cnt As Integer = adp.Fill(ds, "cha")
            Dim id As Integer
            For i As Integer = 0 To cnt - 1
                Dim pa As String = ds.Tables("cha").Rows(i).Item(0).ToString
                ' An id of 0 means no ledger; the supplier is skipped with a message, and its row
                ' keeps the summed purchase amount.
                id = LedgerId(pa)
                If id = 0 Then
                    MsgBox(pa & " invalid Ledger.")
                    Continue For
                End If
                If cn.State = ConnectionState.Closed Then cn.Open()
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The ledger table name is built from the id, for example id 8 gives L8. Insert
                ' with select * needs LedgerPrint to share that table's column layout.
                st = "insert into LedgerPrint SELECT * from L" & id & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
                ' With no entries in the range, a zero placeholder row dated dp2 is added, so the
                ' opening-balance updates below have a row to write to.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim ds1 As New DataSet
                Dim op As Double = 0
                Dim cp As Double = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", pa)
                Dim ds8 As New DataSet
                r = adp.Fill(ds8, "cha")
                Dim dat As String
                ' Ledger columns 8 and 9 hold the opening figures and are converted from text to
                ' Double. A non-numeric value throws, and the outer Catch handles it.
                If r <> 0 Then
                    dat = ds8.Tables("cha").Rows(0).Item(7).ToString
                    op = ds8.Tables("cha").Rows(0).Item(8).ToString
                    cp = ds8.Tables("cha").Rows(0).Item(9).ToString
                End If
                Dim ds2 As New DataSet
                ' Sums columns 5 and 6 of every entry dated before dp1, then adds the ledger's
                ' opening figures to them.
                st = "SELECT * from L" & id & " where cdate(vDate)< cdate('" & dp1.Text & "')"
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds2, "INV")
                Dim a As Double = 0
                Dim b As Double = 0
                For j As Integer = 0 To r - 1
                    a = a + Val(ds2.Tables("INV").Rows(j).Item(5).ToString)
                    b = b + Val(ds2.Tables("INV").Rows(j).Item(6).ToString)
                Next
                a = a + op
                b = b + cp
                ' For example, opening 1000/200 and earlier entries 500/2000 give a = 1500, b =
                ' 2200 and c = -700, which takes the 'Dr' branch with OpenCredit 700. A c of
                ' exactly 0 also takes the 'Dr' branch, with zero amounts.
                Dim c As Double = a - b
                If c > 0 Then
                    st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & c & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(c)
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                op = 0
                cp = 0
                ' If the ledger's own OpenDate is on or after dp1, the stored opening figures and
                ' date replace the computed ones. Errors here are shown, and the loop continues
                ' with the next supplier.
                Try
                    st = "select * from Ledger where LName=? and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", pa)
                    Dim ds9 As New DataSet
                    r = adp.Fill(ds9, "cha")
                    If r <> 0 Then
                        Dim da As String = ds9.Tables("cha").Rows(0).Item(7).ToString
                        op = ds9.Tables("cha").Rows(0).Item(8).ToString
                        cp = ds9.Tables("cha").Rows(0).Item(9).ToString
                        ' Only credit gives 'Dr' with OpenCredit; only debit gives 'Cr' with
                        ' OpenDebit; both zero leaves the side blank. When both are non-zero the
                        ' net is used, so op 300 and cp 100 give 'Cr' 200.
                        If op = 0 And cp <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & da & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & cp
                        ElseIf cp = 0 And op <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & da & "',OpenDrCr='Cr',OpenDebit=" & op & ",OpenCredit=0"
                        ElseIf cp = 0 And op = 0 Then
                            st = "update LedgerPrint set OpenDate='" & da & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        ElseIf op - cp > 0 Then
                            st = "update LedgerPrint set OpenDate='" & da & "',OpenDrCr='Cr',OpenDebit=" & (op - cp) & ",OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate='" & da & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(op - cp)
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                ds1 = New DataSet
                st = "select * from LedgerPrint order by cdate(vDate)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds1, "INV")
                Dim aa As Double = 0
                Dim bb As Double = 0
                Try
                    ' Totals columns 5 and 6 over all LedgerPrint rows, then adds the opening
                    ' columns 13 and 14 from the first row. The updates had no where clause, so
                    ' every row carries the same opening values. If the table is empty, Rows(0)
                    ' throws, the error is swallowed and the totals stay zero.
                    For l As Integer = 0 To r - 1
                        aa = aa + Val(ds1.Tables("INV").Rows(l).Item(5).ToString)
                        bb = bb + Val(ds1.Tables("INV").Rows(l).Item(6).ToString)
                    Next
                    aa = aa + Val(ds1.Tables("INV").Rows(0).Item(13).ToString)
                    bb = bb + Val(ds1.Tables("INV").Rows(0).Item(14).ToString)
                Catch ex As Exception

                End Try
                ' For example, aa = 1500 and bb = 2200 give Amount 700.
                c = bb - aa
                st = "Update SalePrint set NetAmt=" & aa & ",LessAmt=" & bb & ",Amount=" & c & " where Buyer=?"
                ' NetAmt gets the credit total and LessAmt the debit total. The row is matched by
                ' the supplier name parameter.
                st = "Update SalePrint set NetAmt=" & bb & ",LessAmt=" & aa & ",Amount=" & c & " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", pa)
                cmd.ExecuteNonQuery()
            Next
            ' This runs after the loop and labels every SalePrint row, including rows for skipped
            ' suppliers.
            st = "update SalePrint set Remark='Dues to Paddy-Party in the Period',BrandName='" + dp1.Text + " To " + dp2.Text + "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "PurDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim obj As New RepotPRINT
            obj.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists every supplier's bill lines for commodity cNam1 in the range, then totals columns 5
    ''' (Qty) and 7 (Amount) into the labels. The cell text is converted implicitly to Double as it
    ''' is added.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If cNam1.Text = "" Then
            MsgBox(" Empty Paddy.")
        Else
            st = "select m.BILL_NO,BILL_Dat,Supplier,i.Commodity,i.Bags,i.Qty,i.Rate,i.Amount,UnderPaddy from WheatMaster m,PaddyItem i where m.BILL_NO=i.BILL_NO and i.Commodity=? and cdate(BILL_Dat) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(BILL_Dat),m.BILL_NO"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", cNam1.Text)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            dg1.Columns(2).Width = 170
            Dim b, a, c As Double
            a = 0
            b = 0
            c = 0
            For j As Integer = 0 To r - 1
                a = a + dsDepo.Tables("cha").Rows(j).Item(4).ToString
                b = b + dsDepo.Tables("cha").Rows(j).Item(5).ToString
                c = c + dsDepo.Tables("cha").Rows(j).Item(7).ToString
            Next
            totalQ.Text = b
            totalAmt.Text = c
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click


    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Prints one purchase bill. The supplier must already have a ledger. The bill's WheatMaster
    ''' row is copied into WheatPrint, and note1 and note2 (the amount in words) are filled before
    ''' the report opens.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            ' When LedgerPresent returns 0, the handler exits before any table is changed.
            Dim op As Integer = LedgerPresent(rBuy.Text)
            If op = 0 Then
                MsgBox("Supplier is New One. At first Create its Ledger.")
                Exit Sub
            End If
            If (cn.State = ConnectionState.Closed) Then cn.Open()
            st = "delete from WheatPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into WheatPrint SELECT * from WheatMaster where BILL_NO=?"
            cmd = New OleDbCommand(st, cn)
            ' Val reads the leading number of rNo, so "12A" gives 12 and text without leading
            ' digits gives 0.
            cmd.Parameters.AddWithValue("@BillNo", Val(rNo.Text))
            cmd.ExecuteNonQuery()
            ' With no where clause, note1 is written to every WheatPrint row.
            st = "update WheatPrint set note1='" & "Contact No:-" + dp2.Text + ",  Email Id:-" + dp2.Text + "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' w is reset before NumberInWords runs. If the amount is zero, note2 holds only " Only.".
            w = ""
            If Val(pAmt.Text) <> 0 Then
                NumberInWords(Val(pAmt.Text))
            End If
            w = w & " Only."
            st = "update WheatPrint set note2='" & w & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

        ' This runs after Finally, so the report opens even when a step in the Try failed, showing
        ' whatever WheatPrint then holds.
        Dim dsVo As New DataSet
        st = "select * from WheatPrint"
        stPrint = st
        Type = "PaddyPurchase"
        Dim obj As New RepotPRINT
        obj.Show()
    End Sub
End Class
