' Builds a summary of sale contracts in the SaudaSaleTemp table. The table is emptied, then
' refilled from SaudaSaleMaster and SaudaSaleItem, and each contract and commodity is matched
' against invoiced quantities in SaleMasterATTA and SaleItemATTA. Dispatches spread into numbered
' DispatchDateN/QtyN columns, which are added to the temp table as they are needed, so the table
' widens to the largest number of invoice dates seen. Two click handlers rebuild it: one covers
' valid contracts only, and the other covers all contracts and adds cash-discount and receipt
' figures read from the buyer's ledger table. Both finish through showItemSouda, which binds the
' result to the grid.
Imports System.Data.OleDb
Partial Public Class SaudaSale
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles both Button2 and Button3. Only contracts with Status 'Valid' are included, one temp
    ''' row per contract and commodity, and the discount and receipt columns are left unset.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button2.Click

        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Deleting rows does not drop DispatchDateN/QtyN columns added by earlier runs, so
            ' those columns stay and are null in the new rows until updated.
            st = "delete from SaudaSaleTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim dsMaster As DataSet
            Dim mr As Integer
            Dim STBuyer, STParty As String
            Dim STItemName, DatBoo As String
            Dim STQty1 As Single
            Dim STPA As Double
            Dim sno, nr As Integer
            Dim sd, vd As String
            Dim rr As Single
            Dim Invno As String
            Dim DispQty, gpSum As Double

            ' Only SaudaNo (item 0) and Buyer (item 4) are read from these rows; the dates are
            ' taken again from the grouped query inside the loop.
            st = "select SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, CDRate  from SaudaSaleMaster mm where Status='Valid'"
            adp = New OleDbDataAdapter(st, cn)
            dsMaster = New DataSet
            mr = adp.Fill(dsMaster, "cha")
            For p = 0 To mr - 1
                STBuyer = dsMaster.Tables("cha").Rows(p).Item(4).ToString
                ' Narrows to one contract by its number and buyer and groups by commodity, so each
                ' commodity of the contract yields one row with summed Qty and Amount. SaudaNo is
                ' spliced in unquoted and is compared as a number.
                st = "select ii.SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, CDRate, Commodity, sum(Qty), sum(Amount)  from SaudaSaleItem ii,SaudaSaleMaster mm where mm.SaudaNo=ii.SaudaNo and Buyer='" & Replace(STBuyer, "'", "''") & "' and ii.SaudaNo=" & dsMaster.Tables("cha").Rows(p).Item(0).ToString & " and  Status='Valid' group by ii.SaudaNo,Commodity,SaudaDate,DespatchDate,ValidityDate,Buyer,CDRate order by cdate(DespatchDate),ii.SaudaNo"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                For c As Integer = 0 To r - 1
                    ' Values arrive as strings and are converted implicitly; a non-numeric value
                    ' throws, and the outer Catch then shows the message and abandons the rest of
                    ' the rebuild.
                    sno = ds1.Tables("cha").Rows(c).Item(0).ToString
                    sd = ds1.Tables("cha").Rows(c).Item(1).ToString
                    datBoo = ds1.Tables("cha").Rows(c).Item(2).ToString
                    vd = ds1.Tables("cha").Rows(c).Item(3).ToString
                    STParty = STBuyer
                    rr = ds1.Tables("cha").Rows(c).Item(5).ToString
                    STItemName = ds1.Tables("cha").Rows(c).Item(6).ToString
                    STQty1 = ds1.Tables("cha").Rows(c).Item(7).ToString
                    STPA = ds1.Tables("cha").Rows(c).Item(8).ToString
                    ' Numbers go in as their string form; text has single quotes doubled so it
                    ' stays inside the SQL literals.
                    st = "INSERT INTO SaudaSaleTemp(SaudaNo,SaudaDate,DespatchDate,ValidityDate,Buyer,Commodity,SaudaQty,SaudaAmount) VALUES(" & sno & ",'" & Replace(sd, "'", "''") & "','" & Replace(datBoo, "'", "''") & "','" & Replace(vd, "'", "''") & "','" & Replace(STParty, "'", "''") & "','" & Replace(STItemName, "'", "''") & "'," & STQty1 & "," & STPA & ")"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()


                    ' Invoiced quantity for this buyer, contract and commodity, grouped by
                    ' Invoice_Date, so each invoice date gives one dispatch entry.
                    st = "select Invoice_Date, sum(Qty) from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and Buyer='" & Replace(STParty, "'", "''") & "' and SaudaNo=" & sno & " and Commodity='" & Replace(STItemName, "'", "''") & "'  group by Invoice_Date"
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    nr = adp.Fill(dsDepo, "cha")
                    ' Reset for each commodity, so dispatch totals never carry over between temp
                    ' rows.
                    gpSum = 0

                    For nc As Integer = 0 To nr - 1
                        Invno = dsDepo.Tables("cha").Rows(nc).Item(0).ToString
                        DispQty = dsDepo.Tables("cha").Rows(nc).Item(1).ToString
                        gpSum = gpSum + DispQty
                        ' Each invoice date fills its own numbered pair of columns, counted from 1
                        ' (DispatchDate1/Qty1, then DispatchDate2/Qty2 and so on). A missing pair is
                        ' added to SaudaSaleTemp first.
                        Try
                            ' Once the column exists the ALTER throws and the empty Catch swallows
                            ' it, which is the usual path on every run after the first.
                            st = "Alter table SaudaSaleTemp ADD COLUMN DispatchDate" & nc + 1 & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Try
                            st = "Alter table SaudaSaleTemp ADD COLUMN Qty" & nc + 1 & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' Invno holds the invoice date here and is stored as text. For the second
                        ' date nc is 1, so DispatchDate2 and Qty2 are set.
                        st = "update SaudaSaleTemp set DispatchDate" & nc + 1 & "='" & Invno & "', Qty" & nc + 1 & "=" & DispQty & "  where  SaudaNo=" & sno & " and Commodity='" & Replace(STItemName, "'", "''") & "'"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    Next
                    ' Example: SaudaQty 100 with dispatches of 30 and 45 gives DespatchQty 75 and
                    ' DueQuantity 25.00; with no invoices gpSum stays 0 and the full quantity is
                    ' due.
                    st = "update SaudaSaleTemp set DespatchQty=" & gpSum & ", DueQuantity=" & Format((STQty1 - gpSum), "0.00") & "  where  SaudaNo=" & sno & " and Commodity='" & Replace(STItemName, "'", "''") & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Next
            Next

            st = "select * from SaudaSaleTemp order by Buyer,SaudaNo"

            showItemSouda(st)

        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        Finally
            ' Runs after success or failure, including after showItemSouda, because that call sits
            ' inside the Try.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills a new DataSet from the given query, writes the fill count to co.Text and binds dg1 to
    ''' table "cha". Columns 6 and 8 are coloured by position, so a change in the query's column
    ''' order changes which columns are highlighted. A grid with fewer than nine columns throws
    ''' here, and the Catch shows the error.
    ''' </summary>
    Public Sub showItemSouda(ByVal ddd As String)
        Try

            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            dg1.Columns(6).DefaultCellStyle.BackColor = System.Drawing.Color.Aqua
            dg1.Columns(8).DefaultCellStyle.BackColor = System.Drawing.Color.Aquamarine
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Handles Button4 and cdisp. Takes every contract whatever its Status, copies the status
    ''' across, and adds the discount, received and due amounts.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click, cdisp.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SaudaSaleTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim dsMaster As DataSet
            Dim mr As Integer
            Dim STBuyer As String
            Dim STItemName, DatBoo As String
            Dim sno As String
            Dim nr As Integer
            Dim sd, vd As String
            Dim rr As Single
            Dim ledgId As Integer
            Dim pa As Double
            Dim DispQty, gpSum As Double
            Dim elnn, Invno As String
            Dim ck As Integer
            Dim bb1, rd, ta As Double

            st = "select SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, CDRate, Status  from SaudaSaleMaster mm"
            adp = New OleDbDataAdapter(st, cn)
            dsMaster = New DataSet
            mr = adp.Fill(dsMaster, "cha")
            For p = 0 To mr - 1
                sno = dsMaster.Tables("cha").Rows(p).Item(0).ToString
                sd = dsMaster.Tables("cha").Rows(p).Item(1).ToString
                datBoo = dsMaster.Tables("cha").Rows(p).Item(2).ToString
                vd = dsMaster.Tables("cha").Rows(p).Item(3).ToString
                STBuyer = dsMaster.Tables("cha").Rows(p).Item(4).ToString
                rr = dsMaster.Tables("cha").Rows(p).Item(5).ToString
                elnn = dsMaster.Tables("cha").Rows(p).Item(6).ToString
                pa = 0.0
                ta = 0.0
                ' Grouped by commodity, but only Rows(0) is read below, so each contract gets at
                ' most one temp row from this method.
                st = "select Commodity, sum(Qty), sum(Amount)  from SaudaSaleItem where SaudaNo=" & sno & " group by Commodity"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                nr = adp.Fill(ds1, "cha")
                ' A contract with no items gets no insert; the ledger update below still runs, and
                ' its WHERE then matches no temp row.
                If nr > 0 Then
                    STItemName = ds1.Tables("cha").Rows(0).Item(0).ToString
                    rd = ds1.Tables("cha").Rows(0).Item(1).ToString
                    pa = ds1.Tables("cha").Rows(0).Item(2).ToString
                    ' Amount after cash discount. Example: pa 10000 and CDRate 2 give 10000 − 200
                    ' = 9800.00. AmtReceive and AmtDue go in as 0 and are overwritten below.
                    ta = Format((pa - (pa * rr / 100)), "0.00")
                    st = "INSERT INTO SaudaSaleTemp(SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, Commodity, SaudaQty, SaudaAmount, Status, CDRate, AmtAfterCD, AmtReceive, AmtDue) VALUES(" & sno & ",'" & Replace(sd, "'", "''") & "','" & Replace(datBoo, "'", "''") & "','" & Replace(vd, "'", "''") & "','" & Replace(STBuyer, "'", "''") & "','" & Replace(STItemName, "'", "''") & "'," & rd & "," & pa & ",'" & Replace(elnn, "'", "''") & "'," & rr & "," & ta & "," & 0 & "," & 0 & ")"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    st = "select Invoice_Date, sum(Qty) from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and Buyer='" & Replace(STBuyer, "'", "''") & "' and SaudaNo=" & sno & " and Commodity='" & Replace(STItemName, "'", "''") & "'  group by Invoice_Date"
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    nr = adp.Fill(dsDepo, "cha")
                    gpSum = 0

                    For nc As Integer = 0 To nr - 1
                        Invno = dsDepo.Tables("cha").Rows(nc).Item(0).ToString
                        DispQty = dsDepo.Tables("cha").Rows(nc).Item(1).ToString
                        gpSum = gpSum + DispQty
                        Try
                            st = "Alter table SaudaSaleTemp ADD COLUMN DispatchDate" & nc + 1 & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Try
                            st = "Alter table SaudaSaleTemp ADD COLUMN Qty" & nc + 1 & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        st = "update SaudaSaleTemp set DispatchDate" & nc + 1 & "='" & Invno & "', Qty" & nc + 1 & "=" & DispQty & "  where  SaudaNo=" & sno & " and Commodity='" & Replace(STItemName, "'", "''") & "'"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    Next
                    st = "update SaudaSaleTemp set DespatchQty=" & gpSum & ", DueQuantity=" & Format((rd - gpSum), "0.00") & "  where  SaudaNo=" & sno & " and Commodity='" & Replace(STItemName, "'", "''") & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If

                ' LedgerId returns 0 when the buyer has no Ledger row or the lookup fails, and the
                ' query then names table L0.
                ledgId = LedgerId(STBuyer)
                Dim dsLedg As New DataSet
                ' Each ledger's entries are kept in their own table, named L followed by the
                ' ledger id. Only the receipt vouchers booked against this contract's invoices
                ' (SaleMasterATTARece by VNo) are read.
                st = "SELECT * from L" & ledgId & " where vNo in (select VNo from SaleMasterATTARece where Invoice in (select Invoice from SaleMasterATTA where SaudaNo=?))"
                adp = New OleDbDataAdapter(st, cn)
                ' OleDb binds '?' placeholders by position, so this single value fills the one
                ' placeholder whatever its name.
                adp.SelectCommand.Parameters.AddWithValue("@SaudaNo", sno)
                ck = adp.Fill(dsLedg, "INV")

                Dim SaleValue As Double

                Dim drs As Double = 0
                For j As Integer = 0 To ck - 1
                    ' Column 6 of the ledger rows is summed as the received amount; Val turns
                    ' blank or non-numeric text into 0, so such rows add nothing.
                    drs = drs + Val(dsLedg.Tables("INV").Rows(j).Item(6).ToString)
                Next
                bb1 = drs
                ' Example: ta 9800 with receipts of 3000 and 2500 gives AmtReceive 5500 and AmtDue
                ' 4300. A contract without items keeps ta at 0, so AmtDue is the negative of its
                ' receipts.
                SaleValue = ta - bb1
                ' This is keyed on SaudaNo only, so it sets every temp row of the contract.
                st = "update SaudaSaleTemp set AmtReceive=" & bb1 & ", AmtDue=" & SaleValue & "  where  SaudaNo=" & sno
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            Next
            st = "select * from SaudaSaleTemp order by Buyer,SaudaNo"

            showItemSouda(st)

        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, or 0 when none
    ''' matches. On an exception it shows a message and returns the Integer default of 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname='" & Replace(ln, "'", "''") & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            Dim nr As Integer = adp.Fill(ds1, "cha")
            If nr <> 0 Then
                LedgerId = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Opens a LedgerEntry form set to the rLi option, prefilled with the name chosen in bro and
    ''' the group Sundry Debtors, with its updat and remov controls hidden.
    ''' </summary>
    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim obj As New LedgerEntry
        obj.rLi.Checked = True
        obj.leg.Text = bro.Text
        obj.grp.Text = "Sundry Debtors"
        obj.updat.Visible = False
        obj.remov.Visible = False
        obj.Show()
    End Sub

    ''' <summary>
    ''' Reloads the list on every click from Ledger rows in group 'Sundry Debtors', sorted by Lname.
    ''' Earlier items are cleared first so names are not listed twice.
    ''' </summary>
    Private Sub bro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bro.Click
        st = "select Lname from Ledger where gname='Sundry Debtors'  order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        bro.Items.Clear()
        For b As Integer = 0 To r - 1
            bro.Items.Add(ds1.Tables("cha").Rows(b).Item(0).ToString)
        Next
    End Sub

    Private Sub bro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bro.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Needs a party in rBuy. The date pickers' text is converted with cdate inside the query, and
    ''' BETWEEN makes both end dates inclusive.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If rBuy.Text = "" Then
            MsgBox("Party not Selected.")
        Else
            pur_gb1.Visible = False
            ' Rows come from every contract status, ordered by despatch date and then contract
            ' number.
            st = "select ii.*,SaudaDate,Broker,BroPerQtl,Buyer,CDRate,DespatchDate,ValidityDate,Status  from SaudaSaleItem ii,SaudaSaleMaster mm where mm.SaudaNo=ii.SaudaNo and Buyer='" & Replace(rBuy.Text, "'", "''") & "' and  cdate(DespatchDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(DespatchDate),ii.SaudaNo"
            showItem(st)
        End If

    End Sub

End Class
