' Loads the commodity bag names and an April-to-March month list when the form opens. The periodic
' button stamps the chosen bag's temp stock table with a remark and period text, then reads the
' rows whose SDate lies between the two picked dates. It totals the opening, inward, outward and
' closing quantities into text boxes and binds those rows to the grid. The grid can then be
' exported to an Excel workbook through COM interop, or its selected cells can be summed in a
' separate display form.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Text
Partial Public Class stockBag
    Inherits System.Windows.Forms.Form

    Public WithEvents tpro As System.Windows.Forms.TextBox

    'for excel
    Private Sub releaseObject(ByVal obj As Object)
        ' Frees the COM reference and forces a collection so Excel objects are released; any
        ' failure is swallowed.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ' end of Excel
    Private Sub stock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            st = "select * from CommoBag  order by Commodity"

            st = "select Commodity from CommoBag where Commodity  like 'RICE_%'  union select Commodity from CommoBag where Commodity  like 'PADDY_%'   order by 1"
            ' Only this last assignment reaches the adapter, so the list holds the names not
            ' ending in _PADDY, sorted by the first column.
            st = "select Commodity from CommoBag where Commodity NOT like '%_PADDY' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            ' r is the row count returned by Fill.
            For c = 0 To r - 1
                cnam.Items.Add(CStr(ds1.Tables("cha").Rows(c).Item(0).ToString))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Try
            initItem()

            ' Index 0 is unused, so months 1 to 12 run in fiscal order from April.
            Dim i1(12) As String

            i1(1) = "Apr."
            i1(2) = "May."
            i1(3) = "Jun."
            i1(4) = "Jul."
            i1(5) = "Aug."
            i1(6) = "Sept."
            i1(7) = "Oct."
            i1(8) = "Nov."
            i1(9) = "Dec."
            i1(10) = "Jan."
            i1(11) = "Feb."
            i1(12) = "Mar."

            cMon.Items.Clear()
            Dim sY As Integer
            Dim dt As Date = Now.Date
            sY = Format(dt.Year(), "0000")
            Dim m As Integer = Format(Now.Date.Month(), "00")
            ' From January to March the fiscal year began the year before, so in February of year
            ' Y the list runs Apr.(Y-1) to Dec.(Y-1), then Jan.Y to Mar.Y.
            If (m < 4) Then
                sY -= 1
            End If
            For i = 1 To 12
                ' Index 10 is January, where the calendar year moves on.
                If i = 10 Then
                    sY += 1
                End If
                cMon.Items.Add(i1(i) & sY)

            Next
        Catch ex As Exception
            MsgBox("" & ex.ToString)
        End Try
    End Sub
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim i, j As Integer
        Dim missValue As Object = System.Reflection.Missing.Value

        Dim exApp As New Excel.Application
        Dim exBook As Excel.Workbook = exApp.Workbooks.Add(missValue)
        Dim exSheet As Excel.Worksheet = exBook.Sheets("sheet1")
        ' Resolved against the current working directory.
        Dim fileName As String = System.IO.Path.GetFullPath("report.xls")
        ' Keeps SaveAs from prompting when report.xls already exists.
        exApp.DisplayAlerts = False
        Try
        'write header
        For i = 0 To dg1.ColumnCount - 1
            exSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next
        'write cell
        For j = 0 To dg1.RowCount - 2
            For i = 0 To dg1.ColumnCount - 1
                ' Excel cells are 1-based and row 1 holds headers, so grid row j lands on sheet
                ' row j + 2.
                exSheet.Cells(j + 2, i + 1) = Me.dg1.Item(i, j).Value.ToString()
            Next
        Next

        exSheet.SaveAs(fileName)
        Finally
        ' Runs even if writing fails, so the Excel process is shut down and its references freed.
        exBook.Close(False)
        exApp.Quit()
        releaseObject(exApp)
        releaseObject(exBook)
        releaseObject(exSheet)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is quoted so spaces in it survive as one argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")

    End Sub

    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim selectedCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If selectedCellCount > 0 Then
            ' When every cell is selected, only the count is shown and nothing is summed.
            If (dg1.AreAllCellsSelected(True)) Then
                MessageBox.Show("All cells are selected." & selectedCellCount, "Selected Cells")
            Else
                Try

                    Dim sb As New StringBuilder()
                    Dim i As Integer
                    Dim sum As Double = 0
                    For i = 0 To selectedCellCount - 1
                        sb.Append("Item " & i + 1 & " : " & dg1.SelectedCells(i).Value.ToString())
                        ' Any non-numeric cell makes CDbl throw, and the catch below drops the
                        ' whole result.
                        sum = sum + 0 + CDbl(dg1.SelectedCells(i).Value.ToString())
                        sb.Append(Environment.NewLine)
                    Next
                    ' Format rounds to five decimals and returns text, which is stored back as a
                    ' Double: 1.234567 becomes 1.23457.
                    sum = Format(sum, "0.00000")
                    sb.Append("Total:(" & selectedCellCount & ")" & " = " & CStr(sum))

                    Dim f As New Sum_Display()
                    f.t1.Text = sb.ToString()
                    f.Text = "Selected Cells Values."
                    f.Show()
                    f.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub


    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub periodic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles periodic.Click
        If cnam.Text = "" Then
            MsgBox("Bag Name Empty.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Builds the table name as stock + bag + Temp, with ] removed so the name cannot close
            ' the bracket early; with no WHERE clause, every row gets the same Remark and period.
            st = "update [stock" & cnam.Text.Replace("]", "") & "Temp] set Remark=?, period=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Remark", cMon.Text)
            cmd.Parameters.AddWithValue("@period", cWee.Text & " ( From " & dp1.Text & " To " & dp2.Text & " )")
            cmd.ExecuteNonQuery()
            cn.Close()
            ' OleDb parameters are positional, so From must be added before To; cdate compares the
            ' text dates as dates.
            st = "select * from [stock" & cnam.Text.Replace("]", "") & "Temp] where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@From", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@To", dp2.Text)
            Dim ds1 As New DataSet
            Dim r As Integer = adp.Fill(ds1, "cha")
            Dim open, tin, tout, close As Double
            open = 0
            tin = 0
            tout = 0
            ' Opening stock comes from column 1 of the earliest row. Inward (column 2) uses CDbl,
            ' which throws on a blank, while outward (column 4) uses Val, which treats a blank as
            ' 0. For example, opening 100, inward 20 and 30, and outward 10 give a closing of 140.
            If (r <> 0) Then
                open = CDbl(ds1.Tables("cha").Rows(0).Item(1).ToString)
            End If
            For I = 0 To r - 1
                tin = tin + CDbl(ds1.Tables("cha").Rows(I).Item(2).ToString)
                tout = tout + Val(ds1.Tables("cha").Rows(I).Item(4).ToString)
            Next
            Dim total As Double = open + tin
            close = total - tout
            tpro.Text = CStr(tin)
            tdeli.Text = CStr(tout)
            tclo.Text = CStr(close)
            co.Text = CStr(r)
            dg1.DataSource = ds1
            dg1.DataMember = "cha"

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        ' Sits outside the Try, so the report button is enabled even after a failure.
        perrepo.Enabled = True
    End Sub
End Class
