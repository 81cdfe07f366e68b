' Runs the purchase bill screen for paddy: it fills drop-down lists and text boxes from the
' WheatMaster, Ledger, SaudaPurchase, commo and Voucher tables, proposes the next bill number, and
' lists bills for a date range in the grid with totals. It can also export that grid to an Excel
' workbook and spell a number in words using crore and lac groups. Most handlers reuse the shared
' fields st, adp, ds1 and r with the connection cn, so their values hold only until the next query
' runs. The word tables u, t and teen are filled in the Load handler and must be set before the
' number-to-words methods are called.
Imports System.Data.OleDb
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the words for n to the shared field w without resetting it; for example 10 gives
    ''' t(1) " Ten", 15 gives teen(5) " Fifteen" and 47 gives " Forty" from t(4) plus " Seven".
    ''' Every table entry starts with a space, which separates the words.
    ''' </summary>
    Public Sub TwoDigitsInWords(ByVal n As Integer)
        If n > 10 And n < 20 Then
            w += teen(n Mod 10)
        Else
            If n > 0 And n < 10 Then
                w += u(n)
            Else
                If n Mod 10 = 0 Then
                    ' VB "/" divides as floating point and Int truncates, so 40 gives 4.0 and
                    ' picks t(4).
                    w += t(Int(n / 10))
                Else
                    w += t(Int(n / 10)) + " " + u(n Mod 10)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Splits n into Indian place groups from largest to smallest, each group at most two digits,
    ''' and appends to w. For 1234567: Int(12.34567)=12 gives " Twelve Lac ", the rest 34567 gives "
    ''' Thirty Four Thousand ", 567 gives " Five Hundred ", and 67 gives " Sixty Seven".
    ''' </summary>
    Public Sub NumberInWords(ByVal n As Integer)
        ' The upper bound keeps the crore group at two digits (at most 99), which is all that
        ' TwoDigitsInWords can spell.
        If n > 9999999 And n < 1000000000 Then
            TwoDigitsInWords(Int(n / 10000000))
            w += " Crore "
            n = n Mod 10000000
        End If
        If n > 99999 And n < 10000000 Then
            TwoDigitsInWords(Int(n / 100000))
            w += " Lac "
            n = n Mod 100000

        End If
        If n > 999 And n < 100000 Then
            TwoDigitsInWords(Int(n / 1000))
            w += " Thousand "
            n = n Mod 1000

        End If
        If n > 99 And n < 1000 Then
            TwoDigitsInWords(Int(n / 100))
            w += " Hundred "
            n = n Mod 100

        End If
        ' Skipping zero here keeps round values such as 500 from getting a trailing word for the
        ' final group.
        If n <> 0 Then
            TwoDigitsInWords(n)
        End If
    End Sub

    ''' <summary>
    ''' Releases the COM reference behind an Excel interop object and then forces a garbage
    ''' collection so the process can exit; any error during the release is swallowed.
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
        Dim i As Integer, j As Integer
        Dim excel As New Microsoft.Office.Interop.Excel.Application
        Dim oMissing As Object = System.Reflection.Missing.Value
        Dim excelbook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim excelsheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        ' The path is resolved against the process's current directory, and the same path is later
        ' passed to Excel when it opens.
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        ' Turns off Excel prompts so SaveAs overwrites an existing report.xls without asking.
        excel.DisplayAlerts = False
        Try
            excelbook = excel.Workbooks.Add(oMissing)
            excelsheet = CType(excelbook.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
            For i = 0 To dg1.ColumnCount - 1
                excelsheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
            Next
            ' Excel row 1 holds the headers, so grid row i goes to sheet row i+2; the loop stops
            ' one row before the grid's last row.
            For i = 0 To dg1.RowCount - 1 - 1
                For j = 0 To dg1.ColumnCount - 1
                    If dg1.Columns(j).HeaderText.ToLower().Contains("dat") Then
                        ' A leading apostrophe makes Excel keep the cell as text, so dates and
                        ' codes are not reformatted or stripped of leading zeros.
                        excelsheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString()
                    Else
                        excelsheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString()

                    End If

                    If dg1.Columns(j).HeaderText.ToLower().Contains("code") Then
                        excelsheet.Cells(i + 2, j + 1) = "'" + dg1.Item(j, i).Value.ToString()
                    End If
                Next
            Next
            excelsheet.Cells.EntireColumn.AutoFit()
            excelsheet.SaveAs(reportPath, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing, oMissing)
        Finally
            ' The workbook is closed before Excel quits, and each object is then released; this
            ' runs even when filling or saving fails, after which the exception goes on to the
            ' caller and no message or launch follows.
            If excelbook IsNot Nothing Then excelbook.Close(oMissing, oMissing, oMissing)
            excel.Quit()
            releaseObject(excel)
            releaseObject(excelbook)
            releaseObject(excelsheet)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so that a folder name with spaces reaches Excel as one
        ' argument.
        System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub
    ''' <summary>
    ''' Returns 1 when at least one Ledger row has this exact name and 0 otherwise, clearing the
    ''' address box in the not-found case.
    ''' </summary>
    Public Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", lna)
        ds1 = New DataSet
        Dim lid As Integer = adp.Fill(ds1, "cha")
        If lid = 0 Then
            rAdd.Text = ""
            Return 0
        End If
        Return 1
    End Function

    ''' <summary>
    ''' Runs the given SELECT text, binds its result to the grid as table "cha", shows the row count
    ''' in co, and totals the columns at positions 7 and 9 as quantity and amount; any error,
    ''' including a non-numeric cell, is shown in a message.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim billQt As Single = 0
            Dim billAmt As Single = 0

            For i = 0 To r - 1
                ' Each cell string is converted implicitly to Single when added, so an empty or
                ' non-numeric cell throws and stops the totals.
                billQt += dsDepo.Tables("cha").Rows(i)(7).ToString()
                billAmt += dsDepo.Tables("cha").Rows(i)(9).ToString()
            Next
            totalQ.Text = Format(billQt, "0")
            totalAmt.Text = Format(billAmt, "0.00")

        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    ''' <summary>
    ''' Loads every bill number in ascending order into rNo, then proposes the next one as the
    ''' maximum plus one.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click
        st = "select  * from WheatMaster order by BILL_NO"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rNo.Items.Clear()
        For i = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString())
        Next
        st = "select max(BILL_NO) from WheatMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' On an empty table max() returns a null whose text is empty, so numbering starts at 1; if
        ' the maximum is 41, the proposal is 42.
        If ds1.Tables("cha").Rows(0)(0).ToString() = "" Then
            rNo.Text = 1
        Else
            Dim m As Integer = ds1.Tables("cha").Rows(0)(0) + 1
            rNo.Text = m
        End If
    End Sub
    ''' <summary>
    ''' Clears the entry fields, binds the grid to an empty DataSet to blank it, and then reloads
    ''' the bill list with the next number.
    ''' </summary>
    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Dim ds As DataSet = New DataSet
        dg1.DataSource = ds
        inv.Text = ""
        Bjut.Text = 0
        Bpp.Text = 0
        Btot.Text = 0
        advAmt.Text = 0
        trwt.Text = 0
        kless.Text = 0
        pCom.Text = 0
        vno.Text = "0"
        rrem.Text = ""
        tno.Text = ""
        rrem.Text = ""
        rGst.Text = ""
        pRat.Text = 0
        pUn.Text = 0
        pFri.Text = 0
        pQty.Text = 0
        cqt.Text = ""
        pAmt.Text = ""
        totalQ.Text = "0"
        rBuy.Text = ""
        rAdd.Text = ""
        co.Text = 0
        totalAmt.Text = "0"
        cnew_Click(sender, e)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Steps to the previous bill number in the list. Nothing happens when the text is empty,
    ''' already on the first entry (index 0), or not in the list (IndexOf gives -1).
    ''' </summary>
    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim ind As Integer
        Select Case rNo.Text
            Case ""
                If rNo.Items.Count = 0 Then Exit Sub
                ind = -1
            Case Else
                ind = rNo.Items.IndexOf(rNo.Text)
        End Select
        If ind < 1 Then Return
        ind -= 1
        rNo.Text = rNo.Items(ind)
    End Sub
    ''' <summary>
    ''' Steps to the next bill number. Empty text goes to the first entry, the last entry stays put,
    ''' and text not in the list gives -1+1 = 0, also the first entry.
    ''' </summary>
    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim ind As Integer = 0
        Select Case rNo.Text

            Case ""
                If rNo.Items.Count = 0 Then Exit Sub
                ind = 0
            Case Else
                ind = rNo.Items.IndexOf(rNo.Text)
                If ind = rNo.Items.Count - 1 Then Return
                ind += 1
        End Select
        rNo.Text = rNo.Items(ind)
    End Sub
    Private Sub rBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.Click
        ' UNION merges creditor ledger names with past suppliers and drops duplicates, so a party
        ' in both sources appears once, sorted by the first column.
        st = "select Lname from Ledger where gname='Sundry Creditors' UNION select Distinct Supplier from WheatMaster order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        rBuy.Items.Clear()
        For i = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString())
        Next
    End Sub


    ''' <summary>
    ''' Fills the seller details in three lookups: the address from Ledger column 6, then a fallback
    ''' to the first earlier bill for that supplier when the address or GST box is empty, and last
    ''' the first valid purchase contract whose date range covers the bill date.
    ''' </summary>
    Private Sub rBuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            ' OleDb parameters are matched by position, not by name, so each AddWithValue must
            ' follow the order of the "?" marks.
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                MsgBox(" Invalid Seller Data.")
                rAdd.Text = ""
                Return
            End If
            rAdd.Text = ds1.Tables("cha").Rows(0)(6).ToString()

            If rAdd.Text = "" Or rGst.Text = "" Then
                st = "select * from WheatMaster where Supplier=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    rAdd.Text = ds1.Tables("cha").Rows(0)(3).ToString()
                    rGst.Text = ds1.Tables("cha").Rows(0)(6).ToString()
                End If
            End If


            st = "select * from SaudaPurchase where Party=? and Status='Valid' and cdate(?) between cdate(SaudaDate) and cdate(ValidityDate) order by SaudaNo"

            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", rdat.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' With no matching contract, both the contract number and the rate are set to 0.
            If r > 0 Then
                sNo.Text = ds1.Tables("cha").Rows(0)(0).ToString()
                pRat.Text = ds1.Tables("cha").Rows(0)(6).ToString()
            Else
                sNo.Text = 0
                pRat.Text = 0
            End If

        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        st = "select * from WheatMaster order by BILL_NO desc "
        ' The dates are inserted as text inside cdate(), so the result depends on how the database
        ' parses the dp1 and dp2 text; rows are ordered by date and then bill number.
        st = "select * from WheatMaster where cdate(BILL_Dat) between cdate('" + dp1.Text + "') and cdate('" + dp2.Text + "') order by cdate(BILL_Dat),BILL_NO"
        showItem(st)

    End Sub
    Private Sub PurchaseItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 of each word table is left unset; the number-to-words methods only look up
        ' indexes 1 to 9.
        Try
            u(1) = " One"
            u(2) = " Two"
            u(3) = " Three"
            u(4) = " Four"
            u(5) = " Five"
            u(6) = " Six"
            u(7) = " Seven"
            u(8) = " Eight"
            u(9) = " Nine"

            t(1) = " Ten"
            t(2) = " Twenty"
            t(3) = " Thirty"
            t(4) = " Fourty"
            t(5) = " Fifty"
            t(6) = " Sixty"
            t(7) = " Seventy"
            t(8) = " Eighty"
            t(9) = " Ninety"

            teen(1) = " Eleven"
            teen(2) = " Twelve"
            teen(3) = " Thirteen"
            teen(4) = " Fourteen"
            teen(5) = " Fifteen"
            teen(6) = " Sixteen"
            teen(7) = " Seventeen"
            teen(8) = " Eighteen"
            teen(9) = " Nineteen"


            ' Same steps as cnew_Click. Any failure in this handler is shown in a message.
            st = "select  * from WheatMaster order by BILL_NO"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            rNo.Items.Clear()
            For i = 0 To r - 1
                rNo.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString())
            Next
            st = "select max(BILL_NO) from WheatMaster"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If ds1.Tables("cha").Rows(0)(0).ToString() = "" Then
                rNo.Text = 1
            Else
                Dim m As Integer = ds1.Tables("cha").Rows(0)(0) + 1
                rNo.Text = m
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
        End Try
    End Sub
    Private Sub cNam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNam.Click
        ' Refills the commodity list with names matching the LIKE pattern, sorted by name.
        st = "select Commodity from commo where Commodity  like '%_Paddy' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        pNam.Items.Clear()
        For i = 0 To r - 1
            pNam.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString())
        Next

    End Sub
    Private Sub cNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNam.SelectedIndexChanged
        Try
            st = "select * from Commo where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", pNam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            ' The row count is used as a Boolean, so any nonzero count counts as found; a match
            ' loads the rate from column 1 and zeroes the bag and quantity boxes.
            If r Then
                rShExRat.Text = ds1.Tables("cha").Rows(0)(1).ToString()
                cbag.Text = 0


                cqt.Text = 0
                mPer.Text = 0
                mQty.Text = 0

                lpq.Text = 0
                lessq.Text = 0
            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
        Catch ex As Exception
            ' Every exception in this handler shows this fixed text, whatever its cause.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim obj As SetOpening
        obj = New SetOpening()
        obj.Show()
    End Sub


    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged

    End Sub

    ''' <summary>
    ''' Copies the radio button's caption into rShEx; rd22_Click does the same for its own button.
    ''' </summary>
    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        rShEx.Text = rd11.Text
    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged

    End Sub

    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        rShEx.Text = rd22.Text
    End Sub

    Private Sub rShExRat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExRat.Leave
        Try
            ' Both boxes are converted implicitly to numbers; a rate of 2.5 with quantity 40 gives
            ' "100.00", and a blank or non-numeric box throws into the message.
            rShExAmt.Text = Format(rShExRat.Text * rShExQt.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub
    Private Sub rShExRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExRat.TextChanged

    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row with this name, read through Val, or 0 when
    ''' no row matches. After an error the message is shown and the function ends with the Integer
    ''' default, 0.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            ' This local DataSet hides the shared ds1, so the shared one keeps its earlier
            ' contents.
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                Return Val(ds1.Tables("cha").Rows(0)(0).ToString())
            End If
            Return 0
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString())
        End Try
    End Function

    ''' <summary>
    ''' Proposes the next voucher number as max(vNo)+1, or 1 when Voucher is empty; a maximum of 57
    ''' gives 58.
    ''' </summary>
    Public Function VoucherNo() As Long
        Try
            ' The local st hides the shared query field, but adp and r are still the shared ones
            ' and are overwritten.
            Dim st As String = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            r = adp.Fill(ds2, "cha")
            If ds2.Tables("cha").Rows(0)(0).ToString() = "" Then
                Return 1
            End If
            ' Subtracting 0 forces the text to convert to a number before 1 is added, so the
            ' result is a sum and not the strings joined.
            Dim vv As Long = ds2.Tables("cha").Rows(0)(0).ToString() - 0 + 1
            Return vv
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString())
        End Try
    End Function


End Class
