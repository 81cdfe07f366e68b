Imports System.Data.OleDb
Partial Public Class SaleOthersAttaRetu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prints a GST summary of returns dated from dp1 to dp2. The shared print table is emptied,
    ''' refilled with return masters in that range, stamped, and then filtered to taxed rows. Type
    ''' and stPrint are both set before RepotPRINT is created, which is the order every print
    ''' handler here follows.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            Type = "BillGst"
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Emptying the table first keeps rows from an earlier print out of this one.
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' The print table also has item columns, but return masters have none. The extra
            ' aliased columns, copied from Note1 and Discount, supply those columns so master-only
            ' rows can be inserted.
            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bag, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTARetu where  cdate(Return_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Every row gets the date range in Note1 and a per-row number in Note2. That number is
            ' the LA1 prefix followed by Invoice padded to four digits, so Invoice 7 adds "0007".
            st = "update SalePrintATTA  set Note1='" & dp1.Text & "  To  " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Only here are returns with no CGST and no SGST dropped; BillSumm keeps them.
            st = "delete from SalePrintATTA where CGSTAmt=0 and SGSTAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "Select * from SalePrintATTA order by Invoice"
            stPrint = st
            Dim RepotPRINT As New RepotPRINT()
            RepotPRINT.Show()
        Catch ex As Exception
            ' Any failure in the block, not only a duplicate, reaches this message.
            MsgBox("Already Present." & ex.ToString)
        Finally
            ' Runs on every exit path, so the connection is closed after both success and error.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Does the same as Button6 down to the stamping step but does not drop zero-tax rows. It
    ''' differs only in the Type value set before the report opens.
    ''' </summary>
    Private Sub BillSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillSumm.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrintATTA select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bag, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from SaleMasterATTARetu where  cdate(Return_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "update SalePrintATTA  set Note1='" & dp1.Text & "  To  " & dp2.Text & "',Note2='" & LA1.Text & "'&Format(Invoice,'0000')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "BillSumm"
            st = "Select * from SalePrintATTA order by Invoice"
            stPrint = st
            Dim RepotPRINT As New RepotPRINT()
            RepotPRINT.Show()
        Catch ex As Exception
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Handles two buttons. It opens LedgerEntry prefilled with the buyer name under "Sundry
    ''' Debtors", with rIn selected and updat hidden.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, creaSunCr.Click
        Dim LedgerEntry As New LedgerEntry
        LedgerEntry.rIn.Checked = True
        LedgerEntry.leg.Text = bNam.Text
        LedgerEntry.grp.Text = "Sundry Debtors"
        LedgerEntry.updat.Visible = False
        LedgerEntry.Show()
    End Sub

    ''' <summary>
    ''' Turns the bag count into a quantity with a fixed factor per product type. For example, 4
    ''' bags of "ATTA - 50 Kg" give 200. Both "ATTA - 1 Kg" and "ATTA - 5 Kg" multiply by 25. A type
    ''' not listed leaves sqt unchanged.
    ''' </summary>
    Private Sub sBag_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.Leave
        Try

            If sTy.Text = "ATTA - 1 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 25
            ElseIf sTy.Text = "ATTA - 5 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 5 * 5
            ElseIf sTy.Text = "ATTA - 10 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 10
            ElseIf sTy.Text = "ATTA - 26 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 26
            ElseIf sTy.Text = "ATTA - 50 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 50
            ElseIf sTy.Text = "ATTA - 1 Kg Pkt" Then
                sqt.Text = CDbl(sBag.Text) * 1
            ElseIf sTy.Text = "BHUSHI - 40 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 40
            ElseIf sTy.Text = "REJECTION - 30 Kg" Then
                sqt.Text = CDbl(sBag.Text) * 30
            End If
        Catch ex As Exception
            ' CDbl throws on text that is not a number, so a bad entry blanks the quantity rather
            ' than keeping a stale one.
            sqt.Text = ""
            MsgBox("Invalid Bags.")
        End Try
    End Sub

    Private Sub sBag_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles sBag.TextChanged

    End Sub

    ''' <summary>
    ''' Prints a single return, selected by cNo, with its item lines joined to the master.
    ''' Amount-in-words and the formatted number are then stamped on every row before the report
    ''' opens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTA"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' OleDb binds the ? by position, so the single parameter supplies the return number.
            st = "insert into SalePrintATTA select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTARetu ii,SaleMasterATTARetu mm where mm.ReturnNo=? AND mm.ReturnNo=ii.ReturnNo"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@ReturnNo", cNo.Text)
            cmd.ExecuteNonQuery()
            ' The words are read back from w after NumberInWords runs, so w is emptied beforehand.
            w = ""
            ' Leaving here skips the report, but the rows inserted above stay in the table. The
            ' Finally block still closes the connection.
            If fAmt.Text = "0" Then Exit Sub
            ' Int(Val()) drops the fraction, so an amount of 1234.60 is spelled as 1234.
            NumberInWords(Int(Val(fAmt.Text)))
            Dim bst As String = "INR " + w + " Only."
            ' Unlike Button6, the number is formatted here rather than in SQL, so every row gets
            ' the same value. A cNo of "12" gives the LA1 text followed by "0012".
            st = "update SalePrintATTA  set Note1='" & bst & "',Note2='" & LA1.Text & Format(Val(cNo.Text), "0000") & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "salebill"
            st = "select * from SalePrintATTA"
            stPrint = st
            Dim RepotPRINT As New RepotPRINT()
            RepotPRINT.Show()
        Catch ex As Exception
            MsgBox(" Database error:" + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both branches set the CGST and SGST rates to 0, so any type selection zeroes them.
    ''' </summary>
    Private Sub skgBag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sTy.SelectedIndexChanged
        If sTy.Text = "ATTA - 1 Kg Pkt" Then
            CGSTrat.Text = 0
            SGSTrat.Text = 0
        Else
            CGSTrat.Text = 0
            SGSTrat.Text = 0
        End If

    End Sub

    Private Sub bNam_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bNam.TextChanged
        ' Keeps lna in step with the buyer except for "Direct Sale". When Button3 loads an
        ' invoice, bNam is set before lna, so the stored lna value written afterwards wins.
        If bNam.Text <> "Direct Sale" Then
            lna.Text = bNam.Text
        End If
    End Sub


    ''' <summary>
    ''' Builds a ledger statement for the buyer in WheatLedgerPrint. Each entry is enriched with
    ''' vehicle and return quantity data and given a running balance.
    ''' </summary>
    Private Sub newPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles newPrint.Click
        If bNam.Text = "" Then
            MsgBox("Empty Buyer.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from WheatLedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim i, j, r As Integer
            ' The ledger rows come from a table named "L" followed by the id that LedgerId returns
            ' for the buyer.
            j = LedgerId(bNam.Text)
            st = "SELECT * from L" & j & " order by cdate(vDate),vNo"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet

            r = adp.Fill(ds1, "cha")
            ' VB sizes the array by upper bound, so it has r+1 slots, and only 0 to r-1 are
            ' filled.
            Dim st_l(r) As ledg
            For i = 0 To r - 1
                ' Resetting the structure clears any values from earlier use before the fields are
                ' filled.
                st_l(i) = Nothing
                st_l(i).fd0 = ds1.Tables("cha").Rows(i).Item(0).ToString
                st_l(i).fd1 = ds1.Tables("cha").Rows(i).Item(1).ToString
                st_l(i).fd2 = ds1.Tables("cha").Rows(i).Item(2).ToString
                st_l(i).fd3 = ds1.Tables("cha").Rows(i).Item(3).ToString
                st_l(i).fd4 = ds1.Tables("cha").Rows(i).Item(4).ToString
                st_l(i).fd5 = Format(Val(ds1.Tables("cha").Rows(i).Item(5).ToString), "0.000")
                st_l(i).fd6 = Format(Val(ds1.Tables("cha").Rows(i).Item(6).ToString), "0.000")
                st_l(i).fd7 = ds1.Tables("cha").Rows(i).Item(7).ToString
                st_l(i).fd8 = 0
                ' Return quantity and average rate are matched to the entry's voucher number and
                ' grouped by vehicle. Only the first group is used, and without a match the
                ' vehicle is blank and the figures are zero.
                st = "select  Vehicle, sum(Qty), avg(Rate) from SaleMasterATTARetu mm, SaleItemATTARetu ii where mm.ReturnNo=ii.ReturnNo  and VNo=" & st_l(i).fd0 & " group by Vehicle"
                adp = New OleDbDataAdapter(st, cn)
                Dim ds2 As New DataSet

                Dim t As Integer = adp.Fill(ds2, "cha")
                If t <> 0 Then
                    st_l(i).fd9 = ds2.Tables("cha").Rows(0).Item(0).ToString
                    st_l(i).fd10 = ds2.Tables("cha").Rows(0).Item(1).ToString
                    st_l(i).fd11 = ds2.Tables("cha").Rows(0).Item(2).ToString
                Else
                    st_l(i).fd9 = ""
                    st_l(i).fd10 = 0
                    st_l(i).fd11 = 0
                End If
            Next
            ' The running balance adds debit minus credit to the previous balance. For example,
            ' rows of 100/0 then 0/30 give 100, then 70. The variable j, which held the ledger id,
            ' is reused here as the counter.
            For j = 0 To r - 1
                If j = 0 Then
                    st_l(j).fd8 = st_l(j).fd5 - st_l(j).fd6
                Else
                    st_l(j).fd8 = st_l(j - 1).fd8 + st_l(j).fd5 - st_l(j).fd6
                End If
            Next
            For i = 0 To r - 1
                ' Numbers are placed in the SQL text, and the five text values go through ?
                ' placeholders. OleDb binds by position, so the order of the parameters added
                ' below must match the order of the placeholders. The fourth ? is Particular and
                ' the one after the voucher number is Vehicle.
                st = "INSERT INTO WheatLedgerPrint VALUES(?,?,?,?," & st_l(i).fd0 & ",?," & st_l(i).fd10 & "," & st_l(i).fd11 & "," & st_l(i).fd5 & "," & st_l(i).fd6 & "," & st_l(i).fd8 & ",'','','','')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vDate", st_l(i).fd1)
                cmd.Parameters.AddWithValue("@Buyer", bNam.Text)
                cmd.Parameters.AddWithValue("@Address", bAdd.Text)
                cmd.Parameters.AddWithValue("@Particular", st_l(i).fd7)
                cmd.Parameters.AddWithValue("@Vehicle", st_l(i).fd9)
                cmd.ExecuteNonQuery()
            Next
            st = "select * from WheatLedgerPrint"
            stPrint = st
            Type = "AttaPartyLedger"
            Dim RepotPRINT As New RepotPRINT()
            RepotPRINT.Show()
        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Loads an original sale invoice, selected by cNo1, into the form as the basis for a return.
    ''' Fields are cleared first, and a number that is not found stops with a message.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        init()
        Try
            st = "select  * from SaleMasterATTA where Invoice=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Invoice", cNo1.Text)
            Dim ds7 As New DataSet
            r = adp.Fill(ds7, "cha")
            If r = 0 Then
                MsgBox(" Invalid Invoice No.")
                Exit Sub
            End If
            ' The invoice head by position in the sale masters' layout (TallaVia.sql).
            cdat1.Text = ds7.Tables("cha").Rows(0).Item(1).ToString
            bNam.Text = ds7.Tables("cha").Rows(0).Item(2).ToString
            bAdd.Text = ds7.Tables("cha").Rows(0).Item(3).ToString
            state.Text = ds7.Tables("cha").Rows(0).Item(4).ToString
            code.Text = ds7.Tables("cha").Rows(0).Item(5).ToString
            gstNo.Text = ds7.Tables("cha").Rows(0).Item(6).ToString
            tmod.Text = ds7.Tables("cha").Rows(0).Item(10).ToString
            tno.Text = ds7.Tables("cha").Rows(0).Item(7).ToString
            supDat.Text = ds7.Tables("cha").Rows(0).Item(11).ToString
            supPla.Text = ds7.Tables("cha").Rows(0).Item(12).ToString
            shipTo.Text = ds7.Tables("cha").Rows(0).Item(13).ToString
            sless.Text = ds7.Tables("cha").Rows(0).Item(18).ToString
            net.Text = ds7.Tables("cha").Rows(0).Item(19).ToString
            CGSTrat.Text = ds7.Tables("cha").Rows(0).Item(20).ToString
            CGSTamt.Text = ds7.Tables("cha").Rows(0).Item(21).ToString
            SGSTrat.Text = ds7.Tables("cha").Rows(0).Item(22).ToString
            SGSTamt.Text = ds7.Tables("cha").Rows(0).Item(23).ToString
            ttax.Text = ds7.Tables("cha").Rows(0).Item(24).ToString
            gtot.Text = ds7.Tables("cha").Rows(0).Item(25).ToString
            rOff.Text = ds7.Tables("cha").Rows(0).Item(26).ToString
            fAmt.Text = ds7.Tables("cha").Rows(0).Item(27).ToString
            lna.Text = ds7.Tables("cha").Rows(0).Item(9).ToString
            ' The buyer and lna decide the payment mode. A non-cash direct sale selects rd22 and
            ' looks up the bank account. A cash direct sale selects rd11. Any other buyer selects
            ' rd33 with a different LA1 prefix.
            If bNam.Text = "Direct Sale" And lna.Text <> "Cash" Then
                rd22.Checked = True
                LA1.Text = "CS" + fy
                PanelBankto.Visible = True
                ' An error in the bank lookup is caught and ignored, so the bank fields simply
                ' stay blank.
                Try
                    Dim st1 As String = "select * from BankMaster where Lname=?"
                    adp = New OleDbDataAdapter(st1, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@Lname", lna.Text)
                    Dim ds8 As New DataSet
                    Dim r1 = adp.Fill(ds8, "cha")
                    ' With no BankMaster row for lna, the bank fields keep the empty values init
                    ' set.
                    If r1 <> 0 Then
                        idno.Text = ds8.Tables("cha").Rows(0).Item(0).ToString
                        toBan.Text = ds8.Tables("cha").Rows(0).Item(3).ToString
                        toAcno.Text = ds8.Tables("cha").Rows(0).Item(5).ToString
                    End If
                Catch ex As Exception
                End Try
            ElseIf bNam.Text = "Direct Sale" Then
                rd11.Checked = True
                LA1.Text = "CS" + fy
                PanelBankto.Visible = False
            Else
                rd33.Checked = True
                LA1.Text = "GALRERIO" + fy
                PanelBankto.Visible = False
            End If
            ' The item query uses the Invoice of the row actually read, and showItem fills the
            ' grid from it.
            st = "select  * from SaleItemATTA where Invoice=" & Convert.ToString(ds7.Tables("cha").Rows(0).Item("Invoice"))
            showItem(st)

        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally

        End Try
    End Sub

    Private Sub cNo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cNo1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists the item lines of returns in the date range with their date, buyer and vehicle,
    ''' ordered by return date.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        pur_gb1.Visible = False
        st = "select ii.*,Return_Date,Buyer,Vehicle  from SaleItemATTARetu ii,SaleMasterATTARetu mm where mm.ReturnNo=ii.ReturnNo and cdate(Return_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(Return_Date)"
        showItem(st)
    End Sub
    ''' <summary>
    ''' Prints return item details for the date range from SalePrintATTARetu. That table is emptied
    ''' and refilled from the joined return tables, and Note1 is stamped with the range.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTARetu"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into SalePrintATTARetu select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from SaleItemATTARetu ii,SaleMasterATTARetu mm where  cdate(Return_Date) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') AND mm.ReturnNo=ii.ReturnNo"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "update SalePrintATTARetu  set Note1='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Type = "BillDetRetu"
            st = "select * from SalePrintATTARetu"
            stPrint = st
            Dim RepotPRINT As New RepotPRINT()
            RepotPRINT.Show()
        Catch ex As Exception
            MsgBox(" Database error:" + ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

End Class
