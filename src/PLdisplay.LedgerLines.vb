' Fills profit and loss tables from ledger balances and drives this form's buttons.
' otherDirExpIncome writes each direct expense ledger's summed debits into the to4 to to7 slots of
' PLToByMaster, and each direct income ledger's summed credits into by4 to by7, blanking the slots
' left unused. Indirect appends PLToByItem rows that pair indirect expenses with indirect incomes.
' Each ledger's entries come from a table named L followed by the first column of its Ledger row.
' Both methods share the fields cn, st, adp, r and cmd, open cn when it is closed and close it in
' Finally.
Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    Public Sub otherDirExpIncome()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "SELECT * from Ledger where Lname not in('Opening Stock','Purchase','Carriage Inward') and gName='Direct Expenses'"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim lno, k, i As Integer
            Dim lname As String
            Dim llbal As Double
            ' k starts at 4 because this side fills slots to4 to to7. For example, three ledgers
            ' fill to4, to5 and to6, and the loop below blanks to7; with six ledgers, to7amt ends
            ' as the sum of the fourth, fifth and sixth balances.
            k = 4
            For i = 0 To r - 1
                ' Column 0 of the Ledger row is the number that names the ledger's own table, and
                ' column 1 is its display name.
                lno = ds1.Tables("cha").Rows(i).Item(0).ToString
                lname = ds1.Tables("cha").Rows(i).Item(1).ToString
                ' Resetting per ledger means a failed or empty sum query writes 0 rather than the
                ' previous ledger's total.
                llbal = 0
                Try
                    st = "select sum(Debit) from L" & lno
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds As DataSet = New DataSet
                    Dim r1 As Integer = adp.Fill(ds, "cha")
                    ' SUM over no rows yields a null cell whose text is empty, so the balance
                    ' stays 0; Val reads the number from the text otherwise.
                    If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        llbal = llbal + Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                    End If
                Catch ex As Exception
                    MsgBox("494")
                End Try

                ' The update has no WHERE clause, so every PLToByMaster row gets these values. The
                ' column is chosen by k, while the name and amount bind to the ? markers by the
                ' order they are added.
                st = "update PLToByMaster set to" & k & "=?,to" & k & "amt=?"
                ' Only to4 to to7 exist: a fifth and later ledger is added into to7, its name
                ' joined to to7's.
                If k > 7 Then st = "update PLToByMaster set to7=to7 & ', ' & ?,to7amt=to7amt+?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", lname)
                cmd.Parameters.AddWithValue("?", llbal)
                cmd.ExecuteNonQuery()
                k = k + 1
            Next
            ' Blanks slots not reached this run so figures from an earlier run do not remain; once
            ' k has passed 7 the loop does nothing.
            Do While k <= 7
                st = "update PLToByMaster set to" & k & "='',to" & k & "amt=" & 0 & ""
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                k = k + 1
            Loop
            'by master

            st = "SELECT * from Ledger where Lname not in('Closing Stock','Purchase Return','Sales') and gName='Direct Incomes'"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim lno1, k1, i1 As Integer
            Dim lname1 As String
            Dim llbal1 As Double
            ' k is reset so the income side uses the same slot scheme, by4 to by7 with overflow
            ' into by7.
            k = 4
            For i1 = 0 To r - 1
                lno1 = ds1.Tables("cha").Rows(i1).Item(0).ToString
                lname1 = ds1.Tables("cha").Rows(i1).Item(1).ToString
                llbal1 = 0
                Try
                    ' An income ledger's figure is its credit, as Indirect reads it.
                    st = "select sum(Credit) from L" & lno1
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds As DataSet = New DataSet
                    Dim r1 As Integer = adp.Fill(ds, "cha")
                    If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        llbal1 = llbal1 + Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                    End If
                Catch ex As Exception
                    MsgBox("524")
                End Try

                st = "update PLToByMaster set by" & k & "=?,by" & k & "amt=?"
                If k > 7 Then st = "update PLToByMaster set by7=by7 & ', ' & ?,by7amt=by7amt+?"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", lname1)
                cmd.Parameters.AddWithValue("?", llbal1)
                cmd.ExecuteNonQuery()
                k = k + 1
            Next
            Do While k <= 7
                st = "update PLToByMaster set by" & k & "='',by" & k & "amt=" & 0 & ""
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                k = k + 1
            Loop


        Catch ex As Exception
            ' A failure outside the per-ledger Try, such as in the Ledger query or an update,
            ' skips all the remaining updates, but Finally still closes cn.
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Adds one PLToByItem row per position in the longer of the indirect expense and indirect
    ''' income lists, pairing the two by position. Both lists are read in ledger name order.
    ''' </summary>
    Public Sub Indirect()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "SELECT * from Ledger where gName='Indirect Expenses' order by lname"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds1 As DataSet = New DataSet
            r = adp.Fill(ds1, "cha")


            st = "SELECT * from Ledger where gName='Indirect Incomes' order by lname"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds2 As DataSet = New DataSet
            Dim r2 As Integer = adp.Fill(ds2, "cha")

            Dim lno, k, i As Integer
            Dim lname As String
            Dim llbal As Double

            Dim lno1, k1, i1 As Integer
            Dim lname1 As String
            Dim llbal1 As Double

            ' Runs to the longer list's length; with r = 3 and r2 = 5 there are five passes, and
            ' the last two have an empty expense side.
            For i = 0 To Math.Max(r, r2) - 1
                lno = 0
                lname = ""
                llbal = 0
                Try
                    ' Past the last expense ledger the expense side stays empty.
                    If i >= r Then Exit Try
                    lno = ds1.Tables("cha").Rows(i).Item(0).ToString
                    lname = ds1.Tables("cha").Rows(i).Item(1).ToString
                    llbal = 0
                    st = "select sum(Debit) from L" & lno & ""
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds As DataSet = New DataSet
                    Dim r1 As Integer = adp.Fill(ds, "cha")
                    If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        llbal = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                    End If

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
                lno1 = 0
                lname1 = ""
                llbal1 = 0
                Try
                    ' The income side has no index guard: once i passes r2, Rows(i) throws and the
                    ' empty Catch leaves lno1, lname1 and llbal1 at their reset values.
                    lno1 = ds2.Tables("cha").Rows(i).Item(0).ToString
                    lname1 = ds2.Tables("cha").Rows(i).Item(1).ToString
                    llbal1 = 0
                    st = "select sum(credit) from L" & lno1 & ""
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds As DataSet = New DataSet
                    Dim r1 As Integer = adp.Fill(ds, "cha")
                    If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        llbal1 = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                    End If
                Catch ex As Exception

                End Try
                ' A side whose balance is zero is written as an empty name and a 0 amount, and the
                ' leading 1 fills the first column. For example, an expense of 500 with no income
                ' inserts (1, name, 500, '', 0).
                If llbal <> 0 And llbal1 <> 0 Then
                    st = "Insert into PLToByItem values(1,?,?,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", lname)
                    cmd.Parameters.AddWithValue("?", llbal)
                    cmd.Parameters.AddWithValue("?", lname1)
                    cmd.Parameters.AddWithValue("?", llbal1)
                ElseIf llbal = 0 And llbal1 <> 0 Then
                    st = "Insert into PLToByItem values(1,'',0,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", lname1)
                    cmd.Parameters.AddWithValue("?", llbal1)

                ElseIf llbal1 = 0 And llbal <> 0 Then
                    st = "Insert into PLToByItem values(1,?,?,'',0)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", lname)
                    cmd.Parameters.AddWithValue("?", llbal)
                Else
                    ' When both balances are zero, st still holds the last sum query, so
                    ' ExecuteNonQuery below runs that query again and no row is added.
                    cmd = New OleDb.OleDbCommand(st, cn)
                End If
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Reruns the form's Load handler to rebuild the display.
        PLdisplay_Load(sender, e)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub weerepo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles weerepo.Click
        Dim ds As New DataSet
        st = "select * from PLpint"
        stPrint = st
        ' The data adapter opens and closes cn itself when it is closed, so no Open call is needed
        ' here.
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(ds, "INV")
        co.Text = r
        dg1.DataSource = ds
        dg1.DataMember = "INV"
        Type = "PL"

        Dim ob As New RepotPRINT
        ob.Show()
    End Sub

    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        ' Nothing happens when no cell is selected.
        Dim selectedCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If selectedCellCount > 0 Then

            ' Display selected cell count in a messagebox
            MessageBox.Show("No of cells selected=" & selectedCellCount)

            'Call AreAllSelected to check if all cells in the grid are select 
            'Return True (All cells are selected) or False(All cells are not selected ) depends on case condition
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & selectedCellCount, "Selected Cells")
                ' When every cell is selected, the count is shown and nothing is summed.
                Exit Sub
            End If
            Try
                Dim str As New System.Text.StringBuilder
                Dim total, temp As Double
                Dim i As Integer
                For i = 0 To selectedCellCount - 1
                    Try
                        str.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString)
                        ' Adding the cell text to a Double makes VB convert it to a number. A cell
                        ' whose value is Nothing or not numeric throws, and the empty Catch skips
                        ' it, though its Item text may already have been appended without a line
                        ' break. For example, cells 10 and 2.5 give a total of 12.5.
                        total = total + 0 + dg1.SelectedCells(i).Value.ToString
                        str.Append(Environment.NewLine)
                    Catch ex As Exception

                    End Try
                Next
                ' Format returns text, which is converted back into total; the Total line formats
                ' it again for display.
                total = Format(total, "##,##,##,##0.00")
                str.Append("Total:(" & selectedCellCount & ") = " & Format(total, "##,##,##,##0.00"))
                ' The listing and total are shown as text in a separate Sum_Display window.
                Dim ob As New Sum_Display
                ob.t1.Text = str.ToString
                ob.Text = "Selected Cells Values."
                ob.Show()
            Catch ex As Exception
                MsgBox("Invalid Data.")
            End Try

        End If
    End Sub
End Class
