' Records bag transactions of three kinds (Sale, Loss and Receive) in the Bag table, keeps a
' per-commodity daily stock table in step, and for sales posts entries to per-ledger tables named
' L followed by the ledger id. A save runs in this order: checks the form, calls VoucherSave
' (which gets a number from VoucherNo) to reserve a Voucher row, inserts the Bag row, calls
' GunnyPur or GunnySale to adjust stock, posts the sale to ledgers, then calls showItem to refresh
' the grid. An update calls dele_Click and then saveMaster_Click, linked by the bagDeleted flag.
' Every method reuses the shared st, adp, cmd, r and ds1 variables and the cn connection, which is
' opened when closed and closed again in the outer Finally blocks.
Imports System.Data.OleDb
Public Class BagHandle
    ''' <summary>
    ''' Set to False by updat_Click before it calls dele_Click, and set to True only once every
    ''' delete statement in dele_Click has run without an exception; updat_Click saves only when it
    ''' is True.
    ''' </summary>
    Private bagDeleted As Boolean

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Looks up the Ledger row whose Lname equals ln and returns its first column as an integer, or
    ''' 0 when no row matches. Callers use 0 to mean "no such ledger" and use any other value to
    ''' build the table name, e.g. id 7 gives table L7. On an exception it shows a message and falls
    ''' through, so the Integer default 0 is returned.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Val reads leading digits only, so a non-numeric id also comes back as 0.
                Return Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
            
        Catch any As Exception
            MsgBox("Not Created." & any.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Loads the Bag rows whose TranDate lies between the two picker texts, both ends included
    ''' because of BETWEEN, and orders them by TranNo. Both sides go through cdate, so text dates
    ''' are compared as dates. The row count appears in co.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        st = "select * from Bag where cdate(TranDate) between cdate(?) and cdate(?) order by TranNo"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        ' Binding to the data set alone does not choose a table; DataMember selects the "cha"
        ' table that Fill just created.
        dg1.DataMember = "cha"
    End Sub
    ''' <summary>
    ''' Returns 1 when at least one Ledger row has this name and 0 when none does. It has no Try, so
    ''' a query error reaches the caller's handler.
    ''' </summary>
    Function LedgerPresent(ByVal ln As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", ln)
        ds1 = New DataSet
        Dim cnt As Integer = adp.Fill(ds1, "cha")
        If cnt = 0 Then
            Return 0
        Else : Return 1
        End If

    End Function
    ''' <summary>
    ''' Saves the form as a new Bag record. Sales are checked against ledgers first, and nothing is
    ''' written until those checks pass. Any exception is shown in full, and Finally closes cn on
    ''' every exit path, including each Exit Sub.
    ''' </summary>
    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        Try
            Dim tno, no1 As Integer
            Dim trn As String = ""
            ' The checks run in the order Trd1, Trd3, Trd2, so the first checked button decides
            ' the type. When none is checked, the sub exits before anything is written.
            If Trd1.Checked = True Then
                trn = "Sale"
            ElseIf Trd3.Checked = True Then
                trn = "Loss"
            ElseIf Trd2.Checked = True Then
                trn = "Receive"
            Else : MsgBox("Transaction Type not Selected.") : Exit Sub
            End If
            ' Val returns 0 for empty or non-numeric text, so a bag count such as "abc" or "0" is
            ' rejected here. Or evaluates every operand.
            If rNo.Text.Trim = "" Or trn = "" Or cnam.Text = "" Or Val(bag.Text) = 0 Or bag.Text = "" Then
                MsgBox(" Empty Data.") : Exit Sub
            End If
            ' A sale needs the buyer ledger, and a pay-through ledger unless it is Credit Sale, to
            ' exist before anything is written.
            If trn = "Sale" Then
                tno = LedgerPresent(rBuy.Text)
                If tno = 0 Then
                    MsgBox("Buyer Ledger is New One. At first Create its Ledger.")
                    Exit Sub
                End If
                If lna.Text <> "Credit Sale" AndAlso LedgerId(lna.Text) = 0 Then
                    MsgBox("Invalid Pay-Through Ledger. Create New Ledger.")
                    Exit Sub
                End If
            End If
            ' Must run before the Bag insert, because the Bag row stores the voucher number that
            ' VoucherSave writes into vno.Text.
            Call VoucherSave()
            ' vno.Text is "0" when voucher creation failed, so the save stops before any Bag,
            ' stock or ledger write.
            If Val(vno.Text) = 0 Then Exit Sub
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Fourteen columns are filled in order. Columns 1–8 hold TranNo, date, type, bags,
            ' voucher number, buyer, remark and commodity. Columns 9, 11 and 14 are empty strings,
            ' column 10 is the pay-through ledger, and columns 12 and 13 are rate and amount.
            ' OleDb binds ? by position, so the AddWithValue calls below must stay in this order.
            ' rNo_SelectedIndexChanged reads the same positions back (items 9, 11 and 12).
            st = "INSERT INTO Bag VALUES(?,?,?,?,?,?,?,?,'',?,'',"
            st = st & "?,?,'')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(rNo.Text))
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", trn)
            cmd.Parameters.AddWithValue("?", Val(bag.Text))
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", rBuy.Text)
            cmd.Parameters.AddWithValue("?", rrem.Text)
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", Val(drat.Text))
            cmd.Parameters.AddWithValue("?", Val(damt.Text))
            cmd.ExecuteNonQuery()
            ' Receive adds the bags to Production; Sale and Loss both go to the else branch and
            ' add to Delivered. Both helpers catch their own errors, so a stock failure does not
            ' stop ledger posting.
            If trn = "Receive" Then GunnyPur("save", cnam.Text, Val(bag.Text)) Else GunnySale("save", cnam.Text, Val(bag.Text))
            ' Only sales are posted to ledgers. Loss and Receive end after the stock update.
            If trn = "Sale" Then
                no1 = 0
                If lna.Text <> "Credit Sale" Then
                    no1 = LedgerId(lna.Text)
                    ' The ledger was checked before the voucher was written, so this only catches
                    ' one removed meanwhile.
                    If no1 = 0 Then
                        MsgBox("Invalid Pay-Through Ledger. Create New Ledger.")
                        Exit Sub
                    Else
                        Try
                            ' The ledger table gets eight columns: voucher number, date, the
                            ' literal 'Cr', the buyer name, a narration carrying the transaction
                            ' number, the amount, 0 and the remark. The amount sits in the sixth
                            ' column, which the fallback update below names Debit.
                            st = "insert into L" & no1 & " values(?,?,'Cr',?,?,?,0,?)"
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", Val(vno.Text))
                            cmd.Parameters.AddWithValue("?", rdat.Text)
                            cmd.Parameters.AddWithValue("?", rBuy.Text)
                            cmd.Parameters.AddWithValue("?", "Bag Sale Trans.No.-" & rNo.Text)
                            cmd.Parameters.AddWithValue("?", Val(damt.Text))
                            cmd.Parameters.AddWithValue("?", rrem.Text)
                            r = cmd.ExecuteNonQuery()
                        Catch any As Exception
                            ' When the insert throws, the code instead tries to set Debit on an
                            ' existing row with this voucher number. If no row is updated, Throw
                            ' rethrows the original exception to the outer handler. The Voucher,
                            ' Bag and stock writes made earlier stay in the database.
                            st = "Update L" & no1 & " set Debit=? where vNo=?"
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", Val(damt.Text))
                            cmd.Parameters.AddWithValue("?", Val(vno.Text))
                            If cmd.ExecuteNonQuery() = 0 Then Throw
                        End Try
                    End If
                End If
                ' The buyer ledger is posted whether or not a pay-through ledger was used. When a
                ' cash or bank ledger was picked, rBuy holds "Direct Sale", so that name must
                ' exist as a ledger too.
                no1 = LedgerId(rBuy.Text)
                If no1 = 0 Then
                    MsgBox("Invalid Party Ledger. Create New Ledger.")
                    Exit Sub
                Else
                    Try
                        ' Same column layout as the pay-through entry, except that the fourth
                        ' column holds the fixed text 'Sale Journal' in place of the party name.
                        st = "insert into L" & no1 & " values(?,?,'Cr',?,'Sale Journal',?,0,?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", Val(vno.Text))
                        cmd.Parameters.AddWithValue("?", rdat.Text)
                        cmd.Parameters.AddWithValue("?", "Bag Sale Trans.No.-" & rNo.Text)
                        cmd.Parameters.AddWithValue("?", Val(damt.Text))
                        cmd.Parameters.AddWithValue("?", rrem.Text)
                        cmd.ExecuteNonQuery()
                    Catch any As Exception
                        st = "Update L" & no1 & " set Debit=? where vNo=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", Val(damt.Text))
                        cmd.Parameters.AddWithValue("?", Val(vno.Text))
                        If cmd.ExecuteNonQuery() = 0 Then Throw
                    End Try
                End If
                
            End If
            ' Refreshes the grid with every Bag row, ordered by date and then transaction number,
            ' so the new record is visible.
            st = "select  * from  Bag order by cdate(TranDate),TranNo"
            Call showItem(st)
            MsgBox(" Successfully Saved Data.")
        Catch any As Exception
            MsgBox(any.ToString)
        Finally : cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adds or removes qn in the Production column of the table named stock followed by chh, for
    ''' the rdat date. Saving with no row for that date inserts one with qn in Production.
    ''' Deleting with no row for the date does nothing. Any error is reported as a missing opening
    ''' balance.
    ''' </summary>
    Sub GunnyPur(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            If oper = "save" Then
                ' The existence check compares SDate with the text directly, while the update
                ' below compares through cdate. A date must match in both forms for the insert
                ' branch and the update branch to agree.
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    ' A new day row is date, 0, qn, 0, 0, so the quantity lands in the third
                    ' column (Production). Example: a first Receive of 40 bags on a day inserts
                    ' (date, 0, 40, 0, 0); a second Receive of 10 the same day makes Production
                    ' 50.
                    st = "insert into stock" & chh & " values(?,0,?,0,0)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    cmd.Parameters.AddWithValue("?", qn)
                Else
                    st = "update stock" & chh & " set Production=Production+?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                End If
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    ' Deleting subtracts the same quantity. The form's bag count is used, so it
                    ' must equal the amount added when the record was saved.
                    st = "update stock" & chh & " set Production=Production-?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If

        Catch any As Exception
            ' Every error, including the absence of a stock table for this commodity, is reported
            ' with this one message and swallowed, so the caller carries on.
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & any.ToString)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Mirror of GunnyPur for outgoing bags. It adds qn to or subtracts it from the Delivered
    ''' column of the commodity's stock table for the rdat date. A save with no row for the date
    ''' inserts date, 0, 0, qn, 0, putting the quantity in the fourth column. A delete with no row
    ''' does nothing, and every error is reported as a missing opening balance and swallowed.
    ''' </summary>
    Sub GunnySale(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            If oper = "save" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    st = "insert into stock" & chh & " values(?,0,0,?,0)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    cmd.Parameters.AddWithValue("?", qn)
                Else
                    st = "update stock" & chh & " set Delivered=Delivered+?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                End If
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    st = "update stock" & chh & " set Delivered=Delivered-?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", rdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If

        Catch any As Exception
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & any.ToString)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the largest vNo in Voucher, e.g. 58 when the maximum is 57. On an
    ''' empty table max is NULL, whose string form is empty, so it returns 1. On an exception it
    ''' shows a message and returns the Long default 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            ' This local st hides the shared one, so building this query does not overwrite the
            ' statement text held in the shared variable.
            Dim st As String
            st = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Dim bn = ds1.Tables("cha").Rows(0).Item(0) + 1
                Return bn
            End If
        Catch any As Exception
            MsgBox("Not Created." & any.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Writes the new number into vno.Text, which later steps read, and inserts the Voucher row
    ''' (number, date). After an error vno.Text is "0", and the save stops. The connection is left
    ''' open.
    ''' </summary>
    Sub VoucherSave()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The Long number is stored as text, and every later step reads it back with Val.
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", rdat.Text)
            r = cmd.ExecuteNonQuery()
        Catch any As Exception
            MsgBox(any.ToString)
            vno.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Runs the given SQL, binds the result to dg1 through dsDepo and shows the row count in co.
    ''' Errors are only shown in a message, and the grid keeps the empty data set bound before the
    ''' fill.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
        Catch any As Exception
            MsgBox(any.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the transaction number list on every click, so numbers saved or deleted meanwhile
    ''' appear or disappear.
    ''' </summary>
    Private Sub rNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rNo.Click
        st = "select  TranNo from Bag order by TranNo"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()
        For i = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Loads the chosen Bag record into the form, with item indexes following the insert layout.
    ''' Items 8, 10 and 13 are the empty-string columns and are not read. A type other than the
    ''' three known ones leaves the radio buttons as they were. This is the path that fills vno,
    ''' rBuy and lna, which dele_Click needs.
    ''' </summary>
    Private Sub rNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo.SelectedIndexChanged
        Try
            st = "select  * from Bag where TranNo=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Val(rNo.Text))
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then MsgBox(" Invalid Challan Code.") : Exit Sub
            rdat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            If ds1.Tables("cha").Rows(0).Item(2).ToString = "Sale" Then
                Trd1.Checked = True
            ElseIf ds1.Tables("cha").Rows(0).Item(2).ToString = "Receive" Then
                Trd2.Checked = True
            ElseIf ds1.Tables("cha").Rows(0).Item(2).ToString = "Loss" Then
                Trd3.Checked = True
            End If
            bag.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            vno.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            rBuy.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
            rrem.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            cnam.Text = ds1.Tables("cha").Rows(0).Item(7).ToString
            lna.Text = ds1.Tables("cha").Rows(0).Item(9).ToString
            drat.Text = ds1.Tables("cha").Rows(0).Item(11).ToString
            damt.Text = ds1.Tables("cha").Rows(0).Item(12).ToString
        Catch any As Exception
            MsgBox(" Selection Error" & any.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Clears the form for a new record, reloads the transaction number list and proposes
    ''' max(TranNo)+1, e.g. 13 after 12, or 1 when Bag is empty. A read error leaves the cleared
    ''' fields in place.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Trd1.Checked = False : Trd2.Checked = False : Trd3.Checked = False
        drat.Text = 0
        damt.Text = 0
        Dim ds As New DataSet
        dg1.DataSource = ds
        bag.Text = 0
        rNo.Text = "" : cnam.Text = "" : vno.Text = "0" : rBuy.Text = "" : lna.Text = "" : rrem.Text = ""

        Dim nt As Integer
        Try
            st = "select  TranNo from Bag order by TranNo"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            rNo.Items.Clear()
            For i = 0 To r - 1
                rNo.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            st = "select max(TranNo) from  Bag"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                rNo.Text = 1
            Else : nt = ds.Tables("cha").Rows(0).Item(0) + 1 : rNo.Text = nt
            End If
            ds = New DataSet
            dg1.DataSource = ds

        Catch any As Exception
            MsgBox("  Database Read Error " & any.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Lists every ledger name (second column) as a buyer choice, sorted case-insensitively through
    ''' ucase.
    ''' </summary>
    Private Sub rBuy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBuy.Click
        st = "select * from Ledger order by ucase(Lname)"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rBuy.Items.Clear()
        For i = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
        Next
    End Sub

    Private Sub rBuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Removes a Bag record and reverses its effects, using the values currently in the form rather
    ''' than the deleted row. The order is: remove the Bag row by TranNo, reverse stock, refresh the
    ''' grid, remove Bag rows sharing the voucher number, remove entries with that voucher number
    ''' from the buyer and pay-through ledger tables, and remove the Voucher row. Any exception
    ''' shows a generic message and leaves bagDeleted False, and the connection is closed in
    ''' Finally.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        If MessageBox.Show(" Confirm Delete/Update ? Data will be deleted/updated permanently.", "Delete-Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Dim tno As Integer
        Try
            If rNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from Bag where TranNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(rNo.Text))
            cmd.ExecuteNonQuery()
            ' Trd2 (Receive) reverses Production and every other type reverses Delivered, matching
            ' the branch that saveMaster_Click chose. The quantity comes from bag.Text.
            If Trd2.Checked Then GunnyPur("delete", cnam.Text, Val(bag.Text)) Else GunnySale("delete", cnam.Text, Val(bag.Text))
            st = "select  * from  Bag"
            Call showItem(st)
            st = "delete from Bag where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            ' Ledger entries are found by voucher number. When rBuy or lna names no ledger,
            ' LedgerId returns 0 and that table is skipped.
            tno = LedgerId(rBuy.Text)
            If tno <> 0 Then
                st = "delete from L" & tno & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            End If
            tno = LedgerId(lna.Text)
            If tno <> 0 Then
                st = "delete from L" & tno & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            End If
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            ' Reached only when no statement above threw, so updat_Click can tell that the old
            ' record is gone.
            bagDeleted = True
            MsgBox(" Successfully Delete.")
        Catch any As Exception
            MsgBox("Empty Data or Improper Data Enter. Check Properly.")
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' An update is a delete followed by a fresh save of the current form values. The confirmation
    ''' in dele_Click is shown as well, and answering No there leaves bagDeleted False, so nothing
    ''' is saved. The resaved record keeps its transaction number but gets a new voucher number from
    ''' VoucherSave.
    ''' </summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click
        If MessageBox.Show(" Confirm Update ?", "Update", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            If rNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            bagDeleted = False
            Call dele_Click(sender, e)
            If Not bagDeleted Then Exit Sub
            Call saveMaster_Click(sender, e)
        Catch any As Exception
            MsgBox("Empty Data or Improper Data Enter. Check Properly.")
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Resets the form through new_inv_Click, then fills the pay-through list with cash and bank
    ''' ledgers followed by the fixed "Credit Sale" entry, and fills the commodity list from
    ''' commoBag.
    ''' </summary>
    Private Sub PaddyBagHandle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        new_inv_Click(sender, e)

        Try
            st = "select distinct LName from Ledger where gName='Cash & Bank Balances' or gName='Cash-in-hand' order by LName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            lna.Items.Clear()
            For i = 0 To r - 1
                lna.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
            ' saveMaster_Click compares against this exact text to skip the pay-through ledger.
            lna.Items.Add("Credit Sale")
            st = "select Commodity from commoBag order by Commodity"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For i = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch any As Exception
            MsgBox(any.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the clicked grid row into the form. The header row (index -1) and the last grid row
    ''' are rejected. The voucher number, buyer, pay-through ledger, rate and amount are not copied,
    ''' so they keep their earlier values, whereas rNo_SelectedIndexChanged loads all of them.
    ''' </summary>
    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            rNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value
            rdat.Text = dg1.Rows(e.RowIndex).Cells(1).Value
            If dg1.Rows(e.RowIndex).Cells(2).Value = "Sale" Then
                Trd1.Checked = True
            ElseIf dg1.Rows(e.RowIndex).Cells(2).Value = "Receive" Then
                Trd2.Checked = True
            ElseIf dg1.Rows(e.RowIndex).Cells(2).Value = "Loss" Then
                Trd3.Checked = True
            End If
            bag.Text = dg1.Rows(e.RowIndex).Cells(3).Value
            rrem.Text = dg1.Rows(e.RowIndex).Cells(6).Value
            cnam.Text = dg1.Rows(e.RowIndex).Cells(7).Value
        Catch any As Exception
            MsgBox(" Database error.")
        Finally
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fs As stockBag
        fs = New stockBag
        fs.Show()
    End Sub

    Private Sub Trd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trd2.CheckedChanged

    End Sub
    ''' <summary>
    ''' Starts from the ledger's opening debit and credit and adds the sixth and seventh columns of
    ''' every ledger row dated on or before rdat. Example: an opening debit of 100 plus rows holding
    ''' 50 and 30 gives 180 in ob. An unknown ledger stops with a message.
    ''' </summary>
    Sub calBalance(ByVal le As String)
        Try
            Dim le1 As Integer
            le1 = LedgerId(le)
            If le1 = 0 Then MsgBox("Invalid Ledger.") : Exit Sub
            Dim ob, op As Double
            ob = LedgerOpenDebit(le) : op = LedgerOpenCredit(le)
            st = "select * from L" & le1 & " where cdate(VDate) <= cdate(?) " & " order by cdate(VDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            For i = 0 To r - 1
                ob = ob + Val(ds1.Tables("cha").Rows(i).Item(5).ToString)
                op = op + Val(ds1.Tables("cha").Rows(i).Item(6).ToString)
            Next
        Catch any As Exception
            MsgBox("Error." & any.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the ninth Ledger column (item 8) for the named ledger through Val, or 0 when no row
    ''' matches or an error occurs.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                Return Val(ds1.Tables("cha").Rows(0).Item(8).ToString)
            Else
                Return 0
            End If
            
        Catch any As Exception
            MsgBox("Not Created." & any.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Same lookup as LedgerOpenDebit but reads the tenth column (item 9).
    ''' </summary>
    Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                Return Val(ds1.Tables("cha").Rows(0).Item(9).ToString)
            Else
                Return 0
            End If
            
        Catch any As Exception
            MsgBox("Not Created." & any.ToString)
        End Try
    End Function

    Private Sub rBuy_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rBuy.TextChanged
        
    End Sub

    ''' <summary>
    ''' Amount = bags × rate to two decimals, e.g. 40 × 12.5 gives "500.00". The texts are read with
    ''' Val, so an empty or non-numeric box counts as 0.
    ''' </summary>
    Private Sub drat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles drat.Leave
        damt.Text = Format(Val(bag.Text) * Val(drat.Text), "0.00")
    End Sub

    Private Sub drat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drat.TextChanged
    End Sub

    Private Sub damt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles damt.Click
        ' Same calculation as on leaving the rate box, so clicking the amount refreshes it after
        ' the bag count has changed.
        damt.Text = Format(Val(bag.Text) * Val(drat.Text), "0.00")
    End Sub

    Private Sub damt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles damt.TextChanged

    End Sub

    Private Sub crd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Lists commodities whose name contains RICE, leaving out the two named by-products
    ''' BROKEN_RICE and RICE_BRAN.
    ''' </summary>
    Private Sub crd1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select Commodity from commo where Commodity like '%RICE%' and not (Commodity ='BROKEN_RICE' or Commodity ='RICE_BRAN')  order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For i = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch any As Exception
            MsgBox(any.ToString)
        End Try
    End Sub

    Private Sub crd2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Lists commodities whose name contains PADDY.
    ''' </summary>
    Private Sub crd2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select Commodity from commo where Commodity like '%PADDY%' order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For i = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch any As Exception
            MsgBox(any.ToString)
        End Try
    End Sub

    Private Sub crd3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Lists the commodities that match neither the RICE filter nor the PADDY filter.
    ''' </summary>
    Private Sub crd3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select Commodity from commo where NOT (Commodity like '%RICE%' OR Commodity  like '%PADDY%')  order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For i = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch any As Exception
            MsgBox(any.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fs As SetOpeningBag
        fs = New SetOpeningBag
        fs.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fs As PurchaseBag
        fs = New PurchaseBag
        fs.Show()
    End Sub

    Private Sub PanelBnk_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelBnk.Paint

    End Sub

    ''' <summary>
    ''' Choosing a cash or bank ledger sets the buyer to "Direct Sale". saveMaster_Click then
    ''' requires a ledger with that name and posts the sale to it as well.
    ''' </summary>
    Private Sub lna_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lna.SelectedIndexChanged
        If lna.Text <> "Credit Sale" Then rBuy.Text = "Direct Sale"
    End Sub

    ''' <summary>
    ''' Opens a ledger entry form prefilled with the buyer name in the Sundry Debtors group, with
    ''' its update button hidden, so the buyer ledger that the save requires can be created.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim ff As LedgerEntry
        ff = New LedgerEntry
        ff.rIn.Checked = True
        ff.leg.Text = rBuy.Text
        ff.grp.Text = "Sundry Debtors"
        ff.updat.Visible = False
        ff.Show()
    End Sub

    Private Sub cnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged

    End Sub

    Private Sub Trd1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trd1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Reloads the transaction number list and proposes max(TranNo)+1 (1 for an empty table)
    ''' without clearing the other fields. Unlike new_inv_Click it has no Try, so a read error is
    ''' not caught here.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        Dim nt As Integer
        st = "select  TranNo from Bag order by 1"

        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()
        For i = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
        st = "select max(TranNo) from Bag"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            rNo.Text = 1
        Else : nt = ds1.Tables("cha").Rows(0).Item(0) + 1 : rNo.Text = nt
        End If
    End Sub

    Private Sub Trd3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Trd3.CheckedChanged

    End Sub
End Class
