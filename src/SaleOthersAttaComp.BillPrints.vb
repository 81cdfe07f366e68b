' Builds print data for sale bills and reports from SaleMasterATTAComp and SaleItemATTAComp, and
' fills in bag quantities while a sale is entered. Each report handler takes the same path: it
' opens the shared connection cn if it is closed, empties a scratch print table, and refills it
' with SQL over the dp1 to dp2 date range or the cNo invoice. It then writes header text into
' Note1 and Note2, stores the report query in stPrint and a layout name in Type, and shows a
' RepotPRINT form. The fields st, cmd, adp and cn are shared by every handler, and each Finally
' block closes cn. The dues report also reads per-buyer ledger tables named L followed by the
' number LedgerId returns.
Partial Public Class SaleOthersAttaComp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists invoices in the date range that carry CGST or SGST.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Type = "BillGst"
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Emptying the scratch table first keeps rows from an earlier report out of this one.
            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The insert has no column list, so it relies on SalePrintATTA's column order: the
            ' master columns, then eight item columns. Master rows have no item data, so Note1 and
            ' Discount are copied into those slots to make the column count match.
            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as BagS, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTAComp where " & _
              " cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' OleDb binds "?" markers by position, so dp1 must be added before dp2. The dates are
            ' passed as text and converted by cdate inside the query.
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Note1 becomes the period text. Note2 joins LA1's text to the invoice padded to four
            ' digits, so a prefix P and invoice 37 give P0037.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("?", LA1.Text)
            cmd.ExecuteNonQuery()

            ' Drops invoices whose CGST and SGST are both zero, so only taxed bills stay in the
            ' list.
            st = "delete from SalePrintATTA where CGSTAmt=0 and SGSTAmt=0"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrintATTA order by Invoice"
            ' stPrint and Type must both be set before the report form is shown.
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()

        Catch ex As Exception
            ' Any failure ends up here with the full exception text, and Finally still closes cn.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Same steps as the GST list, but zero-tax invoices are kept and the layout is BillSumm.
    ''' </summary>
    Private Sub BillSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillSumm.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bags, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTAComp where " & _
              " cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("?", LA1.Text)
            cmd.ExecuteNonQuery()

            Type = "BillSumm"
            st = "Select * from SalePrintATTA order by Invoice"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens a ledger entry form prefilled with the buyer name under Sundry Debtors, with its
    ''' update button hidden. Two buttons share this handler.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, creaSunCr.Click
        Dim f As New LedgerEntry
        f.rIn.Checked = True
        f.leg.Text = bNam.Text
        f.grp.Text = "Sundry Debtors"
        f.updat.Visible = False
        f.Show()
    End Sub

    ''' <summary>
    ''' Detailed bill list with one row per item line. The join on Invoice repeats the master
    ''' columns on each item row.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, BagS, Qty, Rate, Amount, BatchNo from SaleItemATTAComp ii,SaleMasterATTAComp mm where " & _
              " cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.Parameters.AddWithValue("?", LA1.Text)
            cmd.ExecuteNonQuery()

            Type = "BillDet"
            ' There is no ORDER BY, so the row order is left to the database.
            st = "select * from SalePrintATTA"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()

        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)

        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Quantity is the bag count times a multiplier for each product type. For example, 4 bags of
    ''' "ATTA - Jhola Bag 5 Kg" give 4*5*10 = 200. Matching is on the exact text, and a type not
    ''' listed leaves sqt and srat unchanged.
    ''' </summary>
    Private Sub sBag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.Leave
        Dim rT1, kPack50 As Single
        Dim rPack1 As Single = 0
        Dim rPack5 As Single = 0
        Dim rPack26 As Single = 0
        kPack50 = 0
        Try
            If sTy.Text = "ATTA - 1 Kg" Then
                ' Multiplying the text by a number converts it to a number. Empty or non-numeric
                ' bag text throws here and goes to the Catch.
                sqt.Text = sBag.Text * 25
                srat.Text = rT1
            ElseIf sTy.Text = "ATTA - 5 Kg" Then
                sqt.Text = sBag.Text * 5 * 5
                srat.Text = rPack1
            ElseIf sTy.Text = "ATTA - Jhola Bag 5 Kg" Then
                sqt.Text = sBag.Text * 5 * 10
                srat.Text = kPack50
            ElseIf sTy.Text = "ATTA - PP Jhola Bag 5 Kg" Then
                sqt.Text = sBag.Text * 5 * 10
                srat.Text = kPack50
            ElseIf sTy.Text = "ATTA - Jhola Pkt 5 Kg" Then
                sqt.Text = sBag.Text * 5
                srat.Text = rPack1
            ElseIf sTy.Text = "ATTA - PP Jhola Pkt 5 Kg" Then
                sqt.Text = sBag.Text * 5
                srat.Text = rPack1
            ElseIf sTy.Text = "ATTA - 10 Kg" Then
                sqt.Text = sBag.Text * 10
                srat.Text = rPack5
            ElseIf sTy.Text = "ATTA - 26 Kg" Then
                sqt.Text = sBag.Text * 26
                srat.Text = rPack26
            ElseIf sTy.Text = "ATTA - 50 Kg" Then
                sqt.Text = sBag.Text * 50
                srat.Text = kPack50
            ElseIf sTy.Text = "ATTA - 1 Kg Pkt" Then
                sqt.Text = sBag.Text * 1
                srat.Text = 0
            ElseIf sTy.Text = "ATTA - 25 Kg PP BAG CONTAINEER 1X25" Then
                sqt.Text = sBag.Text * 25
                srat.Text = 0
            ElseIf sTy.Text = "ATTA - 25 Kg PP BAG CONTAINEER 5X5" Then
                sqt.Text = sBag.Text * 25
                srat.Text = 0
            ElseIf sTy.Text = "ATTA - 50 Kg Jhola BAG CONTAINEER 5X10" Then
                sqt.Text = sBag.Text * 50
                srat.Text = 0
            ElseIf sTy.Text = "BHUSHI - 40 Kg" Then
                sqt.Text = sBag.Text * 40
                srat.Text = 0
            ElseIf sTy.Text = "REJECTION - 30 Kg" Then
                sqt.Text = sBag.Text * 30
                srat.Text = 0
            ElseIf sTy.Text = "BROKEN_WHEAT - 40 Kg" Then
                sqt.Text = sBag.Text * 40
                srat.Text = 0
            End If
        Catch ex As Exception
            ' The quantity is cleared so that a failed conversion leaves no stale value behind.
            sqt.Text = ""
            MsgBox("Invalid Bags.")

        End Try

    End Sub

    Private Sub sBag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.TextChanged

    End Sub

    ''' <summary>
    ''' Builds a single invoice bill with the amount in words.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim inWrd As String
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The invoice number is written into the SQL after Val, so non-numeric cNo text
            ' becomes invoice 0.
            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTAComp ii,SaleMasterATTAComp mm where mm.Invoice=" & Val(cNo.Text) & " AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' w is cleared before NumberInWords runs, and the words text is then read from w.
            w = ""
            ' Only the exact text "0" stops here. The rows already inserted stay, no report opens,
            ' and Finally still closes cn.
            If fAmt.Text = "0" Then Exit Sub
            ' Int drops the fraction, so 1250.75 is spelled as 1250.
            NumberInWords(Int(Val(fAmt.Text)))
            inWrd = "INR " & w & " Only."
            st = "update SalePrintATTA  set Note1=?,Note2=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", inWrd)
            ' Note2 is LA1's text followed by the four-digit invoice, as in the date-range
            ' reports.
            cmd.Parameters.AddWithValue("?", LA1.Text & Format(Val(cNo.Text), "0000"))
            cmd.ExecuteNonQuery()

            Type = "salebill"
            st = "select * from SalePrintATTA"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()

        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub skgBag_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sTy.SelectedIndexChanged
        ' Changing the product type resets both GST rate boxes to 0.
        CGSTrat.Text = 0 : SGSTrat.Text = 0
    End Sub

    Private Sub bNam_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles bNam.TextChanged
        ' The buyer name is copied to lna unless it is "Direct Sale", in which case lna keeps its
        ' previous text.
        If bNam.Text <> "Direct Sale" Then lna.Text = bNam.Text
    End Sub

    ''' <summary>
    ''' Dues report: for each credit buyer, sales in the period minus the credits posted to that
    ''' buyer's ledger.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Row As Integer

        Dim RC, RT, RowP As Integer
        Dim ledg As String
        Dim JN, pD, pdT, fDb, fCb, j1 As Double
        Dim ds, r1 As DataSet
        Try
            Type = "BillDue"
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' This report uses SalePrint, not SalePrintATTA.
            st = "delete from SalePrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Inserts one row per buyer. NetAmt is summed over invoices in the range that have at
            ' least one item row, leaving out Cash-ledger and Direct Sale sales.
            st = "insert into SalePrint(Buyer,NetAmt) select Buyer,sum(NetAmt) from SaleMasterATTAComp mm where " & _
              "cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice in (select Invoice from SaleItemATTAComp) and Ledger<>'Cash' AND Buyer<>'Direct Sale'  group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' ORDER BY 1 sorts on Buyer, the first selected column.
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            RC = adp.Fill(ds, "cha")
            For Row = 0 To RC - 1
                ledg = ds.Tables("cha").Rows(Row).Item(0).ToString
                JN = ds.Tables("cha").Rows(Row).Item(1).ToString
                ' LedgerId turns the buyer name into the number in the ledger table name. A result
                ' of 0 skips the buyer, whose row then keeps only the summed NetAmt.
                RT = LedgerId(ledg)
                If RT = 0 Then
                    MsgBox(ledg & " invalid Ledger.")
                Else
                    ' Reopens the connection if it is closed, so the ledger steps below always run
                    ' on an open connection.
                    If cn.State = ConnectionState.Closed Then cn.Open()

                    ' LedgerPrint is rebuilt for each buyer, so after the loop it holds only the
                    ' last valid buyer's rows.
                    st = "delete from LedgerPrint"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                    st = "insert into LedgerPrint SELECT * from L" & RT & _
                    " where cdate(vDate) between cdate(?) and cdate(?)  order by cdate(vDate)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.Parameters.AddWithValue("?", dp2.Text)
                    r = cmd.ExecuteNonQuery()
                    ' If the buyer has no entries in the period, a zero row dated at the period's
                    ' end is added instead.
                    If r = 0 Then
                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", dp2.Text)
                        cmd.ExecuteNonQuery()
                    End If
                    r1 = New DataSet
                    pdT = 0 : pD = 0

                    r1 = New DataSet
                    st = "SELECT * from L" & RT & _
                   " where cdate(vDate) between cdate(?) and cdate(?)"
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    ' r is reused here to hold the number of ledger rows read.
                    r = adp.Fill(r1, "INV")
                    fDb = 0 : fCb = 0
                    For RowP = 0 To r - 1
                        ' Columns 5 and 6 are read by position, matching Debit and Credit in the
                        ' LedgerPrint column list above. Val turns empty cells into 0.
                        fDb = fDb + Val(r1.Tables("INV").Rows(RowP).Item(5).ToString)
                        fCb = fCb + Val(r1.Tables("INV").Rows(RowP).Item(6).ToString)
                    Next
                    fDb = fDb + pdT
                    fCb = fCb + pD
                    ' With NetAmt 10000 and credits of 2500 and 1500, LessAmt is 4000 and Amount
                    ' is 6000.
                    j1 = JN - fCb
                    ' The amounts are written into the SQL text, while the buyer name goes in as a
                    ' parameter.
                    st = "Update SalePrint set NetAmt=" & JN & ",LessAmt=" & fCb & ",Amount=" & j1 & " where Buyer=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", ledg)
                    cmd.ExecuteNonQuery()
                End If
            Next

            ' Writes the same remark and period text on every row, for use as the report header.
            st = "update SalePrint set Remark='Dues from Rice-Party in the Period',BrandName=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            Type = "BillDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


End Class
