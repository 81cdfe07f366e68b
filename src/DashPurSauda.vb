' Builds and shows purchase sauda summaries using the shared connection cn and the shared st, cmd,
' adp, ds1 and dsDepo variables. ShowsaudaPur empties and reshapes the SaudaPurTemp table, then
' fills one row per master sauda with delivery-date columns, bag and amount totals, and payments.
' showItemDue and showItemSouda then bind queries on that table to dg1 and dg2. Every ShowsaudaPur
' call wipes the table, so each grid must be loaded right after the ShowsaudaPur call that feeds
' it, as Button1 does. The grid can also be exported to Excel, and selected cells can be summed.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop
Public Class DashPurSauda

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Frees a COM wrapper from the Excel export; any failure is swallowed, and the forced
    ''' collection lets pending COM wrappers be finalized so Excel can exit.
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
        Dim ObjExcel As Excel.ApplicationClass = Nothing
        Dim ObjBook As Excel.Workbook = Nothing
        Try
            Dim missvalue As Object = System.Reflection.Missing.Value
            ' Starts a new Excel instance whose default workbook sheet "sheet1" receives the grid.
            ObjExcel = New Excel.ApplicationClass
            ObjBook = ObjExcel.Workbooks.Add(missvalue)
            Dim ObjSheet As Excel.Worksheet
            ObjSheet = ObjBook.Sheets("sheet1")
            Dim i, j As Integer
            'write headers
            For j = 0 To dg1.ColumnCount - 1
                ObjSheet.Cells(1, j + 1) = dg1.Columns(j).HeaderText
            Next
            'write itdetails
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1
                    ' A leading apostrophe makes Excel keep the text as typed, so a header
                    ' containing "dat" or "code" in any case (for example "ReceiveDate") keeps its
                    ' values from being converted to dates or numbers that lose leading zeros.
                    If dg1.Columns(j).HeaderText.ToLower().Contains("dat") Then
                        ObjSheet.Cells(i + 2, j + 1) = "'" & dg1.Item(j, i).Value.ToString
                    Else
                        ObjSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
                    End If
                    ' Runs after the date check, so a column whose header matches both words is
                    ' written twice with the same prefixed text.
                    If dg1.Columns(j).HeaderText.ToLower().Contains("code") Then
                        ObjSheet.Cells(i + 2, j + 1) = "'" & dg1.Item(j, i).Value.ToString
                    End If

                Next
            Next
            ObjSheet.Cells.EntireColumn.AutoFit()
            ' Resolves against the process's current working directory, so the file lands wherever
            ' the application was started from.
            Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
            ObjSheet.SaveAs(reportPath)
            ObjBook.Close()
            ObjExcel.Quit()
            releaseObject(ObjExcel)
            releaseObject(ObjBook)
            releaseObject(ObjSheet)
            ObjExcel = Nothing
            ObjBook = Nothing
            MsgBox("You can find the file " & reportPath)
            ' The path is wrapped in quotes so a directory containing spaces still reaches Excel
            ' as a single argument.
            System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
        Catch ex As Exception
            ' Closes without saving and quits before releasing, so a failed export does not leave
            ' a hidden Excel process running.
            If ObjExcel IsNot Nothing Then
                Try
                    If ObjBook IsNot Nothing Then ObjBook.Close(False)
                    ObjExcel.Quit()
                Catch
                End Try
                If ObjBook IsNot Nothing Then releaseObject(ObjBook)
                releaseObject(ObjExcel)
            End If
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub
    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim cellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If cellCount > 0 Then
            Dim i As Integer

            ' Need to use a stringbuilder here as concat'ing strings is
            ' intensive and will become unweidly with large number of cells
            ' selected

            ' Add up the values in the selected cells
            ' Build the string that will be used in our messagebox 
            Dim sb As System.Text.StringBuilder
            Dim sr As Sum_Display
            Dim total As Double
            MessageBox.Show("No of cells selected=" & cellCount)
            ' When every cell is selected, the count is reported and nothing is summed.
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & cellCount, "Selected Cells")
                Exit Sub
            End If
            Try
                sb = New System.Text.StringBuilder
                total = 0
                For i = 0 To cellCount - 1
                    sb.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString())
                    ' CDbl throws on any non-numeric cell, which sends the whole sum to the
                    ' "Invalid Data." message.
                    total = total + CDbl(dg1.SelectedCells(i).Value.ToString())
                    sb.Append(System.Environment.NewLine)
                Next

                ' Add carriage return and the total row to our string
                total = Format(total, "0.00000")
                sb.Append("Total:" & "(" & cellCount & ")" & " = " & total)
                sr = New Sum_Display()
                sr.t1.Text = sb.ToString()
                sr.Text = "Selected Cells Values."
                sr.Show()
                sr.Show()
            Catch
                MsgBox("Invalid Data.")
            End Try

        End If
    End Sub

    Private Sub DashSaleSauda_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    Public Sub ShowsaudaPur(ByVal ss As String)
        Try
            ' Opens the connection only if it is closed; the Finally block closes it again, so
            ' each call ends with cn closed.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SaudaPurTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Drops ReceiveDate1..31 and Bag1..31 so the table returns to its base columns; each
            ' drop is tried alone and its error ignored, because most of these columns will not
            ' exist.
            Dim np As Integer
            For np = 0 To 30
                Try
                    st = "Alter table SaudaPurTemp DROP COLUMN ReceiveDate" & (np + 1)
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    st = "Alter table SaudaPurTemp DROP COLUMN Bag" & (np + 1)
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            st = ss
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer, i As Integer
            ' Master columns are read by position 0 to 8, so the query in ss must return them in
            ' that order. A value that cannot convert to a number throws and ends the whole loop
            ' through the outer Catch.
            r = adp.Fill(ds, "cha")
            Dim saudaNo As String
            Dim saudaDate As String
            Dim validityDate As String
            Dim seller As String
            Dim CDRate As String
            Dim supplier As String
            Dim RecBag As String
            Dim Bag As Long
            Dim comm As String
            Dim saRate As Single
            Dim sBag As Double
            For p = 0 To r - 1
                saudaNo = ds.Tables("cha").Rows(p).Item(0).ToString
                saudaDate = ds.Tables("cha").Rows(p).Item(1).ToString
                validityDate = ds.Tables("cha").Rows(p).Item(2).ToString
                seller = ds.Tables("cha").Rows(p).Item(3).ToString
                supplier = ds.Tables("cha").Rows(p).Item(4).ToString
                CDRate = ds.Tables("cha").Rows(p).Item(5).ToString
                sBag = ds.Tables("cha").Rows(p).Item(6).ToString
                RecBag = ds.Tables("cha").Rows(p).Item(7).ToString
                saRate = ds.Tables("cha").Rows(p).Item(8).ToString
                ' Only the first SaudaPurItem row is used for each sauda; a sauda with no item row
                ' gets no temp row at all.
                st = "select *  from SaudaPurItem where SaudaNo=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SaudaNo", saudaNo)
                ds1 = New DataSet
                Dim ut As Integer
                ut = adp.Fill(ds1, "cha")
                If ut > 0 Then
                    comm = ds1.Tables("cha").Rows(0).Item(1).ToString
                    Dim saudaBag As Double = ds1.Tables("cha").Rows(0).Item(4).ToString   'sauda bag
                    Dim Bag1 As Double = ds1.Tables("cha").Rows(0).Item(5).ToString
                    Dim sRate As String = ds1.Tables("cha").Rows(0).Item(6).ToString
                    Dim qty As Double = ds1.Tables("cha").Rows(0).Item(7).ToString  'del bag
                    ' OleDb binds ? placeholders by position and ignores parameter names, so the
                    ' order of the AddWithValue calls alone decides which column each value goes
                    ' into.
                    st = "INSERT INTO SaudaPurTemp(SaudaNo, SaudaDate, ReceiveDate, ValidityDate, Seller, Broker, BroPerQtl, " & _
                "Commodity, SaudaRate, SaudaBag, CDRate, Status) " & _
        "VALUES(?,?,?,?,?,?,?,?,?,?,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SaudaNo", saudaNo)
                    cmd.Parameters.AddWithValue("@SaudaDate", saudaDate)
                    cmd.Parameters.AddWithValue("@ReceiveDate", validityDate)
                    cmd.Parameters.AddWithValue("@ValidityDate", seller)
                    cmd.Parameters.AddWithValue("@Seller", supplier)
                    cmd.Parameters.AddWithValue("@Broker", CDRate)
                    cmd.Parameters.AddWithValue("@BroPerQtl", saRate)
                    cmd.Parameters.AddWithValue("@Commodity", comm)
                    cmd.Parameters.AddWithValue("@SaudaRate", sRate)
                    cmd.Parameters.AddWithValue("@SaudaBag", saudaBag)
                    cmd.Parameters.AddWithValue("@CDRate", sBag)
                    cmd.Parameters.AddWithValue("@Status", RecBag)
                    cmd.ExecuteNonQuery()
                    ' Groups this supplier's deliveries for the sauda and commodity by bill date,
                    ' giving one row per date with its bag, quantity and amount totals.
                    st = "select BILL_Dat, sum(Bag), sum(Qty), sum(NetAmt) from WheatMaster where Supplier=? and SaudaNo=? and Commodity=?  group by BILL_Dat"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@Supplier", supplier)
                    adp.SelectCommand.Parameters.AddWithValue("@SaudaNo", saudaNo)
                    adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm)
                    dsDepo = New DataSet
                    Dim u As Integer
                    u = adp.Fill(dsDepo, "cha")
                    Dim RecDate As String
                    Dim RevBag As Double = 0
                    Dim Damt As Double = 0
                    Dim revamt As Double = 0
                    Dim d10 As Double = 0
                    Dim RecAmtDet As Double = 0
                    For i = 0 To u - 1
                        RecDate = dsDepo.Tables("cha").Rows(i).Item(0).ToString
                        Bag = dsDepo.Tables("cha").Rows(i).Item(1).ToString
                        Dim d11 As Double = dsDepo.Tables("cha").Rows(i).Item(2).ToString
                        Dim d22 As Double = dsDepo.Tables("cha").Rows(i).Item(3).ToString
                        RevBag = RevBag + Bag
                        Damt = Damt + d11
                        revamt = revamt + d22
                        ' The columns are shared by every temp row, so a column added for an
                        ' earlier sauda makes this ALTER fail harmlessly. Rows with fewer dates
                        ' leave the higher-numbered columns empty.
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN ReceiveDate" & (i + 1) & " Text"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN Bag" & (i + 1) & " number"
                            cmd = New OleDb.OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' Fills the i-th date/bag pair on the row just inserted, matched by sauda
                        ' number and commodity.
                        st = "update SaudaPurTemp set ReceiveDate" & (i + 1) & "=?, Bag" & (i + 1) & "=?" & _
                                "  where  SaudaNo=? and Commodity=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@ReceiveDate", RecDate)
                        cmd.Parameters.AddWithValue("@Bag", Bag)
                        cmd.Parameters.AddWithValue("@SaudaNo", saudaNo)
                        cmd.Parameters.AddWithValue("@Commodity", comm)
                        cmd.ExecuteNonQuery()
                    Next
                    ' Takes sBag percent off the summed net amount and rounds to two places; for
                    ' example, 10000 with sBag 2 gives 10000 - 200 = 9800.00.
                    RecAmtDet = Format(revamt - revamt * sBag / 100, "0.00")
                    ' Brokerage is the summed quantity times master column 8; for example, 50
                    ' times 5 gives 250.
                    d10 = Damt * saRate
                    st = "update SaudaPurTemp set BrokerageAmt=?,ReceiveBag=?, DueBag=?" & _
                                ", PurchaseAmt=?, AmtAfterCD=?  where  SaudaNo=? and Commodity=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@BrokerageAmt", d10)
                    cmd.Parameters.AddWithValue("@ReceiveBag", RevBag)
                    ' Bags still due are the item's sauda bags minus all received bags, as text
                    ' with two decimals; for example, 100 - 60 gives "40.00".
                    cmd.Parameters.AddWithValue("@DueBag", Format(saudaBag - RevBag, "0.00"))
                    cmd.Parameters.AddWithValue("@PurchaseAmt", revamt)
                    cmd.Parameters.AddWithValue("@AmtAfterCD", RecAmtDet)
                    cmd.Parameters.AddWithValue("@SaudaNo", saudaNo)
                    cmd.Parameters.AddWithValue("@Commodity", comm)
                    cmd.ExecuteNonQuery()
                    Dim DebAmt As Double
                    Dim BalAmt As Double

                    Dim dsFTR As New DataSet
                    ' SUM returns one row even when no payments match, with a null value. That
                    ' null reads as an empty string, so Deduct2 stays 0.
                    st = "SELECT SUM(PayAmt) from WheatMasterPay where BILL_NO in( select BILL_NO from WheatMaster where  SaudaNo=? and Commodity=?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@SaudaNo", saudaNo)
                    adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm)
                    ut = adp.Fill(dsFTR, "INV")
                    Dim Deduct2 As Double = 0
                    If dsFTR.Tables("INV").Rows(0).Item(0).ToString <> "" Then
                        Deduct2 = Deduct2 + Val(dsFTR.Tables("INV").Rows(0).Item(0).ToString)
                    End If
                    DebAmt = Deduct2
                    ' The amount due is the discounted purchase amount less everything paid
                    ' against this sauda's bills, and can go negative on overpayment.
                    BalAmt = RecAmtDet - DebAmt
                    st = "update SaudaPurTemp set AmtPaid=?, AmtDue=?" & _
                                "  where  SaudaNo=? and Commodity=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@AmtPaid", DebAmt)
                    cmd.Parameters.AddWithValue("@AmtDue", BalAmt)
                    cmd.Parameters.AddWithValue("@SaudaNo", saudaNo)
                    cmd.Parameters.AddWithValue("@Commodity", comm)
                    cmd.ExecuteNonQuery()
                End If
            Next

        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        Finally
            cn.Close()
        End Try
      
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, or 0 when none does. A
    ''' non-numeric value gives 0 through Val, and an exception also leaves the function's default
    ''' result of 0.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            ' Concatenating with "" turns a Nothing name into an empty string before binding.
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln & "")
            Dim ds As New DataSet
            Dim r As Integer
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                LedgerId = 0
            Else
                LedgerId = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    Public Sub showItemDue(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            ' DataSource is set again after the fill, and DataMember picks the "cha" table out of
            ' the DataSet.
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            ' Shows the number of rows the fill returned.
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            ' In the query Button1 passes, index 6 is DueBag and index 8 is BroPerQtl. A query
            ' with fewer than nine columns throws here and shows the error message.
            dg1.Columns(6).DefaultCellStyle.BackColor = Color.Aqua
            dg1.Columns(8).DefaultCellStyle.BackColor = Color.Aquamarine
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub
    Public Sub showItemSouda(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            ' dsDepo is later replaced by each ShowsaudaPur call; the grid keeps its reference to
            ' this object, so reassigning the variable does not change what dg2 displays.
            dsDepo = New DataSet()
            dg2.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co2.Text = r
            dg2.DataSource = dsDepo
            dg2.DataMember = "cha"
            dg2.Columns(6).DefaultCellStyle.BackColor = Color.Aqua
            dg2.Columns(8).DefaultCellStyle.BackColor = Color.Aquamarine
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        DashSaleSauda_Load(sender, e)
    End Sub

    ''' <summary>
    ''' As DashSaleSauda's Summary: today's receivable valid saudas in dg1, then all saudas in dg2,
    ''' each with its deliveries and payments (SaudaPurTemp).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dd As String
        ' Builds the day as two-digit day, two-digit month and four-digit year joined by dashes
        ' (day 5, month 3 gives "05-03-" plus the year). It is compared as text, so stored
        ' ReceiveDate values must use the same format.
        dd = Format(Now.Day, "00") & "-" & Format(Now.Month, "00") & "-" & Format(Now.Year, "0000")
        st = "select *  from SaudaPurMaster where Status='Valid' and  ReceiveDate='" & dd & "'"
        ShowsaudaPur(st)
        st = "select SaudaNo,Broker,Seller,Commodity,SaudaBag,ReceiveBag,DueBag,ValidityDate,BroPerQtl from SaudaPurTemp order by Seller,SaudaNo"
        ' Must run before the next ShowsaudaPur call, which clears SaudaPurTemp.
        showItemDue(st)
        st = "select *  from SaudaPurMaster"
        ' Rebuilds the temp table from every master sauda, whatever its status or date, for the
        ' full listing in dg2.
        ShowsaudaPur(st)
        st = "select SaudaNo,Broker,Seller,Commodity,SaudaBag,ReceiveBag,DueBag,ValidityDate,BroPerQtl,PurchaseAmt,AmtPaid,AmtDue from SaudaPurTemp order by Seller,SaudaNo"
        showItemSouda(st)
    End Sub
End Class
