Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Text
Public Class stock
    Dim endDat As String
    ''' <summary>
    ''' Holds the commodity names processed by the stock-register build, stored from index 1 upward
    ''' with index 0 left empty. newLocaStock_Click and Button3_Click refill it, and
    ''' stockCopyLocatNew reads it, so those callers must fill it before the report runs.
    ''' </summary>
    Dim arr(1) As String
    ''' <summary>
    ''' Releases a COM reference and then forces a garbage collection so Excel's process can exit.
    ''' Any exception from the release is swallowed, so the caller can release its remaining objects
    ''' one after another without guarding each call.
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
    ''' Wraps a table name in square brackets so that a commodity name with spaces or other symbols
    ''' still parses as a single identifier. A name containing "]" would end the bracket early, so
    ''' it is rejected. For example, "stockRICE Temp" becomes "[stockRICE Temp]".
    ''' </summary>
    Private Function tableName(ByVal name As String) As String
        If name.Contains("]") Then Throw New ArgumentException("Invalid commodity name.")
        Return "[" & name & "]"
    End Function


    ''' <summary>
    ''' Fills two drop-downs when the form opens: commodity names from Commo, then the twelve months
    ''' of the current April-to-March year. The two steps sit in separate Try blocks, so a failed
    ''' commodity query still lets the month list be built.
    ''' </summary>
    Private Sub stock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            st = "select * from Commo  order by Commodity"
            st = "select Commodity from commo where Commodity  like 'RICE_%'  union select Commodity from commo where Commodity  like 'PADDY_%'   order by 1"
            st = "select Commodity from commo where Commodity NOT like '%_PADDY' order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            ' r is the row count returned by Fill, so zero rows leaves the list empty. Only the
            ' first column of each row is added.
            For c As Integer = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            initItem()
            ' Index 0 is never used; indexes 1 to 12 run in April-to-March order, which the year
            ' switch at index 10 relies on.
            Dim mon(12) As String
            mon(1) = "Apr."
            mon(2) = "May."
            mon(3) = "Jun."
            mon(4) = "Jul."
            mon(5) = "Aug."
            mon(6) = "Sept."
            mon(7) = "Oct."
            mon(8) = "Nov."
            mon(9) = "Dec."
            mon(10) = "Jan."
            mon(11) = "Feb."
            mon(12) = "Mar."

            cMon.Items.Clear()
            Dim yea, mont As Integer
            ' Format returns text, and assigning it to an Integer converts it back to a number, so
            ' yea and mont end up as the plain year and month numbers.
            yea = (Format(Now.Date.Year, "0000"))
            mont = (Format(Now.Date.Month, "00"))

            ' In January to March the April-to-March year began in the previous calendar year. For
            ' example, in February of year Y, yea becomes Y-1, and the list runs from "Apr.(Y-1)"
            ' to "Mar.Y".
            If mont < 4 Then
                yea = yea - 1
            End If

            For c As Integer = 1 To 12
                ' Index 10 is January, so the year label moves up by one for January, February and
                ' March.
                If c = 10 Then
                    yea = yea + 1
                End If

                cMon.Items.Add(mon(c) & yea)
            Next

        Catch ex As Exception
            MsgBox("" & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the grid's header texts and cell values into a new Excel workbook, saves it as
    ''' report.xls, and opens the file in Excel. The Finally block closes the workbook and quits
    ''' Excel even if filling or saving throws. However, the message and launch after End Try are
    ''' reached only when no exception escaped.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles exp_excel.Click

        Dim i As Integer
        Dim j As Integer
        Dim misValue As Object = System.Reflection.Missing.Value

        'Start Excel and get Application object
        Dim oExcel As New Excel.Application
        Dim oBook As Excel.Workbook = Nothing
        Dim oSheet As Excel.Worksheet = Nothing
        ' GetFullPath resolves the bare file name against the process's current directory, so the
        ' file lands wherever the application is running from.
        Dim savedPath As String = System.IO.Path.GetFullPath("report.xls")
        ' With alerts off, SaveAs overwrites an existing report.xls without a confirmation dialog
        ' blocking the automation.
        oExcel.DisplayAlerts = False
        Try

        'Get a new workbook
        oBook = oExcel.Workbooks.Add(misValue)
        'Add table headers going cell by cell
        'Get a reference to first sheet
        oSheet = oBook.Sheets.Item("sheet1")

        ' Excel cells are 1-based, so grid column j goes to sheet column j+1, and the headers
        ' occupy row 1.
        For j = 0 To dg1.ColumnCount - 1
            oSheet.Cells(1, j + 1) = dg1.Columns(j).HeaderText
        Next

        ' Stops at RowCount-2, which leaves out the grid's last row, the placeholder for new
        ' entries when the grid allows adding rows.
        For i = 0 To dg1.RowCount - 2

            For j = 0 To dg1.ColumnCount - 1
                ' Data starts on sheet row 2, below the header row, so grid row i maps to sheet
                ' row i+2.
                oSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
            Next
        Next
        'Save the Workbook and quit Excel
        oSheet.SaveAs(savedPath)

        Finally
        'Now save, close and clean up.'
        If oBook IsNot Nothing Then oBook.Close(False)
        ' Quit runs before the references are released, so Excel is told to close while the
        ' handles are still valid.
        oExcel.Quit()

        releaseObject(oExcel)
        releaseObject(oBook)
        releaseObject(oSheet)
        End Try
        ' The path passed to Excel is wrapped in double quotes so that a folder name containing
        ' spaces is received as a single argument.
        MsgBox("You can find the file report.xls")
        System.Diagnostics.Process.Start("excel.Exe", """" & savedPath & """")

    End Sub

    ''' <summary>
    ''' Lists the values of the selected grid cells with a running total and shows them in a
    ''' Sum_Display window. When every cell is selected, it only reports the count.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim cellCount As Integer
        cellCount = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If cellCount > 0 Then
            ' Passing True makes the check include cells that are not visible.
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & cellCount, "Selected Cells")
            Else
                Try
                    Dim sb As New StringBuilder()
                    Dim i As Integer
                    Dim sum As Double = 0
                    For i = 0 To cellCount - 1
                        sb.Append(Convert.ToString(("Item ") & (i + 1)) & " : " + dg1.SelectedCells(i).Value.ToString())
                        ' The cell text is converted to Double by VB's implicit conversion. Any
                        ' empty or non-numeric selected cell throws and sends control to the
                        ' Catch, so no partial total is shown.
                        sum += 0 + dg1.SelectedCells(i).Value.ToString()
                        sb.Append(Environment.NewLine)
                    Next i
                    ' Format rounds to five decimals and returns text, which is stored back into
                    ' the Double. For cells 1.5 and 2.25, the lines read "Item 1 : 1.5" and "Item
                    ' 2 : 2.25", followed by "Total:(2) = 3.75".
                    sum = Format(sum, "0.00000")
                    sb.Append(("Total:(") & cellCount & ") = " & sum)

                    Dim sm As Sum_Display
                    sm = New Sum_Display()
                    sm.t1.Text = sb.ToString()
                    sm.Text = "Selected Cells Values."
                    sm.Show()
                    sm.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes this form.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the day rows of one commodity's stock&lt;name&gt;Temp table for the dates from dp1 to
    ''' dp2, with totals of production, delivery and closing. First it stamps every row of that
    ''' table with the chosen month and period text, which perrepo_Click later copies into the print
    ''' table.
    ''' </summary>
    Private Sub periodic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles periodic.Click
        If cnam.Text = "" Then
            MsgBox("Commodity Name Empty.")
            Exit Sub
        End If

        Try
            ' The update needs an open connection, and the following Fill does not require one to
            ' be open beforehand.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The update has no WHERE clause, so every row of the commodity's Temp table receives
            ' the same Remark and period, not only the rows in the date range.
            st = "update " & tableName("stock" & cnam.Text & "Temp") & " set Remark=?, period=?"

            cmd = New OleDb.OleDbCommand(st, cn)
            ' OleDb binds "?" placeholders by position, not by name, so the order of AddWithValue
            ' calls must match the order of the "?" marks.
            cmd.Parameters.AddWithValue("@Remark", cMon.Text)
            cmd.Parameters.AddWithValue("@period", cWee.Text & " ( From " & dp1.Text & " To " & dp2.Text & " )")
            cmd.ExecuteNonQuery()
            ' The connection is closed before the Fill, and the data adapter opens and closes a
            ' closed connection by itself.
            cn.Close()

            ' SDate is stored as text, so cdate converts both the stored dates and the picker
            ' texts to dates. This makes the range and the sort work chronologically instead of
            ' alphabetically.
            st = "select * from " & tableName("stock" & cnam.Text & "Temp") & " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
            ' These local ds1 and r hide the shared names of the same spelling, so the grid here
            ' binds to a new DataSet of its own.
            Dim ds1 As New DataSet
            Dim r As Integer = adp.Fill(ds1, "cha")

            Dim open, receiv, sumTot, sumDeli, clos As Double
            open = 0
            sumTot = 0
            sumDeli = 0
            ' With no rows in range, the opening stays 0, and all totals come out 0.
            If r <> 0 Then
                open = ds1.Tables("cha").Rows(0).Item(1).ToString
            End If

            For c As Integer = 0 To r - 1
                ' Column 2 is Production and column 4 is Delivered, following the column order
                ' that stockComm creates. Val turns a blank delivery into 0, whereas a blank
                ' production value makes the implicit conversion throw.
                sumTot = sumTot + ds1.Tables("cha").Rows(c).Item(2).ToString
                sumDeli = sumDeli + Val(ds1.Tables("cha").Rows(c).Item(4).ToString)
            Next
            ' For example, an opening of 100, production of 30 and 20, and a delivery of 40 give
            ' tpro 50, tdeli 40 and tclo 110.
            receiv = open + sumTot
            clos = receiv - sumDeli

            tpro.Text = sumTot
            tdeli.Text = sumDeli
            tclo.Text = clos
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        ' This runs after the Try, so the print button is enabled even when the query failed.
        perrepo.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies the commodity's rows for the dp1 to dp2 range into stockPrint, labels them with the
    ''' commodity name, and opens RepotPRINT on that table. [Type] and stPrint are set here for the
    ''' report window to pick up.
    ''' </summary>
    Private Sub perrepo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles perrepo.Click
        ' The PADDY test is made on the upper-cased name, so it matches regardless of letter case.
        ' It also runs before the empty-name check.
        If cnam.Text.ToUpper.Contains("PADDY") Then _
        [Type] = "stockcommPaddy" Else [Type] = "stockcomm"

        If cnam.Text = "" Then
            MsgBox("Empty Commodity.")
            Exit Sub
        End If
        Try
            st = "select * from " & tableName("stock" & cnam.Text & "Temp") & " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            ' The same range is queried first only to make sure it has rows. When it is empty,
            ' nothing in stockPrint is touched.
            If r = 0 Then
                MsgBox("At First Display Report. Then Print.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' stockPrint is emptied before the insert, so it holds only this commodity's rows for
            ' this range.
            st = "delete from stockPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Copies exactly eight named columns, so stockPrint must accept them in this order.
            ' The Commodity column is filled afterwards.
            st = "insert into stockPrint select SDate,Opening,Production,Total,Delivered,Closing,Remark,Period from " & tableName("stock" & cnam.Text & "Temp") & " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@FromDate", dp1.Text)
            cmd.Parameters.AddWithValue("@ToDate", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Without a WHERE clause, this stamps every row now in stockPrint, which after the
            ' delete and insert are all this commodity's rows.
            st = "update  stockPrint set Commodity=?"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Commodity", cnam.Text)
            cmd.ExecuteNonQuery()

            cn.Close()

            st = "select * from stockPrint"

            ' The report reads this query from stPrint, so stPrint must be set before RepotPRINT
            ' is created.
            stPrint = st
            Dim repot As RepotPRINT
            repot = New RepotPRINT
            repot.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        ' The print button is disabled again after each print, so printing a new range needs
        ' another periodic_Click first.
        perrepo.Enabled = False
    End Sub

    ''' <summary>
    ''' Binds the grid to an empty DataSet, which clears the displayed rows.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ds1 = New DataSet
        dg1.DataSource = ds1
    End Sub

    Private Sub dp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dp1.ValueChanged

    End Sub

    ''' <summary>
    ''' Rebuilds every commodity's stock&lt;name&gt;Temp day register through stockComm, after
    ''' checking that an opening-balance date exists. That date is read from column 3 of the first
    ''' Commo row into startDat, which stockComm uses as its lower bound.
    ''' </summary>
    Private Sub creat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creat.Click
        If cnam.Text = "Milling" Then
            MsgBox("Use Milling Menu for Milling Stock.")
            Exit Sub
        End If

        ds1 = New DataSet
        st = "select * from Commo"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        ' When Commo has no rows, startDat keeps whatever value it already held.
        If r <> 0 Then startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        ' In VB, comparing a String with Nothing treats Nothing as an empty string, so an empty
        ' date also takes the Else path and stops the build.
        If startDat <> Nothing Then
            MsgBox("Current Opening Balance Date =" & startDat)
        Else
            MsgBox("First Set Opening Balance Date from 'Set Date for Opening Balance' Option.")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor
        st = "select * from commo"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        Dim c As Integer = adp.Fill(ds, "cha")
        ' Each commodity is built inside its own Try with an empty Catch, so one failing commodity
        ' is skipped silently and the rest still run.
        For d As Integer = 0 To c - 1
            Try
                Dim chh As String = ds.Tables("cha").Rows(d).Item(0).ToString
                stockComm(chh)

            Catch ex As Exception

            End Try
        Next
        Me.Cursor = Cursors.Default

        ' The success message is shown regardless of whether any commodity failed.
        MsgBox(" Account Successfully Created.")
    End Sub

    ''' <summary>
    ''' Rebuilds one commodity's stock&lt;chh&gt;Temp table as one row per calendar day, from the
    ''' first source row's date up to today. Each day's opening equals the previous day's closing.
    ''' The source is stock&lt;chh&gt;, read in date order from startDat onward.
    ''' </summary>
    Public Sub stockComm(ByVal chh As String)
        Dim RS() As comm
        Dim dat, deliQty As String
        Dim da, db As Date
        Dim th As Integer

        Try
            Dim dss As New DataSet
            Try
                If chh = "Milling" Then Exit Sub
                If cn.State = ConnectionState.Closed Then cn.Open()

                ' The delete empties an existing Temp table. If it fails, the table is taken to be
                ' missing and is created with the eight columns that periodic_Click and
                ' perrepo_Click read.
                Try
                    st = "delete from stock" & chh & "Temp"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "CREATE TABLE stock" & chh & "Temp (SDate text,Opening number,Production number,Total number,Delivered number,Closing number,Remark Text,Period Text)"

                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' With no start date, every source row is used. Otherwise, only rows on or after
                ' startDat are used, compared as dates.
                If startDat = "" Then
                    st = "select * from stock" & chh & " order by cdate(SDate)"
                Else
                    st = "select * from stock" & chh & " where cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                End If

                adp = New OleDb.OleDbDataAdapter(st, cn)
                dss = New DataSet
                r = adp.Fill(dss, "cha")
                ' Exit Sub inside the Try still runs the outer Finally, so the connection is
                ' closed on this path too.
                If r = 0 Then
                    MsgBox("" & chh & " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("" & chh & "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub
            End Try

            ' Today is built as dd-MM-yyyy text and then converted to a Date, which depends on the
            ' current culture reading day-month-year text.
            dat = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
            da = dss.Tables("cha").Rows(0).Item(0).ToString
            db = dat
            ' th counts days inclusively. For example, a first source row three days before today
            ' gives 3 + 1 = 4 days, for indexes 0 to 3.
            th = (DateDiff(DateInterval.Day, da, db, vbSunday, vbFirstJan1) + 1)

            ' ReDim RS(th) makes th+1 elements, and the loops use indexes 0 to th-1.
            ReDim RS(th)

            ' Day 0 comes straight from the first source row: column 1 is the opening, column 2
            ' the receipt, and column 3 the delivery. Total is opening plus receipt, and closing
            ' is total minus delivery.
            RS(0).sdat = dss.Tables("cha").Rows(0).Item(0).ToString
            RS(0).open = dss.Tables("cha").Rows(0).Item(1).ToString

            RS(0).rece = dss.Tables("cha").Rows(0).Item(2).ToString
            RS(0).tota = RS(0).open + RS(0).rece

            RS(0).deli = dss.Tables("cha").Rows(0).Item(3).ToString
            RS(0).clos = RS(0).tota - RS(0).deli

            ' p is the next source row to examine. Row 0 was used for day 0, so scanning starts at
            ' 1 and only moves forward, because the rows are sorted by date.
            p = 1
            Dim dd, de As String
            For c As Integer = 1 To th - 1
                ' Takes the first ten characters of the culture-formatted date-time text, which is
                ' the date part when the format is a ten-character date.
                dd = da.AddDays(c).ToString.Substring(0, 10)

                RS(c).sdat = dd
                RS(c).open = RS(c - 1).clos

                ' Every row dated on or before the day is passed, and those of the day are added.
                RS(c).rece = 0
                RS(c).deli = 0
                ' For example, if day 0 closes at 105 and a source row on day 2 receives 20 and
                ' delivers 0, then day 1 stays at 105. Day 2 then opens at 105, totals 125 and
                ' closes at 125.
                Do While p < r
                    de = dss.Tables("cha").Rows(p).Item(0).ToString
                    If CDate(de).Date > da.AddDays(c).Date Then Exit Do
                    If CDate(de).Date = da.AddDays(c).Date Then
                        dat = dss.Tables("cha").Rows(p).Item(2).ToString
                        deliQty = dss.Tables("cha").Rows(p).Item(3).ToString
                        RS(c).rece = RS(c).rece + CDbl(dat)
                        RS(c).deli = RS(c).deli + CDbl(deliQty)
                    End If
                    p = p + 1
                Loop
                ' A day with no source rows keeps rece and deli at 0, so its closing repeats its
                ' opening.
                RS(c).tota = RS(c).open + RS(c).rece
                RS(c).clos = RS(c).tota - RS(c).deli

            Next

            ' Each day is inserted separately. A failing row is reported with its date and
            ' commodity, and the rest are still written.
            For e As Integer = 0 To th - 1
                Try
                    If chh = "Milling" Then
                        Continue For
                    End If
                    ' Remark and Period are left blank here. periodic_Click fills them later.
                    st = "insert into stock" & chh & "Temp values('" & RS(e).sdat & "'," & RS(e).open & "," & RS(e).rece & "," & RS(e).tota & "," & RS(e).deli & "," & RS(e).clos & ",'','')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(RS(e).sdat & " * " & chh & "*" & ex.ToString)
                End Try
            Next

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub cnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Builds one summary row per commodity in CommoStockTemp for the dp1 to dp2 range, from each
    ''' stock&lt;name&gt;Temp table. Sale, retQty and prodQty stay 0, so the total is opening plus
    ''' receipts, and the closing is that total minus deliveries.
    ''' </summary>
    Public Sub stockCopy()

        Dim Opening, recei, sumTot, Sale, clos, retQty, prodQty As Double

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()

            ' CommoStockTemp is emptied first, so it holds only this run's rows.
            st = "delete from CommoStockTemp"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from commo"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim m As Integer = adp.Fill(ds, "cha")
            For c As Integer = 0 To m - 1
                Try
                    Dim dss As DataSet
                    Dim rr As Integer
                    Dim chh As String = ds.Tables("cha").Rows(c).Item(0).ToString
                    st = "select * from stock" & chh & "Temp where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    dss = New DataSet
                    rr = adp.Fill(dss, "cha")

                    ' Indexing row 0 throws when the range has no rows. That commodity is then
                    ' reported by the inner Catch and skipped.
                    Dim open As Double = dss.Tables("cha").Rows(0).Item(1).ToString
                    recei = 0
                    Sale = 0
                    sumTot = 0
                    retQty = 0
                    prodQty = 0
                    Dim dta7, prod As String
                    dta7 = ""
                    prod = ""
                    For v As Integer = 0 To rr - 1
                        ' Column 2 is summed as receipts and column 4 as deliveries. Val makes
                        ' blank deliveries count as 0.
                        recei = recei + dss.Tables("cha").Rows(v).Item(2).ToString
                        sumTot = sumTot + Val(dss.Tables("cha").Rows(v).Item(4).ToString)

                    Next
                    ' For example, an opening of 200, receipts of 50 and deliveries of 30 give
                    ' Opening 250 and clos 220.
                    Opening = open + recei + Sale
                    clos = Opening - (sumTot + retQty + prodQty)

                    st = "Insert into CommoStockTemp values('" & chh & "','" & dp1.Text & "'," & open & "," & recei & "," & Opening & "," & sumTot & "," & prodQty & "," & clos & ",'" & dp1.Text & "','" & dp2.Text & "'," & Sale & ",'" & dta7 & "'," & retQty & ",'" & prod & "')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Builds a summary report of bags and quantities for each commodity listed by the query ss,
    ''' from the StockNew&lt;name&gt;Temp day tables within dp1 to dp2. It then rescales and
    ''' relabels the rows and opens RepotPRINT with [Type] set to "week". ss must return commodity
    ''' names in its first column.
    ''' </summary>
    Public Sub showStock(ByVal ss As String)
        Try


            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Earlier contents are removed, so the report shows only this run.
            st = "delete from CommoStockTemp"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim m As Integer = adp.Fill(ds, "cha")
            For c As Integer = 0 To m - 1
                Try
                    Dim dss As DataSet
                    Dim rr As Integer
                    Dim chh As String = ds.Tables("cha").Rows(c).Item(0).ToString
                    st = "select * from StockNew" & chh & "Temp where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"

                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    dss = New DataSet
                    rr = adp.Fill(dss, "cha")
                    ' Jumping to lp1 lands just before the Catch, so a commodity with no rows in
                    ' range gets no summary row and raises no error.
                    If rr = 0 Then GoTo lp1
                    ' Following the StockNew Temp layout, column 1 is the opening bags and column
                    ' 2 the opening quantity, both taken from the first day in range.
                    Dim open As Double = dss.Tables("cha").Rows(0).Item(1).ToString
                    Dim opeWhe As Double = dss.Tables("cha").Rows(0).Item(2).ToString
                    Dim receiAtt, sumRetAtt, receiWes, sumRetWhe, Opening, Opeinm, sumTot, clos As Double

                    receiAtt = 0
                    receiWes = 0
                    sumRetAtt = 0
                    sumRetWhe = 0
                    ' Columns 5 and 6 are purchase bags and quantity, and columns 9 and 10 are
                    ' issue bags and quantity. Each is summed over the range.
                    For v As Integer = 0 To rr - 1
                        receiAtt = receiAtt + dss.Tables("cha").Rows(v).Item(5).ToString
                        receiWes = receiWes + dss.Tables("cha").Rows(v).Item(6).ToString
                        sumRetAtt = sumRetAtt + Val(dss.Tables("cha").Rows(v).Item(9).ToString)
                        sumRetWhe = sumRetWhe + Val(dss.Tables("cha").Rows(v).Item(10).ToString)

                    Next
                    ' Bags and quantities are kept apart. For example, opening bags of 40,
                    ' purchased bags of 10 and issued bags of 15 give Opeinm 50 and sumTot 35. The
                    ' same pattern gives Opening and clos for quantity.
                    Opeinm = open + receiAtt
                    Opening = opeWhe + receiWes
                    sumTot = Opeinm - sumRetAtt
                    clos = Opening - sumRetWhe
                    ' Sums the bags and quantity from the SaleMasterATTAComp and SaleItemATTAComp
                    ' tables for this commodity within the range.
                    st = "select sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and Commodity='" & chh & "' and cdate(mm.Invoice_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"

                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim dst As New DataSet
                    Dim rz As Integer = adp.Fill(dst, "cha")

                    Dim Rat, mm As String
                    Rat = ""
                    mm = ""
                    ' A SUM over no matching rows still returns one row, with null values whose
                    ' text is empty. In that case Rat stays empty and mm stays empty, and mm then
                    ' formats to "0.00".
                    If dst.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        Rat = dst.Tables("cha").Rows(0).Item(0).ToString
                        mm = dst.Tables("cha").Rows(0).Item(1).ToString
                    End If
                    mm = Format(Val(mm), "0.00")
                    st = "Insert into CommoStockTemp values('" & chh & "','" & dp1.Text & "'," & opeWhe & "," & receiWes & "," & Opening & "," & sumRetWhe & "," & Format(open, "0") & "," & clos & ",'" & dp1.Text & "','" & dp2.Text & "'," & Format(receiAtt, "0") & ",'" & Format(Opeinm, "0") & "'," & Format(sumRetAtt, "0") & ",'" & Format(sumTot, "0") & "')"
                    ' The ninth value carries text in the form "<quantity> [B/g:<bags>]". The
                    ' bag-based figures are rounded to whole numbers with Format "0".
                    st = "Insert into CommoStockTemp values('" & chh & "','" & dp1.Text & "'," & opeWhe & "," & receiWes & "," & Opening & "," & sumRetWhe & "," & Format(open, "0") & "," & clos & ",'" & mm & " [B/g:" & Rat & "]','" & dp2.Text & "'," & Format(receiAtt, "0") & ",'" & Format(Opeinm, "0") & "'," & Format(sumRetAtt, "0") & ",'" & Format(sumTot, "0") & "')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

