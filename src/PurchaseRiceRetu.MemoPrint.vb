' Handles the purchase rice return form's listing, deletion, saving and receipt printing against
' an OLE DB database, using shared form fields (st, adp, cmd, cn, r, dsDepo, ds1) as scratch state
' between methods. showItem fills the grid from a query and copies each row into the editor boxes
' while keeping running totals. Saving writes one item row and then one ledger row in a table
' named "L" plus the commodity's ledger id, and deleting removes the master, items, the related
' ledger rows and the voucher. Printing must run PrintHeader, ItemsToBePrinted and printFooter in
' that order, since each appends to TextToPrint and the header sets the oil, FFA and other-charge
' fields read later. PrintPage then pages through that text, using m as the offset already
' printed.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Partial Public Class PurchaseRiceRetu
    Inherits System.Windows.Forms.Form

    Private Sub totType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totType.Click
        ' The commodity has its quotes doubled, and the dates are parsed by cdate in the query, so
        ' rows for that commodity between dp1 and dp2 come back in date order. Challan_Date is
        ' added after all item columns, so showItem's column indexes still match the item table.
        st = "select ii.*,Challan_Date  from PurchaseRiceItemRetu ii,PurchaseRiceMasterRetu mm where mm.Challan=ii.Challan and  Commodity='" & comm1.Text.Replace("'", "''") & "' and  cdate(Challan_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
        showItem(st)
    End Sub
    ''' <summary>
    ''' Loads the grid from the query in ddd. It then walks every row, copying it into the editor
    ''' boxes, so the last row is what stays shown. Columns 4 (quantity) and 11 (net) are summed
    ''' into totQ and totB. With no rows the loop is skipped and both totals end at 0.
    ''' </summary>
    Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            ' The grid is pointed at the new, still empty DataSet first and rebound with
            ' DataMember "cha" after Fill, so it shows the filled table.
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim b As Double = 0.0
            Dim qtt As Double = 0.0
            Dim i As Integer
            For i = 0 To r - 1
                comm.Text = dsDepo.Tables("cha").Rows(i).Item(1).ToString
                qt.Text = dsDepo.Tables("cha").Rows(i).Item(4).ToString 'qt
                rat.Text = dsDepo.Tables("cha").Rows(i).Item(5).ToString ' rate
                amt.Text = dsDepo.Tables("cha").Rows(i).Item(6).ToString ' amt
                CGSTrat.Text = dsDepo.Tables("cha").Rows(i).Item(7).ToString
                lessRat.Text = dsDepo.Tables("cha").Rows(i).Item(8).ToString ' lessRat
                CGSTamt.Text = dsDepo.Tables("cha").Rows(i).Item(9).ToString
                less.Text = dsDepo.Tables("cha").Rows(i).Item(10).ToString ' lessamt

                TyNa.Text = dsDepo.Tables("cha").Rows(i).Item(12).ToString
                ' String plus number makes VB convert the text to Double, so an empty or
                ' non-numeric CGSTamt throws and is caught below.
                ttax.Text = CGSTamt.Text + 0
                net.Text = dsDepo.Tables("cha").Rows(i).Item(11).ToString 'net

                ' The cell text is converted to Double by the addition. For nets of 100 and 250, b
                ' becomes 350.
                qtt = qtt + dsDepo.Tables("cha").Rows(i).Item(4).ToString 'qt
                b = b + dsDepo.Tables("cha").Rows(i).Item(11).ToString 'net

                net.Text = amt.Text
                totB.Text = b
                ' The final amount adds the other-charges box to the running net. For example,
                ' totB 350 with OtherAmt1 "20" gives 370. Val returns 0 for an empty box.
                fAmt.Text = totB.Text + 0 + Val(OtherAmt1.Text)
                totQ.Text = qtt
            Next
            totB.Text = b
            totQ.Text = qtt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub
    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        Dim chm As Boolean
        Dim l As Integer

        ' In "chm = ... = DialogResult.No" the first = assigns and the second compares, so chm is
        ' True when the user answers No. The same pattern is used for the later checks.
        chm = MessageBox.Show(" Confirm Delete Cash Memo? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, _
                                  MessageBoxDefaultButton.Button1) = DialogResult.No
        If chm = True Then
            Exit Sub
        End If
        Try
            chm = cNo.Text = ""
            If chm = True Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            chm = cn.State = ConnectionState.Closed
            If chm = True Then
                cn.Open()
            End If
            ' Each delete runs as its own command, so if a later step throws, the deletes already
            ' done stay in the database.
            st = "delete from PurchaseRiceMasterRetu where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()

            ' The item rows are read before they are deleted, because each item's commodity
            ' (column 1) names the ledger table whose rows for this voucher number must also go.
            st = "select * from PurchaseRiceItemRetu where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                l = LedgerId(dsDepo.Tables("cha").Rows(i).Item(1).ToString)
                ' Ledger tables are named "L" followed by the id LedgerId returns, so only the
                ' number is built into the SQL text, and vNo is passed as a parameter.
                st = "delete from L" & l & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
                cmd.ExecuteNonQuery()
            Next
            st = "select  * from PurchaseRiceItemRetu where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            Dim ac As String
            Dim q As String
            For i = 0 To r - 1
                ac = dsDepo.Tables("cha").Rows(i).Item(1).ToString
                q = dsDepo.Tables("cha").Rows(i).Item(4).ToString
            Next
            st = "delete from PurchaseRiceItemRetu where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()
            ' After the items, the ledger rows for this voucher are removed from the cBuy and lna
            ' ledgers, and then from Voucher.
            l = LedgerId(cBuy.Text)
            st = "delete from L" & l & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            l = LedgerId(lna.Text)
            st = "delete from L" & l & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Delete Receipt.")
        Catch ex As Exception
            ' Any failure, including CDbl on a non-numeric challan or voucher box, shows this one
            ' message, and Finally closes the connection.
            MsgBox("Duplicate Challanor Empty Data or Improper Data Enter. Check Properly.")
        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            PrintHeader()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' r is 0 when PrintHeader found no master row for the challan.
        If r = 0 Then Exit Sub
        ItemsToBePrinted()
        printFooter()
        ' pFlag is set by printFooter's confirmation dialog. Only a Yes answer prints.
        If pFlag = 1 Then
            'Printing Process
            Dim stpc As New StandardPrintController()
            PrintDocument1.PrintController = stpc
            Try
                PrintDocument1.Print()
            Catch pe As Exception
                MsgBox(pe.Message)
            End Try
        End If
    End Sub
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"
    End Sub
    ''' <summary>
    ''' Starts TextToPrint fresh and adds the title, shop lines, invoice and buyer details and the
    ''' column captions. It loads the master row into r and into the shared fields used by
    ''' ItemsToBePrinted and printFooter.
    ''' </summary>
    Sub PrintHeader()
        'Printing Header
        TextToPrint = ""
        Dim L As Integer
        Dim PrnLine As String = ""
        Dim PrnSpace As String
        Dim HeadLine As String = ""
        L = HeadLine.Length
        st = "TAX INVOICE/BILL OF SUPPLY"
        L = st.Length
        ' The title is centred in 40 columns. "TAX INVOICE/BILL OF SUPPLY" is 26 characters, so
        ' (40 - 26) / 2 gives 7 leading spaces.
        PrnSpace = New String(" "c, ((40 - L) / 2))
        TextToPrint = TextToPrint & PrnSpace & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "Northfield Grain Works"
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "Station Road, Lakeside."
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine


        ' Looks up the master row for the challan in cNo. CDbl throws on a non-numeric box, and
        ' print_Click catches that.
        st = "select  * from PurchaseRiceMasterRetu mm where Challan=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            Dim challanNo As String
            Dim d, p, tr, t1 As String
            Dim up As String
            ' Val drops any text after the leading number, and the Double result is stored back as
            ' text.
            challanNo = Val(ds1.Tables("cha").Rows(0).Item(0).ToString) 'no
            d = ds1.Tables("cha").Rows(0).Item(1).ToString       'date
            p = ds1.Tables("cha").Rows(0).Item(2).ToString       'buyer
            tr = ds1.Tables("cha").Rows(0).Item(3).ToString     'add
            t1 = ds1.Tables("cha").Rows(0).Item(4).ToString     'vehicle
            up = ds1.Tables("cha").Rows(0).Item(5).ToString     'tran
            ' These fields are read later. totamt goes to the footer total, and oi, ff, oiP and
            ' oiR go to the bran lines in ItemsToBePrinted.
            totamt = ds1.Tables("cha").Rows(0).Item(8).ToString     'totamt
            oi = ds1.Tables("cha").Rows(0).Item(12).ToString     'oi%
            ff = ds1.Tables("cha").Rows(0).Item(13).ToString     'ff%
            oiP = ds1.Tables("cha").Rows(0).Item(14).ToString    'oiP
            oiR = ds1.Tables("cha").Rows(0).Item(15).ToString    'oiR
            ' The master has 16 columns (0-15): there is no column 16 to read ffR from.

            OthAmt = ds1.Tables("cha").Rows(0).Item(7).ToString
            OthChar = ds1.Tables("cha").Rows(0).Item(9).ToString

            st = "Tax Invoice No.: " & challanNo & ",  Date: " & d
            TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine

            st = "Buyer Name: " & p
            TextToPrint = TextToPrint & st & Environment.NewLine

            st = "Address : " & tr
            TextToPrint = TextToPrint & st & Environment.NewLine

            st = "Vehicle : " & t1
            TextToPrint = TextToPrint & st & Environment.NewLine

        Else
            ' The header stops here, and print_Click then skips the item and footer steps.
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine

        ' Left-aligned columns of 22, 10 and 10 characters, separated by single spaces.
        forma = "{0,-22} {1,-10} {2,-10}"
        st = String.Format(forma, "ITEM", "QTY", "AMT.")
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "BAGS, RATE"
        TextToPrint = TextToPrint & st & Environment.NewLine

        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine


    End Sub
    ''' <summary>
    ''' Adds two lines per item row of the challan (name, quantity and amount, then bags and rate).
    ''' For bran items it adds GST, less and oil/FFA lines. At the end it leaves the row count in
    ''' count for the footer.
    ''' </summary>
    Sub ItemsToBePrinted()
        'Printing Items to be Printed
        Dim Item, br, pk, Qty, rat, amt, gstr, gsta, lessr, lessa As String
        Try
            st = "select  * from PurchaseRiceItemRetu  where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim i As Integer
            Dim x As Double
            Dim y As Double
            Dim lqua As Double
            x = 0.0
            y = 0.0
            For i = 0 To r - 1
                ' x and y sum quantity and taxable amount through implicit Double conversion. A
                ' non-numeric cell throws and goes to the MsgBox below.
                x = x + ds1.Tables("cha").Rows(i).Item(4).ToString
                y = y + ds1.Tables("cha").Rows(i).Item(6).ToString   'taxable amt
                'item
                Item = ds1.Tables("cha").Rows(i).Item(1).ToString.Trim.ToLower
                br = ds1.Tables("cha").Rows(i).Item(2).ToString.Trim
                pk = ds1.Tables("cha").Rows(i).Item(3).ToString.Trim
                Qty = ds1.Tables("cha").Rows(i).Item(4).ToString.Trim
                rat = ds1.Tables("cha").Rows(i).Item(5).ToString.Trim
                amt = ds1.Tables("cha").Rows(i).Item(6).ToString.Trim
                gsta = ds1.Tables("cha").Rows(i).Item(7).ToString.Trim
                lessr = ds1.Tables("cha").Rows(i).Item(8).ToString.Trim
                gstr = ds1.Tables("cha").Rows(i).Item(9).ToString.Trim
                lessa = ds1.Tables("cha").Rows(i).Item(10).ToString.Trim
                lqua = CDbl(amt)
                ' Val and "0.00" format the quantity. For example, "12.5" becomes "12.50 Qtl.",
                ' and the amount is shown the same way with an "Rs." prefix.
                Qty = Format(Val(Qty), "0.00") & " Qtl."
                amt = "Rs." & Format(Val(amt), "0.00")
                br = br & " Bags"
                rat = "Rs." & rat & "/Qtl."
                pk = pk & " Kg."
                If Item.Length >= 14 Then
                    st = Item & ", " & Qty & ", " & amt
                Else
                    st = Item & ", " & Qty & ", " & amt
                End If
                TextToPrint = TextToPrint & st & Environment.NewLine
                st = br & ", " & rat
                TextToPrint = TextToPrint & st & Environment.NewLine
                ' Item was already trimmed and lowercased, so this matches "bran" in any case. The
                ' oil and FFA values come from the master row read by PrintHeader.
                If Item.ToLower.Contains("bran") = True Then
                    st = "GST% : " & gsta & ", T.Amt.:" & Format(Val(gstr), "0.00")
                    TextToPrint = TextToPrint & st & Environment.NewLine
                    st = "Less% : " & lessr & ", T.Amt.:" & Format(Val(lessa), "0.00")
                    TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine
                    st = "Final Oil %: " & oi & ", Oil Premium(+):" & oiP
                    TextToPrint = TextToPrint & st & Environment.NewLine
                    st = "FFA % : " & ff & ", FFA Rebate(-):" & ffR
                    TextToPrint = TextToPrint & st & Environment.NewLine
                    st = "   Oil Rebate(-):" & oiR
                    TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine
                End If
            Next
            count = r
            totamt = Format(totamt, "0.00")
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the other-charges line, the item count and total, and the signature line. It then shows
    ''' the whole receipt in a Yes/No box and sets pFlag from the answer.
    ''' </summary>
    Sub printFooter()
        Dim t As Integer = 0
        Dim e As String = ""
        Dim sign As String
        'Printing Total of Bill
        st = OthChar & " : " & Format(Val(OthAmt), "0.00")
        TextToPrint = TextToPrint & st & Environment.NewLine


        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "No.of Items=" & count & ",  Total= Rs." & Format(totamt, "##,##,000.00")
        TextToPrint = TextToPrint & st & Environment.NewLine
        st = "----------------------------------------^--"
        TextToPrint = TextToPrint & st & Environment.NewLine & Environment.NewLine & Environment.NewLine
        sign = "Auth. Sign."
        ' "Auth. Sign." is 11 characters, so PadLeft(23) puts 12 spaces before it.
        st = sign.PadLeft(23)
        TextToPrint = TextToPrint + st
        If MessageBox.Show(TextToPrint & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Question, _
                          MessageBoxDefaultButton.Button1) = DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If
    End Sub
    ''' <summary>
    ''' Called once per page. It measures how many characters from offset m fit in the printable
    ''' area, draws exactly that many, and moves m forward. HasMorePages stays True until the whole
    ''' text is printed.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim drect As Rectangle
        Dim NextChar As Integer
        Dim sf As StringFormat
        Dim pHt As Integer
        Dim mx As Integer
        Dim linesFilled As Integer
        Dim pScale As Integer
        Dim lnFont As Font
        Dim rt As Integer
        Dim pWt As Integer
        Try
            lnFont = New Font("Courier New", 8, FontStyle.Bold)
            'Rectangle Coordinates
            With PrintDocument1.DefaultPageSettings
                pHt = e.PageSettings.PrintableArea.Height 'MaxHt
                pWt = e.PageSettings.PrintableArea.Width 'MaxWt
                mx = 0 ''MarginX
                rt = 0 ''MarginY
            End With
            ' PrintableArea is in hundredths of an inch and is cut to whole numbers here. Margins
            ' are 0, so the text starts at the top-left of the printable area.
            pScale = pHt / 1
            drect = New Rectangle(mx, rt, pWt, pHt)
            sf = New StringFormat(StringFormatFlags.LineLimit)
            ' Mid is 1-based, so Mid(TextToPrint, m + 1) is the same text as Substring(m).
            ' NextChar returns how many characters of it fit, and LineLimit keeps partly visible
            ' lines out of that count.
            e.Graphics.MeasureString(Mid(TextToPrint, m + 1), lnFont, New SizeF(pWt, pHt), sf, NextChar, linesFilled)
            e.Graphics.DrawString(TextToPrint.Substring(m, NextChar), lnFont, Brushes.Black, drect, sf)
            m = m + NextChar
            If m < TextToPrint.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' m is a shared field, so it is reset after the last page so that the next print
                ' starts from the beginning.
                m = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If sf IsNot Nothing Then sf.Dispose()
            If lnFont IsNot Nothing Then lnFont.Dispose()
        End Try
    End Sub
    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        Dim chm As Boolean
        Dim l As Integer
        ' Only these six boxes are checked. An empty ckg, rat or tax box makes CDbl throw below,
        ' which reaches the outer Catch.
        chm = bag.Text = "" Or qt.Text = "" Or comm.Text = "" Or cBuy.Text = "" Or cNo.Text = "" Or lna.Text = ""
        If chm = True Then
            MsgBox(" Empty Data.")
            Exit Sub
        End If

        Try
            chm = cn.State = ConnectionState.Closed
            If chm = True Then
                cn.Open()
            End If
            ' The 13 positional parameters must follow the item table's column order, which is the
            ' order showItem and ItemsToBePrinted index.
            st = "insert into PurchaseRiceItemRetu values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", CDbl(bag.Text))
            cmd.Parameters.AddWithValue("?", CDbl(ckg.Text))
            cmd.Parameters.AddWithValue("?", CDbl(qt.Text))
            cmd.Parameters.AddWithValue("?", CDbl(rat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(amt.Text))
            cmd.Parameters.AddWithValue("?", CDbl(CGSTrat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(lessRat.Text))
            cmd.Parameters.AddWithValue("?", CDbl(CGSTamt.Text))
            cmd.Parameters.AddWithValue("?", CDbl(less.Text))
            cmd.Parameters.AddWithValue("?", CDbl(net.Text))
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()
            'Save Ledger
            chm = cn.State = ConnectionState.Closed
            If chm = True Then
                cn.Open()
            End If
            l = LedgerId(comm.Text)
            ' When LedgerId gives 0, the item row is already inserted and stays. Exit Sub still
            ' runs the outer Finally, which closes the connection.
            If l = 0 Then
                MsgBox(comm.Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            ' A failed ledger insert is reported instead of the success message; the saved item
            ' is still listed.
            Try
                Dim pName As String
                ' rd11 posts as "Purchase" and rd22 as "Purchase Journal", both with lna as the
                ' party. Otherwise the row is "Purchase Journal" with cBuy as the party. Each
                ' ledger row is credited with the item's net amount.
                If rd11.Checked = True Then
                    st = "insert into L" & l & " values(?,?,'Cr',?,'Purchase',?,0,?)"
                    pName = lna.Text
                Else
                    If rd22.Checked = True Then
                        st = "insert into L" & l & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"
                        pName = lna.Text
                    Else
                        st = "insert into L" & l & " values(?,?,'Cr',?,'Purchase Journal',?,0,?)"
                        pName = cBuy.Text
                    End If

                End If
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
                cmd.Parameters.AddWithValue("?", cdat.Text)
                cmd.Parameters.AddWithValue("?", pName)
                cmd.Parameters.AddWithValue("?", CDbl(net.Text))
                cmd.Parameters.AddWithValue("?", crem.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(comm.Text & " Ledger entry not saved." & Environment.NewLine & ex.Message)
                ' The challan is converted with CDbl before being joined into the SQL, so only a
                ' number goes into the query text.
                showItem("select  * from PurchaseRiceItemRetu where Challan=" & CDbl(cNo.Text))
                Exit Sub
            End Try
            MsgBox(" Successfully Saved Data.")
            st = "select  * from PurchaseRiceItemRetu where Challan=" & CDbl(cNo.Text)
            showItem(st)

        Catch ex As Exception
            ' Every failure in the save path, including conversion errors, reaches this handler
            ' with the full exception text, and Finally closes the connection.
            MsgBox("Challan Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally

            cn.Close()
        End Try
    End Sub
End Class
