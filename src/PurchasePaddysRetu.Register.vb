Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form


#Region "Ledger Section"
    ''' <summary>
    ''' Adjusts the daily stock row of the table named "stock" followed by chh for the date in rdat.
    ''' On "save" it adds qn to Production, creating the day's row first if none exists. On "delete"
    ''' it subtracts qn only when the row exists. Any other oper value does nothing.
    ''' </summary>
    Public Sub RicePurchase(ByVal oper As String, ByVal chh As String, ByVal qn As Double)
        Try
            ' The shared connection is opened here if needed and is not closed by this method, so
            ' a caller that opened it keeps it open.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            If oper = "save" Then
                ' The existence check compares SDate as text with rdat.Text, while the update
                ' below matches on cdate of both sides. A row is found only when the stored text
                ' matches exactly.
                st = "select * from stock" & chh & " where SDate='" & rdat.Text & "'"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r = 0 Then
                    ' A new day's row holds the date, a 0, the quantity and two more zeros in
                    ' column order. InvariantCulture keeps a period as the decimal mark, so 12.5
                    ' is written as "12.5" on any locale.
                    st = "insert into stock" & chh & " values('" & rdat.Text & "',0," & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0,0)"
                Else
                    ' Adding to the existing value lets several saves on one date accumulate. For
                    ' example, Production 40 plus a save of 10 gives 50.
                    st = "update stock" & chh & " set Production=Production+" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                      "  where cdate(SDate)=cdate('" & rdat.Text & "')"
                End If
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
            ElseIf oper = "delete" Then

                st = "select * from stock" & chh & " where SDate='" & rdat.Text & "'"
                adp = New OleDbDataAdapter(st, cn)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' With no row for the date there is nothing to reverse, so the delete path makes
                ' no change.
                If r <> 0 Then
                    st = "update stock" & chh & " set Production=Production-" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                       "  where cdate(SDate)=cdate('" & rdat.Text & "')"
                    cmd = New OleDbCommand(st, cn)
                    r = cmd.ExecuteNonQuery
                End If
            End If
        Catch ex As Exception
            ' Every failure, including a stock table that does not exist for chh, is reported as a
            ' missing opening balance together with the exception text.
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Loads one return by its number and copies its columns into the form fields by position.
    ''' Columns 14, 16 and 17 are skipped. Column 10 fills vno, which dele_Click later reads as the
    ''' voucher number.
    ''' </summary>
    Private Sub rNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rNo.SelectedIndexChanged
        Try
            st = "select  * from WheatMasterRetu where Return_NO=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' rNo.Text is converted with CDbl, so a non-numeric selection throws and ends in the
            ' "Selection Error" message.
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' No matching row leaves every field holding its previous values.
            If r = 0 Then
                MsgBox(" Invalid Return_NO.")
                Exit Sub
            End If
            rdat.Text = (ds.Tables("cha").Rows(0).Item(1)).ToString
            rBuy.Text = (ds.Tables("cha").Rows(0).Item(2)).ToString
            rAdd.Text = (ds.Tables("cha").Rows(0).Item(3)).ToString
            tno.Text = (ds.Tables("cha").Rows(0).Item(4)).ToString
            rrem.Text = (ds.Tables("cha").Rows(0).Item(5)).ToString
            rGst.Text = (ds.Tables("cha").Rows(0).Item(6)).ToString
            pQty.Text = (ds.Tables("cha").Rows(0).Item(7)).ToString
            pRat.Text = (ds.Tables("cha").Rows(0).Item(8)).ToString
            pAmt.Text = (ds.Tables("cha").Rows(0).Item(9)).ToString
            vno.Text = (ds.Tables("cha").Rows(0).Item(10)).ToString
            pUn.Text = (ds.Tables("cha").Rows(0).Item(11)).ToString
            pFri.Text = (ds.Tables("cha").Rows(0).Item(12)).ToString
            pCom.Text = (ds.Tables("cha").Rows(0).Item(13)).ToString
            rNo1.Text = (ds.Tables("cha").Rows(0).Item(15)).ToString
            trwt.Text = (ds.Tables("cha").Rows(0).Item(18)).ToString
            kless.Text = (ds.Tables("cha").Rows(0).Item(19)).ToString
            advAmt.Text = (ds.Tables("cha").Rows(0).Item(20)).ToString
            Bjut.Text = (ds.Tables("cha").Rows(0).Item(21)).ToString
            Bpp.Text = (ds.Tables("cha").Rows(0).Item(22)).ToString
            Btot.Text = (ds.Tables("cha").Rows(0).Item(23)).ToString
            sNo.Text = (ds.Tables("cha").Rows(0).Item(24)).ToString
            pLess.Text = (ds.Tables("cha").Rows(0).Item(25)).ToString
            pBak.Text = (ds.Tables("cha").Rows(0).Item(26)).ToString

        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
        End Try
    End Sub

    Private Sub rShExAmt_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExAmt.Click
        Try
            ' The quantity text is converted implicitly by the multiplication. For example, rate
            ' 12.5 and quantity 4 give "50.00". A blank field throws and shows the message.
            rShExAmt.Text = Format((CDbl(rShExRat.Text) * (rShExQt.Text)), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rShExAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExAmt.TextChanged

    End Sub

    ''' <summary>
    ''' Updates only the vehicle and remark of the selected return, and first refuses when
    ''' LedgerPresent returns 0 for the buyer name.
    ''' </summary>
    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim i As Integer
            Dim lRet As Integer = LedgerPresent(rBuy.Text)
            If lRet = 0 Then
                MsgBox("Buyer is New One. Check properly.")
                Exit Sub
            End If


            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' OleDb binds "?" placeholders by position, so the three parameters below must be
            ' added in this same order.
            st = "update  WheatMasterRetu  set Vehicle=?,Remark=?  where Return_NO=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", tno.Text)
            cmd.Parameters.AddWithValue("?", rrem.Text)
            cmd.Parameters.AddWithValue("?", CDbl(rNo.Text))
            i = cmd.ExecuteNonQuery
            ' Zero affected rows means no return has this number.
            If i <> 0 Then
                MsgBox(" Successfully Updated.")
            Else
                MsgBox("Failure Update.")
            End If
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        Finally
            ' The connection is closed on every path, including after an exception.
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Removes every row with voucher number vn from each table listed in tables.
    ''' </summary>
    Public Sub deleteLedgerEntry(ByVal vn As Integer)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            For i As Integer = 0 To tables.Length - 1
                ' Each table has its own Try, so one failing delete does not stop the remaining
                ' tables.
                Try
                    st = "delete from " & tables(i) & " where VNo=" & vn
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' tables lists every table, and most have no VNo column; only a ledger
                    ' table (L and its id) that fails is reported.
                    If tables(i) Like "L#*" Then MsgBox("Ledger entry not deleted from " & tables(i) & "." & Environment.NewLine & ex.ToString)
                End Try
            Next
        Catch ex As Exception
            ' Only a failure outside the per-table deletes reaches here, such as the connection
            ' failing to open.
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected return after confirmation, removing its master rows, its rows in the
    ''' buyer's ledger table and its voucher rows, and then refreshes the grid.
    ''' </summary>
    Private Sub dele_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dele.Click
        If System.Windows.Forms.MessageBox.Show("Confirm Delete The Return?", _
               "Delete", System.Windows.Forms.MessageBoxButtons.YesNo, _
               System.Windows.Forms.MessageBoxIcon.Question, _
               System.Windows.Forms.MessageBoxDefaultButton.Button1) = _
                DialogResult.No Then
            Exit Sub
        End If
        Dim ID As Integer
        Dim vnn As Long
        Try
            st = "select  * from WheatMasterRetu where Return_NO=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(rNo.Text))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Return_NO.")
                Exit Sub
            End If
            ' The voucher number is read from column 10 of the return, the same column
            ' rNo_SelectedIndexChanged puts into vno.
            vnn = CLng((ds.Tables("cha").Rows(0).Item(10)).ToString)
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The master delete matches on the voucher number rather than Return_NO, so every
            ' return row that carries this voucher is removed.
            st = "delete from  WheatMasterRetu  where vNo=" & vnn
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' The ledger table is located from the buyer name now in rBuy. That name must belong
            ' to the same return for the right L table to be changed.
            ID = LedgerId(rBuy.Text)

            ' Each delete runs as its own command, so an exception at this point leaves the master
            ' rows already deleted.
            st = "delete from L" & ID & " where vNo=" & vnn
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "delete from Voucher Where VNo=" & vnn
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ' This column list, with Note2 shown as for_BILL_No, is the grid layout used after a
            ' deletion.
            st = "select Return_NO,Return_Dat,Supplier,Address,Vehicle,Remark,SupplierGST,Qty,RatePerKg,Amount,JuteBag,PPBag,TotalBag,Note2 as for_BILL_No" & _
" from WheatMasterRetu order by Return_NO desc "

            showItem(st)

            MsgBox(" Successfully Commodity Deleted.")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellClick
        Try
            ' Header clicks (row -1) and the grid's last row are both rejected before any cell is
            ' read.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If

            ' Column 0 of the grid holds the return number.
            rNo.Text = CStr(dg1.Rows.Item(e.RowIndex).Cells(0).Value)

        Catch ex As Exception
            MsgBox(" Database error.")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the amount as quantity times rate whenever the rate changes or is left, or the
    ''' amount box is clicked. For example, 40 and 25 give "1000.00".
    ''' </summary>
    Private Sub crat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pRat.Leave, pRat.TextChanged, pAmt.Click
        Try
            ' Errors are ignored, so while a field is blank or half typed the amount keeps its
            ' last value.
            pAmt.Text = Format((CDbl(pQty.Text) * (pRat.Text)), "0.00")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds a seller statement for the date range dp1 to dp2 in the WheatPrint table and then
    ''' opens the report form.
    ''' </summary>
    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If rBuy.Text = "" Then
            MsgBox("Seller Not Selected.")
        Else
            Try
                Dim AmountDate As Double = 0, Amount As Double = 0, freight As Double = 0
                Dim chadd As Single
                st = "select mm.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy " & _
" from WheatMasterRetu mm,PaddyItem i " & _
" where mm.Return_NO =i.Return_NO and mm.seller=? and cdate(mm.Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(mm.Receipt_Dat)"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
                dsDepo = New DataSet
                dg1.DataSource = dsDepo
                r = adp.Fill(dsDepo, "cha")
                ' co shows the number of rows fetched.
                co.Text = r
                dg1.DataSource = dsDepo
                dg1.DataMember = "cha"

                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If

                ' WheatPrint is emptied first so that it holds only this run's rows.
                st = "delete from WheatPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()


                st = "insert into WheatPrint " & _
"select mm.*,i.Commodity,i.Bags,i.BaseQty,i.MoisPercent,i.MoisQty,i.LessPerQtl,i.LessQtl,i.Qty,i.Rate,i.Amount,i.UnderPaddy " & _
" from WheatMasterRetu mm,PaddyItem i " & _
" where mm.Return_NO =i.Return_NO and seller=? and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(mm.Receipt_Dat)"

                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", rBuy.Text)
                cmd.ExecuteNonQuery()

                ' Every row is stamped with the period text, for example "01/04/2023 To
                ' 31/03/2024".
                st = "update WheatPrint set note1='" & dp1.Text & " To " & dp2.Text & "'"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                st = "select count(*)  from WheatMasterRetu where seller=? and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
                Dim ds As New DataSet
                adp.Fill(ds, "cha")
                chadd = 0
                If Not ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                    chadd = CSng(ds.Tables("cha").Rows(0).Item(0).ToString)
                End If

                ' The number of returns in the period is written into the VNo column of every
                ' printed row.
                st = "update WheatPrint set VNo=" & chadd
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                st = "select count(*),sum(BagCharge),sum(KhorakiExp),sum(Advance)  from WheatMasterRetu where seller=? and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
                Dim ds3 As New DataSet
                adp.Fill(ds3, "cha")
                freight = 0
                AmountDate = 0
                Amount = 0
                ' The sums come back null when no rows match, and CDbl would throw on them. They
                ' are read only when the count is not "0", and otherwise stay 0.
                If Not (ds3.Tables("cha").Rows(0).Item(0).ToString = "0") Then
                    freight = CDbl(ds3.Tables("cha").Rows(0).Item(1).ToString)
                    AmountDate = CDbl(ds3.Tables("cha").Rows(0).Item(2).ToString)
                    Amount = CDbl(ds3.Tables("cha").Rows(0).Item(3).ToString)
                End If


                st = "select sum(i.Amount)  from WheatMasterRetu mm,PaddyItem i " & _
" where mm.Return_NO =i.Return_NO and seller=? and cdate(Receipt_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
                Dim ds2 As New DataSet
                adp.Fill(ds2, "cha")
                Dim chadd1 As Double = 0
                If Not ds2.Tables("cha").Rows(0).Item(0).ToString = "" Then
                    chadd1 = CDbl(ds2.Tables("cha").Rows(0).Item(0).ToString)
                End If

                ' The net figure is the item total plus bag charge plus the KhorakiExp sum minus
                ' advance, formatted with no decimals. For example, 50000 + 300 + 200 - 10000
                ' gives "40500".
                st = "update WheatPrint set NetAmount=" & Format((chadd1 + freight + AmountDate - Amount), "0")
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' stPrint keeps this query so later printing reads the rows just prepared.
                st = "select * from WheatPrint order by cdate(Receipt_Dat),Return_NO"
                stPrint = st
                adp = New OleDb.OleDbDataAdapter(st, cn)
                dsDepo = New DataSet
                dg1.DataSource = dsDepo
                r = adp.Fill(dsDepo, "cha")
                co.Text = r
                dg1.DataSource = dsDepo
                dg1.DataMember = "cha"

            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                cn.Close()
            End Try

            ' These lines are outside the Try, so the report form opens even when a step above
            ' failed.
            Module1.Type = "PaddyPurchaseDate"
            Dim ss As New RepotPRINT
            ss.Show()

        End If

    End Sub

    ''' <summary>
    ''' Shows the returns dated between dp1 and dp2, copies them into WheatPrintRetu with the period
    ''' text in note1, and opens the report form.
    ''' </summary>
    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "select * from WheatMasterRetu where cdate(Return_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(Return_Dat),Return_NO"
            showItem(st)

            ' Clearing first keeps earlier periods out of the printed register.
            st = "delete from WheatPrintRetu"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into WheatPrintRetu select * from WheatMasterRetu where cdate(Return_Dat) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update WheatPrintRetu set note1=' " & dp1.Text & "  To  " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from WheatPrintRetu  order by cdate(Return_Dat),Return_NO"
            ' stPrint and Module1.Type are set before RepotPRINT is created and shown.
            stPrint = st
            Module1.Type = "PurchaseRegRetu"
            Dim s As New RepotPRINT
            s.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Refills the vehicle list on every click, so vehicles saved since the form opened appear.
    ''' </summary>
    Private Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.Click
        st = "select distinct Vehicle from WheatMasterRetu order by 1"
        ' The connection state is not checked here. A DataAdapter's Fill opens a closed connection
        ' itself and closes it again afterwards.
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        tno.Items.Clear()
        For i As Integer = 0 To r - 1
            tno.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    Private Sub tno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tno.SelectedIndexChanged

    End Sub

    Private Sub cun_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cun.TextChanged

    End Sub

    ''' <summary>
    ''' Opens the ledger entry form ready to create the buyer as a Sundry Creditors ledger, with its
    ''' update and remove buttons hidden.
    ''' </summary>
    Private Sub creaSunCr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creaSunCr.Click
        Dim ss As New LedgerEntry
        ss.rLi.Checked = True
        ss.leg.Text = rBuy.Text
        ss.grp.Text = "Sundry Creditors"
        ss.updat.Visible = False
        ss.remov.Visible = False
        ss.Show()
    End Sub

    Private Sub moisAmt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisAmt.Click
        Try
            ' Same as the other amount boxes. For example, rate 2 and quantity 30 give "60.00",
            ' and bad input shows the message.
            moisAmt.Text = Format((CDbl(moisRat.Text) * (mQty.Text)), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub moisAmt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles moisAmt.TextChanged

    End Sub


    Private Sub printPur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printPur.Click
        ' The header, items and footer are prepared in this order before any printing. Nothing is
        ' printed unless pFlag is 1 afterwards.
        PrintHeader()
        ItemsToBePrinted()
        printFooter()
        If pFlag = 1 Then

            ' This local st hides the form's query string of the same name inside this block.
            ' StandardPrintController prints without the progress dialog.
            Dim st As New Printing.StandardPrintController
            PrintDocument1.PrintController = st
            Try
                PrintDocument1.Print()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try


        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every print from this form goes to the printer with this exact name.
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"

    End Sub

End Class
