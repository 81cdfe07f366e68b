Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Partial Public Class SaleOthersAtta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the bill-due report from SaleMasterATTA. SalePrint is emptied, then filled with one
    ''' summed row per credit buyer. Each buyer's period credits are then summed from that buyer's
    ''' own ledger table and subtracted to give the amount due. Finally every row is stamped with a
    ''' remark and the period, and RepotPRINT is opened with Type "BillDue".
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Type = "BillDue"
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Only invoices with at least one SaleItemATTA row count, and Cash-ledger and "Direct
            ' Sale" invoices are left out. The date texts are placed inside the SQL as literals,
            ' so they must be text that cdate can read as a date.
            st = "insert into SalePrint(Buyer,NetAmt) select Buyer,sum(NetAmt) from SaleMasterATTA mm where cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.Invoice in (select Invoice from SaleItemATTA) and Ledger<>'Cash' AND Buyer<>'Direct Sale'  group by Buyer"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim ds0, ds4 As DataSet
            Dim n As Integer
            Dim s3 As String
            n = adp.Fill(ds, "cha")
            Dim dg5 As Double
            Dim l As Integer
            For i As Integer = 0 To n - 1
                s3 = ds.Tables("cha").Rows(i).Item(0).ToString
                dg5 = ds.Tables("cha").Rows(i).Item(1).ToString
                l = LedgerId(s3)
                ' LedgerId returns 0 when no ledger matches. GoTo jh jumps to Next, so that buyer
                ' keeps a SalePrint row with NetAmt only.
                If l = 0 Then
                    MsgBox(s3 & " invalid Ledger.") : GoTo jh
                End If
                If cn.State = ConnectionState.Closed Then cn.Open()
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' The table name is built from the ledger id, so ledger 12 is read from table L12.
                st = "insert into LedgerPrint SELECT * from L" & l & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
                ' If the period has no entries, LedgerPrint gets one zero row dated at the end
                ' date, so it is not left empty.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim OB, OBG, dr, cr, pop As Double

                ' OB and OBG stay 0 in this method, so adding them to the totals below leaves the
                ' sums unchanged.
                ds0 = New DataSet : OB = 0 : OBG = 0
                ds4 = New DataSet
                ds0 = New DataSet
                st = "SELECT * from L" & l & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds0, "INV")
                dr = 0 : cr = 0
                For j As Integer = 0 To r - 1
                    ' Items 5 and 6 are read as debit and credit by position. Val turns a blank
                    ' cell into 0.
                    dr = dr + Val(ds0.Tables("INV").Rows(j).Item(5).ToString)
                    cr = cr + Val(ds0.Tables("INV").Rows(j).Item(6).ToString)
                Next
                dr = dr + OB : cr = cr + OBG
                ' The amount due is the summed NetAmt less the credits in the period. For example,
                ' 10000 billed with 6500 credited gives 3500.
                pop = dg5 - cr
                st = "Update SalePrint set NetAmt=" & dg5 & ",LessAmt=" & cr & ",Amount=" & pop & " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", s3)
                cmd.ExecuteNonQuery()

jh:
            Next
            ' Runs after the loop and has no WHERE clause, so every SalePrint row gets these
            ' values, including rows for buyers without a ledger.
            st = "update SalePrint set Remark='Dues from Rice-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Type = "BillDue"
            st = "Select * from SalePrint order by Buyer"
            ' stPrint holds the report query and Type the report kind. Both are set before the
            ' report form is created.
            stPrint = st

            Dim thisList As New RepotPRINT
            thisList.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            ' Finally closes the shared connection whether the report ran or failed.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Prints the party ledger for the buyer in bNam. An opening balance is worked out first, then
    ''' the period entries follow with a running balance. Each entry is matched to sale details by
    ''' voucher number, and all rows are written to WheatLedgerPrint for the "AttaPartyLedger"
    ''' report.
    ''' </summary>
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        If bNam.Text = "" Then MsgBox("Empty Buyer.") : Exit Sub

        Dim i As Integer
        i = LedgerId(bNam.Text)
        ' i holds the ledger id until the loop further down reuses it as a row index. Because of
        ' that, both L-table queries must stay above that loop.
        If i = 0 Then MsgBox("Select Ledger Correctly.") : Exit Sub
        Dim DsOBG, dSF As DataSet, ds As New DataSet
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            'obg Balance
            Dim OB, OBG As Double
            Dim OBstr As String
            DsOBG = New DataSet : OB = 0 : OBG = 0
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", bNam.Text)
            dSF = New DataSet
            r = adp.Fill(dSF, "cha")
            If r <> 0 Then
                ' Items 8 and 9 of the Ledger row are taken as the opening debit and credit. If no
                ' Ledger row matches, both stay 0.
                OBstr = dSF.Tables("cha").Rows(0).Item(7).ToString : OB = dSF.Tables("cha").Rows(0).Item(8).ToString : OBG = dSF.Tables("cha").Rows(0).Item(9).ToString
            End If
            'obg Balance
            DsOBG = New DataSet
            ' Entries strictly before the start date feed the opening balance.
            st = "SELECT * from L" & i & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(DsOBG, "INV")
            Dim dr0, cr0, ClBal0 As Double
            dr0 = 0 : cr0 = 0
            For j As Integer = 0 To r - 1
                dr0 = dr0 + Val(DsOBG.Tables("INV").Rows(j).Item(5).ToString)
                cr0 = cr0 + Val(DsOBG.Tables("INV").Rows(j).Item(6).ToString)
            Next
            dr0 = dr0 + OB : cr0 = cr0 + OBG
            ' For example, an opening debit of 500 plus 2000 of debits, less 1500 of credits,
            ' gives a balance of 1000.
            ClBal0 = dr0 - cr0
            'End obg Balance

            Dim vty As String = ""
            Dim drA, crA As Double
            drA = 0 : crA = 0
            ' A positive balance is labelled "Cr" and goes in the debit column. Zero or a negative
            ' balance is labelled "Dr", and its absolute value goes in the credit column, so -300
            ' gives crA 300.
            If ClBal0 > 0 Then
                vty = "Cr" : drA = ClBal0
            Else
                vty = "Dr" : crA = Math.Abs(ClBal0)
            End If

            st = "SELECT * from L" & i & "  where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds7 As New DataSet
            Dim c As Integer
            Dim n As Integer
            n = adp.Fill(ds7, "cha")
            Dim wl() As ledg
            ' Slot 0 holds the opening-balance row, and slots 1 to n hold the period entries in
            ' date and voucher order.
            ReDim wl(n + 1)
            wl(0) = Nothing
            wl(0).fd0 = 0
            wl(0).fd1 = dp1.Text
            wl(0).fd2 = vty
            wl(0).fd3 = bNam.Text
            wl(0).fd4 = vty
            wl(0).fd5 = drA
            wl(0).fd6 = crA
            wl(0).fd7 = "Opening Balance"
            wl(0).fd8 = 0
            wl(0).fd9 = ""
            wl(0).fd10 = 0
            wl(0).fd11 = 0
            For i = 0 To n - 1
                wl(i + 1) = Nothing
                wl(i + 1).fd0 = ds7.Tables("cha").Rows(i).Item(0).ToString
                wl(i + 1).fd1 = ds7.Tables("cha").Rows(i).Item(1).ToString
                wl(i + 1).fd2 = ds7.Tables("cha").Rows(i).Item(2).ToString
                wl(i + 1).fd3 = ds7.Tables("cha").Rows(i).Item(3).ToString
                wl(i + 1).fd4 = ds7.Tables("cha").Rows(i).Item(4).ToString
                ' Debit and credit are formatted to three decimals before they are stored.
                wl(i + 1).fd5 = Format(Val(ds7.Tables("cha").Rows(i).Item(5).ToString), "0.000")
                wl(i + 1).fd6 = Format(Val(ds7.Tables("cha").Rows(i).Item(6).ToString), "0.000")
                wl(i + 1).fd7 = ds7.Tables("cha").Rows(i).Item(7).ToString
                wl(i + 1).fd8 = 0
                ' fd0, the voucher number, is matched against VNo in SaleMasterATTA first, then in
                ' the GST tables, then in the GSTBoS tables. The first lookup that returns rows
                ' supplies the vehicle, the summed quantity and the average rate.
                st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTA mm, SaleItemATTA ii where mm.Invoice=ii.Invoice " & " and VNo=" & wl(i + 1).fd0 & " group by Vehicle"
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet
                c = adp.Fill(ds, "cha")
                If c <> 0 Then
                    wl(i + 1).fd9 = ds.Tables("cha").Rows(0).Item(0).ToString
                    wl(i + 1).fd10 = ds.Tables("cha").Rows(0).Item(1).ToString
                    wl(i + 1).fd11 = ds.Tables("cha").Rows(0).Item(2).ToString
                Else
                    st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAGST mm, SaleItemATTAGST ii where mm.Invoice=ii.Invoice " & " and VNo=" & wl(i + 1).fd0 & " group by Vehicle"
                    adp = New OleDbDataAdapter(st, cn)
                    ds = New DataSet
                    c = adp.Fill(ds, "cha")
                    If c <> 0 Then
                        wl(i + 1).fd9 = ds.Tables("cha").Rows(0).Item(0).ToString
                        wl(i + 1).fd10 = ds.Tables("cha").Rows(0).Item(1).ToString
                        wl(i + 1).fd11 = ds.Tables("cha").Rows(0).Item(2).ToString
                    Else
                        st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTAGSTBoS mm, SaleItemATTAGSTBoS ii where mm.Invoice=ii.Invoice " & " and VNo=" & wl(i + 1).fd0 & " group by Vehicle"
                        adp = New OleDbDataAdapter(st, cn)
                        ds = New DataSet
                        c = adp.Fill(ds, "cha")
                        If c <> 0 Then
                            wl(i + 1).fd9 = ds.Tables("cha").Rows(0).Item(0).ToString
                            wl(i + 1).fd10 = ds.Tables("cha").Rows(0).Item(1).ToString
                            wl(i + 1).fd11 = ds.Tables("cha").Rows(0).Item(2).ToString
                        Else
                            ' A voucher with no sale in any of the three table pairs gets a blank
                            ' vehicle and zero quantity and rate.
                            wl(i + 1).fd9 = ""
                            wl(i + 1).fd10 = 0
                            wl(i + 1).fd11 = 0
                        End If
                    End If
                End If
            Next
            ' This is the running balance. Row 0 is its own debit minus credit, and each later row
            ' adds its debit minus credit to the row before. For example, an opening debit of 1000
            ' followed by a 400 credit gives 1000, then 600.
            For i = 0 To n
                If i = 0 Then
                    wl(i).fd8 = wl(i).fd5 - wl(i).fd6
                Else
                    wl(i).fd8 = wl(i - 1).fd8 + wl(i).fd5 - wl(i).fd6
                End If
            Next
            For i = 0 To n
                ' The insert is positional, with 15 values in table column order. The four text
                ' values are bound as ? parameters, and OleDb matches them by position, so the
                ' AddWithValue calls must stay in the order buyer, address, remark, vehicle.
                st = "INSERT INTO WheatLedgerPrint VALUES('" & wl(i).fd1 & "',?,?,?," &
                wl(i).fd0 & ",?," &
                wl(i).fd10 & "," & wl(i).fd11 & "," &
                wl(i).fd5 & "," & wl(i).fd6 & "," & wl(i).fd8 &
                ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", bNam.Text)
                cmd.Parameters.AddWithValue("?", bAdd.Text)
                cmd.Parameters.AddWithValue("?", wl(i).fd7)
                cmd.Parameters.AddWithValue("?", wl(i).fd9)
                cmd.ExecuteNonQuery()
            Next
            ' This has no WHERE clause, so every row gets the period note.
            st = "Update WheatLedgerPrint set Note1='Period: " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()
            st = "select * from WheatLedgerPrint"
            stPrint = st : Type = "AttaPartyLedger"
            Dim thisList As New RepotPRINT
            thisList.Show()

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Shows every SaleMasterATTA invoice in the grid with its amount columns, with no date filter.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
            " from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice " & _
             " order by ii.Invoice"
        st = "select  Invoice, Invoice_Date, Buyer, Vehicle, Discount, TaxableAmt, AmtAfterTax, " &
" NetAmt  from SaleMasterATTA " &
" order by Invoice"
        showItem(st)
    End Sub

    ''' <summary>
    ''' Shows the invoice list limited to invoices dated within the dp1 to dp2 range.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
            " from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') " & _
             " order by ii.Invoice"
        st = "select  Invoice, Invoice_Date, Buyer, Vehicle, " & _
" Discount, TaxableAmt, AmtAfterTax,  NetAmt  from SaleMasterATTA" & _
" where cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') " & _
" order by Invoice"
        showItem(st)
    End Sub

    ''' <summary>
    ''' Shows item rows joined to their invoice, only where TotalTax is not 0, within the period.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        pur_gb1.Visible = False
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
            " from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and TotalTax<>0 and " & _
            " cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') " & _
             " order by ii.Invoice"
        showItem(st)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' An empty bag type stops here, before the grid is changed.
        If sTy.Text = "" Then MsgBox("Bag-Type not Selected.") : Exit Sub
        pur_gb1.Visible = False
        ' Single quotes in the bag type are doubled so they stay inside the SQL string. Rows are
        ' ordered by date, then by invoice.
        st = "select ii.*,Invoice_Date,Buyer,Vehicle,SaudaNo " & _
            " from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and " & _
            " KgBag='" & sTy.Text.Replace("'", "''") & "' and " & _
            " cdate(Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') " & _
             " order by cdate(Invoice_Date),ii.Invoice"
        showItem(st)
    End Sub


End Class
