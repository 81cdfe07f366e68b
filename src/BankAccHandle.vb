Imports System.Data.OleDb
''' <summary>
''' Keeps the mill's bank accounts in BankMaster (0 IdNo, 1 Lname, 2 AType 'OD' or 'C/A', 3 BName,
''' 4 Branch, 5 AcNo). Each account has its ledger "BName-OD, AcNo" or "BName-C/A, AcNo" in the
''' group 'Cash & Bank Balances', with its L table; IdNo is that ledger's IDno, as the bank forms
''' read it.
''' </summary>
Public Class BankAccHandle

    Private Sub BankAccHandle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        showBank()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Sub showBank()
        Try
            ' Sorting by bank name and then account number keeps each bank's accounts together in
            ' the grid.
            st = "select * from BankMaster order by BName,AcNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            ' Fill returns the number of rows loaded, which drives both the count label and the
            ' loop below.
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            BName.Items.Clear()
            ' The bank-name list gets each distinct BName once, in grid order, so a new account
            ' can reuse an existing bank's spelling.
            For i As Integer = 0 To r - 1
                If Not BName.Items.Contains(ds.Tables("cha").Rows(i).Item(3).ToString) Then BName.Items.Add(ds.Tables("cha").Rows(i).Item(3).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>The account's ledger name, as BankBook finds it.</summary>
    Function AccountLedger() As String
        ' For example, bank "City" with OD checked and account "4401" gives "City-OD, 4401". With
        ' neither radio checked it falls to "-C/A, ", so save_Click checks the radios before
        ' calling this.
        Return BName.Text + If(rdOD.Checked, "-OD, ", "-C/A, ") + AcNo.Text
    End Function

    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        ' Both checks run before anything is written, so a refused save leaves every table
        ' untouched.
        If BName.Text = "" Or AcNo.Text = "" Then
            MsgBox("Empty Bank Name or A/c No.")
            Exit Sub
        End If
        If rdOD.Checked = False And rdCA.Checked = False Then
            MsgBox("A/C Type Not Given.")
            Exit Sub
        End If
        Dim lname As String = AccountLedger()
        ' A nonzero id means a ledger with this exact name exists, so the duplicate is refused
        ' before any L table is created.
        If LedgerId(lname) <> 0 Then
            MsgBox("Ledger Already Present.")
            Exit Sub
        End If
        Try
            st = "select max(IDno) from Ledger"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            adp.Fill(ds, "cha")
            ' The new id is one past the highest ledger id, e.g. max 17 gives 18. The same id
            ' names the L table and keys both the Ledger and BankMaster rows.
            Dim id As Integer = Val(ds.Tables("cha").Rows(0).Item(0).ToString) + 1
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Its columns match what PostVoucher inserts: voucher number, date, Dr/Cr tag, other
            ' ledger, type, debit, credit and remark.
            st = "Create table L" & id & "(vNo number primary key,vDate Text,DrCr Text,Lname Text,vType Text,Debit Number,Credit Number,Remark Text)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' BName and Branch fill the two columns that updat_Click later rewrites as name and
            ' Address, so both forms keep them in step.
            st = "insert into Ledger values(?,?,'Cash & Bank Balances','Assets','',?,?,?,0,0,'')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", id)
            cmd.Parameters.AddWithValue("?", lname)
            cmd.Parameters.AddWithValue("?", BName.Text)
            cmd.Parameters.AddWithValue("?", Branch.Text)
            cmd.Parameters.AddWithValue("?", opDat.Text)
            cmd.ExecuteNonQuery()
            ' IdNo here is the ledger's IDno, which links the account to its ledger and its L
            ' table.
            st = "insert into BankMaster values(?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", id)
            cmd.Parameters.AddWithValue("?", lname)
            cmd.Parameters.AddWithValue("?", If(rdOD.Checked, "OD", "C/A"))
            cmd.Parameters.AddWithValue("?", BName.Text)
            cmd.Parameters.AddWithValue("?", Branch.Text)
            cmd.Parameters.AddWithValue("?", AcNo.Text)
            cmd.ExecuteNonQuery()
            ' Any error from this group insert is swallowed, so the account still counts as saved
            ' whether or not the row was added.
            Try
                st = "insert into LGroup values('Cash & Bank Balances','Assets')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            MsgBox("Successfully Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed even if it was open before, and even after an error partway
            ' through the three writes.
            cn.Close()
        End Try
        ' The grid and bank list are reloaded whether the save succeeded or not.
        showBank()
    End Sub

    ''' <summary>Changes the picked account (idno) and renames its ledger to match.</summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click
        ' idno is filled only by clicking a grid row, so a typed-in account without a pick is
        ' refused.
        If Val(idno.Text) = 0 Then
            MsgBox("Account Not Selected.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Rows are matched on IdNo, not on the old ledger name, so changing the bank or number
            ' here is safe to look up afterwards.
            st = "update BankMaster set Lname=?,AType=?,BName=?,Branch=?,AcNo=? where IdNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", AccountLedger())
            cmd.Parameters.AddWithValue("?", If(rdOD.Checked, "OD", "C/A"))
            cmd.Parameters.AddWithValue("?", BName.Text)
            cmd.Parameters.AddWithValue("?", Branch.Text)
            cmd.Parameters.AddWithValue("?", AcNo.Text)
            cmd.Parameters.AddWithValue("?", Val(idno.Text))
            cmd.ExecuteNonQuery()
            ' The ledger keeps its IDno, so its L table and postings stay attached under the new
            ' name.
            st = "update Ledger set LName=?,name=?,Address=? where IDno=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", AccountLedger())
            cmd.Parameters.AddWithValue("?", BName.Text)
            cmd.Parameters.AddWithValue("?", Branch.Text)
            cmd.Parameters.AddWithValue("?", Val(idno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Updated.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        showBank()
    End Sub

    ''' <summary>Removes the picked account from BankMaster; its ledger and postings stay.</summary>
    Private Sub remov_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles remov.Click
        If Val(idno.Text) = 0 Then
            MsgBox("Account Not Selected.")
            Exit Sub
        End If
        ' Answering No leaves the account untouched.
        If MessageBox.Show("Confirm Delete?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from BankMaster where IdNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(idno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            ' Clearing idno makes update and remove refuse until another row is picked.
            idno.Text = ""
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        showBank()
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' The header (-1) and the grid's last row are both rejected.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            ' Cells follow BankMaster's column order, with column 1, the ledger name, rebuilt from
            ' these fields instead of read.
            idno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            ' If the stored type is neither "OD" nor "C/A", both radios end unchecked. save_Click
            ' then refuses, while updat_Click would store "C/A".
            rdOD.Checked = dg1.Rows(e.RowIndex).Cells(2).Value.ToString = "OD"
            rdCA.Checked = dg1.Rows(e.RowIndex).Cells(2).Value.ToString = "C/A"
            BName.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            Branch.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            AcNo.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        End Try
    End Sub
End Class
