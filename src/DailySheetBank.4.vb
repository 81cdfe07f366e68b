Imports System.Data.OleDb
Partial Public Class DailySheetBank
    Inherits System.Windows.Forms.Form

    Private Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bsave_1.Click

        If bag.Text = "" Or qt.Text = "" Or comm.Text = "" Or cBuy.Text = "" Or cNo.Text = "" Or lna3.Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        'check for duplicate challan
        st = "select * from SaleMaster where Challan=?"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@challan", cNo.Text)
        Dim ds3 As New DataSet
        Dim found As Integer = adp.Fill(ds3, "cha")
        ' The master row is written only for a new challan number, so repeat saves add more items
        ' under the same challan. The item insert below always runs.
        If found = 0 Then
            saveMaster_Click(sender, e)
        End If
        Try
            ' saveMaster_Click closes cn in its Finally, so it is opened again here.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Thirteen positional values, in the SaleItem column order.
            st = "insert into SaleItem values(?,?,?,?,?,?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@challan", cNo.Text)
            cmd.Parameters.AddWithValue("@comm", comm.Text)
            cmd.Parameters.AddWithValue("@bag", bag.Text)
            cmd.Parameters.AddWithValue("@ckg", ckg.Text)
            cmd.Parameters.AddWithValue("@qt", qt.Text)
            cmd.Parameters.AddWithValue("@rat", rat.Text)
            cmd.Parameters.AddWithValue("@amt", amt.Text)
            cmd.Parameters.AddWithValue("@cgstrat", CGSTrat.Text)
            cmd.Parameters.AddWithValue("@lessrat", lessRat.Text)
            cmd.Parameters.AddWithValue("@cgstamt", CGSTamt.Text)
            cmd.Parameters.AddWithValue("@less", less.Text)
            cmd.Parameters.AddWithValue("@net", net.Text)
            cmd.Parameters.AddWithValue("@tyna", TyNa.Text)
            cmd.ExecuteNonQuery()
            'update bag data
            st = "select max(TranNo) from  Bag"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")

            Dim bNo As Integer = 0
            ' On an empty Bag table max() returns DBNull, which gives "" and so TranNo 1.
            ' Otherwise the next number is max plus one, e.g. 41 becomes 42.
            If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                bNo = 1
            Else
                Dim n As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
                bNo = n
            End If
            Dim q As String
            q = "Sale"
            st = "INSERT INTO Bag VALUES(" & bNo & ",?,'" & q & "',?,?,?,?,?,?,?,'lock',0,0,'')"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@dat", dDat.Text)
            cmd.Parameters.AddWithValue("@bag", bag.Text)
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@buyer", cBuy.Text)
            cmd.Parameters.AddWithValue("@rem", crem.Text)
            cmd.Parameters.AddWithValue("@comm", comm.Text)
            cmd.Parameters.AddWithValue("@tyna", TyNa.Text)
            cmd.Parameters.AddWithValue("@lname", lna3.Text)
            cmd.ExecuteNonQuery()
            'end bag update

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The SaleItem and Bag rows are already written by this point. Returning here leaves
            ' them in place.
            Dim ino As Integer = LedgerId(comm.Text) 'ITEM
            If ino = 0 Then
                MsgBox(comm.Text & " Invalid Ledger. Create New Ledger.")
                Return
            End If
            ' Errors from the item ledger insert are swallowed, so the success message still
            ' shows.
            Try
                st = "insert into L" & ino & " values(?,?,'Dr',?,'Sale',0,?,?)"

                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vno", vno.Text)
                cmd.Parameters.AddWithValue("@dat", dDat.Text)
                cmd.Parameters.AddWithValue("@lname", lna3.Text)
                cmd.Parameters.AddWithValue("@net", net.Text)
                cmd.Parameters.AddWithValue("@rem", crem.Text)
                cmd.ExecuteNonQuery()

            Catch ex As Exception

            End Try

            MsgBox(" Successfully Saved Data.")

            ' CLng throws on a non-numeric challan. The outer Catch then reports it with the
            ' "Challan Already Exist" message.
            st = "select  * from SaleItem where Challan=" & CLng(cNo.Text)
            showItem(st)

            ' Cleared after showItem, because showItem refills the item fields from the last row.
            TyNa.Text = ""

        Catch ex As Exception
            MsgBox("Challan Already Exist. Improper Data." & Environment.NewLine & ex.ToString)

        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Takes a complete SQL statement built by the caller. It is run as given.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            ' Shows the number of rows returned.
            co3.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            ' Widths are set by index, so the result needs at least nine columns. With fewer, the
            ' Catch reports the error.
            dg1.Columns(0).Width = 50
            dg1.Columns(1).Width = 200
            dg1.Columns(2).Width = 50
            dg1.Columns(3).Width = 60
            dg1.Columns(4).Width = 70
            dg1.Columns(5).Width = 70
            dg1.Columns(7).Width = 70
            dg1.Columns(8).Width = 70

            Dim bSum As Double = 0
            Dim qSum As Double = 0
            ' Each pass overwrites the item fields, so they end up holding the last row. Totals
            ' add column 4 (quantity) and column 11 (net). For example, quantities 10 and 15 give
            ' totQ 25. A blank value makes CDbl throw, and the totals are then left unchanged.
            For i As Integer = 0 To r - 1 Step 1
                comm.Text = dsDepo.Tables("cha").Rows(i).Item(1).ToString
                qt.Text = dsDepo.Tables("cha").Rows(i).Item(4).ToString
                rat.Text = dsDepo.Tables("cha").Rows(i).Item(5).ToString
                amt.Text = dsDepo.Tables("cha").Rows(i).Item(6).ToString
                CGSTrat.Text = dsDepo.Tables("cha").Rows(i).Item(7).ToString
                lessRat.Text = dsDepo.Tables("cha").Rows(i).Item(8).ToString
                CGSTamt.Text = dsDepo.Tables("cha").Rows(i).Item(9).ToString
                less.Text = dsDepo.Tables("cha").Rows(i).Item(10).ToString
                TyNa.Text = dsDepo.Tables("cha").Rows(i).Item(12).ToString
                net.Text = dsDepo.Tables("cha").Rows(i).Item(11).ToString
                qSum += CDbl(dsDepo.Tables("cha").Rows(i).Item(4).ToString)
                bSum += CDbl(dsDepo.Tables("cha").Rows(i).Item(11).ToString)
            Next
            totB.Text = bSum
            totQ.Text = qSum

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally

        End Try
    End Sub

    Private Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles saveMaster.Click
        ' A buyer name containing "<" is rejected the same way as an empty one.
        If cBuy.Text = "" Or cBuy.Text.Contains("<") Then
            MsgBox(" Empty Buyer Name.")
            Return
        End If
        Try

            If cNo.Text.Trim = "" Or cBuy.Text = "" Then
                MsgBox(" Empty Field Data.")
                Return
            End If
            VoucherSave()
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Twenty-one positional values. Literal '' and 0 fill the columns this screen does not
            ' set, so the order must match SaleMaster.
            st = "INSERT INTO SaleMaster VALUES(?,?,?,'',?,?,?,0,0,'',?,'',0,0,0,0,0,'',0,'',0)"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@challan", cNo.Text)
            cmd.Parameters.AddWithValue("@dat", dDat.Text)
            ' The buyer and truck number are trimmed before saving, but the challan number is
            ' saved as typed.
            cmd.Parameters.AddWithValue("@buyer", cBuy.Text.Trim)
            cmd.Parameters.AddWithValue("@tno", tno.Text.Trim)
            cmd.Parameters.AddWithValue("@rem", crem.Text)
            cmd.Parameters.AddWithValue("@vno", vno.Text)
            cmd.Parameters.AddWithValue("@lname", lna3.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes cn even after an early Return.
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the item chosen in dg1 (commodity and brand) from the memo in cNo, with its Bag row
    ''' and its posting in the commodity ledger, then shows the memo again.
    ''' </summary>
    Private Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles delete_item.Click
        If cNo.Text = "" Or comm.Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SaleItem where Challan=? and Commodity=? and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()
            st = "delete from Bag where VNo=? and BagName=? and BrandName=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.Parameters.AddWithValue("?", comm.Text)
            cmd.Parameters.AddWithValue("?", TyNa.Text)
            cmd.ExecuteNonQuery()
            Dim ino As Integer = LedgerId(comm.Text)
            Try
                st = "delete from L" & ino & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            MsgBox(" Item Deleted.")
            st = "select  * from SaleItem where Challan=" & CLng(cNo.Text)
            showItem(st)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the memo in cNo: its master and items, its Bag rows, the postings of its voucher in
    ''' the commodity ledgers and in lna3, and the voucher.
    ''' </summary>
    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        If MessageBox.Show(" Confirm Delete Cash Memo? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Try
            If cNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "select * from SaleItem where Challan=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CLng(cNo.Text))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            Dim l As Integer
            For i As Integer = 0 To r - 1
                l = LedgerId(ds.Tables("cha").Rows(i).Item(1).ToString)
                Try
                    st = "delete from L" & l & " where vNo=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", Val(vno.Text))
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            Next
            l = LedgerId(lna3.Text)
            Try
                st = "delete from L" & l & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            st = "delete from SaleItem where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.ExecuteNonQuery()
            st = "delete from SaleMaster where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Bag where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")
            init()
            cnew_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the memo's totals, vehicle, remark and buyer to SaleMaster and posts the final amount
    ''' to the cash or bank ledger in lna3 (the amount in the Debit column, as a receipt).
    ''' </summary>
    Private Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles finalS.Click
        If cNo.Text = "" Or cBuy.Text = "" Or lna3.Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        finalAmt()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update SaleMaster set Buyer=?,Vehicle=?,Remark=?,TotQty=?,NetAmount=? where Challan=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cBuy.Text.Trim)
            cmd.Parameters.AddWithValue("?", tno.Text.Trim)
            cmd.Parameters.AddWithValue("?", crem.Text)
            cmd.Parameters.AddWithValue("?", Val(totQ.Text))
            cmd.Parameters.AddWithValue("?", Val(fAmt.Text))
            cmd.Parameters.AddWithValue("?", CLng(cNo.Text))
            cmd.ExecuteNonQuery()
            Dim cha As Integer = LedgerId(lna3.Text)
            If cha = 0 Then
                MsgBox(lna3.Text & " Invalid Ledger. Create New Ledger.")
                Exit Sub
            End If
            Try
                st = "insert into L" & cha & " values(?,?,'Cr',?,'Sale',?,0,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.Parameters.AddWithValue("?", dDat.Text)
                cmd.Parameters.AddWithValue("?", cBuy.Text)
                cmd.Parameters.AddWithValue("?", Val(fAmt.Text))
                cmd.Parameters.AddWithValue("?", crem.Text)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                st = "Update L" & cha & " set Debit=? where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(fAmt.Text))
                cmd.Parameters.AddWithValue("?", Val(vno.Text))
                cmd.ExecuteNonQuery()
            End Try
            MsgBox(" Successfully Ledger Saved.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
