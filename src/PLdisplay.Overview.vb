' Builds a summary screen from the ledger and trading tables for the date range in dp1 and dp2,
' and totals ledger balances for a named group. The load handler fills four ledger lists and
' computes stock, purchase and sale totals. It then rebuilds the PLCost, PLExp and PLSalary tables
' by deleting their rows, inserting one row for each ledger with a nonzero amount, and binding the
' result to a grid. The shared fields st, adp, cmd, r and p are reused by every query in turn, so
' each step overwrites what the one before left there. GroupCreditBalance and GroupDebitBalance
' work out the same net for each ledger, and each keeps only one sign of it.
Imports System.Data.OleDb
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole screen on every load. Each table section has its own Try, so one failing
    ''' section does not stop the others. The outer Catch reports errors from the header steps, and
    ''' the connection is always closed in Finally.
    ''' </summary>
    Private Sub PLdisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initItem()
        Dim ds, ds1 As DataSet
        Dim i, k As Integer
        Dim amt1, amt2 As Double

        Try
            ' cn is opened only when it is closed, so an already open cn is reused, and Finally
            ' closes it no matter how it was found.
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            costAc.Items.Clear()
            salAc.Items.Clear()
            expAc.Items.Clear()
            BankAc.Items.Clear()
            ' Column 1 of each Ledger row, in LName order, goes into all four lists, so the lists
            ' always hold the same items in the same order. Clearing them first keeps a reload
            ' from adding duplicates.
            For i = 0 To r - 1
                costAc.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
                salAc.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
                expAc.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
                BankAc.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next

            ' The four commo totals are zeroed before StockBalance runs. openS and closeS are read
            ' back into eOpenSto and eCloseSto after the three range queries, so StockBalance must
            ' stay between this reset and that display.
            commo.openS = 0
            commo.Pur = 0
            commo.Sal = 0
            commo.closeS = 0

            StockBalance("PADDY")
            amt1 = 0
            amt2 = 0
            ' Both dates are sent as the text of dp1 and dp2 and converted with cdate in the
            ' query, so the range includes both ends. OleDb binds the ? markers by position, so
            ' dp1 must be added before dp2.
            st = "select * from PaddyMaster where  cdate(Receipt_Dat)>=cdate(?) and cdate(Receipt_Dat)<=cdate(?)  order by cdate(Receipt_Dat)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            ds = New DataSet
            ' k is the row count that Fill returns and it bounds the loop. Zero rows leave amt1 at
            ' 0.
            k = adp.Fill(ds, "cha")
            p = 0
            For p = 0 To k - 1
                ' Adding cell text to a Double relies on implicit conversion. An empty cell
                ' throws, and the outer Catch then reports it and skips every later step.
                amt1 = amt1 + ds.Tables("cha").Rows(p).Item(12).ToString
            Next

            st = "select * from PurchaseRiceMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            ds = New DataSet
            k = adp.Fill(ds, "cha")
            p = 0
            For p = 0 To k - 1
                ' Purchase rows add their column 8 into the same amt1, so ePur shows both sources
                ' together. For example, 5000 from PaddyMaster and 3000 from here show as 8000.
                amt1 = amt1 + ds.Tables("cha").Rows(p).Item(8).ToString
            Next

            ' The subquery picks the SaleMaster challans inside the range. Every SaleItem row of
            ' those challans adds its column 11 to amt2.
            st = "select * from SaleItem where Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            ds = New DataSet
            k = adp.Fill(ds, "cha")
            p = 0
            For p = 0 To k - 1
                amt2 = amt2 + ds.Tables("cha").Rows(p).Item(11).ToString
            Next

            ' Doubles are assigned to Text by default conversion with no formatting, unlike totD
            ' below.
            eOpenSto.Text = commo.openS
            eCloseSto.Text = commo.closeS
            ePur.Text = amt1
            SDAmt.Text = amt2


            Try
                ' Every PLCost row is deleted before the refill, so the grid shows only this run's
                ' ledgers. If a later step throws, the table stays partly filled until the next
                ' load.
                st = "delete from PLCost"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "select * from Ledger where gName='Direct Expenses'"
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet
                Dim l As Integer
                l = adp.Fill(ds, "cha")
                Dim gName As String
                Dim lId As Integer
                Dim cost As Double
                For i = 0 To l - 1


                    gName = ds.Tables("cha").Rows(i).Item(1).ToString

                    ' The name from column 1 is turned into an id and passed, with the name, to
                    ' DebitBalance. A ledger whose result is zero gets no row.
                    lId = LedgerId(gName)
                    cost = DebitBalance(lId, gName)
                    If cost <> 0 Then
                        st = "insert into PLCost values(?," & cost & ")"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", gName)
                        cmd.ExecuteNonQuery()
                    End If

                Next

                st = "select * from PLCost"
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet

                adp.Fill(ds, "cha")


                ' The grid is bound to the DataSet and to the member "cha", which is the table
                ' that Fill created.
                dg2.DataSource = ds
                dg2.DataMember = "cha"
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            Try
                st = "delete from PLExp"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "select * from Ledger  where gName='Indirect Expenses'"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                Dim ct As Integer
                ct = adp.Fill(ds1, "cha")
                Dim gName As String
                Dim head As String
                Dim lId As Integer
                Dim closeBalance As Double
                For i = 0 To ct - 1

                    gName = ds1.Tables("cha").Rows(i).Item(1).ToString
                    ' Column 5 of the Ledger row becomes the third value of the PLExp row.
                    head = ds1.Tables("cha").Rows(i).Item(5).ToString

                    lId = LedgerId(gName)
                    closeBalance = DebitBalance(lId, gName)
                    If closeBalance <> 0 Then
                        st = "insert into PLExp values(?," & closeBalance & ",?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", gName)
                        cmd.Parameters.AddWithValue("?", head)
                        cmd.ExecuteNonQuery()
                    End If

                Next

                st = "select * from PLExp"
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet

                ct = adp.Fill(ds, "cha")
                ' Because the table was emptied above, co2 shows how many ledgers got a nonzero
                ' row in this pass.
                co2.Text = ct

                dg4.DataSource = ds
                dg4.DataMember = "cha"
                Dim t As Double = 0
                For i = 0 To ct - 1
                    ' Column 1 of PLExp holds the amount inserted as the second value, so t totals
                    ' those balances. An empty cell would throw, and the Catch below reports it.
                    t = t + ds.Tables("cha").Rows(i).Item(1).ToString

                Next
                ' For t = 1234.5 the label reads (Amt:1,234.50).
                totD.Text = "(Amt:" + Format(t, "0,000.00") + ")"

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            Try
                st = "delete from PLSalary"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "select * from Ledger  where gName='Capital Account'"
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet
                Dim l As Integer
                l = adp.Fill(ds, "cha")
                Dim gName, head As String
                Dim lId As Integer
                Dim cost, opBalance, debit As Double
                Dim rs1 As DataSet
                Dim openBalance, closeBalance, openDebit As Double

                For i = 0 To l - 1


                    gName = ds.Tables("cha").Rows(i).Item(1).ToString

                    lId = LedgerId(gName)
                    cost = 0
                    opBalance = 0
                    closeBalance = 0
                    openBalance = 0
                    openDebit = 0
                    debit = 0
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", gName)
                    rs1 = New DataSet
                    r = adp.Fill(rs1, "cha")

                    ' Only item 8 of the matching Ledger row reaches cost. When no row matches,
                    ' openBalance stays at the 0 set above.
                    If r <> 0 Then
                        head = rs1.Tables("cha").Rows(0).Item(7).ToString
                        ' Assigning text to a Double throws on an empty cell. The Catch below then
                        ' reports it, and this section ends without binding dg3.
                        openBalance = rs1.Tables("cha").Rows(0).Item(8).ToString
                        closeBalance = rs1.Tables("cha").Rows(0).Item(9).ToString
                    End If

                    rs1 = New DataSet

                    ' Each ledger's entries are read from a table named L plus its id, so id 17
                    ' reads L17.
                    st = "SELECT * from L" + lId.ToString
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(rs1, "INV")
                    For n = 0 To r - 1
                        ' Val turns empty or non-numeric text into 0, so such cells count as
                        ' nothing instead of throwing.
                        openDebit = openDebit + Val(rs1.Tables("INV").Rows(n).Item(5).ToString)
                        debit = debit + Val(rs1.Tables("INV").Rows(n).Item(6).ToString)
                    Next
                    ' cost is the column 5 total plus item 8. For example, entries of 100 and 250
                    ' with an item 8 of 50 give 400, which is inserted, while a total of 0 inserts
                    ' nothing.
                    openDebit = openDebit + openBalance
                    cost = openDebit
                    If (cost <> 0) Then
                        st = "insert into PLSalary values(?," & cost & ")"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", gName)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                st = "select * from PLSalary"
                adp = New OleDbDataAdapter(st, cn)
                ds = New DataSet

                adp.Fill(ds, "cha")

                dg3.DataSource = ds
                dg3.DataMember = "cha"
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Try
                Dim lId As Integer
                ' Each single-ledger figure has its own Try, so a failure for Bani Charge still
                ' lets F.D. Interest be shown.
                lId = LedgerId("Bani Charge")
                Dim c1 As Double = DebitBalance(lId, "Bani Charge")
                baniCh.Text = c1

            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try
            Try
                Dim lId As Integer
                lId = LedgerId("F.D. Interest")
                Dim c1 As Double = DebitBalance(lId, "F.D. Interest")
                fdInt.Text = c1
            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the total of the credit-side nets for the ledgers in group gro. A null gro is sent
    ''' as an empty string. Any error ends the loop and is passed on to the caller.
    ''' </summary>
    Public Function GroupCreditBalance(ByVal gro As String) As Double
        ' The function's own name holds the running total. Each qualifying ledger adds to it, and
        ' its value is returned when the loop ends.
        GroupCreditBalance = 0
        Try
            Dim ds, ds1 As DataSet
            st = "select * from Ledger where gName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(gro, ""))
            ds = New DataSet
            Dim j As Integer
            j = adp.Fill(ds, "cha")
            Dim gName, opType, head As String
            Dim lId As Integer
            Dim rs1 As DataSet
            Dim openBalance, closeBalance As Double
            For p = 0 To j - 1
                ' Item 1 of each group row is the name passed to LedgerId and matched against
                ' LName below.
                gName = ds.Tables("cha").Rows(p).Item(1).ToString
                opType = ds.Tables("cha").Rows(p).Item(2).ToString
                head = ds.Tables("cha").Rows(p).Item(3).ToString

                lId = LedgerId(gName)
                ' Ledgers with id 0, ledgers with no Ledger row, and ledgers whose L table is
                ' unreadable, or empty with zero item 8 and item 9, are skipped entirely.
                If lId = 0 Then GoTo jk
                rs1 = New DataSet
                closeBalance = 0
                openBalance = 0
                head = ""
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", gName)
                ds1 = New DataSet
                ' r is reused both for this lookup and for the row count of the L table.
                r = adp.Fill(ds1, "cha")

                If r <> 0 Then
                    head = ds1.Tables("cha").Rows(0).Item(7).ToString
                    openBalance = ds1.Tables("cha").Rows(0).Item(8).ToString
                    closeBalance = ds1.Tables("cha").Rows(0).Item(9).ToString
                Else
                    GoTo jk
                End If
                Dim cd, dd As Double
                dd = 0
                cd = 0
                rs1 = New DataSet
                Try
                    st = "SELECT * from L" + lId.ToString
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(rs1, "INV")
                    ' An empty L table skips the ledger only when its item 8 and item 9 are
                    ' also zero.
                    If r = 0 And openBalance = 0 And closeBalance = 0 Then GoTo jk
                    For n = 0 To r - 1
                        ' Column 5 builds up dd and column 6 builds up cd. Item 8 and item 9 are
                        ' added to them after the loop.
                        dd = dd + Val(rs1.Tables("INV").Rows(n).Item(5).ToString)
                        cd = cd + Val(rs1.Tables("INV").Rows(n).Item(6).ToString)
                    Next
                Catch ex As Exception
                    GoTo jk
                End Try
                dd = dd + openBalance
                cd = cd + closeBalance
                Dim t1 As Double
                ' Example: a column 5 total of 300 with item 8 of 0, and a column 6 total of 500
                ' with item 9 of 100, give t1 = 300 - 600 = -300, so 300 is added. A positive t1
                ' adds nothing here.
                t1 = dd - cd
                If t1 < 0 Then GroupCreditBalance = GroupCreditBalance + Math.Abs(t1)
' The label sits inside the loop, so every skip still moves on to the next ledger.
jk:
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Mirror of GroupCreditBalance with the same skips and error handling, except that only
    ''' positive nets are summed.
    ''' </summary>
    Public Function GroupDebitBalance(ByVal gro As String) As Double
        GroupDebitBalance = 0
        Try
            Dim ds, ds1 As DataSet
            st = "select * from Ledger where gName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(gro, ""))
            ds = New DataSet
            Dim j As Integer
            j = adp.Fill(ds, "cha")
            Dim gName, opType, head As String
            Dim lId As Integer
            Dim rs1 As DataSet
            Dim openBalance, closeBalance As Double
            For p = 0 To j - 1
                gName = ds.Tables("cha").Rows(p).Item(1).ToString
                opType = ds.Tables("cha").Rows(p).Item(2).ToString
                head = ds.Tables("cha").Rows(p).Item(3).ToString

                lId = LedgerId(gName)
                If lId = 0 Then GoTo jk
                rs1 = New DataSet
                closeBalance = 0
                openBalance = 0
                head = ""
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", gName)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")

                If r <> 0 Then
                    head = ds1.Tables("cha").Rows(0).Item(7).ToString
                    openBalance = ds1.Tables("cha").Rows(0).Item(8).ToString
                    closeBalance = ds1.Tables("cha").Rows(0).Item(9).ToString
                Else
                    GoTo jk
                End If
                Dim cd, dd As Double
                dd = 0
                cd = 0
                rs1 = New DataSet
                Try
                    st = "SELECT * from L" + lId.ToString
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(rs1, "INV")
                    If r = 0 And openBalance = 0 And closeBalance = 0 Then GoTo jk
                    For n = 0 To r - 1
                        dd = dd + Val(rs1.Tables("INV").Rows(n).Item(5).ToString)
                        cd = cd + Val(rs1.Tables("INV").Rows(n).Item(6).ToString)
                    Next
                Catch ex As Exception
                    GoTo jk
                End Try
                dd = dd + openBalance
                cd = cd + closeBalance
                Dim t1 As Double
                t1 = dd - cd
                ' With the same example, t1 = -300 adds nothing here, while t1 = 200 adds 200. A
                ' net of zero is left out by both functions.
                If t1 > 0 Then GroupDebitBalance = GroupDebitBalance + Math.Abs(t1)
jk:
            Next
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
