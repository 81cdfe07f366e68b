' Runs a rice purchase-return form. Buyer and commodity lists come from the Ledger and commo
' tables, and quantity and amount are worked out from the bag, weight and rate boxes. The master
' row is saved with a new voucher number, and a final save posts the net amount to a per-ledger
' table named "L" plus the ledger id. All methods share the form-level cn, st, adp, cmd, ds1 and r
' fields, so each call overwrites what the previous one left there. saveMaster must run before
' finalS, because finalS updates by challan and posts under the voucher number that VoucherSave
' writes into vno.
Imports System.Data.OleDb
Imports System.Text

Partial Public Class PurchaseRiceRetu
    Inherits Form

    ''' <summary>
    ''' Adjusts the Production figure in the stock table whose name is "stock" followed by chh, for
    ''' the date in cdat. "save" adds qn and "delete" subtracts it. The connection is opened if
    ''' needed but is not closed here, so the caller's own Finally is left to close it.
    ''' </summary>
    Public Sub RicePurchase(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            If oper = "save" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    ' No row exists for this date yet, so a new row is inserted with qn in its
                    ' third column and zeros elsewhere. InvariantCulture keeps the decimal point
                    ' as "." whatever the machine's locale, e.g. 12.5 is written "12.5" rather
                    ' than "12,5", which SQL would misread.
                    st = "insert into stock" & chh & " values(?,0," & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0)"
                Else
                    ' cdate on both sides compares the stored and entered values as dates rather
                    ' than as text.
                    st = "update stock" & chh & " set Production=Production+" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@SDate", cdat.Text)
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' When no stock row exists for the date, nothing is subtracted and the call ends
                ' quietly.
                If Not r = 0 Then
                    st = "update stock" & chh & " set Production=Production-" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SDate", cdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If
        Catch ex As Exception
            ' Any failure is reported as a missing opening balance, including a stock table that
            ' does not exist for chh.
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the item row matching challan, commodity and brand. It
    ''' also removes that voucher's entries from the commodity's ledger table and redraws the item
    ''' grid.
    ''' </summary>
    Private Sub delete_item_Click(ByVal sender As Object, ByVal e As EventArgs) Handles delete_item.Click
        Try
            If MessageBox.Show("Confirm Delete Item?", "Delete",
                MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from PurchaseRiceItemRetu where Challan=? and Commodity=?  and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Challan", cNo.Text)
            cmd.Parameters.AddWithValue("@Commodity", comm.Text)
            cmd.Parameters.AddWithValue("@BrandName", TyNa.Text)
            r = cmd.ExecuteNonQuery()

            ' The ledger table is chosen by looking up the commodity name in Ledger. Its id
            ' becomes the suffix of the "L" table name.
            Dim chh As Integer = LedgerId(comm.Text)
            st = "delete from L" & chh & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.ExecuteNonQuery()

            ' CDbl makes a non-numeric challan throw, which lands in the Catch below.
            ' InvariantCulture writes the number with a "." decimal point inside the SQL text.
            st = "select  * from PurchaseRiceItemRetu where Challan=" & CDbl(cNo.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
            showItem(st)

        Catch ex As Exception
            MsgBox("Improper Data. " & Environment.NewLine & ex.ToString)
        Finally
            ' The connection is closed whether the delete succeeded or failed.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the buyer list on every click, sorted case-insensitively by ucase. Each entry is the
    ''' second column of a Ledger row.
    ''' </summary>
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

    ''' <summary>
    ''' Setting rd33.Checked from code does not raise rd33's Click event, so the field resets in
    ''' rd33_Click do not run here. The address is copied from the seventh column of the matching
    ''' Ledger row.
    ''' </summary>
    Private Sub cBuy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.SelectedIndexChanged
        rd33.Checked = True
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", cBuy.Text)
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

    Private Sub rat_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles rat.Leave
        Try
            ' The product is stored in a Long, so any fraction is rounded before display, e.g.
            ' rate 12.5 times quantity 3 gives 37.5, which becomes 38 and shows as "38.00".
            Dim amts As Long = CDbl(rat.Text) * CDbl(qt.Text)
            amt.Text = Format(amts, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub

    Private Sub rat_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rat.TextChanged

    End Sub

    Private Sub rd22_Click(ByVal sender As Object, ByVal e As EventArgs)
        lna.Text = "Cheque-in-Hand"
        lnagrp.Text = "Cash & Bank Balances"
        PanelBnk.Visible = True
        cBuy.Text = "Direct Purchase"
    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub rd33_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rd33.CheckedChanged

    End Sub

    ''' <summary>
    ''' Journal mode: clears the ledger and buyer boxes and disables the bank panel. rd22_Click1 is
    ''' what enables the panel again.
    ''' </summary>
    Private Sub rd33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd33.Click
        vty.Text = "Journal"
        lna.Text = ""
        cBuy.Text = ""
        PanelBnk.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose name matches, converted with Val. The
    ''' result is 0 when no row matches. It is also 0 after an exception, since the function value
    ''' is never assigned in that case.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            ' r is the row count, and any non-zero count converts to True.
            If r Then
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString())
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Returns one more than the highest vNo in Voucher, e.g. a maximum of 41 gives 42. On an empty
    ''' table max returns null, whose text is "", so numbering starts at 1. Fill opens and closes
    ''' the connection itself when it is closed.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim st = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                VoucherNo = 1
            Else
                Dim ln As Long = ds.Tables("cha").Rows(0).Item(0) + 1
                VoucherNo = ln
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Allocates the next voucher number and stores it in vno. saveMaster, finalS and delete_item
    ''' all read it from there. A matching Voucher row is then inserted with the challan date.
    ''' </summary>
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.Parameters.AddWithValue("@VDate", cdat.Text)
            r = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Rethrowing stops saveMaster before it inserts a master row for a voucher that failed
            ' to save.
            Throw
        Finally
            ' The connection is closed here, which is why saveMaster has to reopen it after
            ' calling this.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only checks that the chosen buyer has a ledger and warns if it does not. Nothing else
    ''' happens when it does.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        Dim cha As Integer = LedgerId(cBuy.Text)
        If cha = 0 Then
            MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
            Exit Sub
        Else

        End If
    End Sub

    ''' <summary>
    ''' Opens the ledger entry form ready to create a Sundry Creditors ledger for the typed buyer
    ''' name. Its update and remove buttons are hidden, so only creation is offered.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles creaSunCr.Click
        Dim w As New LedgerEntry
        w.rIn.Checked = True
        w.leg.Text = cBuy.Text
        w.grp.Text = "Sundry Creditors"
        w.updat.Visible = False
        w.remov.Visible = False
        w.Show()
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rd11.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cash mode: the entry will be posted to the ledger named "Cash", the bank panel is hidden and
    ''' the buyer is set to "Direct Purchase".
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd11.Click
        lna.Text = "Cash"
        lnagrp.Text = "Cash & Bank Balances"
        PanelBnk.Visible = False
        cBuy.Text = "Direct Purchase"
    End Sub

    Private Sub comm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comm.Click

        ' Milling and Paddy are left out of the list. Both commodity boxes receive the same list
        ' in the same order.
        st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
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

    ''' <summary>
    ''' The commodity's second column becomes the default rate, and the less box is reset to 0.
    ''' </summary>
    Private Sub comm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comm.SelectedIndexChanged
        Try
            st = "select * from Commo where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm.Text)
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

    Private Sub dg1_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        Dim setO As New SetOpening
        setO.Show()
    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.Leave
        Try
            ' Quantity is bags times the ckg value divided by 100, e.g. 50 bags at 60 gives 30.
            qt.Text = CDbl(bag.Text) * CDbl(ckg.Text) / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub

    Private Sub ckg_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.TextChanged

    End Sub

    ''' <summary>
    ''' Sums the values of the selected grid cells and shows them in a Sum_Display window. When
    ''' every cell is selected, only the count is reported.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgSum.Click
        Dim selectedCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If selectedCellCount > 0 Then
            MessageBox.Show("No of cells selected=" & selectedCellCount)

            If (dg1.AreAllCellsSelected(True)) Then
                MessageBox.Show("All cells are selected." & selectedCellCount, "Selected Cells")
            Else
                Try
                    Dim stb As StringBuilder = New StringBuilder()
                    Dim sum As Double = 0


                    For i As Integer = 0 To selectedCellCount - 1

                        'disp the content of each selected cell
                        stb.Append("Item " & (i + 1).ToString & " : " & dg1.SelectedCells(i).Value.ToString)
                        ' Adding the text to 0 makes VB convert it to a number. A non-numeric or
                        ' empty cell throws and ends in "Invalid Data.".
                        sum += 0 + dg1.SelectedCells(i).Value.ToString
                        stb.Append(Environment.NewLine)
                    Next

                    ' Format returns text that is converted back into the Double, which rounds the
                    ' total to five decimals, e.g. 1.234567 becomes 1.23457.
                    sum = Format(sum, "0.00000")
                    stb.Append("Total:(" & selectedCellCount & ") = " & sum)
                    Dim dsp As New Sum_Display
                    dsp.t1.Text = stb.ToString
                    dsp.Text = "Selected Cells Values."
                    dsp.Show()
                    dsp.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try

            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns 1 if a Ledger row has this name and 0 if not, clearing the address box in the 0
    ''' case. It replaces ds1 as a side effect.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@Lname", lna)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If r = 0 Then
            cAdd.Text = ""
            Return 0
        Else
            Return 1
        End If
    End Function

    Private Sub saveMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles saveMaster.Click
        ' One of cash, cheque or journal must be chosen. Buyer text containing "<" is treated the
        ' same as an empty buyer.
        If rd11.Checked = False And rd22.Checked = False And rd33.Checked = False Then
            MsgBox(" Credit/Cash/Cheque Not Selected.")
            Exit Sub
        ElseIf cBuy.Text = "" Or cBuy.Text.Contains("<") Then
            MsgBox(" Empty Buyer Name.")
            Exit Sub
        End If

        Try
            Dim cha As Integer = LedgerPresent(cBuy.Text)
            If cha = 0 Then
                MsgBox("Buyer is New One. At first Create its Ledger.")
                Exit Sub
            ElseIf cNo.Text.Trim = "" Or cBuy.Text = "" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            ' The voucher row is written first. If it fails, the rethrow skips the master insert
            ' below.
            VoucherSave()
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' OleDb binds "?" markers by position, not by name, so the AddWithValue calls must
            ' follow the table's column order. The last four columns get literal blank and zero
            ' values.
            st = "INSERT INTO PurchaseRiceMasterRetu VALUES(?,?,?,?,?,?,?,?,?,?,?,?,'',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Challan", cNo.Text)
            cmd.Parameters.AddWithValue("@ChallanDate", cdat.Text)
            cmd.Parameters.AddWithValue("@Buyer", cBuy.Text.Trim)
            cmd.Parameters.AddWithValue("@BuyerAddress", cAdd.Text.Trim)
            cmd.Parameters.AddWithValue("@Vehicle", tno.Text.Trim)
            cmd.Parameters.AddWithValue("@Remarks", crem.Text)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.Parameters.AddWithValue("@OtherChargeAmt", OtherAmt1.Text)
            cmd.Parameters.AddWithValue("@NetAmount", net.Text)
            cmd.Parameters.AddWithValue("@OtherCharge", OtherLess1.Text)
            cmd.Parameters.AddWithValue("@Ledger", lna.Text)
            cmd.Parameters.AddWithValue("@InvoiceDetails", invDetail.Text)
            cmd.ExecuteNonQuery()
            ' After a successful insert, the item section is shown and this button is hidden, so
            ' the same master cannot be inserted twice from this screen.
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
            ' Parameters are added in the order of the "?" markers, with the challan last to match
            ' the WHERE clause.
            st = "update PurchaseRiceMasterRetu  set Challan_Date=?,Buyer=?,BuyerAddress=?,Vehicle=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@ChallanDate", cdat.Text)
            cmd.Parameters.AddWithValue("@Buyer", cBuy.Text)
            cmd.Parameters.AddWithValue("@BuyerAddress", cAdd.Text)
            cmd.Parameters.AddWithValue("@Vehicle", tno.Text)
            cmd.Parameters.AddWithValue("@Challan", cNo.Text)
            cmd.ExecuteNonQuery()
            ' The connection is closed early here and again in Finally. Closing an already closed
            ' connection does nothing.
            cn.Close()
            pur_gb1.Visible = True
            MsgBox(" Successfully Commodity Updated.")
        Catch
            MsgBox("Wrond Data Input.")
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the charges and the final amount fAmt onto the master row, then posts one 'Dr' entry
    ''' for fAmt into a ledger table. For cash and cheque that is lna's ledger with the buyer as the
    ''' particular. For journal it is the buyer's ledger with the commodity as the particular.
    ''' </summary>
    Private Sub finalS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles finalS.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "update PurchaseRiceMasterRetu set OtherChargeAmt=?,NetAmount=?,OtherCharge=?,Ledger=?,InvoiceDetails=?,OtherCharge2=?,OtherChargeAmt2=?,OtherCharge3=?,OtherChargeAmt3=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@OtherChargeAmt", OtherAmt1.Text)
            cmd.Parameters.AddWithValue("@NetAmount", fAmt.Text)
            cmd.Parameters.AddWithValue("@OtherCharge", OtherLess1.Text)
            cmd.Parameters.AddWithValue("@Ledger", lna.Text)
            cmd.Parameters.AddWithValue("@InvoiceDetails", invDetail.Text)
            cmd.Parameters.AddWithValue("@OtherCharge2", OtherLess2.Text)
            cmd.Parameters.AddWithValue("@OtherChargeAmt2", OtherAmt2.Text)
            cmd.Parameters.AddWithValue("@OtherCharge3", OtherLess3.Text)
            cmd.Parameters.AddWithValue("@OtherChargeAmt3", OtherAmt3.Text)
            cmd.Parameters.AddWithValue("@Challan", cNo.Text)
            cmd.ExecuteNonQuery()

            Dim cha As Integer = 0
            ' In cash mode lna holds "Cash", set by rd11_Click. In cheque mode it holds whatever
            ' was entered after rd22_Click1 cleared it.
            If rd11.Checked = True Or rd22.Checked = True Then
                cha = LedgerId(lna.Text)
                If cha = 0 Then
                    MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
                    ' Leaving here keeps the master update already made, but no ledger entry is
                    ' posted. Finally still closes the connection.
                    Exit Sub
                Else
                    Try
                        If rd11.Checked = True Then
                            st = "insert into L" & cha & " values(?,?,'Dr',?,'Purchase',0,?,?)"
                        Else
                            st = "insert into L" & cha & " values(?,?,'Dr',?,'Purchase Journal',0,?,?)"
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@vNo", vno.Text)
                        cmd.Parameters.AddWithValue("@EDate", cdat.Text)
                        cmd.Parameters.AddWithValue("@Particular", cBuy.Text)
                        cmd.Parameters.AddWithValue("@Credit", fAmt.Text)
                        cmd.Parameters.AddWithValue("@Remarks", crem.Text)
                        r = cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        st = "Update L" & cha & " set Credit=? where vNo=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@Credit", fAmt.Text)
                        cmd.Parameters.AddWithValue("@vNo", vno.Text)
                        cmd.ExecuteNonQuery()
                    End Try
                End If
            Else
                cha = LedgerId(cBuy.Text)
                If cha = 0 Then
                    MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
                    Exit Sub
                Else
                    Try

                        st = "insert into L" & cha & " values(?,?,'Dr',?,'Purchase Journal',0,?,?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@vNo", vno.Text)
                        cmd.Parameters.AddWithValue("@EDate", cdat.Text)
                        cmd.Parameters.AddWithValue("@Particular", comm.Text)
                        cmd.Parameters.AddWithValue("@Credit", fAmt.Text)
                        cmd.Parameters.AddWithValue("@Remarks", crem.Text)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        st = "Update L" & cha & " set Credit=? where vNo=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@Credit", fAmt.Text)
                        cmd.Parameters.AddWithValue("@vNo", vno.Text)
                        cmd.ExecuteNonQuery()
                    End Try
                End If
            End If

            ' This message is shown after either the insert or the fallback update has run.
            MsgBox(" Successfully Ledger Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub toBan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles toBan.Click

    End Sub

    Private Sub rd22_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles rd22.CheckedChanged

    End Sub

    ''' <summary>
    ''' Cheque mode: clears the ledger name so a bank ledger can be entered. It shows and re-enables
    ''' the bank panel that rd33_Click disables, and sets the buyer to "Direct Purchase".
    ''' </summary>
    Private Sub rd22_Click1(ByVal sender As Object, ByVal e As EventArgs) Handles rd22.Click
        lna.Text = ""
        PanelBnk.Visible = True
        PanelBnk.Enabled = True
        cBuy.Text = "Direct Purchase"
    End Sub
End Class