lp1:
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

        ' This second phase runs on the rows just inserted. It drops rows with nothing to show,
        ' relabels the period, and converts the figures to thousands before the report is opened.
        Try
            ' The connection is closed and reopened when it is already open, so this phase always
            ' starts on a freshly opened connection.
            If cn.State = ConnectionState.Closed Then cn.Open() Else cn.Close() : cn.Open()
            Dim weekDet As String = dp1.Text & " To " & dp2.Text

            st = "delete from CommoStockTemp where total=0 and sale=0"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Every row's SDate is replaced with the same "from To to" text, because the rows now
            ' summarise the whole range.
            st = "update CommoStockTemp set SDate='" & weekDet & "'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Each figure is divided by 1000 and shown to three decimals; for example, 2500
            ' becomes "2.500". FromDate goes through val, which reads only the leading number, so
            ' "1250.00 [B/g:50]" becomes "1.250" and the bag text is dropped.
            st = "update CommoStockTemp set Opening=Format(Opening/1000,'0.000'), Received=Format(Received/1000,'0.000'), Total=Format(Total/1000,'0.000'), Sale=Format(Sale/1000,'0.000'), Closing=Format(Closing/1000,'0.000'), FromDate=Format(val(FromDate)/1000,'0.000')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' [Type] and stPrint must both be set before RepotPRINT is created, because that is
            ' where it reads them from.
            [Type] = "week"
            st = "select * from CommoStockTemp order by commodity"
            stPrint = st
            Dim repot As RepotPRINT
            repot = New RepotPRINT
            repot.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs the summary report for commodities whose names begin with WHEAT.
    ''' </summary>
    Private Sub weekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles weekly.Click
        st = "select * from commo where Commodity  like 'WHEAT%' order by 1"
        showStock(st)
    End Sub

    ''' <summary>
    ''' Runs the summary report for all commodities in name order.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        st = "select * from commo where Commodity  like 'ATTA%' order by 1"
        st = "select * from commo order by Commodity"
        showStock(st)
    End Sub

    ''' <summary>
    ''' Runs the summary report for every commodity whose name does not begin with WHEAT.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        st = "select * from commo where NOT (Commodity  like 'WHEAT%')  order by 1"
        showStock(st)
    End Sub

    ''' <summary>
    ''' Builds a StockNew&lt;name&gt; table for each commodity in Commo, up to the date in dp. The
    ''' table starts with an opening row at startDat and then merges, by date, purchases, milling
    ''' output, sale returns, sales, purchase returns and, for wheat, milling consumption. It then
    ''' builds each day register through stockCommNew and records the processed names in the stock
    ''' table.
    ''' </summary>
    Private Sub newLocaStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newLocaStock.Click
        If MessageBox.Show("Stock Register Creation Takes Few Minutes, Confirm Create?", "Create", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        Dim oldP As Integer
        Dim j As Integer
        ' Resets arr to one empty slot, so the names appended below start at index 1.
        ReDim arr(0)
        oldP = 0
        If cn.State = ConnectionState.Closed Then cn.Open()

        ds1 = New DataSet
        st = "select * from Commo"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        ' The opening date comes from column 3 of the first Commo row. Without any Commo row,
        ' nothing is built.
        If r <> 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            cn.Close()
            Exit Sub
        End If

        Try
            st = "select * from Commo"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim m As Integer = adp.Fill(ds, "cha")
            ' The Try surrounds the whole loop, so an exception in one commodity ends the loop for
            ' all later ones. Only commodities that finish are appended to arr.
            For c As Integer = 0 To m - 1
                Dim chh As String = ds.Tables("cha").Rows(c).Item(0).ToString
                ' Columns 2, 1 and 4 of the Commo row are read into op, oq and oa. They become the
                ' opening quantity, rate and bags of the new table.
                Dim op As Double = ds.Tables("cha").Rows(c).Item(2).ToString
                Dim oq As Double = ds.Tables("cha").Rows(c).Item(1).ToString
                Dim oa As Double = ds.Tables("cha").Rows(c).Item(4).ToString

                Me.Cursor = Cursors.WaitCursor
                ' If the create fails because the table exists, it is dropped and created again.
                ' Either way, the table starts empty with SDate as its primary key, which allows
                ' only one row per date text.
                Try
                    st = "CREATE TABLE StockNew" & chh & _
                    "(SDate text primary key," & _
                    "OpeBag number," & _
                    "OpeQty number," & _
                    "OpeRat number," & _
                    "OpeAmt number," & _
                    "PurBag number," & _
                    "PurQty number," & _
                    "PurRat number," & _
                    "PurAmt number," & _
                    "IssBag number," & _
                    "IssQty number," & _
                    "IssRat number," & _
                    "IssAmt number)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "Drop Table StockNew" & chh
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    st = "CREATE TABLE StockNew" & chh & _
                    "(SDate text primary key," & _
                    "OpeBag number," & _
                    "OpeQty number," & _
                    "OpeRat number," & _
                    "OpeAmt number," & _
                    "PurBag number," & _
                    "PurQty number," & _
                    "PurRat number," & _
                    "PurAmt number," & _
                    "IssBag number," & _
                    "IssQty number," & _
                    "IssRat number," & _
                    "IssAmt number)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' The opening row is dated startDat, and its amount is oq * op. For example, a
                ' quantity of 500 and a rate of 20 give 10000.
                st = "insert into StockNew" & chh & " values('" & startDat & "'," & oa & "," & op & "," & oq & "," & oq * op & ",0,0,0,0,0,0,0,0)"
                cmd = New OleDb.OleDbCommand(st, cn)
                j = cmd.ExecuteNonQuery
                ' Wheat, excluding broken wheat, takes its purchases from WheatMaster, counting
                ' its rows as bags. Every other commodity takes them from the rice purchase
                ' tables, filtered by commodity name. The rate column is the total amount divided
                ' by the total quantity, to two decimals.
                If chh.Contains("WHEAT") And Not chh.Contains("BROKEN_WHEAT") Then
                    st = "select mm.Receipt_Dat,sum(Bags),sum(Qty),format(sum(Amount)/sum(Qty),'0.00'),sum(Amount) from PaddyMaster mm,PaddyItem ii  where mm.Receipt_NO =ii.Receipt_NO and Commodity='" & chh & "' and cdate(mm.Receipt_Dat)>=cdate('" & startDat & "') and cdate(mm.Receipt_Dat)<=cdate('" & dp.Text & "') group by mm.Receipt_Dat"
                    st = "select BILL_Dat,COUNT(Qty),sum(Qty),format(sum(Amount)/sum(Qty),'0.00'),sum(Amount) from WheatMaster where cdate(BILL_Dat)>=cdate('" & startDat & "') and cdate(BILL_Dat)<=cdate('" & dp.Text & "') group by BILL_Dat"

                Else
                    st = "select Challan_Date,sum(Bags),sum(Qty),format(sum(NetAmt)/sum(Qty),'0.00'),sum(NetAmt) from PurchaseRiceMaster mm,PurchaseRiceItem ii  where mm.Challan = ii.Challan and Commodity='" & chh & "' and cdate(mm.Challan_Date)>=cdate('" & startDat & "') and cdate(mm.Challan_Date)<=cdate('" & dp.Text & "') group by Challan_Date"

                End If


                ' Each grouped date is applied by first updating that date's row. ExecuteNonQuery
                ' returns the number of rows changed, so a return of 0 means no row exists yet,
                ' and one is inserted instead. Every later block repeats this same
                ' update-or-insert pattern.
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss1 As New DataSet
                Dim m1 As Integer = adp.Fill(dss1, "cha")
                For c1 As Integer = 0 To m1 - 1
                    Dim da1 As String = dss1.Tables("cha").Rows(c1).Item(0).ToString
                    Dim b1 As String = dss1.Tables("cha").Rows(c1).Item(1).ToString
                    Dim q1 As String = dss1.Tables("cha").Rows(c1).Item(2).ToString
                    Dim a1 As String = dss1.Tables("cha").Rows(c1).Item(3).ToString
                    Dim t1 As String = dss1.Tables("cha").Rows(c1).Item(4).ToString
                    ' This first purchase block assigns the Pur columns instead of adding to them,
                    ' so it must run before the blocks below that add to them.
                    st = "Update StockNew" & chh & " set PurBag=" & b1 & ",PurQty=" & q1 & ",PurRat=" & a1 & ",PurAmt=" & t1 & " where  SDate='" & da1 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da1 & "',0,0,0,0," & b1 & "," & q1 & "," & a1 & "," & t1 & ",0,0,0,0)"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                ' cround set to 1 means the commodity has no milling-output column, and the
                ' milling merge is skipped.
                Dim cround As Integer = 0

                ' The checks are tested in order, so a name containing ATTA is matched before the
                ' BHUSHI, REJECTION and BROKEN_WHEAT checks.
                If chh.Contains("ATTA") Then
                    st = "select SDate,sum(ATTABag),sum(ATTAQty) from MillingMaster mm  where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "') group by SDate"
                Else
                    If chh = "BHUSHI" Then
                        st = "select SDate,sum(BHU40Bag),sum(BHUQty) from MillingMaster mm where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "') group by SDate"


                    Else
                        If chh = "REJECTION" Then
                            st = "select SDate,sum(REJ30Bag),sum(REJQty) from MillingMaster mm where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "') group by SDate"
                        Else
                            If chh.Contains("BROKEN_WHEAT") Then
                                st = "select SDate,sum(BroW40Bag),sum(BroWQty) from MillingMaster mm where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "') group by SDate"
                            Else
                                cround = 1
                            End If
                        End If

                    End If
                End If
                If cround = 0 Then
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim dss11 As New DataSet
                    Dim m11 As Integer = adp.Fill(dss11, "cha")
                    For c11 As Integer = 0 To m11 - 1
                        Dim da1 As String = dss11.Tables("cha").Rows(c11).Item(0).ToString
                        Dim b1 As String = dss11.Tables("cha").Rows(c11).Item(1).ToString
                        Dim q1 As String = dss11.Tables("cha").Rows(c11).Item(2).ToString
                        Dim t1, a1 As String
                        t1 = 0
                        a1 = 0
                        ' Milling output is added to the purchase side. Its rate and amount add 0,
                        ' so only bags and quantity grow.
                        st = "Update StockNew" & chh & " set PurBag=PurBag+" & b1 & ",PurQty=PurQty+" & q1 & ",PurRat=PurRat+" & a1 & ",PurAmt=PurAmt+" & t1 & " where  SDate='" & da1 & "'"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        j = cmd.ExecuteNonQuery
                        If j = 0 Then
                            st = "insert into StockNew" & chh & " values('" & da1 & "',0,0,0,0," & b1 & "," & q1 & "," & a1 & "," & t1 & ",0,0,0,0)"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        End If
                    Next
                End If

                ' Sale returns also raise stock, so their bags and quantity are added to the
                ' purchase columns.
                st = "select Return_Date,sum(Bags),sum(Qty) from SaleMasterATTARetu mm,SaleItemATTARetu ii  where mm.ReturnNo = ii.ReturnNo and Commodity='" & chh & "' and cdate(mm.Return_Date)>=cdate('" & startDat & "') and cdate(mm.Return_Date)<=cdate('" & dp.Text & "') group by Return_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss12 As New DataSet
                Dim m12 As Integer = adp.Fill(dss12, "cha")
                For c12 As Integer = 0 To m12 - 1
                    Dim da1 As String = dss12.Tables("cha").Rows(c12).Item(0).ToString
                    Dim b1 As String = dss12.Tables("cha").Rows(c12).Item(1).ToString
                    Dim q1 As String = dss12.Tables("cha").Rows(c12).Item(2).ToString
                    Dim t1, a1 As String
                    t1 = 0
                    a1 = 0
                    st = "Update StockNew" & chh & " set PurBag=PurBag+" & b1 & ",PurQty=PurQty+" & q1 & ",PurRat=PurRat+" & a1 & ",PurAmt=PurAmt+" & t1 & " where  SDate='" & da1 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da1 & "',0,0,0,0," & b1 & "," & q1 & "," & a1 & "," & t1 & ",0,0,0,0)"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' Returns from the GST return tables are added to the purchase columns in the same
                ' way.
                st = "select Return_Date,sum(Bags),sum(Qty) from SaleMasterATTARetuGST mm,SaleItemATTARetuGST ii  where mm.ReturnNo = ii.ReturnNo and Commodity='" & chh & "' and cdate(mm.Return_Date)>=cdate('" & startDat & "') and cdate(mm.Return_Date)<=cdate('" & dp.Text & "') group by Return_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss13 As New DataSet
                Dim m13 As Integer = adp.Fill(dss13, "cha")
                For c13 As Integer = 0 To m13 - 1
                    Dim da1 As String = dss13.Tables("cha").Rows(c13).Item(0).ToString
                    Dim b1 As String = dss13.Tables("cha").Rows(c13).Item(1).ToString
                    Dim q1 As String = dss13.Tables("cha").Rows(c13).Item(2).ToString
                    Dim t1, a1 As String
                    t1 = 0
                    a1 = 0
                    st = "Update StockNew" & chh & " set PurBag=PurBag+" & b1 & ",PurQty=PurQty+" & q1 & ",PurRat=PurRat+" & a1 & ",PurAmt=PurAmt+" & t1 & " where  SDate='" & da1 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da1 & "',0,0,0,0," & b1 & "," & q1 & "," & a1 & "," & t1 & ",0,0,0,0)"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' Sales lower stock, so they are added to the issue columns. Here the count of
                ' item rows serves as the bag figure.
                st = "select Invoice_Date,count(Qty),sum(Qty) from SaleMasterATTA mm, SaleItemATTA ii  where mm.Invoice = ii.Invoice and Commodity='" & chh & "' and cdate(mm.Invoice_Date)>=cdate('" & startDat & "') and cdate(mm.Invoice_Date)<=cdate('" & dp.Text & "') group by Invoice_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss2 As New DataSet
                Dim m2 As Integer = adp.Fill(dss2, "cha")
                For c2 As Integer = 0 To m2 - 1
                    Dim da2 As String = dss2.Tables("cha").Rows(c2).Item(0).ToString
                    Dim b2 As String = dss2.Tables("cha").Rows(c2).Item(1).ToString
                    Dim q2 As String = dss2.Tables("cha").Rows(c2).Item(2).ToString
                    Dim t2, a2 As String
                    t2 = 0
                    a2 = 0
                    ' IssRat and IssAmt are assigned 0, not added, so any earlier issue rate or
                    ' amount on that date is cleared.
                    st = "Update StockNew" & chh & " set IssBag=IssBag+" & b2 & ",IssQty=IssQty+" & q2 & ",IssRat=" & t2 & ",IssAmt=" & a2 & " where  SDate='" & da2 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da2 & "',0,0,0,0,0,0,0,0," & b2 & "," & q2 & "," & t2 & "," & a2 & ")"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next

                ' Sales from the SaleMasterOthers tables are added to the issue columns as well.
                st = "select Invoice_Date,count(Qty),sum(Qty) from SaleMasterOthers mm, SaleItemOthers ii  where mm.Invoice = ii.Invoice and Commodity='" & chh & "' and cdate(mm.Invoice_Date)>=cdate('" & startDat & "') and cdate(mm.Invoice_Date)<=cdate('" & dp.Text & "') group by Invoice_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dsso2 As New DataSet
                Dim mo2 As Integer = adp.Fill(dsso2, "cha")
                For co2 As Integer = 0 To mo2 - 1
                    Dim dao2 As String = dsso2.Tables("cha").Rows(co2).Item(0).ToString
                    Dim bo2 As String = dsso2.Tables("cha").Rows(co2).Item(1).ToString
                    Dim qo2 As String = dsso2.Tables("cha").Rows(co2).Item(2).ToString
                    Dim t2, a2 As String
                    t2 = 0
                    a2 = 0
                    st = "Update StockNew" & chh & " set IssBag=IssBag+" & bo2 & ",IssQty=IssQty+" & qo2 & ",IssRat=" & t2 & ",IssAmt=" & a2 & " where  SDate='" & dao2 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & dao2 & "',0,0,0,0,0,0,0,0," & bo2 & "," & qo2 & "," & t2 & "," & a2 & ")"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next



                ' Sales from the SaleMasterATTAGST tables are added to the issue columns.
                st = "select Invoice_Date,count(Qty),sum(Qty) from SaleMasterATTAGST mm, SaleItemATTAGST ii  where mm.Invoice = ii.Invoice and Commodity='" & chh & "' and cdate(mm.Invoice_Date)>=cdate('" & startDat & "') and cdate(mm.Invoice_Date)<=cdate('" & dp.Text & "') group by Invoice_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss4 As New DataSet
                Dim m4 As Integer = adp.Fill(dss4, "cha")
                For c4 As Integer = 0 To m4 - 1
                    Dim da2 As String = dss4.Tables("cha").Rows(c4).Item(0).ToString
                    Dim b2 As String = dss4.Tables("cha").Rows(c4).Item(1).ToString
                    Dim q2 As String = dss4.Tables("cha").Rows(c4).Item(2).ToString
                    Dim t2, a2 As String
                    t2 = 0
                    a2 = 0
                    st = "Update StockNew" & chh & " set IssBag=IssBag+" & b2 & ",IssQty=IssQty+" & q2 & ",IssRat=" & t2 & ",IssAmt=" & a2 & " where  SDate='" & da2 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da2 & "',0,0,0,0,0,0,0,0," & b2 & "," & q2 & "," & t2 & "," & a2 & ")"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                ' dss4 and m4 are reused for the SaleMasterATTAGSTBoS tables, and their sales are
                ' also added as issues.
                st = "select Invoice_Date,count(Qty),sum(Qty) from SaleMasterATTAGSTBoS mm, SaleItemATTAGSTBoS ii  where mm.Invoice = ii.Invoice and Commodity='" & chh & "' and cdate(mm.Invoice_Date)>=cdate('" & startDat & "') and cdate(mm.Invoice_Date)<=cdate('" & dp.Text & "') group by Invoice_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                dss4 = New DataSet
                m4 = adp.Fill(dss4, "cha")
                For c44 As Integer = 0 To m4 - 1
                    Dim da2 As String = dss4.Tables("cha").Rows(c44).Item(0).ToString
                    Dim b2 As String = dss4.Tables("cha").Rows(c44).Item(1).ToString
                    Dim q2 As String = dss4.Tables("cha").Rows(c44).Item(2).ToString
                    Dim t2, a2 As String
                    t2 = 0
                    a2 = 0
                    st = "Update StockNew" & chh & " set IssBag=IssBag+" & b2 & ",IssQty=IssQty+" & q2 & ",IssRat=" & t2 & ",IssAmt=" & a2 & " where  SDate='" & da2 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da2 & "',0,0,0,0,0,0,0,0," & b2 & "," & q2 & "," & t2 & "," & a2 & ")"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                ' Purchase returns leave stock, so they are added to the issue columns. Wheat
                ' reads them from WheatMasterRetu, and other commodities from the rice return
                ' tables.
                If chh.Contains("WHEAT") And Not chh.Contains("BROKEN_WHEAT") Then
                    st = "select Return_Dat,COUNT(Qty),sum(Qty) from WheatMasterRetu where cdate(Return_Dat)>=cdate('" & startDat & "') and cdate(Return_Dat)<=cdate('" & dp.Text & "') group by Return_Dat"
                Else
                    st = "select Challan_Date,sum(Bags),sum(Qty) from PurchaseRiceMasterRetu mm,PurchaseRiceItemRetu ii  where mm.Challan = ii.Challan and Commodity='" & chh & "' and cdate(mm.Challan_Date)>=cdate('" & startDat & "') and cdate(mm.Challan_Date)<=cdate('" & dp.Text & "') group by Challan_Date"
                End If
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss3 As New DataSet
                Dim m3 As Integer = adp.Fill(dss3, "cha")
                For c3 As Integer = 0 To m3 - 1
                    Dim da3 As String = dss3.Tables("cha").Rows(c3).Item(0).ToString
                    Dim b3 As String = dss3.Tables("cha").Rows(c3).Item(1).ToString
                    Dim q3 As String = dss3.Tables("cha").Rows(c3).Item(2).ToString
                    Dim t3, a3 As String
                    t3 = 0
                    a3 = 0
                    st = "Update StockNew" & chh & " set IssBag=IssBag+" & b3 & ",IssQty=IssQty+" & q3 & ",IssRat=" & t3 & ",IssAmt=" & a3 & " where  SDate='" & da3 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da3 & "',0,0,0,0,0,0,0,0," & b3 & "," & q3 & "," & t3 & "," & a3 & ")"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next



                ' Sales from the SaleMasterATTAComp tables are added as issues, this time using
                ' the summed Bags column instead of a row count.
                st = "select Invoice_Date,sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and Commodity='" & chh & "' and cdate(mm.Invoice_Date)>=cdate('" & startDat & "') and cdate(mm.Invoice_Date)<=cdate('" & dp.Text & "') group by Invoice_Date"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                Dim dss43 As New DataSet
                Dim m43 As Integer = adp.Fill(dss43, "cha")
                For c43 As Integer = 0 To m43 - 1
                    Dim da2 As String = dss43.Tables("cha").Rows(c43).Item(0).ToString
                    Dim b2 As String = dss43.Tables("cha").Rows(c43).Item(1).ToString
                    Dim q2 As String = dss43.Tables("cha").Rows(c43).Item(2).ToString
                    Dim t2, a2 As String
                    t2 = 0
                    a2 = 0
                    st = "Update StockNew" & chh & " set IssBag=IssBag+" & b2 & ",IssQty=IssQty+" & q2 & ",IssRat=" & t2 & ",IssAmt=" & a2 & " where  SDate='" & da2 & "'"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    j = cmd.ExecuteNonQuery
                    If j = 0 Then
                        st = "insert into StockNew" & chh & " values('" & da2 & "',0,0,0,0,0,0,0,0," & b2 & "," & q2 & "," & t2 & "," & a2 & ")"
                        cmd = New OleDb.OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next
                ' Wheat consumed by milling is added as an issue. This step has its own Try, so a
                ' failure here is reported and the commodity is still added to arr.
                If chh.Contains("WHEAT") And Not chh.Contains("BROKEN_WHEAT") Then
                    Try
                        ' count(*)*0 gives a numeric 0 for each date group, so the rate and amount
                        ' columns add nothing.
                        st = "select SDate,sum(WheatBag),sum(WheatQty),count(*)*0,count(*)*0 from MillingMaster where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "') group by SDate"

                        adp = New OleDb.OleDbDataAdapter(st, cn)
                        Dim drt As New DataSet
                        Dim mrt As Integer = adp.Fill(drt, "cha")
                        For crt As Integer = 0 To mrt - 1
                            Dim dart As String = drt.Tables("cha").Rows(crt).Item(0).ToString
                            Dim brt As String = drt.Tables("cha").Rows(crt).Item(1).ToString
                            Dim qrt As String = drt.Tables("cha").Rows(crt).Item(2).ToString
                            Dim art As String = drt.Tables("cha").Rows(crt).Item(3).ToString
                            Dim trt As String = drt.Tables("cha").Rows(crt).Item(4).ToString

                            st = "Update StockNew" & chh & " set IssBag=IssBag+" & brt & ",IssQty=IssQty+" & qrt & ",IssRat=IssRat+" & art & ",IssAmt=IssAmt+" & trt & " where  SDate='" & dart & "'"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            j = cmd.ExecuteNonQuery
                            If j = 0 Then
                                st = "insert into StockNew" & chh & " values('" & dart & "',0,0,0,0,0,0,0,0," & brt & "," & qrt & "," & art & "," & trt & ")"
                                cmd = New OleDb.OleDbCommand(st, cn)
                                cmd.ExecuteNonQuery()
                            End If
                        Next
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                End If

                ' Only a commodity that reaches this point is appended, which makes arr hold
                ' exactly the tables that were built completely.
                oldP = oldP + 1
                ReDim Preserve arr(oldP)
                arr(oldP) = chh

            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
        ' Each built commodity gets its day register from stockCommNew. Failures are swallowed so
        ' the remaining ones still run.
        Me.Cursor = Cursors.WaitCursor
        For d As Integer = 1 To arr.Length - 1
            Try
                Dim chh As String = arr(d)
                stockCommNew(chh)
            Catch ex As Exception

            End Try
        Next
        ' The stock table is rewritten to hold one row per built commodity. Button3_Click later
        ' reads these names back into arr.
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from stock"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            For d As Integer = 1 To arr.Length - 1
                Dim chh As String = arr(d)
                st = "insert into stock values('" & chh & "','',0,0,0)"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next

            MsgBox("Successfully Stock Register Created.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds one commodity's StockNew&lt;chh&gt;Temp as one row per day, from its first row up
    ''' to today. Each day carries opening, purchase, issue and closing values for bags, quantity,
    ''' rate and amount, and each day's opening is the previous day's closing.
    ''' </summary>
    Public Sub stockCommNew(ByVal chh As String)
        Dim RS() As commNew
        Dim dat As String
        Dim da, db As Date
        Dim th As Integer

        Try
            Dim dss As New DataSet
            Try
                If cn.State = ConnectionState.Closed Then cn.Open()

                ' If the create fails because the table exists, it is emptied instead, so each run
                ' starts from an empty Temp table.
                Try
                    st = "CREATE TABLE StockNew" & chh & _
                    "Temp (SDate text ," & _
                    "OpeBag number," & _
                    "OpeQty number," & _
                    "OpeRat number," & _
                    "OpeAmt number," & _
                    "PurBag number," & _
                    "PurQty number," & _
                    "PurRat number," & _
                    "PurAmt number," & _
                    "IssBag number," & _
                    "IssQty number," & _
                    "IssRat number," & _
                    "IssAmt number," & _
                    "CloBag number," & _
                    "CloQty number," & _
                    "CloRat number," & _
                    "CloAmt number)"

                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "delete from StockNew" & chh & "Temp"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' Source rows are limited to the range from startDat to dp. The number of days
                ' still runs from the first row to today, so days after dp carry the last closing
                ' forward.
                If startDat = "" Then
                    st = "select * from StockNew" & chh & " order by cdate(SDate)"
                Else
                    st = "select * from StockNew" & chh & " where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "')   order by cdate(SDate)"
                End If

                adp = New OleDb.OleDbDataAdapter(st, cn)
                dss = New DataSet
                r = adp.Fill(dss, "cha")
                If r = 0 Then
                    MsgBox("" & chh & " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("" & chh & "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub
            End Try

            dat = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
            da = dss.Tables("cha").Rows(0).Item(0).ToString
            db = dat
            th = (DateDiff(DateInterval.Day, da, db, vbSunday, vbFirstJan1) + 1)

            ReDim RS(th)

            RS(0).sdat = dss.Tables("cha").Rows(0).Item(0).ToString
            RS(0).opeBag = dss.Tables("cha").Rows(0).Item(1).ToString
            RS(0).opeQty = dss.Tables("cha").Rows(0).Item(2).ToString
            RS(0).opeRat = dss.Tables("cha").Rows(0).Item(3).ToString
            RS(0).opeAmt = dss.Tables("cha").Rows(0).Item(4).ToString

            RS(0).purBag = dss.Tables("cha").Rows(0).Item(5).ToString
            RS(0).purQty = dss.Tables("cha").Rows(0).Item(6).ToString
            RS(0).purRat = dss.Tables("cha").Rows(0).Item(7).ToString
            RS(0).purAmt = dss.Tables("cha").Rows(0).Item(8).ToString

            RS(0).issBag = dss.Tables("cha").Rows(0).Item(9).ToString
            RS(0).issQty = dss.Tables("cha").Rows(0).Item(10).ToString
            RS(0).issRat = dss.Tables("cha").Rows(0).Item(11).ToString
            RS(0).issAmt = dss.Tables("cha").Rows(0).Item(12).ToString

            ' For example, an opening quantity of 500 and amount of 10000, a purchase of 100 for
            ' 2500, and an issue of 200 with amount 0 give a closing quantity of 400, a closing
            ' amount of 12500, and a closing rate of 31.25.
            RS(0).cloBag = RS(0).opeBag + RS(0).purBag - RS(0).issBag
            RS(0).cloQty = RS(0).opeQty + RS(0).purQty - RS(0).issQty
            RS(0).cloAmt = RS(0).opeAmt + RS(0).purAmt - RS(0).issAmt
            ' A closing quantity of zero would divide by zero, so the rate is set to 0 in that
            ' case.
            If RS(0).cloQty = 0 Then
                RS(0).cloRat = 0
            Else
                RS(0).cloRat = RS(0).cloAmt / RS(0).cloQty
            End If

            ' Every row dated on or before the day is passed, and those of the day are added.
            p = 1
            Dim dd, de As String

            ' Later days take all four closing fields of the previous day as their opening. This
            ' chains bags, quantity, rate and amount day by day.
            For c As Integer = 1 To th - 1
                dd = da.AddDays(c).ToString.Substring(0, 10)

                RS(c).sdat = dd
                RS(c).opeBag = RS(c - 1).cloBag
                RS(c).opeQty = RS(c - 1).cloQty
                RS(c).opeRat = RS(c - 1).cloRat
                RS(c).opeAmt = RS(c - 1).cloAmt

                ' p moves forward through the date-sorted source rows in the same way as in
                ' stockComm. Purchase and issue fields of the day accumulate every row whose date
                ' matches it.
                Do While p < r
                    de = dss.Tables("cha").Rows(p).Item(0).ToString
                    If CDate(de).Date > da.AddDays(c).Date Then Exit Do
                    If CDate(de).Date = da.AddDays(c).Date Then
                        RS(c).purBag = RS(c).purBag + CDbl(dss.Tables("cha").Rows(p).Item(5).ToString)
                        RS(c).purQty = RS(c).purQty + CDbl(dss.Tables("cha").Rows(p).Item(6).ToString)
                        RS(c).purRat = RS(c).purRat + CDbl(dss.Tables("cha").Rows(p).Item(7).ToString)
                        RS(c).purAmt = RS(c).purAmt + CDbl(dss.Tables("cha").Rows(p).Item(8).ToString)
                        RS(c).issBag = RS(c).issBag + CDbl(dss.Tables("cha").Rows(p).Item(9).ToString)
                        RS(c).issQty = RS(c).issQty + CDbl(dss.Tables("cha").Rows(p).Item(10).ToString)
                        RS(c).issRat = RS(c).issRat + CDbl(dss.Tables("cha").Rows(p).Item(11).ToString)
                        RS(c).issAmt = RS(c).issAmt + CDbl(dss.Tables("cha").Rows(p).Item(12).ToString)
                    End If
                    p = p + 1
                Loop
                ' The closing rate is recomputed from the closing amount and quantity, not from
                ' the summed rate fields.
                RS(c).cloBag = RS(c).opeBag + RS(c).purBag - RS(c).issBag
                RS(c).cloQty = RS(c).opeQty + RS(c).purQty - RS(c).issQty
                RS(c).cloAmt = RS(c).opeAmt + RS(c).purAmt - RS(c).issAmt
                If RS(c).cloQty = 0 Then
                    RS(c).cloRat = 0
                Else
                    RS(c).cloRat = RS(c).cloAmt / RS(c).cloQty
                End If

            Next

            ' All 17 columns are written in table order. A failing day is reported and skipped.
            For e As Integer = 0 To th - 1
                Try
                    st = "insert into StockNew" & chh & "Temp values('" & RS(e).sdat & "'," & RS(e).opeBag & "," & RS(e).opeQty & "," & RS(e).opeRat & "," & RS(e).opeAmt & _
                    "," & RS(e).purBag & "," & RS(e).purQty & "," & RS(e).purRat & "," & RS(e).purAmt & _
                    "," & RS(e).issBag & "," & RS(e).issQty & "," & RS(e).issRat & "," & RS(e).issAmt & _
                    "," & RS(e).cloBag & "," & RS(e).cloQty & "," & RS(e).cloRat & "," & RS(e).cloAmt & _
                    ")"

                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(RS(e).sdat & " * " & chh & "*" & ex.ToString)
                End Try
            Next

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Builds one summary row per commodity in arr in RateAmtTempNew for dp1 to dp2, using the
    ''' StockNew&lt;name&gt;Temp day rows. It then opens RepotPRINT with [Type] set to "weekALL".
    ''' arr must already be filled, from index 1, by newLocaStock_Click or Button3_Click.
    ''' </summary>
    Public Sub stockCopyLocatNew()
        Dim opeRat, purRat, issRat, cloRat As Double
        Dim opeAmt, purAmt, issAmt, cloAmt As Double
        Dim opeBag, purBag, issBag, cloBag As Double
        Dim opeQty, purQty, issQty, cloQty As Double

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()


            ' The table is emptied so it holds only this run's commodities.
            st = "delete from RateAmtTempNew"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            For c As Integer = 1 To arr.Length - 1
                Try
                    Dim dss As DataSet
                    Dim rr As Integer
                    Dim chh As String
                    chh = arr(c)
                    st = "select * from StockNew" & chh & "Temp where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    dss = New DataSet
                    rr = adp.Fill(dss, "cha")

                    ' The opening values come from the first day in range. With no rows, this line
                    ' throws, and that commodity is reported and skipped.
                    opeBag = dss.Tables("cha").Rows(0).Item(1).ToString
                    opeQty = dss.Tables("cha").Rows(0).Item(2).ToString
                    opeRat = dss.Tables("cha").Rows(0).Item(3).ToString
                    opeAmt = dss.Tables("cha").Rows(0).Item(4).ToString

                    purBag = 0
                    purQty = 0
                    purRat = 0
                    purAmt = 0
                    issBag = 0
                    issQty = 0
                    issRat = 0
                    issAmt = 0
                    For v As Integer = 0 To rr - 1
                        purBag = purBag + dss.Tables("cha").Rows(v).Item(5).ToString
                        purQty = purQty + dss.Tables("cha").Rows(v).Item(6).ToString
                        purRat = purRat + dss.Tables("cha").Rows(v).Item(7).ToString
                        purAmt = purAmt + dss.Tables("cha").Rows(v).Item(8).ToString
                        issBag = issBag + dss.Tables("cha").Rows(v).Item(9).ToString
                        issQty = issQty + dss.Tables("cha").Rows(v).Item(10).ToString
                        issRat = issRat + dss.Tables("cha").Rows(v).Item(11).ToString
                        issAmt = issAmt + dss.Tables("cha").Rows(v).Item(12).ToString

                    Next
                    ' Summed rates are replaced by amount divided by quantity whenever the
                    ' quantity is non-zero. For example, purchases of 100 for 2500 and 50 for 1500
                    ' give a rate of 4000 / 150, about 26.67.
                    If purQty <> 0 Then purRat = purAmt / purQty
                    If issQty <> 0 Then issRat = issAmt / issQty

                    ' The closing is the opening plus purchases minus issues for each measure. The
                    ' rate comes from the closing amount and quantity, or 0 when the quantity is
                    ' zero.
                    cloBag = opeBag + purBag - issBag
                    cloQty = opeQty + purQty - issQty
                    cloAmt = opeAmt + purAmt - issAmt
                    cloRat = 0
                    If cloQty <> 0 Then cloRat = cloAmt / cloQty
                    Dim wDat As String

                    ' Every row gets "." in the second column. The period text is written into
                    ' FromDate afterwards.
                    wDat = "."

                    st = "Insert into RateAmtTempNew values('" & chh & "','" & wDat & "'," & _
                    opeBag & "," & opeQty & "," & opeRat & "," & opeAmt & "," & _
                    purBag & "," & purQty & "," & purRat & "," & purAmt & "," & _
                    issBag & "," & issQty & "," & issRat & "," & issAmt & "," & _
                    cloBag & "," & cloQty & "," & cloRat & "," & cloAmt & _
                    ",'','','','','','','')"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally
                End Try
            Next
            ' One update labels every row with the same period and remark.
            st = "update RateAmtTempNew set FromDate='" & dp1.Text & " To " & dp2.Text & "',Remark=' Stock Report '"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            [Type] = "weekALL"
            stPrint = "select * from RateAmtTempNew order by Commodity"
            Dim repot As RepotPRINT
            repot = New RepotPRINT
            repot.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reloads arr from the names saved in the stock table by newLocaStock_Click, then runs the
    ''' all-commodity summary report. An empty stock table stops before the report.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim c As Integer
        Try
            st = "select * from stock order by Item_Name"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim m As Integer = adp.Fill(ds, "cha")
            If m = 0 Then
                MsgBox("Create Stock Register First.")
                Exit Sub
            End If

            ' Names are stored from index 1, matching the loop in stockCopyLocatNew.
            ReDim arr(0)
            c = 0
            For i As Integer = 0 To m - 1

                c = c + 1
                ReDim Preserve arr(c)
                arr(c) = ds.Tables("cha").Rows(i).Item(0).ToString
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        ' This call is outside the Try, so the report still runs after an exception, using
        ' whatever arr holds.
        stockCopyLocatNew()
    End Sub
    ''' <summary>
    ''' Lists one commodity's day rows for dp1 to dp2 into RateAmtTempNew, adds that day's ATTAComp
    ''' sales, and prints the result. The report type depends on whether the name is exactly WHEAT.
    ''' </summary>
    Private Sub comStoDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStoDate.Click
        If cnam.Text = "" Then
            MsgBox("Empty Name.")
            Exit Sub
        End If
        Try

            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from RateAmtTempNew"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim chh As String
            chh = cnam.Text
            ' The table name goes through tableName and the dates are bound as parameters, while
            ' cdate still compares the text dates as dates.
            st = "select * from " & tableName("StockNew" & cnam.Text & "Temp") & " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
            Dim dss As New DataSet
            Dim rr As Integer = adp.Fill(dss, "cha")
            Dim wDat As String

            wDat = "."

            For c As Integer = 0 To rr - 1
                Try
                    Dim dta As String = dss.Tables("cha").Rows(c).Item(0).ToString

                    Dim opeBag As Double = dss.Tables("cha").Rows(c).Item(1).ToString
                    Dim opeQty As Double = dss.Tables("cha").Rows(c).Item(2).ToString
                    Dim opeRat As Double = dss.Tables("cha").Rows(c).Item(3).ToString
                    Dim opeAmt As Double = dss.Tables("cha").Rows(c).Item(4).ToString
                    Dim purBag As Double = dss.Tables("cha").Rows(c).Item(5).ToString
                    Dim purQty As Double = dss.Tables("cha").Rows(c).Item(6).ToString
                    Dim purRat As Double = dss.Tables("cha").Rows(c).Item(7).ToString
                    Dim purAmt As Double = dss.Tables("cha").Rows(c).Item(8).ToString
                    Dim issBag As Double = dss.Tables("cha").Rows(c).Item(9).ToString
                    Dim issQty As Double = dss.Tables("cha").Rows(c).Item(10).ToString
                    Dim issRat As Double = dss.Tables("cha").Rows(c).Item(11).ToString
                    Dim issAmt As Double = dss.Tables("cha").Rows(c).Item(12).ToString
                    Dim cloBag As Double = dss.Tables("cha").Rows(c).Item(13).ToString
                    Dim cloQty As Double = dss.Tables("cha").Rows(c).Item(14).ToString
                    Dim cloRat As Double = dss.Tables("cha").Rows(c).Item(15).ToString
                    Dim cloAmt As Double = dss.Tables("cha").Rows(c).Item(16).ToString

                    ' The sale date is matched as exact text against the day's SDate, so it only
                    ' matches when both are written in the same format.
                    st = "select sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and Commodity=? and mm.Invoice_Date=?"

                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@Commodity", chh)
                    adp.SelectCommand.Parameters.AddWithValue("@Invoice_Date", dta)
                    Dim dst As New DataSet
                    Dim rz As Integer = adp.Fill(dst, "cha")
                    Dim purQtyx, purRatx As String
                    purQtyx = "0"
                    purRatx = "0"

                    ' A SUM with no matching sales gives empty text, so both values stay "0".
                    ' Otherwise, the first sum goes into purQtyx and the second into purRatx.
                    If dst.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        purQtyx = dst.Tables("cha").Rows(0).Item(0).ToString
                        purRatx = dst.Tables("cha").Rows(0).Item(1).ToString
                    End If
                    purRatx = Format(Val(purRatx), "0.00")

                    st = "Insert into RateAmtTempNew values(?,'" & wDat & "'," & _
                    opeBag & "," & opeQty & "," & opeRat & "," & opeAmt & "," & _
                    purBag & "," & purQty & "," & purRat & "," & purAmt & "," & _
                    issBag & "," & issQty & "," & issRat & "," & issAmt & "," & _
                    cloBag & "," & cloQty & "," & cloRat & "," & cloAmt & _
                    ",'',?,'','','','','')"

                    ' In this statement, the issue rate and issue amount positions are filled with
                    ' purQtyx and purRatx.
                    st = "Insert into RateAmtTempNew values(?,'" & wDat & "'," & _
                    opeBag & "," & opeQty & "," & opeRat & "," & opeAmt & "," & _
                    purBag & "," & purQty & "," & purRat & "," & purAmt & "," & _
                    issBag & "," & issQty & "," & purQtyx & "," & purRatx & "," & _
                    cloBag & "," & cloQty & "," & cloRat & "," & cloAmt & _
                    ",'',?,'','','','','')"

                    ' The two "?" marks are filled by position: the first gets the commodity name
                    ' and the second, after the empty text column, gets the day's date.
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Commodity", chh)
                    cmd.Parameters.AddWithValue("@ToDate", dta)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Next

            ' The commodity and period text are stamped on every row after all inserts.
            st = "update RateAmtTempNew set Commodity=?,FromDate=?,Remark=' Stock Report '"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Commodity", cnam.Text)
            cmd.Parameters.AddWithValue("@FromDate", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' All bag columns are zeroed for this report.
            st = "update RateAmtTempNew set OpeBag=0,PurBag=0,IssBag=0,CloBag=0"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' Only the exact name "WHEAT" selects the wheat layout. Any other name, including
            ' other wheat variants, uses the other layout.
            If cnam.Text = "WHEAT" Then
                [Type] = "weekALLDateWHEAT"
            Else
                [Type] = "weekALLDateATTA"
            End If
            ' Rows are ordered by the ToDate column read as a date, so the report lists days in
            ' date order.
            stPrint = "select * from RateAmtTempNew order by cdate(ToDate)"
            Dim repot As RepotPRINT
            repot = New RepotPRINT
            repot.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
