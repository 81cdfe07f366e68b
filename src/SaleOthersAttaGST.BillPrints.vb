' Handles events on a GST sales entry form and builds its printouts. Picking a buyer fills the
' address, state, code and GST number, and the sauda number that the bag-count handler then uses
' to look up a rate. The bag count and pack type give the quantity and rate, and the pack type
' also sets the CGST and SGST rates. Each print button clears a print table, refills it from
' SaleMasterATTAGST (joined with SaleItemATTAGST for item detail), updates its note fields, and
' then sets Type and stPrint before showing a report form. All handlers share the class-level
' connection cn and the scratch fields st, adp, cmd and r, so each one reassigns them before use.
Imports System.Data.OleDb
Partial Public Class SaleOthersAttaGST
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' If no Ledger row matches, the address is cleared and the handler returns before the later
    ''' lookups, so state, code, GST number and sNo keep whatever they held before.
    ''' </summary>
    Private Sub bNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNam.SelectedIndexChanged
        Try

            st = "select * from Ledger where Lname=?"
            ' The data adapter opens a closed connection for Fill and closes it again, so this
            ' handler never opens cn itself.
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
            ds1 = New DataSet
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

            ' The GST number is now blank, so all four fields are filled from the first earlier sale
            ' to this buyer. With no earlier sale, they keep the values just set.
            If bAdd.Text = "" Or gstNo.Text = "" Then
                st = "select * from SaleMasterATTAGST where Buyer=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If Not r = 0 Then
                    bAdd.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
                    state.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
                    code.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
                    gstNo.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
                End If
            End If
            ' Only a sauda with Status 'Valid' whose SaudaDate to ValidityDate range contains the
            ' bill date qualifies. When several do, ordering by SaudaNo makes the lowest number
            ' win: saudas 12 and 15 both covering the date give 12.
            st = "select * from SaudaSaleMaster where Buyer=? and Status='Valid' and cdate('" & cdat.Text & "') between cdate(SaudaDate) and cdate(ValidityDate) order by SaudaNo"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r > 0 Then
                sNo.Text = ds1.Tables("cha").Rows(0).Item(0).ToString
            Else
                ' Zero marks that no sauda was found, and sBag_Leave then queries SaudaNo 0
                ' through Val(sNo.Text).
                sNo.Text = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub CGSTrat_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CGSTrat.TextChanged

    End Sub

    ''' <summary>
    ''' Builds the GST bill register for dp1 to dp2, with one print row per invoice, and keeps only
    ''' invoices that carry some CGST or SGST.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Type = "BillGst"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' No item table is joined, so the item columns are copied from Note1 and Discount.
            ' This happens before Note1 is overwritten below, so those columns hold the invoice's
            ' own Note1 value.
            st = "insert into SalePrintATTAGST select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as BagS, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTAGST where  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Access builds Note2 per row: for invoice 37 it is the LA1 text followed by "0037".
            ' Note1 becomes the same period text on every row.
            st = "update SalePrintATTAGST  set Note1='" & dp1.Text & "  To  " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' A row goes only when both taxes are zero, so an invoice with CGST but no SGST is
            ' kept.
            st = "delete from SalePrintATTAGST where CGSTAmt=0 and SGSTAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrintATTAGST order by Invoice"
            ' stPrint holds the query text and is set just before the report form is created.
            ' Finally closes cn even when a step fails.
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
    ''' Same rebuild as the GST register, but zero-tax invoices stay in the summary.
    ''' </summary>
    Private Sub BillSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillSumm.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrintATTAGST select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bags, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTAGST where  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrintATTAGST  set Note1='" & dp1.Text & "  To  " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Type is set only after the insert and update succeed, so a failure in them leaves
            ' Type at its earlier value.
            Type = "BillSumm"
            st = "Select * from SalePrintATTAGST order by Invoice"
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
    ''' Serves two buttons. It opens a new ledger entry form prefilled with the typed buyer name
    ''' under Sundry Debtors, with the update button hidden.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, creaSunCr.Click
        Dim obj As New LedgerEntry
        obj.rIn.Checked = True
        obj.leg.Text = bNam.Text
        obj.grp.Text = "Sundry Debtors"
        obj.updat.Visible = False
        obj.Show()

    End Sub

    ''' <summary>
    ''' Detailed bill listing: the inner join gives one row per item line, so an invoice with three
    ''' items gives three rows that repeat its master columns, and an invoice with no items gives
    ''' none.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrintATTAGST select mm.*, Commodity, HSN, KgBag, BagS, Qty, Rate, Amount, BatchNo from SaleItemATTAGST ii,SaleMasterATTAGST mm where  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.Invoice=ii.Invoice"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Here the period text uses single spaces around "To", unlike the two register
            ' buttons.
            st = "update SalePrintATTAGST  set Note1='" & dp1.Text & " To " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "BillDet"
            st = "select * from SalePrintATTAGST"
            stPrint = st
            Dim obj As New RepotPRINT
            obj.Show()
        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally

            cn.Close()

        End Try
    End Sub

    ''' <summary>
    ''' The rates come from the first item row of the sauda in sNo. With no rows, all five stay 0,
    ''' so srat becomes 0.
    ''' </summary>
    Private Sub sBag_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sBag.Leave
        Dim ds1 As DataSet

        Dim a As Single
        Dim b As Single
        Dim c As Single
        Dim d As Single
        Dim e1 As Single

        st = "select  * from SaudaSaleItem where SaudaNo=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(sNo.Text))
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        a = 0
        b = 0
        c = 0
        d = 0
        e1 = 0

        If Not r = 0 Then
            ' All five rate variables take the seventh column of the same row, converted from text
            ' to Single.
            a = ds1.Tables("cha").Rows(0).Item(6).ToString
            b = ds1.Tables("cha").Rows(0).Item(6).ToString
            c = ds1.Tables("cha").Rows(0).Item(6).ToString
            d = ds1.Tables("cha").Rows(0).Item(6).ToString
            e1 = ds1.Tables("cha").Rows(0).Item(6).ToString
        End If
        Try
            If sTy.Text = "ATTA - 1 Kg" Then
                ' Quantity is bags times units per bag. For example, 4 bags of "ATTA - 5 Kg" gives
                ' 4 * 5 * 5 = 100. A non-numeric bag count empties the quantity; a pack type not
                ' listed leaves quantity and rate unchanged.
                sqt.Text = sBag.Text * 25
                srat.Text = a
            ElseIf sTy.Text = "ATTA - 5 Kg" Then
                sqt.Text = sBag.Text * 5 * 5
                srat.Text = b
            ElseIf sTy.Text = "ATTA - Jhola Bag 5 Kg" Then
                sqt.Text = sBag.Text * 5 * 10
                srat.Text = e1
            ElseIf sTy.Text = "ATTA - PP Jhola Bag 5 Kg" Then
                sqt.Text = sBag.Text * 5 * 10
                srat.Text = e1
            ElseIf sTy.Text = "ATTA - Jhola Pkt 5 Kg" Then
                sqt.Text = sBag.Text * 5
                srat.Text = b
            ElseIf sTy.Text = "ATTA - PP Jhola Pkt 5 Kg" Then
                sqt.Text = sBag.Text * 5
                srat.Text = b
            ElseIf sTy.Text = "ATTA - 10 Kg" Then
                sqt.Text = sBag.Text * 10
                srat.Text = c
            ElseIf sTy.Text = "ATTA - 26 Kg" Then
                sqt.Text = sBag.Text * 26
                srat.Text = d
            ElseIf sTy.Text = "ATTA - 50 Kg" Then
                sqt.Text = sBag.Text * 50
                srat.Text = e1
            ElseIf sTy.Text = "ATTA - 1 Kg Pkt" Then
                sqt.Text = sBag.Text * 1
                srat.Text = a
            ElseIf sTy.Text = "ATTA - 25 Kg PP BAG CONTAINEER 1X25" Then
                sqt.Text = sBag.Text * 25
                srat.Text = a
            ElseIf sTy.Text = "ATTA - 25 Kg PP BAG CONTAINEER 5X5" Then
                sqt.Text = sBag.Text * 25
                srat.Text = a
            ElseIf sTy.Text = "ATTA - 50 Kg Jhola BAG CONTAINEER 5X10" Then
                sqt.Text = sBag.Text * 50
                srat.Text = a
            ElseIf sTy.Text = "BHUSHI - 40 Kg" Then
                sqt.Text = sBag.Text * 40
                srat.Text = a
            ElseIf sTy.Text = "REJECTION - 30 Kg" Then
                sqt.Text = sBag.Text * 30
                srat.Text = a
            ElseIf sTy.Text = "BROKEN_WHEAT - 40 Kg" Then
                sqt.Text = sBag.Text * 40
                srat.Text = a

            End If

        Catch ex As Exception
            ' Bad bag text fails at the quantity step, before srat is set, so the rate box keeps
            ' its earlier value.
            sqt.Text = ""
            MsgBox("Invalid Bags.")

        End Try

    End Sub

    Private Sub sBag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sBag.TextChanged

    End Sub

    ''' <summary>
    ''' Prints the cash memo for invoice cNo. Val turns non-numeric text into 0, which selects
    ''' invoice 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTAGST"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrintATTAGST select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTAGST ii,SaleMasterATTAGST mm where mm.Invoice=? AND mm.Invoice=ii.Invoice"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(cNo.Text))
            cmd.ExecuteNonQuery()
            w = ""
            ' This is an exact text match, so "0.00" still goes on to print. On "0" the inserted
            ' rows remain unprinted, but Finally still closes cn.
            If fAmt.Text = "0" Then

                Exit Sub
            Else
                ' w is reset above and read back after NumberInWords, which works on the whole-rupee part
                ' only. For example, 1234.75 is passed as 1234.
                NumberInWords(Int(Val(fAmt.Text)))
                Dim nn As String
                nn = "INR " & w & " Only."

                ' nn is the amount in words, identical on every item row. Here VB formats Note2,
                ' so cNo "42" gives the LA1 text followed by "0042".
                st = "update SalePrintATTAGST  set Note1='" & nn & "',Note2='" & LA1.Text & Format(Val(cNo.Text), "0000") & "'"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                Type = "salebill"

                st = "select * from SalePrintATTAGST"
                stPrint = st
                ' PrintFlag and Type are set before the cash memo form is created.
                PrintFlag = 1
                Dim obj As New CashMemo_PRINT
                obj.Show()

            End If


        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Only "ATTA - 1 Kg Pkt" gets 2.5% CGST plus 2.5% SGST, 5% in all. Every other choice resets
    ''' both rates to 0.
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

    ''' <summary>
    ''' lna mirrors the buyer name as typed, except that "Direct Sale" leaves lna at its last value.
    ''' </summary>
    Private Sub bNam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNam.TextChanged
        If Not bNam.Text = "Direct Sale" Then
            lna.Text = bNam.Text
        End If
    End Sub

    ''' <summary>
    ''' Builds a dues report for dp1 to dp2: each credit buyer's billed total less the credits in
    ''' that buyer's own ledger table.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try

            Type = "BillDue"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Only invoices that have item rows count. Cash-ledger sales and "Direct Sale" are
            ' excluded, and amounts are summed per buyer.
            st = "insert into SalePrint(Buyer,NetAmt) select Buyer,sum(NetAmt) from SaleMasterATTAGST mm where cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.Invoice in (select Invoice from SaleItemATTAGST) and Ledger<>'Cash' AND Buyer<>'Direct Sale'  group by Buyer"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim ds As DataSet
            Dim r1 As Integer
            Dim nm As String
            Dim pty As Integer
            Dim tagA, TagL, TagC As Double
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r1 = adp.Fill(ds, "cha")
            For i As Integer = 0 To r1 - 1
                nm = ds.Tables("cha").Rows(i).Item(0).ToString
                tagA = ds.Tables("cha").Rows(i).Item(1).ToString
                ' If LedgerId gives 0, a message is shown and the buyer's row keeps only the
                ' summed NetAmt, without LessAmt or Amount.
                pty = LedgerId(nm)
                If pty = 0 Then
                    MsgBox(nm & " invalid Ledger.")
                Else
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    ' The table name comes from the ledger id: id 17 reads L17. LedgerPrint is
                    ' cleared per buyer, so after the loop it holds only the last valid buyer's
                    ' entries.
                    st = "insert into LedgerPrint SELECT * from L" & pty & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery()
                    If r = 0 Then
                        ' A zero entry dated dp2 keeps LedgerPrint from being empty for a buyer
                        ' with no entries in the period.
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If

                    Dim ds1 As New DataSet
                    Dim Opbal As Double
                    Opbal = 0
                    Dim opbCre As Double
                    opbCre = 0

                    Dim dtab1 As New DataSet
                    Dim ds2 As New DataSet
                    st = "SELECT * from L" & pty & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds2, "INV")
                    TagL = 0
                    TagC = 0
                    ' Sums the sixth and seventh columns of each entry in the period. Val makes a
                    ' blank value count as 0.
                    For j As Integer = 0 To r - 1
                        TagL = TagL + Val(ds2.Tables("INV").Rows(j).Item(5).ToString)
                        TagC = TagC + Val(ds2.Tables("INV").Rows(j).Item(6).ToString)
                    Next
                    TagL = TagL + Opbal
                    TagC = TagC + opbCre
                    Dim DD As Double
                    ' Due equals billed minus credited: NetAmt 10000 with 4000 of credits stores
                    ' Amount 6000.
                    DD = tagA - TagC

                    st = "Update SalePrint set NetAmt=" & tagA & ",LessAmt=" & TagC & ",Amount=" & DD & " where Buyer=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", nm)
                    cmd.ExecuteNonQuery()
                End If

            Next
            ' Remark and the period text go onto every SalePrint row after the loop, including
            ' rows skipped for an invalid ledger.
            st = "update SalePrint set Remark='Dues from Rice-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "BillDue"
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
End Class
