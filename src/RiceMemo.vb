Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' What the memo forms of the rice-memo layout (PurchaseRice, PurchaseBag, MillWork) share, taken
''' from PurchaseRiceRetu's handlers: the next voucher, the stock receipt, the seller's ledger,
''' the sum of the selected cells, and the printed memo.
''' </summary>
Module RiceMemo

    ''' <summary>
    ''' Takes the next voucher number (max + 1, or 1 on an empty table), writes it with the date to
    ''' Voucher and returns it. cn is closed afterwards (as PurchaseRiceRetu.VoucherSave).
    ''' </summary>
    Function NewVoucher(ByVal vDate As String) As Long
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString() = "" Then
                NewVoucher = 1
            Else
                NewVoucher = ds.Tables("cha").Rows(0).Item(0) + 1
            End If
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", NewVoucher)
            cmd.Parameters.AddWithValue("?", vDate)
            r = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' A purchase received into stock (as PurchaseRiceRetu.RicePurchase): "save" adds qn to
    ''' Production of the row of stock&lt;chh&gt; dated sDate, making the row when there is none;
    ''' "delete" takes qn off an existing row.
    ''' </summary>
    Sub StockPurchase(ByVal oper As String, ByVal chh As String, ByVal qn As Double, ByVal sDate As String)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from stock" & chh & " where SDate=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", sDate)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If oper = "save" And r = 0 Then
                st = "insert into stock" & chh & " values(?,0,?,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", sDate)
                cmd.Parameters.AddWithValue("?", qn)
            ElseIf oper = "save" Then
                st = "update stock" & chh & " set Production=Production+?  where cdate(SDate)=cdate(?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", qn)
                cmd.Parameters.AddWithValue("?", sDate)
            ElseIf oper = "delete" And r <> 0 Then
                st = "update stock" & chh & " set Production=Production-?  where cdate(SDate)=cdate(?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", qn)
                cmd.Parameters.AddWithValue("?", sDate)
            Else
                Exit Sub
            End If
            r = cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        End Try
    End Sub

    ''' <summary>Opens the ledger entry to add the seller (a Sundry Creditor) named na.</summary>
    Sub CreateSellerLedger(ByVal na As String)
        Dim w As New LedgerEntry
        w.rIn.Checked = True
        w.leg.Text = na
        w.grp.Text = "Sundry Creditors"
        w.updat.Visible = False
        w.remov.Visible = False
        w.Show()
    End Sub

    ''' <summary>Shows the selected cells of dg and their sum (PurchaseRiceRetu.dgSum_Click).</summary>
    Sub SumSelectedCells(ByVal dg1 As DataGridView)
        Dim selectedCellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If selectedCellCount > 0 Then
            MessageBox.Show("No of cells selected=" & selectedCellCount)
            If (dg1.AreAllCellsSelected(True)) Then
                MessageBox.Show("All cells are selected." & selectedCellCount, "Selected Cells")
            Else
                Try
                    Dim stb As StringBuilder = New StringBuilder()
                    Dim sum As Double = 0
                    For i As Integer = 0 To selectedCellCount - 1
                        stb.Append("Item " & (i + 1).ToString & " : " & dg1.SelectedCells(i).Value.ToString)
                        sum += 0 + dg1.SelectedCells(i).Value.ToString
                        stb.Append(Environment.NewLine)
                    Next
                    sum = Format(sum, "0.00000")
                    stb.Append("Total:(" & selectedCellCount & ") = " & sum)
                    Dim dsp As New Sum_Display
                    dsp.t1.Text = stb.ToString
                    dsp.Text = "Selected Cells Values."
                    dsp.Show()
                Catch
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The memo text of challan chNo from masterTable/itemTable, laid out as
    ''' PurchaseRiceRetu's PrintHeader, ItemsToBePrinted and printFooter lay it out, without the
    ''' bran lines (the purchase tables hold no oil/FFA figures). "" when the memo is not there.
    ''' </summary>
    Function MemoText(ByVal masterTable As String, ByVal itemTable As String, ByVal chNo As String) As String
        Dim line As String = "----------------------------------------^--" & Environment.NewLine
        Dim t As String = New String(" "c, 7) & "TAX INVOICE/BILL OF SUPPLY" & Environment.NewLine & line
        t = t & "Northfield Grain Works" & Environment.NewLine & "Station Road, Lakeside." & Environment.NewLine & line
        st = "select  * from " & masterTable & " where Challan=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(chNo))
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Id for Print Not Created.")
            Return ""
        End If
        Dim m As DataRow = ds.Tables("cha").Rows(0)
        t = t & "Tax Invoice No.: " & Val(m.Item(0).ToString) & ",  Date: " & m.Item(1).ToString & Environment.NewLine & Environment.NewLine
        t = t & "Buyer Name: " & m.Item(2).ToString & Environment.NewLine
        t = t & "Address : " & m.Item(3).ToString & Environment.NewLine
        t = t & "Vehicle : " & m.Item(4).ToString & Environment.NewLine & line
        t = t & String.Format("{0,-22} {1,-10} {2,-10}", "ITEM", "QTY", "AMT.") & Environment.NewLine
        t = t & "BAGS, RATE" & Environment.NewLine & line
        st = "select  * from " & itemTable & "  where Challan=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(chNo))
        ds = New DataSet
        r = adp.Fill(ds, "cha")
        For Each it As DataRow In ds.Tables("cha").Rows
            t = t & it.Item(1).ToString.Trim.ToLower & ", " & Format(Val(it.Item(4).ToString), "0.00") & " Qtl., Rs." & Format(Val(it.Item(6).ToString), "0.00") & Environment.NewLine
            t = t & it.Item(2).ToString.Trim & " Bags, Rs." & it.Item(5).ToString.Trim & "/Qtl." & Environment.NewLine
        Next
        t = t & m.Item(9).ToString & " : " & Format(Val(m.Item(7).ToString), "0.00") & Environment.NewLine & line
        t = t & "No.of Items=" & r & ",  Total= Rs." & Format(Val(m.Item(8).ToString), "##,##,000.00") & Environment.NewLine
        t = t & line & Environment.NewLine & Environment.NewLine & "Auth. Sign.".PadLeft(23)
        Return t
    End Function

    ''' <summary>
    ''' Shows the memo text for confirmation and prints it on PrintDocument1 (print_Click of
    ''' PurchaseRiceRetu); answering No prints nothing.
    ''' </summary>
    Sub PrintMemo(ByVal text As String, ByVal doc As PrintDocument)
        If text = "" Then Exit Sub
        If MessageBox.Show(text & Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, _
                          MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then Exit Sub
        doc.PrintController = New StandardPrintController()
        Try
            doc.Print()
        Catch pe As Exception
            MsgBox(pe.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the part of text from position m that fits the page (PurchaseRiceRetu's PrintPage);
    ''' m moves on, and goes back to 0 after the last page.
    ''' </summary>
    Sub PrintMemoPage(ByVal e As PrintPageEventArgs, ByVal text As String, ByRef m As Integer)
        Try
            Dim lnFont As New Font("Courier New", 8, FontStyle.Bold)
            Dim drect As New Rectangle(0, 0, e.MarginBounds.Width, e.MarginBounds.Height)
            Dim sf As New StringFormat(StringFormatFlags.LineLimit)
            Dim NextChar, linesFilled As Integer
            e.Graphics.MeasureString(Mid(text, m + 1), lnFont, New SizeF(drect.Width, drect.Height), sf, NextChar, linesFilled)
            e.Graphics.DrawString(text.Substring(m, NextChar), lnFont, Brushes.Black, drect, sf)
            m = m + NextChar
            If m < text.Length Then
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                m = 0
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
End Module
