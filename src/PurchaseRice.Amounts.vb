' Computes the money fields of a rice purchase line and fills lookup lists and a bank balance from
' an OleDb database. Amount is rate times quantity, CGST and less are percentages of that amount,
' ttax mirrors CGSTamt, netCalcu combines amt, ttax and less into net, and finalAmt adds totB and
' three other charges into fAmt. Most totals refresh only on Leave, Click or a chained
' TextChanged, so a figure is current only after its trigger has fired. Choosing a bank lists its
' account numbers; choosing an account sets the ledger name, and calBalance sums that ledger's
' postings up to cdat. Every query reuses the shared st, adp, ds1 and r variables, so each handler
' overwrites what the last one left.
Partial Public Class PurchaseRice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Relies on implicit string-to-number conversion, so rat "25" and qt "40" give "1000.00";
    ''' non-numeric or blank text throws and only the message is shown.
    ''' </summary>
    Private Sub amt_Click(sender As System.Object, e As System.EventArgs) Handles amt.Click
        Try
            amt.Text = Format(rat.Text * qt.Text, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    ''' <summary>
    ''' Leaving CGSTamt recomputes net so a hand-typed tax is picked up.
    ''' </summary>
    Private Sub CGSTamt_Leave(sender As System.Object, e As System.EventArgs) Handles CGSTamt.Leave
        netCalcu()
    End Sub

    Private Sub CGSTamt_TextChanged(sender As System.Object, e As System.EventArgs) Handles CGSTamt.TextChanged
        Try
            ' Adding 0 forces a numeric conversion, so invalid text throws and leaves ttax as it
            ' was; a valid change to ttax then runs netCalcu through ttax_TextChanged.
            ttax.Text = CGSTamt.Text + 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs both on leaving CGSTrat and on clicking CGSTamt. The Long rounds to a whole number: amt
    ''' 1000.50 at 5 gives 50.025, stored as 50. Setting CGSTamt starts the CGSTamt to ttax to
    ''' netCalcu chain.
    ''' </summary>
    Private Sub CGSTrat_Leave(sender As System.Object, e As System.EventArgs) Handles CGSTrat.Leave, CGSTamt.Click
        Try
            Dim a As Long
            a = amt.Text * CGSTrat.Text / 100
            CGSTamt.Text = a
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ttax_Click(sender As System.Object, e As System.EventArgs) Handles ttax.Click

    End Sub
    ''' <summary>
    ''' net = amt + ttax - less. The "+ 0" terms turn the first operand numeric so the following +
    ''' adds instead of joining strings: amt 1000, ttax 50, less 20 give "1030.00". Because ne is a
    ''' Long, any fraction is rounded away before formatting, and a blank field throws and leaves
    ''' net unchanged.
    ''' </summary>
    Public Sub netCalcu()
        Try

            Dim ne As Long
            ne = amt.Text + 0 + ttax.Text + 0 - less.Text
            net.Text = Format(ne, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any change to ttax, typed or set by CGSTamt, recomputes net.
    ''' </summary>
    Private Sub ttax_TextChanged(sender As System.Object, e As System.EventArgs) Handles ttax.TextChanged
        netCalcu()
    End Sub

    Private Sub net_Click(sender As System.Object, e As System.EventArgs) Handles net.Click
        netCalcu()
    End Sub

    Private Sub net_TextChanged(sender As System.Object, e As System.EventArgs) Handles net.TextChanged

    End Sub
    ''' <summary>
    ''' totB is converted by "+ 0", so a blank totB throws and leaves fAmt unchanged, while Val
    ''' counts a blank other charge as 0 and reads only leading digits. Example: totB 5000 with
    ''' charges "100", "" and "50" gives "5150.00".
    ''' </summary>
    Public Sub finalAmt()
        Try
            fAmt.Text = Format(totB.Text + 0 + Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text), "0.00")
        Catch ex As Exception

        End Try

    End Sub


    Private Sub less_Leave(sender As System.Object, e As System.EventArgs) Handles less.Leave
        netCalcu()
    End Sub

    Private Sub less_TextChanged(sender As System.Object, e As System.EventArgs) Handles less.TextChanged

    End Sub

    Private Sub fAmt_Click(sender As System.Object, e As System.EventArgs) Handles fAmt.Click
        finalAmt()
    End Sub

    Private Sub fAmt_TextChanged(sender As System.Object, e As System.EventArgs) Handles fAmt.TextChanged

    End Sub

    Private Sub CGSTrat_TextChanged(sender As System.Object, e As System.EventArgs) Handles CGSTrat.TextChanged

    End Sub

    ''' <summary>
    ''' Copies the bare amount into net without tax or less; net stays that way until netCalcu runs
    ''' again.
    ''' </summary>
    Private Sub amt_Leave(sender As System.Object, e As System.EventArgs) Handles amt.Leave
        net.Text = amt.Text
    End Sub

    Private Sub amt_TextChanged(sender As System.Object, e As System.EventArgs) Handles amt.TextChanged

    End Sub

    ''' <summary>
    ''' Loads columns 0 to 12 of the clicked row into the edit fields in that fixed order. The
    ''' header (index -1) and the last row are refused. Setting CGSTamt fires the ttax and netCalcu
    ''' chain while less still holds its old value, but net is then overwritten from column 11. A
    ''' cell whose Value is Nothing makes ToString throw, and the catch shows the error text.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            If e.RowIndex < 0 Or (e.RowIndex = dg1.RowCount - 1) = True Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            Else
                cNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
                comm.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
                bag.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
                ckg.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
                qt.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
                rat.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
                amt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
                CGSTrat.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString
                lessRat.Text = dg1.Rows(e.RowIndex).Cells(8).Value.ToString
                CGSTamt.Text = dg1.Rows(e.RowIndex).Cells(9).Value.ToString
                less.Text = dg1.Rows(e.RowIndex).Cells(10).Value.ToString
                net.Text = dg1.Rows(e.RowIndex).Cells(11).Value.ToString
                TyNa.Text = dg1.Rows(e.RowIndex).Cells(12).Value.ToString

            End If

        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally

        End Try
    End Sub

    Private Sub oilP_Click(sender As System.Object, e As System.EventArgs)


    End Sub


    ''' <summary>
    ''' Fills toAcno with column 5 of every BankMaster row for the chosen bank. The list is cleared
    ''' only when rows are found; with zero rows the old entries stay. Every exception shows the
    ''' same message whatever its cause.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles toBan.SelectedIndexChanged
        Try
            Dim j As Integer
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' OleDb binds "?" markers by position, so the parameter name is ignored and the order
            ' of AddWithValue must match the markers.
            adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                toAcno.Items.Clear()
                For j = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(j).Item(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")

            End If

        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub


    ''' <summary>
    ''' Looks up the chosen bank and account pair: column 0 goes to idno and column 2, the account
    ''' type, picks the radio button and the ledger-name suffix. This handler has no Try, so a
    ''' database error is not caught here.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles toAcno.SelectedIndexChanged
        Dim s As String
        s = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(s, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        ' Added after BName to match the second marker.
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        End If
        idno.Text = ds.Tables("cha").Rows(0).Item(0).ToString
        ' The ledger name is built as "<bank>-OD, <acno>" or "<bank>-C/A, <acno>" and must match
        ' Ledger.Lname for the balance lookup. For an unknown type, lna and the balances are
        ' cleared and no balance is looked up.
        If ds.Tables("cha").Rows(0).Item(2).ToString = "OD" Then
            rd1.Checked = True
            lna.Text = toBan.Text + "-OD, " + toAcno.Text
        ElseIf ds.Tables("cha").Rows(0).Item(2).ToString = "C/A" Then
            rd2.Checked = True
            lna.Text = toBan.Text + "-C/A, " + toAcno.Text
        Else
            MsgBox("A/C Type Not Given.")
            lna.Text = ""
            toBal.Text = ""
            bal.Text = ""
            Exit Sub
        End If
        ' Reached only for an OD or C/A account.
        calBalance(lna.Text)
    End Sub
    ''' <summary>
    ''' toBal = opening debit - opening credit + the sum of column 5 - the sum of column 6 over the
    ''' rows of table L&lt;ledger id&gt; dated up to cdat, and bal adds fAmt to it. Example: opening
    ''' 1000/0 with postings 500 debit and 300 credit gives 1200; with fAmt 150, bal is 1350. A
    ''' ledger id of 0 stops before any query.
    ''' </summary>
    Public Sub calBalance(ByVal le As String)


        Try
            Dim leId, i As Integer
            leId = LedgerId(le)
            If leId = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            Dim ds As DataSet
            Dim od, oc As Double
            od = LedgerOpenDebit(le)
            oc = LedgerOpenCredit(le)
            ' The table name comes from the numeric id because identifiers cannot be parameters;
            ' cdate on both sides makes the filter and the sort compare dates, not text.
            st = "select * from L" & leId & " where cdate(VDate) <= cdate(?)  order by cdate(VDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For i = 0 To r - 1
                ' Val turns blank or null cells into 0, so missing amounts add nothing.
                od = od + Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                oc = oc + Val(ds.Tables("cha").Rows(i).Item(6).ToString)
            Next
            toBal.Text = od - oc
            bal.Text = Val(toBal.Text) + Val(fAmt.Text)
        Catch ex As Exception
            MsgBox("Error." & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Returns column 8 of the first Ledger row with this name, or 0 when there is none. After an
    ''' exception the message is shown and the function returns 0.0, the default value of Double.
    ''' </summary>
    Public Function LedgerOpenDebit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(8).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Same lookup as LedgerOpenDebit but returns column 9.
    ''' </summary>
    Public Function LedgerOpenCredit(ByVal ln As String) As Double
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(9).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' Repeats the last step of calBalance using the current toBal, with blanks counting as 0.
    ''' </summary>
    Private Sub bal_Click(sender As System.Object, e As System.EventArgs) Handles bal.Click
        bal.Text = Val(toBal.Text) + Val(fAmt.Text)
    End Sub

    Private Sub bal_TextChanged(sender As System.Object, e As System.EventArgs) Handles bal.TextChanged

    End Sub

    Private Sub idno_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles idno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any buyer other than "Direct Purchase" becomes the ledger name; for a direct purchase lna
    ''' keeps whatever value it had, such as the bank ledger set by toAcno.
    ''' </summary>
    Private Sub cBuy_TextChanged(sender As System.Object, e As System.EventArgs) Handles cBuy.TextChanged
        If cBuy.Text <> "Direct Purchase" Then
            lna.Text = cBuy.Text
        End If
    End Sub

    ''' <summary>
    ''' less = amt × lessRat / 100, rounded to a whole number by the Long: amt 1000 at 2.5 gives 25.
    ''' Net is not updated here, since less_TextChanged is empty; it refreshes when less is left.
    ''' </summary>
    Private Sub lessRat_Leave(sender As System.Object, e As System.EventArgs) Handles lessRat.Leave
        Try
            Dim a As Long
            a = amt.Text * lessRat.Text / 100
            less.Text = a
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lessRat_TextChanged(sender As System.Object, e As System.EventArgs) Handles lessRat.TextChanged

    End Sub

    ''' <summary>
    ''' Reloads the distinct Bag brand names on each click; errors are swallowed, leaving the list
    ''' either cleared or as it was.
    ''' </summary>
    Private Sub TyNa_Click(sender As System.Object, e As System.EventArgs) Handles TyNa.Click
        Try
            Dim i As Integer
            st = "select distinct BrandName from Bag order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            TyNa.Items.Clear()
            For i = 0 To r - 1
                TyNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TyNa_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TyNa.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Leaving any of the three other-amount fields recomputes fAmt.
    ''' </summary>
    Private Sub OtherAmt_Leave(sender As System.Object, e As System.EventArgs) Handles OtherAmt1.Leave
        finalAmt()
    End Sub

    Private Sub OtherAmt_TextChanged(sender As System.Object, e As System.EventArgs) Handles OtherAmt1.TextChanged

    End Sub

    Private Sub OtherAmt2_Leave(sender As System.Object, e As System.EventArgs) Handles OtherAmt2.Leave
        finalAmt()
    End Sub

    Private Sub OtherAmt2_TextChanged(sender As System.Object, e As System.EventArgs) Handles OtherAmt2.TextChanged

    End Sub

    Private Sub OtherAmt3_Leave(sender As System.Object, e As System.EventArgs) Handles OtherAmt3.Leave
        finalAmt()
    End Sub

    Private Sub OtherAmt3_TextChanged(sender As System.Object, e As System.EventArgs) Handles OtherAmt3.TextChanged

    End Sub

    ''' <summary>
    ''' Each click offers the distinct OtherCharge values already saved in PurchaseRiceMaster;
    ''' errors are swallowed.
    ''' </summary>
    Private Sub OtherLess1_Click(sender As System.Object, e As System.EventArgs) Handles OtherLess1.Click
        Try
            Dim i As Integer
            st = "select distinct OtherCharge from PurchaseRiceMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess1.Items.Clear()
            For i = 0 To r - 1
                OtherLess1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles OtherLess1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same pattern as OtherLess1, reading OtherCharge2.
    ''' </summary>
    Private Sub OtherLess2_Click(sender As System.Object, e As System.EventArgs) Handles OtherLess2.Click
        Try
            Dim i As Integer
            st = "select distinct OtherCharge2 from PurchaseRiceMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess2.Items.Clear()
            For i = 0 To r - 1
                OtherLess2.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles OtherLess2.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Same pattern as OtherLess1, reading OtherCharge3.
    ''' </summary>
    Private Sub OtherLess3_Click(sender As System.Object, e As System.EventArgs) Handles OtherLess3.Click
        Try
            Dim i As Integer
            st = "select distinct OtherCharge3 from PurchaseRiceMaster order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            OtherLess3.Items.Clear()
            For i = 0 To r - 1
                OtherLess3.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OtherLess3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles OtherLess3.SelectedIndexChanged

    End Sub
End Class
