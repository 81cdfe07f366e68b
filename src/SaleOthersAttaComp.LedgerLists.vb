' Builds a printable ledger for the buyer named in bNam and opens it in a report form. The handler
' reads the buyer's own table L<id>, then looks up each voucher's vehicle, quantity and rate in
' the atta sale tables. It adds a running balance, writes every row into WheatLedgerPrint, and
' hands that table's query to RepotPRINT through stPrint and Type. The other buttons build
' sale-item queries (all, by date range, taxed only, by bag type) and pass them to showItem. All
' handlers reuse the shared cn, cmd, adp and st, and each assigns st before using it.
Imports System.Data.OleDb
Partial Public Class SaleOthersAttaComp
    Inherits System.Windows.Forms.Form

#Region "New Print Button"
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        ' The buyer name is required because LedgerId resolves the ledger table from it.
        If bNam.Text = "" Then
            MsgBox("Empty Buyer.")
            Exit Sub
        End If
        Dim ds1 As New DataSet
        Try


            ' Opens the connection only when closed; the Finally block closes it whether or not an
            ' error occurs.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Clears earlier print rows so the report holds only this buyer's ledger.
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            Dim l1 As Integer
            Dim ds11 As DataSet
            Dim i As Integer
            Dim pd1 As Integer
            Dim lg() As ledg
            Dim Bid As Integer = LedgerId(bNam.Text)
            ' The table name comes from the buyer id, e.g. id 12 reads L12; cdate sorts the date
            ' text chronologically, and voucher number orders entries within a day.
            st = "SELECT * from L" & Bid & " order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim l As Integer = adp.Fill(ds, "cha")
            ' ReDim lg(l) creates l+1 slots, but only 0 to l-1 are filled and used.
            ReDim lg(l)
            For lup As Integer = 0 To l - 1
                ' Resets the structure so no value carries over from the previous voucher.
                lg(lup) = Nothing
                lg(lup).fd0 = ds.Tables("cha").Rows(lup)(0).ToString 'vno
                lg(lup).fd1 = ds.Tables("cha").Rows(lup)(1).ToString 'vdate
                lg(lup).fd2 = ds.Tables("cha").Rows(lup)(2).ToString   'vnature
                lg(lup).fd3 = ds.Tables("cha").Rows(lup)(3).ToString 'against
                lg(lup).fd4 = ds.Tables("cha").Rows(lup)(4).ToString 'narr
                lg(lup).fd5 = Format(Val(ds.Tables("cha").Rows(lup)(5).ToString), "0.000") 'drs
                lg(lup).fd6 = Format(Val(ds.Tables("cha").Rows(lup)(6).ToString), "0.000") 'crs
                lg(lup).fd7 = ds.Tables("cha").Rows(lup)(7).ToString  'ptype
                lg(lup).fd8 = 0

                ' The voucher number is inserted unquoted, so it must be numeric. Grouping by
                ' Vehicle can return several rows, and only the first is kept.
                st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAComp mm, SaleItemATTAComp ii where mm.Invoice=ii.Invoice  and VNo=" & lg(lup).fd0 & " group by Vehicle"
                adp = New OleDbDataAdapter(st, cn)
                ds11 = New DataSet
                l1 = adp.Fill(ds11, "cha")
                If l1 <> 0 Then
                    lg(lup).fd9 = ds11.Tables("cha").Rows(0)(0).ToString   'vehi
                    lg(lup).fd10 = ds11.Tables("cha").Rows(0)(1).ToString 'qty
                    lg(lup).fd11 = ds11.Tables("cha").Rows(0)(2).ToString 'rate
                Else
                    ' A voucher with no matching sale gets a blank vehicle and zero quantity and
                    ' rate.
                    lg(lup).fd9 = ""
                    lg(lup).fd10 = 0
                    lg(lup).fd11 = 0
                End If
            Next

            ' Running balance is debit minus credit added to the previous balance, e.g. 100-40
            ' gives 60, then 0-25 gives 35.
            For i = 0 To l - 1
                If i = 0 Then

                    lg(i).fd8 = (lg(i).fd5 - lg(i).fd6)
                Else
                    lg(i).fd8 = lg(i - 1).fd8 + lg(i).fd5 - lg(i).fd6
                End If
            Next

            For pd1 = 0 To l - 1
                ' OleDb binds ? placeholders by position, so the AddWithValue calls below must
                ' stay in the order date, buyer, address, ptype, vehicle; the other numbers are
                ' concatenated directly.
                st = "INSERT INTO WheatLedgerPrint VALUES(?,?,?,?," & lg(pd1).fd0 & _
               ",?," & lg(pd1).fd10 & "," & lg(pd1).fd11 & "," & lg(pd1).fd5 & "," & lg(pd1).fd6 & _
               "," & lg(pd1).fd8 & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vDate", lg(pd1).fd1)
                cmd.Parameters.AddWithValue("@Buyer", bNam.Text)
                cmd.Parameters.AddWithValue("@Address", bAdd.Text)
                cmd.Parameters.AddWithValue("@PType", lg(pd1).fd7)
                cmd.Parameters.AddWithValue("@Vehicle", lg(pd1).fd9)
                cmd.ExecuteNonQuery()
            Next
            st = "select * from WheatLedgerPrint"
            stPrint = st
            ' The report form reads stPrint and Type to choose its data and layout.
            [Type] = "AttaPartyLedger"
            Dim objt As New RepotPRINT
            objt.Show()
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
#End Region

#Region "ShowAll"
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAComp ii,SaleMasterATTAComp mm where mm.Invoice=ii.Invoice  order by ii.Invoice"
        showItem(st)
    End Sub
#End Region

#Region "DateWise"
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pur_gb1.Visible = False
        ' Both picker texts are converted by cdate inside the query, and between includes both end
        ' dates.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAComp ii,SaleMasterATTAComp mm where mm.Invoice=ii.Invoice and cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by ii.Invoice"
        showItem(st)
    End Sub
#End Region

#Region "DateWise with TAX"
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        pur_gb1.Visible = False
        ' TotalTax<>0 limits the list to invoices that carry tax.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAComp ii,SaleMasterATTAComp mm where mm.Invoice=ii.Invoice and TotalTax<>0 and  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by ii.Invoice"
        showItem(st)
    End Sub
#End Region

#Region "Only Atta"
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        If sTy.Text = "" Then
            MsgBox("Bag-Type not Selected.")
            Exit Sub
        End If

        pur_gb1.Visible = False
        ' Doubling apostrophes keeps a bag type like 50'kg inside the string literal; results are
        ' ordered by date, then invoice.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo  from SaleItemATTAComp ii,SaleMasterATTAComp mm where mm.Invoice=ii.Invoice and  KgBag='" & sTy.Text.Replace("'", "''") & "' and  cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')   order by cdate(Invoice_Date),ii.Invoice"
        showItem(st)
    End Sub
#End Region

End Class
