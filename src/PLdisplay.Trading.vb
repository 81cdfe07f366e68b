' Builds the trading half of a profit-and-loss statement and exports the grid dg1 to Excel. Each
' routine computes one figure, from two ODBC data sources or from a ledger table on the shared
' OleDb connection cn, and writes a caption and amount into a fixed column pair of PLToByMaster.
' Each routine opens cn if it is closed and closes it in Finally, so they can run in any order but
' always leave cn closed. The fields st, cmd, adp, r and ds1 are shared between the routines and
' overwritten on each call.
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Data.OleDb

Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection. Any error from the release is
    ''' swallowed, and clearing obj only clears this ByVal copy.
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
    ''' Writes the headers to row 1 and the grid rows below them in a new workbook, saves it as
    ''' report.xls, then reopens that file in a separate Excel process.
    ''' </summary>
    Private Sub exp_excel_Click(sender As System.Object, e As System.EventArgs) Handles exp_excel.Click
        Dim misval As Object
        misval = System.Reflection.Missing.Value

        Dim xlApp As Excel.Application = New Excel.ApplicationClass
        Dim xlWBook As Excel.Workbook = Nothing
        Dim xlSheet As Excel.Worksheet = Nothing
        ' GetFullPath resolves against the process's current directory, so the report's location
        ' depends on it.
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        Try
        xlWBook = xlApp.Workbooks.Add(misval)
        ' The default sheet is looked up by the name "sheet1"; if the new workbook has no sheet of
        ' that name, the call fails before anything is written.
        xlSheet = xlWBook.Sheets("sheet1")

        Dim i As Integer
        For i = 0 To dg1.ColumnCount - 1
            ' Excel cells are 1-based, so grid column i goes to sheet column i+1.
            xlSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        Dim j As Integer
        ' The last grid row is skipped, which leaves out the blank new-row entry when adding rows
        ' is enabled; with RowCount 5, grid rows 0..3 fill sheet rows 2..5.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                ' A cell whose Value is Nothing raises here; Finally still quits Excel, and the
                ' exception then leaves the handler before the message.
                xlSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString()
            Next
        Next

        xlSheet.SaveAs(reportPath)
        xlWBook.Close()
        Finally
        ' Alerts are turned off so Quit does not prompt about an unsaved workbook when an error
        ' came before Close.
        xlApp.DisplayAlerts = False
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWBook)
        releaseObject(xlSheet)
        End Try
        ' The path is quoted so a directory with spaces reaches Excel as one argument.
        MsgBox("You can find the file " & reportPath)
        Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' Sums Rate*OpeningQty over every Commo row in both ODBC sources and stores the total as
    ''' Opening Stock.
    ''' </summary>
    Sub openExp()
        Try
            Dim s As String
            s = "Dsn=quavivia"
            Dim cn1 As New Odbc.OdbcConnection(s)
            Dim da1 As New Odbc.OdbcDataAdapter
            s = "select Rate*OpeningQty from Commo"
            da1 = New Odbc.OdbcDataAdapter(s, cn1)
            Dim ds1 As New DataSet
            ' Fill returns the row count, and the loop adds each row's single column; rows 10*5
            ' and 2.5*4 give op = 60.
            Dim r1 As Integer = da1.Fill(ds1, "cha")
            Dim op As Double = 0
            For i = 0 To r1 - 1
                op = op + Val(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
            s = "Dsn=RationAddi"
            Dim cn2 As New Odbc.OdbcConnection(s)
            Dim da As New Odbc.OdbcDataAdapter
            s = "select Rate*OpeningQty from Commo"
            da = New Odbc.OdbcDataAdapter(s, cn2)
            Dim ds As New DataSet
            Dim r As Integer = da.Fill(ds, "cha")
            For i = 0 To r - 1
                op = op + Val(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            ' cn is shared with the other routines, so it is opened only when it is closed.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The update has no where clause, so it sets these columns on every PLToByMaster row.
            ' The total is concatenated into the SQL text.
            st = "update PLToByMaster set to1='Opening Stock',to1amt=" & op
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as openExp over MemoItem Rate*Qty in both sources, stored as Sales in by1.
    ''' </summary>
    Sub saleIncome()
        Try
            Dim s As String
            s = "Dsn=quavivia"
            Dim cn1 As New Odbc.OdbcConnection(s)
            Dim da1 As New Odbc.OdbcDataAdapter
            s = "select Rate*Qty from MemoItem"
            da1 = New Odbc.OdbcDataAdapter(s, cn1)
            Dim ds1 As New DataSet
            Dim r1 As Integer = da1.Fill(ds1, "cha")
            Dim op As Double = 0
            For i = 0 To r1 - 1
                op = op + Val(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
            s = "Dsn=RationAddi"
            Dim cn2 As New Odbc.OdbcConnection(s)
            Dim da As New Odbc.OdbcDataAdapter
            s = "select Rate*Qty from MemoItem"
            da = New Odbc.OdbcDataAdapter(s, cn2)
            Dim ds As New DataSet
            Dim r As Integer = da.Fill(ds, "cha")
            For i = 0 To r - 1
                op = op + Val(ds.Tables("cha").Rows(i).Item(0).ToString)
            Next
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update PLToByMaster set by1='Sales',by1amt=" & op
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Sub purExp()
    End Sub

    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname matches. When no row matches,
    ''' Exit Try skips Return and the function ends with its default 0; an error shows a message and
    ''' also yields 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            Dim id As Integer
            st = "select * from Ledger  where Lname=?"
            ' Fill opens and closes cn itself when it is closed.
            adp = New Data.OleDb.OleDbDataAdapter(st, cn)
            ' Nothing becomes an empty name; OleDb binds ? by position, so the parameter name is
            ' not used.
            adp.SelectCommand.Parameters.AddWithValue("?", If(ln, ""))
            Dim ds As New Data.DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                id = 0
                Exit Try
            Else
                id = Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            End If
            Return id
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Reads the credit total from the per-ledger table named L plus the ledger id (id 7 gives L7)
    ''' and stores it as Purchase Return in by2.
    ''' </summary>
    Sub PurRetIncome()
        Dim purRet As Double = 0
        Try
            Dim lid As Integer
            Try
                lid = LedgerId("Purchase Return")
                ' If this query fails, the inner Catch shows the error, purRet stays 0 and the
                ' update below still writes 0.
                st = "select sum(credit) from L" & lid
                adp = New Data.OleDb.OleDbDataAdapter(st, cn)
                ds1 = New Data.DataSet
                r = adp.Fill(ds1, "cha")
                ' A sum over no rows is DBNull, whose text is empty, so that case adds nothing.
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    purRet = purRet + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update PLToByMaster set by2='Purchase Return',by2amt=" & purRet
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds four totals, two from each ODBC source: freight, loading and unloading charges on
    ''' lifted DO quantities at godown rates and on memo item quantities at dealer rates. The result
    ''' is stored as Carriage Inward in to3.
    ''' </summary>
    Sub truckExp()
        Try
            Dim s As String
            Dim op As Double = 0
            s = "Dsn=quavivia"
            Dim cn1 As New Odbc.OdbcConnection(s)
            Dim da1 As New Odbc.OdbcDataAdapter
            Dim ds1 As New DataSet
            ' Each query has its own empty Catch, so a failing query silently contributes 0 and
            ' the rest still run. QtyLifted 10 at rates 2, 1 and 1 adds 40.
            Try
                s = "select sum(QtyLifted*FreightRate + QtyLifted*LoadingRate + QtyLifted*UnloadingRate) from DoQtyLifted di, DoMaster dm, RateGodown where dm.Godown=RateGodown.Godown AND di.DOno=dm.dono"
                da1 = New Odbc.OdbcDataAdapter(s, cn1)
                Dim r1 As Integer = da1.Fill(ds1, "cha")
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    op = op + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
            End Try
            Try
                s = "select sum(mi.Qty*FreightRate + mi.Qty*LoadingRate + mi.Qty*UnloadingRate) from MemoItem mi, MemoMaster mm, RateDealer rd, dealer dd where mm.DealerCode=rd.DealerCode AND  mi.MemoNo=mm.MemoNo and mm.DealerCode=dd.DealerCode"
                da1 = New Odbc.OdbcDataAdapter(s, cn1)
                ds1 = New DataSet
                Dim r1 As Integer = da1.Fill(ds1, "cha")
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    op = op + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
            End Try

            s = "Dsn=RationAddi"
            Dim cn2 As New Odbc.OdbcConnection(s)
            Dim da As New Odbc.OdbcDataAdapter
            s = "select sum(QtyLifted*FreightRate + QtyLifted*LoadingRate + QtyLifted*UnloadingRate) from DoQtyLifted di, DoMaster dm, RateGodown where dm.Godown=RateGodown.Godown AND di.DOno=dm.dono"
            da = New Odbc.OdbcDataAdapter(s, cn2)
            Dim ds As New DataSet
            Try
                Dim r As Integer = da.Fill(ds, "cha")
                If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    op = op + Val(ds.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
            End Try
            s = "select sum(mi.Qty*FreightRate + mi.Qty*LoadingRate + mi.Qty*UnloadingRate) from MemoItem mi, MemoMaster mm, RateDealer rd, dealer dd where mm.DealerCode=rd.DealerCode AND  mi.MemoNo=mm.MemoNo and mm.DealerCode=dd.DealerCode"
            ' The second source's memo query reuses da1 and a fresh ds1, so the earlier results
            ' are not read again.
            da1 = New Odbc.OdbcDataAdapter(s, cn2)
            ds1 = New DataSet
            Try
                Dim r1 As Integer = da1.Fill(ds1, "cha")
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    op = op + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                End If
            Catch ex As Exception
            End Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update PLToByMaster set to3='Carriage Inward',to3amt=" & op
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Sums Closing*Rate over Commo rows joined to CommoStockTemp by commodity in both sources and
    ''' stores it as Closing Stock in by3.
    ''' </summary>
    Sub closeIncome()
        Try
            Dim s As String
            Dim op As Double = 0
            s = "Dsn=quavivia"
            Dim cn1 As New Odbc.OdbcConnection(s)
            Dim da1 As New Odbc.OdbcDataAdapter
            s = "select sum(Closing*Rate) from Commo m, CommoStockTemp i where m.commodity=i.commodity"
            da1 = New Odbc.OdbcDataAdapter(s, cn1)
            Dim ds1 As New DataSet
            ' These queries are not wrapped individually as in truckExp, so a failure in either
            ' one skips the update entirely and leaves by3 unchanged.
            Dim r1 As Integer = da1.Fill(ds1, "cha")
            If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                op = op + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            End If
            s = "Dsn=RationAddi"
            Dim cn2 As New Odbc.OdbcConnection(s)
            Dim da As New Odbc.OdbcDataAdapter
            s = "select sum(Closing*Rate) from Commo m, CommoStockTemp i where m.commodity=i.commodity"
            da = New Odbc.OdbcDataAdapter(s, cn2)
            Dim ds As New DataSet
            Dim r As Integer = da.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                op = op + Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update PLToByMaster set by3='Closing Stock',by3amt=" & op
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
