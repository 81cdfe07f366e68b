' Builds and shows a printable ledger statement, imports dealers as new ledgers, and fills the
' ledger and group lists on the LedgerEntry form. Printing copies the chosen ledger's vouchers for
' the date range from its own L<id> table into a scratch LedgerPrint table. It then expands
' journal vouchers into item and charge lines and stamps the period, heading, opening and closing
' balances onto the rows. Finally it binds the result to the grid and opens RepotPRINT. All
' handlers share the connection cn and the fields st, cmd, adp and r, so each query overwrites the
' previous one's text and adapter. DealerCreate creates L<id> tables with the column layout that
' print_Click reads, with Debit and Credit at positions 5 and 6.
Imports System.Data.OleDb
Partial Public Class LedgerEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in one pass: date gate, ledger lookup, rebuilding LedgerPrint,
    ''' expanding journal lines, then balances and display. The order matters because the later
    ''' updates apply to every row already in LedgerPrint, so all rows must be inserted before them.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Dim today As Long
        Dim nowDate As String
        Dim nowMonth As String
        ' The year padded to four digits and the month and day padded to two are joined into an
        ' eight-digit yyyymmdd number. For example, month 7 and day 5 end in ...0705, so plain
        ' numeric comparison follows calendar order.
        nowDate = Format(Now.Year, "0000")
        nowMonth = Format(Now.Month, "00")
        today = CLng(nowDate + nowMonth + Format(DateAndTime.Now.Day, "00"))
        ' Below the lower threshold the process ends at once through Environment.Exit, before the
        ' Try below is entered.
        If today < 20200401 Then
            Dim thank As New Developer
            MsgBox("Software is out of financial year. Check Date Immediately.")
            Environment.Exit(0)
        End If

        ' The later threshold is checked first, so a date past it exits. A date past only the
        ' earlier threshold shows the warning dialog and then continues to print.
        If today >= 20260401 Then
            Dim thank As New Developer
            thank.mes.Text = "Software Has Been Expired. Renew Immediately."
            thank.ShowDialog()
            Environment.Exit(0)
        ElseIf today >= 20260301 Then
            Dim thank As New Developer
            thank.mes.Text = "Software will be expired very soon permanently. Renew Immediately."
            thank.ShowDialog()
        End If
        Try
            ' An empty ledger name, or one that LedgerId maps to 0, stops here before any table is
            ' touched, so LedgerPrint keeps its previous contents.
            If leg.Text = "" Then
                MsgBox("Select Ledger  Name.")
                Exit Sub
            End If
            Dim k As Integer
            k = LedgerId(leg.Text)
            If k = 0 Then
                MsgBox("Select Ledger Correctly.")
                Exit Sub
            End If
            ' The id is kept in idno because the voucher queries below build the table name L<id>
            ' from its text.
            idno.Text = k
            st = "select * from L" & k & " order by cdate(VDate),VNo"
            ' Only this second text is passed to dispVoucher; it selects the ledger's vouchers
            ' between the two picker dates, ordered by date and then voucher number.
            st = "SELECT * from L" + idno.Text + " where cdate(vDate) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "')  order by cdate(vDate),VNo"
            dispVoucher(st)
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' LedgerPrint is emptied on every print, so it only ever holds the current report.
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Copies the range's rows into LedgerPrint by position, so LedgerPrint's leading
            ' columns must match the L<id> layout.
            st = "insert into LedgerPrint SELECT * from L" + idno.Text + " where cdate(vDate) between cdate(?) and cdate(?)  order by cdate(vDate)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            r = cmd.ExecuteNonQuery()
            ' When the range has no vouchers, a single zero row dated at the range end is added.
            ' This gives the later Period, heading and balance updates a row to land on, and makes
            ' row 0 exist when closing totals are read.
            If r = 0 Then
                st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp2.Text)
                cmd.ExecuteNonQuery()
            End If

            Dim ds As New DataSet

            ' Picks the purchase and sale journal rows whose name ends in PADDY or RICE; only
            ' these get item and charge lines expanded under them.
            st = "select * from LedgerPrint where (Lname like '%PADDY' OR Lname like '%RICE') and (vType='Purchase Journal' or vType='Sale Journal')"
            adp = New OleDbDataAdapter(st, cn)
            Dim rInv As Integer = adp.Fill(ds, "INV")
            Try
                ' Any error inside this loop that is not caught locally jumps to the outer empty
                ' Catch, which ends the expansion silently while the report carries on.
                For j As Integer = 0 To rInv - 1
                    Dim vouNo As Integer = Val(ds.Tables("INV").Rows(j).Item(0).ToString)
                    Dim vDate As String = ds.Tables("INV").Rows(j).Item(1).ToString
                    Dim Lname As String = ds.Tables("INV").Rows(j).Item(3).ToString
                    ' Column 4 is the voucher type the query above filtered on, and the branches
                    ' below compare it with the journal names.
                    Dim Remark As String = ds.Tables("INV").Rows(j).Item(4).ToString
                    Dim ds1 As New DataSet
                    Dim r1 As Integer = 0
                    Try

                        ' The type and name choose the item table: paddy purchases, rice or husk
                        ' sales, and rice purchases each have their own master and item tables,
                        ' linked through vNo. Any other combination leaves r1 at 0, so no item
                        ' lines are added.
                        If Remark = "Purchase Journal" And Lname.Contains("PADDY") Then
                            st = "select Commodity,Amount from PaddyItem where Receipt_NO=(select Receipt_NO from PaddyMaster where vNo=" & vouNo & ")"
                        ElseIf Remark = "Sale Journal" And (Lname.Contains("RICE") Or Lname.Contains("HUSK")) Then
                            st = "select Commodity,NetAmt,BrandName from SaleItem where Challan=(select Challan from SaleMaster where vNo=" & vouNo & ")"
                        ElseIf Remark = "Purchase Journal" And Lname.Contains("RICE") Then
                            st = "select Commodity,NetAmt,BrandName from PurchaseRiceItem where Challan=(select Challan from PurchaseRiceMaster where vNo=" & vouNo & ")"
                        Else
                            Exit Try
                        End If
                        adp = New OleDbDataAdapter(st, cn)
                        r1 = adp.Fill(ds1, "INV")
                    Catch ex As Exception
                    End Try
                    ' Each item's text is the commodity, the brand if present, and the amount
                    ' formatted to two decimals, so Val("1250.5") becomes Rs.1250.50.
                    For i As Integer = 0 To r1 - 1
                        Dim Amount, Com, Brand As String
                        Com = ds1.Tables("INV").Rows(i).Item(0).ToString
                        Amount = ds1.Tables("INV").Rows(i).Item(1).ToString
                        Brand = ""
                        ' PaddyItem is queried for only two columns, so reading column 2 throws
                        ' for paddy vouchers and Brand stays empty.
                        Try
                            Brand = ", " + ds1.Tables("INV").Rows(i).Item(2).ToString
                        Catch ex As Exception
                        End Try
                        ' The first item replaces the name on every LedgerPrint row with this vNo.
                        ' Further items become extra rows with zero Debit and Credit, so they
                        ' appear on the statement without changing any total.
                        If i = 0 Then
                            st = "update LedgerPrint set Lname=? where vNo=" & vouNo
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", Com & Brand & " - Rs." & Format(Val(Amount), "0.00"))
                            cmd.ExecuteNonQuery()
                        Else
                            st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vouNo & ",?,?,?,0,0)"
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", vDate)
                            cmd.Parameters.AddWithValue("?", Com & Brand & " - Rs." & Format(Val(Amount), "0.00"))
                            cmd.Parameters.AddWithValue("?", Remark)
                            cmd.ExecuteNonQuery()
                        End If
                    Next
                    Dim ds2 As New DataSet
                    Dim r2 As Integer = 0
                    ' Only rice purchases and rice or husk sales carry extra charges; every other
                    ' voucher leaves r2 at 0.
                    Try
                        If Remark = "Purchase Journal" And Lname.Contains("RICE") Then
                            st = "select mm.Vehicle,OtherCharge,OtherChargeAmt,OtherCharge2,OtherChargeAmt2,OtherCharge3,OtherChargeAmt3 from PurchaseRiceMaster mm  where vNo=" & vouNo
                        ElseIf Remark = "Sale Journal" And (Lname.Contains("RICE") Or Lname.Contains("HUSK")) Then
                            st = "select mm.Vehicle,OtherCharge,OtherChargeAmt,OtherCharge2,OtherChargeAmt2,OtherCharge3,OtherChargeAmt3 from SaleMaster mm  where vNo=" & vouNo
                        Else
                            Exit Try
                        End If
                        adp = New OleDbDataAdapter(st, cn)
                        r2 = adp.Fill(ds2, "INV")
                    Catch ex As Exception
                    End Try
                    ' A nonzero row count converts to True. Only the first master row is read, and
                    ' its three charge name and amount pairs sit in columns 1 to 6.
                    If r2 Then
                        Dim Other, OtherAmt As String
                        Dim Other2, OtherAmt2 As String
                        Dim Other3, OtherAmt3 As String
                        Dim Amount As String
                        Other = ds2.Tables("INV").Rows(0).Item(1).ToString
                        OtherAmt = ds2.Tables("INV").Rows(0).Item(2).ToString
                        ' Val of the amount converts to Boolean, so a charge line is added only
                        ' when its amount is nonzero. Each insert has its own Try, so one failing
                        ' charge does not stop the next.
                        If Val(OtherAmt) Then
                            Lname = Other
                            Amount = OtherAmt
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vouNo & ",?,?,?,0,0)"
                                cmd = New OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vDate)
                                cmd.Parameters.AddWithValue("?", Lname & " - Rs." & Format(Val(Amount), "0.00"))
                                cmd.Parameters.AddWithValue("?", Remark)
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                        End If
                        Other2 = ds2.Tables("INV").Rows(0).Item(3).ToString
                        OtherAmt2 = ds2.Tables("INV").Rows(0).Item(4).ToString
                        If Val(OtherAmt2) Then
                            Lname = Other2
                            Amount = OtherAmt2
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vouNo & ",?,?,?,0,0)"
                                cmd = New OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vDate)
                                cmd.Parameters.AddWithValue("?", Lname & " - Rs." & Format(Val(Amount), "0.00"))
                                cmd.Parameters.AddWithValue("?", Remark)
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                        End If

                        Other3 = ds2.Tables("INV").Rows(0).Item(5).ToString
                        OtherAmt3 = ds2.Tables("INV").Rows(0).Item(6).ToString
                        If Val(OtherAmt3) Then
                            Lname = Other3
                            Amount = OtherAmt3
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vouNo & ",?,?,?,0,0)"
                                cmd = New OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vDate)
                                cmd.Parameters.AddWithValue("?", Lname & " - Rs." & Format(Val(Amount), "0.00"))
                                cmd.Parameters.AddWithValue("?", Remark)
                                cmd.ExecuteNonQuery()
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Next
            Catch ex As Exception
            End Try
            ' From here the updates have no Where clause, so each value is stamped onto all rows,
            ' including the expanded item and charge lines.
            st = "update LedgerPrint set Period=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text + " To " + dp2.Text)
            cmd.ExecuteNonQuery()

            Dim head As String
            ' A ledger whose name contains C/A, OD or Cash is headed as a book, so a name X
            ' becomes "X Book" with an empty Type. All other ledgers get the type Ledger Account.
            If leg.Text.Contains("C/A") Or leg.Text.Contains("OD") Or leg.Text.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger=?,Type=''"
                head = leg.Text + " Book"
            Else
                st = "update LedgerPrint set HeadLedger=?,Type='Ledger Account'"
                head = leg.Text
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", head)
            cmd.ExecuteNonQuery()
            Dim ds3 As New DataSet
            Dim ledDr, ledCr As Double
            ledDr = 0
            ledCr = 0
            ' Reads the ledger's own record. Its columns 8 and 9 are added to the opening totals;
            ' with no match, both stay 0.
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", leg.Text)
            Dim ds4 As New DataSet
            r = adp.Fill(ds4, "cha")
            If r Then
                Dim Group As String
                Group = ds4.Tables("cha").Rows(0).Item(7).ToString
                ' Assigning the text to a Double converts it, so a non-numeric value throws and
                ' ends the print through the outer Catch.
                ledDr = ds4.Tables("cha").Rows(0).Item(8).ToString
                ledCr = ds4.Tables("cha").Rows(0).Item(9).ToString
            End If

            ds3 = New DataSet
            ' Sums Debit (column 5) and Credit (column 6) of every voucher dated before the range
            ' start, to carry them into the opening balance.
            st = "SELECT * from L" & k & " where cdate(vDate)< cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            r = adp.Fill(ds3, "INV")
            Dim opDr, opCr As Double
            opDr = 0
            opCr = 0
            For i As Integer = 0 To r - 1
                opDr = opDr + Val(ds3.Tables("INV").Rows(i).Item(5).ToString)
                opCr = opCr + Val(ds3.Tables("INV").Rows(i).Item(6).ToString)
            Next
            opDr = opDr + ledDr
            opCr = opCr + ledCr
            Dim total As Double
            ' Example: prior debits 500 and credits 200 with zero ledger figures give a total of
            ' 300, written as OpenDrCr 'Cr' with OpenDebit 300. If grp contains Expenses, the sign
            ' flips to -300, which is written as 'Dr' with OpenCredit 300.
            total = opDr - opCr
            If grp.Text.Contains("Expenses") Then
                total = -(total)
            End If
            ' A zero total falls into the Else branch, so an empty opening shows as 'Dr' with both
            ' amounts 0.
            If total > 0 Then
                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & total & ",OpenCredit=0"
            Else
                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(total)
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.ExecuteNonQuery()
            ledDr = 0
            ledCr = 0
            Try
                ' When the ledger's stored OpenDate is on or after the range start, its stored
                ' figures replace the computed opening. The value read from column 7 is what gets
                ' written back as OpenDate.
                st = "select * from Ledger where LName=? and cdate(?)<=cdate(OpenDate) "
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", leg.Text)
                adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                Dim ds5 As New DataSet
                r = adp.Fill(ds5, "cha")
                If r Then
                    Dim Group As String
                    Group = ds5.Tables("cha").Rows(0).Item(7).ToString
                    ledDr = ds5.Tables("cha").Rows(0).Item(8).ToString
                    ledCr = ds5.Tables("cha").Rows(0).Item(9).ToString
                    ' The stored figures are applied only when at most one of them is nonzero;
                    ' when both are nonzero the block exits and the computed opening stays.
                    If ledDr = 0 And ledCr <> 0 Then
                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & ledCr
                    ElseIf ledCr = 0 And ledDr <> 0 Then
                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & ledDr & ",OpenCredit=0"
                    ElseIf ledCr = 0 And ledDr = 0 Then
                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                    Else
                        Exit Try
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", Group)
                    cmd.ExecuteNonQuery()
                End If

            Catch ex As Exception
                ' Errors in this override are shown to the user but do not stop the print.
                MsgBox(ex.ToString)
            End Try
            ds3 = New DataSet
            ' Re-reads LedgerPrint after all updates to total the closing balance. Columns 5 and 6
            ' are summed over all rows, while columns 13 and 14 are taken from row 0 only, so they
            ' count once however many rows there are.
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds3, "INV")
            Dim clDr, clCr As Double
            clDr = 0
            clCr = 0
            Try
                For i As Integer = 0 To r - 1
                    clDr = clDr + Val(ds3.Tables("INV").Rows(i).Item(5).ToString)
                    clCr = clCr + Val(ds3.Tables("INV").Rows(i).Item(6).ToString)
                Next
                clDr = clDr + Val(ds3.Tables("INV").Rows(0).Item(13).ToString)
                clCr = clCr + Val(ds3.Tables("INV").Rows(0).Item(14).ToString)
            Catch ex As Exception
            End Try
            Dim lt As Double
            ' Example: debits 800 and credits 1000 give lt = -200, which takes the Else branch and
            ' writes CloseDrCr 'Cr' with CloseDebit 200. A positive lt is written as 'Dr' with
            ' CloseCredit, and zero lands in the Else branch.
            lt = clDr - clCr
            If lt > 0 Then
                st = "update LedgerPrint set CloseDrCr='Dr',CloseDebit=0,CloseCredit=" & Math.Abs(lt)
            Else
                st = "update LedgerPrint set CloseDrCr='Cr',CloseDebit=" & Math.Abs(lt) & ",CloseCredit=0"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Type and stPrint are shared fields, left set to the final ordering query before
            ' RepotPRINT is shown.
            Type = "Ledger"
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            Dim dsShow As New DataSet
            dg1.DataSource = dsShow
            ' The count shown in co includes any expanded item, charge and placeholder rows.
            r = adp.Fill(dsShow, "cha")
            co.Text = r
            dg1.DataSource = dsShow
            dg1.DataMember = "cha"
            Dim obj As New RepotPRINT
            obj.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on success and on failure, so cn is closed after every print that passes the
            ' date gate.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies every dealer from an ODBC data source into Ledger as a new ledger, creating each
    ''' one's empty voucher table L&lt;id&gt; right after its Ledger row.
    ''' </summary>
    Private Sub DealerCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DealerCreate.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim da As Odbc.OdbcDataAdapter
            Dim odbccon As Odbc.OdbcConnection
            Dim con As String
            con = "Dsn=quavivia"
            ' The ODBC connection is not opened here; the data adapter's Fill opens and closes it
            ' itself.
            odbccon = New Odbc.OdbcConnection(con)
            da = New Odbc.OdbcDataAdapter
            Dim ds As DataSet
            Dim r1, i As Integer
            Dim extra As Double
            con = "select * from Dealer order by Dname"
            da = New Odbc.OdbcDataAdapter(con, odbccon)
            ds = New DataSet
            Dim rDealer As Integer
            rDealer = da.Fill(ds, "cha")
            extra = 0
            For i = 0 To rDealer - 1
                ' Each dealer has its own Try with an empty Catch, so a dealer that fails is
                ' skipped silently and the rest are still imported.
                Try
                    Dim dealer, StateCode, GSTIN As String
                    Dim Lname, Cat, Group, State As String
                    ' The ledger name is the dealer name followed by the column 0 identifier,
                    ' minus its first six characters, in brackets. An identifier shorter than six
                    ' characters makes Substring throw, which skips that dealer.
                    Lname = ds.Tables("cha").Rows(i).Item(2).ToString + "(" + ds.Tables("cha").Rows(i).Item(0).ToString.Substring(6) + ")"
                    dealer = ds.Tables("cha").Rows(i).Item(2).ToString
                    StateCode = ds.Tables("cha").Rows(i).Item(1).ToString
                    GSTIN = ds.Tables("cha").Rows(i).Item(0).ToString
                    Dim iss As Integer
                    iss = 0
                    ' The new id is one past the current maximum IDno. When Ledger is empty, Max
                    ' returns null, which reads back as an empty string, so the id is 1. The id is
                    ' recomputed for each dealer, so each insert sees the previous one.
                    Dim stMax As String = "select max(IDno) from Ledger"
                    adp = New OleDbDataAdapter(stMax, cn)
                    ds1 = New DataSet
                    r = adp.Fill(ds1, "cha")
                    If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                        iss = 1
                    Else
                        Dim id As Integer
                        id = Val(ds1.Tables("cha").Rows(0).Item(0).ToString) + 1
                        iss = id
                    End If
                    Group = "M.R.Dealer"
                    State = "M.R.Dealer"
                    ' Values go in column order: id, name, group, state, identifier, dealer name,
                    ' state code, the opDat date, two zero amounts and an empty text. print_Click
                    ' reads positions 7, 8 and 9 of this layout.
                    st = "insert into Ledger values(" & iss & ",?,?,?,?,?,?,?,0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", Lname)
                    cmd.Parameters.AddWithValue("?", Group)
                    cmd.Parameters.AddWithValue("?", State)
                    cmd.Parameters.AddWithValue("?", GSTIN)
                    cmd.Parameters.AddWithValue("?", dealer)
                    cmd.Parameters.AddWithValue("?", StateCode)
                    cmd.Parameters.AddWithValue("?", opDat.Text)
                    cmd.ExecuteNonQuery()
                    ' This column order matters because print_Click copies the table into
                    ' LedgerPrint by position and reads Debit and Credit at positions 5 and 6.
                    st = "Create table L" & iss & "(vNo number primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit Number,Credit Number,Remark Text)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Binds all Ledger columns to the grid and lists the names from column 1, the name position in
    ''' the Ledger insert above, in legL; the row count goes to both co2 and co.
    ''' </summary>
    Private Sub sho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sho.Click
        coL.Visible = True
        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds11 As New DataSet
        dg1.DataSource = ds11
        r = adp.Fill(ds11, "cha")
        co2.Text = r
        legL.Items.Clear()
        For i As Integer = 0 To r - 1
            legL.Items.Add(ds11.Tables("cha").Rows(i).Item(1).ToString)
        Next
        co.Text = r
        dg1.DataSource = ds11
        dg1.DataMember = "cha"
    End Sub

    ''' <summary>
    ''' Lists every ledger in legL and leg, and every group in grpL, with their counts in co2 and co1.
    ''' </summary>
    Private Sub showall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles showall.Click
        ' Both lists are cleared before refilling, so repeated clicks do not duplicate entries.
        st = "select LName from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds11 As New DataSet
        r = adp.Fill(ds11, "cha")
        co2.Text = r
        legL.Items.Clear()
        leg.Items.Clear()
        For i As Integer = 0 To r - 1
            legL.Items.Add(ds11.Tables("cha").Rows(i).Item(0).ToString)
            leg.Items.Add(ds11.Tables("cha").Rows(i).Item(0).ToString)
        Next
        ' UNION merges the group names used by ledgers with those defined in LGroup and drops
        ' duplicates; "order by 1" sorts on that single column.
        st = "select gName from Ledger union select LGroup from LGroup order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds11 = New DataSet
        r = adp.Fill(ds11, "cha")
        co1.Text = r
        grpL.Items.Clear()
        For i As Integer = 0 To r - 1
            grpL.Items.Add(ds11.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

End Class
