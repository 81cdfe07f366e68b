' Drives the amount fields, bank-account selection and final posting of a bag-purchase form.
' Amounts flow in a chain: amt comes from rate times quantity, CGST and less are whole-number
' percentages of amt, ttax follows CGSTamt, and net is amt plus ttax minus less. Separately, fAmt
' is totB plus three optional charges. Picking a bank and then an account sets the ledger name in
' lna, and calBalance shows that ledger's balance up to cdat plus fAmt. finalS_Click saves the
' master row for the challan and then posts a 'Dr' entry into the chosen ledger's own table L<id>.
' The shared fields st, cmd, adp, ds1 and r are overwritten by every query, and only finalS_Click
' opens cn itself, because OleDbDataAdapter.Fill opens a closed connection on its own.
Partial Public Class PurchaseBag
    Inherits System.Windows.Forms.Form

    Private Sub finalS_Click(sender As Object, e As EventArgs) Handles finalS.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' OleDb parameters are positional, so the AddWithValue calls must follow the order of
            ' the ? placeholders. The master row is written before any ledger check, so it stays
            ' saved even when the ledger step below exits early.
            st = "update PurchaseBagMaster set OtherChargeAmt=?,NetAmount=?,OtherCharge=?,Ledger=?,InvoiceDetails=?,OtherCharge2=?,OtherChargeAmt2=?,OtherCharge3=?,OtherChargeAmt3=? where Challan=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", OtherAmt1.Text)
            cmd.Parameters.AddWithValue("?", fAmt.Text)
            cmd.Parameters.AddWithValue("?", OtherLess1.Text)
            cmd.Parameters.AddWithValue("?", lna.Text)
            cmd.Parameters.AddWithValue("?", invDetail.Text)
            cmd.Parameters.AddWithValue("?", OtherLess2.Text)
            cmd.Parameters.AddWithValue("?", OtherAmt2.Text)
            cmd.Parameters.AddWithValue("?", OtherLess3.Text)
            cmd.Parameters.AddWithValue("?", OtherAmt3.Text)
            cmd.Parameters.AddWithValue("?", cNo.Text)
            cmd.ExecuteNonQuery()
            Dim len As Integer = 0
            ' When rd11 or rd22 is checked, the entry goes to lna, the bank ledger set from
            ' toAcno. Otherwise it goes to the supplier's ledger named in cBuy.
            If rd11.Checked Or rd22.Checked = True Then
                len = LedgerId(lna.Text)
                ' LedgerId returning 0 is taken as no such ledger. Exit Sub inside the Try still
                ' runs the Finally block, so cn is closed.
                If len = 0 Then
                    MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
                    Exit Sub
                End If
                Try
                    ' Values fill the columns by position: vNo, date, 'Dr', narration, entry type,
                    ' 0, fAmt, remark. calBalance sums the sixth column as debit and the seventh
                    ' as credit, so this entry adds fAmt as credit. rd11 labels the entry
                    ' 'Purchase' and rd22 labels it 'Purchase Journal'.
                    If rd11.Checked Then st = "insert into L" & len & " values(?,?,'Dr',?,'Purchase'," & "0,?,?)" Else st = "insert into L" & len & " values(?,?,'Dr',?,'Purchase Journal'," & "0,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    cmd.Parameters.AddWithValue("?", cBuy.Text)
                    cmd.Parameters.AddWithValue("?", fAmt.Text)
                    cmd.Parameters.AddWithValue("?", crem.Text)
                    r = cmd.ExecuteNonQuery
                Catch ex As Exception
                    ' Any insert failure is treated as a voucher that is already posted, so its
                    ' Credit is rewritten instead. If no row has that vNo, Throw rethrows the
                    ' insert's exception to the outer handler.
                    st = "Update L" & len & " set Credit=? where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", fAmt.Text)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    If cmd.ExecuteNonQuery() = 0 Then Throw
                End Try
            Else
                len = LedgerId(cBuy.Text)
                If len = 0 Then
                    MsgBox(cBuy.Text & " Invalid Ledger. Create New Ledger.")
                    Exit Sub
                End If
                Try
                    st = "insert into L" & len & " values(?,?,'Dr',?,'Purchase Journal'," & "0,?,?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    ' The narration joins the bill details and the vehicle number. For example,
                    ' invDetail "45" and tno "X1" give "(Bill.No.-45),Veh-X1".
                    cmd.Parameters.AddWithValue("?", "(Bill.No.-" & invDetail.Text & "),Veh-" & tno.Text)
                    cmd.Parameters.AddWithValue("?", fAmt.Text)
                    cmd.Parameters.AddWithValue("?", "Bag Purchase: Receipt.No-" & cNo.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' This is the same fallback as the bank branch: rewrite Credit on an existing
                    ' vNo, or rethrow when none matches.
                    st = "Update L" & len & " set Credit=? where vNo=?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", fAmt.Text)
                    cmd.Parameters.AddWithValue("?", vno.Text)
                    If cmd.ExecuteNonQuery() = 0 Then Throw

                End Try

            End If
            MsgBox(" Successfully Ledger Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Runs on every path, including the early Exit Sub calls and rethrown errors.
            cn.Close()
        End Try

    End Sub

    Private Sub toBan_Click(sender As Object, e As EventArgs) Handles toBan.Click


    End Sub

    Private Sub rd22_CheckedChanged_1(sender As Object, e As EventArgs) Handles rd22.CheckedChanged

    End Sub

    ''' <summary>
    ''' Clearing lna forces a bank account to be picked, since only toAcno refills it. Setting cBuy
    ''' fires cBuy_TextChanged, which skips the text "Direct Purchase", so lna stays empty.
    ''' </summary>
    Private Sub rd22_Click1(sender As Object, e As EventArgs) Handles rd22.Click
        lna.Text = ""
        PanelBnk.Visible = True
        cBuy.Text = "Direct Purchase"


    End Sub

    Private Sub amt_Click(sender As Object, e As EventArgs) Handles amt.Click
        Try
            ' Text-to-number conversion is implicit, so a blank or non-numeric rate or quantity
            ' throws and amt is left unchanged. A rate of 12.5 on a quantity of 40 gives "500.00".
            amt.Text = Format(rat.Text * qt.Text, "0.00")

        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub CGSTamt_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Leave
        netCalcu()
    End Sub

    ''' <summary>
    ''' Adding 0 forces a numeric conversion, so "30" gives 30. Blank or non-numeric text throws,
    ''' the exception is swallowed, and ttax keeps its old value. Changing ttax fires
    ''' ttax_TextChanged, which recalculates net.
    ''' </summary>
    Private Sub CGSTamt_TextChanged(sender As Object, e As EventArgs) Handles CGSTamt.TextChanged
        Try
            ttax.Text = CGSTamt.Text + 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs when CGSTamt is clicked and when CGSTrat loses focus. The result is stored in a Long
    ''' and so rounded to a whole number: 333 at 9% is 29.97, which becomes 30. Writing CGSTamt then
    ''' cascades into ttax and net.
    ''' </summary>
    Private Sub CGSTrat_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Click, CGSTrat.Leave
        Try
            Dim ss As Long
            ss = (amt.Text * CGSTrat.Text / 100)
            CGSTamt.Text = ss
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ttax_Click(sender As Object, e As EventArgs) Handles ttax.Click

    End Sub


    ''' <summary>
    ''' Starting with amt.Text + 0 makes the whole expression numeric instead of joining strings.
    ''' For example, 500 + 30 − 12.4 = 517.6, the Long rounds it to 518, and net shows "518.00". A
    ''' blank amt, ttax or less throws, and net is left unchanged.
    ''' </summary>
    Sub netCalcu()
        Try
            Dim ss As Long
            ss = amt.Text + 0 + ttax.Text + 0 - less.Text
            net.Text = Format(ss, "0.00")

        Catch ex As Exception
        End Try

    End Sub
    Private Sub ttax_TextChanged(sender As Object, e As EventArgs) Handles ttax.TextChanged
        netCalcu()
    End Sub

    Private Sub net_Click(sender As Object, e As EventArgs) Handles net.Click

        netCalcu()

    End Sub

    Private Sub net_TextChanged(sender As Object, e As EventArgs) Handles net.TextChanged

    End Sub
    Sub finalAmt()
        Try
            ' totB must be numeric because it is converted through + 0, while Val turns blank
            ' charges into 0. For example, totB 1000, OtherAmt1 50 and two blank charges give
            ' "1050.00".
            fAmt.Text = Format(totB.Text + 0 + Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text), "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub less_Leave(sender As Object, e As EventArgs) Handles less.Leave
        netCalcu()
    End Sub

    Private Sub less_TextChanged(sender As Object, e As EventArgs) Handles less.TextChanged

    End Sub

    Private Sub fAmt_Click(sender As Object, e As EventArgs) Handles fAmt.Click
        finalAmt()
    End Sub

    Private Sub fAmt_TextChanged(sender As Object, e As EventArgs) Handles fAmt.TextChanged

    End Sub

    Private Sub CGSTrat_TextChanged(sender As Object, e As EventArgs) Handles CGSTrat.TextChanged

    End Sub

    Private Sub amt_Leave(sender As Object, e As EventArgs) Handles amt.Leave
        ' Replaces net with amt alone, dropping tax and less until netCalcu runs again on leaving
        ' CGSTamt or less, or on clicking net.
        net.Text = amt.Text
    End Sub

    Private Sub amt_TextChanged(sender As Object, e As EventArgs) Handles amt.TextChanged

    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            ' Rejects the header row (index -1) and the grid's last row.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            With dg1
                ' Grid columns map by index. A DBNull cell gives an empty string, but a cell whose
                ' Value is Nothing throws, which ends in the message below.
                comm.Text = .Rows(e.RowIndex).Cells(1).Value.ToString
                qt.Text = .Rows(e.RowIndex).Cells(4).Value.ToString
                rat.Text = .Rows(e.RowIndex).Cells(5).Value.ToString
                amt.Text = .Rows(e.RowIndex).Cells(6).Value.ToString
                CGSTrat.Text = .Rows(e.RowIndex).Cells(7).Value.ToString
                lessRat.Text = .Rows(e.RowIndex).Cells(8).Value.ToString

                ' Setting CGSTamt fires its TextChanged handler, which sets ttax and runs netCalcu
                ' with the old less value. net is assigned last from column 11, so the grid's
                ' stored net wins.
                CGSTamt.Text = .Rows(e.RowIndex).Cells(9).Value.ToString
                less.Text = .Rows(e.RowIndex).Cells(10).Value.ToString
                net.Text = .Rows(e.RowIndex).Cells(11).Value.ToString
                TyNa.Text = .Rows(e.RowIndex).Cells(12).Value.ToString
            End With

        Catch ex As Exception

            MsgBox("Check Selection." + ex.ToString)

        Finally
        End Try
    End Sub

    Private Sub oilP_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub toBan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toBan.SelectedIndexChanged
        Dim i As Integer
        Try
            ' Lists column 5, the account numbers, of every BankMaster row for the chosen bank.
            ' When there are no rows, toAcno keeps its old items. Any exception shows the
            ' opening-balance message.
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                toAcno.Items.Clear()
                For i = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(i)(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try


    End Sub

    Private Sub toAcno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toAcno.SelectedIndexChanged
        Dim ds As DataSet
        Dim sst As String
        sst = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(sst, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        ds = New DataSet
        ' Fill returns the number of rows read. Only the first row is used when several match.
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
        Else
            ' Column 0 gives the id shown in idno, and column 2 holds the account type. Only "OD"
            ' and "C/A" are recognised, and the ledger name built from them, as "<bank>-OD,
            ' <account>", is what calBalance and finalS use. Any other type shows a message and
            ' no balance.
            idno.Text = ds.Tables("cha").Rows(0)(0).ToString

            If ds.Tables("cha").Rows(0)(2).ToString = "OD" Then
                rd1.Checked = True

                lna.Text = toBan.Text + "-OD, " + toAcno.Text
            ElseIf ds.Tables("cha").Rows(0)(2).ToString = "C/A" Then
                rd2.Checked = True
                lna.Text = toBan.Text + "-C/A, " + toAcno.Text
            Else
                MsgBox("A/C Type Not Given.")
                lna.Text = ""
                toBal.Text = ""
                bal.Text = ""
                Exit Sub
            End If
            calBalance(lna.Text)
        End If
    End Sub
    ''' <summary>
    ''' Computes the ledger's running balance up to cdat from its opening values plus every entry in
    ''' its L&lt;id&gt; table.
    ''' </summary>
    Sub calBalance(ByVal le As String)
        Try
            Dim dbLe As Integer = LedgerId(le)
            If dbLe = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            Dim openDebit, openCredit As Double
            Dim i As Integer
            openDebit = LedgerOpenDebit(le)
            openCredit = LedgerOpenCredit(le)

            ' CDate on both sides compares real dates instead of text. The ordering does not
            ' change the sums.
            st = "select * from L" & dbLe & " where cdate(VDate) <= cdate(?) " & " order by cdate(VDate)"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            For i = 0 To r - 1
                ' Val turns blank or null cells into 0, so such rows add nothing.
                openDebit = openDebit + Val(ds.Tables("cha").Rows(i)(5).ToString)
                openCredit = openCredit + Val(ds.Tables("cha").Rows(i)(6).ToString)
            Next

            ' For example, an opening debit of 1000 plus entries with debit 200 and credit 500
            ' gives toBal 700. With fAmt 300, bal becomes 1000.
            toBal.Text = openDebit - openCredit
            bal.Text = Val(toBal.Text) + Val(fAmt.Text)
        Catch ex As Exception
            MsgBox("Error." + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the opening debit from column 8 of the first Ledger row with that name. With no match
    ''' it returns 0. On error it shows the message, and Exit Function returns the default 0.
    ''' </summary>
    Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            Dim openDebit As Double
            st = "select * from Ledger  where Lname=?"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then

                openDebit = Val(ds.Tables("cha").Rows(0)(8).ToString)
                LedgerOpenDebit = openDebit
            Else

                LedgerOpenDebit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as LedgerOpenDebit, but reads column 9 as the opening credit.
    ''' </summary>
    Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            Dim openCredit As Double
            st = "select * from Ledger  where Lname=?"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As DataSet = New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then

                openCredit = Val(ds.Tables("cha").Rows(0)(9).ToString)
                LedgerOpenCredit = openCredit
            Else

                LedgerOpenCredit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
            Exit Function
        End Try
    End Function


    Private Sub bal_Click(sender As Object, e As EventArgs) Handles bal.Click
        ' Repeats the last step of calBalance, so bal can be refreshed after fAmt changes without
        ' querying again.
        bal.Text = Val(toBal.Text) + Val(fAmt.Text)
    End Sub

    Private Sub bal_TextChanged(sender As Object, e As EventArgs) Handles bal.TextChanged

    End Sub


    Private Sub idno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idno.SelectedIndexChanged

    End Sub

    Private Sub cBuy_TextChanged(sender As Object, e As EventArgs) Handles cBuy.TextChanged
        ' Keeps lna equal to the chosen supplier. "Direct Purchase" is excluded, so a bank ledger
        ' set through toAcno is not overwritten.
        If cBuy.Text <> "Direct Purchase" Then
            lna.Text = cBuy.Text
        End If
    End Sub

    ''' <summary>
    ''' less becomes a whole-number percentage of amt, rounded through the Long. less_TextChanged
    ''' does nothing, so net updates only when less loses focus or net is clicked.
    ''' </summary>
    Private Sub lessRat_Leave(sender As Object, e As EventArgs) Handles lessRat.Leave
        Try
            Dim ss As Long
            ss = (amt.Text * lessRat.Text / 100)
            less.Text = ss
        Catch ex As Exception

        End Try
    End Sub


    Private Sub lessRat_TextChanged(sender As Object, e As EventArgs) Handles lessRat.TextChanged

    End Sub

    Private Sub TyNa_Click(sender As Object, e As EventArgs) Handles TyNa.Click
        Dim i As Integer
        Try
            ' Rebuilds the brand list on every click from the distinct BrandName values in Bag.
            ' Errors are ignored, and the list stays as it was when Fill fails.
            st = "select distinct BrandName from Bag order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            TyNa.Items.Clear()

            For i = 0 To r - 1
                TyNa.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TyNa_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TyNa.SelectedIndexChanged

    End Sub

    Private Sub OtherAmt_Leave(sender As Object, e As EventArgs) Handles OtherAmt1.Leave
        finalAmt()
    End Sub

    Private Sub OtherAmt_TextChanged(sender As Object, e As EventArgs) Handles OtherAmt1.TextChanged

    End Sub

    Private Sub OtherAmt2_Leave(sender As Object, e As EventArgs) Handles OtherAmt2.Leave
        finalAmt()
    End Sub

    Private Sub OtherAmt2_TextChanged(sender As Object, e As EventArgs) Handles OtherAmt2.TextChanged

    End Sub

    Private Sub OtherAmt3_Leave(sender As Object, e As EventArgs) Handles OtherAmt3.Leave
        finalAmt()
    End Sub

    Private Sub OtherAmt3_TextChanged(sender As Object, e As EventArgs) Handles OtherAmt3.TextChanged

    End Sub

    Private Sub OtherLess1_Click(sender As Object, e As EventArgs) Handles OtherLess1.Click
        Dim i As Integer
        Try
            ' Offers as suggestions the OtherCharge values already saved by finalS_Click. The two
            ' handlers below do the same for OtherCharge2 and OtherCharge3.
            st = "select distinct OtherCharge from PurchaseBagMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess1.Items.Clear()

            For i = 0 To r - 1
                OtherLess1.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OtherLess1.SelectedIndexChanged

    End Sub

    Private Sub OtherLess2_Click(sender As Object, e As EventArgs) Handles OtherLess2.Click
        Dim i As Integer
        Try
            st = "select distinct OtherCharge2 from PurchaseBagMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess2.Items.Clear()

            For i = 0 To r - 1
                OtherLess2.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OtherLess2.SelectedIndexChanged

    End Sub

    Private Sub OtherLess3_Click(sender As Object, e As EventArgs) Handles OtherLess3.Click
        Dim i As Integer
        Try
            st = "select distinct OtherCharge3 from PurchaseBagMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess3.Items.Clear()

            For i = 0 To r - 1
                OtherLess3.Items.Add(ds1.Tables("cha").Rows(i)(0).ToString)
            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles OtherLess3.SelectedIndexChanged

    End Sub
End Class
