' Keeps a list of works and their rates in the Mutia table. It lays out a per-day sheet of bags
' worked for every work over the dp1 to dp2 range, saves edits to that sheet back into MutiaWork,
' and posts the summed daily amounts as payment vouchers in two ledger tables. Every handler
' reuses the shared st, adp, ds1, r, cmd and cn variables, so each overwrites what the previous
' one left, and dg1 shows whatever was bound last. Button2_Click reads the grid columns by
' position, so it only makes sense after totPeri_Click has built that layout. Dates are kept as
' dd-MM-yyyy text throughout.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop

Public Class MutiaEntry
    ''' <summary>
    ''' Releases one COM reference to an Excel object and then forces a garbage collection so Excel
    ''' can shut down. The obj assignments clear only this ByVal parameter, and any failure is
    ''' swallowed so later releases still run.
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
    ''' Writes dg1 to report.xls in the current directory, with header texts in worksheet row 1 and
    ''' data from row 2; worksheet indices are 1-based against 0-based grid indices. The message and
    ''' the launch of excel.exe run only if no exception escaped the Try, after the Finally has
    ''' closed and released Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim xlapp As New Excel.Application
        Dim missing As Object = System.Reflection.Missing.Value
        Dim xlwb As Excel.Workbook = Nothing
        Dim xlws As Excel.Worksheet = Nothing
        Dim i, j As Integer
        Dim reportPath As String = Path.GetFullPath("report.xls")
        ' Turns off Excel prompts so SaveAs replaces an existing report.xls without asking.
        xlapp.DisplayAlerts = False
        Try
        xlwb = xlapp.Workbooks.Add(missing)
        xlws = xlwb.Sheets("sheet1")
        For j = 0 To dg1.ColumnCount - 1
            xlws.Cells(1, j + 1) = dg1.Columns(j).HeaderText
        Next
        Dim kk = 0
        ' Stops at RowCount - 2, one short of the last grid row, which is the empty new-row line
        ' when the grid allows adding rows. Grid row i goes to worksheet row i + 2, so grid row 0
        ' lands just under the header.
        For i = kk To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                xlws.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
            Next
        Next
        xlws.Cells.EntireColumn.AutoFit()
        xlws.SaveAs(reportPath)
        Finally
        ' Closes without saving because SaveAs has already written the file; xlwb is still Nothing
        ' here if Workbooks.Add failed.
        If xlwb IsNot Nothing Then xlwb.Close(False)
        xlapp.Quit()
        releaseObject(xlapp)
        releaseObject(xlwb)
        releaseObject(xlws)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in double quotes so a directory containing spaces reaches Excel as
        ' one argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the drop-down with every WorkName in Mutia on each click; r is the row count
    ''' returned by Fill, so an empty table leaves the list empty.
    ''' </summary>
    Private Sub cnam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnam.Click
        Try
            st = "select WorkName from Mutia"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For j As Integer = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(j).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Only warns on the space key; the space itself stays in the text.
    ''' </summary>
    Private Sub cnam_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cnam.KeyUp
        If e.KeyCode = Keys.Space Then
            MsgBox("Don't use Space in Work Name. Only use Underscore(_).")
        Else
        End If
    End Sub

    ''' <summary>
    ''' Shows the rate of the selected work, taken from column 1 of the first matching Mutia row.
    ''' </summary>
    Private Sub cnam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged
        Try
            st = "select * from Mutia where WorkName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' r is an Integer, so comparing it with Nothing compares it with 0: any match fills
            ' rat, and no match shows the message.
            If r <> Nothing Then
                rat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            Else
                MsgBox("Invalid  Work .")
            End If
        Catch ex As Exception
            ' Any failure in the lookup is reported as a missing opening balance, and qty11 is
            ' reset to 0.
            MsgBox("Opening Balance not set.")
            qty11.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Adds a work row to Mutia with the trimmed name, the rate and today's date as dd-MM-yyyy
    ''' text, then refreshes the grid through cdisp_Click.
    ''' </summary>
    Private Sub csave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csave.Click
        Dim r As String, ddd As Date
        Try
            ' Either box being empty stops the save before the connection is opened.
            If cnam.Text = "" Or rat.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            cnam.Text = cnam.Text.Trim()
            If cn.State = ConnectionState.Closed Then cn.Open()

            Dim now2 As Date = Now
            ddd = now2.Date
            ' Builds the same day-month-year text used for dates elsewhere in this form; for day 5
            ' of month 3 the parts are 05, 03 and the four-digit year.
            r = Format(ddd.Day, "00") & "-" & Format(ddd.Month, "00") & "-" & Format(ddd.Year, "0000")
            ' Values bind by position, so they must follow Mutia's column order: name, rate, date.
            st = "insert into Mutia values(?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cnam.Text)
            ' CDbl throws on non-numeric rate text, and that error is also reported with the
            ' already-present message.
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", r)
            cmd.ExecuteNonQuery()
            cdisp_Click(sender, e)
        Catch ex As System.Exception
            MsgBox(" Work  already present." + ex.ToString())
        Finally
            ' cdisp_Click's Fill leaves an already open connection open, so it is closed here in
            ' every case.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the named work from Mutia after a Yes/No confirmation, then blanks the grid and
    ''' reloads it from Mutia.
    ''' </summary>
    Private Sub cdele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdele.Click
        Try
            If cnam.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            If MessageBox.Show(" Work  Stock Register will be deleted, Confirm Delete?", "Delete",
            MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
= DialogResult.No Then
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from Mutia where  WorkName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Work Deleted.")
            qty11.Text = "0"
            ds1 = New DataSet
            ' Binding an empty DataSet blanks the grid until cdisp_Click rebinds it.
            dg1.DataSource = ds1
            cdisp_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns Stock followed by the work name, bracket-quoted by the command builder, so a work
    ''' named Rice gives [StockRice]. The quoting matters because cset_Click concatenates this name
    ''' into its SQL text, where a parameter cannot stand for a table name.
    ''' </summary>
    Private Function StockTableName() As String
        Using qb As New OleDbCommandBuilder()
            qb.QuotePrefix = "["
            qb.QuoteSuffix = "]"
            Return qb.QuoteIdentifier("Stock" & cnam.Text)
        End Using
    End Function

    ''' <summary>
    ''' Sets up a work's stock register. It makes sure the work's stock table exists and writes the
    ''' opening quantity from qty11 for the date in sdat. When the table already has rows, it also
    ''' saves the rate from rat into Mutia.
    ''' </summary>
    Private Sub cset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cset.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim stockTable As String = StockTableName()
            Try
                ' A name containing Paddy gets a six-column layout with a Remark text column; any
                ' other name gets five columns. The same test picks the matching insert further
                ' down, so the two must change together.
                If cnam.Text.Contains("Paddy") = True Then
                    st = "CREATE TABLE " & stockTable & "(SDate text primary key,Opening number,Received number,PaddyIssueToMill number,Closing number,Remark Text)"
                Else
                    st = "CREATE TABLE " & stockTable & "(SDate text primary key,Opening number,Production number,Delivered number,Closing number)"
                End If
                cmd = New OleDbCommand(st, cn)
                ' The empty Catch ignores the error CREATE TABLE raises when the table already
                ' exists.
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            st = "select * from " & stockTable
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' An empty table means a new work, so one row goes in with sdat as SDate, qty11 as
            ' Opening and zeros in the other columns.
            If r = 0 Then
                If cnam.Text.Contains("Paddy") = True Then
                    st = "insert into " & stockTable & " values(?,?,0,0,0,'')"
                Else
                    st = "insert into " & stockTable & " values(?,?,0,0,0)"
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", sdat.Text)
                cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
                cmd.ExecuteNonQuery()
                MsgBox(" Successfully New Work Saved.")
            Else
                st = "update  Mutia  set rate=? where WorkName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
                cmd.Parameters.AddWithValue("?", cnam.Text)
                cmd.ExecuteNonQuery()

                ' SDate is text, so both sides go through cdate to compare as dates rather than as
                ' strings.
                st = "select * from " & stockTable & " where cdate(SDate)=cdate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", sdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' A date with no row gets a new row; an existing row has only its Opening changed.
                If r = 0 Then
                    If cnam.Text.Contains("Paddy") = True Then
                        st = "insert into " & stockTable & " values(?,?,0,0,0,'')"
                    Else
                        st = "insert into " & stockTable & " values(?,?,0,0,0)"
                    End If
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", sdat.Text)
                    cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
                    cmd.ExecuteNonQuery()
                Else
                    st = "update " & stockTable & " set Opening=? where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", CDbl(qty11.Text))
                    cmd.Parameters.AddWithValue("?", sdat.Text)
                    cmd.ExecuteNonQuery()
                End If
                MsgBox(" Successfully Old Work Saved.")
            End If
        Catch ex As System.Exception
            ' Every failure, including a bad number in qty11 or rat, is reported with this same
            ' message followed by the exception text.
            MsgBox(" Work  already present." + ex.ToString())
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows all Mutia rows in dg1 and the row count in co; the adapter opens and closes a closed
    ''' connection itself, so no Open call is needed.
    ''' </summary>
    Private Sub cdisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cdisp.Click
        Try
            st = "select * from Mutia"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox("Work Not Created.")
        End Try
    End Sub

    ''' <summary>
    ''' Changes the rate of the named work; closing again in Finally does nothing when the
    ''' connection is already closed.
    ''' </summary>
    Private Sub cupdat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cupdat.Click
        Try
            If cnam.Text = "" Or rat.Text = "" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update  Mutia  set rate=? where WorkName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
            MsgBox(" Successfully Work Rate Updated.")
            cdisp_Click(sender, e)
        Catch ex As Exception
            ' Non-numeric rate text throws in CDbl and ends up here.
            MsgBox("Wrong Data Input.")
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick

    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Clears the entry boxes, sets qty11 back to 0 and blanks the grid with an empty DataSet.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cnam.Text = ""
        rat.Text = ""
        qty11.Text = 0
        ds1 = New DataSet
        dg1.DataSource = ds1
    End Sub

    ''' <summary>
    ''' Fills payTo with ledger names from column 1 of Ledger, sorted by Lname, leaving out ledgers
    ''' in any of the five listed groups.
    ''' </summary>
    Private Sub SetOpening_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        st = "select * from Ledger where gName not in('Stock-in-hand','Stock-in-Trade','Direct Expenses','Capital Account','Current Liabilities') order by Lname"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        payTo.Items.Clear()
        For i As Integer = 0 To r - 1
            payTo.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
        Next

    End Sub

    Private Sub SetOpening_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Builds the per-day sheet for the dp1 to dp2 range in the scratch table MutiaWorkTem and
    ''' shows it in dg1. The table has WorkName, then one NUMBER column per day named dd_MM_yyyy,
    ''' then TotalWork, Rate and Amount, so a three-day range gives seven columns.
    ''' </summary>
    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        ds1 = New DataSet
        dg1.DataSource = ds1
        Dim dd As Date, d1 As Date, d2 As Date, qr As String, p As String, d As String
        Dim k As Double, a As String, myr As String, b As String, s As String
        If cn.State = ConnectionState.Closed Then cn.Open()

        ' Drops the previous scratch table; the error raised when it does not exist is ignored.
        Try
            st = "drop table MutiaWorkTem"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            d1 = dp1.Text
            d2 = dp2.Text
            ' A reversed range stops here, and the Finally still closes the connection because the
            ' Exit Sub is inside the Try.
            If d2 < d1 Then
                MsgBox("Invalid Date Range.")
                Exit Sub
            End If

            qr = ""
            qr = "CREATE TABLE MutiaWorkTem(WorkName text"
            ' Adds one column per day from dp1 through dp2, so equal start and end dates still
            ' give one day column.
            While True
                d = Format(d1.Day, "00") & "_" & Format(d1.Month, "00") & "_" & Format(d1.Year, "0000")
                qr = qr & ", " & d & " NUMBER"
                d1 = d1.AddDays(1)
                If d1 > d2 Then Exit While
            End While
            qr = qr & ",TotalWork Number,Rate Number,Amount Number)"
            cmd = New OleDbCommand(qr, cn)
            cmd.ExecuteNonQuery()

            ' Seeds one scratch row per Mutia work with its rate formatted to two decimals; the
            ' day columns are filled by the loop below.
            st = "INSERT INTO MutiaWorkTem(WorkName,Rate) select WorkName,format(Rate,'0.00') from Mutia"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from MutiaWorkTem"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            For i As Integer = 0 To r - 1
                p = ds1.Tables("cha").Rows(i).Item(0).ToString
                k = 0
                d1 = dp1.Text
                d2 = dp2.Text
                ' Walks the same days again: d is the column name and myr the dd-MM-yyyy text
                ' matched against WorkDate.
                While True
                    d = Format(d1.Day, "00") & "_" & Format(d1.Month, "00") & "_" & Format(d1.Year, "0000")
                    myr = Format(d1.Day, "00") & "-" & Format(d1.Month, "00") & "-" & Format(d1.Year, "0000")

                    ' b defaults to 0. When there is no MutiaWork row, Rows(0) throws and the
                    ' empty Catch keeps that 0, so days without work show 0 bags.
                    b = 0
                    Try
                        st = "select Bags from MutiaWork where WorkName=? and WorkDate=?"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", p)
                        adp.SelectCommand.Parameters.AddWithValue("?", myr)
                        Dim ds2 As New DataSet
                        adp.Fill(ds2, "cha")
                        b = ds2.Tables("cha").Rows(0).Item(0).ToString
                    Catch ex As Exception

                    End Try
                    ' b is text, so this addition relies on VB converting it to a number; days
                    ' with 3, 0 and 5 bags leave k at 8.
                    k = k + b

                    st = "update  MutiaWorkTem  set " & d & "=? where WorkName=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", CDbl(b))
                    cmd.Parameters.AddWithValue("?", p)
                    cmd.ExecuteNonQuery()

                    d1 = d1.AddDays(1)
                    If d1 > d2 Then Exit While
                End While

                ' TotalWork gets k and Amount gets k times the row's Rate, rounded to two
                ' decimals; with k at 8 and a rate of 12.5, Amount is 100.00.
                st = "update  MutiaWorkTem  set TotalWork=" & k & ",Amount=format(" & k & "*Rate,'0.00') where WorkName=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", p)
                cmd.ExecuteNonQuery()
            Next

        Catch ex As Exception
            MsgBox("" + ex.ToString())
        Finally
            cn.Close()
        End Try

        Try
            ' The adapter reopens the connection the Finally above closed, and the finished table
            ' is bound to dg1 with its row count shown in co.
            st = "select * from MutiaWorkTem"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            dg1.DataSource = ds1

            r = adp.Fill(ds2, "cha")
            co.Text = r

            dg1.DataSource = ds2
            dg1.DataMember = "cha"

        Catch ex As Exception
            MsgBox("" + ex.ToString())
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes amt as rate times quantity when focus leaves qty11, with the text-to-number
    ''' conversion left to VB; for rate 12.5 and quantity 4, amt becomes 50.00.
    ''' </summary>
    Private Sub qty11_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles qty11.Leave
        Try
            amt.Text = Format((rat.Text * qty11.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub qty11_TextChanged(sender As Object, e As EventArgs) Handles qty11.TextChanged

    End Sub

    ''' <summary>
    ''' Same calculation as qty11_Leave, triggered by clicking amt.
    ''' </summary>
    Private Sub amt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amt.Click
        Try
            amt.Text = Format((rat.Text * qty11.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub amt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles amt.TextChanged

    End Sub

    ''' <summary>
    ''' Writes the grid built by totPeri_Click back to MutiaWork as one update and one insert
    ''' attempt per work and day.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            For Each da As DataGridViewRow In dg1.Rows
                Dim work As String, bag As String, d As String, rt As String
                If da.IsNewRow Then Continue For
                ' Cells 1 to Count - 4 are the day columns: cell 0 is WorkName and the last three
                ' are TotalWork, Rate and Amount, so Count - 2 is Rate. With a three-day range
                ' Count is 7, and i runs from 1 to 3.
                For i As Integer = 1 To da.Cells.Count - 4
                    work = da.Cells(0).Value.ToString
                    ' Turns the dd_MM_yyyy column header back into the dd-MM-yyyy text stored in
                    ' WorkDate.
                    d = dg1.Columns(i).HeaderText.Replace("_", "-")
                    rt = da.Cells(da.Cells.Count - 2).Value.ToString
                    bag = IIf(da.Cells(i).Value.ToString = "", 0, da.Cells(i).Value.ToString)
                    ' a holds rate times bags as text and becomes the Amount of an inserted row.
                    Dim a As String = rt * bag

                    Try
                        ' The update is tried first and the insert second; an error from either is
                        ' ignored so the loop moves on.
                        st = "update  MutiaWork  set Bags=?,Amount=Bags*Rate where WorkName=? and WorkDate=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", CDbl(bag))
                        cmd.Parameters.AddWithValue("?", work)
                        cmd.Parameters.AddWithValue("?", d)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                    Try
                        ' Values follow MutiaWork's column order: date, work name, rate, bags,
                        ' amount and an empty last text value.
                        st = "insert into MutiaWork values(?,?,?,?,?,'')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", d)
                        cmd.Parameters.AddWithValue("?", work)
                        cmd.Parameters.AddWithValue("?", CDbl(rt))
                        cmd.Parameters.AddWithValue("?", CDbl(bag))
                        cmd.Parameters.AddWithValue("?", CDbl(a))
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try
                Next
            Next
        Catch ex As Exception
            ' An error outside the inner Try blocks ends the save here, and the Finally closes the
            ' connection before Exit Sub takes effect.
            MsgBox("Wrong Data Input." + ex.ToString())
            Exit Sub
        Finally
            cn.Close()
        End Try

        MsgBox("Successfully Saved.")
    End Sub

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' Posts payments for the dp1 to dp2 range. The summed Amount of each WorkDate becomes one new
    ''' voucher, with a Cr line in the lna ledger and a Dr line in the payTo ledger, each naming the
    ''' other.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        If lna.Text = "" Or payTo.Text = "" Then
            MsgBox("Empty Data.")
        Else
            Dim lnaid As Integer = LedgerId(lna.Text)
            Dim payToId As Integer = LedgerId(payTo.Text)
            ' Only the lna id is checked; LedgerId returns 0 when no Ledger row has the name.
            If lnaid = 0 Then
                MsgBox(lna.Text & "'Under-Ledger' Box is Empty.")
                Exit Sub
            End If
            Try

                ' cdate turns the dd-MM-yyyy WorkDate text into a date for the range test, and the
                ' grouping gives one row per day.
                st = "select WorkDate,sum(Amount) from MutiaWork where cdate(WorkDate) between cdate(?) and cdate(?) group by WorkDate"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")

                For k As Integer = 0 To r - 1
                    Dim d As String = ds1.Tables("cha").Rows(k).Item(0).ToString
                    ' Val reads the number from the sum's text, and Format rounds it to two
                    ' decimals.
                    Dim a As String = Format(Val(ds1.Tables("cha").Rows(k).Item(1).ToString), "0.00")
                    ' VoucherSave puts the new voucher number into vno.Text for both ledger lines
                    ' below; it rethrows on failure, which ends the loop in the outer Catch.
                    VoucherSave(d)

                    Try
                        ' The ledger table is L followed by the ledger id, so ledger 7 uses L7; a
                        ' fills the column that the fallback update below calls Debit.
                        st = "insert into L" & lnaid & " values(" & vno.Text & ",?,'Cr',?,'Payment Journal'," & a & ",0,?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", d)
                        cmd.Parameters.AddWithValue("?", payTo.Text)
                        cmd.Parameters.AddWithValue("?", rema.Text)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' If the insert fails, the line with this voucher number has its Debit set
                        ' to a instead.
                        st = "update L" & lnaid & " set Debit=" & a & " where vNo=" & vno.Text
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End Try

                    Try
                        st = "insert into L" & payToId & " values(" & vno.Text & ",?,'Dr',?,'Payment Journal',0," & a & ",?)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", d)
                        cmd.Parameters.AddWithValue("?", lna.Text)
                        cmd.Parameters.AddWithValue("?", rema.Text)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        ' Same fallback for the payTo ledger, updating Credit.
                        st = "update L" & payToId & " set Credit=" & a & " where vNo=" & vno.Text
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End Try
                Next
                MsgBox("Successfully Saved.")
            Catch ex As System.Exception
                MsgBox(ex.ToString())
            Finally
                cn.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns column 0 of the first Ledger row named ln, or 0 when none matches. If the query
    ''' throws, the message is shown and the unassigned Integer result is still 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds3 As New DataSet
            r = adp.Fill(ds3, "cha")
            If r <> Nothing Then
                LedgerId = Val(ds3.Tables("cha").Rows(0).Item(0).ToString)
            Else
                LedgerId = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString())
        End Try
    End Function


    ''' <summary>
    ''' Takes the next voucher number into vno.Text and records it in Voucher with the given date
    ''' text; after showing any failure, Throw passes it on to the caller.
    ''' </summary>
    Sub VoucherSave(ByVal wdat As String)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            vno.Text = VoucherNo()
            st = "insert into Voucher values(" & vno.Text & ",?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", wdat)
            r = cmd.ExecuteNonQuery()
        Catch ex As System.Exception
            MsgBox(ex.ToString())
            Throw
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the largest vNo in Voucher, so 41 gives 42. An empty table gives a
    ''' null max whose text is empty, so numbering starts at 1; on an error the result is 0.
    ''' </summary>
    Function VoucherNo() As Long
        Try
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds3 As New DataSet
            r = adp.Fill(ds3, "cha")
            If ds3.Tables("cha").Rows(0).Item(0).ToString = "" Then
                VoucherNo = 1
            Else
                Dim a As Long = ds3.Tables("cha").Rows(0).Item(0) + 1
                VoucherNo = a
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString())
        End Try
    End Function


    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        Dim lnaid As Integer = LedgerId(lna.Text)
        ' Orders the ledger lines by voucher date, then voucher number; an unknown name gets id 0
        ' and so reads table L0.
        st = "select * from L" & lnaid & " order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub
    ''' <summary>
    ''' Runs the given select into dg1 and shows the row count in co; binding an empty DataSet first
    ''' clears the grid before the fill.
    ''' </summary>
    Sub dispVoucher(ByVal ss As String)
        Try
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds4 As New DataSet
            dg1.DataSource = ds4

            r = adp.Fill(ds4, "cha")
            co.Text = r

            dg1.DataSource = ds4
            dg1.DataMember = "cha"

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString())
        End Try
    End Sub
End Class
