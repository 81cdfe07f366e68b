' Builds a dues report of returned wheat per supplier and fills the purchase-return form's fields
' and totals. The report handler rebuilds the SalePrint and LedgerPrint tables on the shared
' connection cn, walks each supplier's ledger table, and leaves SalePrint ready for RepotPRINT. It
' relies on the shared values st, cmd, adp, r, stPrint and Type, which are assigned here and read
' again in later steps. Other handlers recompute dependent text boxes and open a payment form for
' the loaded bill's unloading charge.
Imports System.Data.OleDb

Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' SalePrint is emptied first, so each run reports only the period chosen in dp1 to
            ' dp2.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' This adds one SalePrint row per supplier, holding the sum of its return amounts.
            ' Later steps overwrite NetAmt with ledger totals.
            st = "insert into SalePrint(Buyer,NetAmt) select Supplier,sum(Amount) from WheatMasterRetu where  cdate(Return_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') group by Supplier"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim dt As New DataSet
            Dim cnt As Integer
            cnt = adp.Fill(dt, "cha")
            Dim ch As Integer
            For ch = 0 To cnt - 1
                Dim ltr As String
                ltr = dt.Tables("cha").Rows(ch)(0).ToString
                ' A result of 0 means LedgerId could not resolve the name, so that supplier is
                ' reported and skipped. Its SalePrint row keeps the summed return amount.
                Dim i As Integer = LedgerId(ltr)
                If i = 0 Then
                    MsgBox(ltr & " invalid Ledger.")
                    Continue For
                End If

                If cn.State = ConnectionState.Closed Then cn.Open()
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' The ledger is kept in a separate table for each party, named L followed by its
                ' id. For example, id 12 reads table L12.
                st = "insert into LedgerPrint SELECT * from L" & i & " where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery()
                ' With no entries in the period, a zero row dated dp2 is added. This gives the
                ' opening-balance updates a row to change and lets Rows(0) be read further down.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'" & dp2.Text & "','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim dp As New DataSet
                Dim debit, credit As Double
                debit = 0
                credit = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", ltr)
                Dim da As New DataSet
                r = adp.Fill(da, "cha")
                If r <> 0 Then
                    Dim Rdat As String
                    ' Columns 8 and 9 of the Ledger row are used as the party's starting debit and
                    ' credit.
                    Rdat = da.Tables("cha").Rows(0)(7).ToString
                    debit = da.Tables("cha").Rows(0)(8).ToString
                    credit = da.Tables("cha").Rows(0)(9).ToString
                End If

                dp = New DataSet
                st = "SELECT * from L" & i & " where cdate(vDate)< cdate('" & dp1.Text & "')"
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(dp, "INV")
                Dim OpBall As Double
                Dim OpDeb As Double = 0
                Dim OpCre As Double = 0
                ' Columns 5 and 6 of every entry before dp1 are summed, then the starting amounts
                ' are added. For example, prior debits 500, credits 200 and starting debit 100
                ' give 400. That is stored as 'Cr' with OpenDebit 400. A zero balance takes the
                ' 'Dr' branch with OpenCredit 0.
                For bill As Integer = 0 To r - 1
                    OpDeb += Val(dp.Tables("INV").Rows(bill)(5).ToString)
                    OpCre += Val(dp.Tables("INV").Rows(bill)(6).ToString)
                Next
                OpDeb += debit
                OpCre += credit
                OpBall = OpDeb - OpCre
                If OpBall > 0 Then
                    ' These updates have no where clause, so every LedgerPrint row carries the
                    ' same opening values.
                    st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Cr',OpenDebit=" & OpBall & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='" & dp1.Text & "',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(OpBall)
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                debit = 0
                credit = 0
                Try

                    ' This applies only when the ledger's OpenDate is on or after dp1. In that
                    ' case the opening computed above is replaced by the ledger's own starting
                    ' amounts, dated by column 7. If both amounts are zero, OpenDrCr is left
                    ' blank.
                    st = "select * from Ledger where LName=? and cdate('" & dp1.Text & "')<=cdate(OpenDate) "
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", ltr)
                    da = New DataSet
                    r = adp.Fill(da, "cha")
                    If r <> 0 Then
                        Dim Rdat As String
                        Rdat = da.Tables("cha").Rows(0)(7).ToString
                        debit = da.Tables("cha").Rows(0)(8).ToString
                        credit = da.Tables("cha").Rows(0)(9).ToString
                        If debit = 0 And credit <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & credit
                        ElseIf credit = 0 And debit <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & debit & ",OpenCredit=0"
                        ElseIf credit = 0 And debit = 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        ElseIf debit - credit > 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & (debit - credit) & ",OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(debit - credit)
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", Rdat)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    ' A failure here is shown to the user, and the loop carries on with the
                    ' opening already written.
                    MsgBox(ex.ToString)
                End Try

                dp = New DataSet
                st = "select * from LedgerPrint order by cdate(vDate)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(dp, "INV")

                Dim CbAmt, DbAmt As Double
                CbAmt = 0
                DbAmt = 0

                Try
                    ' Column 5 is summed into CbAmt and column 6 into DbAmt. Only the first row's
                    ' columns 13 and 14 are added, once. The empty catch keeps whatever was summed
                    ' before an error.
                    For Bill = 0 To r - 1
                        CbAmt += Val(dp.Tables("INV").Rows(Bill)(5).ToString)

                        DbAmt += Val(dp.Tables("INV").Rows(Bill)(6).ToString)
                    Next
                    CbAmt += Val(dp.Tables("INV").Rows(0)(13).ToString)

                    DbAmt += Val(dp.Tables("INV").Rows(0)(14).ToString)
                Catch ex As Exception

                End Try
                Dim netBal As Double = DbAmt - CbAmt
                st = "Update SalePrint set NetAmt=" & CbAmt & ",LessAmt=" & DbAmt & ",Amount=" & netBal & " where Buyer=?"
                ' With the values above, NetAmt becomes 300 + 200 = 500, LessAmt becomes 100 and
                ' Amount becomes 400. This assumes DbAmt 300, CbAmt 100 and column 14 holding 200.
                st = "Update SalePrint set NetAmt=" & DbAmt & ",LessAmt=" & CbAmt & ",Amount=" & netBal & " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", ltr)
                cmd.ExecuteNonQuery()
            Next

            ' The remark and the period text are written to every SalePrint row, including
            ' suppliers skipped as invalid.
            st = "update SalePrint set Remark='Dues to Wheat-Party in the Period',BrandName='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Type and stPrint are set before RepotPRINT is created and shown.
            Type = "PurDue"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st

            Dim obj As New RepotPRINT
            obj.Show()

        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            ' The connection is closed on every exit. Each run reopens it at the start and inside
            ' the loop.
            cn.Close()
        End Try
    End Sub

    Private Sub Button76_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button76.Click
        Dim obj As New PayToParty

        ' CommonExp_Load runs before the fields are set, so the values below are applied after its
        ' initialisation.
        obj.CommonExp_Load(sender, e)
        obj.Text = "Payment To Party"
        obj.ti.Text = "Payment To Party"
        obj.lna.Text = ""
        ' The amount comes from pUn, which Button6 fills from column 11 of the bill.
        obj.dAmt.Text = pUn.Text
        obj.rd33.Visible = False

        obj.rema.Text = "Unloading Charges"
        obj.rema.Enabled = False
        obj.refr.Visible = False

        obj.Show()
    End Sub


    Private Sub kless_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles pQty.Click, kless.Leave
        Try
            ' pQty is trwt reduced by kless percent. For example, trwt 1000 and kless 2 give
            ' 980.00. Non-numeric input is ignored and pQty stays unchanged.
            pQty.Text = Format((CDbl(trwt.Text) - (CDbl(trwt.Text) * CDbl(kless.Text) / 100)), "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub kless_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles kless.TextChanged

    End Sub

    Private Sub Btot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btot.Click, Bpp.Leave, Bjut.Leave
        Try

            ' The total is recomputed when either part loses focus or Btot is clicked. For
            ' example, 15 and 10 give 25. Non-numeric text leaves Btot unchanged.
            Btot.Text = CDbl(Bjut.Text) + 0 + CDbl(Bpp.Text)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Btot_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btot.TextChanged

    End Sub

    Private Sub rNo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo1.SelectedIndexChanged

    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        st = "select  * from WheatMaster where BILL_NO=?"

        adp = New OleDbDataAdapter(st, cn)
        ' Val turns non-numeric text into 0, so such input looks up bill 0.
        adp.SelectCommand.Parameters.AddWithValue("?", Val(rNo1.Text))

        Dim dp As New DataSet
        r = adp.Fill(dp, "cha")
        If r = 0 Then
            MsgBox(" Invalid BILL_NO.")
            Exit Sub
        Else

            ' The fields are filled by column position in WheatMaster. Columns 10 and 14 to 17 are
            ' not used.
            rdat1.Text = dp.Tables("cha").Rows(0)(1).ToString
            rBuy.Text = dp.Tables("cha").Rows(0)(2).ToString
            rAdd.Text = dp.Tables("cha").Rows(0)(3).ToString
            tno.Text = dp.Tables("cha").Rows(0)(4).ToString
            rrem.Text = dp.Tables("cha").Rows(0)(5).ToString
            rGst.Text = dp.Tables("cha").Rows(0)(6).ToString
            pQty.Text = dp.Tables("cha").Rows(0)(7).ToString
            pRat.Text = dp.Tables("cha").Rows(0)(8).ToString
            pAmt.Text = dp.Tables("cha").Rows(0)(9).ToString
            pUn.Text = dp.Tables("cha").Rows(0)(11).ToString
            pFri.Text = dp.Tables("cha").Rows(0)(12).ToString
            pCom.Text = dp.Tables("cha").Rows(0)(13).ToString
            trwt.Text = dp.Tables("cha").Rows(0)(18).ToString
            kless.Text = dp.Tables("cha").Rows(0)(19).ToString
            advAmt.Text = dp.Tables("cha").Rows(0)(20).ToString
            Bjut.Text = dp.Tables("cha").Rows(0)(21).ToString
            Bpp.Text = dp.Tables("cha").Rows(0)(22).ToString
            Btot.Text = dp.Tables("cha").Rows(0)(23).ToString
            sNo.Text = dp.Tables("cha").Rows(0)(24).ToString
            pLess.Text = dp.Tables("cha").Rows(0)(25).ToString
            ' Empty discount and balance values default to 0, so the boxes always hold a number.
            If pLess.Text = "" Then pLess.Text = 0
            pBak.Text = dp.Tables("cha").Rows(0)(26).ToString
            If pBak.Text = "" Then pBak.Text = 0

        End If
    End Sub
End Class
