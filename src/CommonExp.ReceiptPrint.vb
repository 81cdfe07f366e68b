' Handles deleting vouchers, exporting the grid to Excel and printing a cash money receipt.
' Receipt printing runs PayPrint_Click, which spells the amount into w through NumberInWords and
' stages one row in LedgerPrint. PrintHeader and printFooter then build TextToPrint from that row,
' and PrintDocument1's PrintPage handler pages through TextToPrint using the offset a. The word
' tables u, t and teen must be filled before NumberInWords runs. Each database handler opens cn
' only when it is closed and closes it in its Finally block.
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Partial Public Class CommonExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fallback amount for the receipt, used by PayPrint_Click when dAmt is empty.
    ''' </summary>
    Dim printAmt As String
    ''' <summary>
    ''' Accumulates the amount in words; PayPrint_Click resets it before calling NumberInWords and
    ''' reads it afterwards.
    ''' </summary>
    Dim w As String
    ''' <summary>
    ''' Set by printFooter from the confirmation dialog (1 = Yes, 0 = No); PayPrint_Click prints
    ''' only when it is 1.
    ''' </summary>
    Dim pFlag As Integer

    ''' <summary>
    ''' Removes voucher vno.Text from the ledger tables, then from each table named in tables, then
    ''' from Voucher, and reloads the grid for ledger lna.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            Dim ln As Integer, i As Integer, j As Integer
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from Ledger order by LName"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            ' r is the number of ledger rows, which bounds the loop that follows.
            r = adp.Fill(ds1, "cha")

            For i = 0 To r - 1
                ' Column 0 of each Ledger row is converted to an Integer id that forms the
                ' per-ledger table name L<id>.
                ln = ds1.Tables("cha").Rows(i).Item(0).ToString
                Try
                    st = "delete from L" & ln & " where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@vNo", vno.Text)
                    ' An error on one ledger table is caught here, so the loop goes on to the next
                    ' ledger.
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            For j = 0 To tables.Length - 1
                Try
                    st = "delete from " & tables(j) & " where VNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@VNo", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next

            st = "delete from Voucher where VNo=?"

            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@VNo", vno.Text)
            ' This delete is outside the inner Try blocks, so an error here goes to the outer
            ' Catch and skips the success message and the grid reload.
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            ln = LedgerId(lna.Text)
            ' Reloads the current ledger's table into the grid, sorted by VDate as a date and then
            ' by voucher number.
            st = "select * from L" & ln & " order by cdate(VDate),VNo"
            dispVoucher(st)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Opens a new-ledger form preset to the name in lna and the Sundry Creditors group, with
        ' update and remove hidden.
        Dim b As New LedgerEntry()

        b.rLi.Checked = True
        b.leg.Text = lna.Text
        b.grp.Text = "Sundry Creditors"
        b.updat.Visible = False
        b.remov.Visible = False

        b.Show()
    End Sub

    ''' <summary>
    ''' Deletes every entry dated dDat.Text from each per-ledger L&lt;id&gt; table; Voucher and the
    ''' tables list are not touched.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            Dim ln As Integer
            Dim ds As DataSet
            Dim i As Integer
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from Ledger"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")

            For i = 0 To r - 1
                ln = ds.Tables("cha").Rows(i).Item(0).ToString
                Try
                    st = "delete from L" & ln & " where vDate=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@vDate", dDat.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try

            Next
            MsgBox("Done")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dDat_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        chDat.Text = dDat.Text
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    ''' <summary>
    ''' Clears lna and presets its group to Indirect Expenses before a new ledger name is entered.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        MsgBox("Create New Ledger Name in 'Under-Ledger' Box.")
        lna.Text = ""
        lnagrp.Text = "Indirect Expenses"

    End Sub

    Private Sub dAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dAmt.TextChanged
        comAmt.Text = dAmt.Text
    End Sub

    Private Sub releaseObject(ByVal obj As Object)
        Dim ex As Exception
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click
        Dim i As Integer, j As Integer
        Dim xlApp As New Excel.Application()
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim xlBook As Excel.Workbook = xlApp.Workbooks.Add(misValue)
        Dim xlSheet1 As Excel.Worksheet = xlBook.Sheets("sheet1")
        ' The path is resolved against the current working directory, and the same path is later
        ' passed to excel.exe.
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
        For i = 0 To dg1.ColumnCount - 1


            ' Row 1 holds the column headers; Excel cells are 1-based, so grid column i goes to
            ' sheet column i + 1.
            xlSheet1.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        ' The loop stops at RowCount - 2, so the grid's last row is not exported. Grid row 0,
        ' column 0 lands in cell (2, 1), just under the headers.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                xlSheet1.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
            Next

        Next i

        xlSheet1.SaveAs(reportPath, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value, Reflection.Missing.Value)
        Finally
        ' The workbook closes without saving again because SaveAs has already written the file,
        ' and the COM objects are then released.
        xlBook.Close(False)
        xlApp.Quit()
        releaseObject(xlApp)

        releaseObject(xlBook)

        releaseObject(xlSheet1)
        End Try

        MsgBox("You can find the file report.xls")

        ' The path is wrapped in quotes so a path containing spaces reaches Excel as one argument.
        Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    Private Sub cnam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.TextChanged
        payTo.Text = cnam.Text
    End Sub

    ''' <summary>
    ''' Appends the words for 0 &lt; n &lt; 100 to w. 11–19 use teen, 1–9 use u, exact tens use t
    ''' alone, and other values join a tens word with a units word; for example, 47 appends t(4) and
    ''' u(7).
    ''' </summary>
    Sub TwoDigitsInWords(ByVal n As Integer)
        If n > 10 And n < 20 Then
            w &= teen(n Mod 10)
        ElseIf n > 0 And n < 10 Then
            w &= u(n)
        Else
            If (n Mod 10 = 0) Then
                w &= t(Int(n / 10))
            Else
                w &= t(Int(n / 10)) & " " & u(n Mod 10)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Uses Indian grouping, peeling off crores, lacs, thousands and hundreds in that order, each
    ''' as a two-digit group. Each branch fires only inside its range, so the top group covers
    ''' values below 1000000000. For example, 1234567 gives Twelve Lac, Thirty Four Thousand, Five
    ''' Hundred, Sixty Seven. A zero input leaves w unchanged.
    ''' </summary>
    Sub NumberInWords(ByVal n As Integer)
        If n > 9999999 And n < 1000000000 Then
            TwoDigitsInWords(Int(n / 10000000))
            w &= " Crore "
            n = n Mod 10000000
        End If
        If n > 99999 And n < 10000000 Then
            TwoDigitsInWords(Int(n / 100000))
            w &= " Lac "
            n = n Mod 100000
        End If
        If n > 999 And n < 100000 Then
            TwoDigitsInWords(Int(n / 1000))
            w &= " Thousand "
            n = n Mod 1000
        End If
        If n > 99 And n < 1000 Then
            TwoDigitsInWords(Int(n / 100))
            w &= " Hundred "
            n = n Mod 100
        End If
        If n <> 0 Then
            TwoDigitsInWords(n)
        End If
    End Sub

    ''' <summary>
    ''' Prints a receipt only for cash payments. It stages one row in LedgerPrint, builds the text,
    ''' asks for confirmation and sends it to PrintDocument1.
    ''' </summary>
    Private Sub PayPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayPrint.Click

        ' Index 0 of each word table stays unset. TwoDigitsInWords never uses u(0) or teen(0).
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


            Dim res As String
            Dim amt As String = ""
            ' A typed amount in dAmt takes priority over printAmt.
            If dAmt.Text = "" Then
                amt = printAmt
            Else
                amt = dAmt.Text
            End If

            If rd11.Checked = False Then

                MsgBox("Print Not Possible for Non-Cash")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' LedgerPrint is emptied first, so PrintHeader reads only the row inserted below.
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            w = ""
            ' Int drops the fraction, so "1500.75" is spelled as 1500, while Debit keeps the full
            ' text and the header prints 1500.75.
            NumberInWords(Int(Val(amt)))
            res = w
            ' The columns are reused for receipt fields: DrCr holds the ledger name, Lname the
            ' address, vType the amount in words and Debit the amount. Credit is fixed at 0 and
            ' Remark is empty.
            st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(?,?,?,?,?,?,0,'')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.Parameters.AddWithValue("@vDate", dDat.Text)
            cmd.Parameters.AddWithValue("@DrCr", lna.Text)
            cmd.Parameters.AddWithValue("@Lname", comAdd.Text)
            cmd.Parameters.AddWithValue("@vType", res)
            cmd.Parameters.AddWithValue("@Debit", amt)
            cmd.ExecuteNonQuery()

            PrintHeader()
            ItemsToBePrinted()
            printFooter()
            If pFlag = 1 Then
                ' StandardPrintController prints without the page-progress dialog.
                Dim standardPrintController As New StandardPrintController()
                Me.PrintDocument1.PrintController = standardPrintController
                Try
                    Me.PrintDocument1.Print()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Starts TextToPrint afresh and fills it with the title, the fixed heading lines and the
    ''' fields of the first LedgerPrint row.
    ''' </summary>
    Public Sub PrintHeader()
        TextToPrint = ""
        Dim str As String = ""
        Dim spaces As String
        Dim l As Integer
        Dim leftMargin As String = ""
        l = leftMargin.Length

        st = "MONEY RECEIPT"
        l = st.Length
        ' Centers the title in 40 columns: "MONEY RECEIPT" has 13 characters, so (40 - 13) / 2 =
        ' 13.5, which Math.Round makes 14 spaces.
        spaces = New String(" "c, CInt(Math.Round((40 - l) / 2)))
        TextToPrint &= spaces & st & System.Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint &= st & System.Environment.NewLine
        st = "Sunrise Grain Works"
        TextToPrint &= st & System.Environment.NewLine
        st = "Northfield, Riverside."
        TextToPrint &= st & System.Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint &= st & System.Environment.NewLine
        st = "select  vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from LedgerPrint"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' With no staged row, only the fixed heading lines are in TextToPrint when the method
        ' exits.
        If r <> 0 Then
            Dim dcr As String
            Dim debit As String
            Dim credit As String
            Dim vno As String = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)

            Dim vDate As String = ds1.Tables("cha").Rows(0).Item(1).ToString
            Dim drCr As String = ds1.Tables("cha").Rows(0).Item(2).ToString
            Dim name As String = ds1.Tables("cha").Rows(0).Item(3).ToString
            Dim vType As String = ds1.Tables("cha").Rows(0).Item(4).ToString
            debit = ds1.Tables("cha").Rows(0).Item(5).ToString
            st = "              Date :" & vDate
            TextToPrint &= st & System.Environment.NewLine
            st = "----------------------------------------^--"
            TextToPrint &= st & System.Environment.NewLine
            ' The label and its value are on separate lines; the name printed is the ledger name
            ' stored in DrCr.
            st = "NAME: " & System.Environment.NewLine & drCr
            TextToPrint &= st & System.Environment.NewLine
            st = "Address : " & System.Environment.NewLine & name
            TextToPrint &= st & System.Environment.NewLine
            st = "Amount : " & Format(Val(debit), "0.00")
            TextToPrint &= st & System.Environment.NewLine

            st = "(" & vType & ")"

            TextToPrint &= st & System.Environment.NewLine


        Else
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If
        st = "----------------------------------------^--"
        TextToPrint &= st & System.Environment.NewLine

    End Sub

    Public Sub ItemsToBePrinted()

    End Sub
    ''' <summary>
    ''' Adds blank lines and signature labels, then shows the whole receipt text in a Yes/No dialog
    ''' whose answer sets pFlag.
    ''' </summary>
    Public Sub printFooter()

        Dim lines As Integer = 0
        Dim str As String = ""
        Dim total As String
        total = ""
        Dim netWt As String
        Dim tareWt As String

        st = ""
        TextToPrint &= st & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine
        st = "Auth. Sign."
        TextToPrint &= st & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine
        st = "Receiver Sign."
        TextToPrint &= st & System.Environment.NewLine & System.Environment.NewLine & System.Environment.NewLine

        If MessageBox.Show(TextToPrint & System.Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo,
 MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then

            pFlag = 0
        Else
            pFlag = 1
        End If



    End Sub

    ''' <summary>
    ''' Character offset in TextToPrint where the next page starts printing; it carries over between
    ''' PrintPage calls for one print job.
    ''' </summary>
    Dim a As Integer
    ''' <summary>
    ''' Draws as much of the remaining TextToPrint as fits on each page and asks for another page
    ''' until all of it is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try


            Dim printFont As New System.Drawing.Font("Courier New", 8, System.Drawing.FontStyle.Bold)
            Dim printMarginBounds As Rectangle
            Dim stringMeasured, linesFilled As Integer
            Dim stringToPrintFormat As StringFormat
            Dim pagesettings As System.Drawing.Printing.PageSettings = PrintDocument1.DefaultPageSettings
            Dim leftMargin As Integer = e.PageSettings.PrintableArea.Height
            Dim rightMargin As Integer = e.PageSettings.PrintableArea.Width
            Dim topMargin As Integer = 0
            Dim bottomMargin As Integer = 0
            pagesettings = Nothing
            Dim paperHeight As Integer = Math.Round(leftMargin / 1)

            ' The drawing area starts at the page origin, using the printable width and height
            ' held in rightMargin and leftMargin.
            printMarginBounds = New Rectangle(topMargin, bottomMargin, rightMargin, leftMargin)
            stringToPrintFormat = New StringFormat(StringFormatFlags.LineLimit)

            ' With LineLimit, stringMeasured counts only the characters on lines that fit whole.
            ' Mid is 1-based, so Mid(TextToPrint, a + 1) is the same text that Substring(a)
            ' starts.
            e.Graphics.MeasureString(Mid(TextToPrint, a + 1), printFont, New SizeF(rightMargin, leftMargin), stringToPrintFormat, stringMeasured, linesFilled)
            e.Graphics.DrawString(TextToPrint.Substring(a, stringMeasured), printFont, Brushes.Black, printMarginBounds, stringToPrintFormat)
            printFont.Dispose()
            stringToPrintFormat.Dispose()

            ' For example, with 900 characters of which 600 fit, page 1 draws 0–599 and sets a to
            ' 600, and page 2 draws the rest.
            a = a + stringMeasured
            If a < TextToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting a to 0 makes the next print job start from the top of the text.
                a = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub



End Class
