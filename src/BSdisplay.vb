' Builds a profit and loss statement and exports grid contents to Excel. disp_Click empties three
' work tables and seeds one master row with PLid 1. It then calls helper routines, each of which
' sums figures and writes one label and amount pair into that row. Finally it joins the master row
' with PLToByItem into PLpint, stamps the period, binds the result to dg1 and opens a RepotPRINT
' form. exp_excel_Click copies dg1, headers first, into a new workbook saved as report.xls and
' then opens it.
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Partial Public Class BSdisplay
    Inherits System.Windows.Forms.Form

    Public WithEvents DenaPauna As System.Windows.Forms.Button
    Public WithEvents ExpInc As System.Windows.Forms.Button
    Public WithEvents dp1 As System.Windows.Forms.DateTimePicker

    ''' <summary>
    ''' Releases a COM reference taken through Excel interop, ignores any error from the release,
    ''' and then forces a garbage collection whether or not the release succeeded.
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
        Try
            Dim i As Integer
            Dim j As Integer
            Dim oMissing As Object = System.Reflection.Missing.Value
            Dim oExcel As New Excel.Application
            Dim oBooks As Excel.Workbook = Nothing
            Dim oSheet As Excel.Worksheet = Nothing
            ' The path is resolved against the process's current working directory, so the report
            ' lands wherever the program was started from.
            Dim reportPath As String = IO.Path.GetFullPath("report.xls")
            ' Turning off alerts keeps Excel from prompting, for example when SaveAs overwrites an
            ' existing report.xls.
            oExcel.DisplayAlerts = False
            Try
            oBooks = oExcel.Workbooks.Add(oMissing)

            oSheet = oBooks.Sheets("sheet1")

            ' Sheet row 1 holds the headers, and Excel cells are 1-based, so grid column i goes to
            ' sheet column i + 1.
            For i = 0 To dg1.ColumnCount - 1
                oSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next
            ' Data starts at sheet row 2, so grid row 0, column 0 lands in cell (2,1). The loop
            ' stops at RowCount - 2, which leaves the last grid row uncopied.
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1                          ''selecting each of the data grid views elements and adding it to an excel spreadsheet
                    ' The test is a substring match on the lowercased header, so any header
                    ' containing "dat" gets the leading apostrophe. The apostrophe makes Excel
                    ' store the value as text instead of converting it.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("dat") Then
                        oSheet.Cells(i + 2, j + 1) = "'" + (dg1.Item(j, i).Value.ToString)
                    Else
                        oSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
                    End If

                    ' For "code" columns this overwrites the value written just above with the
                    ' apostrophe form.
                    If dg1.Columns(j).HeaderText.ToLower.Contains("code") Then
                        oSheet.Cells(i + 2, j + 1) = "'" + (dg1.Item(j, i).Value.ToString)
                    End If
                    ' ''cant import code as datasource. so treated as text by excel 

                    If dg1.Columns(j).HeaderText.ToLower.Contains("memono") Then
                        ' Memono values lose their first four characters, e.g. "ABCD123" becomes
                        ' "123". A shorter value throws, and the outer Catch ends the export.
                        oSheet.Cells(i + 2, j + 1) = (dg1.Item(j, i).Value.ToString.Substring(4))
                    End If
                Next
            Next
            oSheet.Cells.EntireColumn.AutoFit()
            'Save File in defined location" 
            oSheet.SaveAs(reportPath)

            Finally
            ' This runs even if copying fails. The workbook closes without saving again, because
            ' SaveAs has already written it, then Excel quits and the references are released.
            If oBooks IsNot Nothing Then oBooks.Close(False)
            oExcel.Quit()

            releaseObject(oExcel)
            releaseObject(oBooks)
            releaseObject(oSheet)
            End Try
            MsgBox("You can find the file report.xls")
            ' Quoting the path keeps a path with spaces as a single argument.
            System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")          'openning the created spreadsheet after creatiing
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        ti.Text = "Profit && Loss Account for the Year Ended on " & dp2.Text

        Try
            Try
                If cn.State = 0 Then
                    cn.Open()
                End If
                ' Each delete has its own empty Catch, so a failing delete does not stop the next
                ' one.
                Try
                    st = "delete from  PLpint"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
                Try
                    st = "delete from  PLToByMaster"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex1 As Exception
                End Try
                Try
                    st = "delete from  PLToByItem"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex1 As Exception
                End Try

                ' This seeds the single master row. The helpers fill it with UPDATE statements
                ' that have no WHERE clause, so each update reaches exactly this row.
                st = "insert into PLToByMaster(PLid) values(1)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()


            Catch ex As Exception
                MsgBox(ex.ToString)
                ' If seeding fails the routine stops here, but Finally still closes cn.
                Exit Sub
            Finally
                cn.Close()
            End Try

            ' openExp, saleIncome and PurRetIncome each open and close cn themselves. They write
            ' separate column pairs (to1, by1 and by2), so their relative order does not change
            ' those values.
            openExp()
            purExp()
            truckExp()
            saleIncome()
            PurRetIncome()
            closeIncome()
            otherDirExpIncome()
            Indirect()

            Try
                If cn.State = 0 Then
                    cn.Open()
                End If

                ' The inner join yields one PLpint row per PLToByItem row carrying PLid 1, with
                ' the master columns repeated on each. With no matching items, PLpint stays empty.
                st = "insert into PLpint SELECT m.*,i.toLeg,i.toLegamt,i.ByLeg,i.ByLegamt from PLToByMaster m, PLToByItem i where m.PLid=i.PLid "
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                ' OleDb binds ? placeholders by position, so the single parameter fills Period
                ' with text such as "<dp1> To <dp2>".
                st = "update PLpint set Period=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
                cmd.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                cn.Close()
            End Try

            Dim ds As New DataSet()
            st = "select * from PLpint"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            ' The adapter opens and closes cn itself when it is closed. r holds the number of rows
            ' loaded, which is then shown in co.
            r = adp.Fill(ds, "INV")

            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "INV"
            ' Type is set to "PL", and stPrint holds the select query, before RepotPRINT is shown.
            Type = "PL"
            Dim r1 As New RepotPRINT
            r1.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Opening stock is the sum of Rate*OpeningQty over Commo from both ODBC sources. Val turns
    ''' blank or non-numeric values into 0, so rows 10*5 and 2.5*4 give 60.
    ''' </summary>
    Public Sub openExp()
        Try
            Dim conn As String = "Dsn=quavivia"
            Dim ccom As New Odbc.OdbcConnection(conn)
            Dim cda As New Odbc.OdbcDataAdapter
            conn = "select Rate*OpeningQty from Commo"
            cda = New Odbc.OdbcDataAdapter(conn, ccom)
            Dim ds1 As New DataSet
            Dim r1 As Integer = cda.Fill(ds1, "cha")
            Dim sumCH As Double = 0
            Dim i1 As Integer
            For i1 = 0 To r1 - 1
                sumCH = sumCH + Val(ds1.Tables("cha").Rows(i1).Item(0).ToString)
            Next

            Dim conn2 As String = "Dsn=RationAddi"
            Dim com As New Odbc.OdbcConnection(conn2)
            Dim da As New Odbc.OdbcDataAdapter
            conn2 = "select Rate*OpeningQty from Commo"
            da = New Odbc.OdbcDataAdapter(conn2, com)
            Dim ds As New DataSet
            Dim r As Integer = da.Fill(ds, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                sumCH = sumCH + Val(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next

            If cn.State = 0 Then
                cn.Open()
            End If

            ' InvariantCulture keeps '.' as the decimal separator, so 1234.5 is never written as
            ' 1234,5 into the SQL text.
            st = "update PLToByMaster set to1='Opening Stock',to1amt=" & sumCH.ToString(System.Globalization.CultureInfo.InvariantCulture)
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sales are computed the same way as openExp, summing Rate*Qty over MemoItem from both sources
    ''' into by1 and by1amt.
    ''' </summary>
    Public Sub saleIncome()
        Try
            Dim conn As String = "Dsn=quavivia"
            Dim ccom As New Odbc.OdbcConnection(conn)
            Dim cda As New Odbc.OdbcDataAdapter
            conn = "select Rate*Qty from MemoItem"
            cda = New Odbc.OdbcDataAdapter(conn, ccom)
            Dim ds1 As New DataSet
            Dim r1 As Integer = cda.Fill(ds1, "cha")
            Dim sumCH As Double = 0
            Dim i1 As Integer
            For i1 = 0 To r1 - 1
                sumCH = sumCH + Val(ds1.Tables("cha").Rows(i1).Item(0).ToString)
            Next

            Dim conn2 As String = "Dsn=RationAddi"
            Dim com As New Odbc.OdbcConnection(conn2)
            Dim da As New Odbc.OdbcDataAdapter
            conn2 = "select Rate*Qty from MemoItem"
            da = New Odbc.OdbcDataAdapter(conn2, com)
            Dim ds As New DataSet
            Dim r As Integer = da.Fill(ds, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                sumCH = sumCH + Val(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next

            If cn.State = 0 Then
                cn.Open()
            End If

            st = "update PLToByMaster set by1='Sales',by1amt=" & sumCH.ToString(System.Globalization.CultureInfo.InvariantCulture)
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub purExp()

    End Sub

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches, or 0 when no row
    ''' matches. A null name is queried as an empty string.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return CInt(Val(ds.Tables("cha").Rows(0).Item(0).ToString))
            End If
            Return 0
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Totals the credit column of the "Purchase Return" ledger's own table and writes it to by2
    ''' and by2amt.
    ''' </summary>
    Public Sub PurRetIncome()
        Dim value As Double = 0
        Try
            Try
                Dim l1 As Integer = LedgerId("Purchase Return")
                ' Each ledger has its own table named L followed by its id, so id 7 reads L7 and a
                ' missing ledger (id 0) reads L0.
                st = "select sum(credit) from L" & l1
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' SUM over no rows returns NULL, whose ToString is "", so value stays 0.
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    value = value + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            If cn.State = 0 Then
                cn.Open()
            End If
            st = "update PLToByMaster set by2='Purchase Return',by2amt=" & value.ToString(System.Globalization.CultureInfo.InvariantCulture)
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
