Imports System.Data.OleDb
Imports Microsoft.Office.Interop

''' <summary>
''' What the sauda contract forms share: SaudaPur (purchase) and SaudaSale (sale) each make one
''' (New SaudaBook(Me, master, item, party, dateName, group)) and call it from their handlers.
''' Both forms carry the same controls under the same names (rNo, rdat, rDatS, rDatV, rBuy, bro,
''' cdRate, broRat, rrem, L1, pur_gb1, comm, comm1, hsn, sTy, sBag, sqt, srat, samt, dg1, co, dp1),
''' so the code here finds a control by its name (C("rNo")) and works on the form's own tables:
'''   MasterTable  SaudaPurMaster / SaudaSaleMaster (SaudaNo, SaudaDate, the date, ValidityDate,
'''                the party, Broker, CDRate, Status, BroPerQtl, Remark)
'''   ItemTable    SaudaPurItem / SaudaSaleItem (SaudaNo, Commodity, HSN, BagType, Bag, Qty, Rate, Amount)
'''   PartyName    the master's party column: Seller / Buyer
'''   DateName     the master's second date: ReceiveDate / DespatchDate
'''   PartyGroup   the ledger group of the parties: Sundry Creditors / Sundry Debtors
''' </summary>
Public Class SaudaBook
    ' The sauda form served.
    Public F As Form
    Public MasterTable As String
    Public ItemTable As String
    Public PartyName As String
    Public DateName As String
    Public PartyGroup As String

    Public Sub New(ByVal f As Form, ByVal master As String, ByVal item As String, ByVal party As String, ByVal dateName As String, ByVal group As String)
        Me.F = f
        MasterTable = master
        ItemTable = item
        PartyName = party
        Me.DateName = dateName
        PartyGroup = group
    End Sub

    ''' <summary>The form's control of this name (searched in all panels).</summary>
    Public Function C(ByVal n As String) As Control
        Return F.Controls.Find(n, True)(0)
    End Function

    Private Function Box(ByVal n As String) As ComboBox
        Return C(n)
    End Function

    Private ReadOnly Property dg1() As DataGridView
        Get
            Return C("dg1")
        End Get
    End Property

    ' Fills the list n with the first column of query q.
    Private Sub FillList(ByVal n As String, ByVal q As String)
        st = q
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        Box(n).Items.Clear()
        For p As Integer = 0 To r - 1
            Box(n).Items.Add(ds1.Tables("cha").Rows(p).Item(0).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Fills the party, broker (the form's bro_Click), commodity and sauda number lists and
    ''' proposes the next sauda number.
    ''' </summary>
    Public Sub Load(ByVal sender As Object, ByVal e As EventArgs, ByVal bro_Click As EventHandler)
        Try
            rBuy_Click(sender, e)
            bro_Click(sender, e)
            FillList("comm", "select Commodity from commo order by Commodity")
            FillList("comm1", "select Commodity from commo order by Commodity")
            cnew_Click(sender, e)
        Catch ex As Exception
            MsgBox("  Database Read Error " + ex.ToString)
        End Try
    End Sub

    ''' <summary>Lists the sauda numbers and sets rNo to the highest plus one.</summary>
    Public Sub cnew_Click(ByVal sender As Object, ByVal e As EventArgs)
        FillList("rNo", "select SaudaNo from " & MasterTable & " order by SaudaNo")
        st = "select max(SaudaNo) from " & MasterTable
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            C("rNo").Text = 1
        Else
            C("rNo").Text = ds1.Tables("cha").Rows(0).Item(0) + 1
        End If
        C("rBuy").Text = ""
        C("bro").Text = ""
        C("broRat").Text = "0"
        C("rrem").Text = ""
        C("L1").Text = "Status"
        C("comm").Text = ""
        C("sBag").Text = "0"
        C("sqt").Text = "1"
        C("srat").Text = "0"
        C("samt").Text = "0"
        C("pur_gb1").Visible = False
        dg1.DataSource = New DataSet
    End Sub

    ''' <summary>Saves the sauda's master row (status Valid) and opens the item group.</summary>
    Public Sub saveMaster_Click(ByVal sender As Object, ByVal e As EventArgs)
        If C("rNo").Text.Trim = "" Or C("rBuy").Text = "" Then
            MsgBox(" Empty Field Data.")
            Return
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "insert into " & MasterTable & " values(?,?,?,?,?,?,?,'Valid',?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(C("rNo").Text))
            AddMasterFields()
            cmd.ExecuteNonQuery()
            C("L1").Text = "Valid"
            C("pur_gb1").Visible = True
            MsgBox(" Successfully Saved Data.")
        Catch ex As Exception
            MsgBox("Sauda Already Exist." & Environment.NewLine & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ' The master's fields after SaudaNo, as both the insert and the update take them.
    Private Sub AddMasterFields()
        cmd.Parameters.AddWithValue("?", C("rdat").Text)
        cmd.Parameters.AddWithValue("?", C("rDatS").Text)
        cmd.Parameters.AddWithValue("?", C("rDatV").Text)
        cmd.Parameters.AddWithValue("?", C("rBuy").Text.Trim)
        cmd.Parameters.AddWithValue("?", C("bro").Text.Trim)
        cmd.Parameters.AddWithValue("?", Val(C("cdRate").Text))
        cmd.Parameters.AddWithValue("?", Val(C("broRat").Text))
        cmd.Parameters.AddWithValue("?", C("rrem").Text)
    End Sub

    ''' <summary>Saves one item (commodity, bags, quantity in kg, rate per kg, amount).</summary>
    Public Sub bsave_1_Click(ByVal sender As Object, ByVal e As EventArgs)
        If C("comm").Text = "" Or C("sqt").Text = "" Or C("rNo").Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        srat_Leave(sender, e)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "insert into " & ItemTable & " values(?,?,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(C("rNo").Text))
            cmd.Parameters.AddWithValue("?", C("comm").Text)
            cmd.Parameters.AddWithValue("?", C("hsn").Text)
            cmd.Parameters.AddWithValue("?", C("sTy").Text)
            cmd.Parameters.AddWithValue("?", Val(C("sBag").Text))
            cmd.Parameters.AddWithValue("?", Val(C("sqt").Text))
            cmd.Parameters.AddWithValue("?", Val(C("srat").Text))
            cmd.Parameters.AddWithValue("?", Val(C("samt").Text))
            cmd.ExecuteNonQuery()
            MsgBox(" Successfully Saved Data.")
            ShowItems()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ' The items of the sauda in rNo.
    Private Sub ShowItems()
        showItem("select * from " & ItemTable & " where SaudaNo=?", Val(C("rNo").Text))
    End Sub

    Public Sub delete_item_Click(ByVal sender As Object, ByVal e As EventArgs)
        If C("comm").Text = "" Or C("rNo").Text = "" Then
            MsgBox(" Empty Data.")
            Return
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from " & ItemTable & " where SaudaNo=? and Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", Val(C("rNo").Text))
            cmd.Parameters.AddWithValue("?", C("comm").Text)
            cmd.ExecuteNonQuery()
            MsgBox(" Item Deleted.")
            ShowItems()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>Writes the fields back to the sauda's master row; L1 holds its status.</summary>
    Public Sub cupdat_Click(ByVal sender As Object, ByVal e As EventArgs)
        If C("rNo").Text.Trim = "" Or C("rBuy").Text = "" Then
            MsgBox(" Empty Field Data.")
            Return
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update " & MasterTable & " set SaudaDate=?," & DateName & "=?,ValidityDate=?," & PartyName & "=?,Broker=?,CDRate=?,BroPerQtl=?,Remark=? where SaudaNo=?"
            cmd = New OleDbCommand(st, cn)
            AddMasterFields()
            cmd.Parameters.AddWithValue("?", Val(C("rNo").Text))
            r = cmd.ExecuteNonQuery()
            If r = 0 Then
                MsgBox(" Invalid Sauda No.")
            Else
                MsgBox(" Successfully Updated.")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Public Sub cdele_Click(ByVal sender As Object, ByVal e As EventArgs)
        If MessageBox.Show(" Confirm Delete Sauda? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            For Each t As String In New String() {ItemTable, MasterTable}
                st = "delete from " & t & " where SaudaNo=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", Val(C("rNo").Text))
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Deleted.")
            cnew_Click(sender, e)
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>Shows the sauda in rNo: its master row in the fields and its items in dg1.</summary>
    Public Sub rNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            st = "select * from " & MasterTable & " where SaudaNo=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", Val(C("rNo").Text))
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox(" Invalid Sauda No.")
                Exit Sub
            End If
            ' The master's columns 1 to 9 in order.
            Dim n() As String = {"rdat", "rDatS", "rDatV", "rBuy", "bro", "cdRate", "L1", "broRat", "rrem"}
            For i As Integer = 0 To n.Length - 1
                C(n(i)).Text = ds.Tables("cha").Rows(0).Item(i + 1).ToString
            Next
            C("pur_gb1").Visible = True
            ShowItems()
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        End Try
    End Sub

    ''' <summary>upMemo (+1) and downMemo (-1): the next or previous sauda number.</summary>
    Public Sub Browse(ByVal sender As Object, ByVal e As EventArgs, ByVal stp As Integer)
        C("rNo").Text = Val(C("rNo").Text) + stp
        rNo_SelectedIndexChanged(sender, e)
    End Sub

    ''' <summary>A double click on a list row opens the sauda whose number is in its first cell.</summary>
    Public Sub dg1_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            If e.RowIndex < 0 Or e.RowIndex = dg1.RowCount - 1 Then Exit Sub
            ' The row is read before the sauda is shown, which binds dg1 to its items.
            Dim cm As Object = If(dg1.ColumnCount > 1, dg1.Rows(e.RowIndex).Cells(1).Value, Nothing)
            C("rNo").Text = dg1.Rows(e.RowIndex).Cells(0).Value.ToString
            rNo_SelectedIndexChanged(sender, e)
            If cm IsNot Nothing Then
                C("comm").Text = cm.ToString
            End If
        Catch ex As Exception
            MsgBox("Check Selection." & ex.ToString)
        End Try
    End Sub

    ''' <summary>Lists the parties (the ledgers of PartyGroup).</summary>
    Public Sub rBuy_Click(ByVal sender As Object, ByVal e As EventArgs)
        FillList("rBuy", "select Lname from Ledger where gname='" & PartyGroup & "' order by 1")
    End Sub

    Public Sub creaSunCr_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lch As New LedgerEntry
        lch.rLi.Checked = True
        lch.leg.Text = C("rBuy").Text
        lch.grp.Text = PartyGroup
        lch.updat.Visible = False
        lch.remov.Visible = False
        lch.Show()
    End Sub

    ''' <summary>The amount is quantity in kg times rate per kg: 2500 kg at 21.5 gives 53750.00.</summary>
    Public Sub srat_Leave(ByVal sender As Object, ByVal e As EventArgs)
        C("samt").Text = Format(Val(C("sqt").Text) * Val(C("srat").Text), "0.00")
    End Sub

    ''' <summary>The select of the sauda lists: every item with its master's fields.</summary>
    Public Function Listing() As String
        Return "select ii.*,SaudaDate,Broker,BroPerQtl," & PartyName & ",CDRate," & DateName & ",ValidityDate,Status  from " & ItemTable & " ii," & MasterTable & " mm where mm.SaudaNo=ii.SaudaNo"
    End Function

    ''' <summary>The saudas whose receive (despatch) date is the start date.</summary>
    Public Sub Button8_Click(ByVal sender As Object, ByVal e As EventArgs)
        C("pur_gb1").Visible = False
        st = Listing() & " and cdate(" & DateName & ")=cdate(?) order by ii.SaudaNo"
        showItem(st, C("dp1").Text)
    End Sub

    ''' <summary>
    ''' Binds the query's rows to dg1 and shows their count. The query's ? take the values given.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String, ByVal ParamArray pars() As Object)
        Try
            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            For Each v As Object In pars
                adp.SelectCommand.Parameters.AddWithValue("?", v)
            Next
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            C("co").Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub

    Public Sub dgSum_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim cellCount As Integer = dg1.GetCellCount(DataGridViewElementStates.Selected)
        If cellCount > 0 Then
            Try
                Dim sb As New System.Text.StringBuilder
                Dim total As Double = 0
                For i As Integer = 0 To cellCount - 1
                    sb.Append("Item " & (i + 1) & " : " & dg1.SelectedCells(i).Value.ToString())
                    total = total + CDbl(dg1.SelectedCells(i).Value.ToString())
                    sb.Append(System.Environment.NewLine)
                Next
                sb.Append("Total:" & "(" & cellCount & ")" & " = " & Format(total, "0.00000"))
                Dim sr As New Sum_Display()
                sr.t1.Text = sb.ToString()
                sr.Text = "Selected Cells Values."
                sr.Show()
            Catch
                MsgBox("Invalid Data.")
            End Try
        End If
    End Sub

    Public Sub exp_excel_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim ObjExcel As Excel.ApplicationClass = Nothing
        Dim ObjBook As Excel.Workbook = Nothing
        Try
            Dim missvalue As Object = System.Reflection.Missing.Value
            ObjExcel = New Excel.ApplicationClass
            ObjBook = ObjExcel.Workbooks.Add(missvalue)
            Dim ObjSheet As Excel.Worksheet = ObjBook.Sheets("sheet1")
            For j As Integer = 0 To dg1.ColumnCount - 1
                ObjSheet.Cells(1, j + 1) = dg1.Columns(j).HeaderText
            Next
            For i As Integer = 0 To dg1.RowCount - 2
                For j As Integer = 0 To dg1.ColumnCount - 1
                    ObjSheet.Cells(i + 2, j + 1) = dg1.Item(j, i).Value.ToString
                Next
            Next
            Dim reportPath As String = System.IO.Path.GetFullPath("report.xls")
            ObjSheet.SaveAs(reportPath)
            ObjBook.Close()
            ObjExcel.Quit()
            ObjExcel = Nothing
            MsgBox("You can find the file " & reportPath)
            System.Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
        Catch ex As Exception
            If ObjExcel IsNot Nothing Then
                Try
                    If ObjBook IsNot Nothing Then ObjBook.Close(False)
                    ObjExcel.Quit()
                Catch
                End Try
            End If
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub
End Class
