Imports System.Data.OleDb

''' <summary>
''' What the sale forms share: SaleOthers, SaleOthersAtta, SaleOthersAttaComp, SaleOthersAttaGST and
''' SaleOthersAttaGSTBoS each make one in their Load handler (so do the return forms
''' SaleOthersAttaRetu(GST): KeyName ReturnNo, DateName Return_Date, ReturnPosting). These forms carry the same controls under
''' the same names (cNo, cdat, bNam, comm, sTy, sBag, sqt, srat, samt, dg1, stotAmt, sless, net,
''' CGSTrat, ttax, gtot, rOff, fAmt, rd11/rd22/rd33, toBan, toAcno, lna, vno ...), so the code here
''' finds a control by its name (C("cNo")) and works on the form's own tables, which the form names
''' when it makes its SaleBook (New SaleBook(Me, master, item, print)):
'''   MasterTable  e.g. SaleMasterATTA (one row per invoice, the columns of TallaVia.sql's sale masters)
'''   ItemTable    e.g. SaleItemATTA (Invoice, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo)
'''   PrintTable   the scratch table of the form's bill prints (SalePrintATTA / SalePrintATTAGST)
'''   KeyName, DateName  the master's number and date columns (Invoice, Invoice_Date; a return form
'''                uses ReturnNo, Return_Date, its master keeping the sale masters' column order)
''' Finalize debits the paying ledger lna and credits each commodity's ledger (its lines summed) in
''' the L tables, writes Voucher (and BankItem for NEFT / RTGS) and adds each quantity to Delivered in
''' stock&lt;Commodity&gt;; a return form sets VoucherType and ReturnPosting for the other way round.
''' A form then joins the shared handlers it has no method for: JoinRecord (new, save, items,
''' browse, delete, finalize, lists: every sale form), JoinCalc (the amount and bank handlers that
''' SaleOthersAttaGSTBoS.Amounts.vb has), JoinForm (new/close/export), JoinNew (new and refresh, also
''' after a form's own handlers), JoinPrints (bill prints), or one event with Join.
''' </summary>
Public Class SaleBook
    ' The sale form served.
    Public F As Form
    Public MasterTable As String
    Public ItemTable As String
    Public PrintTable As String
    Public KeyName As String = "Invoice"
    Public DateName As String = "Invoice_Date"
    ' The voucher type written into the L tables at finalize.
    Public VoucherType As String = "Sale"
    ' True for a return: finalize credits the paying ledger, debits the commodities and gives the
    ' quantities back to stock (cDELETE undoes either by voucher).
    Public ReturnPosting As Boolean = False
    ' False where the designer lists the form's own goods in comm (SaleOthers): not Commo's.
    Public CommoList As Boolean

    ''' <summary>Serves form f with its master, item and print tables; loads its lists.</summary>
    Public Sub New(ByVal f As Form, ByVal master As String, ByVal item As String, ByVal print As String)
        Me.F = f
        MasterTable = master
        ItemTable = item
        PrintTable = print
        LoadLists()
    End Sub

    ' The pack types whose bags the sBag handlers turn into a quantity (kg per bag).
    Public Shared ReadOnly PackTypes() As String = {"ATTA - 1 Kg", "ATTA - 5 Kg", "ATTA - Jhola Bag 5 Kg", "ATTA - PP Jhola Bag 5 Kg", "ATTA - Jhola Pkt 5 Kg", "ATTA - PP Jhola Pkt 5 Kg", "ATTA - 10 Kg", "ATTA - 26 Kg", "ATTA - 50 Kg", "ATTA - 1 Kg Pkt", "ATTA - 25 Kg PP BAG CONTAINEER 1X25", "ATTA - 25 Kg PP BAG CONTAINEER 5X5", "ATTA - 50 Kg Jhola BAG CONTAINEER 5X10", "BHUSHI - 40 Kg", "REJECTION - 30 Kg", "BROKEN_WHEAT - 40 Kg"}
    Public Shared ReadOnly PackKg() As Double = {25, 25, 50, 50, 5, 5, 10, 26, 50, 1, 25, 25, 50, 40, 30, 40}

    ''' <summary>
    ''' The form's control of this name (searched in all panels); a field the form lacks (the return
    ''' forms have no sauda number sNo) is a blank text box of its own.
    ''' </summary>
    Public Function C(ByVal n As String) As Object
        Dim a() As Control = F.Controls.Find(n, True)
        If a.Length = 0 Then Return New TextBox
        Return a(0)
    End Function

    ''' <summary>Adds handler h to the event ev (Click, Leave, TextChanged ...) of control n.</summary>
    Public Sub Join(ByVal n As String, ByVal ev As String, ByVal h As EventHandler)
        Dim o As Object = C(n)
        o.GetType().GetEvent(ev).AddEventHandler(o, h)
    End Sub

    ''' <summary>Load work of every sale form: the buyer, commodity, pack type and bank lists.</summary>
    Public Sub LoadLists()
        Try
            FillList("bNam", "select LName from Ledger order by ucase(LName)")
            toBan_Click(Nothing, Nothing)
            CommoList = C("comm").Items.Count = 0
            If CommoList Then comm_Click(Nothing, Nothing)
            If C("comm1").Items.Count = 0 Then FillList("comm1", "select Commodity from Commo order by 1")
            If C("sTy").Items.Count = 0 Then C("sTy").Items.AddRange(PackTypes)
        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)
        End Try
    End Sub

    Private Sub FillList(ByVal n As String, ByVal q As String)
        adp = New OleDbDataAdapter(q, cn)
        Dim ds As New DataSet
        r = adp.Fill(ds, "cha")
        C(n).Items.Clear()
        For i As Integer = 0 To r - 1
            C(n).Items.Add(ds.Tables("cha").Rows(i).Item(0).ToString)
        Next
    End Sub

    ''' <summary>The handlers that no sale form has: record keeping and the item lists.</summary>
    Public Sub JoinRecord()
        Join("saveMaster", "Click", AddressOf saveMaster_Click)
        Join("SAVE", "Click", AddressOf saveMaster_Click)
        Join("bsave_1", "Click", AddressOf bsave_1_Click)
        Join("updat", "Click", AddressOf updat_Click)
        Join("delete_item", "Click", AddressOf delete_item_Click)
        Join("cDELETE", "Click", AddressOf cDELETE_Click)
        Join("finalS", "Click", AddressOf finalS_Click)
        Join("cNo", "SelectedIndexChanged", AddressOf cNo_SelectedIndexChanged)
        Join("cNo", "Click", AddressOf cNo_Click)
        If CommoList Then
            Join("comm", "Click", AddressOf comm_Click)
            Join("comm", "SelectedIndexChanged", AddressOf comm_SelectedIndexChanged)
        End If
        Join("upMemo", "Click", AddressOf upMemo_Click)
        Join("downMemo", "Click", AddressOf downMemo_Click)
        Join("rd11", "Click", AddressOf rd11_Click)
        Join("rd33", "Click", AddressOf rd33_Click)
        Join("dgSum", "Click", AddressOf dgSum_Click)
        Join("srat", "Leave", AddressOf amt_Click)
        Join("totPeri", "Click", AddressOf totPeri_Click)
        Join("Button2", "Click", AddressOf Button2_Click)
        Join("tno", "Click", AddressOf tno_Click)
        Join("totSeller", "Click", AddressOf totSeller_Click)
        Join("totType", "Click", AddressOf totType_Click)
    End Sub

    ''' <summary>The amount, bank and bran handlers (as SaleOthersAttaGSTBoS.Amounts.vb has them).</summary>
    Public Sub JoinCalc()
        Join("sqt", "TextChanged", AddressOf qt_TextChanged)
        Join("foil", "TextChanged", AddressOf foil_TextChanged)
        Join("oil", "TextChanged", AddressOf oil_TextChanged)
        Join("ffa", "TextChanged", AddressOf ffa_TextChanged)
        Join("net1", "Click", AddressOf net1_Click)
        Join("samt", "Click", AddressOf amt_Click)
        Join("ttax", "Click", AddressOf ttax_Click)
        Join("ttax", "TextChanged", AddressOf ttax_TextChanged)
        Join("net", "Click", AddressOf ttax_Click)
        Join("net", "Leave", AddressOf ttax_Click)
        Join("sless", "Leave", AddressOf less_Leave)
        Join("fAmt", "Click", AddressOf ttax_Click)
        Join("fAmt", "Leave", AddressOf ttax_Click)
        Join("CGSTrat", "Leave", AddressOf ttax_Click)
        Join("CGSTamt", "Click", AddressOf ttax_Click)
        Join("CGSTamt", "TextChanged", AddressOf CGSTamt_TextChanged)
        Join("SGSTamt", "TextChanged", AddressOf CGSTamt_TextChanged)
        Join("net1", "TextChanged", AddressOf ttax_Click)
        Join("state", "TextChanged", AddressOf state_TextChanged)
        Join("SGSTrat", "Leave", AddressOf ttax_Click)
        Join("SGSTamt", "Click", AddressOf ttax_Click)
        Join("oilP", "TextChanged", AddressOf oilP_TextChanged)
        Join("oilR", "TextChanged", AddressOf oilP_TextChanged)
        Join("ffaR", "TextChanged", AddressOf oilP_TextChanged)
        Join("toBan", "Click", AddressOf toBan_Click)
        Join("toBan", "SelectedIndexChanged", AddressOf toBan_SelectedIndexChanged)
        Join("toAcno", "SelectedIndexChanged", AddressOf toAcno_SelectedIndexChanged)
        Join("bal", "Click", AddressOf bal_Click)
        Join("UpdateBran", "Click", AddressOf UpdateBran_Click)
        Join("lessRat", "Leave", AddressOf lessRat_Leave)
        Join("stotAmt", "TextChanged", AddressOf stotAmt_TextChanged)
        Join("bNam", "Click", AddressOf bNam_Click)
        Join("rd22", "Click", AddressOf rd22_Click)
        AddHandler CType(C("dg1"), DataGridView).CellDoubleClick, AddressOf dg1_CellDoubleClick
    End Sub

    ''' <summary>New invoice, refresh, close and export, for a form without its own.</summary>
    Public Sub JoinForm()
        JoinNew()
        Join("Button9", "Click", AddressOf Button9_Click)
        Join("exp_excel", "Click", AddressOf exp_excel_Click)
    End Sub

    ''' <summary>New Invoice and Refresh empty the head and items (after a form's own handler, if any).</summary>
    Public Sub JoinNew()
        Join("new_inv", "Click", AddressOf new_inv_Click)
        Join("cnew", "Click", AddressOf new_inv_Click)
    End Sub

    ''' <summary>Bill prints, bag quantity, buyer pick and Create Ledger, for a form without its own.</summary>
    Public Sub JoinPrints()
        Join("Button5", "Click", AddressOf Button5_Click)
        Join("creaSunCr", "Click", AddressOf Button5_Click)
        Join("Button6", "Click", AddressOf Button6_Click)
        Join("BillSumm", "Click", AddressOf BillSumm_Click)
        Join("Button7", "Click", AddressOf Button7_Click)
        Join("Button1", "Click", AddressOf Button1_Click)
        Join("sBag", "Leave", AddressOf sBag_Leave)
        Join("sTy", "SelectedIndexChanged", AddressOf sTy_SelectedIndexChanged)
        Join("bNam", "TextChanged", AddressOf bNam_TextChanged)
        Join("bNam", "SelectedIndexChanged", AddressOf bNam_SelectedIndexChanged)
    End Sub

    '----- New invoice, save, items -----

    ''' <summary>Empties the entry fields (as the forms' init does) and proposes the next number.</summary>
    Public Sub new_inv_Click(ByVal sender As Object, ByVal e As EventArgs)
        For Each n As String In New String() {"sNo", "toBal", "bal", "CGSTrat", "CGSTamt", "SGSTrat", "SGSTamt", "ttax", "sqt", "stotAmt", "totQ", "vno", "oil", "ffa", "oilP", "oilR", "ffaR", "fAmt", "net", "net1", "srat", "samt", "sless", "gtot", "rOff", "sBag", "fRec"}
            C(n).Text = "0"
        Next
        For Each n As String In New String() {"sTy", "toAcno", "toBan", "gstNo", "bAdd", "tno", "hsn", "comm", "crem"}
            C(n).Text = ""
        Next
        C("rd11").Checked = False : C("rd22").Checked = False : C("rd33").Checked = False
        C("tmod").Text = "By Road"
        C("dg1").DataSource = New DataSet
        C("saveMaster").Visible = True
        Try
            cNo_Click(sender, e)
            adp = New OleDbDataAdapter("select max(" & KeyName & ") from " & MasterTable, cn)
            Dim ds As New DataSet
            adp.Fill(ds, "cha")
            C("cNo").Text = Val(ds.Tables("cha").Rows(0).Item(0).ToString) + 1
        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)
        End Try
    End Sub

    ''' <summary>True when the master row of the number in cNo exists.</summary>
    Public Function MasterExists() As Boolean
        adp = New OleDbDataAdapter("select * from " & MasterTable & " where " & KeyName & "=?", cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(C("cNo").Text))
        Dim ds As New DataSet
        Return adp.Fill(ds, "cha") <> 0
    End Function

    ''' <summary>
    ''' Saves the invoice head with its current totals (Save Invoice / Save Memo), then shows the item
    ''' entry (pur_gb1). The bran figures start at 0 (UpdateBran sets them); VNo stays 0 until the
    ''' invoice is finalized.
    ''' </summary>
    Public Sub saveMaster_Click(ByVal sender As Object, ByVal e As EventArgs)
        If C("cNo").Text.Trim = "" Or C("bNam").Text = "" Then
            MsgBox(" Empty Buyer Name.")
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into " & MasterTable & " values(?,?,?,?,?,?,?,?,0,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'','',0,0,0,0,0,0,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(C("cNo").Text))
            cmd.Parameters.AddWithValue("?", C("cdat").Text)
            For Each n As String In New String() {"bNam", "bAdd", "state", "code", "gstNo", "tno", "lna", "tmod", "supDat", "supPla", "shipTo"}
                cmd.Parameters.AddWithValue("?", C(n).Text)
            Next
            cmd.Parameters.AddWithValue("?", PayMode())
            cmd.Parameters.AddWithValue("?", C("toBan").Text)
            cmd.Parameters.AddWithValue("?", C("toAcno").Text)
            For Each n As String In New String() {"fRec", "sless", "net", "CGSTrat", "CGSTamt", "SGSTrat", "SGSTamt", "ttax", "gtot", "rOff", "fAmt", "sNo"}
                cmd.Parameters.AddWithValue("?", Val(C(n).Text))
            Next
            cmd.Parameters.AddWithValue("?", C("crem").Text)
            cmd.ExecuteNonQuery()
            C("saveMaster").Visible = False
            C("pur_gb1").Visible = True
            If Not C("cNo").Items.Contains(C("cNo").Text) Then C("cNo").Items.Add(C("cNo").Text)
            MsgBox(" Successfully Saved Invoice.")
        Catch ex As Exception
            MsgBox("Invoice Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>Cash, NEFT / RTGS or Credit, as the radio buttons say ("" when none).</summary>
    Public Function PayMode() As String
        If C("rd11").Checked Then Return "Cash"
        If C("rd22").Checked Then Return "NEFT / RTGS"
        If C("rd33").Checked Then Return "Credit"
        Return ""
    End Function

    ''' <summary>Saves the item line (saving the head first when it is new), then shows the items.</summary>
    Public Sub bsave_1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If C("comm").Text = "" Or Val(C("sqt").Text) = 0 Or C("cNo").Text = "" Then
            MsgBox(" Empty Data.")
            Exit Sub
        End If
        If Not MasterExists() Then saveMaster_Click(sender, e)
        If Not MasterExists() Then Exit Sub
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "insert into " & ItemTable & "(" & KeyName & ",Commodity,HSN,KgBag,Bags,Qty,Rate,Amount,BatchNo) values(?,?,?,?,?,?,?,?,'')"
            cmd = New OleDbCommand(st, cn)
            ItemParameters(True)
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Saved Data.")
        Catch ex As Exception
            MsgBox("Item Already Exist. Improper Data." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
        ShowItems()
    End Sub

    ''' <summary>The item line's values: number, commodity, HSN, unit, bags, qty, rate, amount.</summary>
    Private Sub ItemParameters(ByVal keyFirst As Boolean)
        If keyFirst Then
            cmd.Parameters.AddWithValue("?", Val(C("cNo").Text))
            cmd.Parameters.AddWithValue("?", C("comm").Text)
        End If
        cmd.Parameters.AddWithValue("?", C("hsn").Text)
        cmd.Parameters.AddWithValue("?", C("sTy").Text)
        cmd.Parameters.AddWithValue("?", Val(C("sBag").Text))
        cmd.Parameters.AddWithValue("?", Val(C("sqt").Text))
        cmd.Parameters.AddWithValue("?", Val(C("srat").Text))
        cmd.Parameters.AddWithValue("?", Val(C("samt").Text))
    End Sub

    ''' <summary>Update Items: writes the line picked in the grid (same commodity) back.</summary>
    Public Sub updat_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & ItemTable & " set HSN=?,KgBag=?,Bags=?,Qty=?,Rate=?,Amount=? where " & KeyName & "=? and Commodity=?"
            cmd = New OleDbCommand(st, cn)
            ItemParameters(False)
            cmd.Parameters.AddWithValue("?", Val(C("cNo").Text))
            cmd.Parameters.AddWithValue("?", C("comm").Text)
            If cmd.ExecuteNonQuery() = 0 Then MsgBox("Item not found.") Else MsgBox(" Successfully Commodity Updated.")
        Catch ex As Exception
            MsgBox("Wrond Data Input." & ex.ToString)
        Finally
            cn.Close()
        End Try
        ShowItems()
    End Sub

    ''' <summary>Deletes the line picked in the grid (commodity and unit).</summary>
    Public Sub delete_item_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from " & ItemTable & " where " & KeyName & "=? and Commodity=? and KgBag=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(C("cNo").Text))
            cmd.Parameters.AddWithValue("?", C("comm").Text)
            cmd.Parameters.AddWithValue("?", C("sTy").Text)
            If cmd.ExecuteNonQuery() = 0 Then MsgBox("Item not found.") Else MsgBox(" Item Deleted.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
        ShowItems()
    End Sub

    ''' <summary>
    ''' Shows the invoice's items in dg1 and recomputes the totals from them: stotAmt (sum of
    ''' amounts), totQ, net = stotAmt - discount, CGST/SGST at their rates, total tax, gross, round-off
    ''' and the final amount; the invoice head keeps these totals.
    ''' </summary>
    Public Sub ShowItems()
        showItem("select * from " & ItemTable & " where " & KeyName & "=" & Val(C("cNo").Text))
        Dim ds As DataSet = dsDepo
        Dim tq, ta As Double
        For i As Integer = 0 To ds.Tables("cha").Rows.Count - 1
            tq += Val(ds.Tables("cha").Rows(i).Item("Qty").ToString)
            ta += Val(ds.Tables("cha").Rows(i).Item("Amount").ToString)
        Next
        C("totQ").Text = tq
        C("stotAmt").Text = Format(ta, "0.00")
        less_Leave(Nothing, Nothing)
        ttax_Click(Nothing, Nothing)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & MasterTable & " set Discount=?,TaxableAmt=?,CGSTRate=?,CGSTAmt=?,SGSTRate=?,SGSTAmt=?,TotalTax=?,AmtAfterTax=?,RoundOff=?,NetAmt=? where " & KeyName & "=?"
            cmd = New OleDbCommand(st, cn)
            For Each n As String In New String() {"sless", "net", "CGSTrat", "CGSTamt", "SGSTrat", "SGSTamt", "ttax", "gtot", "rOff", "fAmt", "cNo"}
                cmd.Parameters.AddWithValue("?", Val(C(n).Text))
            Next
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>Fills dg1 with the rows of the query ddd (the forms' lists call it); co counts them.</summary>
    Public Sub showItem(ByVal ddd As String)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            r = adp.Fill(dsDepo, "cha")
            C("co").Text = r
            C("dg1").DataSource = dsDepo
            C("dg1").DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    '----- Browse -----

    ''' <summary>The invoice list, read again at each click so that invoices saved since show.</summary>
    Public Sub cNo_Click(ByVal sender As Object, ByVal e As EventArgs)
        FillList("cNo", "select " & KeyName & " from " & MasterTable & " order by " & KeyName)
    End Sub

    ''' <summary>Shows the saved invoice whose number is in cNo: its head, totals and items.</summary>
    Public Sub cNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            adp = New OleDbDataAdapter("select * from " & MasterTable & " where " & KeyName & "=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Val(C("cNo").Text))
            Dim ds As New DataSet
            If adp.Fill(ds, "cha") = 0 Then
                MsgBox("Invoice not found.")
                Exit Sub
            End If
            Dim m As DataRow = ds.Tables("cha").Rows(0)
            C("cdat").Text = m.Item(DateName).ToString
            Dim names() As String = {"bNam", "bAdd", "state", "code", "gstNo", "tno", "vno", "lna", "tmod", "supDat", "supPla", "shipTo"}
            For i As Integer = 0 To names.Length - 1
                C(names(i)).Text = m.Item(i + 2).ToString
            Next
            C("rd11").Checked = m.Item("PayMode").ToString = "Cash"
            C("rd22").Checked = m.Item("PayMode").ToString = "NEFT / RTGS"
            C("rd33").Checked = m.Item("PayMode").ToString = "Credit"
            C("toBan").Text = m.Item("BankName").ToString
            C("toAcno").Text = m.Item("AcNo").ToString
            C("fRec").Text = m.Item("FreightRec").ToString
            C("sless").Text = m.Item("Discount").ToString
            C("CGSTrat").Text = m.Item("CGSTRate").ToString
            C("SGSTrat").Text = m.Item("SGSTRate").ToString
            C("sNo").Text = m.Item("SaudaNo").ToString
            C("crem").Text = m.Item("Remark").ToString
            C("foil").Text = m.Item("Oil").ToString
            C("ffa").Text = m.Item("FFA").ToString
            C("saveMaster").Visible = False
            C("pur_gb1").Visible = True
            ShowItems()
        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)
        End Try
    End Sub

    Public Sub upMemo_Click(ByVal sender As Object, ByVal e As EventArgs)
        Browse("select min(" & KeyName & ") from " & MasterTable & " where " & KeyName & ">?")
    End Sub

    Public Sub downMemo_Click(ByVal sender As Object, ByVal e As EventArgs)
        Browse("select max(" & KeyName & ") from " & MasterTable & " where " & KeyName & "<?")
    End Sub

    ''' <summary>Goes to the invoice that q (next or previous number) finds, if there is one.</summary>
    Private Sub Browse(ByVal q As String)
        adp = New OleDbDataAdapter(q, cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(C("cNo").Text))
        Dim ds As New DataSet
        adp.Fill(ds, "cha")
        If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
            MsgBox("No more Invoice.")
            Exit Sub
        End If
        C("cNo").Text = ds.Tables("cha").Rows(0).Item(0).ToString
        cNo_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    '----- Delete and finalize -----

    ''' <summary>
    ''' Deletes the invoice after a Yes: its postings (the L rows of its voucher in the paying ledger
    ''' and the commodity ledgers, BankItem, Voucher), the stock it took out, its items and head.
    ''' </summary>
    Public Sub cDELETE_Click(ByVal sender As Object, ByVal e As EventArgs)
        If MessageBox.Show(" Confirm Delete Invoice? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        Try
            adp = New OleDbDataAdapter("select * from " & MasterTable & " where " & KeyName & "=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Val(C("cNo").Text))
            Dim dm As New DataSet
            If adp.Fill(dm, "cha") = 0 Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            Dim v As Long = Val(dm.Tables("cha").Rows(0).Item("VNo").ToString)
            Dim dat As String = dm.Tables("cha").Rows(0).Item(DateName).ToString
            Dim di As DataSet = ItemRows()
            If cn.State = ConnectionState.Closed Then cn.Open()
            If v <> 0 Then
                DeletePosting(dm.Tables("cha").Rows(0).Item("Ledger").ToString, v)
                For Each it As DataRow In di.Tables("cha").Rows
                    DeletePosting(it.Item("Commodity").ToString, v)
                    Stock(it.Item("Commodity").ToString, dat, IIf(ReturnPosting, 1, -1) * Val(it.Item("Qty").ToString))
                Next
                Execute("delete from BankItem where VNo=?", v)
                Execute("delete from Voucher where VNo=?", v)
            End If
            Execute("delete from " & ItemTable & " where " & KeyName & "=?", Val(C("cNo").Text))
            Execute("delete from " & MasterTable & " where " & KeyName & "=?", Val(C("cNo").Text))
            MsgBox(" Invoice Deleted.")
            new_inv_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Function ItemRows() As DataSet
        adp = New OleDbDataAdapter("select * from " & ItemTable & " where " & KeyName & "=?", cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(C("cNo").Text))
        Dim di As New DataSet
        adp.Fill(di, "cha")
        Return di
    End Function

    Private Sub Execute(ByVal q As String, ByVal v As Object)
        If cn.State = ConnectionState.Closed Then cn.Open()
        cmd = New OleDbCommand(q, cn)
        cmd.Parameters.AddWithValue("?", v)
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub DeletePosting(ByVal ledger As String, ByVal v As Long)
        Dim id As Integer = LedgerId(ledger)
        If id <> 0 Then Execute("delete from L" & id & " where vNo=?", v)
    End Sub

    ''' <summary>Writes one row (VNo, VDate, DrCr, LName, VType, Debit, Credit, Remark) into L&lt;id&gt;.</summary>
    Private Function Post(ByVal ledger As String, ByVal drcr As String, ByVal other As String, ByVal debit As Double, ByVal credit As Double) As Boolean
        Dim id As Integer = LedgerId(ledger)
        If id = 0 Then
            MsgBox(ledger & " Invalid Ledger. Create New Ledger.")
            Return False
        End If
        If cn.State = ConnectionState.Closed Then cn.Open()
        cmd = New OleDbCommand("insert into L" & id & " values(?,?,?,?,?,?,?,?)", cn)
        cmd.Parameters.AddWithValue("?", CLng(C("vno").Text))
        cmd.Parameters.AddWithValue("?", C("cdat").Text)
        cmd.Parameters.AddWithValue("?", drcr)
        cmd.Parameters.AddWithValue("?", other)
        cmd.Parameters.AddWithValue("?", VoucherType)
        cmd.Parameters.AddWithValue("?", debit)
        cmd.Parameters.AddWithValue("?", credit)
        cmd.Parameters.AddWithValue("?", C("crem").Text)
        cmd.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Adds qn to the Delivered quantity of the day in stock&lt;commodity&gt; (SDate, Opening,
    ''' Received, Delivered, Closing), as the sale challans do; a negative qn gives it back.
    ''' </summary>
    Public Sub Stock(ByVal chh As String, ByVal dat As String, ByVal qn As Double)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            adp = New OleDbDataAdapter("select * from stock" & chh & " where SDate=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dat)
            Dim ds As New DataSet
            If adp.Fill(ds, "cha") = 0 Then
                st = "insert into stock" & chh & " values(?,0,0,?,0)"
            Else
                st = "update stock" & chh & " set Delivered=Delivered+? where SDate=?"
            End If
            cmd = New OleDbCommand(st, cn)
            If ds.Tables("cha").Rows.Count = 0 Then
                cmd.Parameters.AddWithValue("?", dat)
                cmd.Parameters.AddWithValue("?", qn)
            Else
                cmd.Parameters.AddWithValue("?", qn)
                cmd.Parameters.AddWithValue("?", dat)
            End If
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(chh & " has no Opening Balance." & Environment.NewLine & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Finalize: gives the saved invoice a voucher, writes its totals, payment and ledger into the
    ''' head, debits the final amount to the paying ledger lna (Cash, the bank account's ledger for
    ''' NEFT / RTGS, the buyer for Credit; the forms without GST hide the radio buttons and take
    ''' lna as picked), credits each commodity's ledger with its lines' amounts summed (one row a
    ''' commodity: vNo keys the L table), writes the BankItem row for NEFT / RTGS and takes the
    ''' quantities out of stock. A row's tag names the side it is not on (Debit 'Cr', Credit 'Dr'),
    ''' as the program's other postings.
    ''' </summary>
    Public Sub finalS_Click(ByVal sender As Object, ByVal e As EventArgs)
        If Not MasterExists() Then
            MsgBox("Save Invoice first.")
            Exit Sub
        End If
        Dim di As DataSet = ItemRows()
        If di.Tables("cha").Rows.Count = 0 Then
            MsgBox("No Item in Invoice.")
            Exit Sub
        End If
        If Val(C("vno").Text) <> 0 Then
            MsgBox("Invoice already Finalized.")
            Exit Sub
        End If
        If C("rd33").Checked Then C("lna").Text = C("bNam").Text
        If LedgerId(C("lna").Text) = 0 Then
            MsgBox(C("lna").Text & " Invalid Ledger. Create New Ledger.")
            Exit Sub
        End If
        Try
            ShowItems()
            If cn.State = ConnectionState.Closed Then cn.Open()
            adp = New OleDbDataAdapter("select max(vNo) from Voucher", cn)
            Dim dv As New DataSet
            adp.Fill(dv, "cha")
            C("vno").Text = Val(dv.Tables("cha").Rows(0).Item(0).ToString) + 1
            cmd = New OleDbCommand("insert into Voucher values(?,?)", cn)
            cmd.Parameters.AddWithValue("?", CLng(C("vno").Text))
            cmd.Parameters.AddWithValue("?", C("cdat").Text)
            cmd.ExecuteNonQuery()

            st = "update " & MasterTable & " set VNo=?,Ledger=?,PayMode=?,BankName=?,AcNo=? where " & KeyName & "=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", CLng(C("vno").Text))
            cmd.Parameters.AddWithValue("?", C("lna").Text)
            cmd.Parameters.AddWithValue("?", PayMode())
            cmd.Parameters.AddWithValue("?", C("toBan").Text)
            cmd.Parameters.AddWithValue("?", C("toAcno").Text)
            cmd.Parameters.AddWithValue("?", Val(C("cNo").Text))
            cmd.ExecuteNonQuery()

            Dim amt As Double = Val(C("fAmt").Text)
            If ReturnPosting Then
                Post(C("lna").Text, "Dr", di.Tables("cha").Rows(0).Item("Commodity").ToString, 0, amt)
            Else
                Post(C("lna").Text, "Cr", di.Tables("cha").Rows(0).Item("Commodity").ToString, amt, 0)
            End If
            adp = New OleDbDataAdapter("select Commodity,sum(Amount) as Amount,sum(Qty) as Qty from " & ItemTable & " where " & KeyName & "=? group by Commodity", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Val(C("cNo").Text))
            di = New DataSet
            adp.Fill(di, "cha")
            For Each it As DataRow In di.Tables("cha").Rows
                amt = Val(it.Item("Amount").ToString)
                If ReturnPosting Then
                    Post(it.Item("Commodity").ToString, "Cr", C("lna").Text, amt, 0)
                    Stock(it.Item("Commodity").ToString, C("cdat").Text, -Val(it.Item("Qty").ToString))
                Else
                    Post(it.Item("Commodity").ToString, "Dr", C("lna").Text, 0, amt)
                    Stock(it.Item("Commodity").ToString, C("cdat").Text, Val(it.Item("Qty").ToString))
                End If
            Next
            If C("rd22").Checked Then
                If cn.State = ConnectionState.Closed Then cn.Open()
                cmd = New OleDbCommand("insert into BankItem values(?,?,?,?,?)", cn)
                cmd.Parameters.AddWithValue("?", Val(C("idno").Text))
                cmd.Parameters.AddWithValue("?", CLng(C("vno").Text))
                cmd.Parameters.AddWithValue("?", "")
                cmd.Parameters.AddWithValue("?", C("toBan").Text)
                cmd.Parameters.AddWithValue("?", C("cdat").Text)
                cmd.ExecuteNonQuery()
            End If
            MsgBox(" Successfully Finalized Invoice.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    '----- Payment mode, lists -----

    Public Sub rd11_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("PanelBankto").Visible = False
        C("lna").Enabled = True
        C("lna").Text = "Cash"
    End Sub

    Public Sub rd33_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("PanelBankto").Visible = False
        C("lna").Enabled = True
        C("fRec").Enabled = True
        C("lna").Text = C("bNam").Text
    End Sub

    ''' <summary>NEFT / RTGS: a direct sale paid into the bank account picked in the bank panel.</summary>
    Public Sub rd22_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("fRec").Enabled = False
        C("lna").Text = ""
        C("lna").Enabled = False
        C("PanelBankto").Visible = True
        C("bNam").Text = "Direct Sale"
    End Sub

    ''' <summary>Sum of the selected cells of dg1, shown in a message.</summary>
    Public Sub dgSum_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim g As DataGridView = C("dg1")
        Dim t As Double = 0
        For Each c As DataGridViewCell In g.SelectedCells
            t += Val(c.FormattedValue.ToString)
        Next
        MsgBox("No of cells selected=" & g.SelectedCells.Count & Environment.NewLine & "Total = " & t)
    End Sub

    ''' <summary>Items sold in the period (Total Sale in the Period / All Memo).</summary>
    Public Sub totPeri_Click(ByVal sender As Object, ByVal e As EventArgs)
        showItem(ListQuery(""))
    End Sub

    ''' <summary>All Memo: the items of every invoice.</summary>
    Public Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("pur_gb1").Visible = False
        showItem("select ii.*," & DateName & ",Buyer,Vehicle,SaudaNo from " & ItemTable & " ii," & MasterTable & " mm where mm." & KeyName & "=ii." & KeyName & " order by ii." & KeyName)
    End Sub

    ''' <summary>The vehicle list: the vehicles of the saved invoices.</summary>
    Public Sub tno_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim t As String = C("tno").Text
        FillList("tno", "select distinct Vehicle from " & MasterTable & " order by 1")
        C("tno").Text = t
    End Sub

    ''' <summary>The commodity list (Milling and Paddy are not sold), read again at each click.</summary>
    Public Sub comm_Click(ByVal sender As Object, ByVal e As EventArgs)
        FillList("comm", "select Commodity from Commo where Commodity not in('Milling','Paddy') order by Commodity")
    End Sub

    ''' <summary>
    ''' The commodity picked: its rate from its Commo row in srat; the bran quality panel shows for
    ''' a bran (the tax rates stay with the pack type, sTy).
    ''' </summary>
    Public Sub comm_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        adp = New OleDbDataAdapter("select * from Commo where Commodity=?", cn)
        adp.SelectCommand.Parameters.AddWithValue("?", C("comm").Text)
        Dim ds As New DataSet
        If adp.Fill(ds, "cha") = 0 Then
            MsgBox("Invalid Commodity. Create New Commo..")
            Exit Sub
        End If
        C("srat").Text = ds.Tables("cha").Rows(0).Item(1).ToString
        C("PanBran").Visible = C("comm").Text.ToLower.Contains("bran")
    End Sub

    ''' <summary>Create Ledger: the buyer's ledger under Sundry Debtors in LedgerEntry.</summary>
    Public Sub Button5_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim L As New LedgerEntry
        L.rIn.Checked = True
        L.leg.Text = C("bNam").Text
        L.grp.Text = "Sundry Debtors"
        L.updat.Visible = False
        L.Show()
    End Sub

    ''' <summary>Items sold in the period to the buyer in bNam.</summary>
    Public Sub totSeller_Click(ByVal sender As Object, ByVal e As EventArgs)
        showItem(ListQuery(" and Buyer='" & C("bNam").Text.Replace("'", "''") & "'"))
    End Sub

    ''' <summary>Items of the commodity in comm1 sold in the period.</summary>
    Public Sub totType_Click(ByVal sender As Object, ByVal e As EventArgs)
        showItem(ListQuery(" and Commodity='" & C("comm1").Text.Replace("'", "''") & "'"))
    End Sub

    Private Function ListQuery(ByVal cond As String) As String
        C("pur_gb1").Visible = False
        Return "select ii.*," & DateName & ",Buyer,Vehicle,SaudaNo from " & ItemTable & " ii," & MasterTable & " mm where mm." & KeyName & "=ii." & KeyName & " and cdate(" & DateName & ") between cdate('" & C("dp1").Text & "') and cdate('" & C("dp2").Text & "')" & cond & " order by ii." & KeyName
    End Function

    '----- Amounts (the formulas of SaleOthersAttaGSTBoS.Amounts.vb) -----

    Public Sub qt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        C("brQ").Text = Val(C("sqt").Text) / 10
    End Sub

    ''' <summary>Amount = rate x quantity, two decimals.</summary>
    Public Sub amt_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("samt").Text = Format(Val(C("srat").Text) * Val(C("sqt").Text), "0.00")
    End Sub

    ''' <summary>Net = sub-total less the discount amount.</summary>
    Public Sub less_Leave(ByVal sender As Object, ByVal e As EventArgs)
        C("net").Text = Val(C("stotAmt").Text) - Val(C("sless").Text)
    End Sub

    ''' <summary>The discount amount is lessRat % of the amount.</summary>
    Public Sub lessRat_Leave(ByVal sender As Object, ByVal e As EventArgs)
        C("sless").Text = Val(C("samt").Text) * Val(C("lessRat").Text) / 100
    End Sub

    Public Sub stotAmt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        C("net").Text = C("stotAmt").Text
    End Sub

    ''' <summary>CGST and SGST = net x rate / 100 (two decimals), total tax, then the final amount.</summary>
    Public Sub ttax_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("CGSTamt").Text = Format(Val(C("net").Text) * Val(C("CGSTrat").Text) / 100, "0.00")
        C("SGSTamt").Text = Format(Val(C("net").Text) * Val(C("SGSTrat").Text) / 100, "0.00")
        C("ttax").Text = Format(Val(C("CGSTamt").Text) + Val(C("SGSTamt").Text), "0.00")
        ttax_TextChanged(sender, e)
    End Sub

    ''' <summary>Total tax = CGST + SGST amounts (as typed or computed), then the final amount.</summary>
    Public Sub CGSTamt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        C("ttax").Text = Val(C("CGSTamt").Text) + Val(C("SGSTamt").Text)
    End Sub

    ''' <summary>
    ''' Gross = net + tax (two decimals); the final amount is the gross rounded to whole rupees
    ''' (halves to even, as CInt) and rOff = gross - final: 1234.56 gives -0.44 and 1235.
    ''' </summary>
    Public Sub ttax_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim t13 As Double = Format(Val(C("net").Text) + Val(C("ttax").Text), "0.00")
        C("gtot").Text = t13
        C("rOff").Text = Format(t13 - CInt(t13), "0.00")
        C("fAmt").Text = t13 - Val(C("rOff").Text)
    End Sub

    Public Sub foil_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        C("oil").Text = Format(Val(C("foil").Text) - 0.5, "0.000")
    End Sub

    ''' <summary>Oil premium or rebate: quantity x rate x (oil - 23) / 23, whole rupees.</summary>
    Public Sub oil_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim v As Single = (Val(C("brQ").Text) * Val(C("srat").Text) * 10 * (Val(Format(Val(C("oil").Text), "0.00")) - 23)) / 23
        Dim sv As Integer = v
        C("oilP").Text = IIf(v > 0, sv, 0)
        C("oilR").Text = IIf(v < 0, Math.Abs(sv), 0)
        oilP_TextChanged(sender, e)
    End Sub

    ''' <summary>FFA rebate: amount x (ffa - 4) / 100 from 4 up, whole rupees.</summary>
    Public Sub ffa_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Single = Val(Format(Val(C("ffa").Text), "0.00"))
        Dim sv As Integer = 0
        If f >= 4 Then sv = CSng(Val(C("samt").Text) * (f - 4) / 100)
        C("ffaR").Text = sv
        oilP_TextChanged(sender, e)
    End Sub

    Public Sub net1_Click(ByVal sender As Object, ByVal e As EventArgs)
        oil_TextChanged(sender, e)
        ffa_TextChanged(sender, e)
    End Sub

    Public Sub oilP_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        C("net1").Text = Val(C("oilP").Text) - Val(C("oilR").Text) - Val(C("ffaR").Text)
    End Sub

    ''' <summary>Writes the bran quality figures into the invoice head (as SaleOthersAttaGSTBoS does).</summary>
    Public Sub UpdateBran_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "update " & MasterTable & " set Oil=?,FFA=?,OilPrem=?,OilRebate=?,FFARebate=?,NetAmount=?,Remark=? where " & KeyName & "=?"
            cmd = New OleDbCommand(st, cn)
            For Each n As String In New String() {"foil", "ffa", "oilP", "oilR", "ffaR", "net"}
                cmd.Parameters.AddWithValue("?", CDbl(C(n).Text))
            Next
            cmd.Parameters.AddWithValue("?", C("tmod").Text)
            cmd.Parameters.AddWithValue("?", CDbl(C("cNo").Text))
            cmd.ExecuteNonQuery()
            C("net").Text = CDbl(C("samt").Text) + CDbl(C("ttax").Text) + CDbl(C("net1").Text)
            C("fAmt").Text = C("net").Text
            MsgBox(" Successfully Commodity Updated.")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim g As DataGridView = C("dg1")
        If e.RowIndex < 0 Or e.RowIndex = g.RowCount - 1 Then
            MsgBox("Selection is wrong. Double click on cell")
            Exit Sub
        End If
        Dim names() As String = {"cNo", "comm", "hsn", "sTy", "sBag", "sqt", "srat", "samt"}
        ' A return form lists the original invoice's items (Invoice first): its own number stays.
        For i As Integer = IIf(g.Columns(0).Name = KeyName, 0, 1) To 7
            C(names(i)).Text = g.Rows(e.RowIndex).Cells(i).Value.ToString
        Next
    End Sub

    '----- Bank -----

    ''' <summary>The bank list, read again at each click so that banks added since show.</summary>
    Public Sub toBan_Click(ByVal sender As Object, ByVal e As EventArgs)
        FillList("toBan", "select distinct BName from BankMaster order by 1")
    End Sub

    Public Sub toBan_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            adp = New OleDbDataAdapter("select * from BankMaster where BName=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", C("toBan").Text)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox("Wrong Bank Name.")
                Exit Sub
            End If
            C("toAcno").Items.Clear()
            For i As Integer = 0 To r - 1
                C("toAcno").Items.Add(ds.Tables("cha").Rows(i).Item(5).ToString)
            Next
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    ''' <summary>
    ''' The account picked: bank id, type (OD or C/A), its ledger "Bank-OD, AcNo" in lna and the
    ''' ledger's balance up to the invoice date in toBal, with the final amount added in bal.
    ''' </summary>
    Public Sub toAcno_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        adp = New OleDbDataAdapter("select * from BankMaster where BName=? and AcNo=?", cn)
        adp.SelectCommand.Parameters.AddWithValue("?", C("toBan").Text)
        adp.SelectCommand.Parameters.AddWithValue("?", C("toAcno").Text)
        Dim ds As New DataSet
        If adp.Fill(ds, "cha") = 0 Then
            MsgBox("Bnak Data Not Valid.")
            Exit Sub
        End If
        C("idno").Text = ds.Tables("cha").Rows(0).Item(0).ToString
        Dim ty As String = ds.Tables("cha").Rows(0).Item(2).ToString
        If ty = "OD" Then C("rd1").Checked = True Else C("rd2").Checked = True
        C("lna").Text = C("toBan").Text + "-" + ty + ", " + C("toAcno").Text
        Try
            Dim lid As Integer = LedgerId(C("lna").Text)
            If lid = 0 Then
                MsgBox("Invalid Ledger.")
                Exit Sub
            End If
            adp = New OleDbDataAdapter("select * from Ledger where Lname=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", C("lna").Text)
            Dim dl As New DataSet
            adp.Fill(dl, "cha")
            Dim ob As Double = Val(dl.Tables("cha").Rows(0).Item(8).ToString) - Val(dl.Tables("cha").Rows(0).Item(9).ToString)
            adp = New OleDbDataAdapter("select * from L" & lid & " where cdate(VDate) <= cdate(?)", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", C("cdat").Text)
            Dim dr As New DataSet
            r = adp.Fill(dr, "cha")
            For i As Integer = 0 To r - 1
                ob += Val(dr.Tables("cha").Rows(i).Item(5).ToString) - Val(dr.Tables("cha").Rows(i).Item(6).ToString)
            Next
            C("toBal").Text = ob
            bal_Click(sender, e)
        Catch ex As Exception
            MsgBox("Error." + ex.ToString)
        End Try
    End Sub

    Public Sub bal_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("bal").Text = Val(C("toBal").Text) + Val(C("fAmt").Text)
    End Sub

    Public Sub state_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If C("state").Text <> "Direct Sale" Then C("lna").Text = C("state").Text
    End Sub

    Public Sub bNam_Click(ByVal sender As Object, ByVal e As EventArgs)
        FillList("bNam", "select LName from Ledger order by ucase(LName)")
    End Sub

    '----- Buyer, bags, prints (as SaleOthersAttaGST.BillPrints.vb does them) -----

    Public Sub bNam_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        If C("bNam").Text <> "Direct Sale" Then C("lna").Text = C("bNam").Text
    End Sub

    ''' <summary>
    ''' The buyer picked: address from the ledger (else state, code and GSTIN of the buyer's earlier
    ''' invoice) and the buyer's open sauda covering the invoice date in sNo (0 when none).
    ''' </summary>
    Public Sub bNam_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            adp = New OleDbDataAdapter("select * from Ledger where Lname=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", C("bNam").Text)
            Dim ds As New DataSet
            If adp.Fill(ds, "cha") = 0 Then
                MsgBox(" Invalid Seller Data.")
                C("bAdd").Text = ""
                Exit Sub
            End If
            C("bAdd").Text = ds.Tables("cha").Rows(0).Item(6).ToString
            adp = New OleDbDataAdapter("select * from " & MasterTable & " where Buyer=?", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", C("bNam").Text)
            ds = New DataSet
            If adp.Fill(ds, "cha") <> 0 Then
                If C("bAdd").Text = "" Then C("bAdd").Text = ds.Tables("cha").Rows(0).Item(3).ToString
                C("state").Text = ds.Tables("cha").Rows(0).Item(4).ToString
                C("code").Text = ds.Tables("cha").Rows(0).Item(5).ToString
                C("gstNo").Text = ds.Tables("cha").Rows(0).Item(6).ToString
            End If
            adp = New OleDbDataAdapter("select * from SaudaSaleMaster where Buyer=? and Status='Valid' and cdate(?) between cdate(SaudaDate) and cdate(ValidityDate) order by SaudaNo", cn)
            adp.SelectCommand.Parameters.AddWithValue("?", C("bNam").Text)
            adp.SelectCommand.Parameters.AddWithValue("?", C("cdat").Text)
            ds = New DataSet
            If adp.Fill(ds, "cha") > 0 Then C("sNo").Text = ds.Tables("cha").Rows(0).Item(0).ToString Else C("sNo").Text = 0
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>Bags of the pack type give the quantity; the rate is the sauda's (0 without one).</summary>
    Public Sub sBag_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim k As Integer = Array.IndexOf(PackTypes, C("sTy").Text)
        If k < 0 Then Exit Sub
        C("sqt").Text = Val(C("sBag").Text) * PackKg(k)
        adp = New OleDbDataAdapter("select * from SaudaSaleItem where SaudaNo=?", cn)
        adp.SelectCommand.Parameters.AddWithValue("?", Val(C("sNo").Text))
        Dim ds As New DataSet
        If adp.Fill(ds, "cha") <> 0 Then C("srat").Text = Val(ds.Tables("cha").Rows(0).Item(6).ToString) Else C("srat").Text = 0
    End Sub

    ''' <summary>Without GST the tax rates stay 0 for every pack type.</summary>
    Public Sub sTy_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        C("CGSTrat").Text = 0
        C("SGSTrat").Text = 0
    End Sub

    ''' <summary>
    ''' Fills PrintTable with the invoices of the period (one padded row each; with items when
    ''' withItems) and opens RepotPRINT with report type ty; "BillGst" keeps taxed invoices only.
    ''' </summary>
    Public Sub PrintBills(ByVal ty As String, ByVal withItems As Boolean)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd = New OleDbCommand("delete from " & PrintTable, cn)
            cmd.ExecuteNonQuery()
            If withItems Then
                st = "insert into " & PrintTable & " select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from " & ItemTable & " ii," & MasterTable & " mm where cdate(" & DateName & ") between cdate(?) and cdate(?) AND mm." & KeyName & "=ii." & KeyName
            Else
                st = "insert into " & PrintTable & " select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bags, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from " & MasterTable & " where cdate(" & DateName & ") between cdate(?) and cdate(?)"
            End If
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", C("dp1").Text)
            cmd.Parameters.AddWithValue("?", C("dp2").Text)
            cmd.ExecuteNonQuery()
            cmd = New OleDbCommand("update " & PrintTable & " set Note1=?,Note2=?&Format(" & KeyName & ",'0000')", cn)
            cmd.Parameters.AddWithValue("?", C("dp1").Text & "  To  " & C("dp2").Text)
            cmd.Parameters.AddWithValue("?", C("LA1").Text)
            cmd.ExecuteNonQuery()
            If ty = "BillGst" Then
                cmd = New OleDbCommand("delete from " & PrintTable & " where CGSTAmt=0 and SGSTAmt=0", cn)
                cmd.ExecuteNonQuery()
            End If
            Type = ty
            stPrint = "Select * from " & PrintTable & " order by " & KeyName
            Dim RPT As New RepotPRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub Button6_Click(ByVal sender As Object, ByVal e As EventArgs)
        PrintBills("BillGst", False)
    End Sub

    Public Sub BillSumm_Click(ByVal sender As Object, ByVal e As EventArgs)
        PrintBills("BillSumm", False)
    End Sub

    Public Sub Button7_Click(ByVal sender As Object, ByVal e As EventArgs)
        PrintBills("BillDet", True)
    End Sub

    ''' <summary>
    ''' Print Invoice: the invoice's rows into PrintTable with the amount in words ("INR ... Only.")
    ''' in Note1 and the bill number (LA1 and four digits) in Note2, shown by CashMemo_PRINT's
    ''' three copies without GST (PrintFlag 2).
    ''' </summary>
    Public Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            cmd = New OleDbCommand("delete from " & PrintTable, cn)
            cmd.ExecuteNonQuery()
            st = "insert into " & PrintTable & " select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from " & ItemTable & " ii," & MasterTable & " mm where mm." & KeyName & "=? AND mm." & KeyName & "=ii." & KeyName
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(C("cNo").Text))
            cmd.ExecuteNonQuery()
            w = ""
            If C("fAmt").Text = "0" Then Exit Sub
            NumberInWords(Int(Val(C("fAmt").Text)))
            cmd = New OleDbCommand("update " & PrintTable & " set Note1=?,Note2=?", cn)
            cmd.Parameters.AddWithValue("?", "INR " & w & " Only.")
            cmd.Parameters.AddWithValue("?", C("LA1").Text & Format(Val(C("cNo").Text), "0000"))
            cmd.ExecuteNonQuery()
            Type = "salebill"
            stPrint = "select * from " & PrintTable
            PrintFlag = 2
            Dim RPT As New CashMemo_PRINT
            RPT.Show()
        Catch ex As Exception
            MsgBox(" Database error:" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    '----- Close, export -----

    Public Sub Button9_Click(ByVal sender As Object, ByVal e As EventArgs)
        F.Close()
    End Sub

    ''' <summary>dg1 to report.xls in the working folder (headers in row 1), then opens it in Excel.</summary>
    Public Sub exp_excel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim g As DataGridView = C("dg1")
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWB As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
        Try
            xlWB = xlApp.Workbooks.Add(System.Reflection.Missing.Value)
            Dim xlWs As Microsoft.Office.Interop.Excel.Worksheet = xlWB.Sheets("sheet1")
            For i As Integer = 0 To g.ColumnCount - 1
                xlWs.Cells(1, i + 1) = g.Columns(i).HeaderText
            Next
            For i As Integer = 0 To g.RowCount - 2
                For j As Integer = 0 To g.ColumnCount - 1
                    xlWs.Cells(i + 2, j + 1) = g(j, i).Value.ToString
                Next
            Next
            xlWs.SaveAs(reportPath)
        Finally
            If xlWB IsNot Nothing Then xlWB.Close(False)
            xlApp.Quit()
        End Try
        MsgBox("You can find the file " & reportPath)
        Try
            System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
