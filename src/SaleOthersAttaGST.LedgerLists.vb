' Builds a printable party ledger for the buyer and lists Atta GST sale invoices filtered in
' different ways. newPrint_Click empties WheatLedgerPrint, reads the buyer's ledger rows for the
' date range, and looks up vehicle, quantity and average rate for each voucher, first in the GST
' sale tables and then in the bill-of-supply tables. It then computes a running balance, inserts
' one print row per voucher and stamps the period on every row. Finally it sets stPrint and Type
' and opens RepotPRINT. The button handlers hide pur_gb1 and pass a query built in the shared st
' field to showItem.
Imports System.Data.OleDb
Partial Public Class SaleOthersAttaGST
    Inherits System.Windows.Forms.Form

    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        ' A blank buyer is rejected before any table is touched, so an earlier printout is not
        ' wiped by an empty request.
        If bNam.Text = "" Then
            MsgBox("Empty Buyer.")
            Exit Sub
        End If

        Dim chk As New DataSet
        Try
            ' The connection is opened only if closed, and the Finally block closes it on every
            ' path.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The print table is cleared first so it holds only this report's rows.
            st = "delete from WheatLedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim lCode As Integer
            lCode = LedgerId(bNam.Text)
            ' Each party's ledger lives in a table named "L" plus the number LedgerId returns.
            ' Rows are ordered by date and then voucher number so the running balance builds in
            ' that order.
            st = "SELECT * from L" & lCode & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim cnt As Integer
            cnt = adp.Fill(ds, "cha")
            ' mc(cnt) allocates cnt+1 slots, but only indexes 0 to cnt-1 are filled and read.
            Dim mc(cnt) As ledg
            Dim i%
            For i = 0 To cnt - 1
                mc(i) = New ledg
                mc(i).fd0 = ds.Tables("cha").Rows(i).Item(0).ToString
                mc(i).fd1 = ds.Tables("cha").Rows(i).Item(1).ToString
                mc(i).fd2 = ds.Tables("cha").Rows(i).Item(2).ToString
                mc(i).fd3 = ds.Tables("cha").Rows(i).Item(3).ToString
                mc(i).fd4 = ds.Tables("cha").Rows(i).Item(4).ToString
                ' Val turns an empty or non-numeric cell into 0, and the format rounds to three
                ' decimals, e.g. "12.3456" becomes 12.346.
                mc(i).fd5 = CDbl(Format(Val(ds.Tables("cha").Rows(i).Item(5).ToString), "0.000"))
                mc(i).fd6 = CDbl(Format(Val(ds.Tables("cha").Rows(i).Item(6).ToString), "0.000"))
                mc(i).fd7 = ds.Tables("cha").Rows(i).Item(7).ToString
                mc(i).fd8 = 0
                ' The query groups by vehicle, so a voucher spanning several vehicles contributes
                ' only its first group's figures.
                st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAGST mm, SaleItemATTAGST ii where mm.Invoice=ii.Invoice  and VNo=" & mc(i).fd0 & " group by Vehicle"
                adp = New OleDbDataAdapter(st, cn)
                Dim dsalla As New DataSet
                Dim salla As Integer
                salla = adp.Fill(dsalla, "cha")
                ' A count of zero means no GST invoice carries this voucher number.
                If Not salla = 0 Then
                    mc(i).fd9 = dsalla.Tables("cha").Rows(0).Item(0).ToString
                    mc(i).fd10 = CDbl(dsalla.Tables("cha").Rows(0).Item(1).ToString)
                    mc(i).fd11 = CDbl(dsalla.Tables("cha").Rows(0).Item(2).ToString)
                Else
                    ' Not a GST invoice: the voucher may be the buyer's bill of supply.
                    st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAGSTBoS mm, SaleItemATTAGSTBoS ii where mm.Invoice=ii.Invoice  and VNo=" & mc(i).fd0 & " group by Vehicle"
                    adp = New OleDbDataAdapter(st, cn)
                    Dim dspur As New DataSet
                    Dim salpu As Integer
                    salpu = adp.Fill(dspur, "cha")
                    If Not salpu = 0 Then
                        mc(i).fd9 = dspur.Tables("cha").Rows(0).Item(0).ToString
                        mc(i).fd10 = CDbl(dspur.Tables("cha").Rows(0).Item(1).ToString)
                        mc(i).fd11 = CDbl(dspur.Tables("cha").Rows(0).Item(2).ToString)
                    Else
                        ' A voucher found in neither table prints with a blank vehicle and zero
                        ' quantity and rate.
                        mc(i).fd9 = ""
                        mc(i).fd10 = 0
                        mc(i).fd11 = 0
                    End If
                End If

            Next i
            Dim k%
            For k = 0 To cnt - 1
                If k = 0 Then
                    ' The balance is fd5 minus fd6, carried forward. For example, row 0 with 100
                    ' and 40 gives 60, and row 1 with 0 and 25 gives 35.
                    mc(k).fd8 = mc(k).fd5 - mc(k).fd6

                Else
                    mc(k).fd8 = mc(k - 1).fd8 + mc(k).fd5 - mc(k).fd6
                End If

            Next k

            Dim j As Integer

            For j = 0 To cnt - 1

                ' OleDb binds "?" by position, so the five parameters must be added in placeholder
                ' order: fd1, name, address, fd7, vehicle.
                st = "INSERT INTO WheatLedgerPrint VALUES(?,?,?,?," & mc(j).fd0 & ",?," & CStr(mc(j).fd10) & "," & CStr(mc(j).fd11) & "," & CStr(mc(j).fd5) & "," & CStr(mc(j).fd6) & "," & CStr(mc(j).fd8) & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", mc(j).fd1)
                cmd.Parameters.AddWithValue("?", bNam.Text)
                cmd.Parameters.AddWithValue("?", bAdd.Text)
                cmd.Parameters.AddWithValue("?", mc(j).fd7)
                cmd.Parameters.AddWithValue("?", mc(j).fd9)
                cmd.ExecuteNonQuery()
            Next j
            ' Every row gets the same period text in Note1.
            st = "Update WheatLedgerPrint set Note1='Period: " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery
            st = "select * from WheatLedgerPrint"
            ' stPrint and Type are assigned before RepotPRINT is created.
            stPrint = st
            Type = "AttaPartyLedger"
            Dim disp As New RepotPRINT
            disp.Show()

        Catch ex As Exception
            ' There is no transaction, so rows inserted before an error stay in WheatLedgerPrint.
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGST ii,SaleMasterATTAGST mm where mm.Invoice=ii.Invoice  order by ii.Invoice"

        ' This lists invoices at master level, one row per invoice.
        st = "select  Invoice, Invoice_Date, Buyer, Vehicle, Discount, TaxableAmt, AmtAfterTax,  NetAmt  from SaleMasterATTAGST order by Invoice"
        showItem(st)
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGST ii,SaleMasterATTAGST mm where mm.Invoice=ii.Invoice and cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by ii.Invoice"

        ' This is the same master-level list limited to the date range.
        st = "select  Invoice, Invoice_Date, Buyer, Vehicle, Discount, TaxableAmt, AmtAfterTax,  NetAmt  from SaleMasterATTAGST where cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by Invoice"
        showItem(st)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        pur_gb1.Visible = False
        ' This lists item rows joined with master fields, keeping only those with nonzero
        ' TotalTax.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGST ii,SaleMasterATTAGST mm where mm.Invoice=ii.Invoice and TotalTax<>0 and  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by ii.Invoice"

        showItem(st)
    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' A bag type is required because it becomes the KgBag filter.
        If sTy.Text = "" Then
            MsgBox("Bag-Type not Selected.")
            Exit Sub
        End If
        pur_gb1.Visible = False
        ' Quotes are doubled so a bag type containing an apostrophe stays a valid literal. Rows
        ' are ordered by date, then invoice.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAGST ii,SaleMasterATTAGST mm where mm.Invoice=ii.Invoice and  KgBag='" & sTy.Text.Replace("'", "''") & "' and  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Invoice_Date),ii.Invoice"
        showItem(st)
    End Sub
End Class
