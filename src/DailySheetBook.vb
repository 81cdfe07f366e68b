Imports System.Data.OleDb

''' <summary>
''' What the daily sheets DailySheetCash and DailySheetBank share: the cash memo (challans in
''' SaleMaster / SaleItem with their Bag rows and postings: new, items, save, delete, finalize),
''' the payments (save1, show1, delete1) and the receipt list (show2). The two forms carry the same
''' controls under the same names and types, so this book holds the form's controls in fields of
''' those names and runs the forms' own code on them; each form keeps thin handlers (with its
''' Handles clauses) that call the method of the same name here, and makes its book when a
''' handler first needs it (totB's TextChanged already runs inside InitializeComponent, once every
''' control exists).
''' What differs: DailySheetBank posts to the bank ledger picked in Blna, with Payment Journal and
''' Receipt Journal vouchers; DailySheetCash has no Blna, so its book's own Blna box holds "Cash",
''' with Payment and Receipt vouchers (Payment, Receipt below). LedgerId here is Module1's, the
''' same query as the forms' own.
''' </summary>
Public Class DailySheetBook
    ' The voucher types of its payments and receipts.
    Public Payment, Receipt As String
    ' The sheet's controls (filled in New from the form's members of the same names).
    Public amt, bag, CGSTamt, CGSTrat, ckg, comAdd1, comAdd2, crem, dAmt1, dAmt2, fAmt, ffa As TextBox
    Public foil, less, lessRat, net, net1, oil, qt, rat, rema1, rema2, totB, totQ As TextBox
    Public cBuy, cNo, comm, lna1, lna2, lna3, tno, TyNa, vno As ComboBox
    Public co1, co2, co3, ffaR, oilP, oilR As Label
    Public dDat As DateTimePicker
    Public dg1, dg2, dg3 As DataGridView
    Public PanBran As Panel
    ' The bank ledger box; DailySheetCash has none, so its book keeps this one (holding "Cash").
    Public Blna As New ComboBox

    ''' <summary>Serves form f (DailySheetCash or DailySheetBank) with its voucher types.</summary>
    Public Sub New(ByVal f As Form, ByVal payment As String, ByVal receipt As String)
        Me.Payment = payment
        Me.Receipt = receipt
        For Each x As Reflection.FieldInfo In GetType(DailySheetBook).GetFields()
            Dim p As Reflection.PropertyInfo = f.GetType().GetProperty(x.Name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
            If p IsNot Nothing AndAlso GetType(Control).IsAssignableFrom(x.FieldType) Then x.SetValue(Me, p.GetValue(f, Nothing))
        Next
    End Sub

    Public Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        st = "select  Challan from SaleMaster order by Challan"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cNo.Items.Clear()
        For c = 0 To r - 1
            cNo.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
        st = "select max(Challan) from SaleMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        ' MAX returns NULL on an empty SaleMaster, and NULL reads as an empty string, so numbering
        ' starts at 1.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            cNo.Text = 1
        Else
            Dim n As Integer
            ' The next challan number is the highest stored one plus one, so 57 gives 58. Deleted
            ' numbers in between are never reused.
            n = ds1.Tables("cha").Rows(0).Item(0) + 1
            cNo.Text = n
        End If

    End Sub

    Public Sub comm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Milling and Paddy are never offered as sale commodities here.
        st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        comm.Items.Clear()
        For c = 0 To r - 1
            comm.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
        Next
    End Sub

    Public Sub comm_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select * from Commo where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' The commodity's rate is read from the second column of Commo by position, so
                ' that column order must hold.
                rat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString
                less.Text = "0"
            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
            ' Any commodity whose name contains "bran", in any case, shows the bran panel and gets
            ' a 5% tax rate. Every other commodity gets 0.
            If comm.Text.ToLower.Contains("bran") Then
                PanBran.Visible = True
                CGSTrat.Text = 5
            Else
                PanBran.Visible = False
                CGSTrat.Text = 0
            End If
        Catch ex As Exception
            ' Every failure in this handler, not only a missing opening balance, shows this
            ' message.
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Public Sub TyNa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select distinct BrandName from Bag order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            TyNa.Items.Clear()
            For c = 0 To r - 1
                TyNa.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
            Next
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ckg_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Quantity is bags times ckg divided by 100, so 10 and 50 give 5. Non-numeric text
            ' throws and only shows the message.
            qt.Text = bag.Text * ckg.Text / 100
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Public Sub rat_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim x As Double
            ' A rate of 12.5 and a quantity of 3.3 give 41.25, shown as "41.25".
            x = rat.Text * qt.Text
            amt.Text = Format(x, "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Public Sub lessRat_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim x As Double
            ' Bad input is ignored and leaves the previous value in place.
            x = amt.Text * lessRat.Text / 100
            less.Text = x
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This also runs when the tax amount box is clicked, so clicking it recomputes tax from the
    ''' current amount and rate. 5% of 1030 is 51.5.
    ''' </summary>
    Public Sub CGSTrat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim x As Double
            x = amt.Text * CGSTrat.Text / 100
            CGSTamt.Text = x
        Catch ex As Exception
        End Try
    End Sub

    Public Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The next challan number is set first because init does not touch cNo.
        cnew_Click(sender, e)
        init()
    End Sub

    Public Sub cNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Clearing first keeps fields from the previous challan from mixing with the new one.
        init()
        Try
            ' Non-numeric challan text throws here and ends in the selection error message. The
            ' parse also keeps the concatenated queries below purely numeric.
            Dim challanNo As Integer = Integer.Parse(cNo.Text)
            st = "select  * from SaleMaster where Challan=" & challanNo
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Challan Code.")
                Exit Sub
            End If
            ' SaleMaster fields are read by column position, so any change to that table's column
            ' order shifts these fields.
            cBuy.Text = ds.Tables("cha").Rows(0).Item(2).ToString
            tno.Text = ds.Tables("cha").Rows(0).Item(4).ToString
            crem.Text = ds.Tables("cha").Rows(0).Item(5).ToString
            vno.Text = ds.Tables("cha").Rows(0).Item(6).ToString
            fAmt.Text = ds.Tables("cha").Rows(0).Item(8).ToString
            foil.Text = ds.Tables("cha").Rows(0).Item(12).ToString
            ffa.Text = ds.Tables("cha").Rows(0).Item(13).ToString
            oilP.Text = ds.Tables("cha").Rows(0).Item(14).ToString
            oilR.Text = ds.Tables("cha").Rows(0).Item(15).ToString
            ffaR.Text = ds.Tables("cha").Rows(0).Item(16).ToString
            st = "select  * from SaleItem where Challan=" & challanNo
            showItem(st)
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
        End Try
    End Sub

    Public Sub show2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If
        Dim mLid As Integer
        mLid = LedgerId(Blna.Text)
        ' Each ledger has its own table named "L" plus its id. CDate on both sides compares dates,
        ' not text. OLE DB binds "?" by position, so the parameter's name has no effect.
        st = "select * from L" & mLid & " where vType='" & Receipt & "'  and cdate(vDate)=cdate(?) order by cdate(VDate),VNo"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@vDate", dDat.Text)
        Dim ds2 As New DataSet
        ' The grid is bound to the empty set before the fill, so it is cleared even if the fill
        ' fails.
        dg2.DataSource = ds2
        r = adp.Fill(ds2, "cha")
        ' The number of matching journal rows.
        co2.Text = r
        dg2.DataSource = ds2
        dg2.DataMember = "cha"

    End Sub

    Public Sub tno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            st = "select distinct Vehicle from SaleMaster order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tno.Items.Clear()
            For c = 0 To r - 1
                tno.Items.Add(ds1.Tables("cha").Rows(c).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Public Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        init()
        Dim ds1 As New DataSet
        dg2.DataSource = ds1
        dg3.DataSource = ds1
        ' init set vno to "0", so it is blanked again here.
        vno.Text = ""
        dAmt1.Text = 0
        dAmt2.Text = 0
        lna1.Text = ""
        lna2.Text = ""
        rema1.Text = ""
        rema2.Text = ""
        comAdd1.Text = ""
        comAdd2.Text = ""
    End Sub

    Public Sub dg2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            ' Header clicks and the grid's last row are ignored. The last row is the empty new-row
            ' line when adding rows is allowed.
            If (e.RowIndex) < 0 Or (e.RowIndex) = (dg2.RowCount - 1) Then Exit Sub
            ' Cells are read by position: 0 is the voucher number, 3 the ledger, 5 the amount and
            ' 7 the remark.
            vno.Text = dg2.Rows.Item(e.RowIndex()).Cells(0).Value.ToString
            lna2.Text = dg2.Rows.Item(e.RowIndex()).Cells(3).Value.ToString
            dAmt2.Text = dg2.Rows.Item(e.RowIndex()).Cells(5).Value.ToString
            rema2.Text = dg2.Rows.Item(e.RowIndex()).Cells(7).Value.ToString
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        Finally
        End Try
    End Sub

    Public Sub creaLedg1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l As New LedgerEntry
        ' This opens the ledger form for creating a Sundry Creditors ledger only. Update and
        ' remove are hidden.
        l.rEx.Checked = True
        l.leg.Text = lna1.Text
        l.grp.Text = "Sundry Creditors"
        l.updat.Visible = False
        l.remov.Visible = False
        l.Show()
    End Sub

    Public Sub creaLedg2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim l As New LedgerEntry
        ' This is the same as creaLedg1, but for a Sundry Debtors ledger.
        l.rIn.Checked = True
        l.leg.Text = lna2.Text
        l.grp.Text = "Sundry Debtors"
        l.updat.Visible = False
        l.remov.Visible = False
        l.Show()
    End Sub

    Sub netCalcu()
        Try
            Dim x As Double
            ' Net is amount plus tax plus net1 minus discount. "+ 0" and "* 1" turn the text into
            ' numbers so "+" adds instead of joining strings. 1000 + 50 + 0 - 20 gives "1030.00".
            x = amt.Text + 0 + CGSTamt.Text * 1 + 0 + (net1.Text * 1) - (less.Text * 1)
            net.Text = Format(x, "0.00")
        Catch ex As Exception
        End Try
    End Sub

    Sub finalAmt()
        Try
            ' The final amount follows totB only.
            fAmt.Text = Format((totB.Text * 1) + 0, "0.00")
        Catch ex As Exception

        End Try
    End Sub

    Sub init()
        TyNa.Text = ""
        Dim ds2 As New DataSet
        ' Binding an empty DataSet clears the item grid.
        dg1.DataSource = ds2
        crem.Text = ""
        tno.Text = ""
        rat.Text = 0
        amt.Text = 0
        bag.Text = "1"
        qt.Text = "0"
        totB.Text = "0"
        totQ.Text = "0"
        vno.Text = "0"
        cBuy.Text = ""
        comm.Text = ""
        oil.Text = "0"
        ffa.Text = "0"
        oilP.Text = "0"
        oilR.Text = "0"
        ffaR.Text = "0"
        fAmt.Text = "0"
        net.Text = "0"
        net1.Text = "0"
        CGSTrat.Text = "0"
        CGSTamt.Text = "0"
    End Sub

    ''' <summary>
    ''' Fills the ledger, commodity and challan lists and proposes the next challan number. Ledger
    ''' column 1 holds the ledger name.
    ''' </summary>
    Public Sub PLdisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim ds, ds2 As DataSet

        st = "select * from Ledger order by LName"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds1 As New DataSet
        r = adp.Fill(ds1, "cha")

        lna1.Items.Clear()
        lna2.Items.Clear()

        For i = 0 To r - 1
            lna1.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            lna2.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)
            Blna.Items.Add(ds1.Tables("cha").Rows(i).Item(1).ToString)

        Next
        ds = New DataSet
        Try
            ' Milling and Paddy are kept out of the commodity list.
            st = "select Commodity from commo where Commodity not in('Milling','Paddy') order by Commodity"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            Dim i1 As Integer
            comm.Items.Clear()
            For i1 = 0 To r - 1
                comm.Items.Add(ds.Tables("cha").Rows(i1).Item(0).ToString)
            Next
            st = "select  Challan from SaleMaster order by Challan"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            Dim i3 As Integer
            cNo.Items.Clear()
            For i3 = 0 To r - 1
                cNo.Items.Add(ds.Tables("cha").Rows(i3).Item(0).ToString)
            Next

            Dim j As Integer
            st = "select max(Challan) from SaleMaster"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            r = adp.Fill(ds, "cha")
            ' With no challans yet, MAX returns null, so numbering starts at 1. Otherwise the next
            ' number is max + 1: a highest challan of 57 gives 58.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                cNo.Text = 1
            Else
                j = ds.Tables("cha").Rows(0).Item(0) + 1
                cNo.Text = j
            End If
            ds2 = New DataSet
            dg1.DataSource = ds2
        Catch ex As Exception
            MsgBox("  Database Read Error " + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one voucher by number from the party ledger in lna1, from the bank ledger in Blna,
    ''' and from Voucher. Both ledger rows share the same vNo, so one number removes both sides of
    ''' the entry.
    ''' </summary>
    Public Sub delete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            Dim Lid As Integer = LedgerId(lna1.Text)
            ' A failure in either ledger delete is ignored, so the Voucher row is still removed
            ' afterwards.
            Try

                st = "delete from L" & Lid & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            Lid = LedgerId(Blna.Text)
            Try
                st = "delete from L" & Lid & " where vNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", CLng(vno.Text))
                cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            st = "delete from Voucher where VNo=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.ExecuteNonQuery()
            MsgBox("Successfully Deleted.")

            ' Reloads the payment list for the chosen date so the deleted row disappears.
            show1_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub dg1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            ' Header clicks (row -1) and the grid's last row are rejected before any cell is read.
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then
                MsgBox("Selection is wrong. Double click on cell")
                Exit Sub
            End If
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


        Catch ex As Exception
            MsgBox("Check Selection." + ex.ToString)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Posts a payment. The bank ledger (Blna) is entered as Dr and the party ledger (lna1) as Cr,
    ''' both under one voucher number.
    ''' </summary>
    Public Sub save1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If

        Dim i As Integer
        Try
            i = LedgerId(lna1.Text)
            ' LedgerId returning 0 is treated as an unknown ledger name.
            If i = 0 Then
                MsgBox(lna1.Text & " Invalid Ledger.")
                Exit Sub
            End If
            If dAmt1.Text = "" Then
                MsgBox("Empty  Amount.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The connection is already open here, so VoucherSave does not reopen it. The Finally
            ' below closes it for both.
            Call VoucherSave()
            'Bank Ledger
            i = LedgerId(Blna.Text)
            ' Ledger table columns in order are vNo, date, Dr/Cr label, counter ledger name,
            ' vType, Cr amount, Dr amount and remarks. A Dr row puts the amount in the Dr column
            ' and 0 in the Cr column.
            st = "insert into L" & i & " values(?,?,'Dr',?,'" & Payment & "',0,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", lna1.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt1.Text))
            cmd.Parameters.AddWithValue("?", rema1.Text)
            cmd.ExecuteNonQuery()
            i = LedgerId(lna1.Text)
            ' This is the mirror row. It is labelled Cr, names the bank ledger, and puts the
            ' amount in the Cr column.
            st = "insert into L" & i & " values(?,?,'Cr',?,'" & Payment & "',?,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            cmd.Parameters.AddWithValue("?", Blna.Text)
            cmd.Parameters.AddWithValue("?", CDbl(dAmt1.Text))
            cmd.Parameters.AddWithValue("?", rema1.Text)
            cmd.ExecuteNonQuery()

            ' Refreshes the list before the amount box is cleared, so a second click cannot resend
            ' the same amount.
            show1_Click(sender, e)
            dAmt1.Text = ""

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub show1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Blna.Text = "" Then
            MsgBox("Bank Ledger Not Given.")
            Exit Sub
        End If
        Dim i As Integer = LedgerId(Blna.Text)
        ' Lists only payment rows of the bank ledger, so receipts posted to it do not appear. Both
        ' sides go through cdate, so the stored date text and the picker text compare as dates
        ' rather than as strings.
        st = "select * from L" & i & " where vType='" & Payment & "' and cdate(vDate)=cdate(?) order by cdate(VDate),VNo"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", dDat.Text)
        Dim ds As New DataSet

        dg3.DataSource = ds
        r = adp.Fill(ds, "cha")
        ' co1 shows how many payment rows were found for that date.
        co1.Text = r

        dg3.DataSource = ds
        dg3.DataMember = "cha"

    End Sub

    ''' <summary>
    ''' Takes the next voucher number, writes it into vno, and stores it with the picker's date
    ''' text. Callers read vno.Text afterwards, so this must run before any ledger insert.
    ''' </summary>
    Sub VoucherSave()
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(vno.Text))
            cmd.Parameters.AddWithValue("?", dDat.Text)
            r = cmd.ExecuteNonQuery

        Catch ex As Exception
            MsgBox(ex.ToString)
            Throw
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Returns the highest Voucher number plus one: a highest number of 41 gives 42. If the query
    ''' fails, a message is shown and the function returns the Long default, 0.
    ''' </summary>
    Function VoucherNo() As Long


        Try
            Dim st1 As String
            st1 = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st1, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            ' An empty Voucher table gives a null MAX, so numbering starts at 1.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            Else
                Dim LSal As Long
                LSal = ds.Tables("cha").Rows(0).Item(0) + 1
                Return LSal
            End If

        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    Public Sub bsave_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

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

    Public Sub saveMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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

    ''' <summary>
    ''' Deletes the item chosen in dg1 (commodity and brand) from the memo in cNo, with its Bag row
    ''' and its posting in the commodity ledger, then shows the memo again.
    ''' </summary>
    Public Sub delete_item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
    Public Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
    Public Sub finalS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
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
