' Runs the receipt and maintenance handlers of the DrawExp form. Recipient combos read commonItem
' to prefill a receipt's address, amount and note. The delete buttons remove a voucher number, or
' every entry on a date, from each per-ledger table L<id> and related tables. The Excel export
' copies the dg1 grid. Cash receipt printing stages one row in LedgerPrint, builds TextToPrint
' through PrintHeader, ItemsToBePrinted and printFooter, then pages it out in PrintPage. All
' handlers share the form fields st, adp, ds1, r, cmd and cn, so each query replaces the last
' one's results, and amount words build up in the shared w from the u, t and teen tables that
' PayPrint_Click fills.
Partial Public Class DrawExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the recipient list on every click from commonItem rows whose UnderLedger equals the
    ''' ledger name in lna. r is the row count Fill returns, so an empty result leaves the list
    ''' cleared.
    ''' </summary>
    Private Sub comNa_Click(sender As System.Object, e As System.EventArgs) Handles comNa.Click

        Try

            st = "select distinct RecName  from commonItem where UnderLedger=? order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            ds1 = New DataSet()
            Dim i As Integer
            r = adp.Fill(ds1, "cha")
            comNa.Items.Clear()
            For i = 0 To r - 1
                comNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    ''' <summary>
    ''' Loads all commonItem rows for the chosen recipient in order of cdate(vDate) and copies
    ''' columns 4, 5 and 6 of the last row, so the latest-dated entry supplies the defaults. With no
    ''' rows the fields reset and the amount becomes 0.
    ''' </summary>
    Private Sub comNa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles comNa.SelectedIndexChanged

        Try

            st = "select *  from commonItem where RecName=? order by cdate(vDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", comNa.Text)
            ds1 = New DataSet()
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd.Text = ds1.Tables("cha").Rows(r - 1).Item(4).ToString
                comAmt.Text = ds1.Tables("cha").Rows(r - 1).Item(5).ToString
                comNote.Text = ds1.Tables("cha").Rows(r - 1).Item(6).ToString
            Else
                comAdd.Text = ""
                comAmt.Text = 0
                comNote.Text = ""
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub comAmt_TextChanged(sender As System.Object, e As System.EventArgs) Handles comAmt.TextChanged

    End Sub

    ''' <summary>
    ''' Removes voucher vno from every table in turn: each ledger's own table, every name in tables,
    ''' then Voucher and Mill_Owner. Errors in the first two loops are swallowed so a missing table
    ''' does not stop the others. An error on Voucher or Mill_Owner ends the run in the outer Catch.
    ''' </summary>
    Private Sub dele_Click(sender As System.Object, e As System.EventArgs) Handles dele.Click

        Try
            Dim i As Integer
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from Ledger order by LName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet()
            r = adp.Fill(ds1, "cha")
            For i = 0 To r - 1
                Dim ld As Integer
                ' The table name is built by concatenation because OleDb parameters can only carry
                ' values, not table names. ld is Integer, so the id text converts back to a number
                ' first.
                ld = ds1.Tables("cha").Rows(i).Item(0).ToString
                Try
                    st = "delete from L" & ld & " where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

            Next
            Dim myGroupIndex As Integer
            For myGroupIndex = 0 To tables.Length - 1
                Try
                    st = "delete from " & tables(myGroupIndex) & " where VNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            st = "delete from Voucher where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            st = "delete from Mill_Owner where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")

            ' i is reused for the id of the ledger in lna, so the grid refreshes with that
            ' ledger's remaining entries ordered by date and voucher number.
            i = LedgerId(lna.Text)
            st = "select * from L" & i & " order by cdate(VDate),VNo"
            dispVoucher(st)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes the connection whether or not a delete failed; the handler opened it only
            ' when it was closed.
            cn.Close()
        End Try


    End Sub

    Private Sub dg1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens a new LedgerEntry form with rLi checked, set up for the current ledger under the
    ''' Sundry Creditors group, with its update and remove buttons hidden.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click

        Dim ln As New LedgerEntry
        ln.rLi.Checked = True
        ln.leg.Text = lna.Text
        ln.grp.Text = "Sundry Creditors"
        ln.updat.Visible = False
        ln.remov.Visible = False
        ln.Show()

    End Sub

    ''' <summary>
    ''' Deletes every entry whose vDate equals the text in dDat from every per-ledger table. The
    ''' comparison uses the date as typed, and a failure on one table is ignored so the loop
    ''' continues.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        Try
            Dim i As Integer
            Dim ds11 As DataSet
            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "select * from Ledger"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds11 = New DataSet()
            r = adp.Fill(ds11, "cha")

            For i = 0 To r - 1
                Dim ld As Integer
                ld = ds11.Tables("cha").Rows(i).Item(0).ToString
                Try
                    st = "delete from L" & ld & " where vDate=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dDat.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                End Try

            Next

            MsgBox("Done")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            CN.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Keeps comAmt in step with dAmt on every edit.
    ''' </summary>
    Private Sub dAmt_TextChanged(sender As System.Object, e As System.EventArgs) Handles dAmt.TextChanged
        comAmt.Text = dAmt.Text
    End Sub

    ''' <summary>
    ''' Releases the COM wrapper of an Excel interop object. obj is ByVal, so setting it to Nothing
    ''' clears only this local copy, and GC.Collect in Finally runs whether or not the release
    ''' threw.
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
    ''' Starts Excel, writes the dg1 header texts into row 1 and each cell's text below them, and
    ''' saves. It then closes the workbook without prompting, quits, releases the COM objects, and
    ''' reopens the saved file in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(sender As System.Object, e As System.EventArgs) Handles exp_excel.Click

        Dim misval As Object = System.Reflection.Missing.Value
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass()

        Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Add(misval)
        Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet = CType(xlWorkBook.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)
        ' GetFullPath resolves report.xls against the process's current directory, so the file
        ' lands wherever that directory points.
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        Dim i As Integer
        For i = 0 To dg1.ColumnCount - 1
            ' Column header text
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns.Item(i).HeaderText
        Next
        Dim myRowIndex As Integer
        Dim myColIndex As Integer
        ' Stops at RowCount - 2, so the grid's last row is skipped. Sheet rows are offset by 2
        ' because Excel cells are 1-based and row 1 holds the headers.
        For myRowIndex = 0 To dg1.RowCount - 2
            'Each row in table
            For myColIndex = 0 To dg1.ColumnCount - 1
                'each column in the row
                xlWorkSheet.Cells(myRowIndex + 2, myColIndex + 1) = dg1.Item(myColIndex, myRowIndex).Value.ToString
            Next
        Next

        ' Saving sits inside Try so that Finally still closes and releases Excel if a write fails.
        xlWorkSheet.SaveAs(reportPath)
        Finally
        xlWorkBook.Close(False)
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try
        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so a folder name with spaces reaches Excel as one
        ' argument.
        Process.Start("excel.Exe", """" & reportPath & """")
    End Sub


    ''' <summary>
    ''' Appends the words for 1 to 99 to w. Values 11 to 19 use teen, 1 to 9 use u, and exact tens
    ''' use t. For example, 45 gives t(4) &amp; " " &amp; u(5), which is " Fourty Five". 10 reaches
    ''' the exact-tens branch and yields " Ten". Int(n / 10) truncates the floating quotient.
    ''' </summary>
    Sub TwoDigitsInWords(ByVal n As Integer)
        If n > 10 And n < 20 Then
            w = w & teen(n Mod 10)
        ElseIf n > 0 And n < 10 Then
            w = w & u(n)
        ElseIf n Mod 10 = 0 Then
            w = w & t(Int(n / 10))
        Else
            w = w & t(Int(n / 10)) & " " & u(n Mod 10)
        End If
    End Sub

    ''' <summary>
    ''' Splits n into Indian groups: crore, lac, thousand, hundred, then the rest. Each band's upper
    ''' bound is 100 times its divisor, so every quotient handed to TwoDigitsInWords lies between 1 and 99. For
    ''' example, 12345678 gives TwoDigitsInWords(1) Crore, TwoDigitsInWords(23) Lac, TwoDigitsInWords(45) Thousand, TwoDigitsInWords(6) Hundred and
    ''' TwoDigitsInWords(78). Appends to w, so w must be cleared before each call.
    ''' </summary>
    Sub NumberInWords(ByVal n As Integer)
        If n > 9999999 And n < 1000000000 Then
            TwoDigitsInWords(Int(n / 10000000))
            w = w & " Crore "
            n = n Mod 10000000
        End If

        ' Each band tests what the earlier bands left, so bands with zero digits are skipped. For
        ' example, 5000042 gives " Fifty" and " Lac ", leaves 42, skips thousand and hundred, and
        ' ends with " Fourty Two".
        If n > 99999 And n < 10000000 Then
            TwoDigitsInWords(Int(n / 100000))
            w = w & " Lac "
            n = n Mod 100000
        End If

        If n > 999 And n < 100000 Then
            TwoDigitsInWords(Int(n / 1000))
            w = w & " Thousand "
            n = n Mod 1000
        End If

        If n > 99 And n < 1000 Then
            TwoDigitsInWords(Int(n / 100))
            w = w & " Hundred "
            n = n Mod 100
        End If

        ' Handles the final 1 to 99; a zero remainder adds nothing.
        If n <> 0 Then
            TwoDigitsInWords(n)
        End If

    End Sub
    ''' <summary>
    ''' Refills the word tables on every click before any words are built. The amount comes from
    ''' dAmt, or from printAmt when dAmt is blank, and printing is refused unless rd11 marks the
    ''' receipt as cash.
    ''' </summary>
    Private Sub PayPrint_Click(sender As System.Object, e As System.EventArgs) Handles PayPrint.Click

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

        Try

            Dim st1 As String
            Dim Amt As String
            Amt = ""
            If dAmt.Text = "" Then
                Amt = printAmt
            Else
                Amt = dAmt.Text
            End If

            If rd11.Checked = False Then
                MsgBox("Print Not Possible for Non-Cash")
                Return
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Empties LedgerPrint so it holds only this receipt's row, which PrintHeader reads
            ' back as row 0.
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            w = ""
            ' Val reads the leading number and Int drops the fraction, so "1250.75" becomes 1250
            ' and w becomes " One Thousand  Two Hundred  Fifty". The paise are not put into words.
            NumberInWords(Int(Val(Amt)))
            st1 = w
            ' The columns serve as slots: DrCr holds the ledger name, Lname the address, vType the
            ' amount in words and Debit the amount. PrintHeader reads them back by position in
            ' this same order.
            st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(?,?,?,?,?,?,0,'')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", comAdd.Text)
            cmd.Parameters.AddWithValue("?", st1)
            cmd.Parameters.AddWithValue("?", Amt)
            cmd.ExecuteNonQuery()

            ' PrintHeader and printFooter build TextToPrint, and printFooter sets pFlag from the
            ' preview prompt. Printing uses StandardPrintController, which sends pages without the
            ' progress dialog shown by default.
            PrintHeader()
            ItemsToBePrinted()
            printFooter()
            If pFlag = 1 Then
                Dim pc = New System.Drawing.Printing.StandardPrintController()
                PrintDocument1.PrintController = pc
                Try
                    PrintDocument1.Print()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Resets TextToPrint and builds the title, business lines and receipt details. The title
    ''' padding is (40 - 13) / 2 = 13.5, which converts to 14 spaces under banker's rounding.
    ''' </summary>
    Sub PrintHeader()
        TextToPrint = ""
        Dim l As Integer
        Dim s1, s As String
        Dim P As String
        P = ""

        l = P.Length


        st = "MONEY RECEIPT"
        l = st.Length
        s1 = New String(" ", (40 - l) / 2)
        TextToPrint = TextToPrint & s1 & st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "Sunrise Grain Works"
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "Station Road, Eastfield."
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        Dim voucherNo As String
        Dim vDate As String
        Dim Amt As String
        Dim Remark As String

        Dim LName As String


        ' Reads the single staged row, selecting columns in the insert order so the positional
        ' reads below match the slots described in PayPrint_Click.
        st = "select  vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from LedgerPrint"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet()
        r = adp.Fill(ds1, "cha")

        ' With no staged row it warns and returns, leaving only the title and business lines;
        ' PayPrint_Click still appends the footer and asks to confirm.
        If r <> 0 Then
            voucherNo = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            vDate = ds1.Tables("cha").Rows(0).Item(1).ToString
            LName = ds1.Tables("cha").Rows(0).Item(2).ToString
            Remark = ds1.Tables("cha").Rows(0).Item(3).ToString
            Dim vTy As String
            vTy = ds1.Tables("cha").Rows(0).Item(4).ToString
            Amt = ds1.Tables("cha").Rows(0).Item(5).ToString
            st = "              Date :" & vDate
            TextToPrint = TextToPrint & st & Environment.NewLine
            st = "----------------------------------------^--"
            TextToPrint = TextToPrint & st & Environment.NewLine
            st = "NAME: " & Environment.NewLine & LName
            TextToPrint = TextToPrint & st & Environment.NewLine
            st = "Address : " & Environment.NewLine & Remark
            TextToPrint = TextToPrint & st & Environment.NewLine
            ' Val then "0.00" gives two decimals: "1250" prints as 1250.00 and "1250.75" as
            ' 1250.75.
            st = "Amount : " & Format(Val(Amt), "0.00")
            TextToPrint = TextToPrint & st & Environment.NewLine
            st = "(" & vTy & ")"
            TextToPrint = TextToPrint & st & Environment.NewLine
        Else
            MsgBox("Id for Print Not Created.")
            Return
        End If

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine


    End Sub

    Sub ItemsToBePrinted()

    End Sub

    ''' <summary>
    ''' Appends spacing and the two signature labels, then shows the whole receipt in a Yes/No box.
    ''' Yes sets pFlag to 1 and No sets it to 0, which decides whether PayPrint_Click prints.
    ''' </summary>
    Sub printFooter()
        Dim itmCnt As Integer
        itmCnt = 0
        Dim s, s2 As String
        s = ""
        st = ""
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine

        st = "Auth. Sign."
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine & Environment.NewLine

        st = "Receiver Sign."
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine

        If MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If

    End Sub

    ''' <summary>
    ''' Character offset into TextToPrint where the next page starts. It lives at form level so it
    ''' survives between PrintPage calls and is reset to 0 after the last page.
    ''' </summary>
    Dim b As Integer
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim printFont As Font

            printFont = New Font("Courier New", 8, FontStyle.Bold)
            With PrintDocument1.DefaultPageSettings
                Dim xLeft As Integer = 0
                Dim yTop As Integer = 0
                Dim Width As Integer = e.PageSettings.PrintableArea.Width
                Dim Height As Integer = e.PageSettings.PrintableArea.Height
                Dim yBottom As Integer = CInt(Height / 1)
                Dim t_lineCount As Integer
                Dim t_textHeight As Integer


                Dim drawRectangle As New Rectangle(xLeft, yTop, Width, Height)

                Dim drawFormat As New StringFormat(StringFormatFlags.LineLimit)

                ' With LineLimit, MeasureString puts the number of characters that fit into
                ' t_lineCount and the number of lines into t_textHeight. Mid is 1-based, so b + 1
                ' starts at the same character as Substring(b) below.
                e.Graphics.MeasureString(Mid(TextToPrint, b + 1), printFont, New SizeF(Width, Height), drawFormat, t_lineCount, t_textHeight)

                e.Graphics.DrawString(TextToPrint.Substring(b, t_lineCount), printFont, Brushes.Black, drawRectangle, drawFormat)
                drawFormat.Dispose()
                ' For example, a 1500-character text with 1200 fitting sets b to 1200 and requests
                ' another page, which then starts drawing at character 1200.
                b = b + t_lineCount

                If b < TextToPrint.Length Then
                    e.HasMorePages = True
                Else
                    e.HasMorePages = False
                    b = 0
                End If
            End With
            printFont.Dispose()


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Refills the category list on each click with the distinct Category values in Mill_Owner.
    ''' </summary>
    Private Sub cat_Click(sender As System.Object, e As System.EventArgs) Handles cat.Click

        st = "select distinct Category from Mill_Owner order by 1"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet()
        Dim i As Integer
        r = adp.Fill(ds1, "cha")
        cat.Items.Clear()
        For i = 0 To r - 1
            cat.Items.Add(ds1.Tables("cha").Rows(i).Item(0))
        Next

    End Sub

    Private Sub cat_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cat.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A blank category lists every Mill_Owner row; otherwise single quotes in the name are doubled
    ''' so the name stays inside the SQL literal.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If cat.Text = "" Then
            st = "select * from Mill_Owner order by cdate(VDate),VNo"
        Else
            st = "select * from Mill_Owner where Category='" & Replace(cat.Text, "'", "''") & "' order by cdate(VDate),VNo"
        End If

        dispVoucher(st)
    End Sub

    ''' <summary>
    ''' Lists all Mill_Owner rows whatever the category box holds.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        st = "select * from Mill_Owner order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub
End Class
