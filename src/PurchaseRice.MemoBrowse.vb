' Drives the rice-purchase form: starting a new challan, browsing saved challans, filling pick
' lists, saving, adjusting per-commodity stock tables, listing item rows and exporting the grid to
' Excel. Nearly every handler goes through the shared fields st, adp, ds1, r, cmd and cn, so each
' one sets st immediately before using it. Loading a challan clears the form with init, reads the
' master row by challan number and passes an item query to showItem. Several handlers reach the
' database, and cn is opened only where a command is executed directly and is closed again after a
' save.
Imports System.Data.OleDb
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class PurchaseRice
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Frees a COM wrapper and then forces a garbage collection, so that a finished export does not
    ''' leave the Excel process held open by live references.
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
    ''' Writes the grid's column headers to row 1 and its cell values from row 2 down, saves the
    ''' sheet as report.xls and opens the file in Excel. The workbook is closed without saving a
    ''' second time and every COM object is released in Finally, even when filling the sheet fails.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim missValue As Object = System.Reflection.Missing.Value
        Dim app As New Excel.Application
        Dim book As Excel.Workbook = Nothing
        Dim sheet As Excel.Worksheet = Nothing
        Dim i As Integer
        Dim j As Integer
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        ' report.xls is written again on every export; Excel asks nothing before replacing it.
        app.DisplayAlerts = False
        Try
        book = app.Workbooks.Add(missValue)
        sheet = CType(book.Sheets("sheet1"), Excel.Worksheet)

        For i = 0 To dg1.ColumnCount - 1
            sheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next
        ' The loop stops at RowCount - 2, so the last grid row is not exported.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                ' Grid row i goes to sheet row i + 2 because Excel is 1-based and row 1 holds the
                ' headers; for example, grid cell (column 0, row 0) lands in sheet cell (2, 1).
                sheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
            Next
        Next
        ' A full path makes SaveAs write report.xls to the program's working folder rather than
        ' Excel's default location.
        sheet.SaveAs(reportPath)
        Finally
        If book IsNot Nothing Then book.Close(False)
        app.Quit()
        releaseObject(app)
        releaseObject(book)
        releaseObject(sheet)
        End Try
        MsgBox("You can find the file report.xls")
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub
    ''' <summary>
    ''' Returns the entry fields to a blank challan: text fields empty, bag count 1, amounts and
    ''' totals 0. Binding a new empty DataSet to the grid clears any rows shown there.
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
        OtherAmt1.Text = 0
        OtherLess2.Text = ""
        OtherAmt2.Text = 0
        OtherLess3.Text = ""
        OtherAmt3.Text = 0
        Dim ds2 As New DataSet
        dg1.DataSource = ds2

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
    ''' Prepares the form for a new challan by hiding the item group and showing saveMaster, then
    ''' reloads the commodity lists, the challan list and the next free challan number. Any database
    ''' error is reported and the form stays cleared.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        init()
        saveMaster.Visible = True
        pur_gb1.Visible = False
        Dim ds2 As New DataSet

        Dim i As Integer
        Try
            ' Both commodity boxes get the same list, leaving out Milling and Paddy.
            st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds2 = New DataSet
            r = adp.Fill(ds2, "cha")
            comm.Items.Clear()
            comm1.Items.Clear()
            For i = 0 To r - 1
                comm.Items.Add(ds2.Tables("cha").Rows(i).Item(0).ToString())
                comm1.Items.Add(ds2.Tables("cha").Rows(i).Item(0).ToString())
            Next
            st = "select  Challan from PurchaseRiceMaster order by Challan"
            adp = New OleDbDataAdapter(st, cn)
            ds2 = New DataSet
            r = adp.Fill(ds2, "cha")
            cNo.Items.Clear()
            For i = 0 To r - 1
                cNo.Items.Add(ds2.Tables("cha").Rows(i).Item(0).ToString())
            Next
            st = "select max(Challan) from PurchaseRiceMaster"
            adp = New OleDbDataAdapter(st, cn)
            ds2 = New DataSet
            r = adp.Fill(ds2, "cha")
            ' max(Challan) yields a single null when the table is empty, and its ToString is "",
            ' so numbering starts at 1; otherwise a maximum of 41 gives 42.
            If ds2.Tables("cha").Rows(0).Item(0).ToString = "" Then
                cNo.Text = 1
            Else
                Dim cmno As Integer = ds2.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = cmno
            End If
            ds2 = New DataSet
            dg1.DataSource = ds2
        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Does the same challan-list refresh and next-number step as new_inv_Click but clears only
    ''' three fields and catches no errors, so a database failure goes up to the caller.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        saveMaster.Visible = True
        pur_gb1.Visible = False
        dchno.Text = ""
        toBan.Text = ""
        toAcno.Text = ""
        st = "select  Challan from PurchaseRiceMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next
        st = "select max(Challan) from PurchaseRiceMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            cNo.Text = 1
        Else
            Dim cmno As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = cmno
        End If
    End Sub
    ''' <summary>
    ''' Loading the form runs the new-challan setup before initItem and then fills the bank lists.
    ''' </summary>
    Private Sub RiceSupply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        new_inv_Click(sender, e)
        initItem()
        Dim i As Integer
        Try
            st = "select * from BankMaster order by BName"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            idno.Items.Clear()
            ' toBan and idno are filled from the same row in step, so one index in both lists
            ' refers to one bank record (column 3 and column 0).
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(3))
                idno.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the challan drop-down from the table each time the box is clicked, so challans
    ''' saved since the last load appear.
    ''' </summary>
    Private Sub cNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.Click
        st = "select  Challan from PurchaseRiceMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        Dim i As Integer
        For i = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
        Next

    End Sub
    ''' <summary>
    ''' Loads the chosen challan. The form is cleared first, so text that does not parse as a
    ''' number, or a number with no master row, leaves a blank form after the message.
    ''' </summary>
    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        init()
        Try
            Dim challan As Long
            If Not Long.TryParse(cNo.Text, challan) Then
                MsgBox(" Invalid Challan Code.")
                Exit Sub
            End If
            st = "select  * from PurchaseRiceMaster where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Challan", challan)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Challan Code.")
                Exit Sub
            End If
            ' Fields are read by column position, so this mapping depends on the column order of
            ' PurchaseRiceMaster.
            cdat.Text = ds.Tables("cha").Rows(0).Item(1).ToString
            cBuy.Text = ds.Tables("cha").Rows(0).Item(2).ToString
            cAdd.Text = ds.Tables("cha").Rows(0).Item(3).ToString
            tno.Text = ds.Tables("cha").Rows(0).Item(4).ToString
            crem.Text = ds.Tables("cha").Rows(0).Item(5).ToString
            vno.Text = ds.Tables("cha").Rows(0).Item(6).ToString
            OtherAmt1.Text = ds.Tables("cha").Rows(0).Item(7).ToString
            fAmt.Text = ds.Tables("cha").Rows(0).Item(8).ToString
            OtherLess1.Text = ds.Tables("cha").Rows(0).Item(9).ToString
            lna.Text = ds.Tables("cha").Rows(0).Item(10).ToString
            invDetail.Text = ds.Tables("cha").Rows(0).Item(11).ToString
            OtherLess2.Text = ds.Tables("cha").Rows(0).Item(12).ToString
            OtherAmt2.Text = ds.Tables("cha").Rows(0).Item(13).ToString
            OtherLess3.Text = ds.Tables("cha").Rows(0).Item(14).ToString
            OtherAmt3.Text = ds.Tables("cha").Rows(0).Item(15).ToString
            ' challan is a parsed Long, so only digits are joined into this item query.
            st = "select  * from PurchaseRiceItem where Challan=" & challan.ToString()
            showItem(st)
            pur_gb1.Visible = True
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one entry in the challan list. IndexOf returns -1 for text not in the list, so
    ''' both an unknown challan and the first entry (index 0) fail the i &lt; 1 test and nothing
    ''' changes.
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim i As Integer
        If cNo.Text = "" Or cNo.Items.Count = 0 Then
        Else
            i = cNo.Items.IndexOf(cNo.Text)
            If i < 1 Then Exit Sub
            i -= 1
            cNo.Text = CType(cNo.Items(i), String)
        End If
    End Sub
    ''' <summary>
    ''' Steps forward one entry; blank text jumps to the first entry. Text not found gives IndexOf
    ''' -1, which becomes 0, so it also goes to the first entry, while the last entry stays put.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim i As Integer = 0
        If cNo.Items.Count = 0 Then
        Else
            If cNo.Text = "" Then
                i = 0
            Else
                i = cNo.Items.IndexOf(cNo.Text)
                If i = cNo.Items.Count - 1 Then Exit Sub
                i += 1
            End If
            cNo.Text = CType(cNo.Items(i), String)
        End If
    End Sub
    ''' <summary>
    ''' Offers every vehicle already used on a saved challan, with duplicates removed.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        Dim i As Integer
        Try
            st = "select distinct Vehicle from PurchaseRiceMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            For i = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Executes whatever statement the shared st holds when the button is clicked, so st must carry
    ''' the save statement by then. A blank challan number or buyer stops the save before the
    ''' database is touched.
    ''' </summary>
    Private Sub SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SAVE.Click
        Dim tim As String
        Dim dtt As String
        dtt = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
        tim = Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00") & ":" & Now.Second.ToString("00")
        Try
            If cNo.Text = "" Or cBuy.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If

            Dim r As Integer
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()
            ' Disabling SAVE after a successful run keeps the same statement from being executed
            ' twice.
            SAVE.Enabled = False
            MsgBox("Challan Saved.")
            pur_gb1.Visible = True
        Catch ex As Exception
            MsgBox("Challan No. Already Present. Operation Failure." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Adjusts the Delivered quantity of the per-commodity table "stock" &amp; chh for the challan
    ''' date: "save" adds qn and "delete" subtracts it. Any other oper value does nothing.
    ''' </summary>
    Public Sub RiceUpdate(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            If oper = "save" Then
                ' chh is joined into the table name, while the date and quantity are passed as
                ' parameters.
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' With no row for the date, a new one is inserted with qn as Delivered and zero in
                ' the other three numeric columns.
                If r = 0 Then
                    st = "insert into stock" & chh & " values(?,0,0,?,0)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SDate", cdat.Text)
                    cmd.Parameters.AddWithValue("@Delivered", qn)
                Else
                    ' OleDb binds ? markers by position, so the parameters are added in the order
                    ' they appear: the quantity first, then the date.
                    st = "update stock" & chh & " set Delivered=Delivered+?  where cdate(SDate)=cdate(?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Delivered", qn)
                    cmd.Parameters.AddWithValue("@SDate", cdat.Text)
                End If
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@SDate", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' Subtracting runs only when a row for the date exists; otherwise no stock row is
                ' created.
                If r <> 0 Then
                    st = "update stock" & chh & " set Delivered=Delivered-?  where cdate(SDate)=cdate(?)"

                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Delivered", qn)
                    cmd.Parameters.AddWithValue("@SDate", cdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If
        Catch ex As Exception
            ' Every failure is reported as a missing opening balance for the commodity shown in
            ' comm, followed by the exception text.
            MsgBox(comm.Text + " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Lists every item row with its challan date, in date order.
        st = "select ii.*,Challan_Date from PurchaseRiceItem ii,PurchaseRiceMaster mm" _
            & " where mm.Challan=ii.Challan order by cdate(Challan_Date)"
        showItem(st)

    End Sub
    ''' <summary>
    ''' Lists item rows whose challan date lies between dp1 and dp2, both ends included, because
    ''' BETWEEN is inclusive.
    ''' </summary>
    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        st = "select ii.*,Challan_Date  from PurchaseRiceItem ii,PurchaseRiceMaster mm" _
            & " where mm.Challan=ii.Challan and cdate(Challan_Date) between cdate('" & SqlLiteral(dp1.Text) & "')" _
            & " and cdate('" & SqlLiteral(dp2.Text) & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub
    ''' <summary>
    ''' Same date range as totPeri, narrowed to the buyer typed in cBuy.
    ''' </summary>
    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        st = "select ii.*,Challan_Date  from PurchaseRiceItem ii,PurchaseRiceMaster mm" _
            & " where mm.Challan=ii.Challan and Buyer='" & SqlLiteral(cBuy.Text) & "' and  cdate(Challan_Date) between cdate('" & SqlLiteral(dp1.Text) & "')" _
            & " and cdate('" & SqlLiteral(dp2.Text) & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal; for example,
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Function SqlLiteral(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("'", "''")
    End Function

End Class
