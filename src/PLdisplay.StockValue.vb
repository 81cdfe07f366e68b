' Computes opening, purchase, sale and closing stock values for the form and stores them in the
' four fields of commo. StockBalanceRice rebuilds a day-by-day ledger for one commodity in its
' stock…Temp table, working forward from the stored stock rows. It then totals the rows between
' the dp1 and dp2 dates and multiplies them by the commodity's rate. StockBalance works over a
' whole group of commodities. It takes the opening value from Commo, purchases and sales from the
' challan tables, and the closing value from the last in-range row of each commodity's Temp table,
' so those Temp tables reflect current data only after StockBalanceRice has rebuilt them. Both
' methods share the form-level connection cn, adapter adp, query text st and dataset ds1.
Imports System.Data.OleDb

Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form


#Region "Stock Balance"
    ''' <summary>
    ''' Fills commo for a group chosen by ss: "RICE", "BRAN", "OTHER", or any other text, which is
    ''' treated as a name prefix. Purchases are filled only for PADDY, RICE and BRAN, and sales only
    ''' for RICE, BRAN and OTHER, so the remaining figures stay 0.
    ''' </summary>
    Sub StockBalance(ByVal ss As String)
        Dim comm1 As String
        Dim sum As Integer
        Dim stock As Double
        ds1 = New DataSet


        ' Chooses which Commo rows form the group. OTHER needs no parameter, while the remaining
        ' cases bind the single ? below.
        If ss = "RICE" Then
            st = "select * from Commo where Commodity like ? and not(Commodity like '%BRAN%' or Commodity like '%BROKEN_RICE%')"
        ElseIf ss = "BRAN" Then
            st = "select * from Commo where Commodity like ?"
        ElseIf ss = "OTHER" Then
            st = "select * from Commo where not (Commodity like '%PADDY%' or Commodity like '%BRAN%' or Commodity like '%RICE_%')"
        Else
            st = "select * from Commo where Commodity like ?"
        End If

        adp = New OleDbDataAdapter(st, cn)
        ' For ss = "PADDY" the bound pattern is "PADDY_%", and for "RICE" it is "%RICE%".
        If ss = "RICE" Or ss = "BRAN" Then
            adp.SelectCommand.Parameters.AddWithValue("?", "%" & ss & "%")
        ElseIf ss <> "OTHER" Then
            adp.SelectCommand.Parameters.AddWithValue("?", ss & "_%")
        End If
        Dim eb1, eb2, b0 As Integer
        eb1 = adp.Fill(ds1, "cha")
        Dim rt1, serr, sbag As Double

        serr = 0
        rt1 = 0
        sbag = 0
        stock = 0
        comm1 = ""
        For b0 = 0 To eb1 - 1
            ' Each commodity gets its own Try, so a missing Temp table or a value that cannot be
            ' converted skips only that commodity. Any opening amount already added to serr is
            ' kept.
            Try

                comm1 = ds1.Tables("cha").Rows(b0).Item(0).ToString
                ' Opening value adds column 1 times column 2 of the Commo row, using VB's implicit
                ' string-to-number conversion. For example, 50 and 20 add 1000.
                serr = serr + ds1.Tables("cha").Rows(b0).Item(1).ToString * ds1.Tables("cha").Rows(b0).Item(2).ToString
                ' The commodities listed here still count towards the opening value but add
                ' nothing to the closing value.
                If comm1 = "AGRA" Or comm1 = "PACHA_AGRA" Or comm1 = "DHULA" Or comm1 = "REJECT_BAGS" Or comm1 = "CHITA" Or comm1 = "KOMA_KHUD" Then
                Else
                    Dim ds As DataSet
                    ' The table name is built from the commodity name, and the date texts are
                    ' bound as parameters and converted by cdate in the query.
                    st = "select * from stock" + comm1 + "Temp where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?)  order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    ds = New DataSet
                    eb2 = adp.Fill(ds, "cha")
                    ' A commodity with no ledger rows in the range adds nothing to closing.
                    If Not eb2 = 0 Then
                        ' Paddy names take their average rate from PaddyItem; all other names take
                        ' it from SaleItem.
                        If comm1.Contains("PADDY") Then
                            st = "select avg(Rate) from PaddyItem where UnderPaddy=?"
                        Else
                            st = "select avg(Rate) from SaleItem where Commodity=?"
                        End If
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", comm1)
                        Dim ds2 As DataSet
                        ds2 = New DataSet
                        Dim ss2 As Integer
                        Dim rat As Single = 0
                        ss2 = adp.Fill(ds2, "cha")
                        If ss2 > 0 Then
                            ' With no matching items the average is null, its text is empty and
                            ' the conversion throws, so the Catch skips this commodity's closing
                            ' value.
                            rat = ds2.Tables("cha").Rows(0).Item(0).ToString
                        End If
                        ' Closing value is the average rate times column 5 (closing) of the latest row in
                        ' range. The query orders rows by date, so eb2 - 1 is the last day.
                        stock = stock + rat * ds.Tables("cha").Rows(eb2 - 1).Item(5).ToString
                    End If
                End If

            Catch ex As Exception

            End Try
        Next

        ' Paddy purchases sum column 12 of every PaddyMaster receipt dated within the range.
        If ss = "PADDY" Then
            st = "select * from PaddyMaster where  cdate(Receipt_Dat)>=cdate(?) and cdate(Receipt_Dat)<=cdate(?)  order by cdate(Receipt_Dat)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As DataSet
            ds = New DataSet
            eb1 = adp.Fill(ds, "cha")
            sum = 0
            For sum = 0 To eb1 - 1
                rt1 = rt1 + ds.Tables("cha").Rows(sum).Item(12).ToString
            Next
        End If


        ' Rice purchases sum column 8 of each in-range PurchaseRiceMaster challan that has at
        ' least one matching rice item. Each challan is counted once, however many items match.
        If ss = "RICE" Then
            st = "select * from PurchaseRiceMaster where Challan in(select Challan from PurchaseRiceItem where Commodity like ? and  not (Commodity like '%BRAN%'  or Commodity like 'BROKEN_RICE')) and cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", "%" & ss & "%")
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As DataSet = New DataSet
            eb1 = adp.Fill(ds, "cha")
            sum = 0
            For sum = 0 To eb1 - 1
                rt1 = rt1 + ds.Tables("cha").Rows(sum).Item(8).ToString
            Next
            st = "select * from SaleMaster where Challan in(select Challan from SaleItem where Commodity like '%RICE%' and not (Commodity like '%BRAN%'  or Commodity like 'BROKEN_RICE%')) and  cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
            ' Rice sales sum column 11 of each matching SaleItem row whose challan date falls in
            ' the range.
            st = "select * from SaleItem where Commodity like 'RICE_%' and Commodity NOT like '%BRAN%' and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            ds = New DataSet
            eb1 = adp.Fill(ds, "cha")
            sum = 0
            For sum = 0 To eb1 - 1
                sbag = sbag + ds.Tables("cha").Rows(sum).Item(11).ToString
            Next
        End If


        ' Bran follows the same pattern as rice, with purchases matched by "%BRAN%".
        If ss = "BRAN" Then

            st = "select * from PurchaseRiceMaster where Challan in(select Challan from PurchaseRiceItem where Commodity like ?) and cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?)  order by cdate(Challan_Date)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", "%" & ss & "%")
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As DataSet = New DataSet
            eb1 = adp.Fill(ds, "cha")
            sum = 0
            For sum = 0 To eb1 - 1
                rt1 = rt1 + ds.Tables("cha").Rows(sum).Item(8).ToString
            Next
            st = "select * from SaleMaster where Challan in(select Challan from SaleItem where Commodity like '%" & ss & "%') and  cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
            ' Bran sales count only the two named bran commodities.
            st = "select * from SaleItem where  (Commodity='RICE_BRAN' or Commodity='SILKY_BRAN') and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            ds = New DataSet
            eb1 = adp.Fill(ds, "cha")
            sum = 0
            For sum = 0 To eb1 - 1
                sbag = sbag + ds.Tables("cha").Rows(sum).Item(11).ToString
            Next
        End If

        ' OTHER fills sales only, so its purchase figure stays 0.
        If ss = "OTHER" Then
            st = "select * from SaleMaster where Challan in(select Challan from SaleItem where not (Commodity like '%BRAN%' or Commodity like '%RICE%' or Commodity like '%RICE_%')) and cdate(Challan_Date)>=cdate('" & dp1.Text & "') and cdate(Challan_Date)<=cdate('" & dp2.Text & "')  order by cdate(Challan_Date)"
            st = "select * from SaleItem where  not (Commodity like '%_BRAN'  or Commodity like 'RICE_%')  and  Challan in(select Challan from SaleMaster where cdate(Challan_Date)>=cdate(?) and cdate(Challan_Date)<=cdate(?))"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As DataSet = New DataSet
            eb1 = adp.Fill(ds, "cha")
            sum = 0
            For sum = 0 To eb1 - 1
                sbag = sbag + ds.Tables("cha").Rows(sum).Item(11).ToString
            Next
        End If
        ' Each figure is made positive and rounded to two places through a formatted string. For
        ' example, -1234.567 becomes 1234.57.
        commo.openS = CDbl(Format(Math.Abs(serr), "0.00"))
        commo.Pur = CDbl(Format(Math.Abs(rt1), "0.00"))
        commo.Sal = CDbl(Format(Math.Abs(sbag), "0.00"))
        commo.closeS = CDbl(Format(Math.Abs(stock), "0.00"))
    End Sub
#End Region
#Region "Stock Balance with Rice"
    ''' <summary>
    ''' Fills commo for a single commodity cnam. It first rebuilds stock{cnam}Temp as one row per
    ''' day, from the first stored stock row through today. It then values the rows between dp1 and
    ''' dp2 at the rate stored in Commo.
    ''' </summary>
    Sub StockBalanceRice(ByVal cnam As String)
        ' Cleared first so that every early exit leaves zeros rather than the previous commodity's
        ' figures.
        commo.openS = 0
        commo.Pur = 0
        commo.Sal = 0
        commo.closeS = 0
        Try
            Dim c() As comm
            Dim su, rate, summ, summ1, dr_, sd_ As Double
            Dim savd, dat, strDat, dr, sd As String
            Dim i, pi As Integer
            Dim sdate1, sdate2 As DateTime
            rate = 0
            If cnam = "" Then
                MsgBox("Commodity Name Empty.")
            Else
                ds1 = New DataSet
                st = "select * from Commo where Commodity=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cnam)
                r = adp.Fill(ds1, "cha")
                ' startDat is a form-level field, so when no Commo row matches it keeps its
                ' earlier value and rate stays 0.
                If Not r = 0 Then
                    startDat = ds1.Tables("cha").Rows(0).Item(3).ToString

                    rate = ds1.Tables("cha").Rows(0).Item(1).ToString
                End If
                ' An empty or Nothing start date stops the method before any table is touched.
                If Not startDat = vbNullString Then
                Else
                    MsgBox("First Set Opening Balance Date from 'Set Date for Opening Balance' Option.")
                    Exit Sub
                End If

                Dim ds As DataSet
                ds = New DataSet
                Try
                    ' Fill opens and closes the connection itself, but ExecuteNonQuery needs it
                    ' already open.
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    ' The Temp table is emptied on each call, so it always holds only the ledger
                    ' built below.
                    st = "delete from stock" & cnam & "Temp"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                    If startDat = "" Then
                        st = "select * from stock" + cnam + " order by cdate(SDate)"
                        adp = New OleDbDataAdapter(st, cn)
                    Else
                        ' Only stored rows dated on or after the opening-balance date take part.
                        ' The first of these rows seeds the ledger.
                        st = "select * from stock" + cnam + " where cdate(SDate)>=cdate(?)  order by cdate(SDate)"
                        adp = New OleDbDataAdapter(st, cn)
                        adp.SelectCommand.Parameters.AddWithValue("?", startDat)
                    End If
                    ds = New DataSet
                    r = adp.Fill(ds, "cha")
                    If r = 0 Then
                        MsgBox("" + cnam + " has not been set with Opening Balance. At first Set Opening Balance.")
                        Exit Sub
                    End If
                Catch ex As Exception
                    MsgBox("" + cnam + "  has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End Try


                ' Today's date as dd-MM-yyyy text, so the ledger runs up to and including today.
                savd = Format(Date.Now.Day, "00") + "-" + Format(Date.Now.Month, "00") + "-" + Format(Date.Now.Year, "0000")

                sdate1 = CDate(ds.Tables("cha").Rows(0).Item(0).ToString)
                sdate2 = CDate(savd)
                ' The count is inclusive of both ends: a first row on the 1st and today being the
                ' 10th gives 10 days.
                Dim days As Integer = DateDiff(DateInterval.Day, sdate1, sdate2) + 1
                ' ReDim c(days) makes days + 1 slots. Only 0 to days - 1 are filled and written.
                ReDim c(days)
                ' Day 0 copies its opening, receipt and delivery from the first stored row, and
                ' total and closing are derived from them.
                c(0).sdat = ds.Tables("cha").Rows(0).Item(0).ToString
                c(0).open = ds.Tables("cha").Rows(0).Item(1).ToString
                c(0).rece = ds.Tables("cha").Rows(0).Item(2).ToString
                c(0).tota = c(0).open + c(0).rece
                c(0).deli = ds.Tables("cha").Rows(0).Item(3).ToString
                c(0).clos = c(0).tota - c(0).deli
                ' p points to the next stored row not yet matched to a day.
                p = 1
                For i = 1 To days - 1
                    ' The day's date text is compared with the stored SDate text, so both must be
                    ' in the same format for a match.
                    strDat = sdate1.AddDays(i).ToString.Substring(0, 10)

                    ' Once all stored rows are used, later days match themselves with zero
                    ' movement.
                    If p < r Then
                        dat = ds.Tables("cha").Rows(p).Item(0).ToString
                        dr = ds.Tables("cha").Rows(p).Item(2).ToString
                        sd = ds.Tables("cha").Rows(p).Item(3).ToString
                    Else
                        dat = strDat
                        dr = 0
                        sd = 0
                    End If


                    c(i).sdat = strDat
                    c(i).open = c(i - 1).clos
                    ' A matching day takes that row's receipt and delivery and advances p. A
                    ' missing day carries the previous closing forward unchanged. For example, if
                    ' the previous closing is 110 and the day has receipt 5 and delivery 0, it
                    ' closes at 115. Stored rows must be one per date: a second row on the same
                    ' date never matches, and it holds back every row after it.
                    If strDat = dat Then
                        c(i).rece = dr
                        c(i).tota = c(i).open + c(i).rece
                        c(i).deli = sd
                        c(i).clos = c(i).tota - c(i).deli
                        p = p + 1
                    Else
                        c(i).rece = 0
                        c(i).tota = c(i).open + c(i).rece
                        c(i).deli = 0
                        c(i).clos = c(i).tota - c(i).deli
                    End If
                Next

                For pi = 0 To days - 1
                    ' Writes the six ledger values in column order; the last two columns get empty
                    ' text. This puts closing in column 5, which StockBalance reads.
                    st = "insert into stock" + cnam + "Temp values(?,?,?,?,?,?,'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", c(pi).sdat)
                    cmd.Parameters.AddWithValue("?", c(pi).open)
                    cmd.Parameters.AddWithValue("?", c(pi).rece)
                    cmd.Parameters.AddWithValue("?", c(pi).tota)
                    cmd.Parameters.AddWithValue("?", c(pi).deli)
                    cmd.Parameters.AddWithValue("?", c(pi).clos)
                    cmd.ExecuteNonQuery()
                Next
                st = "select * from stock" + cnam + "Temp where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"

                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                ds = New DataSet
                Dim ss1 As Integer
                ss1 = adp.Fill(ds, "cha")
                ' su is the opening of the first day in the range. If the range holds no rows,
                ' this throws and the outer Catch reports it.
                su = ds.Tables("cha").Rows(0).Item(1).ToString
                sd_ = 0
                dr_ = 0
                ' Column 2 (receipts) gives the purchase total and column 4 (deliveries) the sale
                ' total. Val turns non-numeric text into 0.
                For i = 0 To ss1 - 1
                    sd_ = sd_ + ds.Tables("cha").Rows(i).Item(2).ToString
                    dr_ = dr_ + Val(ds.Tables("cha").Rows(i).Item(4).ToString)
                Next

                summ = su + sd_
                ' Closing is opening plus receipts minus deliveries over the range.
                summ1 = summ - dr_

                ' All four figures are quantities times the Commo rate, rounded to five places.
                ' For example, opening 100, receipts 25, deliveries 10 and rate 2 give 200, 50, 20
                ' and 230.
                commo.openS = CDbl(Format(su * rate, "0.00000"))
                commo.Pur = CDbl(Format(sd_ * rate, "0.00000"))
                commo.Sal = CDbl(Format(dr_ * rate, "0.00000"))
                commo.closeS = CDbl(Format(summ1 * rate, "0.00000"))
            End If
        Catch ex As Exception
            ' Failures after the ledger is rebuilt, such as an empty date range, leave the commo
            ' fields at 0.
            MsgBox(" Selection Error" + ex.ToString)
        End Try
    End Sub
#End Region
End Class
