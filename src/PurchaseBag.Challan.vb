' Runs a purchase challan screen for bagged goods over an OleDb connection, using the class-level
' fields cn, st, adp, ds1 and r shared by every handler here. On load, new_inv_Click clears the
' form through init, fills the commodity and challan lists, and proposes the next challan number;
' bank names and ids are then listed. Picking a challan in cNo loads its master row into the
' fields and passes an item query to showItem, and upMemo and downMemo step through cNo's list.
' SAVE_Click runs whatever command text st holds at that moment, and the grid can be exported to
' report.xls in Excel.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class PurchaseBag
    Inherits System.Windows.Forms.Form

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Finally forces a garbage collection whether or not ReleaseComObject succeeded, so a
    ''' failed release never stops cleanup of the remaining objects.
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
        Dim xlApp As excel.Application
        Dim xlWorkBook As excel.Workbook
        Dim xlWorkSheet As excel.Worksheet
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim i, j As Integer
        ' Starts a separate Excel process through COM interop; it is shut down in the Finally
        ' below.
        xlApp = New excel.ApplicationClass
        xlWorkBook = xlApp.Workbooks.Add(misValue)
        xlWorkSheet = xlWorkBook.Sheets("sheet1")
        ' The path is resolved against the current working directory, not the program's folder.
        Dim fileName As String = System.IO.Path.GetFullPath("report.xls")
        ' Suppressing alerts lets SaveAs overwrite an existing report.xls without Excel asking
        ' first.
        xlApp.DisplayAlerts = False
        Try
        ' Excel cells are 1-based, so grid column i goes to sheet column i + 1 and row 1 holds the
        ' headers.
        For i = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next
        ' The loop stops at RowCount - 2, so the last grid row is not written; grid row i lands on
        ' sheet row i + 2. With three grid rows, rows 0 and 1 go to sheet rows 2 and 3.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                ' A cell whose Value is Nothing throws here, which jumps to the Finally and skips
                ' the save.
                xlWorkSheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
            Next
        Next
        xlWorkSheet.SaveAs(fileName)
        Finally
        ' Closes without saving and quits Excel even when writing failed, so no hidden Excel
        ' process is left running.
        xlWorkBook.Close(False)
        xlApp.Quit()
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try
        ' Reached only if the Try block finished, since an exception leaves the method after the
        ' Finally.
        MsgBox("You can find the file report.xls")
        System.Diagnostics.Process.Start("excel.Exe", """" & fileName & """")
    End Sub

    ''' <summary>
    ''' Blanks text entries and sets amounts and counts to zero. Binding a fresh empty DataSet to
    ''' dg1 clears the item grid.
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
        Dim ds As DataSet
        ds = New DataSet
        dg1.DataSource = ds
        bag.Text = "0"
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
    ''' Hides the item group pur_gb1 and shows saveMaster, so a new challan starts with only its
    ''' master fields available.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Dim ds As DataSet
        Dim i, j, k As Integer
        rd11.Checked = False
        rd22.Checked = False
        rd33.Checked = False
        init()
        saveMaster.Visible = True
        pur_gb1.Visible = False
        Try
            st = "select Commodity from CommoBag order by Commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            ' Fill returns the number of rows read, and r bounds each loop. Each query gets a new
            ' DataSet, so the shared table name "cha" never collides.
            r = adp.Fill(ds, "cha")
            comm.Items.Clear()
            comm1.Items.Clear()
            For i = 0 To r - 1
                comm.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString())
                comm1.Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString())
            Next

            st = "select  Challan from PurchaseBagMaster order by Challan"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            cNo.Items.Clear()
            For j = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(j).Item(0).ToString())
            Next
            st = "select max(Challan) from PurchaseBagMaster"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' On an empty table, max returns one row holding DBNull, whose text is "", so
            ' numbering starts at 1. Otherwise an existing max of 41 proposes 42.
            If ds.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                cNo.Text = 1
            Else
                ' Adds the Object value to an Integer by late binding.
                k = ds.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = k
            End If
            ds = New DataSet
            dg1.DataSource = ds
        Catch exp As Exception
            MsgBox("  Database Read Error " & exp.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Repeats the challan list refresh and next-number logic from new_inv_Click but keeps the
    ''' other fields. There is no Try here, so database errors reach the event.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        Dim j, k As Integer
        saveMaster.Visible = True
        pur_gb1.Visible = False
        dchno.Text = ""
        toBan.Text = ""
        toAcno.Text = ""
        st = "select  Challan from PurchaseBagMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For j = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(j).Item(0).ToString())
        Next
        st = "select max(Challan) from PurchaseBagMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString() = "" Then
            cNo.Text = 1
        Else
            k = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = k
        End If
    End Sub

    Private Sub RiceSupply_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' Calls the new-invoice handler directly to reuse its setup, then initItem.
        new_inv_Click(sender, e)
        initItem()
        Try

            st = "select * from BankMaster order by BName"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            toBan.Items.Clear()
            idno.Items.Clear()

            ' toBan gets column 3 and idno gets column 0 from the same rows, so the two lists
            ' share indexes.
            For i = 0 To r - 1
                toBan.Items.Add(ds1.Tables("cha").Rows(i).Item(3))
                idno.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
            Next
        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the list on every click, so challans saved since the form loaded appear.
    ''' </summary>
    Private Sub cNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.Click
        Dim k As Integer
        st = "select  Challan from PurchaseBagMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For k = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(k).Item(0).ToString())
        Next
    End Sub

    Private Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo.SelectedIndexChanged
        Dim k As Integer
        Dim ds, ds1 As DataSet
        ' Clears the previous challan first, which also blanks dchno before the radio choice
        ' below.
        init()
        Try

            ' CLng throws on non-numeric text; the outer Catch reports it as a selection error.
            st = "select  * from PurchaseBagMaster where Challan=" & CLng(Me.cNo.Text)
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Challan Code.")
                Exit Sub
            Else
                ' Columns are read by position 1 to 15, so this depends on the column order of
                ' PurchaseBagMaster.
                Me.cdat.Text = ds.Tables("cha").Rows(0).Item(1).ToString()
                cBuy.Text = ds.Tables("cha").Rows(0).Item(2).ToString()
                cAdd.Text = ds.Tables("cha").Rows(0).Item(3).ToString()
                tno.Text = ds.Tables("cha").Rows(0).Item(4).ToString()
                crem.Text = ds.Tables("cha").Rows(0).Item(5).ToString()
                vno.Text = ds.Tables("cha").Rows(0).Item(6).ToString()
                OtherAmt1.Text = ds.Tables("cha").Rows(0).Item(7).ToString()
                fAmt.Text = ds.Tables("cha").Rows(0).Item(8).ToString()
                OtherLess1.Text = ds.Tables("cha").Rows(0).Item(9).ToString()
                lna.Text = ds.Tables("cha").Rows(0).Item(10).ToString()
                invDetail.Text = ds.Tables("cha").Rows(0).Item(11).ToString()
                OtherLess2.Text = ds.Tables("cha").Rows(0).Item(12).ToString()
                OtherAmt2.Text = ds.Tables("cha").Rows(0).Item(13).ToString()
                OtherLess3.Text = ds.Tables("cha").Rows(0).Item(14).ToString()
                OtherAmt3.Text = ds.Tables("cha").Rows(0).Item(15).ToString()

                ' The current idno.Text decides the bank case. For a bank match, lna, toBan and
                ' toAcno are overwritten from BankMaster, and the empty Catch keeps the loaded
                ' master shown if the lookup fails.
                If cBuy.Text = "Direct Purchase" And Not idno.Text = "0" Then
                    rd22.Checked = True
                    PanelBnk.Visible = True
                    Try
                        Dim str1 As String = "select * from BankMaster where IdNo=" & CLng(idno.Text)
                        adp = New OleDbDataAdapter(str1, cn)
                        ds1 = New DataSet
                        k = adp.Fill(ds1, "cha")
                        If Not k = 0 Then
                            lna.Text = ds1.Tables("cha").Rows(0).Item(1).ToString()
                            toBan.Text = ds1.Tables("cha").Rows(0).Item(3).ToString()
                            toAcno.Text = ds1.Tables("cha").Rows(0).Item(5).ToString()
                        End If
                    Catch exp As Exception
                    End Try
                ElseIf cBuy.Text = "Direct Purchase" And dchno.Text = "" Then
                    ' Because init just blanked dchno, every Direct Purchase row that fails the
                    ' first test ends up here.
                    rd11.Checked = True
                Else
                    rd33.Checked = True
                End If
                st = "select  * from PurchaseBagItem where Challan=" & CLng(Me.cNo.Text)
                ' Items are fetched only after the master row exists, and the item group is shown
                ' afterwards.
                showItem(st)
                pur_gb1.Visible = True
            End If
        Catch exp As Exception
            MsgBox(" Selection Error" & exp.ToString)
        Finally
        End Try
    End Sub

    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim i As Integer
        If Me.cNo.Text = "" Or Me.cNo.Items.Count = 0 Then
        Else
            ' IndexOf returns -1 for text not in the list, so the i < 1 test also covers that case
            ' as well as the first entry.
            i = Me.cNo.Items.IndexOf(Me.cNo.Text)
            If i < 1 Then Exit Sub Else i -= 1
            Me.cNo.Text = Me.cNo.Items.Item(i)
        End If
    End Sub

    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim i As Integer = 0
        If Me.cNo.Items.Count = 0 Then
        Else
            ' Empty text selects the first entry. Text not in the list gives -1, which is raised
            ' to 0, so that also jumps to the first entry. The last entry stays put.
            Select Case Me.cNo.Text
                Case "" : i = 0
                Case Else
                    i = Me.cNo.Items.IndexOf(Me.cNo.Text)
                    If i = Me.cNo.Items.Count - 1 Then Exit Sub
                    i += 1
            End Select
            Me.cNo.Text = Me.cNo.Items.Item(i)
        End If
    End Sub

    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        Dim i As Integer
        Try
            ' "order by 1" sorts on the first selected column, giving an alphabetical list of
            ' distinct vehicles that is refreshed on each click.
            st = "select distinct Vehicle from PurchaseBagMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            For i = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString())
            Next
        Catch exp As Exception
            MsgBox(exp.ToString)
        End Try
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub SAVE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SAVE.Click
        Dim toDate, toTime As String
        toDate = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
        toTime = Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00") & ":" & Now.Second.ToString("00")
        Try
            ' A challan number and buyer are both required; the early exit still passes through
            ' the Finally that closes cn.
            If cNo.Text = "" Or cBuy.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Runs the text currently in the shared st field as a non-query command.
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Disabling SAVE after success blocks a second save of the same challan.
            SAVE.Enabled = False
            MsgBox("Challan Saved.")
            pur_gb1.Visible = True
        Catch exp As Exception
            ' Every exception is reported with this message, whatever its cause.
            MsgBox("Challan No. Already Present. Operation Failure." & exp.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
