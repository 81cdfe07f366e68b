' Builds and shows sauda reports on a form. Two handlers rebuild the scratch table SaudaPurTemp:
' one for a single commodity and one for every Valid sauda. Each inserts one row per SaudaNo and
' commodity with its summed quantity and amount, then looks up deliveries in WheatMaster and
' writes them into numbered date and quantity columns, plus the received and due totals.
' showItemSouda then binds the table to the grid and sums two of its columns. All methods share
' the form-level connection cn and the fields st, cmd, adp, ds1, dsDepo and r, which each step
' overwrites, so one result must be read before the next query is issued.
Imports System.Data.OleDb
Partial Public Class SaudaPur
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds SaudaPurTemp for the commodity typed in comm1 and shows it; the connection opened
    ''' here is closed in Finally whatever happens.
    ''' </summary>
    Private Sub totType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totType.Click
        Try

            ' An empty commodity is rejected before the connection is opened, so the temp table is
            ' left as it was.
            If comm1.Text = "" Then
                MsgBox(" Empty Commodity.")
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()

            'First Delete Temp File
            st = "delete from SaudaPurTemp"

            ' Clearing the rows first keeps an earlier report out of this one; numbered columns
            ' added on earlier runs remain in the table and stay empty for rows that have fewer
            ' deliveries.
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' show the commo

            st = "select Commodity from commo where Commodity=? order by 1"
            ' Matching against the commo table means a commodity not listed there yields no rows
            ' and an empty report rather than an error; the loop then uses the stored spelling,
            ' not the typed text.
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm1.Text)
            Dim ds As New DataSet
            Dim i As Integer = adp.Fill(ds, "cha")
            For p = 0 To i - 1
                Dim comm As String = CType(ds.Tables("cha").Rows(p).Item(0).ToString, String)


                ' show item
                st = "select ii.SaudaNo, SaudaDate, ReceiveDate, ValidityDate, Seller, CDRate, Commodity, sum(Qty), sum(Amount)  from SaudaPurItem ii,SaudaPurMaster mm where mm.SaudaNo=ii.SaudaNo and Commodity=? and  Status='Valid' group by ii.SaudaNo,Commodity,SaudaDate,ReceiveDate,ValidityDate,Seller,CDRate order by cdate(ReceiveDate),ii.SaudaNo"
                ' Gives one row per SaudaNo and commodity among Valid saudas, with Qty and Amount
                ' summed over that sauda's items; the master fields sit in the GROUP BY so they
                ' can be selected, and rows come ordered by ReceiveDate read as a date.
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@Commodity", comm)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                For o = 0 To r - 1
                    ' Columns are read by their position in the SELECT list, so reordering it
                    ' means changing these indexes; an empty numeric cell fails its conversion and
                    ' ends the whole report in the Catch.
                    Dim SaudaNo As Integer = CType(ds1.Tables("cha").Rows(o).Item(0).ToString, String)
                    Dim SaudaDate As String = CType(ds1.Tables("cha").Rows(o).Item(1).ToString, String)
                    Dim ReceiveDate As String = CType(ds1.Tables("cha").Rows(o).Item(2).ToString, String)
                    Dim ValidityDate As String = CType(ds1.Tables("cha").Rows(o).Item(3).ToString, String)
                    ' Broker holds the Seller column, which is matched against
                    ' WheatMaster.Supplier below.
                    Dim Broker As String = CType(ds1.Tables("cha").Rows(o).Item(4).ToString, String)
                    Dim BroPerQtl As Single = CType(ds1.Tables("cha").Rows(o).Item(5).ToString, Single)
                    Dim Commodity As String = comm
                    Dim Quantity As Single = CType(ds1.Tables("cha").Rows(o).Item(7).ToString, Single)
                    Dim Amount As Double = CType(ds1.Tables("cha").Rows(o).Item(8).ToString, Double)
                    ' SaudaNo and the two totals go into the SQL text as strings, while the text
                    ' fields use ? placeholders; OleDb fills these by position, so the Add calls
                    ' must stay in this order.
                    st = "INSERT INTO SaudaPurTemp(SaudaNo,SaudaDate,ReceiveDate,ValidityDate,Seller,Commodity,SaudaQty,SaudaAmount) VALUES(" & SaudaNo & ",?,?,?,?,?," & Quantity & "," & Amount & ")"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SaudaDate", SaudaDate)
                    cmd.Parameters.AddWithValue("@ReceiveDate", ReceiveDate)
                    cmd.Parameters.AddWithValue("@ValidityDate", ValidityDate)
                    cmd.Parameters.AddWithValue("@Seller", Broker)
                    cmd.Parameters.AddWithValue("@Commodity", Commodity)
                    cmd.ExecuteNonQuery()

                    ' Deliveries are the WheatMaster rows whose Supplier is this seller and that
                    ' have the same SaudaNo and commodity, summed per BILL_Dat, so each bill date
                    ' gives one row.
                    st = "select  BILL_Dat, sum(Qty) from WheatMaster where Supplier=? and SaudaNo=" & SaudaNo & " and Commodity=?  group by BILL_Dat"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@Supplier", Broker)
                    adp.SelectCommand.Parameters.AddWithValue("@Commodity", Commodity)
                    dsDepo = New DataSet
                    Dim k As Integer = adp.Fill(dsDepo, "cha")
                    ' opq accumulates the delivered quantity across all bill dates of this sauda.
                    Dim opq As Double = 0
                    For s = 0 To k - 1
                        Dim deliverydate As String = CType(dsDepo.Tables("cha").Rows(s).Item(0).ToString, String)
                        Dim DeliveryQuantity As Double = CType(dsDepo.Tables("cha").Rows(s).Item(1).ToString, Double)
                        opq = opq + DeliveryQuantity


                        ' Each delivery date gets its own numbered column pair: the first date
                        ' fills ReceiveDate1 and Qty1, the second fills ReceiveDate2 and Qty2, and
                        ' so on. A missing pair is added to SaudaPurTemp first (the dashboards
                        ' drop the numbered columns).
                        Try
                            ' The ALTER fails when the column already exists from an earlier row
                            ' or run; the empty Catch swallows that failure so the update can
                            ' proceed.
                            st = "Alter table SaudaPurTemp ADD COLUMN ReceiveDate" & (s + 1) & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN Qty" & (s + 1) & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        ' The update targets the row just inserted, found by SaudaNo and
                        ' commodity; for example, the third bill date of a sauda writes
                        ' ReceiveDate3 and Qty3.
                        st = "update SaudaPurTemp set ReceiveDate" & (s + 1) & "=?, Qty" & (s + 1) & "=" & DeliveryQuantity & _
                        "  where  SaudaNo=" & SaudaNo & " and Commodity=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@ReceiveDate", deliverydate)
                        cmd.Parameters.AddWithValue("@Commodity", Commodity)
                        cmd.ExecuteNonQuery()

                    Next
                    ' Due is ordered minus delivered: a sauda of 100 with deliveries of 30 and
                    ' 45.5 gets ReceiveQty 75.5 and DueQuantity 24.50. With no deliveries opq
                    ' stays 0 and the whole quantity is due.
                    st = "update SaudaPurTemp set ReceiveQty=" & opq & ", DueQuantity=" & Format((Quantity - opq), "0.00") & _
                    "  where  SaudaNo=" & SaudaNo & " and Commodity=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Commodity", Commodity)
                    cmd.ExecuteNonQuery()


                Next
            Next

            ' Sorting by Seller, then SaudaNo, groups the finished report by seller.
            st = "select * from SaudaPurTemp order by Seller,SaudaNo"

            showItemSouda(st)
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

   

    ''' <summary>
    ''' Lists every item whose sauda ReceiveDate falls between the two pickers inclusive, with no
    ''' Status filter; the picker text is placed into the SQL and parsed by cdate, and showItem, not
    ''' showItemSouda, fills the grid.
    ''' </summary>
    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        pur_gb1.Visible = False
        st = "select ii.*,SaudaDate,Broker,BroPerQtl,Seller,CDRate,ReceiveDate,ValidityDate,Status  from SaudaPurItem ii,SaudaPurMaster mm where mm.SaudaNo=ii.SaudaNo and  cdate(ReceiveDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "')  order by cdate(ReceiveDate),ii.SaudaNo"
        showItem(st)
    End Sub

    ''' <summary>
    ''' Shared by Button3 and Button2, this rebuilds SaudaPurTemp for every Valid sauda of every
    ''' seller instead of one commodity, then shows it the same way totType_Click does.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click, Button2.Click
        Try

            If cn.State = ConnectionState.Closed Then cn.Open()

            'First Delete Temp File
            st = "delete from SaudaPurTemp"

            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' show the seller

            st = "select SaudaNo, SaudaDate, ReceiveDate, ValidityDate, Seller, CDRate  from SaudaPurMaster mm where Status='Valid'"
            ' Each Valid master row drives one pass; its Seller (column 4) and SaudaNo (column 0)
            ' filter the item query, so each commodity within that sauda becomes its own temp row.
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim i As Integer = adp.Fill(ds, "cha")
            For p = 0 To i - 1
                Dim comm As String = CType(ds.Tables("cha").Rows(p).Item(4).ToString, String)


                ' show item
                st = "select ii.SaudaNo, SaudaDate, ReceiveDate, ValidityDate, Seller, CDRate, Commodity, sum(Qty), sum(Amount)  from SaudaPurItem ii,SaudaPurMaster mm where mm.SaudaNo=ii.SaudaNo and Seller=? and ii.SaudaNo=? and  Status='Valid' group by ii.SaudaNo,Commodity,SaudaDate,ReceiveDate,ValidityDate,Seller,CDRate order by cdate(ReceiveDate),ii.SaudaNo"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@Seller", comm)
                ' The SaudaNo parameter is passed as the raw cell value, so it keeps its database
                ' type.
                adp.SelectCommand.Parameters.AddWithValue("@SaudaNo", ds.Tables("cha").Rows(p).Item(0))
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                For o = 0 To r - 1
                    Dim SaudaNo As Integer = CType(ds1.Tables("cha").Rows(o).Item(0).ToString, String)
                    Dim SaudaDate As String = CType(ds1.Tables("cha").Rows(o).Item(1).ToString, String)
                    Dim ReceiveDate As String = CType(ds1.Tables("cha").Rows(o).Item(2).ToString, String)
                    Dim ValidityDate As String = CType(ds1.Tables("cha").Rows(o).Item(3).ToString, String)
                    ' Here the seller comes from the master row, while the commodity is read from
                    ' the item query.
                    Dim Broker As String = comm
                    Dim BroPerQtl As Single = CType(ds1.Tables("cha").Rows(o).Item(5).ToString, Single)
                    Dim Commodity As String = CType(ds1.Tables("cha").Rows(o).Item(6).ToString, String)
                    Dim Quantity As Single = CType(ds1.Tables("cha").Rows(o).Item(7).ToString, Single)
                    Dim Amount As Double = CType(ds1.Tables("cha").Rows(o).Item(8).ToString, Double)
                    st = "INSERT INTO SaudaPurTemp(SaudaNo,SaudaDate,ReceiveDate,ValidityDate,Seller,Commodity,SaudaQty,SaudaAmount) VALUES(" & SaudaNo & ",?,?,?,?,?," & Quantity & "," & Amount & ")"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@SaudaDate", SaudaDate)
                    cmd.Parameters.AddWithValue("@ReceiveDate", ReceiveDate)
                    cmd.Parameters.AddWithValue("@ValidityDate", ValidityDate)
                    cmd.Parameters.AddWithValue("@Seller", Broker)
                    cmd.Parameters.AddWithValue("@Commodity", Commodity)
                    cmd.ExecuteNonQuery()

                    st = "select BILL_Dat, sum(Qty) from WheatMaster where Supplier=? and SaudaNo=" & SaudaNo & " and Commodity=?  group by BILL_Dat"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@Supplier", Broker)
                    adp.SelectCommand.Parameters.AddWithValue("@Commodity", Commodity)
                    dsDepo = New DataSet
                    Dim k As Integer = adp.Fill(dsDepo, "cha")
                    Dim opq As Double = 0
                    For s = 0 To k - 1
                        Dim deliverydate As String = CType(dsDepo.Tables("cha").Rows(s).Item(0).ToString, String)
                        Dim DeliveryQuantity As Double = CType(dsDepo.Tables("cha").Rows(s).Item(1).ToString, Double)
                        opq = opq + DeliveryQuantity

                        ' Uses the same on-demand column pairs as totType_Click, where an existing
                        ' column makes the ALTER fail silently.
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN ReceiveDate" & (s + 1) & " Text"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        Try
                            st = "Alter table SaudaPurTemp ADD COLUMN Qty" & (s + 1) & " number"
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                        st = "update SaudaPurTemp set ReceiveDate" & (s + 1) & "=?, Qty" & (s + 1) & "=" & DeliveryQuantity & _
                        "  where  SaudaNo=" & SaudaNo & " and Commodity=?"
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@ReceiveDate", deliverydate)
                        cmd.Parameters.AddWithValue("@Commodity", Commodity)
                        cmd.ExecuteNonQuery()

                    Next
                    ' With 60 delivered against an ordered 50, DueQuantity becomes -10.00; nothing
                    ' here holds it at zero.
                    st = "update SaudaPurTemp set ReceiveQty=" & opq & ", DueQuantity=" & Format((Quantity - opq), "0.00") & _
                    "  where  SaudaNo=" & SaudaNo & " and Commodity=?"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@Commodity", Commodity)
                    cmd.ExecuteNonQuery()


                Next
            Next

            st = "select * from SaudaPurTemp order by Seller,SaudaNo"

            showItemSouda(st)
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills dg1 from the query ddd and writes the row count and two column totals. It never opens
    ''' cn itself; Fill opens and closes a closed connection on its own, so the method also works
    ''' outside the two builders.
    ''' </summary>
    Public Sub showItemSouda(ByVal ddd As String)
        Try
            Dim totQuantity As Double = 0
            Dim totAmount As Double = 0

            st = ddd
            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"
            ' The colours and the totals below address columns by their position in SaudaPurTemp,
            ' not by name, so a change to that table's column order shifts what is highlighted and
            ' summed.
            dg1.Columns(6).DefaultCellStyle.BackColor = Color.Aqua
            dg1.Columns(8).DefaultCellStyle.BackColor = Color.Aquamarine
            For p As Integer = 0 To r - 1
                ' Each row adds its column 8 and column 17 values; an empty cell fails the
                ' conversion, the Catch shows the error, and totQ and stotAmt keep their previous
                ' text.
                totQuantity = totQuantity + CType(dsDepo.Tables("cha").Rows(p).Item(8).ToString, Double)
                totAmount = totAmount + CType(dsDepo.Tables("cha").Rows(p).Item(17).ToString, Double)
            Next
            totQ.Text = totQuantity
            stotAmt.Text = totAmount
        Catch ex As Exception
            MsgBox("Error present." & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a new LedgerEntry form preset with the name in bro and the group Sundry Creditors,
    ''' with rLi checked and the updat and remov controls hidden.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim lch As New LedgerEntry
        lch.rLi.Checked = True
        lch.leg.Text = bro.Text
        lch.grp.Text = "Sundry Creditors"
        lch.updat.Visible = False
        lch.remov.Visible = False
        lch.Show()
    End Sub

    ''' <summary>
    ''' Reloads the list on every click so that ledgers added since the last click appear; clearing
    ''' first keeps names from being listed twice.
    ''' </summary>
    Private Sub bro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bro.Click
        st = "select Lname from Ledger where gname='Sundry Creditors'"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        bro.Items.Clear()
        For p As Integer = 0 To r - 1
            bro.Items.Add(CType(ds1.Tables("cha").Rows(p).Item(0).ToString, String))
        Next
    End Sub

    Private Sub bro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bro.SelectedIndexChanged

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label9.Click

    End Sub
End Class
