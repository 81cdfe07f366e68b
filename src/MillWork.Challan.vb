' A Windows form for mill work challans. It lists existing challan numbers from MillWorkMaster and
' proposes the next one as the highest stored number plus one. It loads a chosen challan's master
' fields and its MillWorkItem rows into the controls, and inserts a new master row on save.
' Handlers share the query text st, the adapter adp, the connection cn, the row count r and the
' dataset ds1 rather than locals, so each handler rebuilds them before use. The grid can also be
' exported to an Excel workbook through COM interop.
Partial Public Class MillWork
    Inherits System.Windows.Forms.Form
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Drops the runtime's reference to an Excel COM object so the Excel process can exit. Release
    ''' errors are swallowed, and GC.Collect then runs in every case to reclaim remaining wrappers.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As System.Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Writes dg1 to report.xls, resolved against the current working directory. Headers go in row
    ''' 1 and data from row 2. Excel cells are 1-based, so grid cell (column 0, row 0) lands in row
    ''' 2, column 1.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim oMissing As Object = System.Reflection.Missing.Value
        Dim excelapp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        Dim excelbooks As Microsoft.Office.Interop.Excel.Workbook = excelapp.Workbooks.Add(oMissing)
        Dim excelsheet As Microsoft.Office.Interop.Excel.Worksheet = CType(excelbooks.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
        Dim fileName As String = System.IO.Path.GetFullPath("report.xls")
        ' Suppresses Excel prompts, so SaveAs overwrites an existing report.xls without asking.
        excelapp.DisplayAlerts = False
        Try
        For i As Integer = 0 To dg1.ColumnCount - 1
            'Add Column Name '
            excelsheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText

        Next
        'Add Rows'
        For i As Integer = 0 To dg1.RowCount - 2
            ' The outer loop stops at RowCount - 2, skipping the grid's last row, which is the
            ' new-row placeholder when the grid allows adding rows.
            For j As Integer = 0 To dg1.ColumnCount - 1


                excelsheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()

            Next

        Next
        'save the file'
        excelsheet.SaveAs(fileName)
        Finally
        ' Runs even if writing or saving throws, so Excel is closed and its COM objects released
        ' instead of lingering as a hidden process.
        excelbooks.Close(False)
        excelapp.Quit()
        Call releaseObject(excelapp)
        Call releaseObject(excelbooks)
        Call releaseObject(excelsheet)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so a folder name with spaces reaches Excel as one
        ' argument.
        Process.Start("excel.Exe", """" & fileName & """")
    End Sub

    ''' <summary>
    ''' Resets the entry controls to blanks or defaults: amounts become 0 and bag becomes 1. Binding
    ''' a new empty DataSet to dg1 clears the shown item rows. Integer values assigned to Text are
    ''' converted to strings by VB.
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
    ''' Prepares for a new challan: it clears the radio choices and fields, and shows saveMaster.
    ''' The item group stays hidden until a master row is saved or loaded.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False

        init()
        saveMaster.Visible = True
        pur_gb1.Visible = False
        'Challan No AutoFill 
        Dim ds As New DataSet
        Try
            ' Work names go into both comm and comm1 from the same rows, so the two lists hold the
            ' same entries in the same order.
            st = "select WorkName from MillWorkBng"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            comm.Items.Clear()

            comm1.Items.Clear()
            For i As Integer = 0 To r - 1
                comm.Items.Add(ds.Tables("cha").Rows(i)(0).ToString)
                comm1.Items.Add(ds.Tables("cha").Rows(i)(0).ToString)
            Next


            st = "select  Challan from MillWorkMaster order by Challan"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            cNo.Items.Clear()
            For i As Integer = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(i)(0).ToString)
            Next
            ' With an empty table, MAX returns a null that converts to an empty string, so
            ' numbering starts at 1. Otherwise, for example, a stored maximum of 41 proposes 42.
            st = "select max(Challan) from MillWorkMaster"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0)(0).ToString = "" Then
                cNo.Text = 1
            Else
                Dim Linv As Integer = ds.Tables("cha").Rows(0)(0) + 1
                cNo.Text = Linv
            End If

            ds = New DataSet
            dg1.DataSource = ds


        Catch ex As Exception
            MsgBox("  Database Read Error " + ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' A lighter reset than new_inv_Click: it clears only the challan and bank fields, then
    ''' refreshes the number list and the proposed number. It has no error handler, so a database
    ''' failure surfaces as an unhandled exception.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click


        saveMaster.Visible = True
        pur_gb1.Visible = False


        dchno.Text = ""
        toBan.Text = ""
        toAcno.Text = ""
        st = "select  Challan from MillWorkMaster order by Challan"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For i As Integer = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)

        Next
        st = "select max(Challan) from MillWorkMaster"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0)(0).ToString = "" Then
            cNo.Text = 1
        Else
            Dim Linv As Integer = ds1.Tables("cha").Rows(0)(0) + 1
            cNo.Text = Linv
        End If


    End Sub

    ''' <summary>
    ''' new_inv_Click runs first, so the work lists, challan list and proposed number are ready
    ''' before initItem and the bank lists are filled.
    ''' </summary>
    Private Sub RiceSupply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        new_inv_Click(sender, e)
        initItem()


        Try
            st = "select * from BankMaster order by BName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            idno.Items.Clear()
            For i As Integer = 0 To r - 1
                ' toBan shows column 3 of each bank row and idno shows column 0. Both are filled
                ' in the same loop, so an index in one list matches the same bank in the other.
                toBan.Items.Add(ds1.Tables("cha").Rows(i)(3))
                idno.Items.Add(ds1.Tables("cha").Rows(i)(0))
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the challan list whenever the box is clicked, so challans saved since the form
    ''' opened appear.
    ''' </summary>
    Private Sub cNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cNo.Click

        st = "select  Challan from MillWorkMaster order by Challan"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For i As Integer = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
        Next

    End Sub

    ''' <summary>
    ''' Loads the selected challan. init clears leftovers first. Val turns non-numeric text into 0,
    ''' which normally matches no row and gives the invalid-code message.
    ''' </summary>
    Private Sub cNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        init()
        Try
            st = "select  * from MillWorkMaster where Challan=" & Val(cNo.Text)
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Challan Code.")
                ' Jumps past the field loading and item display when no master row exists.
                GoTo dd
            End If
            ' Master columns are read by position, from 1 to 15. SAVE_Click inserts them in this
            ' same order, so changing one side means changing the other.
            cdat.Text = ds.Tables("cha").Rows(0)(1).ToString
            cBuy.Text = ds.Tables("cha").Rows(0)(2).ToString
            cAdd.Text = ds.Tables("cha").Rows(0)(3).ToString
            tno.Text = ds.Tables("cha").Rows(0)(4).ToString
            crem.Text = ds.Tables("cha").Rows(0)(5).ToString
            vno.Text = ds.Tables("cha").Rows(0)(6).ToString
            OtherAmt1.Text = ds.Tables("cha").Rows(0)(7).ToString

            fAmt.Text = ds.Tables("cha").Rows(0)(8).ToString
            OtherLess1.Text = ds.Tables("cha").Rows(0)(9).ToString
            lna.Text = ds.Tables("cha").Rows(0)(10).ToString
            invDetail.Text = ds.Tables("cha").Rows(0)(11).ToString
            OtherLess2.Text = ds.Tables("cha").Rows(0)(12).ToString
            OtherAmt2.Text = ds.Tables("cha").Rows(0)(13).ToString
            OtherLess3.Text = ds.Tables("cha").Rows(0)(14).ToString
            OtherAmt3.Text = ds.Tables("cha").Rows(0)(15).ToString

            st = "select  * from MillWorkItem where Challan=" & Val(cNo.Text)
            ' The item rows for the same challan number are handed to showItem as a query. The
            ' item group is then shown so they can be worked on.
            showItem(st)
            pur_gb1.Visible = True
dd:
        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Steps to the previous challan in the list. IndexOf returns -1 for text not in the list and 0
    ''' for the first item, and both cases exit without change.
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim c As Integer
        If cNo.Text = "" Or cNo.Items.Count = 0 Then
        Else
            c = cNo.Items.IndexOf(cNo.Text)
            If c < 1 Then
                Exit Sub
            End If
            c = c - 1
            cNo.Text = CStr(cNo.Items(c))
        End If

    End Sub

    ''' <summary>
    ''' Steps to the next challan. Empty text starts at the first item, and being on the last item
    ''' exits. Text not in the list gives IndexOf -1, which becomes 0, so it jumps to the first
    ''' item.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim c As Integer = 0
        If cNo.Items.Count = 0 Then
        Else
            If cNo.Text = "" Then
                c = 0
            Else
                c = cNo.Items.IndexOf(cNo.Text)
                If c = cNo.Items.Count - 1 Then
                    Exit Sub
                End If
                c = c + 1
            End If
            cNo.Text = CStr(cNo.Items(c))
        End If
    End Sub

    ''' <summary>
    ''' Offers every distinct vehicle already used on saved challans, sorted, each time the box is
    ''' clicked.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tno.Click
        Try
            st = "select distinct Vehicle from MillWorkMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)

            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            For i As Integer = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SAVE.Click
        Dim todat As String = Format(DateTime.Now.Day, "00") & "-" & Format(DateTime.Now.Month, "00") & "-" & Format(DateTime.Now.Year, "0000")
        Dim toTim As String = Now.Hour.ToString("00") + ":" + Now.Minute.ToString("00") + ":" + Now.Second.ToString("00")

        Try
            ' A challan number and a buyer are required before anything is written.
            If cNo.Text = "" Or cBuy.Text = "" Then
                MsgBox(" Empty Data.")
                GoTo pt
            End If
            ' Opens the connection only if needed; the Finally block closes it afterwards in every
            ' case.
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The note's fields in MillWorkMaster's column order, as cNo_SelectedIndexChanged reads them.
            st = "insert into MillWorkMaster values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' OleDb parameters bind by position, not by name. This array's 16 controls must match
            ' the 16 placeholders and the table's column order. Every value is bound as its Text
            ' string.
            For Each b As Control In New Control() {cNo, cdat, cBuy, cAdd, tno, crem, vno, OtherAmt1, fAmt, OtherLess1, lna, invDetail, OtherLess2, OtherAmt2, OtherLess3, OtherAmt3}
                cmd.Parameters.AddWithValue("?", b.Text)
            Next
            cmd.ExecuteNonQuery()
            ' Disabling SAVE stops a second insert of the same challan. The item group is then
            ' shown so items can be added.
            SAVE.Enabled = False
            MsgBox("Challan Saved.")
            pur_gb1.Visible = True

        Catch ex As Exception

            ' Any failure here, not only a duplicate challan number, is reported with this message
            ' plus the exception details.
            MsgBox("Challan No. Already Present. Operation Failure." + ex.ToString)
        Finally
            cn.Close()
        End Try
pt:
    End Sub

End Class
