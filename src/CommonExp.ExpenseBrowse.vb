' Drives an expense browse-and-entry form. Combo boxes and radio buttons pick a ledger, asset or
' payee. Click handlers fill those combos from the Ledger, RepairItem and commonItem tables over
' the OleDb connection cn, and selection handlers copy the matching row's columns into text boxes.
' Show buttons build a query over a per-ledger table named "L" plus the number LedgerId returns
' and pass it to dispVoucher, while showGrid binds any query to dg1, whose cell clicks copy a row
' back into the voucher fields. Print buttons hand an insert-select over BonusSalaryItem to
' printing, which refills LedgerPrint and opens RepotPRINT; the handlers reuse the st, adp, ds1
' and r fields as scratch values that each query overwrites.
Imports System.Data.OleDb
Partial Public Class CommonExp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the clicked dg1 row into the voucher fields by column position: 0 voucher number, 1
    ''' date, 2 Dr/Cr, 3 pay-to, 4 voucher type, and 5 and 6 the two amount columns. A null cell
    ''' makes ToString throw, which ends in the Catch message.
    ''' </summary>
    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Rejects header clicks, where RowIndex is -1, and clicks on the grid's last row.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
            vno.Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            dDat.Text = dg1.Rows(e.RowIndex).Cells(1).Value.ToString
            drcr.Text = dg1.Rows(e.RowIndex).Cells(2).Value.ToString
            payTo.Text = dg1.Rows(e.RowIndex).Cells(3).Value.ToString
            vty.Text = dg1.Rows(e.RowIndex).Cells(4).Value.ToString
            ' Whichever of columns 5 and 6 is "0", the other becomes the amount; for example 5 =
            ' "0" and 6 = "1200" puts 1200 in dAmt. If neither is "0", dAmt keeps its previous
            ' text.
            If dg1.Rows(e.RowIndex).Cells(5).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(6).Value.ToString
            ElseIf dg1.Rows(e.RowIndex).Cells(6).Value.ToString = "0" Then
                dAmt.Text = dg1.Rows(e.RowIndex).Cells(5).Value.ToString
            End If
            ' The payment mode radio follows the text of column 3. Any other value leaves rd11 and
            ' rd22 as they were.
            If dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cash" Then
                rd11.Checked = True
            ElseIf dg1.Rows(e.RowIndex).Cells(3).Value.ToString = "Cheque" Then
                rd22.Checked = True
            End If

        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub rdLoan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdLoan.CheckedChanged

    End Sub

    ''' <summary>
    ''' Sets the placeholder text, then loads into lna the name column (item 1) of every ledger in
    ''' group 'Loan', sorted by the second column.
    ''' </summary>
    Private Sub rdLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdLoan.Click
        lna.Text = "<Loan A/C>"

        Dim i As Integer
        Try
            st = "select * from Ledger  where gName='Loan' order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            lna.Items.Clear()
            ' r is the row count Fill returned, so an empty group skips the loop and leaves lna
            ' empty.
            For i = 0 To r - 1
                lna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub rdInt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdInt.CheckedChanged

    End Sub

    Private Sub rdInt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdInt.Click
        ' Sets the interest ledger name and group, then calls rdLoan_Click to refill lna with the
        ' 'Loan' ledgers; lnagrp keeps "Indirect Expenses".
        lna.Items.Clear()
        lna.Text = "Loan Interest"
        lnagrp.Text = "Indirect Expenses"
        rdLoan_Click(sender, e)

    End Sub

    Private Sub rdBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdBank.CheckedChanged

    End Sub

    Private Sub rdBank_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdBank.Click

        ' Empties the lna list and presets a fixed ledger name and group, which the show buttons
        ' later look up by that name.
        lna.Items.Clear()
        lna.Text = "Bank Charges"
        lnagrp.Text = "Indirect Expenses"

    End Sub

    Private Sub rdOD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdOD.CheckedChanged

    End Sub

    Private Sub rdOD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdOD.Click

        lna.Items.Clear()
        lna.Text = "Bank OD Charges"
        lnagrp.Text = "Indirect Expenses"

    End Sub

    Private Sub rdTrad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdTrad.CheckedChanged

    End Sub

    Private Sub rdTrad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdTrad.Click

        ' Unlike the bank options, the tax options keep whatever items lna already holds and only
        ' set its text and group.
        lna.Text = "Trade Licence"
        lnagrp.Text = "Indirect Expenses"

    End Sub

    Private Sub rdProf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdProf.CheckedChanged

    End Sub

    Private Sub rdProf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdProf.Click

        lna.Text = "Professional Tax"
        lnagrp.Text = "Indirect Expenses"


    End Sub

    Private Sub rdPan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPan.CheckedChanged

    End Sub

    Private Sub rdPan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdPan.Click

        lna.Text = "Panchyat Tax"
        lnagrp.Text = "Indirect Expenses"


    End Sub


    Private Sub Label30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label30.Click

    End Sub

    ''' <summary>
    ''' Rebuilds cnam from every ledger, sorted by Lname, on each click, so ledgers added since the
    ''' last click appear.
    ''' </summary>
    Private Sub Cnam_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnam.Click
        Dim i As Integer
        Try
            st = "select * from Ledger   order by Lname"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            cnam.Items.Clear()
            For i = 0 To r - 1
                cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the chosen ledger by name through a parameter. Columns 6 and 8 of the first match
    ''' go to cadd and camt, and payTo is copied only when rd33 is checked. Every exception,
    ''' whatever its cause, shows "Opening Balance not set."
    ''' </summary>
    Private Sub Cnam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cnam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                If rd33.Checked Then
                    payTo.Text = cnam.Text
                End If
                cadd.Text = ds1.Tables("cha").Rows(0).Item(6).ToString
                camt.Text = ds1.Tables("cha").Rows(0).Item(8).ToString

            Else
                MsgBox("Wrong Ledger.")
            End If

        Catch ex As Exception

            MsgBox("Opening Balance not set.")

        End Try
    End Sub

    Private Sub camt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles camt.TextChanged

    End Sub
    ''' <summary>
    ''' Rebuilds LedgerPrint for the report. It opens cn if it is closed, empties the table, runs
    ''' the caller's insert-select ss, stamps Period on every row, then sets HeadLedger and Type.
    ''' This order matters because the updates must act on the rows ss just inserted. It sets
    ''' stPrint and Type before it creates and shows RepotPRINT, and Finally closes cn on both
    ''' success and error.
    ''' </summary>
    Sub printing(ByVal ss As String)
        Dim ds As DataSet
        Dim showing As RepotPRINT
        Dim lsdg As String
        Dim head As String
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            lsdg = lna.Text
            st = "delete from LedgerPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = ss
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Period is the literal text of both date pickers, for example "01/04/2023 To
            ' 31/03/2024".
            st = "update LedgerPrint set Period='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Ledger names containing C/A, OD or Cash get a heading with " Book" appended and an
            ' empty Type, so "Main C/A" becomes "Main C/A Book". Any other name is used unchanged
            ' with Type "Ledger Account".
            If lsdg.Contains("C/A") Or lsdg.Contains("OD") Or lsdg.Contains("Cash") Then
                st = "update LedgerPrint set HeadLedger=?,Type=''"
                head = lsdg & " Book"
            Else
                st = "update LedgerPrint set HeadLedger=?,Type='" & "Ledger Account" & "'"
                head = lsdg
            End If
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", head)
            cmd.ExecuteNonQuery()

            ds = New DataSet
            Type = "Salary"
            ' stPrint receives the final select, ordered by the date value of vDate.
            st = "select * from LedgerPrint order by cdate(vDate)"
            stPrint = st
            showing = New RepotPRINT
            showing.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        ' Copies BonusSalaryItem rows dated from dp1 to dp2 into LedgerPrint. It maps forMonth to
        ' DrCr, PayFor to Lname, Amount to Debit and Descrip to Remark, and joins EName and
        ' Address with '*' into vType. Applying cdate to both sides compares the range as dates
        ' rather than text.
        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Remark) SELECT vNo,VDate,forMonth,PayFor,EName&'*'&Address,Amount,Descrip from BonusSalaryItem where cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
        printing(st)
    End Sub

    Private Sub printTy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printTy.Click
        Dim ls As String = ""
        ' Maps the checked pay type to the PayFor value. With none checked, ls stays empty and the
        ' filter becomes PayFor=''.
        If rdSal.Checked Then
            ls = "Salary"
        ElseIf rdWas.Checked Then
            ls = "Wages"
        ElseIf rdBon.Checked Then
            ls = "Bonus"
        ElseIf rdAdv.Checked Then
            ls = "Advance"
        End If
        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Remark) SELECT vNo,VDate,forMonth,PayFor,EName&'*'&Address,Amount,Descrip from BonusSalaryItem where PayFor='" & ls & "' and cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
        printing(st)
    End Sub

    Private Sub printMon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printMon.Click
        If cMon.Text = "" Then
            MsgBox("Month Not Selected.")
            Exit Sub
        End If
        ' Replace doubles every single quote, so a month name that contains one stays inside the
        ' SQL literal.
        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Remark) SELECT vNo,VDate,forMonth,PayFor,EName&'*'&Address,Amount,Descrip from BonusSalaryItem where forMonth='" & Replace(cMon.Text, "'", "''") & "' and cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
        printing(st)
    End Sub

    Private Sub printInd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printInd.Click
        If cnam.Text = "" Then
            MsgBox("Name Not Selected.")
            Exit Sub
        End If
        ' Filters on EName equal to the cnam selection, and cnam lists Ledger names, so rows match
        ' only where an employee name equals a ledger name.
        st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Remark) SELECT vNo,VDate,forMonth,PayFor,EName&'*'&Address,Amount,Descrip from BonusSalaryItem where EName='" & Replace(cnam.Text, "'", "''") & "' and cdate(vDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(vDate)"
        printing(st)
    End Sub

    ''' <summary>
    ''' Opens a new LedgerEntry with rLi checked, named after payTo and grouped under Sundry
    ''' Creditors. Its updat and remov buttons are hidden.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim ll As New LedgerEntry
        ll.rLi.Checked = True
        ll.leg.Text = payTo.Text
        ll.grp.Text = "Sundry Creditors"
        ll.updat.Visible = False
        ll.remov.Visible = False
        ll.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds ReNa from the ledgers in group 'Fixed Assets' on each click.
    ''' </summary>
    Private Sub ReNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReNa.Click
        Dim i As Integer
        Try
            st = "select * from Ledger  where gName in('Fixed Assets') order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            ReNa.Items.Clear()
            For i = 0 To r - 1
                ReNa.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Reads RepairItem by asset name. Columns 2 and 3 of the first match fill ReNote and ReBy; no
    ''' match only shows a message and leaves both fields unchanged.
    ''' </summary>
    Private Sub ReNa_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReNa.SelectedIndexChanged
        Try
            st = "select * from RepairItem where AssetName=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ReNa.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ReNote.Text = ds1.Tables("cha").Rows(0).Item(2).ToString
                ReBy.Text = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Entry Not Present.")
            End If

        Catch ex As Exception

            MsgBox("Opening Balance not set.")

        End Try
    End Sub

    ''' <summary>
    ''' Fills asNam with the same 'Fixed Assets' ledger list that ReNa uses.
    ''' </summary>
    Private Sub asNam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles asNam.Click
        Dim i As Integer
        Try
            st = "select * from Ledger  where gName in('Fixed Assets') order by 2"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            asNam.Items.Clear()
            For i = 0 To r - 1
                asNam.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Shows column 8 of the chosen asset ledger as curVal and clears dVal. If dVal had text,
    ''' clearing it raises dVal_TextChanged, which resets dAmt and recomputes afterVal.
    ''' </summary>
    Private Sub asNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles asNam.SelectedIndexChanged
        Try
            st = "select * from Ledger where Lname=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", asNam.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                curVal.Text = ds1.Tables("cha").Rows(0).Item(8).ToString

            End If
            dVal.Text = ""

        Catch ex As Exception

            MsgBox("Opening Balance not set.")

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the depreciation amount into dAmt and shows the value left after depreciation. Val
    ''' reads the leading number and gives 0 for blank text, so curVal "50000" and dVal "7500" give
    ''' 42500, and a blank curVal counts as 0. Errors are swallowed, so partial typing raises no
    ''' message.
    ''' </summary>
    Private Sub dVal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dVal.TextChanged
        Try
            dAmt.Text = dVal.Text
            afterVal.Text = Val(IIf(curVal.Text = "", 0, curVal.Text)) - Val(dVal.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a new LedgerEntry with rAs checked for the chosen asset under Fixed Assets, with its
    ''' opening debit prefilled from curVal.
    ''' </summary>
    Private Sub creaDepre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles creaDepre.Click
        Dim ll As New LedgerEntry
        ll.rAs.Checked = True
        ll.leg.Text = asNam.Text
        ll.grp.Text = "Fixed Assets"
        ll.opDr.Text = curVal.Text
        ll.Show()

    End Sub

    ''' <summary>
    ''' Opens a new LedgerEntry with rLi checked for the chosen name under Staff, with the address
    ''' taken from cadd.
    ''' </summary>
    Private Sub creaEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaEmp.Click
        Dim ll As New LedgerEntry
        ll.rLi.Checked = True
        ll.leg.Text = cnam.Text
        ll.grp.Text = "Staff"
        ll.ladd.Text = cadd.Text
        ll.Show()

    End Sub

    Private Sub printDepre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printDepre.Click
        Try

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Runs ss into a new local DataSet, shows the row count in co, and binds dg1 to table "cha".
    ''' The local ds1 hides the outer ds1 that the other handlers use, so this method leaves that
    ''' one untouched.
    ''' </summary>
    Public Sub showGrid(ByVal ss As String)
        Try
            adp = New OleDb.OleDbDataAdapter(ss, cn)
            Dim ds1 As New DataSet
            dg1.DataSource = ds1
            r = adp.Fill(ds1, "cha")
            co.Text = r
            dg1.DataSource = ds1
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub showFual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showFual.Click
        Dim le As Integer
        ' The number LedgerId returns for lna's text picks the ledger table; 12 gives L12. The
        ' join keeps only the vouchers that have FualItem rows with the same vno.
        le = LedgerId(lna.Text)
        st = "SELECT mm.*,ii.FualItem,ii.Quantity,ii.UsedFor from L" & le & " mm, FualItem ii where mm.vno=ii.vno   order by cdate(vDate)"
        dispVoucher(st)
    End Sub

    Private Sub showDepre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showDepre.Click
        Dim le As Integer
        le = LedgerId(lna.Text)
        ' Joins the ledger's vouchers to DepreItem on vno to show the asset values before and
        ' after depreciation.
        st = "SELECT mm.*,ii.AssetName,ii.CurrValue,ii.DepreValue,ii.ValueAfter,ii.Notes from L" & le & " mm, DepreItem ii where mm.vno=ii.vno   order by cdate(vDate)"
        dispVoucher(st)
    End Sub
    Private Sub showSalary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showSalary.Click
        Dim le As Integer
        le = LedgerId(lna.Text)
        ' Joins the ledger's vouchers to BonusSalaryItem on vno, ordering by mm.vDate because the
        ' name vDate alone could refer to either table.
        st = "SELECT mm.*,ii.forMonth,ii.PayFor,ii.EName,ii.Address,ii.Amount,ii.Descrip from L" & le & " mm, BonusSalaryItem ii where mm.vno=ii.vno   order by cdate(mm.vDate)"
        dispVoucher(st)
    End Sub
    Private Sub showRepair_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showRepair.Click
        Dim le As Integer = 0
        ' With rdIns and rdPol both hidden, the repair ledger named in lna is used directly.
        ' Otherwise one of them must be checked, and both branches look up lna.Text, which
        ' rdIns_Click or rdPol_Click set to the matching expenses ledger.
        If rdIns.Visible = False And rdPol.Visible = False Then
            le = LedgerId(lna.Text)
            st = "SELECT mm.*,ii.AssetName,ii.RepairNote,ii.RepairBy from L" & le & " mm, RepairItem ii where mm.vno=ii.vno   order by cdate(vDate)"
            dispVoucher(st)
        Else
            If rdIns.Checked Then
                le = LedgerId(lna.Text)
            ElseIf rdPol.Checked Then
                le = LedgerId(lna.Text)
            Else
                MsgBox("Insurance or Pollution Not Selected.")
                Exit Sub
            End If

            st = "SELECT mm.*,ii.AssetName,ii.RepairNote,ii.RepairBy from L" & le & " mm, RepairItem ii where mm.vno=ii.vno   order by cdate(vDate)"
            dispVoucher(st)

        End If
    End Sub
    Private Sub showTax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showTax.Click
        Dim le As Integer
        Dim ls As String = ""
        ' The checked radio's caption serves as the ledger name, so each caption must match a
        ' ledger name exactly for LedgerId.
        If rdTrad.Checked Then
            ls = rdTrad.Text
        ElseIf rdProf.Checked Then
            ls = rdProf.Text
        ElseIf rdPan.Checked Then
            ls = rdPan.Text
        Else
            MsgBox("No Option is Chosen.")
            Exit Sub

        End If
        le = LedgerId(ls)
        st = "select * from L" & le & " order by cdate(VDate),VNo"

        dispVoucher(st)

    End Sub

    Private Sub showLoan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles showLoan.Click
        Dim le As Integer
        Dim ls As String = ""
        ' rdLoan is refused with a message. Interest and bank charges, like the tax options, pass
        ' their radio captions as ledger names.
        If rdLoan.Checked Then
            MsgBox("Not Applicable for this Ledger.")
            Exit Sub

        ElseIf rdInt.Checked Then
            ls = rdInt.Text
        ElseIf rdBank.Checked Then
            ls = rdBank.Text
        Else
            MsgBox("No Option is Chosen.")
            Exit Sub

        End If
        le = LedgerId(ls)
        st = "select * from L" & le & " order by cdate(VDate),VNo"

        dispVoucher(st)
    End Sub

    Private Sub comShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comShow.Click
        ' Lists every commonItem entry filed under the ledger in lna, ordered by date and then
        ' voucher number. Single quotes in the name are doubled for the SQL literal.
        st = "select * from commonItem where UnderLedger='" & Replace(lna.Text, "'", "''") & "' order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    Private Sub comSingle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comSingle.Click
        If comNa.Text = "" Then
            MsgBox("Name Not Selected.")
            Exit Sub
        End If
        st = "select * from commonItem where UnderLedger='" & Replace(lna.Text, "'", "''") & "' and RecName='" & Replace(comNa.Text, "'", "''") & "' order by cdate(VDate),VNo"
        dispVoucher(st)
    End Sub

    Private Sub comNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comNa.Click
        Dim i As Integer
        Try
            ' Distinct payee names under the current ledger, sorted. Only column 0 is selected, so
            ' the loop reads item 0.
            st = "select distinct RecName  from commonItem where UnderLedger=? order by 1"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", lna.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            comNa.Items.Clear()
            For i = 0 To r - 1
                comNa.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub comNa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comNa.SelectedIndexChanged
        Try
            ' This lookup is by payee name only, not by ledger. Rows are ordered by date, so index
            ' r - 1 is the latest entry; with 3 rows it reads row 2.
            st = "select *  from commonItem where RecName=? order by cdate(vDate)"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", comNa.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                comAdd.Text = ds1.Tables("cha").Rows(r - 1).Item(4).ToString
                comAmt.Text = ds1.Tables("cha").Rows(r - 1).Item(5).ToString
                comNote.Text = ds1.Tables("cha").Rows(r - 1).Item(6).ToString
            Else
                ' With no earlier entry, the fields reset to blank text and an amount of 0.
                comAdd.Text = ""
                comAmt.Text = 0
                comNote.Text = ""

            End If

        Catch ex As Exception

            MsgBox(ex.ToString)

        End Try
    End Sub

    Private Sub comAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comAmt.TextChanged

    End Sub

    Private Sub rdIns_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdIns.CheckedChanged

    End Sub

    Private Sub rdIns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdIns.Click
        ' Sets the ledger to Insurance Expenses for showRepair to look up, and uses the same text
        ' as the repair note.
        lna.Text = "Insurance Expenses"
        ReNote.Text = "Insurance Expenses"

    End Sub

    Private Sub rdPol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdPol.CheckedChanged

    End Sub

    Private Sub rdPol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdPol.Click
        ' Sets the ledger to Pollution Expenses for showRepair to look up, and uses the same text
        ' as the repair note.
        lna.Text = "Pollution Expenses"
        ReNote.Text = "Pollution Expenses"


    End Sub
End Class
