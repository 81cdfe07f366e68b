' Builds broker-filtered sale and purchase sauda summaries in the scratch tables SaudaSalTemp and
' SaudaPurTemp and shows them in dg1, with extra handlers to total selected cells and export the
' grid to Excel. A button handler passes a master query to ShowsaudaSal or ShowsaudaPur. That
' method empties the scratch table, drops and re-adds numbered date/bag column pairs, inserts one
' row per sauda and fills in dispatch, amount, brokerage and payment totals. showItemDue then
' reads the rebuilt table into dg1, so it must run after the rebuild. The command text, command,
' adapter and dataset variables are reused by every step, so each query overwrites what the last
' one left.
Imports System.Data.OleDb
Imports System.Text
Imports System.Globalization
Public Class DashBoardSelect

    Public grn, po As Long

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        ' Counts the selected cells; with no selection the handler does nothing.
        Dim numberOfTotalCellsSelected As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If numberOfTotalCellsSelected > 0 Then

            MessageBox.Show("No of cells selected=" & numberOfTotalCellsSelected)

            ' AreAllCellsSelected(True) also counts hidden cells; when the whole grid is selected
            ' only the count is shown and no total is computed.
            If dg1.AreAllCellsSelected(True) = True Then


                MessageBox.Show("All cells are selected." & numberOfTotalCellsSelected, "Selected Cells")


            Else
                ' A cell with no value fails on ToString, and text that CDbl can't read under the
                ' current culture fails too; both land in the Catch, so one bad cell cancels the
                ' whole total.
                Try

                    Dim cellValue As New StringBuilder()
                    Dim totalValue As Double = 0


                    ' Cells are read in SelectedCells order, and each is listed as "Item n :
                    ' value" before being added; for cells 2.5 and 4 the list has two lines and
                    ' the total is 6.5.
                    For i As Integer = 0 To numberOfTotalCellsSelected - 1

                        cellValue.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString())

                        totalValue += 0 + CDbl(dg1.SelectedCells(i).Value.ToString())

                        cellValue.Append(Environment.NewLine)
                    Next
                    ' Format returns text that is assigned back into the Double, so the total is
                    ' rounded to five decimals: 3.234567 becomes 3.23457.
                    totalValue = Format(totalValue, "0.00000")
                    cellValue.Append("Total:(" & numberOfTotalCellsSelected & ") = " & totalValue)
                    ' The list and total go to a new Sum_Display form opened with Show, which is
                    ' modeless, so several result windows can stay open at once.
                    Dim j As New Sum_Display
                    j.t1.Text = cellValue.ToString()
                    j.Text = "Selected Cells Values."
                    j.Show()
                    j.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If

        End If

    End Sub

    ''' <summary>
    ''' Releases a COM wrapper used by the Excel export. Setting obj to Nothing only clears this
    ''' ByVal parameter, so callers clear their own variables. GC.Collect in Finally runs whether or
    ''' not the release threw.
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

    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        ' Any failure, including Excel not being installed or a missing "sheet1", ends the export
        ' with a message.
        Dim x1 As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim workBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim xlWorkSheet1 As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Try
            Dim misValue As Object = System.Reflection.Missing.Value
            x1 = New Microsoft.Office.Interop.Excel.Application
            workBook = x1.Workbooks.Add(misValue)
            xlWorkSheet1 = workBook.Sheets("sheet1")

            ' Row 1 holds the headers; Excel cells are 1-based, hence c + 1.
            For c As Integer = 0 To dg1.ColumnCount - 1
                xlWorkSheet1.Cells(1, c + 1) = dg1.Columns.Item(c).HeaderText
            Next

            ' Data starts on sheet row 2, and the loop stops at RowCount - 2, so the grid's last
            ' row is not written. A cell whose Value is Nothing throws on ToString and sends the
            ' export to the Catch.
            For i As Integer = 0 To dg1.RowCount - 2
                For j As Integer = 0 To dg1.ColumnCount - 1
                    ' Headers containing "dat" or "code", in any letter case, get a leading
                    ' apostrophe so Excel keeps the text as typed instead of turning it into a
                    ' date or a number; a code of 00123 keeps its zeros. A header that matches
                    ' both is written twice with the same text.
                    If dg1.Columns.Item(j).HeaderText.ToLower().Contains("dat") Then
                        xlWorkSheet1.Cells(i + 2, j + 1) = "'" + dg1(j, i).Value.ToString()
                    Else
                        xlWorkSheet1.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
                    End If
                    If dg1.Columns.Item(j).HeaderText.ToLower().Contains("code") Then
                        xlWorkSheet1.Cells(i + 2, j + 1) = "'" + dg1(j, i).Value.ToString()

                    End If
                Next

            Next

            ' Widths are fitted after all data is written, so they reflect the longest value in
            ' each column.
            xlWorkSheet1.Cells.EntireColumn.AutoFit()
            ' The full path is built once, so SaveAs and Process.Start below use the same folder.
            Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
            xlWorkSheet1.SaveAs(reportPath)
            workBook.Close()
            x1.Quit()

            ' The wrappers are released, and the locals cleared, only after Close and Quit. If the
            ' MsgBox or Process.Start below throws, the Catch finds Nothing and skips a second
            ' release.
            releaseObject(x1)
            releaseObject(workBook)
            releaseObject(xlWorkSheet1)
            x1 = Nothing
            workBook = Nothing
            xlWorkSheet1 = Nothing
            MsgBox("You can find the file " & reportPath)

            ' The path is wrapped in double quotes (Chr(34)) so a folder name with spaces reaches
            ' Excel as one argument.
            System.Diagnostics.Process.Start("excel.Exe", Chr(34) & reportPath & Chr(34))
        Catch ex As Exception
            MsgBox("Export failed." & ex.Message)
            ' Cleanup covers whatever was created before the failure, sheet first. Close(False)
            ' discards the unsaved workbook without a prompt. Each Close or Quit has its own empty
            ' Try, so a failure there still lets the release run.
            If xlWorkSheet1 IsNot Nothing Then
                releaseObject(xlWorkSheet1)
            End If
            If workBook IsNot Nothing Then
                Try
                    workBook.Close(False)
                Catch
                End Try
                releaseObject(workBook)
            End If
            If x1 IsNot Nothing Then
                Try
                    x1.Quit()
                Catch
                End Try
                releaseObject(x1)
            End If
        End Try
    End Sub

    Private Sub DashBoardSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Loads purchase saudas for the broker typed in rBuy. ShowsaudaPur rebuilds SaudaPurTemp from
    ''' the master rows, and then showItemDue shows that table ordered by Broker and SaudaNo.
    ''' </summary>
    Sub pur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pur.Click
        Dim fdate As String = Format(Date.Now.Day(), "00") & "-" & Format(Date.Now.Month(), "00") & "-" & Format(Date.Now.Year(), "0000")
        st = "select *  from SaudaPurMaster where Broker='" & SqlText(rBuy.Text) & "'"
        ShowsaudaPur(st)
        st = "select * from SaudaPurTemp order by Broker, SaudaNo"
        showItemDue(st)
    End Sub
    ''' <summary>
    ''' Same flow for sales, with the broker again taken from rBuy. Only the second query below
    ''' reaches showItemDue. It shows CDRate as SaudaQty and Status as SaudaAmount; ShowsaudaSal
    ''' fills these from the sale item's zero-based columns 5 and 7.
    ''' </summary>
    Sub Sal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sal.Click
        Dim fdate As String = Format(Date.Now.Day(), "00") & "-" & Format(Date.Now.Month(), "00") & "-" & Format(Date.Now.Year(), "0000")
        st = "select *  from SaudaSaleMaster where Broker='" & SqlText(rBuy.Text) & "'"
        ShowsaudaSal(st)
        st = "select * from SaudaSalTemp order by Broker,SaudaNo"
        st = "select SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, Broker, BroPerQtl, Commodity, SaudaRate, SaudaBag, CDRate as SaudaQty, Status as SaudaAmount from SaudaSalTemp order by Broker,SaudaNo"
        showItemDue(st)
    End Sub
    ''' <summary>
    ''' Rebuilds SaudaSalTemp from the sale masters returned by ss. For each master it uses the
    ''' first matching SaudaSaleItem row and inserts one scratch row. It then adds a
    ''' DespatchDateN/BagN pair for each invoice date across three invoice sources, and finally
    ''' writes bag, amount, brokerage and receipt totals. Any error not caught inside stops the
    ''' remaining rows and shows one message; the connection is closed either way.
    ''' </summary>
    Sub ShowsaudaSal(ByVal ss As String)
        Try

            ' Opened here because ExecuteNonQuery needs an open connection.
            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            End If
            Dim i As Integer
            ' The scratch table is emptied and its numbered columns dropped before each run, so
            ' rows and date columns from an earlier broker do not carry over. Drops of columns
            ' that don't exist fail and are ignored; the loop covers the numbers 1 to 31 only.
            st = "delete from SaudaSalTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            For i = 0 To 30
                Try
                    st = "Alter table SaudaSalTemp DROP COLUMN DespatchDate" & i + 1
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception

                End Try
                Try
                    st = "Alter table SaudaSalTemp DROP COLUMN Bag" & i + 1
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception

                End Try
            Next
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim e, ddd As Integer
            Dim ds As New DataSet
            e = adp.Fill(ds, "cha")
            Dim sno, doda As String
            Dim daudaRate As Single
            Dim daudaBroPer As Double
            Dim buyer As String
            Dim broker As String
            Dim comm As String
            ' Master columns are read by position: 0 is SaudaNo, 1 to 3 are date texts, 4 is the
            ' buyer, 5 the broker, 6 the percentage later taken off the amount, and 8 the rate
            ' used for brokerage. Assigning these strings to Double or Single converts under the
            ' current culture, so an empty numeric cell raises an error that ends the whole run.
            For p = 0 To e - 1
                sno = ds.Tables("cha").Rows(p).Item(0).ToString
                doda = ds.Tables("cha").Rows(p).Item(1).ToString
                Dim valdate As String
                valdate = ds.Tables("cha").Rows(p).Item(2).ToString
                Dim delidate As String
                delidate = ds.Tables("cha").Rows(p).Item(3).ToString
                buyer = ds.Tables("cha").Rows(p).Item(4).ToString
                broker = ds.Tables("cha").Rows(p).Item(5).ToString
                daudaBroPer = ds.Tables("cha").Rows(p).Item(6).ToString
                comm = ds.Tables("cha").Rows(p).Item(7).ToString
                daudaRate = ds.Tables("cha").Rows(p).Item(8).ToString
                ' SqlNumber throws unless SaudaNo parses as a number. Its trimmed text is then
                ' placed unquoted in every later query for this sauda.
                sno = SqlNumber(sno)
                st = "select *  from SaudaSaleItem where SaudaNo=" & sno
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                ddd = adp.Fill(ds1, "cha")
                ' Masters with no item row are skipped and get no scratch row. When several items
                ' match, only the first is used.
                If (ddd > 0) Then
                    Dim comm1 As String
                    comm1 = ds1.Tables("cha").Rows(0).Item(1).ToString
                    Dim daudaQty, daudaAmt As Double
                    daudaQty = ds1.Tables("cha").Rows(0).Item(4).ToString
                    daudaAmt = ds1.Tables("cha").Rows(0).Item(5).ToString
                    Dim amopor As String
                    ' amopor stays text: column 6 is converted with the invariant culture and
                    ' checked by SqlNumber, so its decimal point reaches the SQL unchanged.
                    amopor = SqlNumber(Convert.ToString(ds1.Tables("cha").Rows(0).Item(6), CultureInfo.InvariantCulture))
                    Dim broke As Double
                    broke = ds1.Tables("cha").Rows(0).Item(7).ToString
                    st = "INSERT INTO SaudaSalTemp(SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, Broker, BroPerQtl, Commodity, SaudaRate, SaudaBag, CDRate, Status) VALUES(" & sno & ",'" & SqlText(doda) & "','" & SqlText(valdate) & "','" & SqlText(delidate) & "','" & SqlText(buyer) & "','" & SqlText(broker) & "'," & daudaRate.ToString(CultureInfo.InvariantCulture) & ",'" & SqlText(comm1) & "'," & amopor & "," & daudaQty.ToString(CultureInfo.InvariantCulture) & "," & daudaBroPer.ToString(CultureInfo.InvariantCulture) & ",'" & SqlText(comm) & "')"
                    ' This assignment replaces the one above, so this is the insert that runs.
                    ' SaudaRate gets item column 6, SaudaBag item column 4, CDRate item column 5
                    ' and Status item column 7, while BroPerQtl gets the master rate. broke is
                    ' concatenated with the current culture, inside quotes.
                    st = "INSERT INTO SaudaSalTemp(SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, Broker, BroPerQtl, Commodity, SaudaRate, SaudaBag, CDRate, Status) VALUES(" & sno & ",'" & SqlText(doda) & "','" & SqlText(valdate) & "','" & SqlText(delidate) & "','" & SqlText(buyer) & "','" & SqlText(broker) & "'," & daudaRate.ToString(CultureInfo.InvariantCulture) & ",'" & SqlText(comm1) & "'," & amopor & "," & daudaQty.ToString(CultureInfo.InvariantCulture) & "," & daudaAmt.ToString(CultureInfo.InvariantCulture) & ",'" & broke & "')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    ' Dispatches are grouped by invoice date, giving one result row per date, and
                    ' are limited to this sauda and the item's commodity.
                    st = "select Invoice_Date, sum(Bags), sum(Qty) from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "' group by Invoice_Date"
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    Dim dddd, j As Integer
                    Dim TdepiBag, TdepiQty, TGradewiseamt, Vamt, Brokamt As Double
                    Dim depiDate As String
                    ' The summed bags are converted to Long, so fractions round to the nearest
                    ' whole number, with ties going to even. The quantity keeps its fraction.
                    Dim depiBag As Long, depiQty As Double
                    dddd = adp.Fill(dsDepo, "cha")
                    TdepiBag = 0
                    TdepiQty = 0
                    TGradewiseamt = 0
                    Vamt = 0
                    Brokamt = 0
                    ' Each date becomes column pair number j + 1. ADD COLUMN fails when an earlier
                    ' sauda already created that pair; the error is ignored, so the pair is
                    ' reused. The update only touches the scratch row for this SaudaNo and
                    ' commodity.
                    For j = 0 To dddd - 1
                        depiDate = dsDepo.Tables("cha").Rows(j).Item(0).ToString
                        depiBag = dsDepo.Tables("cha").Rows(j).Item(1).ToString
                        depiQty = dsDepo.Tables("cha").Rows(j).Item(2).ToString
                        TdepiBag += depiBag
                        TdepiQty += depiQty

                        Try
                            st = "Alter table SaudaSalTemp ADD COLUMN DespatchDate" & j + 1 & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        Try
                            st = "Alter table SaudaSalTemp ADD COLUMN Bag" & j + 1 & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        st = "update SaudaSalTemp set DespatchDate" & j + 1 & "='" & SqlText(depiDate) & "', " & "Bag" & j + 1 & "=" & depiBag & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()


                    Next
                    st = "select Invoice_Date, sum(Bags), sum(Qty) from SaleItemATTAGST ii,SaleMasterATTAGST mm where mm.Invoice=ii.Invoice and SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "' group by Invoice_Date"
                    ' colBase holds the number of pairs already used, so later sources continue
                    ' the numbering. For example, 2 ATTA dates fill pairs 1-2, 3 GST dates fill
                    ' pairs 3-5, and BoS dates start at 6. TdepiBag and TdepiQty are not reset, so
                    ' their totals cover all three sources.
                    Dim colBase As Integer = dddd
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    dddd = adp.Fill(dsDepo, "cha")
                    TGradewiseamt = 0
                    Vamt = 0
                    Brokamt = 0
                    For j = 0 To dddd - 1
                        depiDate = dsDepo.Tables("cha").Rows(j).Item(0).ToString
                        depiBag = dsDepo.Tables("cha").Rows(j).Item(1).ToString
                        depiQty = dsDepo.Tables("cha").Rows(j).Item(2).ToString
                        TdepiBag += depiBag
                        TdepiQty += depiQty

                        Try
                            st = "Alter table SaudaSalTemp ADD COLUMN DespatchDate" & colBase + j + 1 & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        Try
                            st = "Alter table SaudaSalTemp ADD COLUMN Bag" & colBase + j + 1 & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        st = "update SaudaSalTemp set DespatchDate" & colBase + j + 1 & "='" & SqlText(depiDate) & "', " & "Bag" & colBase + j + 1 & "=" & depiBag & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()


                    Next
                    st = "select Invoice_Date, sum(Bags), sum(Qty) from SaleItemATTAGSTBoS ii,SaleMasterATTAGSTBoS mm where mm.Invoice=ii.Invoice and SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "' group by Invoice_Date"
                    colBase += dddd
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    dddd = adp.Fill(dsDepo, "cha")
                    TGradewiseamt = 0
                    Vamt = 0
                    Brokamt = 0
                    For j = 0 To dddd - 1
                        depiDate = dsDepo.Tables("cha").Rows(j).Item(0).ToString
                        depiBag = dsDepo.Tables("cha").Rows(j).Item(1).ToString
                        depiQty = dsDepo.Tables("cha").Rows(j).Item(2).ToString
                        TdepiBag += depiBag
                        TdepiQty += depiQty

                        Try
                            st = "Alter table SaudaSalTemp ADD COLUMN DespatchDate" & colBase + j + 1 & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        Try
                            st = "Alter table SaudaSalTemp ADD COLUMN Bag" & colBase + j + 1 & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        st = "update SaudaSalTemp set DespatchDate" & colBase + j + 1 & "='" & SqlText(depiDate) & "', " & "Bag" & colBase + j + 1 & "=" & depiBag & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()


                    Next
                    ' Sale amounts are summed per source from the NetAmt of invoices for this
                    ' buyer and sauda that contain the commodity. SUM over no rows returns one
                    ' DBNull row whose text is empty, so that source adds nothing.
                    st = "select sum(NetAmt) from SaleMasterATTA  where Invoice in( select Invoice from SaleItemATTA  where Commodity='" & SqlText(comm1) & "') and Buyer='" & SqlText(buyer) & "' and SaudaNo=" & sno
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    dddd = adp.Fill(dsDepo, "cha")

                    If (dsDepo.Tables("cha").Rows(0).Item(0).ToString <> "") Then
                        TGradewiseamt = dsDepo.Tables("cha").Rows(0).Item(0).ToString
                    End If
                    st = "select sum(NetAmt) from SaleMasterATTAGST  where Invoice in( select Invoice from SaleItemATTAGST  where Commodity='" & SqlText(comm1) & "') and Buyer='" & SqlText(buyer) & "' and SaudaNo=" & sno
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    dddd = adp.Fill(dsDepo, "cha")
                    If (dsDepo.Tables("cha").Rows(0).Item(0).ToString <> "") Then
                        TGradewiseamt = TGradewiseamt + dsDepo.Tables("cha").Rows(0).Item(0).ToString
                    End If
                    st = "select sum(NetAmt) from SaleMasterATTAGSTBoS  where Invoice in( select Invoice from SaleItemATTAGSTBoS  where Commodity='" & SqlText(comm1) & "') and Buyer='" & SqlText(buyer) & "' and SaudaNo=" & sno
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    dddd = adp.Fill(dsDepo, "cha")
                    If (dsDepo.Tables("cha").Rows(0).Item(0).ToString <> "") Then
                        TGradewiseamt = TGradewiseamt + dsDepo.Tables("cha").Rows(0).Item(0).ToString
                    End If

                    ' The percentage from master column 6 is taken off the summed amount and
                    ' rounded to two places through Format: 10000 at 2 gives 10000 - 200 = 9800.
                    Vamt = Format(TGradewiseamt - (TGradewiseamt * daudaBroPer / 100), "0.00")

                    ' Brokerage is the total quantity times the master rate: 50.5 at rate 2 gives
                    ' 101.
                    Brokamt = TdepiQty * daudaRate
                    ' DueBag is the item's column 4 minus the dispatched bags, written with two
                    ' decimals, so 100 - 40 gives 60.00. The numbers are written with the
                    ' invariant culture, so the SQL gets a decimal point.
                    st = "update SaudaSalTemp set BrokerageAmt=" & Brokamt.ToString(CultureInfo.InvariantCulture) & ",DespatchBag=" & TdepiBag.ToString(CultureInfo.InvariantCulture) & ", DueBag=" & (daudaQty - TdepiBag).ToString("0.00", CultureInfo.InvariantCulture) & ", SaleAmt=" & TGradewiseamt.ToString(CultureInfo.InvariantCulture) & ", AmtAfterCD=" & Vamt.ToString(CultureInfo.InvariantCulture) & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    Dim ds3 As DataSet
                    ds3 = New DataSet
                    ' Receipts are looked up only for invoices in SaleMasterATTA with this
                    ' SaudaNo, without the GST sources and without a commodity filter. Val reads
                    ' the sum, and an empty DBNull sum leaves 0.
                    st = "SELECT SUM(ReceAmt) from SaleMasterATTARece where Invoice in( select Invoice from SaleMasterATTA where  SaudaNo=" & sno & ")"

                    adp = New OleDbDataAdapter(st, cn)
                    ddd = adp.Fill(ds3, "INV")
                    Dim totalpaid As Double = 0
                    If (ds3.Tables("INV").Rows(0).Item(0).ToString <> "") Then
                        totalpaid = totalpaid + Val(ds3.Tables("INV").Rows(0).Item(0).ToString)
                    End If
                    Dim totalpaid1 As Double
                    totalpaid1 = totalpaid
                    Dim totalamtdue As Double
                    ' The amount due is the discounted amount less receipts: 9800 - 5000 = 4800.
                    ' Receipts above the amount make it negative.
                    totalamtdue = Vamt - totalpaid1
                    st = "update SaudaSalTemp set AmtReceive=" & totalpaid1.ToString(CultureInfo.InvariantCulture) & ", AmtDue=" & totalamtdue.ToString(CultureInfo.InvariantCulture) & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()


                End If


            Next

        Catch ex As Exception
            MsgBox("Error present." + ex.ToString)
        Finally
            ' Closing here means showItemDue later uses a closed connection, which its adapter's
            ' Fill opens and closes itself.
            cn.Close()

        End Try


    End Sub
    ''' <summary>
    ''' Fills dg1 from the query in ddd under the table name cha and shows the row count in co1.
    ''' Columns 6 and 8 are tinted by position; with the sale query these are BroPerQtl and
    ''' SaudaRate. With fewer than nine columns, Columns(8) throws after binding, so the data still
    ''' shows and an error message follows.
    ''' </summary>
    Public Sub showItemDue(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co1.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            dg1.Columns(6).DefaultCellStyle.BackColor = Color.Aqua
            dg1.Columns(8).DefaultCellStyle.BackColor = Color.Aquamarine
        Catch ex As Exception
            MsgBox("Error present." + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, read with Val, so text
    ''' after a leading number is ignored and a non-numeric value gives 0. No match gives 0. On an
    ''' error a message is shown and the function returns Integer's default, 0.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname='" & SqlText(ln) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim x As Integer
            x = adp.Fill(ds, "cha")
            If (x <> 0) Then

                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)

            Else
                LedgerId = 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Purchase counterpart of ShowsaudaSal. It rebuilds SaudaPurTemp with ReceiveDateN/BagN pairs
    ''' from a single source, WheatMaster, grouped by BILL_Dat. The purchase amount is summed from
    ''' each date's NetAmt inside the date loop rather than by separate queries.
    ''' </summary>
    Sub ShowsaudaPur(ByVal ss As String)
        Try

            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            End If
            Dim i As Integer
            ' Same reset as the sale side: rows are deleted, then ReceiveDate and Bag columns 1 to
            ' 31 are dropped, and drops of missing columns are ignored.
            st = "delete from SaudaPurTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            For i = 0 To 30
                Try
                    st = "Alter table SaudaPurTemp DROP COLUMN ReceiveDate" & i + 1
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception

                End Try
                Try
                    st = "Alter table SaudaPurTemp DROP COLUMN Bag" & i + 1
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception

                End Try
            Next
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim e, ddd As Integer
            Dim ds As New DataSet
            e = adp.Fill(ds, "cha")
            Dim sno, doda As String
            Dim daudaRate As Single
            Dim daudaBroPer As Double
            Dim buyer As String
            Dim broker As String
            Dim comm As String
            For p = 0 To e - 1
                sno = ds.Tables("cha").Rows(p).Item(0).ToString
                doda = ds.Tables("cha").Rows(p).Item(1).ToString
                Dim valdate As String
                valdate = ds.Tables("cha").Rows(p).Item(2).ToString
                Dim delidate As String
                delidate = ds.Tables("cha").Rows(p).Item(3).ToString
                buyer = ds.Tables("cha").Rows(p).Item(4).ToString
                broker = ds.Tables("cha").Rows(p).Item(5).ToString
                daudaBroPer = ds.Tables("cha").Rows(p).Item(6).ToString
                comm = ds.Tables("cha").Rows(p).Item(7).ToString
                daudaRate = ds.Tables("cha").Rows(p).Item(8).ToString
                sno = SqlNumber(sno)
                st = "select *  from SaudaPurItem where SaudaNo=" & sno
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                ddd = adp.Fill(ds1, "cha")
                If (ddd > 0) Then
                    Dim comm1 As String
                    comm1 = ds1.Tables("cha").Rows(0).Item(1).ToString
                    Dim daudaQty, daudaAmt As Double
                    daudaQty = ds1.Tables("cha").Rows(0).Item(4).ToString
                    daudaAmt = ds1.Tables("cha").Rows(0).Item(5).ToString
                    Dim amopor As String
                    amopor = SqlNumber(Convert.ToString(ds1.Tables("cha").Rows(0).Item(6), CultureInfo.InvariantCulture))
                    Dim broke As Double
                    broke = ds1.Tables("cha").Rows(0).Item(7).ToString
                    ' Unlike the sale insert that runs, this one writes master column 4 into
                    ' Seller, master column 6 into CDRate and master column 7 into Status.
                    st = "INSERT INTO SaudaPurTemp(SaudaNo, SaudaDate, ReceiveDate, ValidityDate, Seller, Broker, BroPerQtl, Commodity, SaudaRate, SaudaBag, CDRate, Status) VALUES(" & sno & ",'" & SqlText(doda) & "','" & SqlText(valdate) & "','" & SqlText(delidate) & "','" & SqlText(buyer) & "','" & SqlText(broker) & "'," & daudaRate.ToString(CultureInfo.InvariantCulture) & ",'" & SqlText(comm1) & "'," & amopor & "," & daudaQty.ToString(CultureInfo.InvariantCulture) & "," & daudaBroPer.ToString(CultureInfo.InvariantCulture) & ",'" & SqlText(comm) & "')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    st = "select BILL_Dat, sum(Bag), sum(Qty), sum(NetAmt) from WheatMaster where SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'  group by BILL_Dat"
                    adp = New OleDbDataAdapter(st, cn)
                    dsDepo = New DataSet
                    Dim dddd, j As Integer
                    Dim TdepiBag, TdepiQty, TGradewiseamt, Vamt, Brokamt As Double
                    Dim depiDate As String
                    ' depiBag is a Long, so the summed bags round to whole numbers. The quantity
                    ' and NetAmt keep their fractions.
                    Dim depiBag As Long, depiQty, depiAmt As Double
                    dddd = adp.Fill(dsDepo, "cha")
                    TdepiBag = 0
                    TdepiQty = 0
                    TGradewiseamt = 0
                    Vamt = 0
                    Brokamt = 0
                    ' Pair j + 1 for each bill date; with one source the numbering needs no
                    ' offset. Pairs left by an earlier sauda make ADD COLUMN fail silently and are
                    ' reused.
                    For j = 0 To dddd - 1
                        depiDate = dsDepo.Tables("cha").Rows(j).Item(0).ToString
                        depiBag = dsDepo.Tables("cha").Rows(j).Item(1).ToString
                        depiQty = dsDepo.Tables("cha").Rows(j).Item(2).ToString
                        depiAmt = dsDepo.Tables("cha").Rows(j).Item(3).ToString
                        TdepiBag += depiBag
                        TdepiQty += depiQty
                        TGradewiseamt += depiAmt
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN ReceiveDate" & j + 1 & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN Bag" & j + 1 & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try
                        st = "update SaudaPurTemp set ReceiveDate" & j + 1 & "='" & SqlText(depiDate) & "', " & "Bag" & j + 1 & "=" & depiBag & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()


                    Next

                    ' Same discount and brokerage rules as the sale side, but the amount is the
                    ' NetAmt summed per date above.
                    Vamt = Format(TGradewiseamt - (TGradewiseamt * daudaBroPer / 100), "0.00")

                    Brokamt = TdepiQty * daudaRate
                    st = "update SaudaPurTemp set BrokerageAmt=" & Brokamt.ToString(CultureInfo.InvariantCulture) & ",ReceiveBag=" & TdepiBag.ToString(CultureInfo.InvariantCulture) & ", DueBag=" & (daudaQty - TdepiBag).ToString("0.00", CultureInfo.InvariantCulture) & ", PurchaseAmt=" & TGradewiseamt.ToString(CultureInfo.InvariantCulture) & ", AmtAfterCD=" & Vamt.ToString(CultureInfo.InvariantCulture) & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    Dim ds3 As DataSet
                    ds3 = New DataSet
                    ' Payments come from WheatMasterPay for bills of this sauda and commodity. An
                    ' empty sum leaves 0, and the amount due is the discounted amount less the
                    ' payments.
                    st = "SELECT SUM(PayAmt) from WheatMasterPay where BILL_NO in( select BILL_NO from WheatMaster where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "')"

                    adp = New OleDbDataAdapter(st, cn)
                    ddd = adp.Fill(ds3, "INV")
                    Dim totalpaid As Double = 0
                    If (ds3.Tables("INV").Rows(0).Item(0).ToString <> "") Then
                        totalpaid = totalpaid + Val(ds3.Tables("INV").Rows(0).Item(0).ToString)
                    End If
                    Dim totalpaid1 As Double
                    totalpaid1 = totalpaid
                    Dim totalamtdue As Double
                    totalamtdue = Vamt - totalpaid1
                    st = "update SaudaPurTemp set AmtPaid=" & totalpaid1.ToString(CultureInfo.InvariantCulture) & ", AmtDue=" & totalamtdue.ToString(CultureInfo.InvariantCulture) & "  where  SaudaNo=" & sno & " and Commodity='" & SqlText(comm1) & "'"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()


                End If
            Next

        Catch ex As Exception
            MsgBox("Error present." + ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal: it's becomes
    ''' it''s. Nothing is returned unchanged, and concatenating it adds empty text.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Accepts only text that parses as a finite number under the invariant culture.
    ''' NumberStyles.Float allows spaces, a sign, a decimal point and an exponent, but no thousands
    ''' separators. The trimmed original text is returned rather than a reformatted number, so "
    ''' 12.5 " becomes "12.5", while "1,5", empty text or Nothing raise FormatException.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Dim number As Double
        If value Is Nothing OrElse Not Double.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, number) _
            OrElse Double.IsNaN(number) OrElse Double.IsInfinity(number) Then
            Throw New FormatException("Invalid number: " & value)
        End If
        Return value.Trim()
    End Function

End Class
