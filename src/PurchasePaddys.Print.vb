' Builds a plain-text paddy purchase receipt and sends it to a fixed printer, and computes the
' moisture amount from a rate and a quantity. Clicking print runs PrintHeader, ItemsToBePrinted
' and printFooter in that order, and each appends to the shared TextToPrint string. PrintHeader
' resets that string, and printFooter sets pFlag from the user's confirmation. If pFlag is 1, the
' PrintPage handler draws TextToPrint across as many pages as it needs, using the form-level j to
' remember where each page ended. Other state shared between these methods includes st, adp, ds1,
' r, count, totamt, forma3 and the connection cn.
Imports System.Data.OleDb
Imports System.IO.StreamReader
Imports System.Drawing.Printing
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Multiplies the rate and quantity texts through implicit numeric conversion, so a rate of
    ''' "2.5" and a quantity of "40" put "100.00" into the box. Text that is not numeric throws and
    ''' shows the message instead.
    ''' </summary>
    Private Sub moisAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisAmt.Click
        Try
            moisAmt.Text = Format((moisRat.Text * mQty.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub moisAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisAmt.TextChanged

    End Sub

    ''' <summary>
    ''' The order matters: the header must run first because it clears TextToPrint, and the footer
    ''' must run last because it shows the finished text and sets pFlag.
    ''' </summary>
    Private Sub printPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPur.Click
        PrintHeader()
        ItemsToBePrinted()
        printFooter()
        If pFlag = 1 Then
            ' StandardPrintController prints without the progress dialog that the default WinForms
            ' controller shows.
            Dim pc As New StandardPrintController()
            PrintDocument1.PrintController = pc
            Try
                PrintDocument1.Print()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Sets the target printer by name once, when the form loads, so every later Print call
        ' goes to that device.
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"

    End Sub

    Public Sub PrintHeader()


        Dim pCount As Integer
        Dim blank As String
        TextToPrint = ""
        Dim blanks As String = ""

        pCount = blanks.Length
        st = "Purchase Receipt of Paddy"
        pCount = st.Length
        ' Centres the title in a 40-character line: (40 - 25) / 2 gives 7.5, and the implicit
        ' Integer conversion rounds it to 8 leading spaces.
        blank = New String(" ", ((40 - pCount) / 2))
        TextToPrint &= blank + st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint &= st & Environment.NewLine
        st = "Sample Grain Traders"
        TextToPrint &= st & Environment.NewLine

        st = "Riverside Road, Eastfield"
        TextToPrint &= st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint &= st & Environment.NewLine
        ' The empty BagIssued column keeps later columns at fixed positions, because the code
        ' below reads fields by index 0 to 12.
        st = "select  BILL_NO, BILL_Dat, Supplier, Address, Vehicle, Remark, Bag as TotalBag, '' as BagIssued, TruckWt, KLess, LessAmt, Qty, Amount  from WheatMaster mm where BILL_NO=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
        ds1 = New DataSet()
        r = adp.Fill(ds1, "cha")
        ' r holds the number of rows Fill added, and any nonzero count counts as true. Only the
        ' first row is read.
        If r Then
            Dim paddyid As String
            ' Val drops leading zeros and text after the number, so a bill number of "00012"
            ' prints as "12".
            paddyid = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Dim datePDN As String = ds1.Tables("cha").Rows(0).Item(1).ToString
            Dim seller As String = ds1.Tables("cha").Rows(0).Item(2).ToString
            Dim sellerAddress As String = ds1.Tables("cha").Rows(0).Item(3).ToString
            Dim vehicle As String = ds1.Tables("cha").Rows(0).Item(4).ToString
            Dim tBill As String = ds1.Tables("cha").Rows(0).Item(5).ToString
            Dim bagTot As String = ds1.Tables("cha").Rows(0).Item(6).ToString
            Dim bagIss As String = ds1.Tables("cha").Rows(0).Item(7).ToString
            Dim trQty As String = ds1.Tables("cha").Rows(0).Item(8).ToString
            Dim khadLess As String = ds1.Tables("cha").Rows(0).Item(9).ToString
            Dim bagLess As String = ds1.Tables("cha").Rows(0).Item(10).ToString
            Dim netQty As String = ds1.Tables("cha").Rows(0).Item(11).ToString
            Dim netAmt As String = ds1.Tables("cha").Rows(0).Item(12).ToString
            st = "Receipt No.: " + paddyid + ",    Date: " + datePDN
            TextToPrint &= st & Environment.NewLine + Environment.NewLine
            st = "Seller Name: " + seller
            TextToPrint &= st & Environment.NewLine
            st = "Address : " + sellerAddress
            TextToPrint &= st & Environment.NewLine
            st = "Vehicle : " + vehicle
            TextToPrint &= st & Environment.NewLine
            st = "----------------------------------------^--"
            TextToPrint &= st & Environment.NewLine
            st = "T.R.Qty in Qtl  : " + Format(Val(trQty), "0.00") + ",  Bags: " + bagTot
            TextToPrint &= st & Environment.NewLine
            st = "Khad Less in Qtl: " + Format(Val(khadLess), "0.00")
            TextToPrint &= st & Environment.NewLine
            st = "Bags Less in Qtl: " + Format(Val(bagLess), "0.00") + ",  Empty Bags: " + bagIss
            TextToPrint &= st & Environment.NewLine
            st = "Net Quantity    : " + Format(Val(netQty), "0.00")
            TextToPrint &= st & Environment.NewLine
        Else
            MsgBox("Id for Print Not Created.")
            ' Leaves TextToPrint holding only the title and address lines.
            Return
        End If
        st = "----------------------------------------^--"
        TextToPrint &= st & Environment.NewLine
        ' Sets left-aligned columns 22, 10 and 10 characters wide for the ITEM, QTY and AMT.
        ' headings. forma3 keeps the 22-character first column for the lines below.
        forma = "{0,-22} {1,-10} {2,-10}"
        st = String.Format(forma, "ITEM", "QTY", "AMT.")
        TextToPrint &= st & Environment.NewLine
        st = "BAG, RATE"
        TextToPrint &= st & Environment.NewLine
        forma3 = "{0,-22}"
        st = String.Format(forma3, "Kg/BAG")
        TextToPrint &= st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint &= st & Environment.NewLine

    End Sub

    ''' <summary>
    ''' Appends three text lines for each PaddyItem row on the bill and records the row count and
    ''' amount total for the footer.
    ''' </summary>
    Public Sub ItemsToBePrinted()

        Dim itm As String
        Dim itmDesc As String
        Dim itmQty As String
        Dim itmUnit As String
        Dim itmAmt As String
        Dim itmRate As String
        Dim itmtAmt As Double
        Dim itmqtyTot As Double
        Dim i As Integer
        count = 0
        totamt = 0
        Try
            ' Reads columns by position: 1 is the item, 2 the bag count, 3 the kg per bag, 4 the
            ' quantity, 5 the rate and 6 the amount.
            st = "select  * from PaddyItem  where BILL_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
            ds1 = New DataSet()

            r = adp.Fill(ds1, "cha")
            itmqtyTot = 0.0
            itmtAmt = 0
            ' With zero rows the loop does not run, so count and totamt stay at 0.
            For i = 0 To r - 1
                ' CDbl throws on empty or non-numeric text; the catch then skips the remaining
                ' rows and leaves count and totamt at 0.
                itmqtyTot = itmqtyTot + CDbl(ds1.Tables("cha").Rows(i).Item(4).ToString)
                itmtAmt = itmtAmt + CDbl(ds1.Tables("cha").Rows(i).Item(6).ToString)

                itm = ds1.Tables("cha").Rows(i).Item(1).ToString.Trim.ToLower
                itmDesc = CType(ds1.Tables("cha").Rows(i).Item(2).ToString.Trim, String)
                itmUnit = CType(ds1.Tables("cha").Rows(i).Item(3).ToString.Trim, String)
                itmQty = ds1.Tables("cha").Rows(i).Item(4).ToString.Trim
                itmRate = ds1.Tables("cha").Rows(i).Item(5).ToString.Trim
                itmAmt = ds1.Tables("cha").Rows(i).Item(6).ToString.Trim

                ' The quantity and amount strings are reformatted for display only; the totals
                ' above were taken from the raw column text.
                itmQty = Format(Val(itmQty), "0.00") & " Qtl."
                itmAmt = "Rs." & Format(Val(itmAmt), "0.00")
                itmDesc &= " Bags"
                itmRate = "Rs." & Format(Val(itmRate), "0.00")
                itmUnit &= " Kg."
                If itm.Length < 14 Then

                    st = itm & ", " & itmQty & ", " & itmAmt
                Else
                    st = itm & ", " & itmQty & ", " & itmAmt

                End If
                TextToPrint &= st & Environment.NewLine
                st = itmDesc + ",  " + itmRate
                TextToPrint &= st & Environment.NewLine

                st = String.Format(forma3, itmUnit)
                TextToPrint &= st & Environment.NewLine & Environment.NewLine
            Next
            ' These are set only after every row has been appended, so a failure part-way leaves
            ' the footer showing 0 items.
            count = r
            totamt = Format(itmtAmt, "0.00")
        Catch expError As Exception
            MsgBox(expError.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the receipt with totals and signature labels, then shows the whole text for
    ''' confirmation. The answer is stored in pFlag, which printPur_Click checks before printing.
    ''' </summary>
    Public Sub printFooter()


        Dim i As Integer
        Dim blank As String
        i = 0
        blank = ""

        st = "----------------------------------------^--"
        TextToPrint &= st & Environment.NewLine
        st = "No.of Items=" + CType(count, String) + ",   Total= Rs." + Format(totamt, "##,##,000.00")
        TextToPrint &= st & Environment.NewLine
        st = "----------------------------------------^--"

        Dim aString As String
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine
        aString = "Signature of Buyer"
        ' Padding "Signature of Buyer" to 22 characters puts the seller label in the same column
        ' as the item column width used above.
        st = aString.PadRight(22)
        TextToPrint = TextToPrint & st

        aString = "Signature of Seller"
        st = aString.PadRight(20)
        TextToPrint &= st & Environment.NewLine

        Dim result As DialogResult = MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)


        ' Yes, the default button, sets pFlag to 1; No sets it to 0 and nothing is printed.
        If result = DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If


    End Sub


    ''' <summary>
    ''' Character offset into TextToPrint where the next page starts. It persists between PrintPage
    ''' calls.
    ''' </summary>
    Dim j As Integer
    ''' <summary>
    ''' Called once per page. It measures how many characters of the remaining text fit on the
    ''' printable area, draws exactly those, and advances j by that amount.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try

            Dim printFont As New Font("Courier New", 8, FontStyle.Bold)

            Dim pageSettings As PageSettings = PrintDocument1.DefaultPageSettings
            Dim pageHeight As Integer = e.PageSettings.PrintableArea.Height
            Dim pageWidth As Integer = e.PageSettings.PrintableArea.Width
            Dim leftMargin As Integer = 0
            Dim topMargin As Integer = 0
            Dim lineCount As Integer

            pageSettings = Nothing
            lineCount = pageHeight / 1

            Dim rectPrintingArea As New Rectangle(leftMargin, topMargin, pageWidth, pageHeight)

            ' LineLimit keeps partly visible lines out of the layout, so charsFitted counts only
            ' whole lines and no line is split between pages.
            Dim fmt As New StringFormat(StringFormatFlags.LineLimit)

            Dim linesFilled As Integer
            Dim charsFitted As Integer
            ' Mid is 1-based, so Mid(TextToPrint, j + 1) is the same text as Substring(j).
            e.Graphics.MeasureString(Mid(TextToPrint, j + 1), printFont, New SizeF(pageWidth, pageHeight), fmt, charsFitted, linesFilled)

            e.Graphics.DrawString(TextToPrint.Substring(j, charsFitted), printFont, Brushes.Black, rectPrintingArea, fmt)
            printFont.Dispose()
            fmt.Dispose()

            j += charsFitted

            If j < (TextToPrint.Length) Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting j after the last page makes the next print job start from the
                ' beginning of the text.
                j = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same calculation as moisAmt_Click when focus leaves the rate box, so the amount
    ''' updates without clicking it.
    ''' </summary>
    Private Sub moisRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles moisRat.Leave
        Try
            moisAmt.Text = Format((moisRat.Text * mQty.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub moisRat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles moisRat.TextChanged

    End Sub
End Class
