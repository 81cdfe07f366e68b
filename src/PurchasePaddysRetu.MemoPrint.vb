' Builds a text memo for a paddy purchase return, prints it, and also handles saving the return,
' the report buttons and the form's quantity calculations. PrintHeader, ItemsToBePrinted and
' printFooter share the TextToPrint buffer and must run in that order. The header clears the
' buffer and sets forma3, which the items reuse, and the items set count and totamt, which the
' footer prints. printFooter ends by asking for confirmation and setting pFlag, and
' PrintDocument1_PrintPage then splits the finished buffer across pages. saveMaster_Click writes
' the return row and a matching credit line into the supplier's ledger table, while the report
' buttons refill a print table and open RepotPRINT.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a fresh memo with the title block, then loads the saved return for rNo.Text and
    ''' appends its receipt, seller and quantity lines, followed by the item column headings. If no
    ''' return matches, it shows a message and leaves after the title block, so the headings are
    ''' never added.
    ''' </summary>
    Sub PrintHeader()
        Dim pr As String
        Dim slen As Integer

        Dim BaknetDetail As String = ""

        Dim ApsGST As String

        ' Only this method resets the buffer; ItemsToBePrinted and printFooter just append, so
        ' each print has to start here.
        TextToPrint = ""

        ApsGST = ""

        slen = ApsGST.Length

        st = "Purchase Receipt of Paddy"
        slen = st.Length
        ' Centres the title in 40 columns. The title is 25 characters, so (40 - 25) / 2 = 7.5, and
        ' CType rounds that to even, giving 8 leading spaces.
        pr = New String(" "c, CType(((40 - slen) / 2), Integer))
        TextToPrint = TextToPrint + pr + st + Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine
        st = "Green Valley Foods"
        TextToPrint = TextToPrint + st + Environment.NewLine
        st = "Riverside, Millbrook"
        TextToPrint = TextToPrint + st + Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine

        ' The columns are read below by position (0 to 12), so this select order must stay in step
        ' with those indexes. BagIssued is an empty literal, so the "Empty Bags" text is printed
        ' blank.
        st = "select  Return_NO, Return_Dat, Supplier, Address, Vehicle, Remark, TotalBag, '' as BagIssued, TruckWt, KLess, LessAmt, Qty, Amount  from WheatMasterRetu mm where Return_NO=?"

        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' Fill returns the number of rows loaded; zero means no return is saved under this number.
        If r <> 0 Then
            Dim slNo As String
            Dim sdat As String

            ' Val reads the leading numeric part of the text, so "0012" prints as 12, and text
            ' with no number prints as 0.
            slNo = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)

            sdat = ds1.Tables("cha").Rows(0).Item(1).ToString

            Dim crName As String
            Dim crAdd As String
            Dim vehNNo As String
            crName = ds1.Tables("cha").Rows(0).Item(2).ToString
            crAdd = ds1.Tables("cha").Rows(0).Item(3).ToString
            vehNNo = ds1.Tables("cha").Rows(0).Item(4).ToString

            Dim rmark As String
            Dim tbag As String
            Dim ebag As String
            Dim trw As String
            Dim kless As String
            Dim bless As String
            Dim nq As String
            Dim na As String
            rmark = ds1.Tables("cha").Rows(0).Item(5).ToString
            tbag = ds1.Tables("cha").Rows(0).Item(6).ToString
            ebag = ds1.Tables("cha").Rows(0).Item(7).ToString
            trw = ds1.Tables("cha").Rows(0).Item(8).ToString
            kless = ds1.Tables("cha").Rows(0).Item(9).ToString
            bless = ds1.Tables("cha").Rows(0).Item(10).ToString
            nq = ds1.Tables("cha").Rows(0).Item(11).ToString
            na = ds1.Tables("cha").Rows(0).Item(12).ToString

            st = "Receipt No.: " + slNo + ",    Date: " + sdat
            TextToPrint = TextToPrint + st + Environment.NewLine + Environment.NewLine
            st = "Seller Name: " + crName
            TextToPrint = TextToPrint + st + Environment.NewLine

            st = "Address : " + crAdd
            TextToPrint = TextToPrint + st + Environment.NewLine
            st = "Vehicle : " + vehNNo
            TextToPrint = TextToPrint + st + Environment.NewLine

            st = "----------------------------------------^--"
            TextToPrint = TextToPrint + st + Environment.NewLine

            ' Val gives 0 for empty or non-numeric cells, so a missing weight prints as 0.00
            ' instead of failing.
            st = "T.R.Qty in Qtl  : " + Format(Val(trw), "0.00") + ",  Bags: " + tbag
            TextToPrint = TextToPrint + st + Environment.NewLine

            st = "Khad Less in Qtl: " + Format(Val(kless), "0.00")
            TextToPrint = TextToPrint + st + Environment.NewLine
            st = "Bags Less in Qtl: " + Format(Val(bless), "0.00") + ",  Empty Bags: " + ebag
            TextToPrint = TextToPrint + st + Environment.NewLine

            st = "Net Quantity    : " + Format(Val(nq), "0.00")
            TextToPrint = TextToPrint + st + Environment.NewLine
        Else
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine
        forma = "{0,-22} {1,-10} {2,-10}"

        st = String.Format(forma, "ITEM", "QTY", "AMT.")
        TextToPrint = TextToPrint + st + Environment.NewLine
        st = "BAG, RATE"
        TextToPrint = TextToPrint + st + Environment.NewLine

        ' This is kept as a field because ItemsToBePrinted formats every quantity line with it,
        ' which is why the header has to run first.
        forma3 = "{0,-22}"
        st = String.Format(forma3, "Kg/BAG")
        TextToPrint = TextToPrint + st + Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine

    End Sub
    ''' <summary>
    ''' Appends three lines for each PaddyItem row of the current return: name, rate and amount;
    ''' bags and freight; then the quantity in kg followed by a blank line. It also sums the amount
    ''' column for the footer.
    ''' </summary>
    Sub ItemsToBePrinted()
        Dim citem As String
        Dim pkg As String
        Dim rate As String
        Dim amt As String
        Dim vFri As String
        Dim qty As String
        Dim t1 As Double
        Dim t2 As Double
        Try

            st = "select  * from PaddyItem  where Return_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rNo.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            t1 = 0
            t2 = 0
            ' When there are no item rows, nothing is appended and count and totamt become 0 and
            ' "0.00".
            For i As Integer = 0 To r - 1 Step +1
                ' Each text cell is converted to Double implicitly here. A non-numeric cell
                ' throws, the Catch shows the exception, and count and totamt keep whatever values
                ' they held before.
                t1 = t1 + ds1.Tables("cha").Rows(i).Item(4).ToString
                t2 = t2 + ds1.Tables("cha").Rows(i).Item(6).ToString
                citem = ds1.Tables("cha").Rows(i).Item(1).ToString.Trim.ToLower
                pkg = ds1.Tables("cha").Rows(i).Item(2).ToString.Trim
                qty = ds1.Tables("cha").Rows(i).Item(3).ToString.Trim
                rate = ds1.Tables("cha").Rows(i).Item(4).ToString.Trim
                vFri = ds1.Tables("cha").Rows(i).Item(5).ToString.Trim
                amt = ds1.Tables("cha").Rows(i).Item(6).ToString.Trim

                ' For example, a rate of "12.5" becomes "12.50 Qtl." and an amount of "300"
                ' becomes "Rs.300.00".
                rate = New String(Format(Val(rate), "0.00") + " Qtl.")
                amt = "Rs." + Format(Val(amt), "0.00")

                pkg = pkg + " Bags"
                vFri = "Rs." + Format(Val(vFri), "0.00")

                qty = qty + " Kg."


                If citem.Length < 14 Then
                    st = citem + ", " + rate + ", " + amt

                Else
                    st = citem + ", " + rate + ", " + amt
                End If
                TextToPrint = TextToPrint + st + Environment.NewLine

                st = pkg + ",  " + vFri
                TextToPrint = TextToPrint + st + Environment.NewLine
                st = String.Format(forma3, qty)
                TextToPrint = TextToPrint + st + Environment.NewLine + Environment.NewLine

            Next
            count = r
            ' totamt receives the summed amounts as text with two decimals, for example 1500 +
            ' 250.5 gives "1750.50". printFooter formats it again.
            totamt = Format(t2, "0.00")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Closes the memo with the item count, the total and a signature line, then shows the whole
    ''' memo in a Yes/No box. pFlag is set to 1 on Yes and 0 on No.
    ''' </summary>
    Sub printFooter()
        Dim ct As Integer
        Dim pr As String

        ct = 0
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine

        st = "No.of Items=" + CStr(count) + ",   Total= Rs." + Format(totamt, "##,##,000.00")

        TextToPrint = TextToPrint + st + Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint + st + Environment.NewLine + Environment.NewLine + Environment.NewLine

        pr = "Signature of Buyer"
        ' Padding the buyer caption to 22 characters starts the seller caption at column 23, which
        ' lines up with the 22-wide item column used in the heading.
        st = pr.PadRight(22)
        TextToPrint = TextToPrint + st
        pr = "Signature of Seller"
        st = pr.PadRight(20)
        TextToPrint = TextToPrint + st + Environment.NewLine

        ' The message box previews the exact text that will be printed, with Yes as the default
        ' button.
        If MessageBox.Show(TextToPrint + Environment.NewLine + " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If
    End Sub

    ''' <summary>
    ''' Prints TextToPrint one page at a time in 8-point bold Courier New. It measures how much of
    ''' the remaining text fits the printable area, draws exactly that many characters, and asks for
    ''' another page while text remains.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Using printFont As New System.Drawing.Font("Courier New", 8, System.Drawing.FontStyle.Bold)

            Dim pagesetup As System.Drawing.Printing.PageSettings = PrintDocument1.DefaultPageSettings
            ' PrintableArea is given in hundredths of an inch. Its width and height become the
            ' layout box, which is drawn from origin 0,0.
            Dim xMargin As Integer = e.PageSettings.PrintableArea.Width
            Dim yMargin As Integer = e.PageSettings.PrintableArea.Height
            Dim pWidth As Integer = 0
            Dim pheight As Integer = 0
            Dim lineNumber, charsOnPage As Integer

            pagesetup = Nothing
            Dim noOfPages As Integer = CInt(yMargin / 1)

            Dim rectPrintingArea As New Rectangle(pWidth, pheight, xMargin, yMargin)
            ' LineLimit makes measuring and drawing keep only whole lines, so a line that would be
            ' cut at the page bottom moves to the next page instead.
            Dim fmt As New StringFormat(StringFormatFlags.LineLimit)
            ' In this MeasureString overload the first out argument gets the count of characters
            ' that fit, and the second gets the count of lines. So lineNumber holds characters
            ' here. Mid is 1-based, which is why it starts at the stored position plus one,
            ' matching Substring's 0-based start below.
            e.Graphics.MeasureString(Mid(TextToPrint, k + 1), printFont, New SizeF(xMargin, yMargin), fmt, lineNumber, charsOnPage)

            e.Graphics.DrawString(TextToPrint.Substring(k, lineNumber), printFont, System.Drawing.Brushes.Black, rectPrintingArea, fmt)
            fmt.Dispose()
            ' For example, a 2000-character memo where 1500 characters fit gives a first page of
            ' 1500 characters and HasMorePages set to True. The next call then resumes at
            ' character 1500.
            k += lineNumber
            If k < TextToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Setting the position back to 0 once the text is finished means the next print
                ' job starts at the top of the memo.
                k = 0
            End If
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Sets the moisture amount to rate times mQty with two decimals, for example 2.5 × 4 gives
    ''' "10.00". Non-numeric input throws, a message is shown, and moisAmt keeps its old value.
    ''' </summary>
    Private Sub moisRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles moisRat.Leave
        Try
            moisAmt.Text = Format(moisRat.Text * mQty.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub moisRat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles moisRat.TextChanged

    End Sub

    ''' <summary>
    ''' Before checking anything, this overwrites trwt with pQty and sets kless, pUn, pFri, pCom and
    ''' advAmt to 0. Those are the values that get saved, whatever was typed.
    ''' </summary>
    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        Try
            Dim pltdno As Integer

            Dim chk As Boolean
            Dim m As Integer


            trwt.Text = pQty.Text
            kless.Text = 0
            pUn.Text = 0
            pFri.Text = 0
            pCom.Text = 0
            advAmt.Text = 0
            ' Or does not short-circuit, so all three tests always run. A non-numeric pQty throws
            ' while being compared with 0, which lands in the Catch, and Finally still closes the
            ' connection.
            chk = rNo.Text.Trim = "" Or rBuy.Text = "" Or pQty.Text = 0
            If chk = True Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            m = LedgerPresent(rBuy.Text)

            ' The supplier must already have a ledger, because the credit entry below is written
            ' into that ledger's own table.
            chk = m = 0
            If chk = True Then
                MsgBox("Supplier is New One. At first Create its Ledger.")
                Exit Sub
            End If

            VoucherSave()

            chk = cn.State = ConnectionState.Closed
            If chk Then
                cn.Open()

            End If

            ' With no column list, the values bind by position to the table's column order. There
            ' are 14 parameters, an empty literal, 1 parameter, two empty literals and 9
            ' parameters, which makes 24 and matches the 24 AddWithValue calls below in order.
            st = "INSERT INTO WheatMasterRetu VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,'',?,'','',"
            st = st + "?,?,?,?,?,?,?,?,?)"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", rNo.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", rBuy.Text.Trim)
            cmd.Parameters.AddWithValue("?", rAdd.Text.Trim)
            cmd.Parameters.AddWithValue("?", tno.Text.Trim)
            cmd.Parameters.AddWithValue("?", rrem.Text)
            cmd.Parameters.AddWithValue("?", rGst.Text)
            cmd.Parameters.AddWithValue("?", pQty.Text)
            cmd.Parameters.AddWithValue("?", pRat.Text)
            cmd.Parameters.AddWithValue("?", pAmt.Text)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", pUn.Text)
            cmd.Parameters.AddWithValue("?", pFri.Text)
            cmd.Parameters.AddWithValue("?", pCom.Text)
            cmd.Parameters.AddWithValue("?", rNo1.Text)
            cmd.Parameters.AddWithValue("?", trwt.Text)
            cmd.Parameters.AddWithValue("?", kless.Text)
            cmd.Parameters.AddWithValue("?", advAmt.Text)
            cmd.Parameters.AddWithValue("?", Bjut.Text)
            cmd.Parameters.AddWithValue("?", Bpp.Text)
            cmd.Parameters.AddWithValue("?", Btot.Text)
            cmd.Parameters.AddWithValue("?", sNo.Text)
            cmd.Parameters.AddWithValue("?", pLess.Text)
            cmd.Parameters.AddWithValue("?", pBak.Text)
            cmd.ExecuteNonQuery()


            pltdno = LedgerId(rBuy.Text)
            ' The ledger table name is built from the id, so id 27 targets table L27. Deleting any
            ' row with this voucher number first means saving the same voucher again replaces its
            ' entry instead of adding a second one.
            st = "delete from L" + CStr(pltdno) + " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.ExecuteNonQuery()

            ' Writes a 'Cr' row for the return amount pAmt, tagged with the return number in two
            ' text columns.
            st = "insert into L" + CStr(pltdno) + " values(?,?,'Cr',?,'Purchase Return',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", vno.Text)
            cmd.Parameters.AddWithValue("?", rdat.Text)
            cmd.Parameters.AddWithValue("?", "Return Purchase No.-" + rNo.Text)
            cmd.Parameters.AddWithValue("?", pAmt.Text)
            cmd.Parameters.AddWithValue("?", "Return Purchase No.-" + rNo.Text)
            cmd.ExecuteNonQuery()


            ' Reloads the grid with every return, newest number first, so the saved row can be
            ' seen.
            st = "select Return_NO,Return_Dat,Supplier,Address,Vehicle,Remark,SupplierGST,Qty,RatePerKg,Amount,JuteBag,PPBag,TotalBag,Note2 as for_BILL_No" + " from WheatMasterRetu" + " order by Return_NO desc "

            showItem(st)
            MsgBox("Successfully Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is opened above only when closed, and it is closed here on success
            ' and on error alike.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds the supplier's return register for the dp1 to dp2 date range. It shows the matching
    ''' rows in the grid, copies the same rows into WheatPrintRetu stamped with the range text, and
    ''' passes the report query to RepotPRINT through stPrint and [Type].
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()

            End If
            ' Single quotes are doubled so that a name containing an apostrophe stays inside the
            ' SQL literal. cdate makes the range compare as dates and not as text.
            st = "select * from WheatMasterRetu where Supplier='" + rBuy.Text.Replace("'", "''") + "' and  cdate(Return_Dat) between cdate('" + dp1.Text.Replace("'", "''") + "') and cdate('" + dp2.Text.Replace("'", "''") + "') order by cdate(Return_Dat),Return_NO"
            showItem(st)

            ' Emptying WheatPrintRetu first means the report holds only the rows copied in this
            ' run.
            st = "delete from WheatPrintRetu"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into WheatPrintRetu select * from WheatMasterRetu where Supplier=? and  cdate(Return_Dat) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", rBuy.Text)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update WheatPrintRetu set note1=?"


            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", " " + dp1.Text + "  To  " + dp2.Text)
            cmd.ExecuteNonQuery()


            st = "select * from WheatPrintRetu  order by cdate(Return_Dat),Return_NO"

            stPrint = st
            [Type] = "PurchaseRegRetu"
            Dim ln As New RepotPRINT
            ln.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Shows the count of selected cells. Unless every cell is selected, it also lists each
    ''' selected value with a running sum in a Sum_Display window.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSum.Click
        'Counts the number of cells that are selected in the DataGridView.
        Dim cellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)

        If cellCount > 0 Then
            MessageBox.Show("No of cells selected=" & cellCount)

            'Use the function AreAllCellsSelected to check
            'whether all the cells are selected.
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & cellCount, "Selected Cells")

            Else
                Try
                    'Use a string builder to display each
                    'selected cell to the user.

                    Dim message As New System.Text.StringBuilder()
                    Dim total As Double = 0.0
                    For i As Integer = 0 To cellCount - 1 Step +1
                        message.Append("Item " + CStr(i + 1) + " : " + dg1.SelectedCells(i).Value.ToString)
                        ' A selected cell that is empty, null or non-numeric makes the conversion
                        ' throw, which shows "Invalid Data." and skips the window.
                        total = total + 0.0 + CDbl(dg1.SelectedCells(i).Value.ToString)
                        message.Append(Environment.NewLine)
                    Next
                    ' Rounds the sum to five decimals, then stores it back as a Double, so
                    ' 1.234567 becomes 1.23457.
                    total = Format(total, "0.00000")
                    message.Append("Total:(" + CStr(cellCount) + ") = " + CStr(total))
                    Dim abc As New Sum_Display
                    abc.t1.Text = message.ToString
                    abc.Text = "Selected Cells Values."
                    abc.Show()
                    abc.Show()

                Catch
                    MsgBox("Invalid Data.")

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Net quantity is the gross quantity minus moisture and loss, for example 120 − 3 − 1.2 =
    ''' 115.8. It is written without fixed decimals, and any non-numeric box leaves pQty unchanged
    ''' without a message.
    ''' </summary>
    Sub calNetQ()
        Try
            pQty.Text = CDbl(cqt.Text) - CDbl(mQty.Text) - CDbl(lessq.Text)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub NTq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pQty.Click
        calNetQ()
    End Sub

    Private Sub NTq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pQty.TextChanged

    End Sub

    Private Sub cbag_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbag.TextChanged

    End Sub

    Private Sub camt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pAmt.TextChanged

    End Sub

    Private Sub cqt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cqt.TextChanged

    End Sub

    ''' <summary>
    ''' Moisture quantity is a percentage of the gross quantity, for example 120 at 2.5 gives
    ''' "3.00". It runs when mQty is clicked or focus leaves mPer.
    ''' </summary>
    Private Sub mPer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mQty.Click, mPer.Leave
        Try
            mQty.Text = Format(CDbl(cqt.Text) * CDbl(mPer.Text) / 100, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub uCh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pUn.TextChanged

    End Sub

    Private Sub NTb_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub KHq_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub lessq_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lpq.Leave, lessq.Click
        ' A blank per-unit box is replaced with "0" first, so leaving it empty gives zero loss
        ' instead of a conversion error.
        lpq.Text = IIf(lpq.Text = "", "0", lpq.Text)
        ' The loss is the gross quantity times the per-unit figure: 120 × 0.01 = 1.20. On bad
        ' input the error is ignored and lessq keeps its old value.
        Try
            lessq.Text = Format(CDbl(cqt.Text) * CDbl(lpq.Text), "0.00")
            calNetQ()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the paddy payment summary for the date range. It copies credit rows from ledger table
    ''' L8 into SalePrint, drops those whose name is not a supplier in WheatMasterRetu, stamps fixed
    ''' labels and the range, and opens RepotPRINT with [Type] "PaddySumm".
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Try
            [Type] = "PaddySumm"

            If cn.State = ConnectionState.Closed Then
                cn.Open()

            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Credit from L8 where cdate(vDate) between cdate(?) and cdate(?)"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' Keeps only names that appear as a supplier in WheatMasterRetu.
            st = "delete from SalePrint where  Buyer not in (select Supplier from WheatMasterRetu)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrint set BankDetails='Paddy Supplier Name',Remark='Paid to Paddy Suppliers Through Northfield Grain Works Office',BrandName=?"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text + " To " + dp2.Text)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrint order by cdate(Challan_Date)"

            stPrint = st
            Dim ln As New RepotPRINT
            ln.Show()

        Catch ex As Exception
            ' Every failure in this handler shows the same "Already Present." prefix before the
            ' exception text.
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the returns for one seller and one commodity in the date range by joining each return
    ''' to its item rows. Both the seller and the commodity must be filled in first.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If rBuy.Text.Trim = "" Or cNam1.Text = "" Then
            MsgBox(" Empty Seller/Paddy.")
            Exit Sub
        End If

        st = "select m.Return_NO,Return_Dat,Supplier,i.Commodity,format(m.Amount,'0') as Net_Amount,format(TruckWt,'0.00') as TR_QTY,format(m.Qty,'0.00') as Neq_QTY,i.UnderPaddy from WheatMasterRetu m,PaddyItem i where m.Return_NO=i.Return_NO and Supplier=? and i.Commodity=? and cdate(Return_Dat) between cdate(?) and cdate(?) order by cdate(Return_Dat),m.Return_NO"

        ' The connection is not opened here; the data adapter's Fill opens it if it is closed and
        ' closes it again afterwards.
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", cNam1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
        dsDepo = New DataSet
        dg1.DataSource = dsDepo
        r = adp.Fill(dsDepo, "cha")
        co.Text = r

        dg1.DataSource = dsDepo
        ' Setting DataMember after Fill points the grid at the "cha" table, and column 2 is
        ' Supplier, which is widened.
        dg1.DataMember = "cha"
        dg1.Columns(2).Width = 170
    End Sub

    Private Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TyNa.Click
        ' With OleDb's ANSI wildcards, _ matches any one character, so this keeps commodity names
        ' that start with PADDY and are at least six characters long.
        st = "select Commodity from commo where Commodity  like 'PADDY_%' order by 1"

        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' The list is cleared before refilling so that repeated clicks do not add duplicate
        ' entries.
        TyNa.Items.Clear()

        For i As Integer = 0 To r - 1 Step +1

            TyNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

        Next
    End Sub


End Class
