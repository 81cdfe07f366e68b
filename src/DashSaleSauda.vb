' Builds a sale sauda dashboard over an OleDb database. ShowsaudaSal empties the SaudaSalTemp
' table and refills it from SaudaSaleMaster, SaudaSaleItem and the ATTA sale and receipt tables,
' adding a DespatchDate/Bag column pair for each despatch date it finds. showItemDue and
' showItemSouda then load that table into dg1 and dg2. Button1 runs this rebuild-then-show pair
' twice. All of these methods share cn, st, cmd, adp, dsDepo and r, so each query replaces the
' previous command text and adapter. dg1 can be exported to Excel, and selected cells can be
' totalled in a Sum_Display window.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.IO
Imports System.Reflection
Imports System.Text
Public Class DashSaleSauda


    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection so Excel can exit; a failing
    ''' release is ignored. Setting obj to Nothing clears only this ByVal copy, so callers must drop
    ''' their own reference.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
#Enable Warning IDE1006 ' Naming Styles
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Writes dg1 to a new workbook: header texts go in row 1 and grid row j goes in sheet row j +
    ''' 2. The file is then saved, Excel is shut down and the file is reopened in a separate Excel
    ''' process.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
#Enable Warning IDE1006 ' Naming Styles
        ' Declared outside the Try so the Catch can still quit an Excel instance that was started
        ' before the failure.
        Dim XcelApp As Excel.Application = Nothing
        Try
            ''//////////////////  Export DATA GRIDE VIEW TO EXCEL  ////////////////////////////////
            Dim missing As Object = System.Reflection.Missing.Value
            XcelApp = New Excel.Application
            Dim Workbook As Excel.Workbook = XcelApp.Workbooks.Add(missing)
            Dim worksheet = CType(Workbook.Sheets("sheet1"), Excel.Worksheet)
            For i = 0 To dg1.ColumnCount - 1
                worksheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next

            ' Stops at RowCount - 2 so the grid's blank new-row line is not exported. A cell whose
            ' Value is Nothing throws, and the Catch ends the export with the error message.
            For j = 0 To dg1.RowCount - 2
                For i = 0 To dg1.ColumnCount - 1
                    ' A header containing "dat" in any case gets a leading apostrophe, so Excel
                    ' keeps the text as typed instead of converting it to a date.
                    If dg1.Columns(i).HeaderText.ToLower.Contains("dat") Then
                        worksheet.Cells(j + 2, i + 1) = "'" & dg1.Item(i, j).Value.ToString
                    Else
                        worksheet.Cells(j + 2, i + 1) = dg1.Item(i, j).Value.ToString
                    End If

                    ' "code" columns are also rewritten with the apostrophe so leading zeros
                    ' survive; a header containing both words gets the same value written twice.
                    If dg1.Columns(i).HeaderText.ToLower.Contains("code") Then
                        worksheet.Cells(j + 2, i + 1) = "'" & dg1.Item(i, j).Value.ToString
                    End If
                Next

            Next
            worksheet.Cells.EntireColumn.AutoFit()
            ' Only dg1 is exported. "report.xls" is resolved to a full path in the current working
            ' directory, and the same full path is passed when reopening it.
            Dim reportPath As String = Path.GetFullPath("report.xls")
            worksheet.SaveAs(reportPath)
            Workbook.Close()
            XcelApp.Quit()
            ' XcelApp is cleared right after release so that, if MsgBox or Process.Start throws,
            ' the Catch does not call Quit on a released object.
            releaseObject(XcelApp)
            XcelApp = Nothing
            releaseObject(Workbook)
            releaseObject(worksheet)
            MsgBox("You can find the file report.xls")
            Process.Start("excel.Exe", """" & reportPath & """")
            ''//////////////////////////////////////////////////////

        Catch ex As Exception
            If XcelApp IsNot Nothing Then
                ' Turning alerts off stops Quit from waiting on a save prompt for the unsaved
                ' workbook.
                XcelApp.DisplayAlerts = False
                XcelApp.Quit()
                releaseObject(XcelApp)
            End If
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Shows the count of selected cells and then, unless every cell is selected, lists their
    ''' values and total. Example: 1.5 and 2.25 give Item 1 : 1.5, Item 2 : 2.25, Total:(2) = 3.75.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSum.Click

        Dim iSelected As Integer
        iSelected = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If iSelected > 0 Then
            MessageBox.Show("No of cells selected=" & iSelected)


            ' Passing True makes hidden cells count, so selecting every visible cell still leads
            ' to the sum when hidden cells are left unselected.
            If dg1.AreAllCellsSelected(True) = True Then
                MessageBox.Show("All cells are selected." & iSelected, "Selected Cells")
            Else
                Try
                    Dim sb As StringBuilder = New StringBuilder
                    Dim sum As Double = 0.0
                    For i As Integer = 0 To iSelected - 1
                        sb.Append("Item " & (i + 1).ToString() & " : " & dg1.SelectedCells(i).Value.ToString)
                        ' Adding 0 makes VB convert the cell text to a number. Non-numeric text,
                        ' or a Value of Nothing, throws, and the Catch shows Invalid Data. without
                        ' opening the window.
                        sum += 0 + dg1.SelectedCells(i).Value.ToString
                        sb.Append(Environment.NewLine)
                    Next i
                    ' Rounds to five decimals by formatting and converting back to Double, so 0.1
                    ' + 0.2 shows as 0.3 rather than 0.30000000000000004.
                    sum = Format(CDbl(sum), "0.00000")
                    sb.Append("Total:(" & iSelected & ") = " & sum)
                    Dim sd As Sum_Display = New Sum_Display()
                    sd.t1.Text = sb.ToString()
                    sd.Text = "Selected Cells Values."
                    sd.Show()
                    sd.Show()
                Catch
                    MsgBox("Invalid Data.")
                    Exit Sub
                End Try
            End If
        End If

    End Sub

    Private Sub DashSaleSauda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    ''' <summary>
    ''' Rebuilds SaudaSalTemp from the query ss. The table is emptied and the previous run's date
    ''' columns are dropped. Each sauda then gets one row with its first item's commodity,
    ''' despatched and due bags, sale amount after CDRate, brokerage, received amount and amount
    ''' due.
    ''' </summary>
    Sub ShowsaudaSal(ByVal ss As String)
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SaudaSalTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Drops DespatchDate1..31 and Bag1..31, each in its own Try, so a column that does not
            ' exist is skipped and the loop carries on.
            For n As Integer = 0 To 30
                Try

                    st = "Alter table SaudaSalTemp DROP COLUMN DespatchDate" & n + 1
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

                Try

                    st = "Alter table SaudaSalTemp DROP COLUMN Bag" & n + 1
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

            Next
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer = adp.Fill(ds, "cha")
            Dim SaudaNo, SaudaDate, Buyer, Broker, DespatchDate, ValidityDate, Status As String
            Dim BroPerQtl As Single
            Dim CDRate As Double
            Dim bb, mm, SaleAmt, SaleAmtAfterCD As Double
            Dim de As String


            ' Master values are read by position, from 0 SaudaNo through 6 CDRate to 8 BroPerQtl.
            ' A query that reorders its columns shifts every value, and a non-numeric CDRate or
            ' BroPerQtl ends the whole rebuild in the Catch.
            For p = 0 To r - 1
                SaudaNo = ds.Tables("cha").Rows(p).Item(0).ToString
                SaudaDate = ds.Tables("cha").Rows(p).Item(1).ToString
                Buyer = ds.Tables("cha").Rows(p).Item(2).ToString
                Broker = ds.Tables("cha").Rows(p).Item(3).ToString
                DespatchDate = ds.Tables("cha").Rows(p).Item(4).ToString
                ValidityDate = ds.Tables("cha").Rows(p).Item(5).ToString
                CDRate = ds.Tables("cha").Rows(p).Item(6).ToString
                Status = ds.Tables("cha").Rows(p).Item(7).ToString
                BroPerQtl = CType(ds.Tables("cha").Rows(p).Item(8).ToString, Single)
                st = "select *  from SaudaSaleItem where SaudaNo=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", SaudaNo)
                ds1 = New DataSet()
                Dim r1 As Integer = adp.Fill(ds1, "cha")


                ' Saudas with no item rows get no temp row. Only the first item is used, so
                ' SaudaNo plus Commodity picks out a single row in the updates below.
                If r1 > 0 Then

                    Dim Commodity As String
                    Commodity = ds1.Tables("cha").Rows(0).Item(1).ToString

                    Dim SaudaBag As Double
                    SaudaBag = CType(ds1.Tables("cha").Rows(0).Item(4).ToString, Double)

                    Dim CommRate As Double
                    CommRate = CType(ds1.Tables("cha").Rows(0).Item(5).ToString, Double)
                    Dim BagUnit As String
                    BagUnit = ds1.Tables("cha").Rows(0).Item(6).ToString
                    Dim ItemRate As Double
                    ItemRate = CType(ds1.Tables("cha").Rows(0).Item(7).ToString, Double)


                    ' OleDb binds ? by position, not by name, so the order of the AddWithValue
                    ' calls decides which column receives each value. Numbers are spliced in with
                    ' InvariantCulture so the decimal separator is a point on any machine.
                    st = "INSERT INTO SaudaSalTemp(SaudaNo, SaudaDate, DespatchDate, ValidityDate, Buyer, Broker, BroPerQtl, Commodity, SaudaRate, SaudaBag, CDRate, Status) VALUES(?,?,?,?,?,?," & BroPerQtl.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",?,?," & SaudaBag.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & CDRate.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", SaudaNo)
                    cmd.Parameters.AddWithValue("?", SaudaDate)
                    cmd.Parameters.AddWithValue("?", Buyer)
                    cmd.Parameters.AddWithValue("?", Broker)
                    cmd.Parameters.AddWithValue("?", DespatchDate)
                    cmd.Parameters.AddWithValue("?", ValidityDate)
                    cmd.Parameters.AddWithValue("?", Commodity)
                    cmd.Parameters.AddWithValue("?", BagUnit)
                    cmd.Parameters.AddWithValue("?", Status)
                    cmd.ExecuteNonQuery()

                    ' Returns one row per invoice date for this sauda and commodity, with that
                    ' date's total bags and quantity.
                    st = "select Invoice_Date, sum(Bags), sum(Qty) from SaleItemATTA ii,SaleMasterATTA mm where mm.Invoice=ii.Invoice and SaudaNo=? and Commodity=? group by Invoice_Date"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", SaudaNo)
                    adp.SelectCommand.Parameters.AddWithValue("?", Commodity)
                    dsDepo = New DataSet
                    Dim r2 As Integer = adp.Fill(dsDepo, "cha")

                    Dim a1 As Int64, a2 As Double
                    Dim BrokerageAmt As Double
                    mm = 0 : bb = 0
                    SaleAmt = 0
                    SaleAmtAfterCD = 0
                    BrokerageAmt = 0
                    ' Each date p1 fills its own pair DespatchDate{p1+1}/Bag{p1+1}, while mm and
                    ' bb keep running totals of bags and quantity. Example: dates with 10 and 5
                    ' bags set Bag1 = 10 and Bag2 = 5, and mm ends at 15.
                    For p1 = 0 To r2 - 1

                        de = dsDepo.Tables("cha").Rows(p1).Item(0).ToString
                        ' a1 is Int64, so a fractional bag total is rounded to a whole number
                        ' before it is added to mm and written.
                        a1 = dsDepo.Tables("cha").Rows(p1).Item(1).ToString
                        a2 = dsDepo.Tables("cha").Rows(p1).Item(2).ToString
                        mm += a1 'bag
                        bb += a2 'qty
                        Try

                            ' Once an earlier sauda in this run has created the column, the ADD
                            ' fails; the error is ignored so the update can still use the column.
                            st = "Alter table SaudaSalTemp ADD COLUMN DespatchDate" & CType(p1 + 1, String) & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try


                        Try

                            st = "Alter table SaudaSalTemp ADD COLUMN Bag" & CType(p1 + 1, String) & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception

                        End Try


                        st = "update SaudaSalTemp set DespatchDate" & p1 + 1 & "=?, Bag" & p1 + 1 & "=" & a1 & "  where  SaudaNo=? and Commodity=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", de)
                        cmd.Parameters.AddWithValue("?", SaudaNo)
                        cmd.Parameters.AddWithValue("?", Commodity)
                        cmd.ExecuteNonQuery()
                    Next
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    st = "select sum(NetAmt) from SaleMasterATTA  where Invoice in( select Invoice from SaleItemATTA  where Commodity=?) and SaudaNo=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", Commodity)
                    adp.SelectCommand.Parameters.AddWithValue("?", SaudaNo)
                    dsDepo = New DataSet
                    r2 = adp.Fill(dsDepo, "cha")
                    If Not dsDepo.Tables("cha").Rows(0).Item(0).ToString = "" Then
                        SaleAmt = dsDepo.Tables("cha").Rows(0).Item(0).ToString
                    End If
                    ' Subtracts CDRate percent and rounds to two decimals. Example: 10000 at
                    ' CDRate 2 gives 10000 - 200 = 9800.00.
                    SaleAmtAfterCD = Format(SaleAmt - (SaleAmt * CDRate) / 100, "0.00")
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    BrokerageAmt = bb * BroPerQtl

                    ' BrokerageAmt is quantity times BroPerQtl, e.g. 50 × 3 = 150. DueBag is
                    ' contracted bags minus despatched bags, e.g. 100 - 15 = 85.00.
                    st = "update SaudaSalTemp set BrokerageAmt=" & BrokerageAmt.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",DespatchBag=" & mm.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", DueBag=" & (SaudaBag - mm).ToString("0.00", System.Globalization.CultureInfo.InvariantCulture) & ", SaleAmt=" & SaleAmt.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", AmtAfterCD=" & SaleAmtAfterCD.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where  SaudaNo=? and Commodity=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", SaudaNo)
                    cmd.Parameters.AddWithValue("?", Commodity)
                    cmd.ExecuteNonQuery()

                    ''Amt Receive 
                    Dim ds3 As New DataSet
                    Dim Rec1, RecNo As Double

                    ' Receipts are summed over every invoice of the sauda without a commodity
                    ' filter. An empty sum leaves Rec1 at 0.
                    st = "SELECT SUM(ReceAmt) from SaleMasterATTARece where Invoice in( select Invoice from SaleMasterATTA where  SaudaNo=?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", SaudaNo)
                    r1 = adp.Fill(ds3, "INV")
                    Rec1 = 0
                    If Not ds3.Tables("INV").Rows(0).Item(0).ToString = "" Then
                        Rec1 = Rec1 + Val(ds3.Tables("INV").Rows(0).Item(0).ToString)
                    End If

                    RecNo = Rec1
                    ''''''''''''''''''''''
                    Dim Amtdue As Double
                    ' Example: 9800 after CDRate less 3000 received gives AmtDue 6800; receipts
                    ' above that amount give a negative value.
                    Amtdue = SaleAmtAfterCD - RecNo
                    st = "update SaudaSalTemp set AmtReceive=" & RecNo.ToString(System.Globalization.CultureInfo.InvariantCulture) & ", AmtDue=" & Amtdue.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where  SaudaNo=? and Commodity=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", SaudaNo)
                    cmd.Parameters.AddWithValue("?", Commodity)
                    cmd.ExecuteNonQuery()

                End If

            Next
        Catch ex As Exception
            ' A failure stops the loop, so the saudas after it get no temp row.
            Dim msg2 As String = "Error present."
            MsgBox(msg2 & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname equals ln, or 0 when none
    ''' matches; a Nothing name is searched as an empty string. Fill opens a closed cn and closes it
    ''' again. On error the function shows a message and returns its default 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim dsLed As New DataSet
            Dim r As Integer = adp.Fill(dsLed, "cha")
            If Not r = 0 Then LedgerId = Val(dsLed.Tables("cha").Rows(0).Item(0).ToString) Else LedgerId = 0
        Catch ex As Exception
            Dim msg2 As String = "Not Created."
            MsgBox(msg2 & ex.ToString)
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Fills a new DataSet with the query ddd, binds its cha table to dg1 and shows the row count
    ''' in co. With Button1's column list, indexes 6 and 8 are DueBag and BroPerQtl. A query with
    ''' fewer than nine columns throws after the grid is bound.
    ''' </summary>
    Sub showItemDue(ByVal ddd As String)

        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"

            dg1.Columns(6).DefaultCellStyle.BackColor = Color.Aqua 'Due
            dg1.Columns(8).DefaultCellStyle.BackColor = Color.Aquamarine


        Catch ex As Exception
            Dim msg2 As String = "Error present."
            MsgBox(msg2 & ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Works like showItemDue for dg2 and co2 but keeps the DataSet in dsDepo. ShowsaudaSal later
    ''' replaces dsDepo, and dg2 stays bound to the earlier object.
    ''' </summary>
    Sub showItemSouda(ByVal ddd As String)

        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg2.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co2.Text = r
            dg2.DataSource = dsDepo
            dg2.DataMember = "cha"

            dg2.Columns(6).DefaultCellStyle.BackColor = Color.Aqua 'Due
            dg2.Columns(8).DefaultCellStyle.BackColor = Color.Aquamarine


        Catch ex As Exception
            Dim msg2 As String = "Error present."
            MsgBox(msg2 & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds SaudaSalTemp twice: first from valid saudas due for despatch today, shown in dg1,
    ''' then from all saudas, shown in dg2. The order matters because each rebuild empties the
    ''' table; dg1 keeps its rows because Fill copied them into its own DataSet.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        'e.g. 27-04-2012
        Dim dd As String
        ' The date is compared as dd-MM-yyyy text, so it matches only DespatchDate values stored
        ' in exactly that form.
        dd = Format(Now.Day, "00") & "-" & Format(Now.Month, "00") & "-" & Format(Now.Year, "0000")
        st = "select *  from SaudaSaleMaster where Status='Valid' and  DespatchDate='" & dd & "'"
        ShowsaudaSal(st)

        st = "select SaudaNo,Broker,Buyer,Commodity,SaudaBag,DespatchBag,DueBag,ValidityDate,BroPerQtl from SaudaSalTemp order by Buyer,SaudaNo"

        showItemDue(st)


        '''''''''''''''2nd


        st = "select *  from SaudaSaleMaster"
        ' This pass has no Status filter, so dg2 includes saudas of every status.
        ShowsaudaSal(st)

        st = "select SaudaNo,Broker,Buyer,Commodity,SaudaBag,DespatchBag,DueBag,ValidityDate,BroPerQtl from SaudaSalTemp order by Buyer,SaudaNo"

        showItemSouda(st)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DashSaleSauda_Load(sender, e)
    End Sub
End Class
