' Builds a weekly bag stock report. The CommoStockTemp table is emptied first. Then, for each
' commodity row returned by the caller's query, the code totals that commodity's own stock-table
' entries between the two date pickers, sums sales for the matching bag type and inserts one
' summary row. A second pass stamps every temporary row with the date range text and opens the
' print form with a select over that table. The fields cn, cmd, adp and st are reused throughout,
' so each step replaces the objects left by the one before.
Imports System.Data.OleDb
Imports System.Data
Partial Public Class stockBag
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ss must return the commodity name in its first column and a second value that is copied into
    ''' the inserted row; a commodity that fails shows its error and the loop moves on to the next
    ''' one.
    ''' </summary>
    Sub showStock(ss As String)
        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Clearing the table first means the report holds only this run's rows, and the delete
            ' stays in effect even if a later step fails.
            st = "delete from CommoStockTemp"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = ss
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As DataSet = New DataSet
            ' Fill returns the number of rows loaded, which bounds the loop; with zero rows
            ' nothing is inserted, but the report still opens.
            Dim d As Integer = adp.Fill(ds, "cha")
            Dim i As Integer
            For i = 0 To d - 1

                Dim commmName As String

                Try

                    commmName = ds.Tables("cha").Rows(i)(0).ToString
                    Dim commBhav As String = ds.Tables("cha").Rows(i)(1).ToString

                    ' Each commodity has its own table, named by inserting the commodity name;
                    ' cdate on both sides makes BETWEEN compare dates, and ORDER BY puts the
                    ' earliest entry first so row 0 supplies the opening figures.
                    st = "select * from StockNew" + commmName + "Temp where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    ' OleDb parameters are positional, so dp1 must be added before dp2 to match
                    ' the two placeholders in order.
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    Dim ds1 As DataSet = New DataSet
                    Dim d1 As Integer = adp.Fill(ds1, "cha")
                    Dim obal As Double
                    Dim opbag As Double
                    ' With no entries in range, the GoTo lands after Continue For, so this
                    ' commodity is skipped without an insert.
                    If d1 = 0 Then
                        GoTo jump
                    End If
                    ' The implicit text-to-Double conversion throws on an empty or non-numeric
                    ' cell, and the inner Catch reports it.
                    opbag = ds1.Tables("cha").Rows(0)(1).ToString
                    obal = ds1.Tables("cha").Rows(0)(2).ToString
                    Dim ipBAL As Double = 0
                    Dim ipbags As Double = 0
                    Dim opQty As Double = 0
                    Dim opBags As Double = 0
                    Dim salebags As Double = 0
                    Dim j As Integer
                    For j = 0 To d1 - 1
                        ' Columns 5, 6 and 11 are converted directly and throw on empty text,
                        ' while columns 9 and 10 go through Val, which turns empty or non-numeric
                        ' text into 0.
                        ipBAL = ipBAL + ds1.Tables("cha").Rows(j)(5).ToString
                        ipbags = ipbags + ds1.Tables("cha").Rows(j)(6).ToString
                        opQty = opQty + Val(ds1.Tables("cha").Rows(j)(9).ToString)
                        opBags = opBags + Val(ds1.Tables("cha").Rows(j)(10).ToString)
                        salebags = salebags + ds1.Tables("cha").Rows(j)(11).ToString
                    Next

                    ' Worked example: obal 100 and ipbags 40 give clbags 140, and with opBags 30,
                    ' hand is 110; opbag 500 and ipBAL 200 give clbal 700, and with opQty 150 and
                    ' salebags 50, bal is 500.
                    Dim clbags As Double = obal + ipbags
                    Dim clbal As Double = opbag + ipBAL
                    Dim hand As Double = clbags - opBags

                    Dim bal As Double = clbal - opQty - salebags

                    ' The default query covers any commodity not matched below; each branch swaps
                    ' in the KgBag value for its bag type, and the two packet-roll branches sum
                    ' Qty times a fixed factor instead of Bags.
                    st = "select sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 1 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    If commmName = "PP_WOVEN_BAG_26" Then
                        st = "select sum(Bags),sum(Qty) from SaleMasterAttaComp mm,SaleItemAttaComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 26 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_WOVEN_BAG_50" Then
                        st = "select sum(Bags),sum(Qty) from SaleMasterAttaComp mm,SaleItemAttaComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 50 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_BHUSHI_40KG" Then
                        st = "select sum(Bags),sum(Qty) from SaleMasterAttaComp mm,SaleItemAttaComp ii  where mm.Invoice = ii.Invoice and (KgBag='BHUSHI - 40 Kg' or KgBag='REJECTION - 30 Kg') and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_BAG_40" Then
                        st = "select sum(Bags),sum(Qty) from SaleMasterAttaComp mm,SaleItemAttaComp ii  where mm.Invoice = ii.Invoice and KgBag='BROKEN_WHEAT - 40 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_BAG_5KG" Then
                        st = "select sum(Bags),sum(Qty) from SaleMasterAttaComp mm,SaleItemAttaComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 5 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_BAG_1KG" Then

                        st = "select sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 1 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_PKT_ROLL_1KG" Then

                        st = "select sum(Qty*0.012),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 1 Kg Pkt' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?)"
                    ElseIf commmName = "PP_PKT_ROLL_5KG" Then

                        st = "select sum(Qty*0.031),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - 5 Kg Pkt' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?) "
                    ElseIf commmName = "Non_Woven_Jhola_Bag_5_Kg" Then

                        st = "select sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - Jhola Bag 5 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?) "
                    ElseIf commmName = "Non_Woven_Jhola_Pkt_5_Kg" Then

                        st = "select sum(Bags),sum(Qty) from SaleMasterATTAComp mm,SaleItemATTAComp ii  where mm.Invoice = ii.Invoice and KgBag='ATTA - Jhola Pkt 5 Kg' and cdate(mm.Invoice_Date)>=cdate(?) and cdate(mm.Invoice_Date)<=cdate(?) "
                    End If
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    Dim ds2 As DataSet = New DataSet
                    Dim d2 As Integer = adp.Fill(ds2, "cha")
                    Dim remark2 As String = ""
                    Dim cprour2 As String = ""

                    ' An aggregate without GROUP BY returns one row even when no sales match, so
                    ' Rows(0) exists; SUM over no rows is null, whose text is empty, which leaves
                    ' remark2 empty.
                    If ds2.Tables("cha").Rows(0)(0).ToString <> "" Then
                        remark2 = ds2.Tables("cha").Rows(0)(0).ToString
                        cprour2 = ds2.Tables("cha").Rows(0)(0).ToString
                    End If
                    cprour2 = Format(Val(cprour2), "0.00")
                    st = "Insert into CommoStockTemp values('" & commmName & "','" & dp1.Text & "'," & obal & "," & ipbags & "," & clbags & "," & opBags & "," & Format(opbag, "0") & "," & hand & ",'" & dp1.Text & "','" & dp2.Text & "'," & Format(ipBAL, "0") & ",'" & Format(clbal, "0") & "'," & Format(opQty, "0") & ",'" & Format(bal, "0") & "')"

                    ' Numeric totals are concatenated into the SQL while the four text values use
                    ' placeholders; the eighth value is salebags, and clbal and bal are written as
                    ' quoted text.
                    st = "Insert into CommoStockTemp values(?,?," & obal & "," & ipbags & "," & clbags & "," & opBags & "," & Format(opbag, "0") & "," & salebags & ",?,?," & Format(ipBAL, "0") & ",'" & Format(clbal, "0") & "'," & Format(opQty, "0") & ",'" & Format(bal, "0") & "')"

                    cmd = New OleDb.OleDbCommand(st, cn)
                    ' Values are bound in placeholder order: commodity, start date, then the
                    ' bag-sales text and commBhav for the two later placeholders.
                    cmd.Parameters.AddWithValue("?", commmName)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.Parameters.AddWithValue("?", "[B/g:" & remark2 & "]")
                    cmd.Parameters.AddWithValue("?", commBhav)
                    cmd.ExecuteNonQuery()
                    ' Skips the jump label, so a successful insert and a skipped commodity both
                    ' end at the next iteration.
                    Continue For
jump:

                Catch ex As Exception
                    ' Reports the failure for this commodity only; the outer loop continues with
                    ' the next row.
                    MsgBox(ex.ToString)
                Finally


                End Try
Continue1:


            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()

        End Try
        Try
            ' The Finally above has closed the connection, so normally only the Open branch runs;
            ' the Else branch reopens a connection that is still open.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            Else
                cn.Close()
                cn.Open()
            End If
            Dim u3 As String = dp1.Text + " To " + dp2.Text
            ' With no WHERE clause, every temporary row gets its SDate replaced by the "start To
            ' end" range text.
            st = "update CommoStockTemp set SDate=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", u3)
            cmd.ExecuteNonQuery()
            ' Type and stPrint are assigned before RepotPRINT is created and shown, and the select
            ' orders rows by commodity.
            Type = "weekBag"
            st = "select * from CommoStockTemp order by commodity"
            stPrint = st
            Dim f As New RepotPRINT()
            f.Show()


        Catch ex As Exception
            MsgBox(ex.ToString)


        Finally
            cn.Close()
        End Try
    End Sub
    Private Sub weekly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles weekly.Click

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Runs the report over every row of CommoBag, using its first two columns as the commodity
        ' name and the extra value.
        showStock("select * from CommoBag")
    End Sub
End Class
