' Works out the amounts of one sale and keeps the related bank details on the form. The form's
' text boxes hold all the state, and TextChanged, Click and Leave handlers pass values from one to
' the next. Quantity and rate give the amount. Oil and FFA readings give a premium or rebate that
' sums into net1. Net and the two GST rates give CGST and SGST, their total, then a rounded final
' amount. Picking a bank and account finds the ledger and its running balance. UpdateBran writes
' the computed values back to the sale master and item tables by invoice number. Each query needs
' the open connection cn and reuses the shared st, adp and r.
Partial Public Class SaleOthersAttaGSTBoS
    Inherits System.Windows.Forms.Form

    Private Sub toBan_Click(sender As Object, e As EventArgs) Handles toBan.Click
        ' Sends the click on to the handler of the same name on sale.
        sale.toBan_Click(sender, e)
    End Sub

    Private Sub rd22_CheckedChanged_1(sender As Object, e As EventArgs) Handles rd22.CheckedChanged

    End Sub

    Private Sub rd22_Click1(sender As Object, e As EventArgs) Handles rd22.Click
        ' Marks a direct sale: the ledger-name box is cleared and locked, the bank panel is shown,
        ' and the name box gets the fixed text "Direct Sale".
        fRec.Enabled = False
        lna.Text = ""
        lna.Enabled = False
        PanelBankto.Visible = True

        bNam.Text = "Direct Sale"
    End Sub

    Private Sub qt_TextChanged(sender As Object, e As EventArgs) Handles sqt.TextChanged

        ' brQ is always a tenth of the quantity, for example 250 gives 25. If the quantity is not
        ' numeric, brQ keeps its old value.
        Try
            brQ.Text = CDbl(sqt.Text) / 10
        Catch ex As Exception

        End Try
    End Sub

    Private Sub foil_TextChanged(sender As Object, e As EventArgs) Handles foil.TextChanged
        ' The reading is shifted down by 0.5 before it reaches oil, so 42.5 becomes "42.000".
        ' Setting oil.Text then runs oil_TextChanged.
        oil.Text = Format(Val(foil.Text) - 0.5, "0.000")
    End Sub

    Private Sub oil_TextChanged(sender As Object, e As EventArgs) Handles oil.TextChanged
        Try
            Dim r As Single

            ' Formatting and converting back to Single rounds the reading to two decimals.
            r = Format(Val(oil.Text), "0.00")
            Dim v As Single
            ' The premium grows with how far the oil reading is from 23, in proportion to it. For
            ' example, brQ 25, rate 1800 and reading 25 give 25*1800*10*2/23 = 39130.43, which
            ' becomes 39130.
            v = (CDbl(brQ.Text) * CDbl(srat.Text) * 10 * (r - 23)) / 23
            Dim sv As Integer
            sv = v

            ' A positive result is a premium and a negative one a rebate. Only one of oilP and
            ' oilR is ever nonzero; a reading of exactly 23 sets both to 0.
            If (v > 0) Then
                oilP.Text = sv
                oilR.Text = 0
            ElseIf (v < 0) Then
                oilP.Text = 0
                oilR.Text = Math.Abs(sv)
            Else
                oilP.Text = 0
                oilR.Text = 0
            End If
            ' net1 is premium less both rebates, so it needs ffaR to be numeric already. If any of
            ' the three is not numeric, the exception is swallowed and net1 stays as it was.
            net1.Text = CDbl(oilP.Text) - CDbl(oilR.Text) - CDbl(ffaR.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ffa_TextChanged(sender As Object, e As EventArgs) Handles ffa.TextChanged
        Try
            Dim r As Single
            r = Format(Val(ffa.Text), "0.00")
            ' FFA up to 4 gives no rebate. Above that, the rebate is the excess percent of samt:
            ' 45000 at 5.5 gives 45000*1.5/100 = 675.
            If (r < 4) Then
                ffaR.Text = 0

            Else

                Dim sv As Integer

                Dim v As Single
                v = CDbl(samt.Text) * (r - 4) / 100
                sv = v
                ffaR.Text = sv
            End If

            net1.Text = CDbl(oilP.Text) - CDbl(oilR.Text) - CDbl(ffaR.Text)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub net1_Click(sender As Object, e As EventArgs) Handles net1.Click
        ' Reruns both adjustments so net1 reflects the current oil, FFA, rate and amount values.
        oil_TextChanged(sender, e)
        ffa_TextChanged(sender, e)
    End Sub

    Private Sub net1_TextChanged(sender As Object, e As EventArgs) Handles net1.TextChanged
        ' Any change to net1 reruns the GST calculation. netCalcu reads net, not net1.
        netCalcu()
    End Sub

    Private Sub amt_Click(sender As Object, e As EventArgs) Handles samt.Click

        Try
            ' The amount is rate times quantity to two decimals. A non-numeric field shows a
            ' message and leaves samt unchanged.
            samt.Text = Format(CDbl(srat.Text) * CDbl(sqt.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")

        End Try

    End Sub

    Private Sub CGSTamt_Leave(sender As Object, e As EventArgs)

        netCalcu()

    End Sub

    Private Sub ttax_Click(sender As Object, e As EventArgs) Handles ttax.Click
        Try
            ttax.Text = Format(Val(CDbl(CGSTamt.Text) + 0 + CDbl(SGSTamt.Text)), "0.00")
        Catch ex As Exception

        End Try
        netCalcu()
    End Sub

    Private Sub ttax_ClientSizeChanged(sender As Object, e As EventArgs) Handles ttax.ClientSizeChanged

    End Sub

    ''' <summary>
    ''' Every write to ttax, from any handler, recalculates the grand total, round-off and final
    ''' amount.
    ''' </summary>
    Private Sub ttax_TextChanged(sender As Object, e As EventArgs) Handles ttax.TextChanged
        finalAmt()
    End Sub

    Private Sub net_Click(sender As Object, e As EventArgs) Handles net.Click
        netCalcu()


    End Sub

    Private Sub less_Leave(sender As Object, e As EventArgs) Handles sless.Leave
        Try
            ' Net is the total less the discount; 0 is subtracted as a placeholder term. Note that
            ' stotAmt_TextChanged later copies the plain total into net and replaces this value.
            net.Text = CDbl(stotAmt.Text) - 0 - CDbl(sless.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub less_TextChanged(sender As Object, e As EventArgs) Handles sless.TextChanged

    End Sub

    ''' <summary>
    ''' Bound to both Click and Leave, so leaving the final-amount box rebuilds it from net and tax.
    ''' </summary>
    Private Sub fAmt_Click(sender As Object, e As EventArgs) Handles fAmt.Click, fAmt.Leave
        netCalcu()
        finalAmt()
    End Sub

    ''' <summary>
    ''' Each GST part sits in its own Try, so a bad SGST rate does not stop the CGST amount from
    ''' being written. Writing CGSTamt or SGSTamt also fires CGSTamt_TextChanged, which updates ttax
    ''' and then finalAmt. For example, net 10000 at 2.5 and 2.5 gives 250, 250 and "500.00".
    ''' </summary>
    Sub netCalcu()
        Try
            Dim t4 As Double
            t4 = CDbl(net.Text) * CDbl(CGSTrat.Text) / 100
            CGSTamt.Text = t4

        Catch ex As Exception

        End Try
        Try
            Dim t5 As Double
            t5 = CDbl(net.Text) * CDbl(SGSTrat.Text) / 100
            SGSTamt.Text = t5

        Catch ex As Exception

        End Try

        ' The total is written only when both amounts are numeric; otherwise ttax keeps its old
        ' value.
        Try
            ttax.Text = Format(Val(CDbl(CGSTamt.Text) + 0 + CDbl(SGSTamt.Text)), "0.00")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub fAmt_TextChanged(sender As Object, e As EventArgs) Handles fAmt.TextChanged

    End Sub

    Sub finalAmt()


        Try
            Dim t13 As Double
            ' The grand total is net plus tax, rounded to two decimals through Format before it is
            ' stored in t13.
            t13 = Format((CDbl(net.Text) + 0 + CDbl(ttax.Text)), "0.00")
            gtot.Text = t13

            Dim gt As Double
            ' CInt rounds to the nearest whole number, with halves going to the even one. So
            ' 10500.40 gives rOff 0.40 and final 10500, while 10500.60 gives rOff -0.40 and final
            ' 10501.
            gt = CInt(t13)
            rOff.Text = Format((t13 - gt), "0.00")
            fAmt.Text = t13 - rOff.Text

        Catch ex As Exception

        End Try


    End Sub

    Private Sub CGSTrat_TextChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Does the same steps as netCalcu when focus leaves the net box.
    ''' </summary>
    Private Sub net_Leave(sender As Object, e As EventArgs) Handles net.Leave
        Try
            Dim t4 As Double
            t4 = CDbl(net.Text) * CDbl(CGSTrat.Text) / 100
            CGSTamt.Text = t4

        Catch ex As Exception

        End Try
        Try
            Dim t5 As Double
            t5 = CDbl(net.Text) * CDbl(SGSTrat.Text) / 100
            SGSTamt.Text = t5

        Catch ex As Exception

        End Try


        Try
            ttax.Text = Format(Val(CDbl(CGSTamt.Text) + 0 + CDbl(SGSTamt.Text)), "0.00")
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Also bound to clicking the CGST amount, which recomputes it from net and rate to two
    ''' decimals.
    ''' </summary>
    Private Sub CGSTrat_Leave(sender As Object, e As EventArgs) Handles CGSTrat.Leave, CGSTamt.Click
        Try
            Dim t4 As Double
            t4 = CDbl(net.Text) * CDbl(CGSTrat.Text) / 100
            CGSTamt.Text = Format(t4, "0.00")

        Catch ex As Exception

        End Try

    End Sub

    Private Sub SGSTrat_Leave(sender As Object, e As EventArgs) Handles SGSTrat.Leave, SGSTamt.Click
        Try
            Dim t5 As Double
            t5 = CDbl(net.Text) * CDbl(SGSTrat.Text) / 100
            SGSTamt.Text = Format(t5, "0.00")

        Catch ex As Exception

        End Try

    End Sub


    Private Sub CGSTamt_TextChanged(sender As Object, e As EventArgs) Handles CGSTamt.TextChanged, SGSTamt.TextChanged
        Try
            ' The total is written here without two-decimal formatting. Both amounts must be
            ' numeric, otherwise ttax keeps its old value.
            ttax.Text = CDbl(CGSTamt.Text) + 0 + CDbl(SGSTamt.Text)

        Catch ex As Exception

        End Try


    End Sub


    Private Sub amt_TextChanged(sender As Object, e As EventArgs) Handles samt.TextChanged

    End Sub

    Private Sub dg1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dg1.CellDoubleClick
        Try

            ' Row -1 (the header) and the grid's last row are refused. Any other row fills the
            ' form from its first eight cells, in column order.
            If (e.RowIndex < 0) Or (e.RowIndex = dg1.RowCount - 1) Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If


            cNo.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            comm.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            hsn.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
            sTy.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            sBag.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            ' Setting the quantity also runs qt_TextChanged, so brQ is refreshed from the picked
            ' row.
            sqt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            srat.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            samt.Text = dg1.Rows(e.RowIndex).Cells(7).Value.ToString

        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)

        Finally



        End Try
    End Sub

    Private Sub oilP_Click(sender As Object, e As EventArgs) Handles oilP.Click

    End Sub

    ''' <summary>
    ''' Shared by all three adjustment boxes, so editing any one of them recomputes net1, and
    ''' through net1 the GST figures.
    ''' </summary>
    Private Sub oilP_TextChanged(sender As Object, e As EventArgs) Handles oilP.TextChanged, oilR.TextChanged, ffaR.TextChanged
        Try
            net1.Text = CDbl(oilP.Text) - CDbl(oilR.Text) - CDbl(ffaR.Text)
        Catch ex As Exception

        End Try

    End Sub


    Private Sub toBan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toBan.SelectedIndexChanged
        Try
            ' Fills the account list with column 5 of every BankMaster row whose name matches the
            ' picked bank. No match leaves the old list and shows a message.
            st = "select * from BankMaster where BName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If (r <> 0) Then
                toAcno.Items.Clear()

                For i As Integer = 0 To r - 1
                    toAcno.Items.Add(ds1.Tables("cha").Rows(i).Item(5))
                Next
            Else
                MsgBox("Wrong Bank Name.")
            End If

        Catch ex As Exception
            ' Any failure while querying ends up at this single message.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub toAcno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles toAcno.SelectedIndexChanged

        ' Needs both the bank and the account to match. Column 0 goes to idno, and column 2 picks
        ' the account type.
        Dim str As String = "select * from BankMaster where BName=? and AcNo=?"
        adp = New OleDb.OleDbDataAdapter(str, cn)
        adp.SelectCommand.Parameters.AddWithValue("@BName", toBan.Text)
        adp.SelectCommand.Parameters.AddWithValue("@AcNo", toAcno.Text)
        Dim st As DataSet = New DataSet
        r = adp.Fill(st, "cha")
        If (r = 0) Then
            MsgBox("Bnak Data Not Valid.")


        Else
            idno.Text = st.Tables("cha").Rows(0).Item(0).ToString

            ' The type sets the radio button and builds the ledger name as bank name, type and
            ' account number. For example, "X-OD, 123". That text is then used to look up the
            ' balance.
            If (st.Tables("cha").Rows(0).Item(2).ToString = "OD") Then
                rd1.Checked = True
                lna.Text = toBan.Text + "-OD, " + toAcno.Text
            ElseIf (st.Tables("cha").Rows(0).Item(2).ToString = "C/A") Then
                rd2.Checked = True
                lna.Text = toBan.Text + "-C/A, " + toAcno.Text
            Else
                ' An unknown type clears the name and both balance boxes and skips the balance
                ' lookup.
                MsgBox("A/C Type Not Given.")
                lna.Text = ""
                toBal.Text = ""
                bal.Text = ""
                Exit Sub
            End If
            calBalance(lna.Text)
        End If
    End Sub

    Sub calBalance(ByVal le As String)
        Try
            Dim lid As Integer
            ' A ledger id of 0 means the name was not found, and the balance boxes are left
            ' untouched.
            lid = LedgerId(le)
            If (lid = 0) Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            Dim ob As Double
            Dim oc As Double
            ob = LedgerOpenDebit(le)
            oc = LedgerOpenCredit(le)

            ' The ledger's own table is named "L" plus its id. Only entries dated on or before the
            ' form date are summed, compared as dates through cdate.
            st = "select * from L" + lid.ToString + " where cdate(VDate) <= cdate(?)  order by cdate(VDate)"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@VDate", cdat.Text)
            Dim ds As DataSet = New DataSet

            r = adp.Fill(ds, "cha")
            For i As Integer = 0 To r - 1
                ' Columns 5 and 6 add to the opening debit and credit. For example, opening debit
                ' 1000 with entries of 500 debit and 200 credit gives 1300.
                ob += Val(ds.Tables("cha").Rows(i).Item(5).ToString)
                oc += Val(ds.Tables("cha").Rows(i).Item(6).ToString)

            Next
            toBal.Text = ob - oc
            ' The projected balance adds this sale's final amount to the current balance.
            bal.Text = Val(toBal.Text) + Val(fAmt.Text)


        Catch ex As Exception
            MsgBox("Error." + ex.ToString)

        End Try

    End Sub
    ''' <summary>
    ''' Returns column 8 of the named ledger, or 0 when there is no such row. After the error
    ''' message, the function falls through and returns the default 0.
    ''' </summary>
    Public Function LedgerOpenDebit(ByVal ln As String) As Double

        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)

            Dim st1 As DataSet = New DataSet
            r = adp.Fill(st1, "cha")
            If (r <> 0) Then

                Return Val(st1.Tables("cha").Rows(0).Item(8).ToString)
            Else
                Return 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)

        End Try

    End Function
    ''' <summary>
    ''' Works like LedgerOpenDebit but reads column 9.
    ''' </summary>
    Public Function LedgerOpenCredit(ByVal ln As String) As Double

        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)

            Dim st1 As DataSet = New DataSet
            r = adp.Fill(st1, "cha")
            If (r <> 0) Then

                Return Val(st1.Tables("cha").Rows(0).Item(9).ToString)
            Else
                Return 0
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)

        End Try

    End Function


    Private Sub bal_Click(sender As Object, e As EventArgs) Handles bal.Click

        bal.Text = Val(toBal.Text) + Val(fAmt.Text)

    End Sub

    Private Sub bal_TextChanged(sender As Object, e As EventArgs) Handles bal.TextChanged

    End Sub

    Private Sub idno_SelectedIndexChanged(sender As Object, e As EventArgs) Handles idno.SelectedIndexChanged

    End Sub

    Private Sub UpdateBran_Click(sender As Object, e As EventArgs) Handles UpdateBran.Click

        Try

            ' The connection is opened only if it is closed. Finally closes it in every case, even
            ' if it was already open before.
            If (cn.State = ConnectionState.Closed) Then
                cn.Open()
            End If

            ' Rows are matched on the invoice number held in cNo. Any non-numeric field stops the
            ' save at the point where it is converted.
            st = "update  SaleMasterATTAGSTBoS  set Oil=?,FFA=?,OilPrem=?,OilRebate=?,FFARebate=?,NetAmount=?,Remark=? where Invoice=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Oil", CDbl(foil.Text))
            cmd.Parameters.AddWithValue("@FFA", CDbl(ffa.Text))
            cmd.Parameters.AddWithValue("@OilPrem", CDbl(oilP.Text))
            cmd.Parameters.AddWithValue("@OilRebate", CDbl(oilR.Text))
            cmd.Parameters.AddWithValue("@FFARebate", CDbl(ffaR.Text))
            cmd.Parameters.AddWithValue("@NetAmount", CDbl(net.Text))
            cmd.Parameters.AddWithValue("@Remark", tmod.Text)
            cmd.Parameters.AddWithValue("@Invoice", CDbl(cNo.Text))

            cmd.ExecuteNonQuery()

            st = "update  SaleItemATTAGSTBoS  set GSTRate=?,CGSTAmt=?,NetAmt=? where Invoice=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@GSTRate", CDbl(CGSTrat.Text))
            cmd.Parameters.AddWithValue("@CGSTAmt", CDbl(CGSTamt.Text))
            cmd.Parameters.AddWithValue("@NetAmt", CDbl(net.Text))
            cmd.Parameters.AddWithValue("@Invoice", CDbl(cNo.Text))

            cmd.ExecuteNonQuery()
            ' After both updates, net and fAmt are reset to amount plus tax plus net1. The
            ' NetAmount just saved is the value from before this line.
            net.Text = CDbl(samt.Text) + CDbl(ttax.Text) + 0 + CDbl(net1.Text)
            fAmt.Text = net.Text

            MsgBox(" Successfully Commodity Updated.")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")

        Finally
            cn.Close()
        End Try


    End Sub

    Private Sub cBuy_TextChanged(sender As Object, e As EventArgs) Handles state.TextChanged

        ' Any party text other than "Direct Sale" becomes the ledger name.
        If (state.Text <> "Direct Sale") Then
            lna.Text = state.Text
        End If
    End Sub

    Private Sub lessRat_Leave(sender As Object, e As EventArgs) Handles lessRat.Leave
        Try
            Dim t5 As Double
            ' The discount is that percent of the amount, for example 2 percent of 45000 gives
            ' 900. Net changes only when the discount box loses focus.
            t5 = CDbl(samt.Text) * CDbl(lessRat.Text) / 100
            sless.Text = t5

        Catch ex As Exception

        End Try

    End Sub

    Private Sub lessRat_TextChanged(sender As Object, e As EventArgs) Handles lessRat.TextChanged

    End Sub

    Private Sub OtherAmt1_Leave(sender As Object, e As EventArgs)

        finalAmt()
    End Sub


    Private Sub OtherAmt_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TyNa_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub TyNa_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub OtherAmt2_Leave(sender As Object, e As EventArgs)

        finalAmt()
    End Sub

    Private Sub OtherAmt2_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub OtherAmt3_Leave(sender As Object, e As EventArgs)
        finalAmt()

    End Sub

    Private Sub stotAmt_TextChanged(sender As Object, e As EventArgs) Handles stotAmt.TextChanged
        ' Copies the total into net with no discount applied. This fires net's TextChanged
        ' handling, if there is any.
        net.Text = stotAmt.Text
    End Sub

    Private Sub bNam_Click(sender As Object, e As EventArgs) Handles bNam.Click

        ' Reloads the name list from column 1 of Ledger on every click, sorted case-insensitively
        ' through ucase.
        st = "select * from Ledger order by ucase(Lname)"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")
        bNam.Items.Clear()
        For i As Integer = 0 To r - 1
            bNam.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)

        Next
    End Sub
End Class
