' Records cash payments for a vehicle as vouchers posted into per-ledger tables, and lists or
' exports those postings. Ledger names come from the Ledger table, and LedgerId turns a name into
' the numeric id that names its table ("L" plus the id). Saving first takes the next number from
' the Voucher table and writes the voucher row. It then posts a row with that same number to the
' vehicle ledger, the expense ledger and the Cash ledger; deleting removes those three rows by
' that number. The variables st, adp, cmd and r are reused by every method, so each call
' overwrites what the previous one left there.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Public Class VehicleExpense

    Dim ds2 As DataSet = New DataSet

    ''' <summary>
    ''' Fills the payTo list with each distinct ledger name, sorted by that column; r is the row
    ''' count returned by Fill, so an empty Ledger table leaves the list empty.
    ''' </summary>
    Private Sub TripExpense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim two As Integer
        st = "select distinct Lname from Ledger order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        payTo.Items.Clear()
        For two = 0 To r - 1
            payTo.Items.Add(ds1.Tables("cha").Rows(two).Item(0).ToString())
        Next two
    End Sub

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose name matches, or 0 when none matches.
    ''' On an exception it shows a message and reaches End Function, so it also returns 0; callers
    ''' treat 0 as "ledger not created".
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            ' A nonzero row count converts to True here.
            If r Then
                ' Val reads the leading number of the id text, so "12" gives 12; if several rows
                ' share the name, the first one returned wins.
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If

        Catch ex As Exception

            MsgBox("Not Created." + ex.ToString)

        End Try
    End Function

    ''' <summary>
    ''' Returns one more than the highest stored voucher number, for example 57 gives 58. If any
    ''' error is caught it falls through to the Long default of 0, which VoucherSave rejects.
    ''' </summary>
    Public Function VoucherNo() As Long
        Try

            Dim S As String
            S = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(S, cn)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")

            ' Max over an empty table yields a null value whose text is empty, so numbering starts
            ' at 1.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Return ds.Tables("cha").Rows(0).Item(0) + 1
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)

        End Try
    End Function


    ''' <summary>
    ''' Puts the next voucher number into vno and inserts the (number, date) row into Voucher. The
    ''' ledger postings that follow read the number back from vno through VoucherValue, so all rows
    ''' of one payment share it.
    ''' </summary>
    Public Sub VoucherSave()
        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            vno.Text = VoucherNo()

            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            ' 0 is what VoucherNo returns after a failure; throwing here stops the save before any
            ' ledger row is written.
            If VoucherValue() = 0 Then Throw New InvalidOperationException("Voucher number not available.")
            cmd.Parameters.AddWithValue("?", VoucherValue())
            cmd.Parameters.AddWithValue("?", pDat.Text)
            r = cmd.ExecuteNonQuery()

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Rethrows so Button8_Click's outer handler reports "Not Saved." and skips the three
            ' postings.
            Throw
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Opens the ledger entry form prefilled to create the expense head typed in expH, placed under
    ''' the "Indirect Expense" group.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If expH.Text = "" Then
            MsgBox("Empty Head.")
            Exit Sub
        End If
        Dim g As LedgerEntry = New LedgerEntry
        g.rEx.Checked = True
        g.leg.Text = expH.Text
        g.grp.Text = "Indirect Expense"
        g.lna.Text = "Trip Expense"
        g.Show()


    End Sub

    'show sale item
    Public Sub showItem(ByVal ddd As String)

        ' Runs the caller's SQL into dg1, shows the row count in co, and puts the sum of the
        ' fourth column (index 3) in tot. For example, cells "100" and "250" give "350".
        Try

            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim a As Single
            a = 0
            Dim t As Integer
            For t = 0 To r - 1
                ' The cell text is converted to a number for the addition; a non-numeric or null
                ' cell throws and is reported by the handler below.
                a = a + dsDepo.Tables("cha").Rows(t).Item(3).ToString
            Next t
            tot.Text = Format(a, "0")

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Same as showItem, but it fills dg2 and writes the count and total into co2 and tot2.
    ''' </summary>
    Public Sub pshowItem(ByVal ddd As String)

        Try

            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg2.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co2.Text = r
            dg2.DataSource = dsDepo
            dg2.DataMember = "cha"
            Dim a As Single
            a = 0
            Dim t As Integer
            For t = 0 To r - 1
                a = a + dsDepo.Tables("cha").Rows(t).Item(3).ToString
            Next t
            tot2.Text = Format(a, "0")

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the double-clicked dg1 row into the edit fields. The column order follows the insert
    ''' layout used by Button8_Click: 0 number, 1 date, 2 Dr/Cr, 3 other ledger, 5 and 6 amounts, 7
    ''' remark.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try

            ' Rejects header clicks (index -1) and the grid's last row, which is the empty new-row
            ' entry when the grid allows adding rows.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            Else

                vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString()
                pDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString()
                ' A "Dr" row keeps its amount in column 6 and a "Cr" row keeps it in column 5. Any
                ' other value leaves pAmt unchanged.
                If dg1.Rows(e.RowIndex).Cells(2).Value.ToString() = "Dr" Then
                    pAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString()
                ElseIf dg1.Rows(e.RowIndex).Cells(2).Value.ToString() = "Cr" Then
                    pAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString()
                End If
                lna.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString()
                pRem.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString()
            End If

        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally

        End Try

    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Lists the vehicle ledger's postings between the two picked dates.
    ''' </summary>
    Private Sub pShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pShow.Click

        If tno.Text = "" Then
            MsgBox("Vehicle-Name Empty.")
            Exit Sub
        End If


        Dim id As Integer = Me.LedgerId(tno.Text)

        st = "select * from L" & id & " order by cdate(VDate),VNo"
        ' cdate turns both the stored text and the parameters into dates, so the range test and
        ' the ordering are by calendar rather than by text. The two "?" are filled in the order
        ' dp1, dp2.
        st = "select * from L" & id & " where cdate(VDate) between cdate(?) and cdate(?) order by cdate(VDate),VNo"

        dispVoucher(st, New Object() {dp1.Text, dp2.Text})

    End Sub


    ''' <summary>
    ''' Convenience overload for queries without parameters.
    ''' </summary>
    Public Sub dispVoucher(ByVal ss As String)

        dispVoucher(ss, New Object() {})

    End Sub

    ''' <summary>
    ''' Parses the amount with the invariant culture, so "1250.50" gives 1250.5. Empty or
    ''' non-numeric text throws a FormatException, which aborts the posting in progress.
    ''' </summary>
    Private Function AmountValue() As Double
        Return Double.Parse(pAmt.Text, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Reads the voucher number back from vno, for example "58" gives 58; empty text throws.
    ''' </summary>
    Private Function VoucherValue() As Long
        Return Long.Parse(vno.Text, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' OleDb matches "?" markers by position, not by name, so the values must come in the same
    ''' order as the markers.
    ''' </summary>
    Private Sub dispVoucher(ByVal ss As String, ByVal values() As Object)

        Try

            st = ss
            adp = New OleDbDataAdapter(st, cn)
            For Each v As Object In values
                adp.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            Dim ds2 As DataSet = New DataSet
            dg1.DataSource = ds2
            r = adp.Fill(ds2, "cha")
            co.Text = r
            dg1.DataSource = ds2
            dg1.DataMember = "cha"

        Catch ex As Exception

            MsgBox("Not Created." + ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Saves a payment. It checks that both ledgers exist, creates the voucher, then posts three
    ''' rows. For example, with vehicle V1 (id 7), expense Fuel (id 12), Cash (id 3), voucher 58 and
    ''' amount 500: L7 gets (58, date, 'Cr', 'Fuel', 'Payment', 500, 0, 'Cash: …'), L12 gets the
    ''' same with 'V1', and L3 gets (58, date, 'Dr', 'Fuel', 'Payment', 0, 500, 'V1: …').
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Try
            If cn.State = ConnectionState.Closed Then cn.Open()


            Dim id As Integer

            id = LedgerId(tno.Text)

            ' Exit Sub inside Try still runs the Finally block, so the connection is closed on
            ' these early returns too.
            If id = 0 Then
                MsgBox("Vehicle Ledger Empty/Not-Created.")
                Exit Sub
            End If
            If LedgerId(lna.Text) = 0 Then
                MsgBox("Expense Ledger Empty/Not-Created.")
                Exit Sub
            End If

            ' Must run before the postings, because it sets vno, which every posting reads.
            Me.VoucherSave()


            Try
                st = "insert into L" & id & " values(?,?,'Cr',?,'Payment',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", VoucherValue())
                cmd.Parameters.AddWithValue("?", pDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", AmountValue())
                cmd.Parameters.AddWithValue("?", "Cash: " & pRem.Text)
                r = cmd.ExecuteNonQuery()

            Catch ex As Exception

                ' If the insert fails, the existing row with this voucher number gets the new
                ' amount instead; when no row matches, the original exception is rethrown to the
                ' outer handler.
                st = "Update L" & id & " set Debit=? where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", AmountValue())
                cmd.Parameters.AddWithValue("?", VoucherValue())
                If cmd.ExecuteNonQuery() = 0 Then Throw
            End Try

            id = LedgerId(lna.Text)

            Try
                st = "insert into L" & id & " values(?,?,'Cr',?,'Payment',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", VoucherValue())
                cmd.Parameters.AddWithValue("?", pDat.Text)
                cmd.Parameters.AddWithValue("?", tno.Text)
                cmd.Parameters.AddWithValue("?", AmountValue())
                cmd.Parameters.AddWithValue("?", "Cash: " & pRem.Text)
                r = cmd.ExecuteNonQuery()

            Catch ex As Exception

                st = "Update L" & id & " set Debit=? where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", AmountValue())
                cmd.Parameters.AddWithValue("?", VoucherValue())
                If cmd.ExecuteNonQuery() = 0 Then Throw

            End Try

            ' Cash rows take the 'Dr' side, with the amount in the other amount column (updated as
            ' Credit below).
            id = LedgerId("Cash")

            Try
                st = "insert into L" & id & " values(?,?,'Dr',?,'Payment',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", VoucherValue())
                cmd.Parameters.AddWithValue("?", pDat.Text)
                cmd.Parameters.AddWithValue("?", lna.Text)
                cmd.Parameters.AddWithValue("?", AmountValue())
                cmd.Parameters.AddWithValue("?", tno.Text & ": " & pRem.Text)
                r = cmd.ExecuteNonQuery()

            Catch ex As Exception

                st = "Update L" & id & " set Credit=? where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", AmountValue())
                cmd.Parameters.AddWithValue("?", VoucherValue())
                If cmd.ExecuteNonQuery() = 0 Then Throw

            End Try

            MsgBox("Save Successfully.")
            Exit Sub

        Catch ex As Exception
            MsgBox("Not Saved." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current voucher number's rows from the expense, vehicle and Cash ledger tables,
    ''' in that order. A table with no matching row is passed over without a message.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try

            If tno.Text = "" Then
                MsgBox("Empty Vehicle.")
                Exit Sub

            End If

            If cn.State = ConnectionState.Closed Then cn.Open()

            Dim id As Integer

            id = LedgerId(lna.Text)
            st = "delete from L" & id & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", VoucherValue())
            cmd.ExecuteNonQuery()
            id = LedgerId(tno.Text)
            st = "delete from L" & id & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", VoucherValue())
            cmd.ExecuteNonQuery()
            id = LedgerId("Cash")
            st = "delete from L" & id & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", VoucherValue())
            cmd.ExecuteNonQuery()

            MsgBox("Delete Successfully.")
            Exit Sub
        Catch ex As Exception
            MsgBox("Error Data." + ex.ToString)

        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies a dg2 row into the edit fields using dg2's own column order (1 ledger, 2 date, 3
    ''' amount, 4 remark, 5 number). Any error is ignored, leaving the fields partly filled.
    ''' </summary>
    Private Sub dg2_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        Try

            If e.RowIndex < 0 Or e.RowIndex = dg2.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If

            lna.Text = dg2.Rows(e.RowIndex).Cells(1).Value
            pDat.Text = dg2.Rows(e.RowIndex).Cells(2).Value
            pAmt.Text = dg2.Rows(e.RowIndex).Cells(3).Value
            pRem.Text = dg2.Rows(e.RowIndex).Cells(4).Value
            vno.Text = dg2.Rows(e.RowIndex).Cells(5).Value


        Catch ex As Exception

        Finally


        End Try
    End Sub

    Private Sub dg2_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    Private Sub expH_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expH.SelectedIndexChanged

    End Sub

 
    Private Sub Button9_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the input fields and empties dg1 by binding it to a new, empty DataSet.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        pAmt.Text = 0
        eAmt.Text = 0
        pRem.Text = ""
        eRem.Text = ""
        tno.Text = ""
        Dim ds As DataSet
        ds = New DataSet()
        dg1.DataSource = ds

    End Sub

    ''' <summary>
    ''' Opens the ledger entry form to create a ledger named after the vehicle text, under "Indirect
    ''' Expense".
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If tno.Text = "" Then
            MsgBox("Empty Head.")
            Exit Sub
        End If
        Dim g As LedgerEntry = New LedgerEntry
        g.rEx.Checked = True
        g.leg.Text = tno.Text
        g.grp.Text = "Indirect Expense"
        g.lna.Text = "Vehicle"
        g.Show()
    End Sub

    ''' <summary>
    ''' Reloads the vehicle list on each click from the second Ledger column, sorted without regard
    ''' to case by ucase.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tno.Click

        Dim ds As DataSet
        Dim Mn As Integer
        st = "select * from Ledger order by ucase(Lname)"
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        r = adp.Fill(ds, "cha")
        tno.Items.Clear()
        For Mn = 0 To r - 1
            tno.Items.Add(ds.Tables("cha").Rows(Mn).Item(1).ToString())
        Next Mn

    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub
    ''' <summary>
    ''' Releases the COM reference to an Excel object and forces a garbage collection so the Excel
    ''' process can end; release errors are ignored.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)

        Try

            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing

        Catch ex As Exception

            obj = Nothing

        Finally

            GC.Collect()

        End Try

    End Sub

    ''' <summary>
    ''' Exports dg1 to report.xls. Headers go in row 1 and grid row i goes to sheet row i+2, so row
    ''' 0, column 1 lands in cell (2,2).
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        ' Create an Application object
        Dim Misvalue As Object = System.Reflection.Missing.Value
        Dim excelApp As New Excel.Application
        Dim i, j As Integer
        ' GetFullPath resolves the name against the current working directory.
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        ' Add a new Workbook
        Dim newWorkbook As Excel.Workbook = excelApp.Workbooks.Add(Misvalue)
        ' Add a new worksheet from the Sheets collection
        Dim excelSheet As Excel.Worksheet = CType(newWorkbook.Sheets("sheet1"), Excel.Worksheet)
        ' store header texts

        For i = 0 To dg1.ColumnCount - 1
            excelSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next i
        ' Rows
        For i = 0 To dg1.RowCount - 2
            ' columns
            For j = 0 To dg1.ColumnCount - 1
                ' A cell that cannot be read, such as a null value, is skipped and left blank.
                Try

                    ' A leading apostrophe makes Excel keep "date" and "code" columns as text
                    ' instead of converting them.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("dat") Then
                        excelSheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString()

                    Else
                        excelSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString()

                    End If
                    If dg1.Columns(j).HeaderText.ToLower.Contains("code") Then

                        excelSheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString()
                    End If

                Catch ex As Exception

                End Try

            Next j
        Next i
        ' save to disk
        excelSheet.Cells.EntireColumn.AutoFit()
        ' The same full path is passed to Process.Start below, so the two must stay
        ' identical.
        excelSheet.SaveAs(reportPath)
        newWorkbook.Close()
        excelApp.Quit()
        releaseObject(excelApp)
        releaseObject(newWorkbook)
        releaseObject(excelSheet)
        Catch ex As Exception
            ' On any failure Excel quits without prompts before the exception is rethrown.
            excelApp.DisplayAlerts = False
            excelApp.Quit()
            releaseObject(excelApp)
            Throw
        End Try

        MsgBox("You can find the file report.xls")
        ' The path is quoted so that folders with spaces reach Excel as a single argument.
        Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

End Class
