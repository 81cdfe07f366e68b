Imports System.Data.OleDb
Imports System.IO
Imports System.Net


Partial Public Class LedgerEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a balance listing for every ledger in the chosen group. It empties LedgerPrint, then
    ''' for each ledger reads the opening date, debit and credit from Ledger and totals its own
    ''' L&lt;id&gt; table. Each ledger gets one LedgerPrint row where closing debit is opening debit
    ''' plus debits and closing credit is opening credit plus credits. The grid then shows
    ''' LedgerPrint with a Balance of CloseDebit minus CloseCredit.
    ''' </summary>
    Private Sub grpBal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles grpBal.Click
        Try
            ' The guard runs before LedgerPrint is cleared, so with no group picked the previous
            ' listing stays in the table.
            If grp.Text = "" Then

                MsgBox("Select Group  Name.")

                Exit Sub

            End If

            If cn.State = ConnectionState.Closed Then cn.Open()

            ' LedgerPrint is a scratch table shared with Button11_Click; emptying it first keeps
            ' rows from an earlier run out of this listing.
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from Ledger where gName=? order by LName"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", grp.Text)
            Dim ds2 As New DataSet
            ' Ledger columns are read by position: index 1 as the ledger name, 2 as the value
            ' stored in vType, 3 as Type, so a change in Ledger's column order changes what lands
            ' in LedgerPrint.
            Dim lc As Integer = adp.Fill(ds2, "cha")
            For ck As Integer = 0 To lc - 1

                Dim chk As String = ds2.Tables("cha").Rows(ck).Item(1).ToString
                Dim vtype As String = ds2.Tables("cha").Rows(ck).Item(2).ToString
                Dim tp As String = ds2.Tables("cha").Rows(ck).Item(3).ToString
                ' LedgerId turns the name into the number that forms the L table name; a result of
                ' 0 skips the ledger, so it gets no LedgerPrint row.
                Dim ck1 As Integer = LedgerId(chk)
                If ck1 = 0 Then Continue For

                Dim ds As New DataSet
                Dim openDebit, openCredit As Double
                openDebit = 0
                openCredit = 0
                Dim pDate As String = ""

                ' Reads the ledger row again by LName; columns 7, 8 and 9 are taken as opening
                ' date, opening debit and opening credit.
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", chk)
                Dim ds1 As New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then Continue For
                pDate = ds1.Tables("cha").Rows(0).Item(7).ToString
                ' Assigning the text to a Double converts it implicitly; an empty or non-numeric
                ' opening value throws, and the outer Catch ends the run with a message, leaving
                ' LedgerPrint filled only up to that ledger.
                openDebit = ds1.Tables("cha").Rows(0).Item(8).ToString
                openCredit = ds1.Tables("cha").Rows(0).Item(9).ToString

                Dim id As Integer = ck1
                Dim Debit, Credit As Double
                Debit = 0
                Credit = 0
                ds = New DataSet
                Try
                    ' Each ledger's postings live in their own table named L plus the id, e.g.
                    ' ledger id 12 reads table L12.
                    st = "SELECT * from L" & id
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds, "INV")

                    If r > 0 Then
                    For cz As Integer = 0 To r - 1
                        ' Columns 5 and 6 of the L table are summed as debit and credit; Val turns
                        ' blank or non-numeric cells into 0 instead of throwing. E.g. rows (500,
                        ' 0) and (0, 200) give Debit 500 and Credit 200.
                        Debit = Debit + Val(ds.Tables("INV").Rows(cz).Item(5).ToString)
                        Credit = Credit + Val(ds.Tables("INV").Rows(cz).Item(6).ToString)
                    Next
                    End If

                Catch ex As Exception
                    ' If the L table cannot be read, this ledger is left out of the listing and
                    ' the loop moves to the next one.
                    Continue For
                End Try

                st = "insert into LedgerPrint(Lname,vType,Type,OpenDate,OpenDebit,OpenCredit,Debit,Credit,CloseDebit,CloseCredit,vNo) values(?,?,?,?,?,?,?,?,?,?,?)"

                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", chk)
                cmd.Parameters.AddWithValue("?", vtype)
                cmd.Parameters.AddWithValue("?", tp)
                cmd.Parameters.AddWithValue("?", pDate)
                cmd.Parameters.AddWithValue("?", openDebit)
                cmd.Parameters.AddWithValue("?", openCredit)
                cmd.Parameters.AddWithValue("?", Debit)
                cmd.Parameters.AddWithValue("?", Credit)
                ' Worked example: opening debit 1000 and credit 0, with debits 500 and credits
                ' 200, give CloseDebit 1500 and CloseCredit 200; the Balance column later shows
                ' 1300.
                cmd.Parameters.AddWithValue("?", openDebit + Debit)
                cmd.Parameters.AddWithValue("?", openCredit + Credit)
                ' vNo takes the ledger's position in the group query (ck + 1), so skipped ledgers
                ' leave gaps in the numbering.
                cmd.Parameters.AddWithValue("?", ck + 1)
                cmd.ExecuteNonQuery()
            Next

            ds1 = New DataSet
            ' Balance is worked out in the query, not stored in LedgerPrint.
            st = "select Lname as Ledger,vType as GroupName,Type,OpenDate,OpenDebit,OpenCredit,Debit,Credit,CloseDebit,CloseCredit,(CloseDebit-CloseCredit) as Balance  from LedgerPrint order by Lname"
            dg1.DataSource = ds1
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "INV")
            ' co shows how many ledgers made it into the listing.
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "INV"
            ' Exit Sub inside Try still runs Finally, so the connection is closed.
            Exit Sub


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sets vType to the chosen voucher type in each table named in tables, on the rows whose VNo
    ''' equals the chosen voucher number.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If MessageBox.Show("Confirm Update The Entry?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then

            Exit Sub
        End If
        Try

            If cn.State = ConnectionState.Closed Then cn.Open()

            ' The check sits inside Try so that its Exit Sub still passes through Finally and
            ' closes the connection.
            If vty.Text = "" Then MsgBox("'Voucher Type' is empty.") : Exit Sub

            ' Read outside the per-table Catch, so a voucher number that is not a number is reported.
            Dim vNum As Double = CDbl(vno.Text)
            ' Each table gets its own Try, so a table that fails the update is passed over
            ' silently and the loop goes on. The closing message is shown whatever the per-table
            ' outcome.
            For cq As Integer = 0 To tables.Length - 1
                Try
                    st = "Update " & tables(cq) & " set vType=? where VNo=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vty.Text)
                    cmd.Parameters.AddWithValue("?", vNum)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            Next
            MsgBox("'Voucher Type' Updated Successfully.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Refills the voucher-number list with the vouchers whose vDate matches the picker's text. No
    ''' open call is needed here, because the adapter's Fill opens a closed connection and closes it
    ''' again.
    ''' </summary>
    Private Sub vdat_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles vdat.ValueChanged
        Try
            Dim st As String = "select vNo from Voucher where vDate=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", vdat.Text)
            Dim ds As New DataSet()
            r = adp.Fill(ds, "cha")
            vno.Items.Clear()
            For i As Integer = 0 To r - 1
                vno.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sets OpenDate on every Ledger row, as the update has no where clause, to the text of dp1.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        If MessageBox.Show("Confirm Update Ledger?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update  Ledger  set OpenDate=?"
            MsgBox(st)
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Ledger Updated.")
        Catch ex As Exception
            MsgBox("Wrong Data Input." & System.Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the distinct head names from Ledger's name column on each click, so names added
    ''' since the form opened appear.
    ''' </summary>
    Private Sub lna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.Click
        Try
            Dim st As String = "select distinct name from Ledger order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet()
            r = adp.Fill(ds, "cha")
            lna.Items.Clear()
            For i As Integer = 0 To r - 1
                lna.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Sub

    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows the raw Ledger rows of the chosen head, with co holding the row count; no balances are
    ''' computed here.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        If lna.Text = "" Then
            MsgBox("Empty Data.")
            Exit Sub
        End If

        st = "select * from Ledger where name=? order by LName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)

        Dim ds As New DataSet()

        dg1.DataSource = ds
        r = adp.Fill(ds, "cha")
        co.Text = r
        dg1.DataSource = ds
        dg1.DataMember = "cha"
    End Sub

    ''' <summary>
    ''' Runs the same balance listing as grpBal_Click, but picks ledgers by head (the name column)
    ''' instead of by group. It also takes column 5 rather than 2 as the value stored in vType,
    ''' shown as HeadName.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Try

            If lna.Text = "" Then

                MsgBox("Select Head  Name.")

                Exit Sub

            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from Ledger where name=? order by LName"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            Dim ds2 As New DataSet
            Dim lc As Integer = adp.Fill(ds2, "cha")
            For ck As Integer = 0 To lc - 1

                Dim chk As String = ds2.Tables("cha").Rows(ck).Item(1).ToString
                ' Column 5 here, against column 2 in grpBal_Click, is what makes the second grid
                ' column the head name.
                Dim vtype As String = ds2.Tables("cha").Rows(ck).Item(5).ToString
                Dim tp As String = ds2.Tables("cha").Rows(ck).Item(3).ToString
                Dim ck1 As Integer = LedgerId(chk)
                If ck1 = 0 Then Continue For

                Dim ds As New DataSet
                Dim openDebit, openCredit As Double
                openDebit = 0
                openCredit = 0
                Dim pDate As String = ""

                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", chk)
                Dim ds1 As New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then Continue For
                pDate = ds1.Tables("cha").Rows(0).Item(7).ToString
                openDebit = ds1.Tables("cha").Rows(0).Item(8).ToString
                openCredit = ds1.Tables("cha").Rows(0).Item(9).ToString

                Dim id As Integer = ck1
                Dim Debit, Credit As Double
                Debit = 0
                Credit = 0
                ds = New DataSet
                Try
                    st = "SELECT * from L" & id
                    adp = New OleDbDataAdapter(st, cn)
                    r = adp.Fill(ds, "INV")

                    If r > 0 Then
                    For cz As Integer = 0 To r - 1
                        Debit = Debit + Val(ds.Tables("INV").Rows(cz).Item(5).ToString)
                        Credit = Credit + Val(ds.Tables("INV").Rows(cz).Item(6).ToString)
                    Next
                    End If

                Catch ex As Exception
                    Continue For
                End Try

                st = "insert into LedgerPrint(Lname,vType,Type,OpenDate,OpenDebit,OpenCredit,Debit,Credit,CloseDebit,CloseCredit,vNo) values(?,?,?,?,?,?,?,?,?,?,?)"

                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", chk)
                cmd.Parameters.AddWithValue("?", vtype)
                cmd.Parameters.AddWithValue("?", tp)
                cmd.Parameters.AddWithValue("?", pDate)
                cmd.Parameters.AddWithValue("?", openDebit)
                cmd.Parameters.AddWithValue("?", openCredit)
                cmd.Parameters.AddWithValue("?", Debit)
                cmd.Parameters.AddWithValue("?", Credit)
                cmd.Parameters.AddWithValue("?", openDebit + Debit)
                cmd.Parameters.AddWithValue("?", openCredit + Credit)
                cmd.Parameters.AddWithValue("?", ck + 1)
                cmd.ExecuteNonQuery()
            Next

            ds1 = New DataSet
            st = "select Lname as Ledger,vType as HeadName,Type,OpenDate,OpenDebit,OpenCredit,Debit,Credit,CloseDebit,CloseCredit,(CloseDebit-CloseCredit) as Balance  from LedgerPrint order by Lname"
            dg1.DataSource = ds1
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "INV")
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "INV"
            Exit Sub


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Overwrites opening balances only after an unlock. The AdvisedListDele dialog is expected to
    ''' set MyPass. That value is then compared with a text file fetched over HTTP from the host
    ''' named in the local file "address". Only when the whole fetched text equals MyPass is the
    ''' update offered.
    ''' </summary>
    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        Dim address As String

        'Unlock
        Try
            ' MyPass is cleared first, so a value left from an earlier unlock cannot get past the
            ' empty check.
            MyPass = ""
            Dim ob As New AdvisedListDele

            ob.ShowDialog()
            If MyPass = "" Then
                MsgBox("Password is empty.")
                Exit Sub

            End If


            If File.Exists("address") Then
                Dim sr As New StreamReader("address")
                address = sr.ReadToEnd
                sr.Close()
            Else
                MsgBox("Address File Not Found.")
                Exit Sub
            End If

            Dim urLink As String = "http://" & address & "/DairySuper.txt"
            Dim sc As New WebClient()
            ' Any network or HTTP error from OpenRead lands in the Catch below, is reported as a
            ' connection failure, and the update is not offered.
            Dim str As Stream = sc.OpenRead(urLink)
            Dim sr1 As New StreamReader(str)
            address = sr1.ReadToEnd
            sr1.Close()


            ' The match is a plain string comparison of the whole download, so extra spaces or a
            ' trailing line break in the served text make it fail.
            If MyPass <> address Then
                MsgBox("Unlock Failure.")
                Exit Sub
            Else
                MsgBox("Unlock Success.")
            End If

        Catch ex As Exception

            MsgBox("Internet Connection Failure. " & ex.ToString)
            Exit Sub
        End Try


        If MessageBox.Show("Ledger Register will be updated, Confirm update?", "update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Copies opening balances from LedgerBalance into Ledger: each LedgerBalance row gives the
        ' name (column 0), opening debit (1) and opening credit (2), matched on Lname.
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "select *  from LedgerBalance"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim lc As Integer = adp.Fill(ds2, "cha")
            If lc = 0 Then

                MsgBox("No Record Found.")
                Exit Sub

            End If
            Dim cnt As Integer = 0
            Dim nf As String = ""
            ' This local co is an Integer and hides the form's co control inside this method.
            Dim co As Integer
            For ck As Integer = 0 To lc - 1

                Dim name As String = ds2.Tables("cha").Rows(ck).Item(0).ToString
                ' An empty or non-numeric balance cell throws on this implicit conversion, and the
                ' Catch stops the loop with the earlier rows already updated.
                Dim BDOpen As Double = ds2.Tables("cha").Rows(ck).Item(1).ToString
                Dim BCOpen As Double = ds2.Tables("cha").Rows(ck).Item(2).ToString

                st = "update Ledger set OpenDebit=?,OpenCredit=? where Lname=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", BDOpen)
                cmd.Parameters.AddWithValue("?", BCOpen)
                cmd.Parameters.AddWithValue("?", name)
                ' ExecuteNonQuery returns the rows changed: 0 means no ledger has that name, so
                ' the name is added to nf; otherwise the count goes into cnt. E.g. three
                ' LedgerBalance rows with one unmatched name X report "Ledger Update: 2, out of 3"
                ' and ", X".
                co = cmd.ExecuteNonQuery
                If co = 0 Then nf = nf & ", " & name Else cnt = cnt + co
            Next

            MsgBox("Ledger Update: " & cnt & ", out of " & lc)
            MsgBox("Ledger not found: " & nf)
            Exit Sub

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            ' The cursor is reset here on every exit path, including the early exit when
            ' LedgerBalance is empty.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

End Class
