''' <summary>
''' Builds a day-book listing for the dates in dp1 and dp2 by rebuilding the LedgerPrint table and
''' then showing RepotPRINT. print_Click empties LedgerPrint and copies qualifying rows from each
''' ledger's own table. It then replaces rice/husk sale rows and rice purchase rows with per-item
''' and extra-charge lines, and prefixes salary lines with a name from BonusSalaryItem. Finally it
''' stamps the period, drops all-zero rows and leaves the listing query in stPrint. The passes must
''' run in this order, because each later pass reads rows written by the earlier ones.
''' </summary>
Public Class DayBook
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every step works on the connection cn and reuses st, cmd and adp for each command. The outer
    ''' Try reports any unhandled failure in a message box, and Finally closes cn whether or not the
    ''' run succeeded.
    ''' </summary>
    Private Sub print_Click(sender As Object, e As EventArgs) Handles print.Click
        Try
            Dim vno, vdate, vparticular, vtype, dr, cr As String
            ' cn is opened only when closed, so an already open connection is reused; the Finally
            ' block closes it either way.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' LedgerPrint is a scratch table rebuilt on every print, so it is cleared first to
            ' keep rows from an earlier run out of this report.
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Every ledger except the one named 'CMRPADDY' is visited in name order. Column 0 of
            ' each ledger row picks that ledger's own table.
            st = "select * from Ledger where Lname not in('CMRPADDY') order by LName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' Fill returns the number of rows loaded, so r bounds the ledger loop.
            ds1 = New DataSet() : r = adp.Fill(ds1, "cha")
            For j As Integer = 0 To r - 1

                ' The first column is converted to an integer and names the ledger's table, so
                ' ledger 12 reads table L12.
                Dim i1 As Integer = ds1.Tables("cha").Rows(j).Item(0).ToString
                Dim Lname As String = ds1.Tables("cha").Rows(j).Item(1).ToString
                Dim Address As String = ds1.Tables("cha").Rows(j).Item(2).ToString
                Dim City As String = ds1.Tables("cha").Rows(j).Item(3).ToString

                ' A fresh DataSet per ledger keeps one ledger's rows from mixing with the next
                ' ledger's rows under the same "cha" table name.
                Dim ds As New DataSet()
                Try
                    ' The date texts from dp1 and dp2 are passed through cdate on both sides, and
                    ' BETWEEN includes both ends. Any failure while reading this ledger or
                    ' inserting its rows, such as a missing L table, ends work on that ledger
                    ' without a message, and the loop moves on to the next one.
                    st = "SELECT * from L" & i1 & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)" : adp = New OleDb.OleDbDataAdapter(st, cn) : Dim k As Integer = adp.Fill(ds, "cha")
                    ' A ledger with no entries in the range is skipped. This Continue For advances
                    ' the ledger loop, because the entry loop has not started yet.
                    If k = 0 Then Continue For
                    For i As Integer = 0 To k - 1
                        vno = ds.Tables("cha").Rows(i).Item(0).ToString
                        vdate = ds.Tables("cha").Rows(i).Item(1).ToString
                        ' Each copied row carries the ledger's name as its particular, not any
                        ' text from the entry itself.
                        vparticular = Lname
                        vtype = ds.Tables("cha").Rows(i).Item(4).ToString
                        dr = ds.Tables("cha").Rows(i).Item(5).ToString
                        cr = ds.Tables("cha").Rows(i).Item(6).ToString

                        ' Only types other than exactly contra, receipt, sale, purchase or payment
                        ' (ignoring case) are copied, and only when one side is zero. A "Journal"
                        ' entry with dr "500" and cr "0" becomes Debit 500. An entry with both
                        ' sides nonzero matches neither branch and is not copied. Types that
                        ' merely contain one of these words, such as "Sale Return", still pass
                        ' this test.
                        If (Not (vtype.ToLower() = "contra" Or vtype.ToLower() = "receipt" Or
                            vtype.ToLower() = "sale" Or vtype.ToLower() = "purchase" Or
                            vtype.ToLower() = "payment") And Val(cr) = 0) Then
                            ' A blank debit is written as 0 so the SQL stays valid. The resulting
                            ' all-zero row is removed by the cleanup delete near the end.
                            If dr.Trim() = "" Then dr = "0"
                            ' vno and dr go into the SQL text unquoted, so they must be numeric
                            ' text. The date, name and type are bound positionally in the order of
                            ' the ? marks.
                            st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?," & dr & ",0)"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", vdate)
                            cmd.Parameters.AddWithValue("?", vparticular)
                            cmd.Parameters.AddWithValue("?", vtype)
                            cmd.ExecuteNonQuery()

                        ElseIf (Not (vtype.ToLower() = "contra" Or vtype.ToLower() = "receipt" Or
                            vtype.ToLower() = "sale" Or vtype.ToLower() = "purchase" Or
                            vtype.ToLower() = "payment") And Val(dr) = 0) Then
                            ' Credit-side entries are written the same way, with Debit fixed at 0.
                            st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?,0," & cr & ")"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", vdate)
                            cmd.Parameters.AddWithValue("?", vparticular)
                            cmd.Parameters.AddWithValue("?", vtype)
                            cmd.ExecuteNonQuery()
                        End If
                    Next
                Catch ex As Exception
                End Try
            Next
            Try

                Dim ds As New DataSet()
                ' This pass takes rows whose name contains RICE or HUSK and whose type contains
                ' Sale, and swaps each for per-item detail when matching sale items exist.
                st = "select vNo,vDate,Lname,vType,Debit,Credit from LedgerPrint where (Lname like '%RICE%' or Lname like '%HUSK%') and vType like '%Sale%'"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim r As Integer = adp.Fill(ds, "INV")

                For i As Integer = 0 To r - 1
                    ' Val turns the stored voucher number into a plain number, so "0045" becomes
                    ' 45 before being placed in the queries below.
                    vno = Val(ds.Tables("INV").Rows(i).Item(0).ToString)
                    vdate = ds.Tables("INV").Rows(i).Item(1).ToString
                    Dim commodity As String = ds.Tables("INV").Rows(i).Item(2).ToString
                    vtype = ds.Tables("INV").Rows(i).Item(3).ToString
                    dr = ds.Tables("INV").Rows(i).Item(4).ToString
                    cr = ds.Tables("INV").Rows(i).Item(5).ToString

                    Dim ds2 As New DataSet()
                    ' SaleItem rows are joined to SaleMaster on Challan, and the ledger row's name
                    ' is matched against Commodity. Positions 14 to 19 are later read as label and
                    ' amount pairs, in the order the charge columns are listed here.
                    st = "select ii.*,mm.Vehicle,OtherCharge,OtherChargeAmt,OtherCharge2,OtherChargeAmt2,OtherCharge3,OtherChargeAmt3 from SaleMaster mm,SaleItem ii " & _
                         " where mm.Challan=ii.Challan and vNo=" & vno & " and Commodity=?"
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", commodity)
                    Dim k As Integer = adp.Fill(ds2, "INV")
                    ' When no sale item matches, the original summary row is left as it is.
                    If k <> 0 Then

                        ' The summary row is deleted before its detail rows are added. The new
                        ' rows carry the long description as Lname, so this delete does not match
                        ' them.
                        st = "delete from LedgerPrint where Lname=? and vType=? and vNo=" & vno
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", commodity)
                        cmd.Parameters.AddWithValue("?", vtype)
                        cmd.ExecuteNonQuery()
                        For II As Integer = 0 To k - 1
                            Dim challanno As String = ", S.Inv=" & ds2.Tables("INV").Rows(II).Item(0).ToString
                            Dim nug As String = ds2.Tables("INV").Rows(II).Item(4).ToString
                            Dim weight As String = ds2.Tables("INV").Rows(II).Item(5).ToString

                            Dim gross As String = ds2.Tables("INV").Rows(II).Item(11).ToString
                            Dim rate As String = ds2.Tables("INV").Rows(II).Item(12).ToString
                            Dim msp As String = ds2.Tables("INV").Rows(II).Item(13).ToString

                            ' Rate 2500, msp 2200, challan 45, nug 10 and weight 50 give
                            ' "RICE,2500, 2200, S.Inv=45, 10qtl. X 50", credited with the item's
                            ' gross.
                            vparticular = commodity & "," & rate & ", " & msp & challanno & ", " & nug & "qtl. X " & weight
                            cr = gross
                            st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?,0," & cr & ")"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", vdate)
                            cmd.Parameters.AddWithValue("?", vparticular)
                            cmd.Parameters.AddWithValue("?", vtype)
                            cmd.ExecuteNonQuery()

                        Next

                        ' The extra charges come from master columns that repeat on every joined
                        ' row, so they are read from row 0 only, once per voucher.
                        Dim otherchg1a As String = ds2.Tables("INV").Rows(0).Item(14).ToString
                        Dim otherchg1 As String = ds2.Tables("INV").Rows(0).Item(15).ToString
                        ' A charge is added only when its amount is nonzero. Its own Try means one
                        ' failing insert does not stop the other charges.
                        If Val(otherchg1) <> 0 Then
                            vparticular = otherchg1a
                            cr = otherchg1
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?,0," & cr & ")"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vdate)
                                cmd.Parameters.AddWithValue("?", vparticular)
                                cmd.Parameters.AddWithValue("?", vtype)
                                cmd.ExecuteNonQuery()
                            Catch ew As Exception
                            End Try
                        End If

                        ' The second charge pair is handled exactly like the first.
                        Dim otherchg2a As String = ds2.Tables("INV").Rows(0).Item(16).ToString
                        Dim otherchg2 As String = ds2.Tables("INV").Rows(0).Item(17).ToString

                        If Val(otherchg2) <> 0 Then
                            vparticular = otherchg2a
                            cr = otherchg2
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?,0," & cr & ")"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vdate)
                                cmd.Parameters.AddWithValue("?", vparticular)
                                cmd.Parameters.AddWithValue("?", vtype)
                                cmd.ExecuteNonQuery()
                            Catch ew As Exception
                            End Try
                        End If
                        ' The third charge pair is handled the same way.
                        Dim otherchg3a As String = ds2.Tables("INV").Rows(0).Item(18).ToString
                        Dim otherchg3 As String = ds2.Tables("INV").Rows(0).Item(19).ToString

                        If Val(otherchg3) <> 0 Then
                            vparticular = otherchg3a
                            cr = otherchg3
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?,0," & cr & ")"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vdate)
                                cmd.Parameters.AddWithValue("?", vparticular)
                                cmd.Parameters.AddWithValue("?", vtype)
                                cmd.ExecuteNonQuery()
                            Catch ew As Exception
                            End Try
                        End If
                    End If

                Next
            Catch err As Exception
                ' A failure in the sale pass is shown to the user, and the purchase pass still
                ' runs.
                MsgBox(err.ToString)
            End Try


            Try
                Dim ds As New DataSet()
                ' This pass mirrors the sale pass for purchases but matches only RICE. Sale rows
                ' written above contain Sale in their type, not Purchase, so they are not picked
                ' up again.
                st = "select vNo,vDate,Lname,vType,Debit,Credit from LedgerPrint where (Lname like '%RICE%' ) and vType like '%Purchase%'"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim r As Integer = adp.Fill(ds, "INV")
                For i As Integer = 0 To r - 1
                    ' The voucher number is normalised with Val, as in the sale pass.
                    vno = Val(ds.Tables("INV").Rows(i).Item(0).ToString)
                    vdate = ds.Tables("INV").Rows(i).Item(1).ToString
                    Dim commodity As String = ds.Tables("INV").Rows(i).Item(2).ToString
                    vtype = ds.Tables("INV").Rows(i).Item(3).ToString
                    dr = ds.Tables("INV").Rows(i).Item(4).ToString
                    cr = ds.Tables("INV").Rows(i).Item(5).ToString

                    Dim ds2 As New DataSet()
                    ' This join uses the rice purchase master and item tables, with the same
                    ' column positions as the sale query.
                    st = "select ii.*,mm.Vehicle,OtherCharge,OtherChargeAmt,OtherCharge2,OtherChargeAmt2,OtherCharge3,OtherChargeAmt3 from PurchaseRiceMaster mm,PurchaseRiceItem ii " & _
                         " where mm.Challan=ii.Challan and vNo=" & vno & " and Commodity=?"
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", commodity)
                    Dim k As Integer = adp.Fill(ds2, "INV")
                    If k <> 0 Then
                        ' The purchase summary row is removed before its per-item lines replace
                        ' it.
                        st = "delete from LedgerPrint where Lname=? and vType=? and vNo=" & vno
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", commodity)
                        cmd.Parameters.AddWithValue("?", vtype)
                        cmd.ExecuteNonQuery()
                        For II As Integer = 0 To k - 1
                            Dim challanno As String = ", P.Inv=" & ds2.Tables("INV").Rows(II).Item(0).ToString
                            Dim nug As String = ds2.Tables("INV").Rows(II).Item(4).ToString
                            Dim weight As String = ds2.Tables("INV").Rows(II).Item(5).ToString

                            Dim gross As String = ds2.Tables("INV").Rows(II).Item(11).ToString
                            Dim rate As String = ds2.Tables("INV").Rows(II).Item(12).ToString
                            Dim msp As String = ds2.Tables("INV").Rows(II).Item(13).ToString

                            ' Same description layout as sales, but tagged "P.Inv=" and posted to
                            ' Debit rather than Credit.
                            vparticular = commodity & "," & rate & ", " & msp & challanno & ", " & nug & "qtl. X " & weight
                            dr = gross
                            st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?," & dr & ",0)"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", vdate)
                            cmd.Parameters.AddWithValue("?", vparticular)
                            cmd.Parameters.AddWithValue("?", vtype)
                            cmd.ExecuteNonQuery()
                        Next

                        ' Purchase extra charges come from the first joined row and are added as
                        ' debits when nonzero.
                        Dim otherchg1a As String = ds2.Tables("INV").Rows(0).Item(14).ToString
                        Dim otherchg1 As String = ds2.Tables("INV").Rows(0).Item(15).ToString
                        If Val(otherchg1) <> 0 Then
                            vparticular = otherchg1a
                            dr = otherchg1
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?," & dr & ",0)"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vdate)
                                cmd.Parameters.AddWithValue("?", vparticular)
                                cmd.Parameters.AddWithValue("?", vtype)
                                cmd.ExecuteNonQuery()
                            Catch ew As Exception
                            End Try
                        End If

                        ' The second purchase charge pair is handled like the first.
                        Dim otherchg2a As String = ds2.Tables("INV").Rows(0).Item(16).ToString
                        Dim otherchg2 As String = ds2.Tables("INV").Rows(0).Item(17).ToString

                        If Val(otherchg2) <> 0 Then
                            vparticular = otherchg2a
                            dr = otherchg2
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?," & dr & ",0)"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vdate)
                                cmd.Parameters.AddWithValue("?", vparticular)
                                cmd.Parameters.AddWithValue("?", vtype)
                                cmd.ExecuteNonQuery()
                            Catch ew As Exception
                            End Try
                        End If
                        ' The third purchase charge pair is handled the same way.
                        Dim otherchg3a As String = ds2.Tables("INV").Rows(0).Item(18).ToString
                        Dim otherchg3 As String = ds2.Tables("INV").Rows(0).Item(19).ToString

                        If Val(otherchg3) <> 0 Then
                            vparticular = otherchg3a
                            dr = otherchg3
                            Try
                                st = "insert into LedgerPrint(vNo,vDate,Lname,vType,Debit,Credit) values(" & vno & ",?,?,?," & dr & ",0)"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.Parameters.AddWithValue("?", vdate)
                                cmd.Parameters.AddWithValue("?", vparticular)
                                cmd.Parameters.AddWithValue("?", vtype)
                                cmd.ExecuteNonQuery()
                            Catch ew As Exception
                            End Try
                        End If
                    End If
                Next
            Catch err As Exception
                ' Purchase-pass failures are reported, and the salary pass still runs.
                MsgBox(err.ToString)
            End Try

            Try
                Dim ds As New DataSet()
                ' Only rows whose Lname is exactly this salary ledger name are adjusted.
                st = "select * from LedgerPrint where Lname='Salary, Wages, Bonus & Advance'"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim r As Integer = adp.Fill(ds, "INV")
                For i As Integer = 0 To r - 1
                    vno = Val(ds.Tables("INV").Rows(i).Item(0).ToString)
                    Dim ds2 As New DataSet()
                    ' The voucher number looks up its BonusSalaryItem rows, and column 4 of the
                    ' first row supplies the prefix.
                    st = "select * from BonusSalaryItem where vNo=" & vno
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim k As Integer = adp.Fill(ds2, "INV")
                    ' If no BonusSalaryItem row has this voucher, that salary line keeps its plain
                    ' name.
                    If k = 0 Then Continue For
                    Dim nname As String = ds2.Tables("INV").Rows(0).Item(4).ToString
                    ' In this update, a name "X" turns the row into "X-Salary, Wages, Bonus &
                    ' Advance". Once renamed, the row no longer matches the WHERE clause, so a
                    ' voucher that appears twice in the list is not prefixed a second time.
                    st = "update LedgerPrint set Lname=? & Lname where Lname='Salary, Wages, Bonus & Advance' and vNo=" & vno
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", nname & "-")
                    cmd.ExecuteNonQuery()
                Next
            Catch err As Exception
                ' Salary-pass failures are reported, and the final steps still run.
                MsgBox(err.ToString)
            End Try




            ' Every remaining row gets the same period caption built from the two date texts.
            st = "update LedgerPrint set Period='For the Day of " & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDb.OleDbCommand(st, cn) : cmd.ExecuteNonQuery()
            ' This removes rows with nothing on either side, including the ones written with a
            ' blank debit turned into 0.
            st = "delete from LedgerPrint where Debit=0 and Credit=0"
            cmd = New OleDb.OleDbCommand(st, cn) : cmd.ExecuteNonQuery()
            ' The listing is ordered by date, then by voucher number.
            st = "select * from LedgerPrint order by cdate(vDate),vno"
            stPrint = st
            ' stPrint and Type are set before RepotPRINT is created, so both already hold this
            ' run's values when the form opens.
            Type = "daybook"
            Dim rpt As New RepotPRINT()
            rpt.Show()
        Catch ex As Exception
            ' Any failure outside the three guarded passes ends the run here, and the report is
            ' not shown.
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed on both success and failure.
            cn.Close()
        End Try
    End Sub
End Class
