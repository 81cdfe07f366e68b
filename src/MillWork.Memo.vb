Imports System.Data.OleDb

' The memo handlers of the mill labour work, after PurchaseRiceRetu's and PurchaseRice's (the same
' designer), on MillWorkMaster/MillWorkItem; bag is the number of works, rat the unit rate and
' TyNa the unit of work. The shared parts are in RiceMemo.
Partial Public Class MillWork
    Inherits System.Windows.Forms.Form

    ' amount = rate x number of works
    Private Sub amt_Click(sender As Object, e As EventArgs) Handles amt.Click, rat.Leave
        Try
            ' VB converts the rate and bag text to numbers for the multiplication, so rate "12.5"
            ' and bag "4" give "50.00". This also runs when rat is left. Text that is not a number
            ' throws, shows the message and leaves amt as it was.
            amt.Text = Format(rat.Text * bag.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub bag_TextChanged(sender As Object, e As EventArgs) Handles bag.TextChanged
        Try
            ' Recomputes the same product on every keystroke in bag. Errors are ignored because
            ' empty text cannot convert while the user is typing.
            amt.Text = Format(rat.Text * bag.Text, "0.00")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ckg_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ckg.Leave
        MemoQuantity(Me)
    End Sub

    Private Sub CGSTamt_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Leave, less.Leave, net.Click
        ' net is recomputed on leaving CGSTamt or less and on clicking net, so it follows edits to
        ' either field.
        netCalcu()
    End Sub

    Private Sub CGSTamt_TextChanged(sender As Object, e As EventArgs) Handles CGSTamt.TextChanged
        Try
            ' Adding 0 converts the text to a number, so ttax holds CGSTamt's numeric value.
            ' Setting ttax fires its TextChanged, which reruns netCalcu. Text that is not a number
            ' throws, and ttax keeps its old value.
            ttax.Text = CGSTamt.Text + 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CGSTrat_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Click, CGSTrat.Leave
        Try
            Dim c As Int64
            ' Assigning to an Int64 rounds the Double result to a whole number. For example,
            ' amount 1234.50 at rate 5 gives 61.725, which is stored as 62.
            c = amt.Text * CGSTrat.Text / 100
            ' Writing CGSTamt fires its TextChanged, which copies the value into ttax and so
            ' updates net.
            CGSTamt.Text = c
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lessRat_Leave(sender As Object, e As EventArgs) Handles lessRat.Leave
        Try
            Dim c As Int64
            ' Uses the same percentage rule as the tax, rounded to whole. For example, amount 1000
            ' at lessRat 2.5 gives less 25.
            c = amt.Text * lessRat.Text / 100
            less.Text = c
        Catch ex As Exception
        End Try
    End Sub

    ' net = amount + tax - less, whole rupees
    Sub netCalcu()
        Try
            Dim b As Int64
            ' Each "+ 0" turns the text before it into a number, so + adds instead of joining
            ' strings. For example, amount 1000, tax 18 and less 25 give 993, shown as "993.00".
            b = amt.Text + 0 + ttax.Text + 0 - less.Text
            net.Text = Format(b, "0.00")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ttax_TextChanged(sender As Object, e As EventArgs) Handles ttax.TextChanged
        ' Keeps net current whenever ttax changes, including when CGSTamt_TextChanged sets it.
        netCalcu()
    End Sub

    Private Sub amt_Leave(sender As Object, e As EventArgs) Handles amt.Leave
        ' Copies the amount straight into net, without tax or less. The next netCalcu trigger puts
        ' amount plus tax minus less back.
        net.Text = amt.Text
    End Sub

    ' final amount = total + the three other charges
    Sub finalAmt()
        Try
            ' totB.Text + 0 converts the total, and Val gives 0 for empty or non-numeric charges,
            ' so only a bad total throws. For example, total 500 with charges 20, empty and 5
            ' gives "525.00".
            fAmt.Text = Format(totB.Text + 0 + Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text), "0.00")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub OtherAmt_Leave(sender As Object, e As EventArgs) Handles OtherAmt1.Leave, OtherAmt2.Leave, OtherAmt3.Leave, fAmt.Click
        ' Recomputed when any of the three charge amounts is left or the final amount is clicked.
        finalAmt()
    End Sub

    Private Sub OtherLess1_Click(sender As Object, e As EventArgs) Handles OtherLess1.Click, OtherLess2.Click, OtherLess3.Click
        ' Each charge list offers the names used before in its own column.
        Dim box As ComboBox = sender
        Dim col As String = "OtherCharge"
        ' Reference comparison picks the column by which box raised the click. OtherLess1 keeps
        ' the default column.
        If box Is OtherLess2 Then col = "OtherCharge2"
        If box Is OtherLess3 Then col = "OtherCharge3"
        Try
            ' The target box is passed by its Name string. Any exception is ignored, so the click
            ' shows no message.
            MemoList(Me, "select distinct " & col & " from MillWorkMaster order by 1", 0, box.Name)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TyNa_Click(sender As Object, e As EventArgs) Handles TyNa.Click
        Try
            ' The work-unit list is drawn from the BrandName column of saved items.
            MemoList(Me, "select distinct BrandName from MillWorkItem order by 1", 0, "TyNa")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Rejects header clicks, whose row index is -1, and the grid's last row, which
            ' exp_excel_Click also leaves out.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
            Else
                ' Cells are read by position, so the grid's first thirteen columns must keep this
                ' order. An exception stops the copy partway, leaving the earlier fields already
                ' filled.
                cNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
                comm.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
                ' Setting bag fires bag_TextChanged, which recomputes amt with the previous rate.
                ' The saved amount assigned below replaces that result.
                bag.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
                ckg.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
                qt.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
                rat.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
                amt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
                CGSTrat.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString
                lessRat.Text = dg1.Rows(e.RowIndex).Cells(8).Value.ToString
                ' Setting CGSTamt copies it into ttax, which reruns netCalcu. Because net is
                ' assigned afterwards, the saved net is what remains shown.
                CGSTamt.Text = dg1.Rows(e.RowIndex).Cells(9).Value.ToString
                less.Text = dg1.Rows(e.RowIndex).Cells(10).Value.ToString
                net.Text = dg1.Rows(e.RowIndex).Cells(11).Value.ToString
                TyNa.Text = dg1.Rows(e.RowIndex).Cells(12).Value.ToString
            End If
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        End Try
    End Sub

    Private Sub toBan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toBan.SelectedIndexChanged
        Try
            st = "select * from BankMaster where BName=?"
            adp = New OleDbDataAdapter(st, cn)
            ' OleDb parameters bind by position, so the "?" name is ignored and the order of the
            ' AddWithValue calls decides the binding.
            adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ' The account list is cleared only when the bank is found, so an unknown name leaves
            ' the previous accounts listed. Each matching row adds its column 5.
            If r <> 0 Then
                toAcno.Items.Clear()
                For i As Integer = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(i)(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If
        Catch ex As Exception
            ' Any failure in this lookup shows this same message.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub toAcno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toAcno.SelectedIndexChanged
        st = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        ' Binds the bank name first and the account number second, matching the order of the two
        ' placeholders.
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        End If
        ' Column 0 is the same value the idno list was filled from when the form loaded.
        idno.Text = ds.Tables("cha").Rows(0)(0).ToString
        ' Column 2 must be exactly "OD" or "C/A". The ledger name is built as bank, type and
        ' number, so bank "Bank A" with account "123" of type OD gives "Bank A-OD, 123".
        If ds.Tables("cha").Rows(0)(2).ToString = "OD" Then
            rd1.Checked = True
            lna.Text = toBan.Text + "-OD, " + toAcno.Text
        ElseIf ds.Tables("cha").Rows(0)(2).ToString = "C/A" Then
            rd2.Checked = True
            lna.Text = toBan.Text + "-C/A, " + toAcno.Text
        Else
            ' Any other type clears the ledger name and both balances, and skips the balance
            ' calculation.
            MsgBox("A/C Type Not Given.")
            lna.Text = ""
            toBal.Text = ""
            bal.Text = ""
            Exit Sub
        End If
        ' lna now holds the ledger name that calBalance looks up.
        calBalance(lna.Text)
    End Sub

    ''' <summary>
    ''' toBal: the ledger's balance (opening debit - credit plus its entries up to cdat); bal: that
    ''' with the final amount added.
    ''' </summary>
    Public Sub calBalance(ByVal le As String)
        Try
            Dim le_Id As Integer = LedgerId(le)
            ' A LedgerId of 0 is treated as an unknown ledger, and the balances are left
            ' untouched.
            If le_Id = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", le)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' Columns 8 and 9 of the ledger row are the opening debit and credit. Val gives 0 when
            ' either is empty. If no row is found, Rows(0) throws into the Catch.
            Dim Deb As Double = Val(ds.Tables("cha").Rows(0)(8).ToString)
            Dim Cre As Double = Val(ds.Tables("cha").Rows(0)(9).ToString)
            ' Each ledger's entries sit in a table named L plus its id, so id 7 reads L7. cdate
            ' compares the text values as dates, so entries dated on or before cdat are counted.
            st = "select * from L" & le_Id & " where cdate(VDate) <= cdate(?)  order by cdate(VDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For i As Integer = 0 To r - 1
                ' Column 5 adds to the debit and column 6 to the credit. For example, opening
                ' debit 1000 with entries of debit 200 and credit 500 gives toBal 700.
                Deb += Val(ds.Tables("cha").Rows(i)(5).ToString)
                Cre += Val(ds.Tables("cha").Rows(i)(6).ToString)
            Next
            toBal.Text = Deb - Cre
            ' Continuing that example, a final amount of 300 makes bal 1000.
            bal.Text = Val(toBal.Text) + Val(fAmt.Text)
        Catch ex As Exception
            MsgBox("Error." + ex.ToString)
        End Try
    End Sub

    Private Sub bal_Click(sender As Object, e As EventArgs) Handles bal.Click
        ' Recalculates from the toBal already shown, without querying again.
        bal.Text = Val(toBal.Text) + Val(fAmt.Text)
    End Sub

    Private Sub cBuy_TextChanged(sender As Object, e As EventArgs) Handles cBuy.TextChanged
        ' Any buyer except "Direct Purchase" becomes the ledger name. For "Direct Purchase", lna
        ' keeps its previous value.
        If cBuy.Text <> "Direct Purchase" Then
            lna.Text = cBuy.Text
        End If
    End Sub

    ' Button1 [Load Ledgers] fills the agent list as a click on it does.
    Private Sub cBuy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.Click, Button1.Click
        ' ucase sorts the ledger names without regard to case.
        MemoList(Me, "select * from Ledger order by ucase(Lname)", 1, "cBuy")
    End Sub

    Private Sub cBuy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cBuy.SelectedIndexChanged
        MemoPartyAddress(Me)
    End Sub

    Private Sub comm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comm.Click
        ' Passes both work lists, the same pair that new_inv_Click fills.
        MemoList(Me, "select WorkName from MillWorkBng", 0, "comm", "comm1")
    End Sub

    Private Sub comm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles comm.SelectedIndexChanged
        MemoRate(Me, "select * from MillWorkBng where WorkName=?", "Invalid Work Name. Create New Labour Work.", "")
    End Sub

    ' New Labour Work: a work name and its unit rate for the work list.
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        ' Trim means empty or spaces-only input cancels before any database work.
        Dim wn As String = InputBox("Labour Work Name", "New Labour Work").Trim
        If wn = "" Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into MillWorkBng values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", wn)
            ' The rate prompt appears only after the connection is open. Val turns an empty or
            ' non-numeric rate into 0.
            cmd.Parameters.AddWithValue("?", Val(InputBox("Unit Rate of " & wn, "New Labour Work", "0")))
            cmd.ExecuteNonQuery()
            MsgBox(wn & " Saved.")
        Catch ex As Exception
            ' Any failure, including a duplicate name, gets this message.
            MsgBox("Work Name Already Present." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
        ' Reloads the work lists whether or not the insert succeeded.
        comm_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Only warns; nothing happens when the ledger exists.
        If LedgerId(cBuy.Text) = 0 Then
            MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
        End If
    End Sub

    Private Sub creaSunCr_Click(ByVal sender As Object, ByVal e As EventArgs) Handles creaSunCr.Click
        CreateSellerLedger(cBuy.Text)
    End Sub

    Private Sub dgSum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles dgSum.Click
        SumSelectedCells(dg1)
    End Sub

    Private Sub rd11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd11.Click
        MemoCash(Me)
    End Sub

    Private Sub rd22_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd22.Click
        MemoBank(Me)
    End Sub

    Private Sub rd33_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rd33.Click
        MemoCredit(Me)
    End Sub

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click
        MemoSaveItem(Me, "MillWorkItem", "", "Payment Journal", "Payment Journal", AddressOf showItem)
    End Sub

    Private Sub delete_item_Click(ByVal sender As Object, ByVal e As EventArgs) Handles delete_item.Click
        ' The lambda reloads the current note's items, and Val turns a non-numeric note number
        ' into 0.
        MemoDeleteItem(Me, "MillWorkItem", "WorkName", "", Sub() showItem("select  * from MillWorkItem where Challan=" & Val(cNo.Text)))
    End Sub

    Private Sub saveMaster_Click(ByVal sender As Object, ByVal e As EventArgs) Handles saveMaster.Click
        MemoSaveMaster(Me, "MillWorkMaster", "Agent")
    End Sub

    Private Sub updat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles updat.Click
        MemoUpdate(Me, "MillWorkMaster")
    End Sub

    Private Sub finalS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles finalS.Click
        MemoFinalize(Me, "MillWorkMaster", "Payment Journal", "Payment Journal")
    End Sub

    ' Works with Rate: the period's works by work name and rate.
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' InvoiceDetails holds the same period text on every row, so grouping by it does not split
        ' any group.
        WorkReport("MillWorkRate", "select WorkName,Rate,sum(Bags) as Bags,sum(Qty) as Qty,sum(Amount) as Amount,InvoiceDetails from MillWorkPrint group by WorkName,Rate,InvoiceDetails order by WorkName,Rate")
    End Sub

    ' Summary of the Agent: the period's works by agent.
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        WorkReport("MillWorkSumm", "select Buyer,sum(Bags) as Bags,sum(Amount) as Amount,InvoiceDetails from MillWorkPrint group by Buyer,InvoiceDetails order by Buyer")
    End Sub

    ''' <summary>
    ''' Fills MillWorkPrint with the works of the period dp1-dp2 (as totPeri does, agents kept),
    ''' then shows the rows of stp in the grid and in RepotPRINT as report typ.
    ''' </summary>
    Private Sub WorkReport(ByVal typ As String, ByVal stp As String)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Emptying MillWorkPrint first means each report holds only this period's rows.
            st = "delete from MillWorkPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Inserts m.* followed by six item columns without naming targets, so MillWorkPrint's
            ' columns must match MillWorkMaster's columns and then these six, in this order.
            st = "insert into MillWorkPrint " & _
                "SELECT m.*,i.WorkName,i.Bags,i.Qty,i.Rate,i.Amount,i.BrandName " & _
                "from MillWorkMaster m, MillWorkItem i where m.Challan =i.Challan and " & _
                "cdate(Challan_Date) between cdate(?) and cdate(?) order by cdate(Challan_Date)"
            cmd = New OleDbCommand(st, cn)
            ' dp1 binds the lower bound and dp2 the upper, and between includes both ends.
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' There is no WHERE clause, so every row gets the period text "dp1 To dp2".
            st = "update MillWorkPrint set InvoiceDetails=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes the connection even on failure. The adapter below opens and closes the
            ' connection itself for its Fill.
            cn.Close()
        End Try
        Dim ds2 As New DataSet
        ' stPrint and Type are set before the report window is created and shown.
        stPrint = stp
        adp = New OleDbDataAdapter(stp, cn)
        r = adp.Fill(ds2, "INV")
        ' co shows how many rows the report query returned.
        co.Text = r
        dg1.DataSource = ds2
        dg1.DataMember = "INV"
        Type = typ
        Dim fpr As New RepotPRINT
        fpr.Show()
    End Sub

    ' As in PurchaseRiceRetu these events need nothing.
    Private Sub NoAction(ByVal sender As Object, ByVal e As EventArgs) Handles CGSTrat.TextChanged, _
        OtherAmt1.TextChanged, OtherAmt2.TextChanged, OtherAmt3.TextChanged, OtherLess1.SelectedIndexChanged, _
        OtherLess2.SelectedIndexChanged, OtherLess3.SelectedIndexChanged, TyNa.SelectedIndexChanged, amt.TextChanged, _
        bal.TextChanged, ckg.TextChanged, dg1.CellContentClick, fAmt.TextChanged, idno.SelectedIndexChanged, _
        less.TextChanged, lessRat.TextChanged, net.TextChanged, rat.TextChanged, rd11.CheckedChanged, _
        rd22.CheckedChanged, rd33.CheckedChanged, toBan.Click, ttax.Click
    End Sub
End Class
