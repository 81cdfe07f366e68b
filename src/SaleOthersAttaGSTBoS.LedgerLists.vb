' Builds a buyer's ledger report and lists sale records for this form, all through OleDb queries
' on the shared connection cn. The print handler reads the buyer's ledger rows for the dp1–dp2
' period and looks up vehicle, total quantity and average rate for each voucher. It then keeps a
' running balance and rewrites the WheatLedgerPrint table from these rows before opening the
' report form. The other handlers hide pur_gb1 and pass a query over the bill-of-supply sale
' tables to showItem.
Imports System.Data.OleDb
Partial Public Class SaleOthersAttaGSTBoS
    Inherits System.Windows.Forms.Form

    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click

        ' An empty buyer is refused here because the buyer name is what LedgerId turns into the
        ' number of the ledger table to read.
        If bNam.Text = "" Then
            MsgBox("Empty Buyer.")
            Exit Sub
        End If

        Dim DtSet As New DataSet

        Try

            If cn.State = ConnectionState.Closed Then

                cn.Open()

            End If

            ' WheatLedgerPrint is cleared first, so the report, and the Note1 update below, touch
            ' only the rows this run writes.
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim ln As Integer
            ln = LedgerId(bNam.Text)

            ' The table name is "L" plus the buyer's ledger number, so a number of 7 reads table
            ' L7. Rows come in date order and then by voucher number, which is the order the
            ' running balance needs.
            st = "SELECT * from L" & ln & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),vNo"

            adp = New OleDbDataAdapter(st, cn)

            Dim ds As New DataSet

            Dim ct1 As Integer
            ct1 = adp.Fill(ds, "cha")

            Dim i, j As Integer

            ' The array is declared with upper bound ct1, but only indexes 0 to ct1 - 1 are filled
            ' and used.
            Dim l(ct1) As ledg

            For i = 0 To ct1 - 1

                l(i) = New ledg

                l(i).fd0 = ds.Tables("cha").Rows(i)(0).ToString
                l(i).fd1 = ds.Tables("cha").Rows(i)(1).ToString
                l(i).fd2 = ds.Tables("cha").Rows(i)(2).ToString
                l(i).fd3 = ds.Tables("cha").Rows(i)(3).ToString
                l(i).fd4 = ds.Tables("cha").Rows(i)(4).ToString
                l(i).fd5 = Format(Val(ds.Tables("cha").Rows(i)(5).ToString), "0.000")
                l(i).fd6 = Format(Val(ds.Tables("cha").Rows(i)(6).ToString), "0.000")
                l(i).fd7 = ds.Tables("cha").Rows(i)(7).ToString
                l(i).fd8 = 0

                ' Grouping by Vehicle can return one row per vehicle; only the first row is taken.
                st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAGSTBoS mm, SaleItemATTAGSTBoS ii " & _
                        "where mm.Invoice=ii.Invoice  and VNo=" & l(i).fd0 & " group by Vehicle"
                adp = New OleDbDataAdapter(st, cn)
                Dim dsP As New DataSet
                Dim ctP As Integer
                ctP = adp.Fill(dsP, "cha")
                If ctP <> 0 Then

                    l(i).fd9 = dsP.Tables("cha").Rows(0)(0).ToString
                    l(i).fd10 = CDbl(dsP.Tables("cha").Rows(0)(1).ToString)
                    l(i).fd11 = CDbl(dsP.Tables("cha").Rows(0)(2).ToString)
                Else
                    ' Not a bill of supply: the voucher may be the buyer's GST invoice.
                    st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAGST mm, SaleItemATTAGST ii " & _
                        "where mm.Invoice=ii.Invoice  and VNo=" & l(i).fd0 & " group by Vehicle"
                    ' Bill-of-supply tables are tried first and the GST tables second. A voucher
                    ' found in neither gets an empty vehicle and zero quantity and rate.
                    adp = New OleDbDataAdapter(st, cn)
                    Dim dsPP As New DataSet
                    Dim ctPP As Integer
                    ctPP = adp.Fill(dsPP, "cha")
                    If ctPP <> 0 Then

                        l(i).fd9 = dsPP.Tables("cha").Rows(0)(0).ToString
                        l(i).fd10 = CDbl(dsPP.Tables("cha").Rows(0)(1).ToString)
                        l(i).fd11 = CDbl(dsPP.Tables("cha").Rows(0)(2).ToString)

                    Else
                        l(i).fd9 = ""
                        l(i).fd10 = 0
                        l(i).fd11 = 0
                    End If
                End If
            Next

            ' The balance carries from row to row as the previous balance plus column 5 minus
            ' column 6. Rows (100, 0), (0, 30) and (50, 20) give balances 100, 70 and 100.
            For j = 0 To ct1 - 1
                If j = 0 Then
                    l(j).fd8 = l(j).fd5 - l(j).fd6
                Else
                    l(j).fd8 = l(j - 1).fd8 + l(j).fd5 - l(j).fd6
                End If

            Next
            For j = 0 To ct1 - 1

                ' The voucher number and the numbers are written into the SQL text. The five ?
                ' markers are filled by position, so the AddWithValue calls must stay in this
                ' order: date column, buyer name, buyer address, column 7, vehicle.
                st = "INSERT INTO WheatLedgerPrint VALUES(?,?,?,?," & l(j).fd0 & ",?," & l(j).fd10 & "," & l(j).fd11 & "," & l(j).fd5 & "," & l(j).fd6 & "," & l(j).fd8 & ",'','','','')"

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", l(j).fd1)
                cmd.Parameters.AddWithValue("?", bNam.Text)
                cmd.Parameters.AddWithValue("?", bAdd.Text)
                cmd.Parameters.AddWithValue("?", l(j).fd7)
                cmd.Parameters.AddWithValue("?", l(j).fd9)

                cmd.ExecuteNonQuery()
            Next

            ' This update has no WHERE clause and sets the period note on every row written above.
            st = "Update WheatLedgerPrint set Note1='Period: " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()

            st = "select * from WheatLedgerPrint"

            ' The report query and Type are left in shared fields instead of being passed to
            ' RepotPRINT, so they are set before the form is created.
            stPrint = st

            Type = "AttaPartyLedger"
            Dim TG As New RepotPRINT

            TG.Show()
        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally
            ' The connection is closed on success and on error, even if it was already open on
            ' entry.
            cn.Close()
        End Try

    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pur_gb1.Visible = False

        ' st is assigned again below before showItem runs, so the master-level list of all
        ' invoices is what gets shown.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where mm.Invoice=ii.Invoice  order by ii.Invoice"


        st = "select  Invoice, Invoice_Date, Buyer, Vehicle, Discount, TaxableAmt, AmtAfterTax, " & _
                    " NetAmt " & _
                    " from SaleMasterATTAGSTBoS  order by Invoice"


        showItem(st)
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pur_gb1.Visible = False

        ' Both queries put the dp1 and dp2 text inside cdate, so the picker text has to be a date
        ' that cdate can read.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where mm.Invoice=ii.Invoice and cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by ii.Invoice"

        st = "select  Invoice, Invoice_Date, Buyer, Vehicle, Discount, TaxableAmt, AmtAfterTax, " & _
                    " NetAmt " & _
                    " from SaleMasterATTAGSTBoS where cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by Invoice"

        showItem(st)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        pur_gb1.Visible = False
        ' Only item rows with a nonzero TotalTax in the period are listed, together with their
        ' invoice's date, buyer, vehicle and SaudaNo.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where mm.Invoice=ii.Invoice and TotalTax<>0 and  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by ii.Invoice"
        showItem(st)
    End Sub


    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click

        If sTy.Text = "" Then
            MsgBox("Bag-Type not Selected.")
            Exit Sub
        End If

        pur_gb1.Visible = False

        ' Doubling any apostrophe keeps a quote in the bag type from ending the SQL string. Rows
        ' are sorted by invoice date and then by invoice.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where mm.Invoice=ii.Invoice and  KgBag='" & sTy.Text.Replace("'", "''") & "' and  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Invoice_Date),ii.Invoice"
        showItem(st)

    End Sub
End Class
