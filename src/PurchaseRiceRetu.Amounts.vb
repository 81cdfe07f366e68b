' Drives the amount, tax and balance fields of the rice purchase-return form. The line amount
' comes from rate and quantity, CGST and deduction are percentages of it, and the net and final
' amounts are summed from these. Recalculation is event driven: a new CGSTamt is copied into ttax,
' whose change reruns netCalcu, while most other totals refresh only on Leave or Click. Choosing a
' bank fills its account numbers, and choosing an account builds the ledger name and calls
' calBalance. The queries reuse the form-level adapter, dataset and row count r.
Imports System.Data.OleDb



Partial Public Class PurchaseRiceRetu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Example: rat 2150 and qt 12.5 give 26875.00. Empty or non-numeric text in either field only
    ''' shows the message and leaves amt unchanged.
    ''' </summary>
    Private Sub amt_Click(sender As Object, e As EventArgs) Handles amt.Click
        Try
            amt.Text = Format(rat.Text * qt.Text, "0.00")

        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try

    End Sub


    Private Sub CGSTamt_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Leave
        netCalcu()
    End Sub

    ''' <summary>
    ''' Adding 0 forces a numeric conversion, so non-numeric text throws and is ignored, leaving
    ''' ttax as it was. Each successful change to ttax reruns netCalcu.
    ''' </summary>
    Private Sub CGSTamt_TextChanged(sender As Object, e As EventArgs) Handles CGSTamt.TextChanged
        Try
            ttax.Text = CGSTamt.Text + 0
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs when CGSTrat loses focus or CGSTamt is clicked. The Int64 rounds to a whole number: amt
    ''' 1050 at 2.5 percent gives 26.25, stored as 26. The new CGSTamt then cascades into ttax and
    ''' net.
    ''' </summary>
    Private Sub CGSTrat_Leave(sender As Object, e As EventArgs) Handles CGSTamt.Click, CGSTrat.Leave
        Try
            Dim c As Int64
            c = amt.Text * CGSTrat.Text / 100
            CGSTamt.Text = c
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ttax_Click(sender As Object, e As EventArgs) Handles ttax.Click

    End Sub
    ''' <summary>
    ''' Net is amount plus tax minus deduction, held in an Int64 so the fraction is rounded before
    ''' formatting. Example: amt 1000.40, ttax 25 and less 0 give 1025.4, shown as 1025.00. An empty
    ''' or non-numeric field throws, and net keeps its previous value.
    ''' </summary>
    Sub netCalcu()
        Try
            Dim b As Int64
            b = amt.Text + 0 + ttax.Text + 0 - less.Text
            net.Text = Format(b, "0.00")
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
    ''' <summary>
    ''' Final amount is totB plus the three other charges. The charges go through Val, so blanks
    ''' count as 0, but an invalid totB leaves fAmt unchanged. Example: totB 5000 with charges 120,
    ''' blank and 30 gives 5150.00.
    ''' </summary>
    Sub finalAmt()
        Try
            Dim c As Double
            c = totB.Text + 0 + Val(OtherAmt1.Text) + Val(OtherAmt2.Text) + Val(OtherAmt3.Text)
            fAmt.Text = Format(c, "0.00")
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' A deduction reaches net only here or when net is clicked; typing into less alone does not
    ''' recalculate.
    ''' </summary>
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

    ''' <summary>
    ''' Replaces net with the bare amount, dropping tax and deduction until netCalcu next runs.
    ''' </summary>
    Private Sub amt_Leave(sender As Object, e As EventArgs) Handles amt.Leave
        net.Text = amt.Text

    End Sub

    Private Sub amt_TextChanged(sender As Object, e As EventArgs) Handles amt.TextChanged

    End Sub

    ''' <summary>
    ''' Loads a grid row back into the entry fields. Header clicks (RowIndex below 0) and the grid's
    ''' last row are rejected.
    ''' </summary>
    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
            Else

                ' Cells are read by position 0 to 12, so the grid's column order must match these
                ' fields. A cell whose Value is Nothing throws on ToString and is reported by the
                ' catch.
                cNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
                comm.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
                bag.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
                ckg.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
                qt.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
                rat.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
                amt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
                CGSTrat.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString
                lessRat.Text = dg1.Rows(e.RowIndex).Cells(8).Value.ToString
                ' Setting CGSTamt fires the ttax and netCalcu chain before less is loaded. Any net
                ' computed this way is overwritten from cell 11 two lines later.
                CGSTamt.Text = dg1.Rows(e.RowIndex).Cells(9).Value.ToString
                less.Text = dg1.Rows(e.RowIndex).Cells(10).Value.ToString
                net.Text = dg1.Rows(e.RowIndex).Cells(11).Value.ToString
                TyNa.Text = dg1.Rows(e.RowIndex).Cells(12).Value.ToString

            End If
        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally

        End Try
    End Sub

    Private Sub oilP_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Every BankMaster row with the chosen name adds its column 5 to the account list. The catch
    ''' shows the same message whatever fails.
    ''' </summary>
    Private Sub toBan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toBan.SelectedIndexChanged
        Try
            Dim i As Integer
            st = "select * from BankMaster where BName=?"
            adp = New OleDbDataAdapter(st, cn)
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

    ''' <summary>
    ''' The first matching row supplies idno from column 0 and the account type from column 2.
    ''' </summary>
    Private Sub toAcno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toAcno.SelectedIndexChanged
        Dim st As String
        st = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("?", toAcno.Text)
        Dim ds As DataSet
        ds = New DataSet
        r = adp.Fill(ds, "cha")
        If r = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        End If
        idno.Text = ds.Tables("cha").Rows(0)(0).ToString
        ' The ledger name is built as "Bank-OD, AcNo" or "Bank-C/A, AcNo" and must equal
        ' Ledger.Lname for calBalance to find it. Any other type clears lna and the balances, and
        ' no balance is computed.
        If ds.Tables("cha").Rows(0)(2).ToString = "OD" Then
            rd1.Checked = True
            lna.Text = toBan.Text + "-" + "OD, " + toAcno.Text
        ElseIf ds.Tables("cha").Rows(0)(2).ToString = "C/A" Then
            rd2.Checked = True
            lna.Text = toBan.Text + "-" + "C/A, " + toAcno.Text
        Else
            MsgBox("A/C Type Not Given.")
            lna.Text = ""
            toBal.Text = ""
            bal.Text = ""
            Exit Sub
        End If

        calBalance(lna.Text)
    End Sub

    ''' <summary>
    ''' Balance of ledger le up to the date in cdat. It starts from the opening debit and credit,
    ''' then adds columns 5 and 6 of each row in table L&lt;id&gt; dated on or before cdat. Example:
    ''' opening 1000 Dr and 200 Cr plus postings of 500 Dr and 300 Cr give toBal 1000. With fAmt
    ''' 250, bal becomes 1250.
    ''' </summary>
    Public Sub calBalance(ByVal le As String)
        Try
            Dim le_Id As Integer
            le_Id = LedgerId(le)
            ' A zero id stops here with nothing updated.
            If le_Id = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            Dim Deb, Cre As Double
            Deb = LedgerOpenDebit(le)
            Cre = LedgerOpenCredit(le)

            ' Only the integer id is concatenated into the table name; the date is passed as a
            ' parameter. Both sides go through cdate, so the comparison and ordering are by date.
            st = "select * from L" & le_Id & " where cdate(VDate) <= cdate(?)  order by cdate(VDate)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
            Dim ds As DataSet
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            For i As Integer = 0 To r - 1
                Deb += Val(ds.Tables("cha").Rows(i)(5).ToString)
                Cre += Val(ds.Tables("cha").Rows(i)(6).ToString)
            Next
            toBal.Text = Deb - Cre
            bal.Text = Val(toBal.Text) + Val(fAmt.Text)
        Catch ex As Exception
            MsgBox("Error." + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads column 8 of the Ledger row whose Lname matches. No match returns 0, and so does an
    ''' error, since the result is then never assigned.
    ''' </summary>
    Public Function LedgerOpenDebit(ByVal ln As String) As Double

        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenDebit = Val(ds.Tables("cha").Rows(0)(8).ToString)
            Else
                LedgerOpenDebit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        Finally

        End Try

    End Function
    ''' <summary>
    ''' Same lookup as LedgerOpenDebit but reads column 9. Each runs its own query, so calBalance
    ''' reads Ledger twice per call.
    ''' </summary>
    Public Function LedgerOpenCredit(ByVal ln As String) As Double

        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerOpenCredit = Val(ds.Tables("cha").Rows(0)(9).ToString)
            Else
                LedgerOpenCredit = 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Recomputes the balance from the current toBal and fAmt without querying again, for example
    ''' after fAmt changes.
    ''' </summary>
    Private Sub bal_Click(sender As Object, e As EventArgs) Handles bal.Click
        bal.Text = Val(toBal.Text) + Val(fAmt.Text)

    End Sub

    Private Sub bal_TextChanged(sender As Object, e As EventArgs) Handles bal.TextChanged

    End Sub

    Private Sub idno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idno.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Any buyer other than "Direct Purchase" becomes the ledger name in lna, replacing one set
    ''' from the bank account.
    ''' </summary>
    Private Sub cBuy_TextChanged(sender As Object, e As EventArgs) Handles cBuy.TextChanged
        If cBuy.Text <> "Direct Purchase" Then
            lna.Text = cBuy.Text
        End If

    End Sub

    ''' <summary>
    ''' Deduction is amt times lessRat percent, rounded by the Int64. Example: amt 1234.50 at 2
    ''' percent gives 24.69, stored as 25.
    ''' </summary>
    Private Sub lessRat_Leave(sender As Object, e As EventArgs) Handles lessRat.Leave
        Try
            Dim c As Int64
            c = amt.Text * lessRat.Text / 100
            less.Text = c

        Catch ex As Exception

        End Try

    End Sub

    Private Sub lessRat_TextChanged(sender As Object, e As EventArgs) Handles lessRat.TextChanged

    End Sub

    ''' <summary>
    ''' Reloads the brand list on every click, clearing it first so entries are not duplicated. A
    ''' failed query leaves the list as it stood.
    ''' </summary>
    Private Sub TyNa_Click(sender As Object, e As EventArgs) Handles TyNa.Click
        Try
            Dim i As Integer
            st = "select distinct BrandName from Bag order by 1"
            adp = New OleDbDataAdapter(st, cn)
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

    ''' <summary>
    ''' Leaving any of the three other-charge boxes recomputes fAmt.
    ''' </summary>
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

    ''' <summary>
    ''' Offers the distinct OtherCharge values already saved in PurchaseRiceMasterRetu. OtherLess2
    ''' and OtherLess3 do the same with OtherCharge2 and OtherCharge3.
    ''' </summary>
    Private Sub OtherLess1_Click(sender As Object, e As EventArgs) Handles OtherLess1.Click
        Try
            Dim i As Integer
            st = "select distinct OtherCharge from PurchaseRiceMasterRetu order by 1"
            adp = New OleDbDataAdapter(st, cn)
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
        Try
            Dim i As Integer
            st = "select distinct OtherCharge2 from PurchaseRiceMasterRetu order by 1"
            adp = New OleDbDataAdapter(st, cn)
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
        Try
            Dim i As Integer
            st = "select distinct OtherCharge3 from PurchaseRiceMasterRetu order by 1"
            adp = New OleDbDataAdapter(st, cn)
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
