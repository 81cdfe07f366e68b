' Saves a purchase bill from the form's text boxes into WheatMaster and posts matching Dr/Cr rows
' into per-ledger tables whose names are L followed by a ledger id from LedgerId. The save path
' checks the boxes, inserts the master row, refreshes the grid through showItem, and then writes
' one group of ledger rows for each nonzero charge. Every handler shares the connection cn and the
' fields cmd and st, opening cn only when it is closed and closing it in Finally. Other handlers
' copy a supplier's bills for a date range into WheatPrint for a report, total the selected grid
' cells, and work out net quantity from gross quantity and deductions.
Imports System.Data.OleDb
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' OleDb binds parameters by position, not by name, so each "?" is filled in the order the
    ''' values are passed. AddWithValue takes its type from each value, which is why numeric boxes
    ''' go through CDbl and text boxes are passed as strings.
    ''' </summary>
    Private Sub AddParams(ByVal c As OleDbCommand, ByVal ParamArray values() As Object)
        For Each v As Object In values
            c.Parameters.AddWithValue("?", v)
        Next
    End Sub

    ''' <summary>
    ''' Runs the checks, the master insert and the ledger postings in one pass on the shared
    ''' connection with no transaction, so rows already written stay in place if a later step fails.
    ''' </summary>
    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        Dim yr As String
        ' The bill date becomes a yyyymmdd number. Month 3 and day 5 become "03" and "05", so the
        ' joined string, converted to Long, orders like the date and can be compared with the two
        ' fixed cutoffs below.
        yr = Format(CDate(rdat.Text).Year, "0000")
        Dim dt As Long
        dt = yr & Format(CDate(rdat.Text).Month, "00") & Format(CDate(rdat.Text).Day, "00")
        ' Past the later cutoff the process ends after the dialog. Between the two cutoffs the
        ' dialog only warns and the save goes on.
        If dt >= 20260401 Then
            Dim fg As Developer
            fg = New Developer
            fg.mes.Text = "Software Has Been Expired. Renew Immediately."
            fg.ShowDialog()
            Environment.Exit(0)
        ElseIf dt >= 20260301 Then
            Dim f As Developer
            f = New Developer
            f.mes.Text = "Software will be expired very soon permanently. Renew Immediately."
            f.ShowDialog()
        End If
        Try
            ' Or evaluates every operand. These four boxes must be non-empty even when their
            ' amount is zero, because they are later passed to CDbl.
            If pUn.Text = "" Or pFri.Text = "" Or pCom.Text = "" Or advAmt.Text = "" Then
                MsgBox("Empty Unloading/Frieght/Brokerage/Advance Data.")
                Exit Sub
            End If
            ' pQty.Text = 0 compares the text as a number, so blank or non-numeric quantity text
            ' raises a conversion error that lands in the outer Catch.
            If rNo.Text.Trim = "" Or rBuy.Text = "" Or pQty.Text = 0 Then
                MsgBox(" Empty Field Data.")
                Exit Sub
            End If
            Dim LID As Integer
            ' A result of 0 means the supplier has no ledger, and in that case nothing is written.
            LID = LedgerPresent(rBuy.Text)
            If LID = 0 Then
                MsgBox("Supplier is New One. At first Create its Ledger.")
                Exit Sub
            End If
            VoucherSave()
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' No column list is given, so values fill the table's columns in table order, with two
            ' middle columns set to empty strings; adding or reordering a column in WheatMaster
            ' shifts every value after it. The last two are the commodity and the net amount.
            st = "INSERT INTO WheatMaster VALUES(?,?,?,?,?,?,?,?,?,?,?,?,?,?,'','',?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            ' pAmt fills both the amount column and the final column. Every other value appears
            ' once, in the same order as the placeholders.
            AddParams(cmd, CDbl(rNo.Text), rdat.Text, rBuy.Text.Trim, rAdd.Text.Trim, tno.Text.Trim, rrem.Text, rGst.Text, CDbl(pQty.Text), CDbl(pRat.Text), CDbl(pAmt.Text), CDbl(vno.Text), CDbl(pUn.Text), CDbl(pFri.Text), CDbl(pCom.Text), OtherCh.Text, OtherAmt.Text, CDbl(trwt.Text), CDbl(kless.Text), CDbl(advAmt.Text), CDbl(Bjut.Text), CDbl(Bpp.Text), CDbl(Btot.Text), sNo.Text, CDbl(pLess.Text), CDbl(pBak.Text), inv.Text, invDate.Text, pNam.Text, CDbl(pAmt.Text))
            cmd.ExecuteNonQuery()
            st = "select * from WheatMaster order by BILL_NO desc "
            showItem(st)
            ' If any ledger posting fails, the message shows the SQL text held in st at that
            ' moment, and the sub exits without the success message. The Finally still closes cn.
            Try
                Dim tid As Integer
                tid = LedgerId(rBuy.Text)
                ' Rows for this voucher are removed first, so a bill saved again with the same
                ' voucher number replaces its purchase entry in the supplier ledger instead of
                ' adding a second one.
                st = "delete from L" & tid & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                AddParams(cmd, CDbl(vno.Text))
                cmd.ExecuteNonQuery()
                ' Each ledger row holds the voucher number, date, Dr or Cr, particulars, voucher
                ' type, two amounts and a narration. Dr rows put 0 in the first amount and the
                ' value in the second; Cr rows do the reverse.
                st = "insert into L" & tid & " values(?,?,'Dr',?,'Purchase Journal',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                AddParams(cmd, CDbl(vno.Text), rdat.Text, "(Bill.No.-" & rNo.Text & "),Veh-" & tno.Text, CDbl(pAmt.Text), "Wheat Purchase: BillNo-" & rNo.Text)
                cmd.ExecuteNonQuery()
                ' Val turns blank or non-numeric text into 0, so such a charge is skipped. Each
                ' charge group calls VoucherSave and reads vno.Text again. It then credits the
                ' supplier, debits Cash with the supplier as particulars, and credits the charge's
                ' own ledger. Freight and advance follow the same three rows; brokerage and baksis
                ' debit the supplier instead.
                If Val(pUn.Text) > 0 Then
                    VoucherSave()
                    tid = LedgerId(rBuy.Text)
                    st = "insert into L" & tid & " values(?,?,'Cr','Unloading Charges','Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, CDbl(pUn.Text), "Unloading Charges: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Cash")
                    st = "insert into L" & tid & " values(?,?,'Dr',?,'Payment',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pUn.Text), "Unloading Charges: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Unloading Charges")
                    st = "insert into L" & tid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pUn.Text), "Cash: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()
                End If
                If Val(pFri.Text) > 0 Then
                    VoucherSave()
                    tid = LedgerId(rBuy.Text)
                    st = "insert into L" & tid & " values(?,?,'Cr','Freight Paid','Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, CDbl(pFri.Text), "Freight Paid: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Cash")
                    st = "insert into L" & tid & " values(?,?,'Dr',?,'Payment',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pFri.Text), "Freight Paid: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Freight Paid")
                    st = "insert into L" & tid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pFri.Text), "Cash: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()
                End If
                ' This group writes only two rows, crediting both the supplier and the Bag Amount
                ' Less ledger, with no Cash row.
                If Val(pLess.Text) > 0 Then
                    VoucherSave()
                    tid = LedgerId(rBuy.Text)
                    st = "insert into L" & tid & " values(?,?,'Cr','Bag Amount Less','Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, CDbl(pLess.Text), "Bag Amount Less: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Bag Amount Less")
                    st = "insert into L" & tid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pLess.Text), "BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                End If
                ' Brokerage is debited to the supplier as a Journal entry. The Cash and Brokerage
                ' rows have the same form as the other charges.
                If Val(pCom.Text) > 0 Then
                    VoucherSave()
                    tid = LedgerId(rBuy.Text)
                    st = "insert into L" & tid & " values(?,?,'Dr','Brokerage','Journal',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, CDbl(pCom.Text), "Brokerage: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Cash")
                    st = "insert into L" & tid & " values(?,?,'Dr',?,'Payment',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pCom.Text), "Brokerage: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Brokerage")
                    st = "insert into L" & tid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pCom.Text), "Cash: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()
                End If
                ' Same layout as brokerage, using the baksis amount and ledger.
                If Val(pBak.Text) > 0 Then
                    VoucherSave()
                    tid = LedgerId(rBuy.Text)
                    st = "insert into L" & tid & " values(?,?,'Dr','Baksis','Journal',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, CDbl(pBak.Text), "Baksis: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Cash")
                    st = "insert into L" & tid & " values(?,?,'Dr',?,'Payment',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pBak.Text), "Baksis: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Baksis")
                    st = "insert into L" & tid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(pBak.Text), "Cash: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()
                End If
                If Val(advAmt.Text) > 0 Then
                    VoucherSave()
                    tid = LedgerId(rBuy.Text)
                    st = "insert into L" & tid & " values(?,?,'Cr','Advance','Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, CDbl(advAmt.Text), "Advance: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Cash")
                    st = "insert into L" & tid & " values(?,?,'Dr',?,'Payment',0,?,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(advAmt.Text), "Advance: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()

                    tid = LedgerId("Advance")
                    st = "insert into L" & tid & " values(?,?,'Cr',?,'Payment',?,0,?)"
                    cmd = New OleDbCommand(st, cn)
                    AddParams(cmd, CDbl(vno.Text), rdat.Text, rBuy.Text, CDbl(advAmt.Text), "Cash: BillNo-" & rNo.Text)
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MsgBox(st & ex.ToString)
                Exit Sub
            End Try
            MsgBox("Successfully Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The Finally runs on every exit, including the Exit Sub paths inside the Try, so cn
            ' is closed after each save attempt.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a purchase register for one supplier and date range. The grid shows the matching
    ''' bills, and the same rows are copied into WheatPrint for the report form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' cdate converts both BILL_Dat and the two range boxes, so the range is compared as
            ' dates rather than as text. This grid query is built by joining strings with single
            ' quotes doubled, while the copy below uses parameters.
            st = "select * from WheatMaster where Supplier='" & rBuy.Text.Replace("'", "''") & "' and  cdate(BILL_Dat) between cdate('" & dp1.Text.Replace("'", "''") & "') and cdate('" & dp2.Text.Replace("'", "''") & "') order by cdate(BILL_Dat),BILL_NO"
            showItem(st)
            ' WheatPrint is emptied first so it holds only this run's rows.
            st = "delete from WheatPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into WheatPrint select * from WheatMaster where Supplier=? and  cdate(BILL_Dat) between cdate(?) and cdate(?)"
            cmd = New OleDbCommand(st, cn)
            AddParams(cmd, rBuy.Text, dp1.Text, dp2.Text)
            cmd.ExecuteNonQuery()
            ' Every copied row gets the same range label in note1: a space, the from-date, two
            ' spaces, To, two spaces, then the to-date.
            st = "update WheatPrint set note1=?"
            cmd = New OleDbCommand(st, cn)
            AddParams(cmd, " " & dp1.Text & "  To  " & dp2.Text)
            cmd.ExecuteNonQuery()
            st = "select * from WheatPrint  order by cdate(BILL_Dat),BILL_NO"
            ' The query and the report type are stored in shared fields before the report form is
            ' created and shown modelessly.
            stPrint = st
            Module1.Type = "PurchaseReg"
            Dim f As New RepotPRINT
            f.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the values of the selected grid cells and their total in a Sum_Display form. With
    ''' nothing selected it does nothing, and with every cell selected it only reports the count.
    ''' </summary>
    Private Sub dgSum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgSum.Click
        Dim selectedCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If (selectedCount > 0) Then
            Dim i As Integer
            System.Windows.Forms.MessageBox.Show("No of cells selected=" & selectedCount)
            If dg1.AreAllCellsSelected(True) Then
                System.Windows.Forms.MessageBox.Show("All cells are selected." & selectedCount, "Selected Cells")
            Else
                Try
                    Dim sb As New System.Text.StringBuilder
                    Dim tot As Double = 0
                    For i = 0 To selectedCount - 1
                        sb.Append("Item " & i + 1 & " : " & dg1.SelectedCells(i).Value.ToString())
                        ' With a string on the right, + converts the cell text to a number and
                        ' adds it. A null or non-numeric cell raises an error that ends in
                        ' "Invalid Data." For example, cells 1.5 and 2.25 add up to 3.75.
                        tot = tot + 0 + dg1.SelectedCells(i).Value.ToString()
                        sb.Append(Environment.NewLine)
                    Next
                    ' Format returns text rounded to five decimals, which is converted back into
                    ' the Double. So 3.75 becomes "3.75000" and then 3.75 again, and the total
                    ' line reads "Total:(2) = 3.75".
                    tot = Format(tot, "0.00000")
                    sb.Append("Total:(" & selectedCount & ") = " & tot)
                    Dim frmsum As New Sum_Display
                    frmsum.t1.Text = sb.ToString
                    frmsum.Text = "Selected Cells Values."
                    frmsum.Show()
                    frmsum.Show()
                Catch ex As Exception
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Net quantity is cqt less mQty less lessq, e.g. 100 − 2 − 1.5 = 96.5. If any box is not
    ''' numeric, the error is swallowed and pQty keeps its old value.
    ''' </summary>
    Public Sub calNetQ()
        Try
            pQty.Text = CDbl(cqt.Text) - CDbl(mQty.Text) - CDbl(lessq.Text)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clicking the net quantity box recomputes it from the current boxes.
    ''' </summary>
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
    ''' mQty is cqt times the percentage in mPer, divided by 100, to two decimals: 100 and 2 give
    ''' "2.00". It runs when mPer loses focus or mQty is clicked, and it does not update pQty.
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

    ''' <summary>
    ''' A blank lpq is set to "0" first so the multiplication has a number. lessq becomes cqt times
    ''' lpq, e.g. 100 × 0.015 = "1.50". When mQty holds 2, calNetQ then gives 100 − 2 − 1.50 = 96.5.
    ''' </summary>
    Private Sub lessq_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lpq.Leave, lessq.Click
        lpq.Text = IIf(lpq.Text = "", "0", lpq.Text)
        Try
            lessq.Text = Format(CDbl(cqt.Text) * CDbl(lpq.Text), "0.00")
            calNetQ()
        Catch ex As Exception

        End Try
    End Sub
End Class
