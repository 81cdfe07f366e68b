' Builds report data for paddy purchase returns in an OLE DB database. Each button fills a scratch
' print table (SalePrint, LedgerPrint, WheatPrint or WheatLedgerPrint) by deleting its old rows
' and inserting fresh ones, then sets the shared stPrint to the final query and Type to a report
' kind before opening RepotPRINT. Button12 gathers the suppliers with returns between dp1 and dp2.
' For each one it rebuilds LedgerPrint from that supplier's own L table, works out opening and
' period totals, and writes them back to SalePrint. Button7 lists and totals one commodity's
' return lines in the grid, Button3 prepares a single return voucher, and newPrint builds a
' running-balance ledger for the supplier in rBuy. All handlers share the connection cn and the
' command, adapter, query-text and row-count fields, and those that open cn close it in Finally.
Imports System.Data.OleDb
Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    Private Sub TyNa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TyNa.SelectedIndexChanged
    End Sub

    Private Sub cNam1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNam1.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' LedgerPrint is scratch space shared by every supplier, so it is emptied and rebuilt inside
    ''' the loop, and its totals must be copied into SalePrint before the next supplier overwrites
    ''' it. Any exception ends the whole run and shows the "Already Present." message with the
    ''' exception text.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        Dim ds As DataSet
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' SalePrint is cleared first so the per-supplier rows inserted next are the only rows
            ' the later updates and the report see.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Inserts one row per supplier holding the summed return Amount. Both sides of the
            ' date test go through cdate so the text from dp1 and dp2 compares as dates, and the
            ' two ? markers are bound by position in the order they are added.
            st = "insert into SalePrint(Buyer,NetAmt) select Supplier,sum(Amount) from WheatMasterRetu where  cdate(Return_Dat) between cdate(?) and cdate(?) group by Supplier"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' The rows are sorted by name, so suppliers are processed in name order. n is the
            ' supplier count; with none the loop is skipped and only the heading update runs.
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            Dim n As Integer
            n = adp.Fill(ds, "cha")
            Dim buy As String
            Dim i As Integer
            For i = 0 To n - 1
                buy = ds.Tables("cha").Rows(i).Item(0).ToString()
                ' LedgerId gives the number of the supplier's L table. A result of 0 is treated as
                ' no ledger, so that supplier keeps only its summed return amount and is reported
                ' in a message.
                Dim lid As Integer = LedgerId(buy)
                If lid = 0 Then
                    MsgBox(buy & " invalid Ledger.")
                Else
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    st = "delete from LedgerPrint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    ' The table name is built from the id because each ledger has its own L table.
                    ' SELECT * relies on LedgerPrint having the same column layout as the L
                    ' tables.
                    st = "insert into LedgerPrint SELECT * from L" & lid & " where cdate(vDate) between cdate(?) and cdate(?)  order by cdate(vDate)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.Parameters.AddWithValue("?", dp2.Text)
                    r = cmd.ExecuteNonQuery
                    ' When no entries fall in range, a zero placeholder row dated dp2 is added.
                    ' This gives the opening-balance updates below a row to write to, and ensures
                    ' row 0 exists when the totals read the opening columns.
                    If r = 0 Then


                        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,?,'','','',0,0,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", dp2.Text)
                        cmd.ExecuteNonQuery()
                    End If
                    Dim Omon, bal As Double
                    Dim mdate As String
                    Dim dsInv As New DataSet
                    Dim openBal As Double = 0.0
                    Dim closeBal As Double = 0.0
                    ' Columns 7, 8 and 9 of the supplier's Ledger row give a date and two stored
                    ' opening figures, which are added to the brought-forward sums below.
                    st = "select * from Ledger where LName=?"

                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", buy)
                    Dim dsl As New DataSet
                    r = adp.Fill(dsl, "cha")
                    If r <> 0 Then
                        mdate = dsl.Tables("cha").Rows(0).Item(7).ToString()
                        openBal = dsl.Tables("cha").Rows(0).Item(8).ToString()
                        closeBal = dsl.Tables("cha").Rows(0).Item(9).ToString()
                    End If

                    dsInv = New DataSet

                    ' Every entry dated before dp1 is read, and its sixth and seventh columns are
                    ' summed into Omon and bal; Val turns blank values into 0.
                    st = "SELECT * from L" & lid & " where cdate(vDate)< cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    r = adp.Fill(dsInv, "INV")
                    Omon = 0
                    bal = 0
                    Dim j As Integer
                    For j = 0 To r - 1
                        Omon += Val(dsInv.Tables("INV").Rows(j).Item(5).ToString())
                        bal += Val(dsInv.Tables("INV").Rows(j).Item(6).ToString())
                    Next
                    Omon = Omon + openBal
                    bal = bal + closeBal
                    ' Example: an earlier column-5 total of 500 plus a stored 100 gives Omon 600,
                    ' and a column-6 total of 200 plus 0 gives bal 200. The diff of 400 is
                    ' positive, so OpenDrCr becomes 'Cr' with OpenDebit 400. A diff of 0 takes the
                    ' Else branch and stores 'Dr' with credit 0.
                    Dim diff As Double = Omon - bal
                    If diff > 0 Then

                        ' The update has no WHERE clause, so every LedgerPrint row carries the
                        ' same opening figures. The amount is concatenated into the text, while
                        ' the date is bound as a parameter.
                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & diff & ",OpenCredit=0"

                    Else

                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(diff)
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.ExecuteNonQuery()

                    ' These are reset so nothing carries over into the override lookup below.
                    openBal = 0.0
                    closeBal = 0.0
                    Try
                        ' When the ledger's own OpenDate falls on or after dp1, its stored opening
                        ' replaces the computed one and is dated mdat. If both stored figures are
                        ' nonzero, their difference is the opening.
                        st = "select * from Ledger where LName=? and cdate(?)<=cdate(OpenDate) "

                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", buy)
                        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)

                        dsl = New DataSet
                        r = adp.Fill(dsl, "cha")
                        Dim mdat As String
                        If r <> 0 Then
                            mdat = dsl.Tables("cha").Rows(0).Item(7).ToString()
                            openBal = dsl.Tables("cha").Rows(0).Item(8).ToString()
                            closeBal = dsl.Tables("cha").Rows(0).Item(9).ToString()
                            Dim openSet As Boolean = True
                            ' Examples with the stored figures as (openBal, closeBal): 0 and 250
                            ' gives 'Dr' with credit 250; 300 and 0 gives 'Cr' with debit 300; 300
                            ' and 250 gives 'Cr' with debit 50; both 0 clears OpenDrCr and both
                            ' amounts.
                            If openBal = 0.0 And closeBal <> 0.0 Then
                                st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & closeBal
                            Else
                                If closeBal = 0.0 And openBal <> 0.0 Then
                                    st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & openBal & ",OpenCredit=0"
                                Else
                                    If closeBal = 0.0 And openBal = 0.0 Then
                                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                                    ElseIf openBal - closeBal > 0 Then
                                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & (openBal - closeBal) & ",OpenCredit=0"
                                    Else
                                        st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(openBal - closeBal)
                                    End If
                                End If
                            End If

                            If openSet Then
                                cmd = New OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", mdat)
                                cmd.ExecuteNonQuery()
                            End If
                        End If
                    Catch ex As Exception
                        ' A failure in this override only shows the exception. The opening
                        ' computed above stays in LedgerPrint and processing of the supplier
                        ' continues.
                        MsgBox(ex.ToString)
                    End Try


                    dsInv = New DataSet


                    ' Reads the rebuilt ledger in date order to total the period's two amount
                    ' columns.
                    st = "select * from LedgerPrint order by cdate(vDate)"
                    stPrint = st
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(dsInv, "INV")
                    Dim Sum1 As Double = 0.0
                    Dim Sum2 As Double = 0.0
                    Try
                        For j = 0 To r - 1

                            Sum1 += Val(dsInv.Tables("INV").Rows(j).Item(5).ToString())
                            Sum2 += Val(dsInv.Tables("INV").Rows(j).Item(6).ToString())

                        Next
                        ' The opening figures are identical on every row, so adding columns 13 and
                        ' 14 from row 0 once folds them into the sums. If any read fails, the
                        ' empty Catch keeps whatever had been summed up to that point.
                        Sum1 += Val(dsInv.Tables("INV").Rows(0).Item(13).ToString())
                        Sum2 += Val(dsInv.Tables("INV").Rows(0).Item(14).ToString())
                    Catch ex As Exception

                    End Try
                    ' bal1 is the column-6 total minus the column-5 total, opening included; for
                    ' example, Sum1 900 and Sum2 1500 give 600.
                    Dim bal1 As Double = Sum2 - Sum1

                    st = "Update SalePrint set NetAmt=" & Sum1 & ",LessAmt=" & Sum2 & ",Amount=" & bal1 & " where Buyer=?"
                    ' This statement replaces the one built on the line before, so NetAmt receives
                    ' Sum2, LessAmt receives Sum1 and Amount receives their difference. The
                    ' numbers are concatenated into the text, while the buyer name is bound as a
                    ' parameter.
                    st = "Update SalePrint set NetAmt=" & Sum2 & ",LessAmt=" & Sum1 & ",Amount=" & bal1 & " where Buyer=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", buy)
                    cmd.ExecuteNonQuery()


                End If
            Next
            ' The update applies to every SalePrint row, including suppliers without a ledger, so
            ' each row carries the same remark and the "dp1 To dp2" range text.
            st = "update SalePrint set Remark='Dues to Paddy-Party in the Period',BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are both set before RepotPRINT is created and shown.
            Type = "PurDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim ms As New RepotPRINT
            ms.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the return lines for the commodity picked in cNam1 between dp1 and dp2, joining each
    ''' WheatMasterRetu header to its PaddyItem rows by Return_NO. cn is not opened here because the
    ''' adapter's Fill opens and closes a closed connection itself.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If Me.cNam1.Text = "" Then
            MsgBox(" Empty Paddy.")
            Exit Sub

        End If
        st = "select m.Return_NO,Return_Dat,Supplier,i.Commodity,i.Bags,i.Qty,i.Rate,i.Amount,UnderPaddy from WheatMasterRetu m,PaddyItem i where m.Return_NO=i.Return_NO and i.Commodity=? and cdate(Return_Dat) between cdate(?) and cdate(?) order by cdate(Return_Dat),m.Return_NO"  'master table.

        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Me.cNam1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)

        dsDepo = New DataSet
        dg1.DataSource = dsDepo


        r = adp.Fill(dsDepo, "cha")
        ' co displays the number of rows returned by Fill.
        co.Text = r

        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170
        Dim tB, tQ, tA As Double
        tB = 0.0
        tQ = 0.0
        tA = 0.0
        Dim I As Integer
        ' Indexes 4, 5 and 7 are Bags, Qty and Amount in the select list. CDbl requires each of
        ' these values to be numeric text.
        For I = 0 To r - 1
            tB += CDbl(dsDepo.Tables("cha").Rows(I).Item(4).ToString)
            tQ += CDbl(dsDepo.Tables("cha").Rows(I).Item(5).ToString)
            tA += CDbl(dsDepo.Tables("cha").Rows(I).Item(7).ToString)
        Next
        totalQ.Text = tQ
        totalAmt.Text = tA
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Prints one return voucher: the return's rows are copied into WheatPrint, and note1 and note2
    ''' are filled in before the report opens.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ds As DataSet
        Try
            Dim lpre As Integer
            ' If LedgerPresent returns 0, the print stops before any table is changed.
            lpre = LedgerPresent(rBuy.Text)
            If lpre = 0 Then
                MsgBox("Supplier is New One. At first Create its Ledger.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()

            End If
            st = "delete from WheatPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' WheatPrint has WheatMaster's 31 columns; a return fills the first 27.
            st = "insert into WheatPrint SELECT *,'','','',0 from WheatMasterRetu where Return_NO=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(rNo.Text))
            cmd.ExecuteNonQuery()

            st = "update WheatPrint set note1=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", "Contact No:-" & dp2.Text & ",  Email Id:-" & dp2.Text)
            cmd.ExecuteNonQuery()
            ' w is cleared before NumberInWords is called with the rounded amount, and " Only." is
            ' appended afterwards. When pAmt is 0 or blank, note2 holds just " Only.".
            w = ""
            If Val(pAmt.Text) <> 0 Then
                NumberInWords(Math.Round(Val(pAmt.Text)))
            End If
            w = w & " Only."
            st = "update WheatPrint set note2=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", w)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()

        End Try
        ' The report setup runs after Finally, so RepotPRINT opens even when a step above failed
        ' and showed its message.
        ds = New DataSet

        st = "select * from WheatPrint"

        stPrint = st
        Type = "PaddyPurchase"
        Dim ms As New RepotPRINT
        ms.Show()
    End Sub

    ''' <summary>
    ''' Builds a running-balance ledger for the supplier in rBuy. It reads the supplier's L table in
    ''' date and voucher order, adds return details that match each voucher number, computes the
    ''' balance, and writes the rows to WheatLedgerPrint.
    ''' </summary>
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        If rBuy.Text = "" Then
            MsgBox("Empty Supplier.")
            Exit Sub
        End If
        Dim ds As New DataSet
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()

            End If

            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim lid As Integer = LedgerId(rBuy.Text)
            st = "select * from PurchaseTemp order by cdate(SDate),SLNO"
            ' This assignment replaces the PurchaseTemp query on the line before, so the L table
            ' is what gets read.
            st = "SELECT * from L" & lid & " order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            Dim j, rc, net As Integer
            rc = adp.Fill(ds, "cha")
            ' Dim ld(rc) creates rc+1 slots, of which only 0 to rc-1 are filled.
            Dim ld(rc) As ledg
            For j = 0 To rc - 1
                ld(j) = New ledg
                ld(j).fd0 = ds.Tables("cha").Rows(j).Item(0).ToString()
                ld(j).fd1 = ds.Tables("cha").Rows(j).Item(1).ToString()
                ld(j).fd2 = ds.Tables("cha").Rows(j).Item(2).ToString()
                ld(j).fd3 = ds.Tables("cha").Rows(j).Item(3).ToString()
                ld(j).fd4 = ds.Tables("cha").Rows(j).Item(4).ToString()
                ' Columns 5 and 6 are stored as text formatted to three decimals, and the balance
                ' loop converts them back to numbers when it does the arithmetic.
                ld(j).fd5 = Format(Val(ds.Tables("cha").Rows(j).Item(5).ToString()), "0.000")
                ld(j).fd6 = Format(Val(ds.Tables("cha").Rows(j).Item(6).ToString()), "0.000")
                ld(j).fd7 = ds.Tables("cha").Rows(j).Item(7).ToString()

                ld(j).fd8 = 0.0
                ' Each entry's first column is matched to WheatMasterRetu.VNo. A match supplies
                ' columns 4, 7 and 8 of that return; otherwise a blank and two zeros are used.
                st = "select  * from WheatMasterRetu where VNo=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", Val(ld(j).fd0))
                Dim ds1 As New DataSet
                net = adp.Fill(ds1, "cha")
                If net <> 0 Then
                    ld(j).fd9 = ds1.Tables("cha").Rows(0).Item(4).ToString()
                    ld(j).fd10 = ds1.Tables("cha").Rows(0).Item(7).ToString()
                    ld(j).fd11 = ds1.Tables("cha").Rows(0).Item(8).ToString()
                Else
                    ld(j).fd9 = ""
                    ld(j).fd10 = 0.0
                    ld(j).fd11 = 0.0
                End If
            Next

            ' Running balance: fd8 is the previous fd8 plus fd6 minus fd5, and the first row
            ' starts from its own values. Example: rows (fd5 0, fd6 1000) then (400, 0) give
            ' balances of 1000 then 600.
            For j = 0 To rc - 1
                If j = 0 Then
                    ld(j).fd8 = ld(j).fd6 - ld(j).fd5
                Else
                    ld(j).fd8 = ld(j - 1).fd8 + ld(j).fd6 - ld(j).fd5
                End If
            Next

            For j = 0 To rc - 1
                ' Eight values are bound by position in the order they are added below, and the
                ' two amounts and the balance are concatenated into the text. The last four
                ' columns are left blank.
                st = "INSERT INTO WheatLedgerPrint VALUES(?,?,?,?,?,?,?,?," & ld(j).fd5 & "," & ld(j).fd6 & "," & ld(j).fd8 & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", ld(j).fd1)
                cmd.Parameters.AddWithValue("?", rBuy.Text)
                cmd.Parameters.AddWithValue("?", rAdd.Text)
                cmd.Parameters.AddWithValue("?", ld(j).fd7)
                cmd.Parameters.AddWithValue("?", Val(ld(j).fd0))
                cmd.Parameters.AddWithValue("?", ld(j).fd9)
                cmd.Parameters.AddWithValue("?", Val(ld(j).fd10))
                cmd.Parameters.AddWithValue("?", Val(ld(j).fd11))
                cmd.ExecuteNonQuery()
            Next
            ' Rows whose Debit and Credit are both 0 are removed only after every row's balance
            ' has been written, so the remaining balances are unchanged by their removal.
            st = "Delete FROM  WheatLedgerPrint WHERE Debit=0 and Credit=0"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery

            st = "select * from WheatLedgerPrint"
            stPrint = st
            Type = "WheatPartyLedger"

            Dim ms2 As New RepotPRINT
            ms2.Show()
        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
End Class
