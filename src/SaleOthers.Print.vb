' Each click handler here fills a scratch table and then opens a report form. The scratch tables
' are SalePrintATTA, SalePrint and WheatLedgerPrint. A handler first empties its table, then
' refills it from SaleMasterOthers, SaleItemOthers or a per-ledger L<id> table, using the dp1–dp2
' date range or the invoice number in cNo. It stamps caption text into the rows, sets the shared
' Type and stPrint, and only then creates RepotPRINT or CashMemo_PRINT. The shared fields cn, cmd,
' st and adp are reused by every handler. Each handler opens cn only when it is closed and closes
' it in Finally, so the connection never stays open between clicks.
Imports System.Data.OleDb
Imports System.Math
Imports Microsoft.Office.Interop

Partial Public Class SaleOthers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the master rows in the date range, but only bills that carry GST.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Type = "BillGst"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The INSERT has no column list, so the columns are matched by position. The aliased
            ' Note1 and Discount columns are filler that pad each master row out to
            ' SalePrintATTA's width.
            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as BagS, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo" & _
                " from SaleMasterOthers where  cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            ' OleDb binds parameters by position, not by name, so these two must be added in the
            ' same order as the two ? marks.
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Every row gets the range caption in Note1. Note2 becomes the LA1 prefix joined to a
            ' four-digit invoice number, so a prefix "S/" with invoice 7 gives "S/0007".
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", LA1.Text)
            cmd.ExecuteNonQuery()

            ' Runs after the insert and the captions, so only rows where at least one GST amount
            ' is non-zero reach the report.
            st = "delete from SalePrintATTA where CGSTAmt=0 and SGSTAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrintATTA order by Invoice"
            stPrint = st
            Dim RPT As New RepotPRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Does the same steps as Button6 but keeps zero-tax bills, so every master row in the range is
    ''' listed under Type "BillSumm".
    ''' </summary>
    Private Sub BillSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillSumm.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bags, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterOthers where  cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", LA1.Text)
            cmd.ExecuteNonQuery()

            Type = "BillSumm"
            st = "Select * from SalePrintATTA order by Invoice"
            stPrint = st
            Dim RPT As New RepotPRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens LedgerEntry prefilled with the current buyer as a Sundry Debtors ledger. Its update
    ''' button is hidden, and both Button5 and creaSunCr lead here.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, creaSunCr.Click
        Dim L As New LedgerEntry
        L.rIn.Checked = True
        L.leg.Text = bNam.Text
        L.grp.Text = "Sundry Debtors"
        L.updat.Visible = False
        L.Show()
    End Sub
    ''' <summary>
    ''' Joins item lines to their master rows, so an invoice with three items gives three
    ''' SalePrintATTA rows, each repeating the master columns.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' mm.* comes first and the item columns follow, matching the positional layout the
            ' summary handlers build with their filler aliases.
            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, BagS, Qty, Rate, Amount, BatchNo" & _
                " from SaleItemOthers ii,SaleMasterOthers mm where  cdate(Invoice_Date) between cdate(?) and cdate(?)" & _
                " AND mm.Invoice=ii.Invoice"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & " To " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", LA1.Text)
            cmd.ExecuteNonQuery()
            Type = "BillDet"
            st = "select * from SalePrintATTA"
            stPrint = st
            Dim RPT As New RepotPRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
    Private Sub sBag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.Leave

    End Sub
    Private Sub sBag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.TextChanged

    End Sub
    ''' <summary>
    ''' Builds the data for one invoice's cash memo. Val turns non-numeric cNo text into 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Commodity fills both the Commodity and KgBag positions in this layout.
            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, Commodity as KgBag, Bags, Qty, Rate, Amount, BatchNo" & _
                " from SaleItemOthers ii,SaleMasterOthers mm where mm.Invoice=?" & _
                " AND mm.Invoice=ii.Invoice"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@inv", Val(cNo.Text))
            cmd.ExecuteNonQuery()
            w = ""
            ' Only text exactly equal to "0" stops here, and a value such as "0.00" carries on.
            ' The handler then returns after the insert, Finally still closes cn, and no memo
            ' opens.
            If fAmt.Text = "0" Then Exit Sub
            ' Int drops the fraction first, so 1250.75 is worded as 1250. The words are read back
            ' from w after the call, which is why w is cleared just before it.
            Call NumberInWords(Int(Val(fAmt.Text)))
            Dim st1 As String = "INR " & w & " Only."
            st = "update SalePrintATTA  set Note1=?,Note2=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", st1)
            ' Note2 holds the prefixed invoice number, for example "S/0012" for invoice 12. Note1
            ' holds the amount in words.
            cmd.Parameters.AddWithValue("@n2", LA1.Text & Format(Val(cNo.Text), "0000"))
            cmd.ExecuteNonQuery()
            Type = "salebill"
            st = "select * from SalePrintATTA"
            stPrint = st
            ' PrintFlag and Type are set before CashMemo_PRINT is created.
            PrintFlag = 2
            Dim RPT As New CashMemo_PRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub skgBag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sTy.SelectedIndexChanged

        ' Either branch sets both the CGST and SGST rate boxes to 0, whatever is selected.
        If sTy.Text = "ATTA - 1 Kg Pkt" Then
            CGSTrat.Text = 0
            SGSTrat.Text = 0
        Else
            CGSTrat.Text = 0
            SGSTrat.Text = 0
        End If


    End Sub
    Private Sub bNam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNam.TextChanged
        ' "Direct Sale" is not copied, so lna keeps whatever it held before.
        If bNam.Text <> "Direct Sale" Then
            lna.Text = bNam.Text
        End If
    End Sub
    'Bill Due
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        ' Lists each credit buyer's sales total in the range against the credits posted to that
        ' buyer's ledger, and shows what remains due.
        Try
            Type = "BillDue"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Only invoices that have item lines are counted, and cash and Direct Sale buyers are
            ' excluded. GROUP BY gives one SalePrint row per buyer.
            st = "insert into SalePrint(Buyer,NetAmt)" & _
                " select Buyer,sum(NetAmt) from SaleMasterOthers mm where cdate(Invoice_Date) between cdate(?) and cdate(?)" & _
                " AND mm.Invoice in (select Invoice from SaleItemOthers) and Ledger<>'Cash' AND Buyer<>'Direct Sale' "
            st = st & " group by Buyer"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim Er As Integer = 0
            Er = adp.Fill(ds, "cha")
            Dim CH As String
            Dim ch1 As Integer
            Dim tot3 As Double
            For j As Integer = 0 To Er - 1
                CH = ds.Tables("cha").Rows(j).Item(0).ToString
                ' The text round-trip means an empty sum would fail to convert and end the whole
                ' loop in the Catch.
                tot3 = CType(ds.Tables("cha").Rows(j).Item(1).ToString, Double) 'NetAmt

                ' LedgerId returning 0 marks a buyer without a ledger. That buyer is reported and
                ' skipped, and its SalePrint row keeps only the summed NetAmt.
                ch1 = LedgerId(CH)
                If ch1 = 0 Then
                    MsgBox(CH & " invalid Ledger.")
                    Continue For
                End If


                If cn.State = ConnectionState.Closed Then cn.Open()
                ' LedgerPrint is cleared for each buyer, so after the loop it holds only the last
                ' valid buyer's entries.
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                st = "insert into LedgerPrint SELECT * from L" & ch1 & " where cdate(vDate) between cdate(?) and cdate(?) " & " order by cdate(vDate)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@d1", dp1.Text)
                cmd.Parameters.AddWithValue("@d2", dp2.Text)
                r = cmd.ExecuteNonQuery()

                ' When that buyer has no entries in the range, a single zero-value row dated dp2
                ' is added so LedgerPrint is not empty.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark)" & _
                        " values(0,?,'','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@d2", dp2.Text)
                    cmd.ExecuteNonQuery()
                End If
                Dim rs As New DataSet()
                Dim bal1, bal2 As Double
                bal1 = 0 : bal2 = 0

                Dim ln3 As New DataSet()

                rs = New DataSet
                st = "SELECT * from L" & ch1 & " where cdate(vDate) between cdate(?) and cdate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
                adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)
                ' Reads the same range again, this time to total the amounts rather than to copy
                ' them.
                r = adp.Fill(rs, "INV")

                Dim Bal As Double
                Dim credi As Double
                Dim debi As Double
                debi = 0 : credi = 0
                For i As Integer = 0 To r - 1
                    ' Items 5 and 6 are summed as debit and credit. Val turns blank cells into 0.
                    debi = debi + Val(rs.Tables("INV").Rows(i).Item(5).ToString)
                    credi = credi + Val(rs.Tables("INV").Rows(i).Item(6).ToString)
                Next
                ' bal1 and bal2 are always 0 here, so these lines leave the totals unchanged.
                debi = debi + bal1
                credi = credi + bal2

                ' Only credits reduce the due amount. For example, sales of 50000 with credits of
                ' 32000 leave Amount 18000.
                Bal = tot3 - credi
                ' The numbers are written into the SQL text, and only the buyer name is a
                ' parameter.
                st = "Update SalePrint set NetAmt=" & tot3 & ",LessAmt=" & credi & ",Amount=" & Bal & " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@buyer", CH)
                cmd.ExecuteNonQuery()
            Next
            ' The same remark and date-range caption go on every buyer row.
            st = "update SalePrint set Remark='Dues from Rice-Party in the Period',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@brand", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            Type = "BillDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim RPT As New RepotPRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds a running-balance ledger for one buyer, with vehicle, quantity and rate added from
    ''' matching sales.
    ''' </summary>
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        If bNam.Text = "" Then
            MsgBox("Empty Buyer.")
            Exit Sub
        End If

        Dim ds1 As New DataSet
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim chf As Integer = LedgerId(bNam.Text)
            ' Takes every entry of the buyer's ledger, not just the date range, ordered by date
            ' and then voucher number so the running balance follows posting order.
            st = "SELECT * from L" & chf & " order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim Er As Integer = 0
            Er = adp.Fill(ds, "cha")
            ' A VB array bound of Er gives Er+1 slots. Only indexes 0 to Er-1 are filled.
            Dim lp(Er) As ledg

            For j As Integer = 0 To Er - 1

                lp(j) = New ledg
                lp(j).fd0 = ds.Tables("cha").Rows(j).Item(0).ToString
                lp(j).fd1 = ds.Tables("cha").Rows(j).Item(1).ToString
                lp(j).fd2 = ds.Tables("cha").Rows(j).Item(2).ToString
                lp(j).fd3 = ds.Tables("cha").Rows(j).Item(3).ToString
                lp(j).fd4 = ds.Tables("cha").Rows(j).Item(4).ToString
                lp(j).fd5 = Format(Val(ds.Tables("cha").Rows(j).Item(5).ToString), "0.000")
                lp(j).fd6 = Format(Val(ds.Tables("cha").Rows(j).Item(6).ToString), "0.000")
                lp(j).fd7 = ds.Tables("cha").Rows(j).Item(7).ToString
                lp(j).fd8 = 0

                ' Finds the sale whose VNo equals this entry's voucher number. If the grouping
                ' returns several vehicles, only the first row is used.
                st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterOthers mm, SaleItemOthers ii where" & _
                 " mm.Invoice=ii.Invoice  and VNo=" & lp(j).fd0 & " group by Vehicle"
                adp = New OleDbDataAdapter(st, cn)
                Dim ds2 As New DataSet
                Dim j2 As Integer
                j2 = adp.Fill(ds2, "cha")
                If j2 <> 0 Then
                    lp(j).fd9 = ds2.Tables("cha").Rows(0).Item(0).ToString
                    lp(j).fd10 = CType(ds2.Tables("cha").Rows(0).Item(1).ToString, Double)
                    lp(j).fd11 = CType(ds2.Tables("cha").Rows(0).Item(2).ToString, Double)
                Else
                    'GST
                    st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterOthersGST mm, SaleItemOthersGST ii where" & _
                    " mm.Invoice=ii.Invoice  and VNo=" & lp(j).fd0 & " group by Vehicle"
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds3 As New DataSet
                    Dim j3 As Integer
                    j3 = adp.Fill(ds3, "cha")
                    If j3 <> 0 Then
                        lp(j).fd9 = ds3.Tables("cha").Rows(0).Item(0).ToString
                        lp(j).fd10 = CType(ds3.Tables("cha").Rows(0).Item(1).ToString, Double)
                        lp(j).fd11 = CType(ds3.Tables("cha").Rows(0).Item(2).ToString, Double)
                    Else
                        lp(j).fd9 = ""
                        lp(j).fd10 = 0
                        lp(j).fd11 = 0
                    End If


                End If

            Next
            ' Works out the running balance as the previous balance plus debit minus credit. For
            ' example, entries (100, 0) and (0, 40) give 100 and then 60.
            For j As Integer = 0 To Er - 1
                If j = 0 Then
                    lp(j).fd8 = lp(j).fd5 - lp(j).fd6

                Else
                    lp(j).fd8 = lp(j - 1).fd8 + lp(j).fd5 - lp(j).fd6
                End If
            Next


            For j As Integer = 0 To Er - 1
                ' The numeric fields are inlined into the SQL. The five ? marks bind in order to
                ' date, buyer name, address, remark and vehicle.
                st = "INSERT INTO WheatLedgerPrint VALUES(?,?,?,?," & lp(j).fd0 & ",?," & lp(j).fd10 & "," & lp(j).fd11 & "," & lp(j).fd5 _
                               & "," & lp(j).fd6 & "," & lp(j).fd8 & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@f1", lp(j).fd1)
                cmd.Parameters.AddWithValue("@nam", bNam.Text)
                cmd.Parameters.AddWithValue("@add", bAdd.Text)
                cmd.Parameters.AddWithValue("@f7", lp(j).fd7)
                cmd.Parameters.AddWithValue("@f9", lp(j).fd9)
                cmd.ExecuteNonQuery()
            Next
            st = "select * from WheatLedgerPrint"
            stPrint = st
            Type = "AttaPartyLedger"
            Dim RPT As New RepotPRINT
            RPT.Show()

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' These three handlers hide pur_gb1 and pass a query to showItem that lists item lines with
    ''' their invoice's date, buyer, vehicle and SaudaNo.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
           " from SaleItemOthers ii,SaleMasterOthers mm where mm.Invoice=ii.Invoice  order by ii.Invoice"
        showItem(st)
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pur_gb1.Visible = False
        ' This is the same listing limited to the dp1–dp2 range, with the dates placed in the SQL
        ' as quoted text.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
           " from SaleItemOthers ii,SaleMasterOthers mm where mm.Invoice=ii.Invoice and" & _
           " cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') " & _
           " order by ii.Invoice"
        showItem(st)
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        pur_gb1.Visible = False
        ' This adds TotalTax<>0 to the range filter, so only taxed invoices' items appear.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
           " from SaleItemOthers ii,SaleMasterOthers mm where mm.Invoice=ii.Invoice and TotalTax<>0 and " & _
           " cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') " & _
           " order by ii.Invoice"
        showItem(st)
    End Sub

End Class
