' Carries out the wheat supplier payment form's actions against an OLE DB database through the
' shared cn, cmd, adp and st. These actions delete a voucher everywhere it was posted, list a
' supplier's payments, compute a bill's due amount, export the grid to Excel and print a cash
' money receipt. For printing, PayPrint_Click stores one LedgerPrint row, PrintHeader and
' printFooter build TextToPrint from it and set pFlag from a confirmation, and
' PrintDocument1_PrintPage pages the text using offset h. Amounts are worded by NumberInWords,
' which appends to the shared string w.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class PayToPartyWheat
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes voucher vno.Text from every per-ledger table, then from each table in tables, then
    ''' from Voucher and WheatMasterPay. Failures inside the two loops are ignored and the next
    ''' table is tried. A failure in either of the last two deletes stops the sequence and is shown.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "select * from Ledger order by LName"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                Dim n As Integer
                ' The first Ledger column forms the table name, so ledger id 7 targets table L7.
                n = ds1.Tables("cha").Rows(i).Item(0).ToString
                Try
                    st = "delete from L" & n & " where vNo=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            Dim x As Integer
            For x = 0 To tables.Length - 1
                Try
                    st = "delete from " & tables(x) & " where VNo=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            st = "delete from WheatMasterPay where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellContentClick

    End Sub


    ''' <summary>
    ''' Opens a new LedgerEntry form with the supplier name prefilled under Sundry Creditors, and
    ''' hides its update and remove buttons.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim ledenty As New LedgerEntry
        ledenty.rLi.Checked = True
        ledenty.leg.Text = lna.Text
        ledenty.grp.Text = "Sundry Creditors"
        ledenty.updat.Visible = False
        ledenty.remov.Visible = False
        ledenty.Show()
    End Sub

    ''' <summary>
    ''' Deletes entries dated dDat.Text from every per-ledger table, silently skipping any table
    ''' whose delete fails.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ds2 As DataSet
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "select * from Ledger"
            adp = New OleDbDataAdapter(st, cn)
            ds2 = New DataSet
            r = adp.Fill(ds2, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                Dim n As Integer
                n = ds2.Tables("cha").Rows(i).Item(0).ToString
                Try
                    st = "delete from L" & n & " where vDate=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", dDat.Text)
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

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MsgBox("Create New Ledger Name in 'Under-Ledger' Box.")
        lna.Text = ""
        lnagrp.Text = "Indirect Expenses"
    End Sub

    Private Sub dAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dAmt.TextChanged
        comAmt.Text = dAmt.Text
    End Sub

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
        Dim misVal As Object = System.Reflection.Missing.Value
        Dim Excel = New Microsoft.Office.Interop.Excel.ApplicationClass()
        Dim wBk As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim wSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        Dim reportPath As String = IO.Path.GetFullPath("report.xls")
        Excel.DisplayAlerts = False
        Try
            wBk = Excel.Workbooks.Add(misVal)
            wSheet = CType(wBk.Sheets("sheet1"), Microsoft.Office.Interop.Excel.Worksheet)

            'export the Columns to excel file
            Dim j, i As Integer
            ' Excel cells are 1-based, so grid column j goes to sheet column j+1, headers fill row
            ' 1, and grid row i lands on sheet row i+2.
            Dim cs As Integer = dg1.ColumnCount - 1
            Dim rs As Integer = dg1.RowCount - 1
            For j = 0 To cs
                wSheet.Cells(1, j + 1) = dg1.Columns(j).HeaderText
            Next
            ' Looping to rs-1 covers grid rows 0 to RowCount-2, so the last grid row is not
            ' exported; with 5 grid rows, rows 0 to 3 are written.
            For i = 0 To rs - 1
                For j = 0 To cs
                    wSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString()
                Next j
            Next i
            wSheet.SaveAs(reportPath)
        Finally
            If wBk IsNot Nothing Then wBk.Close(False)
            Excel.Quit()
            releaseObject(Excel)
            releaseObject(wBk)
            releaseObject(wSheet)
        End Try
        MsgBox("You can find the file report.xls")
        Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' Appends words for 1 to 99 to w: 11 to 19 use teen, 1 to 9 use u, exact tens such as 40 use t
    ''' alone, and the rest join tens and units, so 56 appends " Fifty" and " Six" separated by a
    ''' space.
    ''' </summary>
    Public Sub TwoDigitsInWords(ByVal n As Integer)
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
    ''' Splits n into crore, lac, thousand and hundred groups, words each group with
    ''' TwoDigitsInWords, and reduces n with Mod before the next test. For 123456 this gives " One
    ''' Lac ", then " Twenty  Three Thousand ", " Four Hundred " and " Fifty  Six". The caller must
    ''' clear w first.
    ''' </summary>
    Sub NumberInWords(ByVal n As Integer)
        If n > 9999999 And n < 1000000000 Then
            TwoDigitsInWords(Int(n / 10000000))
            w = w & " Crore "
            n = n Mod 10000000
        End If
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
        If n <> 0 Then
            TwoDigitsInWords(n)
        End If
    End Sub
    Private Sub PayPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PayPrint.Click
        ' The word tables are refilled on every click before NumberInWords reads them; index 0 is
        ' not filled.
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
            Dim tem As String = ""
            If dAmt.Text = "" Then
                tem = printAmt
            Else
                tem = dAmt.Text
            End If
            ' Only cash payments (rd11) get a receipt; Exit Sub still passes through Finally,
            ' which closes cn.
            If rd11.Checked = False Then
                MsgBox("Print Not Possible for Non-Cash")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' LedgerPrint is emptied first, so PrintHeader, which reads only row 0, finds this
            ' receipt.
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            w = ""
            ' w is cleared because NumberInWords only appends; Val and then Int drop the fraction,
            ' so 1250.75 is worded as 1250.
            NumberInWords(Int(Val(tem)))
            Dim inwords As String = w
            ' OLE DB parameters bind by position. DrCr therefore receives the supplier name, Lname
            ' the address and vType the amount in words, and PrintHeader reads them back from
            ' those columns.
            st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(?,?,?,?,?,?,0,'')"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", comAdd.Text)
            cmd.Parameters.AddWithValue("?", inwords)
            cmd.Parameters.AddWithValue("?", tem)
            cmd.ExecuteNonQuery()
            ' Each of these steps appends to TextToPrint, so their order matters. printFooter's
            ' confirmation sets pFlag, which is tested next.
            PrintHeader()
            ItemsToBePrinted()
            printFooter()
            If pFlag = 1 Then
                Dim docController As StandardPrintController = New StandardPrintController
                PrintDocument1.PrintController = docController
                Try
                    PrintDocument1.Print()
                Catch exc As Exception
                    MsgBox(exc.Message)
                End Try
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds TextToPrint from the single LedgerPrint row: a centred title, rules, then date,
    ''' name, address, amount and amount in words. With no row it shows a message and returns after
    ''' the first rule, and the caller still goes on to printFooter.
    ''' </summary>
    Sub PrintHeader()
        TextToPrint = ""

        Dim RegRDLCenteredText As String = ""
        Dim CenteredLineLength As Integer

        CenteredLineLength = RegRDLCenteredText.Length
        st = "MONEY RECEIPT"
        Dim NameText As String = st
        'now add spaces before the text so it will be centered based on its length
        CenteredLineLength = NameText.Length
        ' For "MONEY RECEIPT", (40 - 13) / 2 is 13.5, which converts to 14 spaces under banker's
        ' rounding.
        Dim padding2 As New String(" ", (40 - CenteredLineLength) / 2)
        TextToPrint = TextToPrint & padding2 & NameText & Environment.NewLine


        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st & Environment.NewLine

        Dim vno, j, brecnice As String

        st = "select  vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark from LedgerPrint"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            vno = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            brecnice = ds1.Tables("cha").Rows(0).Item(1).ToString

            j = ds1.Tables("cha").Rows(0).Item(2).ToString
            Dim ena As String = ds1.Tables("cha").Rows(0).Item(3).ToString
            Dim cam As String = ds1.Tables("cha").Rows(0).Item(4).ToString
            Dim amtr As String = ds1.Tables("cha").Rows(0).Item(5).ToString

            st = "              Date :" & brecnice
            TextToPrint = TextToPrint + st & Environment.NewLine

            st = "----------------------------------------^--"
            TextToPrint = TextToPrint + st & Environment.NewLine

            st = "NAME: " & Environment.NewLine & j
            TextToPrint = TextToPrint + st & Environment.NewLine

            st = "Address : " & Environment.NewLine & ena
            TextToPrint = TextToPrint + st & Environment.NewLine

            st = "Amount : " & Format(Val(amtr), "0.00")
            TextToPrint = TextToPrint + st & Environment.NewLine

            st = "(" & cam & ")"
            TextToPrint = TextToPrint + st & Environment.NewLine
        Else
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st & Environment.NewLine
    End Sub

    Sub ItemsToBePrinted()
    End Sub

    ''' <summary>
    ''' Appends spacing and the two signature captions, then shows the whole receipt; answering No
    ''' sets pFlag to 0, so PayPrint_Click skips printing.
    ''' </summary>
    Sub printFooter()
        st = ""
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine

        st = "Auth. Sign."
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine & Environment.NewLine

        st = "Receiver Sign."
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine


        If MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If

    End Sub
    ''' <summary>
    ''' Prints TextToPrint page by page, with h as the character offset already printed.
    ''' MeasureString with LineLimit counts the characters that fit as whole lines in the printable
    ''' area. That slice is drawn and h advances by the same count.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim newFont As New Drawing.Font("Courier New", 8, FontStyle.Bold)
            Dim pagesetup As PageSettings = PrintDocument1.DefaultPageSettings
            Dim printableHeight As Integer = e.PageSettings.PrintableArea.Height
            Dim printableWidth As Integer = e.PageSettings.PrintableArea.Width
            Dim marginX As Integer = 0
            Dim marginY As Integer = 0
            Dim UpperMargin As Integer = 0

            pagesetup = Nothing

            marginY = printableHeight / 1
            'marginX can be changed to print into the end margin based on what needs to be printed on the line
            Dim rectf As New Rectangle(marginX, UpperMargin, printableWidth, printableHeight)
            Dim format As StringFormat
            format = New StringFormat(StringFormatFlags.LineLimit)
            Dim linesFilled, charsFitted As Integer
            ' Mid is 1-based, so Mid(TextToPrint, h+1) is the same remaining text that
            ' Substring(h, ...) draws from.
            e.Graphics.MeasureString(Mid(TextToPrint, h + 1), newFont, New SizeF(printableWidth, printableHeight), format, charsFitted, linesFilled)
            e.Graphics.DrawString(TextToPrint.Substring(h, charsFitted), newFont, Brushes.Black, rectf, format)
            newFont.Dispose()
            format.Dispose()
            h += charsFitted
            ' In a single-line If, both statements after Else belong to it, so h resets to 0 only
            ' after the last page and the next print starts from the beginning.
            If h < TextToPrint.Length Then e.HasMorePages = True Else _
            e.HasMorePages = False : h = 0
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Dim h As Integer
    ''' <summary>
    ''' Lists the WheatMasterPay rows for the supplier in lna.Text by bill number and shows their
    ''' count in co; Fill opens and closes cn itself when it is closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        st = "select *  from WheatMasterPay where Supplier=? order by BILL_NO"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
    End Sub

    ''' <summary>
    ''' Due is the bill's amount from the tenth WheatMaster column minus all payments recorded
    ''' against it, so a 5000 bill with 3200 paid shows 1800.00. Rows(0) requires the bill number to
    ''' exist.
    ''' </summary>
    Private Sub cNoDue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNoDue.SelectedIndexChanged
        st = "select  * from WheatMaster where BILL_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", cNoDue.Text)
        Dim ds2 As New DataSet
        r = adp.Fill(ds2, "cha")
        cdat.Text = ds2.Tables("cha").Rows(0).Item(1).ToString
        Dim mn As Double = ds2.Tables("cha").Rows(0).Item(9).ToString

        st = "select sum(PayAmt) from WheatMasterPay where BILL_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", cNoDue.Text)
        ds2 = New DataSet
        r = adp.Fill(ds2, "cha")
        Dim ma As Double = 0
        ' A SUM over no payments yields null, whose text is empty, so ma stays 0 and the whole
        ' bill amount is due.
        If ds2.Tables("cha").Rows(0).Item(0).ToString <> "" Then
            ma = ds2.Tables("cha").Rows(0).Item(0).ToString
        End If
        dueAmt.Text = Format(mn - ma, "0.00")
    End Sub
End Class
