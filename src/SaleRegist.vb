''' <summary>
''' Builds three sales reports for the date range typed in dp1 and dp2, using SalePrintATTA as a
''' scratch table and then opening RepotPRINT. Each report handler empties SalePrintATTA. It then
''' copies rows from SaleMasterATTA, its GST and GSTBoS counterparts and, where needed, their item
''' tables, and stamps the rows with the range text or totals. All handlers share the connection cn,
''' the command cmd and the string st. Each leaves its final select in stPrint and a report name in
''' [Type] before showing the form. A failure partway through leaves SalePrintATTA partly filled,
''' but cn is still closed in Finally.
''' </summary>
Public Class SaleRegist

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            ' An already open cn is reused, and Finally closes it whether or not a step fails.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' Clearing SalePrintATTA first keeps rows from an earlier report out of this one.
            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Copies every master column plus the item columns for each invoice line dated within
            ' the range, with both ends included. cdate makes the comparison by date value rather
            ' than by text. The insert names no columns, so this select list must follow
            ' SalePrintATTA's column order.
            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTA ii,SaleMasterATTA mm where  cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Note2 becomes the prefix, then fy, then the invoice padded to four digits. For
            ' example, invoice 7 gets "CS" & fy & "0007". Only rows already in the table are
            ' touched, which is why the labelling runs before the GST inserts.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Buyer='Direct Sale'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "CS" & fy)
            cmd.ExecuteNonQuery()

            ' After this update, the SaleMasterATTA rows carry a label. That is why the later
            ' Note2='' updates pass over them and reach only rows added afterwards.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Buyer<>'Direct Sale'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "GALRERIO" & fy)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTAGST ii,SaleMasterATTAGST mm where  cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Only rows whose copied Note2 is empty get the GALRERIO/BS label. GST rows that
            ' already had a Note2 keep it.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Note2=''"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "GALRERIO/BS" & fy)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where  cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' This update must follow the GSTBoS insert and the update above it, or the GST and
            ' GSTBoS rows would receive each other's prefix.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Note2=''"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "GALRERIO/GST" & fy)
            cmd.ExecuteNonQuery()

            [Type] = "BillDet"
            st = "select * from SalePrintATTA Order by Buyer"

            ' The report form takes its query from stPrint, and BillDet lists the lines grouped by
            ' buyer order.
            stPrint = st
            Dim sf As New RepotPRINT
            sf.Show()


        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub BillSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillSumm.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The summary reuses the same scratch table, so any detail rows left from the other
            ' report are removed here.
            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' The summary uses master rows only. The eight item columns are filled with copies of
            ' Note1 and RoundOff just to match SalePrintATTA's width and carry no item data. Note1
            ' is replaced by the range text in the updates below.
            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, RoundOff as Bags, RoundOff as Qty, RoundOff as Rate, RoundOff as Amount, Note1 as BatchNo from SaleMasterATTA where  cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' In the summary, Direct Sale invoices get the CS prefix while the rest get GALRERIO.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Buyer='Direct Sale'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "CS" & fy)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Buyer<>'Direct Sale'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "GALRERIO" & fy)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, RoundOff as Bags, RoundOff as Qty, RoundOff as Rate, RoundOff as Amount, Note1 as BatchNo from SaleMasterATTAGST where  cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' As in the detail report, the empty-Note2 test limits each prefix to the rows just
            ' inserted from the matching GST table.
            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Note2=''"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "GALRERIO/BS" & fy)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, RoundOff as Bags, RoundOff as Qty, RoundOff as Rate, RoundOff as Amount, Note1 as BatchNo from SaleMasterATTAGSTBoS where  cdate(Invoice_Date) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1=?,Note2=?&Format(Invoice,'0000') where Note2=''"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.Parameters.AddWithValue("@n2", "GALRERIO/GST" & fy)
            cmd.ExecuteNonQuery()

            [Type] = "BillSumm"
            ' The summary orders invoices by date value instead of by buyer.
            st = "Select * from SalePrintATTA order by cdate(Invoice_Date)"


            stPrint = st
            Dim sf As New RepotPRINT
            sf.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Party totals are built in two passes. In this first pass, each source adds one row
            ' per buyer holding only Amount and another holding only Qty, so a buyer can end up
            ' with as many as six rows. Direct Sale and buyers listed as WheatMaster suppliers are
            ' excluded for the plain tables only.
            st = "insert into SalePrintATTA(Buyer,Amount) select Buyer, sum(NetAmt) from SaleMasterATTA where  cdate(Invoice_Date) between cdate(?) and cdate(?) and Buyer<>'Direct Sale' and Buyer not in(select Supplier  from WheatMaster)  group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Qty comes from the item lines joined to their invoices, while the amount above comes
            ' from the master's NetAmt.
            st = "insert into SalePrintATTA(Buyer,Qty) select Buyer, sum(Qty) from SaleItemATTA ii,SaleMasterATTA mm where  cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice and Buyer<>'Direct Sale'  and Buyer not in(select Supplier  from WheatMaster) group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Unlike the plain-table queries, the GST queries keep Direct Sale and WheatMaster
            ' suppliers.
            st = "insert into SalePrintATTA(Buyer,Amount) select Buyer, sum(NetAmt) from SaleMasterATTAGST where cdate(Invoice_Date) between cdate(?) and cdate(?)   group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA(Buyer,Qty) select Buyer, sum(Qty) from SaleItemATTAGST ii,SaleMasterATTAGST mm where  cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice  group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA(Buyer,Amount) select Buyer, sum(NetAmt) from SaleMasterATTAGSTBoS where  cdate(Invoice_Date) between cdate(?) and cdate(?) group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTA(Buyer,Qty) select Buyer, sum(Qty) from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where  cdate(Invoice_Date) between cdate(?) and cdate(?) AND mm.Invoice=ii.Invoice  group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@d1", dp1.Text)
            cmd.Parameters.AddWithValue("@d2", dp2.Text)
            cmd.ExecuteNonQuery()

            ' SalePrintATTACS holds a copy of the partial rows so that SalePrintATTA can be
            ' emptied and refilled with the merged totals.
            st = "delete from SalePrintATTACS"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into SalePrintATTACS(Buyer,Qty,Amount) select Buyer, Qty, Amount from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "delete from SalePrintATTA"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' This second pass merges each buyer's rows into one. SUM skips the Null column of
            ' each partial row. For example, Amount 1000 and Qty 50 from the plain tables plus
            ' Amount 200 from GST give one row with Qty 50 and Amount 1200.
            st = "insert into SalePrintATTA(Buyer,Qty,Amount) select Buyer, sum(Qty), sum(Amount) from SalePrintATTACS group by Buyer"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' With no WHERE clause, every merged buyer row gets the range text in Note1.
            st = "update SalePrintATTA  set Note1=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@n1", dp1.Text & "  To  " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' BillDetParty tells the report form it is printing per-buyer totals rather than
            ' invoice lines.
            [Type] = "BillDetParty"
            st = "select * from SalePrintATTA Order by Buyer"

            stPrint = st
            Dim sf As New RepotPRINT
            sf.Show()

        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
