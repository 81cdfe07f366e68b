' Builds a two-sided listing of ledger balances in the grid and totals ledger balances by group.
' The DenaPauna handler works out each ledger's net balance, sorts positive and negative balances
' into two lists and writes them side by side into LedgerPrint, then reads that table back into
' dg1. The net balance is the Ledger row's own amounts plus the Pay and Rec sums from that
' ledger's L<id> table. GroupCreditBalance and GroupDebitBalance repeat the same calculation for
' one group over the dp1 to dp2 range. All methods share cn and the st, adp, cmd and r variables,
' so each query overwrites what the previous one left in them.
Imports System.Data.OleDb
Imports System.Text
Partial Public Class BSdisplay
    Inherits System.Windows.Forms.Form

    Private Sub DenaPauna_Click(sender As Object, e As EventArgs) Handles DenaPauna.Click
        Dim i, J As Integer
        ' Both arrays are used from index 1: element 0 stays empty, and i and J hold the number of
        ' filled entries in AA and DP.
        Dim DP(0), AA(0) As Module1.DenaPauna
        Dim C, L As Integer
        Dim gro As String
        Dim f As Double
        Dim PBal, Pdeb As Double
        i = 0
        J = 0
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' LedgerPrint is emptied first so the grid shows only the rows written by this run.
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Only ledgers in these five groups are listed; column 1 of each row is then used as
            ' the ledger name.
            st = "select * from Ledger where gName in('Staff','Sundry Creditors','Sundry Debtors','Cash & Bank Balances','Cash-in-hand') order by gName,Lname desc"
            adp = New OleDbDataAdapter(st, cn)
            Dim va As New DataSet
            Dim Tot As Integer = adp.Fill(va, "cha")

            gro = ""
            For p = 0 To Tot - 1
                gro = va.Tables("cha").Rows(p)(1).ToString
                Dim LNo As String = va.Tables("cha").Rows(p)(2).ToString
                Dim ht As String = va.Tables("cha").Rows(p)(3).ToString
                ' A result of 0 from LedgerId skips the ledger, since there is no L<id> table name
                ' to build.
                Dim LId As Integer = LedgerId(gro)
                If LId = 0 Then
                    Continue For
                End If
                Dim dsp As New DataSet
                PBal = 0
                Pdeb = 0
                Dim dbcr As String = ""
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", gro)
                Dim dsb As New DataSet
                r = adp.Fill(dsb, "cha")
                If r <> 0 Then
                    ' Columns 8 and 9 of the Ledger row are added to the Pay and Rec sums;
                    ' assigning their text to a Double converts it, so an empty cell raises an
                    ' error that the outer Catch reports, ending the listing.
                    dbcr = dsb.Tables("cha").Rows(0)(7).ToString
                    PBal = dsb.Tables("cha").Rows(0)(8).ToString
                    Pdeb = dsb.Tables("cha").Rows(0)(9).ToString
                Else
                    Continue For
                End If

                Dim Rec, Pay As Double
                Pay = 0 : Rec = 0

                Try
                    ' Each ledger's vouchers are in a table named L plus its id; only those dated
                    ' up to dp2 count, both sides compared through cdate.
                    st = "SELECT * from L" & LId & " where cdate(vDate) <= cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
                    r = adp.Fill(dsp, "INV")

                    For b = 0 To r - 1
                        ' Val gives 0 for blank or non-numeric text, so such cells add nothing to
                        ' Pay (column 5) or Rec (column 6).
                        Pay = Pay + Val(dsp.Tables("INV").Rows(b)(5).ToString)
                        Rec = Rec + Val(dsp.Tables("INV").Rows(b)(6).ToString)
                    Next

                Catch ex As Exception
                    ' A failing query on the L table, such as one that does not exist, skips just
                    ' this ledger.
                    Continue For
                End Try
                Pay = Pay + PBal
                Rec = Rec + Pdeb

                ' For example, 100 in column 8 with vouchers paying 250 and receiving 400, and
                ' column 9 at 0, gives f = 350 - 400 = -50, so the ledger goes to AA with 50.00; a
                ' balance of exactly 0 goes to neither list.
                f = Pay - Rec

                If f > 0 Then
                    J = J + 1
                    ReDim Preserve DP(J)
                    DP(J) = New Module1.DenaPauna
                    DP(J).na = gro
                    DP(J).amt = Format(Math.Abs(f), "0.00")
                ElseIf f < 0 Then
                    i = i + 1
                    ReDim Preserve AA(i)
                    AA(i) = New Module1.DenaPauna
                    AA(i).na = gro
                    AA(i).amt = Format(Math.Abs(f), "0.00")
                End If
            Next

            C = 1 : L = 1
            Dim Tdena, TPauna As Double

            ' The first loop puts the C-th AA entry and the L-th DP entry on one row; whichever
            ' list is longer is then finished by one of the next two loops, with the other side
            ' left blank and 0.
            While C <= i And L <= J
                ' Amounts go into the SQL text while names go in as parameters; OleDb binds ?
                ' markers by position, so the AddWithValue calls must stay in Lname, vType order.
                st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values(?," & AA(C).amt & ",?," & DP(L).amt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Lname", AA(C).na)
                cmd.Parameters.AddWithValue("@vType", DP(L).na)
                cmd.ExecuteNonQuery()
                Tdena = Tdena + AA(C).amt
                TPauna = TPauna + DP(L).amt : C = C + 1 : L = L + 1
            End While
            While C <= i
                st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values(?," & AA(C).amt & ",'',0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Lname", AA(C).na)
                cmd.ExecuteNonQuery()
                Tdena = Tdena + AA(C).amt : C = C + 1
            End While
            While L <= J
                st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('',0,?," & DP(L).amt & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vType", DP(L).na)
                cmd.ExecuteNonQuery()
                TPauna = TPauna + DP(L).amt : L = L + 1
            End While
            ' cBal shows the total of the AA side and CloseAmt the total of the DP side.
            Me.cBal.Text = Format(Tdena, "##,##,##,##0.00")
            CloseAmt.Text = Format(TPauna, "##,##,##,##0.00")
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim Net As Double
            ' Net is TPauna minus Tdena to two places; for example Tdena 500 and TPauna 800 give
            ' Net 300, so the Total row shows 800 on both sides, because Tdena + Net always equals
            ' TPauna.
            Net = Format(TPauna - Tdena, "0.00")
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('Net Profit'," & Net & ",'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('Total='," & Tdena + Net & ",'Total='," & TPauna & ")"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' This runs even after an error above, so the grid shows whatever LedgerPrint then holds.
        Dim stp As DataSet = New DataSet
        st = "select Lname as Dena,Debit as Dena_Amt,vType as Pauna,Credit as Pauna_Amt  from LedgerPrint"
        stPrint = st
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(stp, "INV")
        ' co shows how many LedgerPrint rows were read.
        co.Text = r
        dg1.DataSource = stp
        dg1.DataMember = "INV"
        dg1.Columns(0).Width = 200
        dg1.Columns(2).Width = 200
        ' Columns 1 and 3 are shown with two decimals, so blank amounts appear as 0.00. The last
        ' row is the blank new-row line, which holds no values.
        For i = 0 To dg1.RowCount - 2
            dg1.Rows(i).Cells(1).Value = Format(Val(dg1.Rows(i).Cells(1).Value), "0.00")
            dg1.Rows(i).Cells(3).Value = Format(Val(dg1.Rows(i).Cells(3).Value), "0.00")
        Next
    End Sub
    ''' <summary>
    ''' Lists each selected cell's value with its running item number and shows the list and a total
    ''' in a Sum_Display form.
    ''' </summary>
    Private Sub dgSum_Click(sender As Object, e As EventArgs) Handles dgSum.Click
        Dim cellcnt As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If cellcnt > 0 Then
            MessageBox.Show("No of cells selected=" & cellcnt)
            ' When every cell is selected only a message appears and nothing is summed.
            If dg1.AreAllCellsSelected(True) Then
                MessageBox.Show("All cells are selected." & cellcnt, "Selected Cells")
            Else
                Try
                    Dim s As New StringBuilder
                    Dim t As Double = 0
                    Dim i As Integer

                    For i = 0 To cellcnt - 1
                        ' A cell whose value is Nothing fails at the first Append and adds no
                        ' text; non-numeric text is appended but fails when added to t, skipping
                        ' the newline so the next item joins its line.
                        Try
                            s.Append("Item " & i + 1 & " : " & dg1.SelectedCells(i).Value.ToString())
                            ' Adding the cell text to a Double converts it by implicit conversion.
                            t = t + 0 + dg1.SelectedCells(i).Value.ToString
                            s.Append(Environment.NewLine)
                        Catch ex As Exception

                        End Try

                    Next
                    t = Format(t, "##,##,##,##0.00")
                    ' The count in the total line is cellcnt, so it includes any cells skipped
                    ' above.
                    s.Append("Total:(" & cellcnt & ") = " & Format(t, "##,##,##,##0.00"))
                    Dim d As Sum_Display = New Sum_Display
                    d.t1.Text = s.ToString
                    d.Text = "Selected Cells Values."
                    d.Show()
                Catch ex As Exception
                    MsgBox("Invalid Data.")
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ends the program if today is before a fixed cutoff, then fills cMon with the twelve months
    ''' of the current April-to-March year.
    ''' </summary>
    Private Sub PLdisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim yr, mo As String
        Dim i As Integer
        Dim cdt As Long

        With (Now.Date)
            yr = Format(.Year, "0000")
            mo = Format(.Month, "00")
        End With

        ' The yyyyMMdd number orders like the date itself, so an integer comparison is enough.
        cdt = CLng(yr + mo + Format(Now.Day, "00"))
        If cdt < 20200401 Then
            Dim be As New Developer
            MsgBox("Software is out of financial year. Check Date Immediately.")
            Environment.Exit(0)
        End If

        Dim mon(12) As String
        mon(1) = "Apr." : mon(2) = "May." : mon(3) = "Jun." : mon(4) = "Jul." : mon(5) = "Aug." : mon(6) = "Sep." : mon(7) = "Oct." : mon(8) = "Nov." : mon(9) = "Dec." : mon(10) = "Jan." : mon(11) = "Feb." : mon(12) = "Mar."
        cMon.Items.Clear()
        Dim y As Integer
        y = Format(Now.Date().Year, "0000")
        Dim mon1 As Integer
        mon1 = Format(Now.Date().Month, "00")
        ' Before April the year began in the previous calendar year: in a February of year Y, the
        ' labels run Apr.Y-1 to Dec.Y-1, then Jan.Y to Mar.Y.
        If mon1 < 4 Then
            y = y - 1
        End If

        For i = 1 To 12
            ' Index 10 is January, where the calendar year advances.
            If i = 10 Then
                y = y + 1
            End If
            cMon.Items.Add(mon(i) & y)
        Next

    End Sub

    ''' <summary>
    ''' Computes each ledger balance as the DenaPauna handler does, but for the ledgers of one group
    ''' and vouchers between dp1 and dp2; sums the sizes of the negative balances only, so balances
    ''' -30, 20 and -5 give 35.
    ''' </summary>
    Public Function GroupCreditBalance(gro As String) As Double
        Dim Tot As Integer
        GroupCreditBalance = 0
        Dim f As Double
        Dim PBal, Pdeb As Double

        Try
            st = "select * from Ledger where gName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@gName", gro)
            Dim va As New DataSet
            Tot = adp.Fill(va, "cha")

            ' From here the parameter gro holds each ledger's name in turn instead of the group
            ' name.
            gro = "" '' FROM HERE Calculation of Credit Balance ................. 
            For p = 0 To Tot - 1
                gro = va.Tables("cha").Rows(p)(1).ToString
                Dim LNo As String = va.Tables("cha").Rows(p)(2).ToString
                Dim ht As String = va.Tables("cha").Rows(p)(3).ToString
                Dim LId As Integer = LedgerId(gro)
                If LId = 0 Then
                    Continue For
                End If
                Dim dsp As New DataSet
                PBal = 0
                Pdeb = 0
                Dim dbcr As String = ""
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", gro)
                Dim dsb As New DataSet
                r = adp.Fill(dsb, "cha")
                If r <> 0 Then
                    dbcr = dsb.Tables("cha").Rows(0)(7).ToString
                    PBal = dsb.Tables("cha").Rows(0)(8).ToString
                    Pdeb = dsb.Tables("cha").Rows(0)(9).ToString
                Else
                    Continue For
                End If
                Dim Rec, Pay As Double
                Pay = 0 : Rec = 0
                dsp = New DataSet

                Try
                    ' Unlike the DenaPauna handler, this range also has the lower bound dp1, while
                    ' the Ledger row's columns 8 and 9 are still added in full.
                    st = "SELECT * from L" & LId & " where cdate(vDate) between cdate(?) and cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
                    r = adp.Fill(dsp, "INV")

                    For b = 0 To r - 1
                        Pay = Pay + Val(dsp.Tables("INV").Rows(b)(5).ToString)
                        Rec = Rec + Val(dsp.Tables("INV").Rows(b)(6).ToString)
                    Next

                Catch ex As Exception
                    ' A failing voucher query leaves this ledger out of the sum.
                    Continue For
                End Try
                Pay = Pay + PBal
                Rec = Rec + Pdeb

                f = Pay - Rec

                If f < 0 Then
                    GroupCreditBalance = GroupCreditBalance + Math.Abs(f)
                End If
            Next

        Catch ex As Exception

        End Try
        ' After an error in the group query the sum reached so far is returned, or 0 if nothing
        ' was added.
        Return GroupCreditBalance
    End Function

    ''' <summary>
    ''' Mirror of GroupCreditBalance that sums only positive balances, so balances -30, 20 and -5
    ''' give 20; zero balances count in neither function.
    ''' </summary>
    Public Function GroupDebitBalance(gro As String) As Double
        Dim Tot As Integer
        GroupDebitBalance = 0
        Dim f As Double
        Dim PBal, Pdeb As Double

        Try
            st = "select * from Ledger where gName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@gName", gro)
            Dim va As New DataSet
            Tot = adp.Fill(va, "cha")

            gro = "" '' FROM HERE Calculation of Debit Balance ................. 
            For p = 0 To Tot - 1
                gro = va.Tables("cha").Rows(p)(1).ToString
                Dim LNo As String = va.Tables("cha").Rows(p)(2).ToString
                Dim ht As String = va.Tables("cha").Rows(p)(3).ToString
                Dim LId As Integer = LedgerId(gro)
                If LId = 0 Then
                    Continue For
                End If
                Dim dsp As New DataSet
                PBal = 0
                Pdeb = 0
                Dim dbcr As String = ""
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", gro)
                Dim dsb As New DataSet
                r = adp.Fill(dsb, "cha")
                If r <> 0 Then
                    dbcr = dsb.Tables("cha").Rows(0)(7).ToString
                    PBal = dsb.Tables("cha").Rows(0)(8).ToString
                    Pdeb = dsb.Tables("cha").Rows(0)(9).ToString
                Else
                    Continue For
                End If
                Dim Rec, Pay As Double
                Pay = 0 : Rec = 0
                dsp = New DataSet

                Try
                    st = "SELECT * from L" & LId & " where cdate(vDate) between cdate(?) and cdate(?)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@FromDate", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("@ToDate", dp2.Text)
                    r = adp.Fill(dsp, "INV")

                    For b = 0 To r - 1
                        Pay = Pay + Val(dsp.Tables("INV").Rows(b)(5).ToString)
                        Rec = Rec + Val(dsp.Tables("INV").Rows(b)(6).ToString)
                    Next

                Catch ex As Exception
                    Continue For
                End Try
                Pay = Pay + PBal
                Rec = Rec + Pdeb

                f = Pay - Rec

                ' Math.Abs has no effect here since f is already positive.
                If f > 0 Then
                    GroupDebitBalance = GroupDebitBalance + Math.Abs(f)
                End If
            Next

        Catch ex As Exception

        End Try
        Return GroupDebitBalance
    End Function

End Class
