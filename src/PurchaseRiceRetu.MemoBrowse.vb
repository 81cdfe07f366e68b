' Lists, browses, reports on and exports return challans for purchased rice kept in
' PurchaseRiceMasterRetu and PurchaseRiceItemRetu, and adjusts per-commodity stock tables. Most
' handlers share the class-level st, adp, ds1, r, cmd and cn: st holds the SQL, adp fills ds1, and
' r takes the row count that Fill returns, which then bounds the copy loops. Loading the form runs
' new_inv_Click before initItem and the bank lists. Picking a challan in cNo clears the form
' through init, then refills it from the master row and the item rows. The report buttons pass
' their query to showItem, and exp_excel copies whatever dg1 shows into an Excel sheet.
Imports System.IO
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Microsoft.Office.Interop


Partial Public Class PurchaseRiceRetu
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Releases a COM reference from the Excel export and swallows any error from the release. It
    ''' forces a garbage collection on every call.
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
    ''' Writes the headers of dg1 to row 1 of a new sheet, then writes grid rows below them, saves
    ''' the sheet and opens it in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim xlWorkSheet As Excel.Worksheet = Nothing
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim i As Integer
        Dim j As Integer
        ' Resolved against the process's current directory, so the saved file lands wherever that
        ' directory points.
        Dim fileName As String = Path.GetFullPath("report.xls")

        xlApp = New Excel.ApplicationClass
        ' report.xls is written again on every export; Excel asks nothing before replacing it.
        xlApp.DisplayAlerts = False
        Try
            xlWorkBook = xlApp.Workbooks.Add(misValue)
            xlWorkSheet = xlWorkBook.Sheets("sheet1")

            ' Excel cells are 1-based and row 1 holds headers, so grid cell (column j, row i) goes
            ' to sheet cell (i + 2, j + 1). For example, grid row 0, column 0 lands in A2.
            For i = 0 To dg1.ColumnCount - 1
                xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next

            ' Stops at RowCount - 2, so the last grid row is not written.
            For i = 0 To dg1.RowCount - 2
                For j = 0 To dg1.ColumnCount - 1
                    xlWorkSheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
                Next
            Next

            xlWorkSheet.SaveAs(fileName)
        Finally
            ' The sheet is already saved, so the workbook is closed without saving again. Quit and
            ' the releases run even when filling the sheet throws.
            If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
            xlApp.Quit()

            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try

        MsgBox("You can find the file " & fileName)
        Process.Start("excel.Exe", """" & fileName & """")

    End Sub
    ''' <summary>
    ''' Blanks the entry fields and sets amounts, counts and totals to zero. It also binds an empty
    ''' DataSet to dg1 so the grid shows nothing.
    ''' </summary>
    Public Sub init()
        dchno.Text = ""
        toAcno.Text = ""
        toBan.Text = ""
        crem.Text = ""
        tno.Text = ""
        cAdd.Text = ""
        invDetail.Text = ""
        OtherLess1.Text = ""
        ' The numeric 0 is converted to the text "0" on assignment.
        OtherAmt1.Text = 0
        OtherLess2.Text = ""
        OtherAmt2.Text = 0
        OtherLess3.Text = ""
        OtherAmt3.Text = 0
        Dim ds As New DataSet
        dg1.DataSource = ds
        bag.Text = "1"
        qt.Text = "0"
        totB.Text = "0"
        totQ.Text = "0"
        vno.Text = "0"
        cBuy.Text = ""
        comm.Text = ""
        CGSTrat.Text = 0
        CGSTamt.Text = 0
        fAmt.Text = "0"
        net.Text = "0"
        ttax.Text = "0"
    End Sub
    ''' <summary>
    ''' Resets the form for a new challan. It reloads the commodity and challan lists and proposes
    ''' the next challan number.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        init()
        saveMaster.Visible = True
        pur_gb1.Visible = False

        Dim ds1 As New DataSet
        Try
            ' commodity
            st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            comm.Items.Clear()
            comm1.Items.Clear()
            Dim i As Integer
            For i = 0 To r - 1
                comm.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
                comm1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
            'For Challan
            st = "select  Challan from PurchaseRiceMasterRetu order by Challan"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cNo.Items.Clear()
            Dim j As Integer
            For j = 0 To r - 1
                cNo.Items.Add(ds1.Tables("cha").Rows(j).Item(0).ToString)
            Next
            'new challan
            st = "select max(Challan) from PurchaseRiceMasterRetu"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If (ds1.Tables("cha").Rows(0).Item(0).ToString = "") Then
                cNo.Text = 1
            Else
                Dim bil As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = bil
            End If
            ds1 = New DataSet
            dg1.DataSource = ds1
        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same challan list refresh and next-number step as new_inv_Click, without a Try and
    ''' without clearing the other fields.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        pur_gb1.Visible = False
        dchno.Text = ""
        toBan.Text = ""
        toAcno.Text = ""
        ' challan list
        st = "select  Challan from PurchaseRiceMasterRetu order by Challan"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next

        'new challan
        st = "select max(Challan) from PurchaseRiceMasterRetu"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If (ds1.Tables("cha").Rows(0).Item(0).ToString = "") Then
            cNo.Text = 1
        Else
            Dim bil As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = bil
        End If
    End Sub
    ''' <summary>
    ''' new_inv_Click must run first so the lists and the next challan number are ready before the
    ''' bank combos are filled.
    ''' </summary>
    Private Sub RiceSupply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        new_inv_Click(sender, e)
        initItem()
        ' For bank
        Try
            st = "select * from BankMaster order by BName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            idno.Items.Clear()
            Dim i As Integer
            ' Column 3 goes to toBan and column 0 goes to idno at the same index, so the two
            ' combos line up by position.
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(3))
                idno.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the challan list on every click so records saved since the form loaded appear.
    ''' </summary>
    Private Sub cNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.Click
        'challan no
        st = "select  Challan from PurchaseRiceMasterRetu order by Challan"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub
    ''' <summary>
    ''' init runs first, so a failed or empty lookup leaves a blank form rather than the previous
    ''' challan's values.
    ''' </summary>
    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        init()

        Try
            ' Val returns 0 for text that does not start with a number, which then matches no
            ' challan.
            st = "select  * from PurchaseRiceMasterRetu where Challan=" & Val(cNo.Text)
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If (r = 0) Then MsgBox(" Invalid Challan Code.") : Exit Sub
            ' Fields are read by ordinal position, so this mapping depends on the column order of
            ' PurchaseRiceMasterRetu.
            cdat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
            cBuy.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
            cAdd.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            tno.Text = ds1.Tables("cha").Rows(0).Item(4).ToString
            crem.Text = ds1.Tables("cha").Rows(0).Item(5).ToString
            vno.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
            OtherAmt1.Text = ds1.Tables("cha").Rows(0).Item(7).ToString
            fAmt.Text = ds1.Tables("cha").Rows(0).Item(8).ToString
            OtherLess1.Text = ds1.Tables("cha").Rows(0).Item(9).ToString
            lna.Text = ds1.Tables("cha").Rows(0).Item(10).ToString()
            invDetail.Text = ds1.Tables("cha").Rows(0).Item(11).ToString()
            OtherLess2.Text = ds1.Tables("cha").Rows(0).Item(12).ToString()
            OtherAmt2.Text = ds1.Tables("cha").Rows(0).Item(13).ToString()
            OtherLess3.Text = ds1.Tables("cha").Rows(0).Item(14).ToString()
            OtherAmt3.Text = ds1.Tables("cha").Rows(0).Item(15).ToString()

            ' Item information
            st = "select  * from PurchaseRiceItemRetu where Challan=" & Val(cNo.Text)
            showItem(st)
            pur_gb1.Visible = True
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Steps to the previous challan in the list. An idx below 1 covers both text that is not in
    ''' the list (-1) and the first entry (0).
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim idx As Integer
        If cNo.Text = "" Or cNo.Items.Count = 0 Then
        Else
            idx = cNo.Items.IndexOf(cNo.Text)
            If idx < 1 Then Exit Sub
            idx = idx - 1
            cNo.Text = cNo.Items.Item(idx)
        End If
    End Sub
    ''' <summary>
    ''' Steps to the next challan in the list. Empty text selects the first entry, and so does text
    ''' that is not in the list, because IndexOf gives -1 and adding one gives 0.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim idx As Integer = 0
        If cNo.Items.Count = 0 Then Exit Sub
        Select Case cNo.Text
            Case ""
                idx = 0
            Case Else
                idx = cNo.Items.IndexOf(cNo.Text)
                ' At the last entry nothing changes. With three items and idx 2, the handler
                ' exits.
                If cNo.Items.Count - 1 = idx Then Exit Sub
                idx = idx + 1
        End Select
        cNo.Text = cNo.Items.Item(idx)
    End Sub

    ''' <summary>
    ''' Fills the vehicle combo with each distinct vehicle already recorded, refreshed on every
    ''' click.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        Try
            st = "select distinct Vehicle from PurchaseRiceMasterRetu order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            Dim i As Integer
            For i = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Needs a challan number and a buyer. It opens the connection if closed, runs the statement
    ''' held in st, and disables SAVE after success. Any exception is reported as an existing
    ''' challan number, and the connection is closed in every case.
    ''' </summary>
    Private Sub SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SAVE.Click
        Dim ttt, ttt2 As String
        ttt = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
        ttt2 = Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00") & ":" & Now.Second.ToString("00")
        Try
            If (cNo.Text = "" Or cBuy.Text = "") Then MsgBox(" Empty Data.") : Exit Sub
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            SAVE.Enabled = False
            MsgBox("Challan Saved.")
            pur_gb1.Visible = True
        Catch ex As Exception
            MsgBox("Challan No. Already Present. Operation Failure." + ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Builds the bracketed stock table name for a commodity, so "Rice" gives "[stockRice]". A
    ''' bracket is rejected because it could close the quoted name early.
    ''' </summary>
    Private Function StockTable(ByVal chh As String) As String
        If chh IsNot Nothing AndAlso chh.IndexOfAny(New Char() {"["c, "]"c}) >= 0 Then
            Throw New ArgumentException("Invalid commodity name.", "chh")
        End If
        Return "[stock" & chh & "]"
    End Function
    ''' <summary>
    ''' Adds qn to, or takes qn from, the Delivered column of the commodity's stock row for the date
    ''' in cdat. OleDb parameters bind by position, so the AddWithValue calls must follow the order
    ''' of the ? marks.
    ''' </summary>
    Public Sub RiceUpdate(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim tbl As String = StockTable(chh)
            If oper = "save" Then
                st = "select * from " & tbl & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' With no row for that date, a new row is inserted whose fourth column is qn and
                ' whose other numeric columns are 0.
                If r = 0 Then
                    ' first record in  stock for the commodity
                    st = "insert into " & tbl & " values(?,0,0,?,0)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    cmd.Parameters.AddWithValue("?", qn)
                Else '## update stock with last stock
                    ' The existence check compares SDate as given, while the update compares both
                    ' sides through cdate.
                    st = "update " & tbl & " set Delivered=Delivered+?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                End If
                r = cmd.ExecuteNonQuery
            ElseIf oper = "delete" Then
                st = "select * from " & tbl & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' On delete, nothing changes when no row exists for the date.
                If r <> 0 Then
                    st = "update " & tbl & " set Delivered=Delivered-?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", qn)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    r = cmd.ExecuteNonQuery
                End If
            End If
        Catch ex As Exception
            ' The message names the commodity from comm, not from chh.
            MsgBox(comm.Text & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally

        End Try


    End Sub
    ''' <summary>
    ''' Joins every item row to its master row. It orders by the converted date so that the challans
    ''' sort by date, not by text.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' full report
        st = "select ii.*,Challan_Date from PurchaseRiceItemRetu ii,PurchaseRiceMasterRetu mm where mm.Challan=ii.Challan order by cdate(Challan_Date)"
        showItem(st)
    End Sub
    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        ' report for the period
        st = "select ii.*,Challan_Date  from PurchaseRiceItemRetu ii,PurchaseRiceMasterRetu mm where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & dp1.Text.Replace("'", "''") & "') and cdate('" & dp2.Text.Replace("'", "''") & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub
    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        ' report for the buyer in the period
        st = "select ii.*,Challan_Date  from PurchaseRiceItemRetu ii,PurchaseRiceMasterRetu mm where mm.Challan=ii.Challan and Buyer='" & cBuy.Text.Replace("'", "''") & "' and  cdate(Challan_Date) between cdate('" & dp1.Text.Replace("'", "''") & "') and cdate('" & dp2.Text.Replace("'", "''") & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub

End Class
