Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text

''' <summary>
''' What the memo forms of the rice-memo layout (PurchaseRice, PurchaseBag, MillWork) share, taken
''' from PurchaseRiceRetu's handlers: the next voucher, the stock receipt, the seller's ledger,
''' the sum of the selected cells, the printed memo, and the bodies of their memo handlers. The
''' forms carry one designer's controls under the same names (cNo, cdat, cBuy, comm, bag, qt, rat,
''' rd11/rd22/rd33, lna, fAmt ...), so a handler body here finds a control of form f by its name
''' (Ctl(f, "cNo")) and works on the master and item tables the form names; each form keeps a thin
''' handler (with its Handles clause) that passes them and what else differs.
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
            Throw
        Finally
            cn.Close()
        End Try
    End Function

    ''' <summary>
    ''' A purchase received into stock (as PurchaseRiceRetu.RicePurchase): "save" adds qn to
    ''' Production of the row of stock&lt;chh&gt; dated sDate, making the row when there is none;
    ''' "delete" takes qn off an existing row.
    ''' </summary>
    Sub StockPurchase(ByVal oper As String, ByVal chh As String, ByVal qn As Double, ByVal sDate As String, Optional ByVal tr As OleDbTransaction = Nothing)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "select * from stock" & chh & " where SDate=?"
            adp = New OleDbDataAdapter(New OleDbCommand(st, cn, tr))
            adp.SelectCommand.Parameters.AddWithValue("?", sDate)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If oper = "save" And r = 0 Then
                st = "insert into stock" & chh & " values(?,0,?,0,0)"
                cmd = New OleDbCommand(st, cn, tr)
                cmd.Parameters.AddWithValue("?", sDate)
                cmd.Parameters.AddWithValue("?", qn)
            ElseIf oper = "save" Then
                st = "update stock" & chh & " set Production=Production+?  where cdate(SDate)=cdate(?)"
                cmd = New OleDbCommand(st, cn, tr)
                cmd.Parameters.AddWithValue("?", qn)
                cmd.Parameters.AddWithValue("?", sDate)
            ElseIf oper = "delete" And r <> 0 Then
                st = "update stock" & chh & " set Production=Production-?  where cdate(SDate)=cdate(?)"
                cmd = New OleDbCommand(st, cn, tr)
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
            Using lnFont As New Font("Courier New", 8, FontStyle.Bold), sf As New StringFormat(StringFormatFlags.LineLimit)
                Dim drect As New Rectangle(0, 0, e.MarginBounds.Width, e.MarginBounds.Height)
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
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>The control named n on the memo form f (searched in all its panels).</summary>
    Function Ctl(ByVal f As Form, ByVal n As String) As Object
        Return f.Controls.Find(n, True)(0)
    End Function

    ''' <summary>
    ''' showItem of a memo form: lists the item rows of query ddd in dg1 (count in co), leaves the
    ''' last row's figures in the item fields and totals the net (totB) and quantity (totQ); the
    ''' final amount (fAmt) is the form's finalAmt of that total.
    ''' </summary>
    Sub MemoShowItem(ByVal f As Form, ByVal ddd As String)
        Dim dg1 As DataGridView = Ctl(f, "dg1")
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            Ctl(f, "co").Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            Dim b As Double = 0.0
            Dim qtt As Double = 0.0
            Dim i As Integer
            For i = 0 To r - 1
                Ctl(f, "comm").Text = dsDepo.Tables("cha").Rows(i).Item(1).ToString
                Ctl(f, "qt").Text = dsDepo.Tables("cha").Rows(i).Item(4).ToString 'qt
                Ctl(f, "rat").Text = dsDepo.Tables("cha").Rows(i).Item(5).ToString ' rate
                Ctl(f, "amt").Text = dsDepo.Tables("cha").Rows(i).Item(6).ToString ' amt
                Ctl(f, "CGSTrat").Text = dsDepo.Tables("cha").Rows(i).Item(7).ToString
                Ctl(f, "lessRat").Text = dsDepo.Tables("cha").Rows(i).Item(8).ToString ' lessRat
                Ctl(f, "CGSTamt").Text = dsDepo.Tables("cha").Rows(i).Item(9).ToString
                Ctl(f, "less").Text = dsDepo.Tables("cha").Rows(i).Item(10).ToString ' lessamt
                Ctl(f, "TyNa").Text = dsDepo.Tables("cha").Rows(i).Item(12).ToString
                Ctl(f, "ttax").Text = Ctl(f, "CGSTamt").Text + 0
                qtt = qtt + dsDepo.Tables("cha").Rows(i).Item(4).ToString 'qt
                b = b + dsDepo.Tables("cha").Rows(i).Item(11).ToString 'net
                Ctl(f, "net").Text = Ctl(f, "amt").Text
                Ctl(f, "totB").Text = b
                CallByName(f, "finalAmt", CallType.Method)
                Ctl(f, "totQ").Text = qtt
            Next
            Ctl(f, "totB").Text = b
            Ctl(f, "totQ").Text = qtt
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' bsave_1 of a memo form: saves the item row into itemTable; with stockQty (the name of the
    ''' field holding the quantity, "" for none) it enters stock&lt;comm&gt;; then credits the item's
    ''' ledger (comm) with net against lna (cash / bank: rd11, rd22) or cBuy, as voucher type
    ''' cashType (rd11) or journalType, and lists the memo's items with show.
    ''' </summary>
    Sub MemoSaveItem(ByVal f As Form, ByVal itemTable As String, ByVal stockQty As String, ByVal cashType As String, ByVal journalType As String, ByVal show As Action(Of String))
        Dim l As Integer
        If Ctl(f, "bag").Text = "" Or Ctl(f, "qt").Text = "" Or Ctl(f, "comm").Text = "" Or Ctl(f, "cBuy").Text = "" Or Ctl(f, "cNo").Text = "" Or Ctl(f, "lna").Text = "" Then
            MsgBox(" Empty Data.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into " & itemTable & " values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, "cNo").Text))
            cmd.Parameters.AddWithValue("?", Ctl(f, "comm").Text)
            For Each n As String In {"bag", "ckg", "qt", "rat", "amt", "CGSTrat", "lessRat", "CGSTamt", "less", "net"}
                cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, n).Text))
            Next
            cmd.Parameters.AddWithValue("?", Ctl(f, "TyNa").Text)
            cmd.ExecuteNonQuery()
            ' The goods come into stock.
            If stockQty <> "" Then StockPurchase("save", Ctl(f, "comm").Text, CDbl(Ctl(f, stockQty).Text), Ctl(f, "cdat").Text)
            If cn.State = ConnectionState.Closed Then cn.Open()
            l = LedgerId(Ctl(f, "comm").Text)
            If l = 0 Then
                MsgBox(Ctl(f, "comm").Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            Try
                Dim pName As String = Ctl(f, "cBuy").Text
                If Ctl(f, "rd11").Checked = True Or Ctl(f, "rd22").Checked = True Then pName = Ctl(f, "lna").Text
                Dim vt As String = journalType
                If Ctl(f, "rd11").Checked = True Then vt = cashType
                st = "insert into L" & l & " values(?,?,'Cr',?,'" & vt & "',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, "vno").Text))
                cmd.Parameters.AddWithValue("?", Ctl(f, "cdat").Text)
                cmd.Parameters.AddWithValue("?", pName)
                cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, "net").Text))
                cmd.Parameters.AddWithValue("?", Ctl(f, "crem").Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox(Ctl(f, "comm").Text & " Ledger entry not saved." & Environment.NewLine & ex.Message)
                show("select  * from " & itemTable & " where Challan=" & CDbl(Ctl(f, "cNo").Text))
                Exit Sub
            End Try
            MsgBox(" Successfully Saved Data.")
            show("select  * from " & itemTable & " where Challan=" & CDbl(Ctl(f, "cNo").Text))
        Catch ex As Exception
            MsgBox("Challan Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' delete_item of a memo form: deletes the item (Challan, its name in column nameCol, brand)
    ''' from itemTable, takes stockQty (as MemoSaveItem) back out of stock, deletes the voucher's
    ''' entries in the item's ledger and relists the items with show.
    ''' </summary>
    Sub MemoDeleteItem(ByVal f As Form, ByVal itemTable As String, ByVal nameCol As String, ByVal stockQty As String, ByVal show As Action)
        Try
            If MessageBox.Show("Confirm Delete Item?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from " & itemTable & " where Challan=? and " & nameCol & "=?  and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Ctl(f, "cNo").Text)
            cmd.Parameters.AddWithValue("?", Ctl(f, "comm").Text)
            cmd.Parameters.AddWithValue("?", Ctl(f, "TyNa").Text)
            r = cmd.ExecuteNonQuery()
            If r <> 0 And stockQty <> "" Then StockPurchase("delete", Ctl(f, "comm").Text, CDbl(Ctl(f, stockQty).Text), Ctl(f, "cdat").Text)
            st = "delete from L" & LedgerId(Ctl(f, "comm").Text) & " where vNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Ctl(f, "vno").Text)
            cmd.ExecuteNonQuery()
            show()
        Catch ex As Exception
            MsgBox("Improper Data. " & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the entries of voucher v from the ledger table of the ledger named ln, within tr if
    ''' the connection has a pending transaction.
    ''' </summary>
    Sub DeleteVoucherEntries(ByVal ln As String, ByVal v As Object, Optional ByVal tr As OleDbTransaction = Nothing)
        st = "delete from L" & LedgerId(ln, tr) & " where vNo=?"
        cmd = New OleDbCommand(st, cn, tr)
        cmd.Parameters.AddWithValue("?", v)
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' cDELETE of a purchase memo: deletes the master and items of cNo, the voucher's entries in each
    ''' item's ledger, in cBuy's and lna's, and the voucher; each item's quantity (column qtyCol)
    ''' leaves stock.
    ''' </summary>
    Sub MemoDelete(ByVal f As Form, ByVal masterTable As String, ByVal itemTable As String, ByVal qtyCol As Integer)
        If MessageBox.Show(" Confirm Delete Cash Memo? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, _
                                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If
        Dim tr As OleDbTransaction = Nothing
        Try
            If Ctl(f, "cNo").Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' One transaction, handed to the helpers too: a failure partway deletes nothing.
            tr = cn.BeginTransaction()
            st = "delete from " & masterTable & " where Challan=?"
            cmd = New OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, "cNo").Text))
            cmd.ExecuteNonQuery()
            ' Each item's ledger loses this voucher's entries, and its quantity leaves stock.
            st = "select * from " & itemTable & " where Challan=?"
            adp = New OleDbDataAdapter(New OleDbCommand(st, cn, tr))
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(Ctl(f, "cNo").Text))
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            Dim i As Integer
            For i = 0 To r - 1
                DeleteVoucherEntries(dsDepo.Tables("cha").Rows(i).Item(1).ToString, CDbl(Ctl(f, "vno").Text), tr)
                StockPurchase("delete", dsDepo.Tables("cha").Rows(i).Item(1).ToString, Val(dsDepo.Tables("cha").Rows(i).Item(qtyCol).ToString), Ctl(f, "cdat").Text, tr)
            Next
            st = "delete from " & itemTable & " where Challan=?"
            cmd = New OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, "cNo").Text))
            cmd.ExecuteNonQuery()
            DeleteVoucherEntries(Ctl(f, "cBuy").Text, CDbl(Ctl(f, "vno").Text), tr)
            DeleteVoucherEntries(Ctl(f, "lna").Text, CDbl(Ctl(f, "vno").Text), tr)
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(Ctl(f, "vno").Text))
            cmd.ExecuteNonQuery()
            tr.Commit()
            MsgBox(" Successfully Delete Receipt.")
        Catch ex As Exception
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            MsgBox("Duplicate Challanor Empty Data or Improper Data Enter. Check Properly.")
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' saveMaster of a memo form: needs a mode (rd11/rd22/rd33), a party (cBuy, called who in the
    ''' messages) with a ledger and a challan number; takes the next voucher and saves the master
    ''' row into masterTable, then opens the item panel.
    ''' </summary>
    Sub MemoSaveMaster(ByVal f As Form, ByVal masterTable As String, ByVal who As String)
        If Ctl(f, "rd11").Checked = False And Ctl(f, "rd22").Checked = False And Ctl(f, "rd33").Checked = False Then
            MsgBox(" Credit/Cash/Cheque Not Selected.")
            Exit Sub
        ElseIf Ctl(f, "cBuy").Text = "" Or Ctl(f, "cBuy").Text.Contains("<") Then
            MsgBox(" Empty " & who & " Name.")
            Exit Sub
        End If
        Try
            If LedgerId(Ctl(f, "cBuy").Text) = 0 Then
                Ctl(f, "cAdd").Text = ""
                MsgBox(who & " is New One. At first Create its Ledger.")
                Exit Sub
            ElseIf Ctl(f, "cNo").Text.Trim = "" Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            Ctl(f, "vno").Text = NewVoucher(Ctl(f, "cdat").Text)
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "INSERT INTO " & masterTable & " VALUES(?,?,?,?,?,?,?,?,?,?,?,?,'',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Ctl(f, "cNo").Text)
            cmd.Parameters.AddWithValue("?", Ctl(f, "cdat").Text)
            cmd.Parameters.AddWithValue("?", Ctl(f, "cBuy").Text.Trim)
            cmd.Parameters.AddWithValue("?", Ctl(f, "cAdd").Text.Trim)
            cmd.Parameters.AddWithValue("?", Ctl(f, "tno").Text.Trim)
            For Each n As String In {"crem", "vno", "OtherAmt1", "net", "OtherLess1", "lna", "invDetail"}
                cmd.Parameters.AddWithValue("?", Ctl(f, n).Text)
            Next
            cmd.ExecuteNonQuery()
            Ctl(f, "pur_gb1").Visible = True
            Ctl(f, "saveMaster").Visible = False
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>updat of a memo form: the date, party, address and vehicle of challan cNo in masterTable.</summary>
    Sub MemoUpdate(ByVal f As Form, ByVal masterTable As String)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & masterTable & "  set Challan_Date=?,Buyer=?,BuyerAddress=?,Vehicle=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            For Each n As String In {"cdat", "cBuy", "cAdd", "tno", "cNo"}
                cmd.Parameters.AddWithValue("?", Ctl(f, n).Text)
            Next
            cmd.ExecuteNonQuery()
            Ctl(f, "pur_gb1").Visible = True
            MsgBox(" Successfully Commodity Updated.")
        Catch
            MsgBox("Wrond Data Input.")
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' finalS of a memo form: writes the other charges, final amount, ledger and details into
    ''' masterTable; then posts fAmt as a debit entry of the voucher: cash and bank (rd11, rd22) in
    ''' lna's ledger against cBuy, credit in cBuy's against comm, as voucher type cashType (rd11) or
    ''' journalType. Finalized before: the voucher's entry takes the new amount.
    ''' </summary>
    Sub MemoFinalize(ByVal f As Form, ByVal masterTable As String, ByVal cashType As String, ByVal journalType As String)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & masterTable & " set OtherChargeAmt=?,NetAmount=?,OtherCharge=?,Ledger=?,InvoiceDetails=?,OtherCharge2=?,OtherChargeAmt2=?,OtherCharge3=?,OtherChargeAmt3=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            For Each n As String In {"OtherAmt1", "fAmt", "OtherLess1", "lna", "invDetail", "OtherLess2", "OtherAmt2", "OtherLess3", "OtherAmt3", "cNo"}
                cmd.Parameters.AddWithValue("?", Ctl(f, n).Text)
            Next
            cmd.ExecuteNonQuery()
            Dim cha As Integer
            Dim part As String = Ctl(f, "cBuy").Text
            If Ctl(f, "rd11").Checked = True Or Ctl(f, "rd22").Checked = True Then
                cha = LedgerId(Ctl(f, "lna").Text)
            Else
                cha = LedgerId(Ctl(f, "cBuy").Text)
                part = Ctl(f, "comm").Text
            End If
            If cha = 0 Then
                MsgBox(Ctl(f, "cBuy").Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            Try
                Dim vt As String = journalType
                If Ctl(f, "rd11").Checked = True Then vt = cashType
                st = "insert into L" & cha & " values(?,?,'Dr',?,'" & vt & "',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Ctl(f, "vno").Text)
                cmd.Parameters.AddWithValue("?", Ctl(f, "cdat").Text)
                cmd.Parameters.AddWithValue("?", part)
                cmd.Parameters.AddWithValue("?", Ctl(f, "fAmt").Text)
                cmd.Parameters.AddWithValue("?", Ctl(f, "crem").Text)
                r = cmd.ExecuteNonQuery()
            Catch ex As Exception
                st = "Update L" & cha & " set Credit=? where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Ctl(f, "fAmt").Text)
                cmd.Parameters.AddWithValue("?", Ctl(f, "vno").Text)
                cmd.ExecuteNonQuery()
            End Try
            MsgBox(" Successfully Ledger Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>Fills the list boxes named of form f with column col of query q.</summary>
    Sub MemoList(ByVal f As Form, ByVal q As String, ByVal col As Integer, ByVal ParamArray named() As String)
        st = q
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        For Each n As String In named
            Ctl(f, n).Items.Clear()
        Next
        For i As Integer = 0 To r - 1
            For Each n As String In named
                Ctl(f, n).Items.Add(ds1.Tables("cha").Rows(i).Item(col).ToString())
            Next
        Next i
    End Sub

    ''' <summary>cBuy_SelectedIndexChanged of a memo form: credit mode and the party's address.</summary>
    Sub MemoPartyAddress(ByVal f As Form)
        Ctl(f, "rd33").Checked = True
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Ctl(f, "cBuy").Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r = 0 Then
                MsgBox(" Invalid Buyer Data.")
                Ctl(f, "cAdd").Text = ""
                Exit Sub
            End If
            Ctl(f, "cAdd").Text = ds1.Tables("cha").Rows(0).Item(6).ToString()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' comm_SelectedIndexChanged of a memo form: the rate of comm from query q (one parameter, comm);
    ''' invalid when q finds nothing; errMsg (or the error itself when "") when q fails.
    ''' </summary>
    Sub MemoRate(ByVal f As Form, ByVal q As String, ByVal invalid As String, ByVal errMsg As String)
        Try
            st = q
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Ctl(f, "comm").Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If Not r = 0 Then
                Ctl(f, "rat").Text = ds1.Tables("cha").Rows(0).Item(1).ToString()
                Ctl(f, "less").Text = "0"
            Else
                MsgBox(invalid)
            End If
        Catch ex As Exception
            MsgBox(If(errMsg = "", ex.ToString, errMsg))
        End Try
    End Sub

    ''' <summary>ckg_Leave of a memo form: quantity (Qtl.) = bags x kg per bag / 100.</summary>
    Sub MemoQuantity(ByVal f As Form)
        Try
            Ctl(f, "qt").Text = CDbl(Ctl(f, "bag").Text) * CDbl(Ctl(f, "ckg").Text) / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    ''' <summary>rat_Leave of a purchase memo: amount = rate x the quantity in field qty, whole rupees.</summary>
    Sub MemoAmount(ByVal f As Form, ByVal qty As String)
        Try
            Dim amts As Long = CDbl(Ctl(f, "rat").Text) * CDbl(Ctl(f, qty).Text)
            Ctl(f, "amt").Text = Format(amts, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    ''' <summary>rd11 of a memo form: paid in cash.</summary>
    Sub MemoCash(ByVal f As Form)
        Ctl(f, "lna").Text = "Cash"
        Ctl(f, "lnagrp").Text = "Cash & Bank Balances"
        Ctl(f, "PanelBnk").Visible = False
        Ctl(f, "cBuy").Text = "Direct Purchase"
    End Sub

    ''' <summary>rd22 of a memo form: paid by bank (the bank panel chooses lna).</summary>
    Sub MemoBank(ByVal f As Form)
        Ctl(f, "lna").Text = ""
        Ctl(f, "PanelBnk").Visible = True
        Ctl(f, "PanelBnk").Enabled = True
        Ctl(f, "cBuy").Text = "Direct Purchase"
    End Sub

    ''' <summary>rd33 of a memo form: on credit (journal).</summary>
    Sub MemoCredit(ByVal f As Form)
        Ctl(f, "vty").Text = "Journal"
        Ctl(f, "lna").Text = ""
        Ctl(f, "cBuy").Text = ""
        Ctl(f, "PanelBnk").Enabled = False
    End Sub
End Module
