' Builds two supplier ledger reports for the paddy purchase form and wires a few input helpers.
' Both report handlers empty a scratch table, fill it from the per-ledger table L<ledger id> for
' the dp1 to dp2 period plus an opening balance taken from the Ledger row and earlier entries,
' then leave a select statement in stPrint and a report type in [Type] before showing RepotPRINT.
' The shared connection cn is opened on demand and closed in each Finally. The shared st, cmd, adp
' and r variables are overwritten step by step, so each step must finish before the next one
' reuses them. The remaining handlers recompute net quantity and a bag total when their inputs
' lose focus, and open a preset payment form.
Imports System.Data.OleDb
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints the ledger of the supplier in rBuy for the dp1 to dp2 period into WheatLedgerPrint.
    ''' It writes an opening-balance row, then each period entry with a running balance and details
    ''' from WheatMaster, for the WheatPartyLedger report.
    ''' </summary>
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click

        Dim ds As DataSet
        If rBuy.Text = "" Then
            MsgBox("Empty Supplier.")
            Exit Sub
        End If
        ' LedgerId's result names the per-ledger table L<id> used below; a result of 0 is treated
        ' as no matching ledger.
        Dim lid As Integer = LedgerId(rBuy.Text)
        If lid = 0 Then
            MsgBox("Select Ledger Correctly.")
            Exit Sub
        End If
        ds = New DataSet
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The scratch table is cleared first so the report shows only this run's rows.
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            Dim pta As DataSet = New DataSet
            Dim oop As Double = 0
            Dim OpenAmt As Double = 0
            ' Columns 8 and 9 of the ledger's own row hold its stored opening debit and credit,
            ' and both stay 0 if no row matches. A blank value fails the implicit conversion to
            ' Double and ends in the Catch below.
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            Dim da As DataSet = New DataSet
            r = adp.Fill(da, "cha")
            If r <> 0 Then
                Dim nameg As String = da.Tables("cha").Rows(0).Item(7).ToString
                OpenAmt = da.Tables("cha").Rows(0).Item(8).ToString
                oop = da.Tables("cha").Rows(0).Item(9).ToString
            End If
            pta = New DataSet
            ' Every entry dated before dp1 is summed into the opening: column 5 into gg (debit)
            ' and column 6 into oo (credit).
            st = "SELECT * from L" & lid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(pta, "INV")

            Dim gg As Double = 0
            Dim oo As Double = 0
            For i = 0 To r - 1
                gg = gg + Val(pta.Tables("INV").Rows(i).Item(5).ToString)
                oo = oo + Val(pta.Tables("INV").Rows(i).Item(6).ToString)
            Next

            gg = gg + OpenAmt 'Debit
            oo = oo + oop 'Credit

            ' A positive difference is labelled Cr and placed in Debit; zero or a negative
            ' difference is labelled Dr, with its magnitude in Credit. For example, debits 1500
            ' and credits 900 give 600 Cr in Debit, while debits 900 and credits 1500 give 600 Dr
            ' in Credit.
            Dim diff As Double = gg - oo
            Dim drcr As String = ""
            Dim Debit As Double = 0
            Dim Credit As Double = 0
            If diff > 0 Then
                drcr = "Cr"
                Debit = diff
            Else
                drcr = "Dr"
                Credit = Math.Abs(diff)
            End If


            st = "select * from PurchaseTemp order by cdate(SDate),SLNO"
            st = "SELECT * from L" & lid & " order by cdate(vDate),vNo"
            ' Period entries between dp1 and dp2 inclusive are ordered by date, then voucher
            ' number, so the running balance follows that sequence.
            st = "SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds22 As DataSet = New DataSet
            Dim i1 As Integer = adp.Fill(ds22, "cha")

            ' Slot 0 holds the opening row and slots 1 to i1 hold the period entries, so the loops
            ' below run from 0 to i1.
            Dim ledg(i1 + 1) As ledg
            ledg(0) = New ledg
            ledg(0).fd0 = 0
            ledg(0).fd1 = dp1.Text
            ledg(0).fd2 = drcr
            ledg(0).fd3 = rBuy.Text
            ledg(0).fd4 = drcr
            ledg(0).fd5 = Debit
            ledg(0).fd6 = Credit
            ledg(0).fd7 = "Opening Balance"
            ledg(0).fd8 = 0
            ledg(0).fd9 = ""
            ledg(0).fd10 = 0
            ledg(0).fd11 = 0

            For i = 0 To i1 - 1
                Dim ttid As Integer
                ledg(i + 1) = New ledg
                ledg(i + 1).fd0 = ds22.Tables("cha").Rows(i).Item(0).ToString
                ledg(i + 1).fd1 = ds22.Tables("cha").Rows(i).Item(1).ToString
                ledg(i + 1).fd2 = ds22.Tables("cha").Rows(i).Item(2).ToString
                ledg(i + 1).fd3 = ds22.Tables("cha").Rows(i).Item(3).ToString
                ledg(i + 1).fd4 = ds22.Tables("cha").Rows(i).Item(4).ToString
                ledg(i + 1).fd5 = Format(Val(ds22.Tables("cha").Rows(i).Item(5).ToString), "0.000")
                ledg(i + 1).fd6 = Format(Val(ds22.Tables("cha").Rows(i).Item(6).ToString), "0.000")
                ledg(i + 1).fd7 = ds22.Tables("cha").Rows(i).Item(7).ToString
                ledg(i + 1).fd8 = 0
                ' Each entry's voucher number is matched against WheatMaster. Columns 4, 7 and 8
                ' of the first match fill fd9, fd10 and fd11 for the printed row, and an unmatched
                ' voucher gets blank and zero values.
                st = "select  * from WheatMaster where VNo=" & ledg(i + 1).fd0
                adp = New OleDbDataAdapter(st, cn)
                Dim dsr As DataSet = New DataSet
                ttid = adp.Fill(dsr, "cha")
                If ttid <> 0 Then
                    ledg(i + 1).fd9 = dsr.Tables("cha").Rows(0).Item(4).ToString
                    ledg(i + 1).fd10 = dsr.Tables("cha").Rows(0).Item(7).ToString
                    ledg(i + 1).fd11 = dsr.Tables("cha").Rows(0).Item(8).ToString
                Else
                    ledg(i + 1).fd9 = ""
                    ledg(i + 1).fd10 = 0
                    ledg(i + 1).fd11 = 0
                End If

            Next

            ' Running balance: each row adds its credit to, and subtracts its debit from, the
            ' previous row's balance, starting from the opening row. For example, an opening Debit
            ' of 500 gives -500, then an entry with Credit 200 gives -300.
            For i = 0 To i1

                If i = 0 Then
                    ledg(i).fd8 = ledg(i).fd6 - ledg(i).fd5
                Else
                    ledg(i).fd8 = ledg(i - 1).fd8 + ledg(i).fd6 - ledg(i).fd5
                End If
            Next

            For i = 0 To i1
                ' Supplier, address from rAdd, remark and fd9 go in as parameters, while the date,
                ' voucher number, numeric fields and balance are joined into the text. No column
                ' list is given, so the value order must match WheatLedgerPrint's columns.
                st = "INSERT INTO WheatLedgerPrint VALUES('" & ledg(i).fd1 & "',?,?,?," & ledg(i).fd0 & ",?," & ledg(i).fd10 & "," & ledg(i).fd11 & "," & ledg(i).fd5 & "," & ledg(i).fd6 & "," & ledg(i).fd8 & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", rBuy.Text)
                cmd.Parameters.AddWithValue("?", rAdd.Text)
                cmd.Parameters.AddWithValue("?", ledg(i).fd7)
                cmd.Parameters.AddWithValue("?", ledg(i).fd9)
                cmd.ExecuteNonQuery()
            Next
            ' Rows with neither debit nor credit are removed after the balances are stored, so a
            ' zero opening row disappears without changing the running balances already written on
            ' the other rows.
            st = "Delete FROM  WheatLedgerPrint WHERE Debit=0 and Credit=0"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()


            ' Every remaining row gets the same period text.
            st = "Update WheatLedgerPrint set Note1='Period: " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            r = cmd.ExecuteNonQuery()

            ' The select statement and report type are left in the shared stPrint and [Type]
            ' before the report window is opened.
            st = "select * from WheatLedgerPrint"
            stPrint = st
            [Type] = "WheatPartyLedger"
            Dim aa As New RepotPRINT
            aa.Show()

        Catch ex As Exception
            ' Any failure in the steps above ends here, and Finally closes cn either way.
            MsgBox(" Selection Error" & ex.ToString)

        Finally
            cn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Builds a dues summary with one SalePrint row per supplier billed in the period. Each
    ''' supplier's ledger is replayed through LedgerPrint to total its debits and credits with the
    ''' opening, and those totals and the balance are written back to that supplier's row for the
    ''' PurDue report.
    ''' </summary>
    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Seeds SalePrint with each supplier's total bill Amount between dp1 and dp2; the
            ' ledger totals later overwrite NetAmt.
            st = "insert into SalePrint(Buyer,NetAmt) select Supplier,sum(Amount) from WheatMaster where  cdate(BILL_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') group by Supplier"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim lid As Integer
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As DataSet = New DataSet
            Dim i1 As Integer = adp.Fill(ds, "cha")
            For i = 0 To i1 - 1
                Dim lname As String = ds.Tables("cha").Rows(i).Item(0).ToString
                lid = LedgerId(lname)
                ' A supplier without a ledger is reported and skipped via finloop, so its
                ' SalePrint row keeps the bill total.
                If lid = 0 Then
                    MsgBox(lname & " invalid Ledger.")
                    GoTo finloop
                End If
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' LedgerPrint is rebuilt on each pass, so it holds only the current supplier's
                ' period entries.
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "insert into LedgerPrint SELECT * from L" & lid & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
                ' With no period entries, a placeholder zero row dated dp2 is added so the opening
                ' updates below have a row to write to and row 0 can be read for the totals.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim pta As DataSet = New DataSet
                Dim oop As Double = 0
                Dim OpenAmt As Double = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", lname)
                Dim da As DataSet = New DataSet
                r = adp.Fill(da, "cha")
                If r <> 0 Then
                    Dim nameg As String = da.Tables("cha").Rows(0).Item(7).ToString
                    OpenAmt = da.Tables("cha").Rows(0).Item(8).ToString
                    oop = da.Tables("cha").Rows(0).Item(9).ToString
                End If
                pta = New DataSet
                st = "SELECT * from L" & lid & " where cdate(vDate)< cdate('" & dp1.Text & "')"
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(pta, "INV")

                Dim gg As Double = 0
                Dim oo As Double = 0
                For J = 0 To r - 1
                    gg = gg + Val(pta.Tables("INV").Rows(J).Item(5).ToString)
                    oo = oo + Val(pta.Tables("INV").Rows(J).Item(6).ToString)
                Next

                gg = gg + OpenAmt 'Debit
                oo = oo + oop 'Credit

                ' The opening follows the same rule as the single-ledger print: a positive
                ' difference is stored as Cr in OpenDebit, otherwise as Dr in OpenCredit. The
                ' update sets these fields on every LedgerPrint row.
                Dim diff As Double = gg - oo
                If diff > 0 Then
                    st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & diff & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(diff)
                End If


                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                'Check through Ledger Table

                oop = 0
                ' Both amounts are reset so the values below come only from the date-filtered
                ' query.
                OpenAmt = 0

                Try
                    ' When the ledger's own OpenDate is on or after dp1, its stored opening
                    ' replaces the computed one. When both stored amounts are nonzero, their
                    ' difference is the opening.
                    st = "select * from Ledger where LName=? and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", lname)
                    Dim dc As DataSet = New DataSet
                    r = adp.Fill(dc, "cha")
                    If r <> 0 Then
                        Dim opDate As String = dc.Tables("cha").Rows(0).Item(7).ToString
                        OpenAmt = dc.Tables("cha").Rows(0).Item(8).ToString
                        oop = dc.Tables("cha").Rows(0).Item(9).ToString
                        ' For example, stored amounts of 1000 and 400 give OpenDebit 600 Cr,
                        ' stored amounts of 0 and 250 give OpenCredit 250 Dr, and two zeros leave
                        ' the side blank.
                        If OpenAmt = 0 And oop <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & opDate & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & oop


                        ElseIf oop = 0 And OpenAmt <> 0 Then
                            st = "update LedgerPrint set OpenDate='" & opDate & "',OpenDrCr='Cr',OpenDebit=" & OpenAmt & ",OpenCredit=0"
                        ElseIf oop = 0 And OpenAmt = 0 Then
                            st = "update LedgerPrint set OpenDate='" & opDate & "',OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        ElseIf OpenAmt - oop > 0 Then
                            st = "update LedgerPrint set OpenDate='" & opDate & "',OpenDrCr='Cr',OpenDebit=" & (OpenAmt - oop) & ",OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate='" & opDate & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(OpenAmt - oop)
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception

                    ' A failure here only shows a message; the computed opening set above stays
                    ' and the loop carries on.
                    MsgBox(ex.ToString)
                End Try

                pta = New DataSet
                st = "select * from LedgerPrint order by cdate(vDate)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(pta, "INV")

                Dim gg1 As Double = 0
                Dim oo1 As Double = 0

                Try
                    ' Totals add column 5 (debits) and column 6 (credits) across all rows. Every
                    ' row carries the same opening, so the opening is taken once from row 0. Any
                    ' error is swallowed and leaves partial sums.
                    For J = 0 To r - 1
                        gg1 = gg1 + Val(pta.Tables("INV").Rows(J).Item(5).ToString)
                        oo1 = oo1 + Val(pta.Tables("INV").Rows(J).Item(6).ToString)
                    Next
                    gg1 = gg1 + Val(pta.Tables("INV").Rows(0).Item(13).ToString) 'Bal Dr as Opening
                    oo1 = oo1 + Val(pta.Tables("INV").Rows(0).Item(14).ToString) 'Bal Cr as Opening

                Catch ex As Exception

                End Try
                ' Amount is credits minus debits; for example, credits of 5000 and debits of 3200
                ' give 1800. NetAmt gets the credit total and LessAmt the debit total on the row
                ' matched by the Buyer parameter.
                Dim Amt As Double = oo1 - gg1
                st = "Update SalePrint set NetAmt=" & gg1 & ",LessAmt=" & oo1 & ",Amount=" & Amt & " where Buyer=?"
                st = "Update SalePrint set NetAmt=" & oo1 & ",LessAmt=" & gg1 & ",Amount=" & Amt & " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", lname)
                cmd.ExecuteNonQuery()
finloop:
            Next
            ' This runs after the loop, so every row, skipped suppliers included, carries the same
            ' remark and period text.
            st = "update SalePrint set Remark='Dues to Wheat-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            [Type] = "PurDue"

            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim aa As New RepotPRINT
            aa.Show()

        Catch ex As Exception
            ' Any failure stops the whole run with this message and leaves SalePrint partly
            ' updated; Finally closes cn.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the payment form preset for unloading charges, with the amount taken from pUn.
    ''' CommonExp_Load is called directly so its setup runs before the presets below are applied,
    ''' and the remark is locked.
    ''' </summary>
    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        Dim a As New PayToParty
        a.CommonExp_Load(sender, e)
        a.Text = "Payment To Party"
        a.ti.Text = "Payment To Party"
        a.lna.Text = ""
        a.dAmt.Text = pUn.Text
        a.rd33.Visible = False
        a.rema.Text = "Unloading Charges"
        a.rema.Enabled = False
        a.refr.Visible = False
        a.Show()
    End Sub

    ''' <summary>
    ''' Also runs when pQty is clicked, so clicking the field refreshes it from the current inputs.
    ''' </summary>
    Private Sub kless_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kless.Leave, pQty.Click
        ' Net quantity is gross weight minus kless percent of it. For example, 1000 with 2 gives
        ' 980.00. If trwt or kless is blank or non-numeric, the exception is swallowed and pQty
        ' keeps its old text.
        Try
            pQty.Text = Format(CDbl(trwt.Text) - ((CDbl(trwt.Text) * CDbl(kless.Text)) / 100), "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub kless_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kless.TextChanged

    End Sub

    ''' <summary>
    ''' Totals Bjut and Bpp when either loses focus or Btot is clicked; for example, 120 and 30 give
    ''' 150. A blank or non-numeric input leaves Btot unchanged.
    ''' </summary>
    Private Sub Btot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btot.Click, Bpp.Leave, Bjut.Leave

        Try
            Btot.Text = CDbl(Bjut.Text) + 0 + CDbl(Bpp.Text)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub Btot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btot.TextChanged

    End Sub
End Class
