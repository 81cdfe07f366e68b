' Builds and maintains per-ledger tables named L plus a ledger id, and a Voucher table, through
' the form's shared OleDb connection cn and the shared fields st, adp, cmd, r and ds1. The
' handlers fill combo boxes from Ledger, copy one ledger's columns into the form, and list or
' delete rows by voucher number or date across the names in tables. Another handler removes
' Voucher rows that nothing else references. Handlers that run commands open cn themselves and
' close it in Finally, while the lookup handlers let the adapter's Fill open and close it.
' MakeDealerLedger reads the dealer code from lty and the remark from rema, which
' idno_SelectedIndexChanged fills from the chosen ledger.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Windows.Forms.MessageBoxButtons
Imports System.Windows.Forms.MessageBoxIcon
Imports System.Windows.Forms.MessageBoxDefaultButton
Imports System.Windows.Forms.DialogResult
Partial Public Class LedgerEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the memo-derived rows of ledger table L&lt;id&gt; from two ODBC sources, quavivia
    ''' and RationAddi, looking memos up by the dealer code in lty.
    ''' </summary>
    Public Sub MakeDealerLedger(ByVal id As Integer)
        Dim n1, j, k As Integer
        Dim ss, s1, s2 As String
        Dim rat As Double
        Try
            ' ExecuteNonQuery needs an open connection, unlike Fill, so cn is opened here before
            ' the delete and inserts.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Removes every row with a nonzero debit before the memo rows are inserted again, so a
            ' rerun does not duplicate memo rows that carry an amount.
            st = "delete from L" & id & " where debit<>0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The same dealer code is bound as the parameter for both ODBC sources.
            s1 = lty.Text
            s2 = "Dsn=quavivia"
            Dim dc1 As New OdbcConnection(s2)
            Dim odp1 As New OdbcDataAdapter
            ' ODBC binds the ? placeholder by position, and cdate makes the memos sort by date
            ' value rather than by text.
            s2 = "select MemoNo,MemoDate from MemoMaster where DealerCode=? order by cdate(MemoDate)"
            odp1 = New OdbcDataAdapter(s2, dc1)
            odp1.SelectCommand.Parameters.AddWithValue("?", s1)
            Dim ds6 As New DataSet
            n1 = odp1.Fill(ds6, "cha")
            For j = 0 To n1 - 1
                ' k is an Integer, so MemoNo text is converted implicitly. A non-numeric memo
                ' number throws and ends the whole rebuild in the outer Catch.
                k = ds6.Tables("cha").Rows(j).Item(0).ToString
                ss = ds6.Tables("cha").Rows(j).Item(1).ToString
                s2 = "select sum(Rate*Qty) from MemoItem where MemoNo=" & k
                odp1 = New OdbcDataAdapter(s2, dc1)
                ds1 = New DataSet
                r = odp1.Fill(ds1, "cha")
                rat = 0
                ' A memo with no items sums to DBNull, whose text is empty, so rat stays 0. Items
                ' of 2 at 50 and 3 at 10 give 130.
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    rat = ds1.Tables("cha").Rows(0).Item(0).ToString
                Else
                    rat = 0
                End If
                ' The row holds the memo number as voucher number, the memo date, fixed
                ' Cr/Goods/Receipt text, the amount, 0 and the remark from rema. InvariantCulture
                ' keeps a dot decimal separator in the SQL text, so 130.5 is written as 130.5 and
                ' not 130,5.
                st = "insert into L" & id & " values(" & k & ",?,'Cr','Goods','Receipt'," & rat.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", ss)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            Next


            ' Repeats the same memo scan against the second DSN. Only the voucher numbering
            ' differs.
            s2 = "Dsn=RationAddi"
            Dim dc As New OdbcConnection(s2)
            Dim odp As New OdbcDataAdapter
            s2 = "select MemoNo,MemoDate from MemoMaster where DealerCode=? order by cdate(MemoDate)"
            odp = New OdbcDataAdapter(s2, dc)
            odp.SelectCommand.Parameters.AddWithValue("?", s1)
            Dim ds5 As New DataSet
            n1 = odp.Fill(ds5, "cha")
            For j = 0 To n1 - 1
                k = ds5.Tables("cha").Rows(j).Item(0).ToString
                ss = ds5.Tables("cha").Rows(j).Item(1).ToString
                s2 = "select sum(Rate*Qty) from MemoItem where MemoNo =" & k
                odp = New OdbcDataAdapter(s2, dc)
                ds1 = New DataSet
                r = odp.Fill(ds1, "cha")
                rat = 0
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    rat = ds1.Tables("cha").Rows(0).Item(0).ToString
                Else
                    rat = 0
                End If
                ' RationAddi memo numbers are offset by 10000, so memo 25 becomes voucher 10025. A
                ' quavivia memo 10025 would get that same voucher number.
                st = "insert into L" & id & " values(" & k + 10000 & ",?,'Cr','Goods','Receipt'," & rat.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", ss)
                cmd.Parameters.AddWithValue("?", rema.Text)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            ' No transaction is used, so rows inserted before a failure stay in the table after
            ' this message.
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, or 0 when none
    ''' matches. After an exception it also returns 0, the function's default value.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            Dim ds As DataSet
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' r is a row count, and any nonzero count is treated as True.
            If r Then
                ' Val takes the leading numeric part of the text, so a non-numeric id gives 0.
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Runs the caller's SQL unchanged, binds the result to dg1, shows the row count in co, and
    ''' totals the sixth and seventh columns into the debit and credit boxes.
    ''' </summary>
    Public Sub dispVoucher(ByVal ss As String)
        Dim ds3 As DataSet
        Dim i, n As Integer
        Dim sumD, sumC As Double
        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            ds3 = New DataSet
            dg1.DataSource = ds3
            n = adp.Fill(ds3, "cha")
            co.Text = n
            dg1.DataSource = ds3
            dg1.DataMember = "cha"
            sumD = 0
            sumC = 0
            For i = 0 To n - 1
                ' Val turns an empty or null cell into 0, so such rows add nothing to either
                ' total.
                sumD = sumD + Val(ds3.Tables("cha").Rows(i).Item(5).ToString)
                sumC = sumC + Val(ds3.Tables("cha").Rows(i).Item(6).ToString)
            Next
            ' Two fixed decimals, so 1234.5 shows as 1234.50.
            totD.Text = Strings.Format(sumD, "0.00")
            totc.Text = Strings.Format(sumC, "0.00")

        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the list on every click from the distinct addresses of ledgers in the M.R.Dealer
    ''' group.
    ''' </summary>
    Private Sub ladd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ladd.Click
        Dim i As Integer
        st = "select distinct address  from Ledger where gName='M.R.Dealer' order by address"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ladd.Items.Clear()
        For i = 0 To r - 1
            ladd.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub ladd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ladd.SelectedIndexChanged
        ' An empty address stops the handler before any query runs.
        If ladd.Text = "" Then MsgBox("Address Not Selected") : Exit Sub
        Try
            Dim ds2 As DataSet
            Dim i As Integer
            st = "select * from Ledger where gName='M.R.Dealer' and Address=? order by LName"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ladd.Text)
            ds2 = New DataSet
            r = adp.Fill(ds2, "cha")
            co2.Text = r
            leg.Items.Clear()
            For i = 0 To r - 1
                ' The second Ledger column is the name, the same column idno_SelectedIndexChanged
                ' puts into leg.
                leg.Items.Add(ds2.Tables("cha").Rows(i).Item(1).ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Refills the id list on each click from the first Ledger column, in idno order.
    ''' </summary>
    Private Sub idno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idno.Click
        Dim i As Integer
        Dim ds2 As DataSet
        st = "select * from Ledger order by idno"
        adp = New OleDbDataAdapter(st, cn)
        ds2 = New DataSet
        r = adp.Fill(ds2, "cha")
        idno.Items.Clear()
        For i = 0 To r - 1
            idno.Items.Add(ds2.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub idno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idno.SelectedIndexChanged
        Dim ds As DataSet
        ' Val turns empty or non-numeric text into 0, so the query then looks for IDno 0.
        st = "select * from Ledger where IDno=" & Val(idno.Text)
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        r = adp.Fill(ds, "cha")
        If r Then
            leg.Text = ds.Tables("cha").Rows(0).Item(1).ToString
            grp.Text = ds.Tables("cha").Rows(0).Item(2).ToString
            grpL.SelectedItem = grp.Text
            Dim gt As String = ds.Tables("cha").Rows(0).Item(3).ToString
            ' Only these four exact values set a radio button. Any other value leaves the current
            ' choice unchanged.
            If gt = "Liabilities" Then rLi.Checked = True
            If gt = "Expenses" Then rEx.Checked = True
            If gt = "Assets" Then rAs.Checked = True
            If gt = "Incomes" Then rIn.Checked = True
            ' Fields are read by column position 1 to 10, so reordering Ledger's columns would put
            ' values in the wrong boxes. Column 4 becomes the dealer code that MakeDealerLedger
            ' uses.
            lty.Text = ds.Tables("cha").Rows(0).Item(4).ToString
            lna.Text = ds.Tables("cha").Rows(0).Item(5).ToString
            ladd.Text = ds.Tables("cha").Rows(0).Item(6).ToString
            opDat.Text = ds.Tables("cha").Rows(0).Item(7).ToString
            opDr.Text = ds.Tables("cha").Rows(0).Item(8).ToString
            opCr.Text = ds.Tables("cha").Rows(0).Item(9).ToString
            rema.Text = ds.Tables("cha").Rows(0).Item(10).ToString
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row dated vdat from each ledger table listed in Ledger, then deletes that date
    ''' from Voucher.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds As DataSet
        Dim n, lid As Integer
        If MessageBox.Show("Confirm Delete The Entry?", "Delete", YesNo, Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from Ledger"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For n = 0 To r - 1
                lid = ds.Tables("cha").Rows(n).Item(0).ToString
                ' Each ledger table gets its own Try, so a missing L table or a failed delete is
                ' skipped and the loop goes on.
                Try
                    st = "delete from L" & lid & " where vDate=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vdat.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            ' Voucher is cleared only after all ledger tables are processed. An error here still
            ' shows the message, and the ledger rows already deleted stay deleted.
            st = "delete from Voucher where vDate=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vdat.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes rows with the chosen voucher number from every name in tables. Per-table errors,
    ''' such as a table without VNo, are ignored.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim i As Integer
        If MessageBox.Show("Confirm Delete The Entry?", "Delete", YesNo, Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            For i = 0 To tables.Length - 1
                Try
                    ' Val makes an empty voucher box mean VNo 0.
                    st = "delete from " & tables(i) & " where VNo=" & Val(vno.Text)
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

    Private Sub vno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vno.Click

    End Sub

    Private Sub vno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists the name of each ledger whose L table has a row for the chosen voucher number.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        lb1.Items.Clear()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim i As Integer
            i = 0
            Dim n, idn As Integer
            lb1.Items.Clear()
            For n = 0 To tables.Length - 1
                Try
                    ' Keeps only names whose second character is 1 to 9. L12 passes, while Ledger
                    ' and L05 do not.
                    If Asc(tables(n).ToString.Substring(1, 1)) > Asc("0") And Asc(tables(n).ToString.Substring(1, 1)) <= Asc("9") Then
                        st = "select * from " & tables(n) & " where VNo=" & Val(vno.Text)
                        adp = New OleDbDataAdapter(st, cn)
                        Dim ds4 As New DataSet
                        r = adp.Fill(ds4, "cha")
                        If r Then
                            ' Drops the first character, so L12 gives ledger id 12.
                            idn = CInt(tables(n).ToString.Substring(1))
                            st = "select * from Ledger where IDno=" & idn
                            adp = New OleDbDataAdapter(st, cn)
                            ds4 = New DataSet
                            r = adp.Fill(ds4, "cha")
                            If r Then
                                lb1.Items.Add(ds4.Tables("cha").Rows(0).Item(1).ToString)
                                ' i records that at least one ledger name was added, which picks
                                ' the closing message.
                                i = 1
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            Next
            If i = 0 Then MsgBox("No Ledger Found.") Else MsgBox("Done")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim ds, ds2 As DataSet
        Dim n, vnum, k, j, idm As Integer
        If MessageBox.Show("Confirm Delete The Entry?", "Delete", YesNo, Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            n = adp.Fill(ds, "cha")
            ' A voucher is removed only when no table in tables, other than Voucher itself, has a
            ' row with its VNo.
            For k = 0 To n - 1
                ' The first Voucher column is taken as the voucher number and converted to
                ' Integer.
                vnum = ds.Tables("cha").Rows(k).Item(0).ToString
                j = 0
                For idm = 0 To tables.Length - 1
                    ' The comparison ignores case, so Voucher, VOUCHER and voucher are all
                    ' skipped.
                    If tables(idm).ToLower = "voucher" Then Continue For
                    ' A query that throws counts as no match, so an unreadable table never keeps a
                    ' voucher alive.
                    Try
                        st = "select * from " & tables(idm) & " where VNo=" & vnum
                        adp = New OleDbDataAdapter(st, cn)
                        ds2 = New DataSet
                        r = adp.Fill(ds2, "cha")
                        If r Then
                            ' One matching table is enough, so the remaining tables are not
                            ' queried for this voucher.
                            j = 1
                            Exit For
                        End If
                    Catch ex As Exception

                    End Try
                Next
                If j = 0 Then
                    st = "delete from Voucher where VNo=" & vnum
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
            Next
            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sets every Ledger row's opening date to dp1 and zeroes its opening debit and credit. The
    ''' update has no WHERE clause.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If MessageBox.Show("Confirm Update Ledger?", "Update", YesNo, Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "update  Ledger  set OpenDate=?,OpenDebit=0,OpenCredit=0"
            ' Shows the SQL text before it runs. The date value is not part of that text.
            MsgBox(st)
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Ledger Updated.")
        Catch ex As Exception
            MsgBox("Wrong Data Input." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    ''' <summary>
    ''' Lists all ledgers in the group named in grp, by name, in dg1, and puts the count in co. An
    ''' empty group stops the handler first.
    ''' </summary>
    Private Sub grpBased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpBased.Click
        If grp.Text = "" Then MsgBox("Empty Data.") : Exit Sub
        st = "select * from Ledger where gName=? order by LName"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", grp.Text)
        Dim ds9 As New DataSet
        dg1.DataSource = ds9
        r = adp.Fill(ds9, "cha")
        co.Text = r
        dg1.DataSource = ds9
        dg1.DataMember = "cha"

    End Sub

End Class
