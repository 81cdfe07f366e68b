' Runs a GST sales form for atta and related goods. Picking a buyer fills in address, state, code,
' GST number and the current sauda. Leaving the bag count fills in quantity and rate from the pack
' type and that sauda. Each print button empties a shared print table, refills it from the sale
' master and item tables for the dp1 to dp2 range or for one invoice, stamps header text on every
' row, sets Type and stPrint, and then shows a report form. The fields st, adp, ds1, r and cmd are
' reused by every step, so each query overwrites the last, and the connection cn is opened on
' demand and closed again in each button's Finally.
Partial Public Class SaleOthersAttaGSTBoS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up the chosen name in Ledger. With no match it warns, clears the address and stops.
    ''' Otherwise the address comes from column 6 of the first matching row.
    ''' </summary>
    Private Sub bNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNam.SelectedIndexChanged
        Try


            st = "select * from Ledger where Lname=?"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
            ds1 = New DataSet()
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                MsgBox(" Invalid Seller Data.")
                bAdd.Text = ""
                Exit Sub
            End If

            bAdd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            ' State, code and GST number start as on a new form, so none of the previous buyer's stay.
            state.Text = "West Bengal"
            code.Text = "19"
            gstNo.Text = ""
            ' gstNo was emptied just above, so this branch runs on every lookup that passes the
            ' Ledger check. Address, state, code and GST number are then replaced from columns 3
            ' to 6 of the first earlier sale to this buyer, if one exists.
            If bAdd.Text = "" Or gstNo.Text = "" Then
                st = "select * from SaleMasterATTAGSTBoS where Buyer=?"

                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
                ds1 = New DataSet()
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    bAdd.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
                    state.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
                    code.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
                    gstNo.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
                End If
            End If


            ' Finds this buyer's valid saudas whose SaudaDate to ValidityDate window contains the
            ' bill date typed in cdat. Because the rows are ordered by SaudaNo, the lowest
            ' matching number is used.
            st = "select * from SaudaSaleMaster where Buyer=? and Status='Valid' and cdate('" & cdat.Text & "') between cdate(SaudaDate) and cdate(ValidityDate) order by SaudaNo"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
            ds1 = New DataSet()
            r = adp.Fill(ds1, "cha")
            If r > 0 Then
                sNo.Text = ds1.Tables("cha").Rows(0).Item(0).ToString
            Else
                ' With no current sauda, sNo becomes 0, and sBag_Leave then looks up SaudaNo 0 and
                ' finds its rate as 0 unless such a row exists.
                sNo.Text = 0
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub CGSTrat_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.TextChanged

    End Sub

    ''' <summary>
    ''' Builds the GST bill summary for the dp1 to dp2 range, with one print row per invoice.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Type = "BillGst"

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' Copies each master row in the range and appends placeholder item columns aliased
            ' from Note1 and Discount, so the row has the same shape as the item-joined rows that
            ' Button7 and Button1 insert.
            st = "insert into SalePrintATTAGST select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as BagS, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTAGSTBoS where  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' Note1 gets the period text. Note2 gets the LA1 prefix joined in SQL to the invoice
            ' number padded to four digits, so a prefix "X" and invoice 7 give "X0007".
            st = "update SalePrintATTAGST  set Note1='" & dp1.Text & "  To  " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Drops invoices where both CGST and SGST are zero, so this report lists only taxed
            ' bills.
            st = "delete from SalePrintATTAGST where CGSTAmt=0 and SGSTAmt=0"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrintATTAGST order by Invoice"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()

        Catch ex As Exception
            ' Any failure in the delete, insert, update sequence lands here, and the Finally still
            ' closes cn.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same range summary as Button6, but it keeps zero-tax invoices and tags the report as
    ''' BillSumm.
    ''' </summary>
    Private Sub BillSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillSumm.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            st = "insert into SalePrintATTAGST select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bags, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTAGSTBoS where  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            st = "update SalePrintATTAGST  set Note1='" & dp1.Text & "  To  " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            Type = "BillSumm"

            st = "Select * from SalePrintATTAGST order by Invoice"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Opens a new ledger entry form with the buyer's name under Sundry Debtors and its update
    ''' button hidden. Both Button5 and creaSunCr use this handler.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, creaSunCr.Click
        Dim z As New LedgerEntry
        z.rIn.Checked = True
        z.leg.Text = bNam.Text
        z.grp.Text = "Sundry Debtors"
        z.updat.Visible = False
        z.Show()
    End Sub

    ''' <summary>
    ''' Builds the item-level detail report. The inner join on Invoice gives one print row per item
    ''' line, so invoices in the range that have no items do not appear.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The list of item columns must follow the order of the print table's trailing
            ' columns, because the insert has no column list.
            st = "insert into SalePrintATTAGST select mm.*, Commodity, HSN, KgBag, BagS, Qty, Rate, Amount, BatchNo from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            st = "update SalePrintATTAGST  set Note1='" & dp1.Text & " To " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            Type = "BillDet"
            ' No ORDER BY is used here, so the row order is whatever the database returns.
            st = "select * from SalePrintATTAGST"
            stPrint = st
            Dim pp As New RepotPRINT

            pp.Show()

        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the sauda's rate from column 6 of the first SaudaSaleItem row for sNo. The CDbl
    ''' conversion runs before the Try.
    ''' </summary>
    Private Sub sBag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.Leave
        st = "select  * from SaudaSaleItem where SaudaNo=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", CDbl(sNo.Text))
        Dim dsB As New DataSet()
        r = adp.Fill(dsB, "cha")
        Dim brat2, brat5, brat10, brat26, brat50 As Single

        brat2 = 0
        brat5 = 0
        brat10 = 0
        brat26 = 0
        brat50 = 0

        ' All five rate variables take the same column, so every pack type shows one sauda rate,
        ' or 0 when the sauda has no items.
        If r <> 0 Then
            brat2 = CSng(dsB.Tables("cha").Rows(0).Item(6).ToString)
            brat5 = CSng(dsB.Tables("cha").Rows(0).Item(6).ToString)
            brat10 = CSng(dsB.Tables("cha").Rows(0).Item(6).ToString)
            brat26 = CSng(dsB.Tables("cha").Rows(0).Item(6).ToString)
            brat50 = CSng(dsB.Tables("cha").Rows(0).Item(6).ToString)

        End If
        Try
            ' Quantity is the bag count times a factor chosen by pack type. For example, 12 bags
            ' of "ATTA - 10 Kg" gives 120, and "ATTA - 1 Kg" uses 25, so 4 bags gives 100. A type
            ' not listed leaves sqt and srat unchanged.
            If sTy.Text = "ATTA - 1 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 25
                srat.Text = brat2
            ElseIf sTy.Text = "ATTA - 5 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 5 * 5
                srat.Text = brat5
            ElseIf sTy.Text = "ATTA - Jhola Bag 5 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 5 * 10
                srat.Text = brat50
            ElseIf sTy.Text = "ATTA - PP Jhola Bag 5 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 5 * 10
                srat.Text = brat50
            ElseIf sTy.Text = "ATTA - Jhola Pkt 5 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 5
                srat.Text = brat5
            ElseIf sTy.Text = "ATTA - PP Jhola Pkt 5 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 5
                srat.Text = brat5
            ElseIf sTy.Text = "ATTA - 10 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 10
                srat.Text = brat10
            ElseIf sTy.Text = "ATTA - 26 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 26
                srat.Text = brat26
            ElseIf sTy.Text = "ATTA - 50 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 50
                srat.Text = brat50
            ElseIf sTy.Text = "ATTA - 1 Kg Pkt" Then
                sqt.Text = CDbl(sBag.Text) * 1
                srat.Text = brat2
            ElseIf sTy.Text = "ATTA - 25 Kg PP BAG CONTAINEER 1X25" Then
                sqt.Text = CDbl(sBag.Text) * 25
                srat.Text = brat2
            ElseIf sTy.Text = "ATTA - 25 Kg PP BAG CONTAINEER 5X5" Then
                sqt.Text = CDbl(sBag.Text) * 25
                srat.Text = brat2
            ElseIf sTy.Text = "ATTA - 50 Kg Jhola BAG CONTAINEER 5X10" Then
                sqt.Text = CDbl(sBag.Text) * 50
                srat.Text = brat2
            ElseIf sTy.Text = "BHUSHI - 40 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 40
                srat.Text = brat2
            ElseIf sTy.Text = "REJECTION - 30 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 30
                srat.Text = brat2
            ElseIf sTy.Text = "BROKEN_WHEAT - 40 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 40
                srat.Text = brat2
            End If
        Catch ex As Exception
            sqt.Text = ""
            MsgBox("Invalid Bags.")

        End Try
    End Sub

    Private Sub sBag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sBag.TextChanged

    End Sub

    ''' <summary>
    ''' Prints a cash memo for the single invoice in cNo, joining its master row to each of its item
    ''' rows.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTAGST select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where mm.Invoice=? AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()

            w = ""
            ' A zero final amount ends the handler after the insert and before any printing, and
            ' the Finally still closes cn.
            If fAmt.Text = "0" Then Exit Sub
            ' NumberInWords fills the shared w with the amount in words. Int(Val(...)) drops the
            ' fraction, so 1234.75 is spelled as 1234.
            NumberInWords(Int(Val(fAmt.Text)))
            Dim netw As String

            netw = "INR " & w & " Only."
            ' Here the invoice number is padded in VB rather than in SQL, which gives the same
            ' prefix plus four-digit form as the range reports.
            st = "update SalePrintATTAGST  set Note1='" & netw & "',Note2='" & LA1.Text & Format(Val(cNo.Text), "0000") & "'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Type = "salebillBoS"

            st = "select * from SalePrintATTAGST"
            stPrint = st
            ' PrintFlag 3 and Type "salebillBoS" are set before CashMemo_PRINT is shown.
            PrintFlag = 3
            Dim pp As New CashMemo_PRINT

            pp.Show()

        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Only "ATTA - 1 Kg Pkt" carries 2.5% CGST and 2.5% SGST. Every other pack type sets both
    ''' rates to 0.
    ''' </summary>
    Private Sub skgBag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sTy.SelectedIndexChanged

        If sTy.Text = "ATTA - 1 Kg Pkt" Then
            CGSTrat.Text = 2.5
            SGSTrat.Text = 2.5
        Else
            CGSTrat.Text = 0
            SGSTrat.Text = 0
        End If
    End Sub

    Private Sub bNam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNam.TextChanged
        ' "Direct Sale" is not copied, so lna keeps whatever name it held before.
        If bNam.Text <> "Direct Sale" Then
            lna.Text = bNam.Text
        End If
    End Sub

    ''' <summary>
    ''' Builds a dues report: each credit buyer's sales in the range minus the credits posted in
    ''' that buyer's own ledger table.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Type = "BillDue"

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Gives one row per buyer with the total NetAmt of invoices in the range that have at
            ' least one item line. Cash-ledger and Direct Sale invoices are left out.
            st = "insert into SalePrint(Buyer,NetAmt) select Buyer,sum(NetAmt) from SaleMasterATTAGSTBoS mm where cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.Invoice in (select Invoice from SaleItemATTAGSTBoS) and Ledger<>'Cash' AND Buyer<>'Direct Sale'  group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet()
            Dim nr As Integer
            nr = adp.Fill(ds, "cha")
            Dim Tamt, Amt As Double
            Dim lid, i, j As Integer
            Dim lname As String
            For i = 0 To nr - 1
                lname = ds.Tables("cha").Rows(i).Item(0).ToString
                ' The string is converted to Double implicitly, so a null total becomes an empty
                ' string and throws, ending the whole report.
                Tamt = ds.Tables("cha").Rows(i).Item(1).ToString
                ' A LedgerId of 0 means the buyer has no ledger. That buyer is skipped, and its
                ' SalePrint row keeps NetAmt with LessAmt and Amount unset.
                lid = LedgerId(lname)
                If lid = 0 Then
                    MsgBox(lname & " invalid Ledger.")
                    GoTo labelnext
                End If
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' LedgerPrint is emptied and refilled for each buyer, so after the loop it holds
                ' only the last processed buyer's entries.
                st = "delete from LedgerPrint"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "insert into LedgerPrint SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDb.OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
                If r = 0 Then
                    ' When the buyer has no entries in the range, a single zero row dated dp2 is
                    ' written so LedgerPrint is not empty.
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim ds4 As New DataSet
                Dim dra, dra2 As Double
                dra = 0
                dra2 = 0
                Dim dsL As New DataSet

                Dim dsR As New DataSet
                st = "SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"

                adp = New OleDb.OleDbDataAdapter(st, cn)
                r = adp.Fill(dsR, "INV")

                Dim ddr, dcr As Double
                ddr = 0
                dcr = 0


                ' Sums debit (column 5) and credit (column 6) of the ledger table L<id> over the
                ' range. Val turns blanks into 0, and dra and dra2 stay 0, so the totals are the
                ' plain sums.
                For j = 0 To r - 1
                    ddr = ddr + (Val(dsR.Tables("INV").Rows(j).Item(5).ToString))
                    dcr = dcr + (Val(dsR.Tables("INV").Rows(j).Item(6).ToString))
                Next j
                ddr = ddr + dra
                dcr = dcr + dra2
                ' The amount due is total sales minus credits. For example, NetAmt 50000 and
                ' credits 32000 give an Amount of 18000.
                Amt = Tamt - dcr
                st = "Update SalePrint set NetAmt=" & Tamt & ",LessAmt=" & dcr & ",Amount=" & Amt & " where Buyer=?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", lname)
                cmd.ExecuteNonQuery()
labelnext:
            Next

            ' Writes the same remark and period text into every SalePrint row for the report
            ' header.
            st = "update SalePrint set Remark='Dues from Rice-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Type = "BillDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
