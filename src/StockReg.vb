' Builds a stock register for each site and commodity pair from movement tables, and fills staging
' tables for RepotPRINT reports. The four create buttons (StockItemBased, StockAll,
' StockSiteBased, StockDateWise) set startDat and collect site_item keys in arr. For each key they
' call createStockFile, which writes date-grouped movement totals into a Stock<site>_<item> table.
' Next, stockCommNew expands that table into a continuous day-by-day running balance in
' Stock<site>_<item>Temp. Finally the keys are saved in the stock table, where Button2 and Button3
' reload them into arr for stockCopyLocatNew. The balSumm, balDetail and balALL buttons instead
' load ledger rows into RateAmtTemp, and copyPrint turns those rows into a running balance, so the
' create step must run before any report that reads Temp tables.
Imports System.io
Imports System.data
Imports System.data.oledb
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class StockReg
    ''' <summary>
    ''' Releases one COM reference on obj and then forces a garbage collection. Because obj is
    ''' passed ByVal, setting it to Nothing clears only this method's copy, so the caller's variable
    ''' still points at the released object.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Class-level endDat. stockCommNew declares a local of the same name, so that method neither
    ''' reads nor writes this field.
    ''' </summary>
    Dim endDat As String
    ''' <summary>
    ''' Holds site_item keys starting at index 1. Every filler does ReDim arr(0) and then grows the
    ''' array with d starting at 1, so slot 0 stays empty and every reader loops from 1 to
    ''' arr.Length - 1.
    ''' </summary>
    Dim arr(1) As String

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal, e.g. AB'C becomes
    ''' AB''C. Dates, numbers and dp texts are concatenated elsewhere without passing through here.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Builds a bracketed table name and throws ArgumentException for Nothing or for any of [ ] ` !
    ''' . in the name, because those characters would break the bracket quoting. For example,
    ''' SiteA_RICE gives [StockSiteA_RICE], and stockCommNew's chh &amp; "Temp" gives
    ''' [StockSiteA_RICETemp].
    ''' </summary>
    Private Function StockTable(ByVal name As String) As String
        If name Is Nothing OrElse name.IndexOfAny("[]`!.".ToCharArray()) >= 0 Then
            Throw New ArgumentException("Invalid site or item name for stock table: " & name)
        End If
        Return "[Stock" & name & "]"
    End Function

    ''' <summary>
    ''' lnam is the site and lchh the commodity, as the queries' SiteName and Commodity filters
    ''' show. The method rebuilds one raw table holding an opening row and then one row per date,
    ''' merging five movement sources into it. The same quantity is written to two columns per
    ''' source, so the second column records which source it came from: purchases go to PurQty and
    ''' PurAmt, transfers in to PurQty and PurRat, issues to IssQty and IssAmt, transfers out to
    ''' IssQty and IssRat, and shortages to IssBag and IssQty.
    ''' </summary>
    Sub createStockFile(ByVal lnam As String, ByVal lchh As String)

        ' The key matches the site_item entries the callers store in arr, so stockCommNew later
        ' finds this table. A rejected name throws here, before any SQL runs, and the caller's Try
        ' reports it.
        Dim stockTbl As String = StockTable(lnam & "_" & lchh)
        Dim newRa As Double
        Dim newQty1 As Double = 0
        Dim newRate1 As Double = 0
        newRa = 0

        ' Reads this pair's opening row: column 3 supplies the start date and column 2 the opening
        ' quantity. When no row exists, startDat keeps whatever value the caller set and the
        ' opening quantity stays 0.
        ds1 = New DataSet
        st = "select * from CommoLocation  where Commodity='" & SqlText(lchh) & "' and SiteName='" & SqlText(lnam) & "'"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            ' The text is converted implicitly to Double, so a non-numeric value throws here.
            newQty1 = ds1.Tables("cha").Rows(0).Item(2).ToString
        End If

        ' The callers reset the cursor to Default in their Finally blocks.
        Me.Cursor = Cursors.WaitCursor

        ' CREATE TABLE fails when the table already exists, and the Catch then deletes all of its
        ' rows, so either way the table starts empty. SDate is a text primary key, which allows
        ' exactly one row per date string and is what the update-then-insert merging below relies
        ' on.
        Try

            st = "CREATE TABLE " & stockTbl & "(SDate text primary key,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number,IssBag number,IssQty number,IssRat number,IssAmt number)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            st = "delete from " & stockTbl
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        End Try

        Dim n, t, c As Integer

        ' Opening row: OpeQty is the opening quantity, and OpeAmt is newRate1 * newQty1, which is
        ' always 0 because newRate1 is never changed. A movement whose date text equals startDat
        ' merges into this row rather than getting its own.
        st = "insert into " & stockTbl & " values('" & startDat & "'," & newRa & "," & newQty1 & "," & newRate1 & "," & newRate1 * newQty1 & ",0,0,0,0,0,0,0,0)"
        cmd = New OleDbCommand(st, cn)
        n = cmd.ExecuteNonQuery()


        ' Purchases for this pair are summed per Purchase_Date and limited by cdate to the
        ' inclusive range from startDat up to the date in dp.Text.
        st = "select Purchase_Date,sum(Qty) from PurchaseItemPost where Commodity='" & SqlText(lchh) & "' and SiteName='" & SqlText(lnam) & "' and cdate(Purchase_Date)>=cdate('" & startDat & "') and cdate(Purchase_Date)<=cdate('" & dp.Text & "') group by Purchase_Date"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        t = adp.Fill(ds, "cha")

        ' Merges each date's total. The UPDATE adds to an existing row with the same SDate text,
        ' and only when it affects 0 rows is a new row inserted. For example, 10 bought on a new
        ' date inserts a row with PurQty=10 and PurAmt=10, and a further 5 on that date makes both
        ' columns 15.
        For i = 0 To t - 1
            Dim invdat As String
            Dim newbag, newqty, newRat, newAmt As String

            invdat = ds.Tables("cha").Rows(i).Item(0).ToString
            newbag = 0
            newqty = ds.Tables("cha").Rows(i).Item(1).ToString
            newRat = 0
            newAmt = 0

            ' The match compares the date as text, so a row merges only when the source's date
            ' text equals the stored SDate text exactly.
            st = "Update " & stockTbl & " set PurQty=PurQty+" & newqty & ",PurAmt=PurAmt+" & newqty & " where  SDate='" & invdat & "'"
            cmd = New OleDbCommand(st, cn)
            c = cmd.ExecuteNonQuery()
            If c = 0 Then
                ' Values follow the column order SDate, Ope×4, Pur×4, Iss×4, so newqty lands in
                ' PurQty and PurAmt, matching the UPDATE above.
                st = "insert into " & stockTbl & " values('" & invdat & "',0,0,0,0," & 0 & "," & newqty & "," & 0 & "," & newqty & ",0,0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If

        Next

        ' Transfers into this site (ToSite) are summed per TransferDate over the same date range.
        st = "select TransferDate,sum(Qty) from SiteToSiteMaster m, SiteToSiteItem i  where m.Id=i.Id and Commodity='" & SqlText(lchh) & "' and ToSite='" & SqlText(lnam) & "' and cdate(TransferDate)>=cdate('" & startDat & "') and cdate(TransferDate)<=cdate('" & dp.Text & "') group by TransferDate"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds2 As New DataSet
        t = adp.Fill(ds2, "cha")

        For i = 0 To t - 1
            Dim invdat As String

            Dim newbag, newQty, newRat, newAmt12 As String
            invdat = ds2.Tables("cha").Rows(i).Item(0).ToString
            newbag = 0
            newQty = ds2.Tables("cha").Rows(i).Item(1).ToString
            newRat = 0
            newAmt12 = 0

            ' Transfer-in quantity goes to PurQty and PurRat, so PurQty totals both kinds of
            ' receipt while PurAmt and PurRat keep them apart.
            st = "Update " & stockTbl & " set PurQty=PurQty+" & newQty & ",PurRat=PurRat+" & newQty & " where  SDate='" & invdat & "'"
            cmd = New OleDbCommand(st, cn)
            c = cmd.ExecuteNonQuery()
            If c = 0 Then
                ' The insert fills the same two columns as the update, PurQty and PurRat.
                st = "insert into " & stockTbl & " values('" & invdat & "',0,0,0,0," & 0 & "," & newQty & "," & newQty & "," & 0 & ",0,0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If

        Next

        ' Issues for this pair come from joining Issue_Master and Issue_Item on Issue_Id and are
        ' grouped per Issue_Date.
        st = "select Issue_Date,sum(Qty) from Issue_Master mm, Issue_Item ii where mm.Issue_Id=ii.Issue_Id and Commodity='" & SqlText(lchh) & "' and SiteName='" & SqlText(lnam) & "'  and cdate(Issue_Date)>=cdate('" & startDat & "') and cdate(Issue_Date)<=cdate('" & dp.Text & "') group by Issue_Date"

        adp = New OleDbDataAdapter(st, cn)

        Dim ds5 As New DataSet
        t = adp.Fill(ds5, "cha")
        For i = 0 To t - 1
            Dim invdat, batnum, temp As String

            invdat = ds5.Tables("cha").Rows(i).Item(0).ToString
            batnum = 0
            temp = 0
            temp = ds5.Tables("cha").Rows(i).Item(1).ToString

            ' Issue quantity goes to IssQty and IssAmt.
            st = "Update " & stockTbl & " set IssQty=IssQty+" & temp & ",IssAmt=IssAmt+" & temp & " where  SDate='" & invdat & "'"
            cmd = New OleDbCommand(st, cn)
            c = cmd.ExecuteNonQuery()
            If c = 0 Then
                st = "insert into " & stockTbl & " values('" & invdat & "',0,0,0,0,0,0,0,0," & 0 & "," & temp & "," & 0 & "," & temp & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If

        Next

        ' Transfers out of this site (FromSite) are read from the same transfer tables used for
        ' transfers in.
        st = "select TransferDate,sum(Qty) from SiteToSiteMaster m, SiteToSiteItem i  where m.Id=i.Id and Commodity='" & SqlText(lchh) & "' and FromSite='" & SqlText(lnam) & "' and cdate(TransferDate)>=cdate('" & startDat & "') and cdate(TransferDate)<=cdate('" & dp.Text & "') group by TransferDate"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds3 As New DataSet
        t = adp.Fill(ds3, "cha")

        For i = 0 To t - 1
            Dim invdat As String

            Dim newbag, newQty, newRat, newAmt12 As String
            invdat = ds3.Tables("cha").Rows(i).Item(0).ToString
            newbag = 0
            newQty = ds3.Tables("cha").Rows(i).Item(1).ToString
            newRat = 0
            newAmt12 = 0

            ' Transfer-out quantity goes to IssQty and IssRat.
            st = "Update " & stockTbl & " set IssQty=IssQty+" & newQty & ",IssRat=IssRat+" & newQty & " where  SDate='" & invdat & "'"
            cmd = New OleDbCommand(st, cn)
            c = cmd.ExecuteNonQuery()
            If c = 0 Then
                st = "insert into " & stockTbl & " values('" & invdat & "',0,0,0,0,0,0,0,0," & 0 & "," & newQty & "," & newQty & "," & 0 & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If

        Next

        ' Shortages booked against this site are summed per tDate.
        st = "select tDate,sum(Qty) from ShortageMaster m, ShortageItem i  where m.Id=i.Id and Commodity='" & SqlText(lchh) & "' and FromSite='" & SqlText(lnam) & "' and cdate(tDate)>=cdate('" & startDat & "') and cdate(tDate)<=cdate('" & dp.Text & "') group by tDate"
        adp = New OleDbDataAdapter(st, cn)
        Dim ds4 As New DataSet
        t = adp.Fill(ds4, "cha")

        For i = 0 To t - 1
            Dim invdat As String
            Dim newbag, newQty, newRat, newAmt12 As String
            invdat = ds4.Tables("cha").Rows(i).Item(0).ToString
            newbag = 0
            newQty = ds4.Tables("cha").Rows(i).Item(1).ToString
            newRat = 0
            newAmt12 = 0
            ' Shortage quantity goes to IssBag and IssQty. After all five sources, IssQty totals
            ' every outflow, and IssAmt, IssRat and IssBag split that total by source.
            st = "Update " & stockTbl & " set IssBag=IssBag+" & newQty & ",IssQty=IssQty+" & newQty & " where  SDate='" & invdat & "'"
            cmd = New OleDbCommand(st, cn)
            c = cmd.ExecuteNonQuery()
            If c = 0 Then
                st = "insert into " & stockTbl & " values('" & invdat & "',0,0,0,0,0,0,0,0," & newQty & "," & newQty & "," & 0 & "," & 0 & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            End If

        Next

    End Sub
    ''' <summary>
    ''' Rebuilds the register for one commodity (cnam) at every site that has an opening row for it.
    ''' The work runs in three passes: raw tables, then Temp tables, then the stock key list.
    ''' </summary>
    Private Sub StockItemBased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockItemBased.Click

        If cnam.Text = "" Then
            MsgBox("Empty Item Name.")
            Exit Sub
        End If

        Dim d As Integer
        Dim pnam, pchh As String
        ' Empties arr so that only this run's keys are kept.
        ReDim arr(0)
        d = 0

        If cn.State = ConnectionState.Closed Then cn.Open()


        ' This first opening row only confirms that the commodity has opening data. Each
        ' createStockFile call then overwrites startDat with its own pair's start date, and
        ' stockCommNew uses that value.
        ds1 = New DataSet
        st = "select * from CommoLocation  where Commodity='" & SqlText(cnam.Text) & "'"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            Exit Sub
        End If

        Try
            st = "select distinct SiteName from CommoLocation where Commodity='" & SqlText(cnam.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            ' The local r and ds shadow the shared fields that createStockFile reassigns, so the
            ' site list survives the calls made inside the loop.
            Dim r As Integer
            r = adp.Fill(ds, "cha")

            For i = 0 To r - 1
                pchh = ds.Tables("cha").Rows(i).Item(0).ToString
                pnam = cnam.Text
                ' Called with the site first and the commodity second, matching createStockFile's
                ' lnam and lchh.
                createStockFile(pchh, pnam)
                d = d + 1

                ' The key uses the same site_item form as the table name built in createStockFile.
                ReDim Preserve arr(d)
                arr(d) = pchh & "_" & pnam
            Next


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes after the raw pass. stockCommNew opens and closes on its own.
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

        ' Set again because the Finally above reset the cursor to Default.
        Me.Cursor = Cursors.WaitCursor

        ' Builds each Temp table in turn. Exceptions are swallowed so that one failing pair does
        ' not stop the rest, and stockCommNew shows its own messages.
        For i = 1 To arr.Length - 1
            Try
                Dim x As String
                x = arr(i)
                stockCommNew(x)
            Catch ex As Exception

            End Try
        Next

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Replaces the contents of stock with this run's keys. Button2 and Button3 later
            ' rebuild arr from this table.
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For i = 1 To arr.Length - 1
                Dim x As String
                x = arr(i)
                st = "insert into stock values('" & SqlText(x) & "','',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub


    ''' <summary>
    ''' One day of the expanded register, with opening, purchase, issue and closing values in four
    ''' measures each. Closing always equals opening + purchase - issue, measure by measure.
    ''' </summary>
    Structure commNew
        Public sdat As String
        Public opeBag As Double
        Public opeQty As Double
        Public opeRat As Double
        Public opeAmt As Double
        Public purBag As Double
        Public purQty As Double
        Public purRat As Double
        Public purAmt As Double
        Public issBag As Double
        Public issQty As Double
        Public issRat As Double
        Public issAmt As Double
        Public cloBag As Double
        Public cloQty As Double
        Public cloRat As Double
        Public cloAmt As Double
    End Structure


    ''' <summary>
    ''' chh is a site_item key. The method reads the raw table rows from startDat up to dp.Text,
    ''' ordered by date, and treats the first row as day 0. It then writes one Temp row for every
    ''' calendar day from that date through today, carrying each day's closing into the next day's
    ''' opening. It relies on startDat still holding the value left by the createStockFile call for
    ''' the same key.
    ''' </summary>
    Sub stockCommNew(ByVal chh As String)
        Dim ds As DataSet

        Try

            Dim c() As commNew
            Dim endDat As String

            Try
                Dim d1, d2 As Date
                ds = New DataSet
                Try
                    If cn.State = ConnectionState.Closed Then cn.Open()

                    Try
                        ' The Temp table has no primary key. It is created, or emptied when it
                        ' already exists, before each rebuild.
                        st = "CREATE TABLE " & StockTable(chh & "Temp") & " (SDate text ,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number,IssBag number,IssQty number,IssRat number,IssAmt number,CloBag number,CloQty number,CloRat number,CloAmt number)"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        st = "delete from " & StockTable(chh & "Temp")
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End Try

                    ' With no start date set, every raw row is read, in date order.
                    If startDat = "" Then
                        st = "select * from " & StockTable(chh) & " order by cdate(SDate)"

                    Else
                        st = "select * from " & StockTable(chh) & " where cdate(SDate)>=cdate('" & startDat & "') and cdate(SDate)<=cdate('" & dp.Text & "')   order by cdate(SDate)"
                    End If

                    adp = New OleDbDataAdapter(st, cn)
                    ds = New DataSet
                    r = adp.Fill(ds, "cha")

                    ' With no raw rows at all there is nothing to use as day 0, so the method
                    ' stops here. The outer Finally still closes the connection.
                    If r = 0 Then
                        MsgBox("" & chh & " has not been set with Opening Balance. At first Set Opening Balance.")
                        Exit Sub
                    End If


                Catch ex As Exception
                    MsgBox("" & chh & "  has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End Try

                ' Today's date as dd-MM-yyyy, e.g. day 7 of month 3 gives 07-03- followed by the
                ' four-digit year. CDate parses it under the current culture.
                endDat = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
                d1 = ds.Tables("cha").Rows(0).Item(0).ToString
                d2 = CDate(endDat)
                ' Day count including both ends. A first row three days before today gives 4 days,
                ' indexes 0 to 3. ReDim creates noOfDates + 1 slots, and only 0 to noOfDates - 1
                ' are written.
                Dim noOfDates As Integer = 1 + DateDiff(DateInterval.Day, d1, d2)
                ReDim c(noOfDates)
                'start date
                c(0).sdat = ds.Tables("cha").Rows(0).Item(0).ToString
                c(0).opeBag = ds.Tables("cha").Rows(0).Item(1).ToString
                c(0).opeQty = ds.Tables("cha").Rows(0).Item(2).ToString
                c(0).opeRat = ds.Tables("cha").Rows(0).Item(3).ToString
                c(0).opeAmt = ds.Tables("cha").Rows(0).Item(4).ToString

                c(0).purBag = ds.Tables("cha").Rows(0).Item(5).ToString
                c(0).purQty = ds.Tables("cha").Rows(0).Item(6).ToString
                c(0).purRat = ds.Tables("cha").Rows(0).Item(7).ToString
                c(0).purAmt = ds.Tables("cha").Rows(0).Item(8).ToString

                c(0).issBag = ds.Tables("cha").Rows(0).Item(9).ToString
                c(0).issQty = ds.Tables("cha").Rows(0).Item(10).ToString
                c(0).issRat = ds.Tables("cha").Rows(0).Item(11).ToString
                c(0).issAmt = ds.Tables("cha").Rows(0).Item(12).ToString

                ' Closing for day 0, e.g. 100 opening + 20 purchased - 5 issued gives CloQty 115.
                c(0).cloBag = c(0).opeBag + c(0).purBag - c(0).issBag
                c(0).cloQty = c(0).opeQty + c(0).purQty - c(0).issQty
                c(0).cloRat = c(0).opeRat + c(0).purRat - c(0).issRat
                c(0).cloAmt = c(0).opeAmt + c(0).purAmt - c(0).issAmt

                Dim r1 As Integer
                ' Scanning starts at raw row 1 because row 0 was consumed as day 0, and the cursor
                ' never moves back, so each raw row is counted at most once.
                p = 1
                r1 = r
                Dim startDate As Date

                For i = 1 To noOfDates - 1
                    startDate = d1.AddDays(i)
                    ' The first 10 characters of the culture's date-time text stand for the day.
                    Dim newstartDat As String = startDate.ToString.Substring(0, 10)

                    c(i).sdat = newstartDat
                    ' Each day opens at the previous day's closing, in all four measures.
                    c(i).opeBag = c(i - 1).cloBag
                    c(i).opeQty = c(i - 1).cloQty
                    c(i).opeRat = c(i - 1).cloRat
                    c(i).opeAmt = c(i - 1).cloAmt

                    ' Every raw row dated on or before the day is passed, and the movements of
                    ' the rows of that day are added. A day with none closes at its open.
                    Do While p < r1
                        endDat = ds.Tables("cha").Rows(p).Item(0).ToString
                        ' Rows are ordered by cdate, so stopping at the first later row leaves the
                        ' cursor on it for the next day. For raw rows on day 1, day 1 and day 3,
                        ' day 2 adds nothing and closes at its opening.
                        If CDate(endDat).Date > startDate.Date Then Exit Do
                        If CDate(endDat).Date = startDate.Date Then
                            c(i).purBag = c(i).purBag + CDbl(ds.Tables("cha").Rows(p).Item(5).ToString)
                            c(i).purQty = c(i).purQty + CDbl(ds.Tables("cha").Rows(p).Item(6).ToString)
                            c(i).purRat = c(i).purRat + CDbl(ds.Tables("cha").Rows(p).Item(7).ToString)
                            c(i).purAmt = c(i).purAmt + CDbl(ds.Tables("cha").Rows(p).Item(8).ToString)

                            c(i).issBag = c(i).issBag + CDbl(ds.Tables("cha").Rows(p).Item(9).ToString)
                            c(i).issQty = c(i).issQty + CDbl(ds.Tables("cha").Rows(p).Item(10).ToString)
                            c(i).issRat = c(i).issRat + CDbl(ds.Tables("cha").Rows(p).Item(11).ToString)
                            c(i).issAmt = c(i).issAmt + CDbl(ds.Tables("cha").Rows(p).Item(12).ToString)
                        End If
                        p = p + 1
                    Loop

                    ' Computed after the scan, so a day with no movements has closing equal to
                    ' opening.
                    c(i).cloBag = c(i).opeBag + c(i).purBag - c(i).issBag
                    c(i).cloQty = c(i).opeQty + c(i).purQty - c(i).issQty
                    c(i).cloRat = c(i).opeRat + c(i).purRat - c(i).issRat
                    c(i).cloAmt = c(i).opeAmt + c(i).purAmt - c(i).issAmt
                Next

                ' Each day is inserted on its own. A failing day shows its date and key, and the
                ' remaining days are still written.
                For i = 0 To noOfDates - 1
                    Try
                        st = "insert into " & StockTable(chh & "Temp") & " values('" & c(i).sdat & "'," & c(i).opeBag & "," & c(i).opeQty & "," & c(i).opeRat & "," & c(i).opeAmt & "," & c(i).purBag & "," & c(i).purQty & "," & c(i).purRat & "," & c(i).purAmt & "," & c(i).issBag & "," & c(i).issQty & "," & c(i).issRat & "," & c(i).issAmt & "," & c(i).cloBag & "," & c(i).cloQty & "," & c(i).cloRat & "," & c(i).cloAmt & ")"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()

                    Catch ex As Exception
                        MsgBox(c(i).sdat & " * " & chh & "*" & ex.ToString)
                    End Try
                Next

            Catch ex As Exception
                MsgBox(" Selection Error" & ex.ToString)
            End Try

        Finally
            ' Runs even after the early Exit Sub calls above, so the connection always closes.
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds one summary row per key in arr for the dp1–dp2 range and writes it to RateAmtTempNew.
    ''' Opening comes from the first Temp row in the range, purchases and issues are summed over all
    ''' rows in the range, and closing is recomputed from those three.
    ''' </summary>
    Sub stockCopyLocatNew()

        Dim dat1 As String

        Dim opeBag, opeQty, opeRat, opeAmt As Double
        Dim purBag, purQty, purRat, purAmt As Double
        Dim issBag, issQty, issRat, issAmt As Double
        Dim cloBag, cloQty, cloRat, cloAmt As Double

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Clears the staging table so that only this run's summary rows are printed.
            st = "delete from RateAmtTempNew"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' A key whose Temp table is missing, or has no rows in the range, fails at Rows(0).
            ' Its message is shown and the loop moves on to the next key.
            For eqw = 1 To arr.Length - 1
                Try
                    Dim x As String
                    x = arr(eqw)

                    ' BETWEEN includes both ends of the dp1–dp2 range.
                    st = "select * from " & StockTable(x & "Temp") & " where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds As New DataSet
                    Dim r As Integer
                    r = adp.Fill(ds, "cha")

                    ' The opening of the range is the opening of its earliest day.
                    opeBag = ds.Tables("cha").Rows(0).Item(1).ToString
                    opeQty = ds.Tables("cha").Rows(0).Item(2).ToString
                    opeRat = ds.Tables("cha").Rows(0).Item(3).ToString
                    opeAmt = ds.Tables("cha").Rows(0).Item(4).ToString
                    ' The totals are declared outside the loop, so they are reset for each key.
                    purBag = 0
                    purQty = 0
                    purRat = 0
                    purAmt = 0
                    issBag = 0
                    issQty = 0
                    issRat = 0
                    issAmt = 0
                    For i = 0 To r - 1

                        purBag = purBag + ds.Tables("cha").Rows(i).Item(5).ToString
                        purQty = purQty + ds.Tables("cha").Rows(i).Item(6).ToString
                        purRat = purRat + ds.Tables("cha").Rows(i).Item(7).ToString
                        purAmt = purAmt + ds.Tables("cha").Rows(i).Item(8).ToString
                        issBag = issBag + ds.Tables("cha").Rows(i).Item(9).ToString
                        issQty = issQty + ds.Tables("cha").Rows(i).Item(10).ToString
                        issRat = issRat + ds.Tables("cha").Rows(i).Item(11).ToString
                        issAmt = issAmt + ds.Tables("cha").Rows(i).Item(12).ToString

                    Next

                    ' For example, opening 100 + purchases 30 - issues 20 gives closing 110.
                    cloBag = opeBag + purBag - issBag
                    cloQty = opeQty + purQty - issQty
                    cloRat = opeRat + purRat - issRat
                    cloAmt = opeAmt + purAmt - issAmt

                    ' Splits the key at the first underscore, so SiteA_RICE_NEW gives site SiteA
                    ' and item RICE_NEW.
                    dat1 = x.Substring(0, x.IndexOf("_"))
                    x = x.Substring(x.IndexOf("_") + 1)

                    ' The item is inserted before the site, followed by the sixteen measures and
                    ' seven empty text columns.
                    st = "Insert into RateAmtTempNew values('" & SqlText(x) & "','" & SqlText(dat1) & "'," & opeBag & "," & opeQty & "," & opeRat & "," & opeAmt & "," & purBag & "," & purQty & "," & purRat & "," & purAmt & "," & issBag & "," & issQty & "," & issRat & "," & issAmt & "," & cloBag & "," & cloQty & "," & cloRat & "," & cloAmt & ",'','','','','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally


                End Try

            Next

            ' Has no WHERE clause, so every row gets the same range text and remark.
            st = "update RateAmtTempNew set FromDate='" & dp1.Text & " To " & dp2.Text & "',Remark=' Stock Report '"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub


    Private Sub StockReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This query is overwritten by the next assignment, so only the second query runs.
        st = "select Commodity from commo where Commodity  like 'RICE_%'  union select Commodity from commo where Commodity  like 'PADDY_%'   order by 1"
        ' Loads commodity names into cnam, leaving out names that match '%_PADDY'.
        st = "select Commodity from commo where Commodity NOT like '%_PADDY' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")
        cnam.Items.Clear()

        For i = 0 To r - 1
            cnam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
        Next i

    End Sub

    ''' <summary>
    ''' Reloads the keys saved by the last create run, summarises them with stockCopyLocatNew, and
    ''' opens RepotPRINT with Type "weekALL".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim c As RepotPRINT
        Dim d As Integer

        Try

            st = "select * from stock order by Item_Name"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer
            r = adp.Fill(ds, "cha")

            ' An empty stock table means no register was built, so the method stops before any
            ' summary is made.
            If r = 0 Then
                MsgBox("Create Stock Register First.")
                Exit Sub
            End If
            ' Rebuilds arr with the same 1-based layout the create buttons use.
            ReDim arr(0)
            d = 0
            For i = 0 To r - 1
                d = d + 1
                ReDim Preserve arr(d)
                arr(d) = ds.Tables("cha").Rows(i).Item(0).ToString
            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

        stockCopyLocatNew()
        Type = "weekALL"
        stPrint = "select * from RateAmtTempNew order by Commodity"
        c = New RepotPRINT
        c.Show()


    End Sub

    Private Sub comSto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comSto.Click

    End Sub

    ''' <summary>
    ''' Prints one site/item pair (God, cnam) day by day over the dp1–dp2 range, copying each Temp
    ''' row into RateAmtTempNew along with its date.
    ''' </summary>
    Private Sub comStoDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStoDate.Click

        If God.Text = "" Or cnam.Text = "" Then
            MsgBox("Empty Data, Site Name or Item Name.")
            Exit Sub
        End If

        Dim cha As String
        Dim dat1 As String


        Try

            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from RateAmtTempNew"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Builds the same site_item key that the create buttons store, so it refers to the
            ' table that StockDateWise or the other builders wrote.
            cha = God.Text & "_" & cnam.Text
            st = "select * from " & StockTable(cha & "Temp") & " where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer
            r = adp.Fill(ds, "cha")

            ' Splits at the first underscore into site and item, as stockCopyLocatNew does.
            dat1 = cha.Substring(0, cha.IndexOf("_"))
            cha = cha.Substring(cha.IndexOf("_") + 1)

            For i = 0 To r - 1

                Try
                    Dim newDat As String
                    Dim newRa, newqty, newAmt, newRa1, newqty1, newAmt1, newRa2, newqty2, newAmt2, newRa3, newqty3, newAmt3, newRa4, newqty4, newAmt4, newAmt5 As Double
                    newDat = ds.Tables("cha").Rows(i).Item(0).ToString
                    ' Temp columns 1 to 16 go, in order, into the sixteen numeric columns. The
                    ' day's SDate goes into the second text column after them.
                    newRa = ds.Tables("cha").Rows(i).Item(1).ToString
                    newqty = ds.Tables("cha").Rows(i).Item(2).ToString
                    newAmt = ds.Tables("cha").Rows(i).Item(3).ToString
                    newRa1 = ds.Tables("cha").Rows(i).Item(4).ToString
                    newqty1 = ds.Tables("cha").Rows(i).Item(5).ToString
                    newAmt1 = ds.Tables("cha").Rows(i).Item(6).ToString
                    newRa2 = ds.Tables("cha").Rows(i).Item(7).ToString
                    newqty2 = ds.Tables("cha").Rows(i).Item(8).ToString
                    newAmt2 = ds.Tables("cha").Rows(i).Item(9).ToString
                    newRa3 = ds.Tables("cha").Rows(i).Item(10).ToString
                    newqty3 = ds.Tables("cha").Rows(i).Item(11).ToString
                    newAmt3 = ds.Tables("cha").Rows(i).Item(12).ToString
                    newRa4 = ds.Tables("cha").Rows(i).Item(13).ToString
                    newqty4 = ds.Tables("cha").Rows(i).Item(14).ToString
                    newAmt4 = ds.Tables("cha").Rows(i).Item(15).ToString
                    newAmt5 = ds.Tables("cha").Rows(i).Item(16).ToString
                    ' Each row is inserted on its own, so one failing date is reported and skipped
                    ' while the rest are still copied.
                    st = "Insert into RateAmtTempNew values('" & SqlText(cha) & "','" & SqlText(dat1) & "'," & newRa & "," & newqty & "," & newAmt & "," & newRa1 & "," & newqty1 & "," & newAmt1 & "," & newRa2 & "," & newqty2 & "," & newAmt2 & "," & newRa3 & "," & newqty3 & "," & newAmt3 & "," & newRa4 & "," & newqty4 & "," & newAmt4 & "," & newAmt5 & ",'','" & newDat & "','','','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try
            Next

            ' Replaces the Commodity text on every row with "item in site" and stamps the range.
            st = "update RateAmtTempNew set Commodity='" & SqlText(cnam.Text) & " in " & SqlText(God.Text) & "',FromDate='" & dp1.Text & " To " & dp2.Text & "',Remark=' Stock Report '"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim c As RepotPRINT
            Type = "weekALLDate"
            stPrint = "select * from RateAmtTempNew order by cdate(ToDate)"
            c = New RepotPRINT
            c.Show()


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub cnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the item, site and uni1 inputs.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        cnam.Text = ""
        God.Text = ""
        uni1.Text = ""
    End Sub

    ''' <summary>
    ''' Rebuilds the register for every commodity at every site listed in CommoLocation, using the
    ''' same three passes as StockItemBased_Click.
    ''' </summary>
    Private Sub StockAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockAll.Click

        Dim d As Integer
        Dim pnam, pchh, cchh As String
        ReDim arr(0)
        d = 0


        If cn.State = ConnectionState.Closed Then cn.Open()

        ds1 = New DataSet
        st = "select * from CommoLocation"
        adp = New OleDbDataAdapter(st, cn)
        ' Stops when CommoLocation is empty. The first row's date is overwritten per pair by
        ' createStockFile.
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            Exit Sub
        End If

        Try
            st = "select distinct Commodity from CommoLocation order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer
            r = adp.Fill(ds, "cha")

            For i = 0 To r - 1
                cchh = ds.Tables("cha").Rows(i).Item(0).ToString

                st = "select distinct SiteName from CommoLocation where Commodity='" & SqlText(cchh) & "'"
                adp = New OleDbDataAdapter(st, cn)
                ' The local ds1 shadows the shared ds1 that createStockFile replaces with a new
                ' DataSet, so the site list for this commodity survives those calls.
                Dim ds1 As New DataSet
                Dim r1 As Integer
                r1 = adp.Fill(ds1, "cha")

                For j = 0 To r1 - 1

                    pnam = ds1.Tables("cha").Rows(j).Item(0).ToString
                    pchh = cchh
                    ' Called with the site first and the commodity second, matching
                    ' createStockFile's parameters.
                    createStockFile(pnam, pchh)
                    d = d + 1
                    ReDim Preserve arr(d)
                    arr(d) = pnam & "_" & pchh

                Next

            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

        Me.Cursor = Cursors.WaitCursor

        For i = 1 To arr.Length - 1
            Try
                Dim x As String
                x = arr(i)
                stockCommNew(x)
            Catch ex As Exception

            End Try
        Next

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For i = 1 To arr.Length - 1
                Dim x As String
                x = arr(i)
                st = "insert into stock values('" & SqlText(x) & "','',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same as Button2_Click except for the report Type, "weekALLSite".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim c As RepotPRINT
        Dim d As Integer
        Try

            st = "select * from stock order by Item_Name"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer
            r = adp.Fill(ds, "cha")

            If r = 0 Then
                MsgBox("Create Stock Register First.")
                Exit Sub
            End If
            ReDim arr(0)
            d = 0
            For i = 0 To r - 1
                d = d + 1
                ReDim Preserve arr(d)
                arr(d) = ds.Tables("cha").Rows(i).Item(0).ToString

            Next

        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

        stockCopyLocatNew()
        Type = "weekALLSite"
        stPrint = "select * from RateAmtTempNew order by Commodity"
        c = New RepotPRINT
        c.Show()
    End Sub

    ''' <summary>
    ''' Rebuilds the register for every commodity held at site God. It keeps the same three passes:
    ''' raw tables, then Temp tables, then the stock key list.
    ''' </summary>
    Private Sub StockSiteBased_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockSiteBased.Click

        If God.Text = "" Then
            MsgBox("Empty Site.")
            Exit Sub
        End If

        Dim d As Integer
        Dim pnam, pchh As String
        ReDim arr(0)
        d = 0

        If cn.State = ConnectionState.Closed Then cn.Open()

        ds1 = New DataSet
        st = "select * from CommoLocation  where SiteName='" & SqlText(God.Text) & "'"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Balance Data Not Present.")
            Exit Sub
        End If


        Try
            st = "select distinct Commodity from CommoLocation where SiteName='" & SqlText(God.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim r As Integer
            r = adp.Fill(ds, "cha")

            For i = 0 To r - 1
                pchh = God.Text
                pnam = ds.Tables("cha").Rows(i).Item(0).ToString
                ' pchh holds the site and pnam the commodity here, so the argument order still
                ' matches createStockFile.
                createStockFile(pchh, pnam)
                d = d + 1

                ReDim Preserve arr(d)
                arr(d) = pchh & "_" & pnam

            Next

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

        Me.Cursor = Cursors.WaitCursor

        For i = 1 To arr.Length - 1
            Try
                Dim x As String
                x = arr(i)
                stockCommNew(x)
            Catch ex As Exception

            End Try
        Next

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For i = 1 To arr.Length - 1
                Dim x As String
                x = arr(i)
                st = "insert into stock values('" & SqlText(x) & "','',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the register for the single pair God/cnam. It only runs when that pair has an
    ''' opening row.
    ''' </summary>
    Private Sub StockDateWise_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockDateWise.Click
        If cnam.Text = "" Or God.Text = "" Then
            MsgBox("Empty Item-Name or Site-Name.")
            Exit Sub
        End If

        Dim d As Integer
        Dim pnam, pchh As String
        ReDim arr(0)
        d = 0

        If cn.State = ConnectionState.Closed Then cn.Open()

        ds1 = New DataSet
        st = "select * from CommoLocation  where Commodity='" & SqlText(cnam.Text) & "' and SiteName='" & SqlText(God.Text) & "'"
        adp = New OleDbDataAdapter(st, cn)
        r = adp.Fill(ds1, "cha")
        If r <> 0 Then
            startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
        Else
            MsgBox("Opening Data Not Present.")
            Exit Sub
        End If

        Try

            pchh = God.Text
            pnam = cnam.Text
            ' createStockFile overwrites startDat with this same pair's date, so stockCommNew gets
            ' a matching range.
            createStockFile(pchh, pnam)
            d = d + 1

            ReDim Preserve arr(d)
            arr(d) = pchh & "_" & pnam

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

        Me.Cursor = Cursors.WaitCursor

        For i = 1 To arr.Length - 1
            Try
                Dim x As String
                x = arr(i)
                stockCommNew(x)
            Catch ex As Exception

            End Try
        Next

        Try

            If cn.State = ConnectionState.Closed Then cn.Open()
            ' The stock table ends up holding only this one key, so Button2 and Button3 then
            ' report on just this pair.
            st = "delete from stock"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For i = 1 To arr.Length - 1
                Dim x As String
                x = arr(i)
                st = "insert into stock values('" & SqlText(x) & "','',0,0,0)"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next
            MsgBox("Successfully Stock Register Created.")

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a per-date ledger for item cnam in RateAmtTemp. iName holds the date, Qty the inflow,
    ''' Amount the outflow and Rate the balance. copyPrint then turns Rate into a running balance.
    ''' </summary>
    Private Sub balSumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles balSumm.Click

        Try

            If cnam.Text = "" Then
                MsgBox("Empty Item Name.")
                Exit Sub
            End If

            ' Shown before the first query so the wait covers the whole run.
            Me.Cursor = Cursors.WaitCursor
            Dim d As Integer = 0

            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ds1 = New DataSet
            st = "select * from Commo  where Commodity='" & SqlText(cnam.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")

            If r <> 0 Then
                ' Column 3 of the first Commo row supplies the start date for every query below.
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.")
                Exit Sub
            End If

            st = "select * from Commo where Commodity='" & SqlText(cnam.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds6 As New DataSet
            Dim r3 As Integer
            r3 = adp.Fill(ds6, "cha")
            Dim title As String = ""
            Dim item As String = cnam.Text
            Dim sumqty As Double = 0
            ' Opening quantity is the sum of column 2 across all Commo rows for the item. Val
            ' gives 0 for text that does not start with a number, e.g. Val("abc") = 0. Title lists
            ' each row's column 0, separated by commas.
            For i = 0 To r3 - 1
                title = title & ds6.Tables("cha").Rows(i).Item(0).ToString & ", "
                sumqty = sumqty + Val(ds6.Tables("cha").Rows(i).Item(2).ToString)
            Next
            ' The opening row carries its quantity in Rate, which copyPrint uses as the starting
            ' balance.
            st = "Insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & startDat & "'," & 0 & "," & 0 & "," & sumqty & ",'Opening Balance','" & SqlText(title) & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' For WHEAT items, the inflow is every WHEATMaster bill from startDat onward, with no
            ' commodity filter. For other items, it is rice purchase challans for this commodity
            ' up to dp.Text.
            If item.Contains("WHEAT") Then
                st = "select BILL_Dat,sum(Qty) from WHEATMaster M where cdate(BILL_Dat)>=cdate('" & startDat & "') group by BILL_Dat order by cdate(BILL_Dat)"

            Else
                st = "select Challan_Date,sum(Qty) from PurchaseRiceMaster mm,PurchaseRiceItem ii  where mm.Challan = ii.Challan and Commodity='" & SqlText(item) & "' and cdate(mm.Challan_Date)>=cdate('" & startDat & "') and cdate(mm.Challan_Date)<=cdate('" & dp.Text & "') group by Challan_Date order by cdate(Challan_Date)"

            End If


            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim r1, r2 As Integer

            r1 = adp.Fill(ds2, "cha")
            For i = 0 To r1 - 1
                Dim vechh, batnum, temp, newqty, AddBat As String

                vechh = ds2.Tables("cha").Rows(i).Item(0).ToString
                batnum = 0
                temp = ds2.Tables("cha").Rows(i).Item(1).ToString
                newqty = 0
                AddBat = 0

                ' Merges by date text. A date that already has a row gets its Qty increased, and a
                ' new date gets a new row.
                st = "Update RateAmtTemp set Qty=Qty+" & temp & " where  iName='" & vechh & "'"
                cmd = New OleDbCommand(st, cn)
                r2 = cmd.ExecuteNonQuery()
                If r2 = 0 Then
                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & vechh & "'," & temp & "," & 0 & "," & 0 & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
            Next


            If Not item.Contains("WHEAT") Then
                ' Production adds to inflow for ATTA, BHUSHI or REJECTION items, using the
                ' matching MillingMaster column. The adapter runs whatever query text is current
                ' at that point.
                If item.Contains("ATTA") Then
                    st = "select SDate,sum(ATTAQty) from MillingMaster where  cdate(SDate)>=cdate('" & startDat & "') group by SDate order by cdate(SDate)"
                ElseIf item = "BHUSHI" Then
                    st = "select  SDate,sum(BHUQty) from MillingMaster where  cdate(SDate)>=cdate('" & startDat & "') group by SDate order by cdate(SDate)"
                ElseIf item = "REJECTION" Then
                    st = "select SDate,sum(REJQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "') group by SDate order by cdate(SDate)"
                End If

                adp = New OleDbDataAdapter(st, cn)
                Dim ds7 As New DataSet
                Dim r7, r8 As Integer
                r7 = adp.Fill(ds7, "cha")

                For i = 0 To r7 - 1
                    Dim vechh, batnum, temp, newqty, AddBat As String

                    vechh = ds7.Tables("cha").Rows(i).Item(0).ToString
                    batnum = 0
                    temp = ds7.Tables("cha").Rows(i).Item(1).ToString
                    newqty = 0
                    AddBat = 0

                    st = "Update RateAmtTemp set Qty=Qty+" & temp & " where  iName='" & vechh & "'"
                    cmd = New OleDbCommand(st, cn)
                    r8 = cmd.ExecuteNonQuery()
                    If r8 = 0 Then
                        st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & vechh & "'," & temp & "," & 0 & "," & 0 & ",'','')"
                        cmd = New OleDbCommand(st, cn)
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If

            ' For WHEAT items, the outflow is the wheat consumed in milling. For other items, it
            ' is ATTA sales of this commodity.
            If item.Contains("WHEAT") Then
                st = "select SDate,sum(WheatQty) from MillingMaster where cdate(SDate)>=cdate('" & startDat & "') group by SDate order by cdate(SDate)"
            Else
                st = "select Invoice_Date,sum(Qty) from SaleMasterATTA mm, SaleItemATTA ii where mm.Invoice=ii.Invoice and Commodity='" & SqlText(item) & "' and cdate(Invoice_Date)>=cdate('" & startDat & "') group by Invoice_Date order by cdate(Invoice_Date)"
            End If

            adp = New OleDbDataAdapter(st, cn)
            Dim ds3 As New DataSet
            Dim r5, r6 As Integer
            r5 = adp.Fill(ds3, "cha")
            For i = 0 To r5 - 1
                Dim vechh, iName11, newqty8 As String

                vechh = ds3.Tables("cha").Rows(i).Item(0).ToString
                iName11 = 0
                newqty8 = 0
                newqty8 = ds3.Tables("cha").Rows(i).Item(1).ToString

                ' Outflow is added to Amount, the column copyPrint subtracts.
                st = "Update RateAmtTemp set Amount=Amount+" & newqty8 & " where  iName='" & vechh & "'"
                cmd = New OleDbCommand(st, cn)
                r6 = cmd.ExecuteNonQuery()
                If r6 = 0 Then
                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & vechh & "'," & 0 & "," & newqty8 & "," & 0 & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
            Next

            ' copyPrint closes the connection in its Finally block, which is why it is reopened
            ' right after.
            copyPrint()

            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Blanks Title and Remark on every row, including the opening row's labels, before
            ' printing.
            st = "update RateAmtTemp set Title='',Remark=''"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim c As RepotPRINT
            Type = "summ"
            stPrint = "select * from RateAmtTemp"
            c = New RepotPRINT
            c.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' One ledger line in copyPrint: dat is the date text, pur and iss the day's inflow and
    ''' outflow, bal the balance, and des and loc the title and remark.
    ''' </summary>
    Structure NewStock
        Public pur As Double
        Public iss As Double
        Public bal As Double
        Public des As String
        Public loc As String
        Public dat As String
    End Structure

    ''' <summary>
    ''' Rewrites RateAmtTemp with a running balance. Rows are read in date order, and then by Qty,
    ''' so an opening row with Qty 0 sorts ahead of same-date rows that have a positive Qty. The
    ''' table is then emptied, every row is inserted again with its new balance, and all rows are
    ''' stamped with the item and range.
    ''' </summary>
    Sub copyPrint()
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            ' Slot 0 is never used. Rows are stored from 1 to r, and the array grows with each
            ' row.
            Dim c(1) As NewStock


            ds1 = New DataSet
            st = "select iName,Qty,Amount,Rate,Title,Remark from RateAmtTemp order by cdate(iName) ,Qty"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")
            Dim i As Integer
            For i = 1 To r
                ReDim Preserve c(i)
                c(i) = New NewStock
                c(i).dat = ds1.Tables("cha").Rows(i - 1).Item(0).ToString
                c(i).pur = ds1.Tables("cha").Rows(i - 1).Item(1).ToString
                c(i).iss = ds1.Tables("cha").Rows(i - 1).Item(2).ToString
                c(i).bal = ds1.Tables("cha").Rows(i - 1).Item(3).ToString
                c(i).des = ds1.Tables("cha").Rows(i - 1).Item(4).ToString
                c(i).loc = ds1.Tables("cha").Rows(i - 1).Item(5).ToString
            Next

            For i = 1 To r
                If i = 1 Then
                    ' The first row starts from its own Rate, which is the opening quantity. For
                    ' example, opening 100 gives 100, then +20 in and -5 out gives 115, then -30
                    ' out gives 85.
                    c(i).bal = c(i).bal + c(i).pur - c(i).iss
                Else
                    c(i).bal = c(i - 1).bal + c(i).pur - c(i).iss
                End If
            Next
            ' Deleting and reinserting is what replaces the stored Rate with the computed balance.
            ' With r = 0 the table is simply left empty.
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            For i = 1 To r
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & c(i).dat & "'," & c(i).pur & "," & c(i).iss & "," & c(i).bal & ",'" & SqlText(c(i).des) & "','" & SqlText(c(i).loc) & "')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

            Next
            ' Stamps every row with "item in uni1" and the dp1–dp2 range.
            st = "update RateAmtTemp set Note1='" & SqlText(cnam.Text) & " in " & SqlText(uni1.Text) & "',FromDate='" & dp1.Text & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            ' Also resets the cursor, so callers that continue after this call run with the
            ' default cursor.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds a per-transaction ledger for item cnam. Unlike balSumm, rows are not grouped by date,
    ''' and each row keeps a Title (Purchase, Production or Sale/Issue) and a Remark naming the
    ''' party or batch. copyPrint then adds the running balance.
    ''' </summary>
    Private Sub balDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles balDetail.Click
        Dim title As String

        Try
            If cnam.Text = "" Then
                MsgBox("Empty Item Name.")
                Exit Sub
            End If
            Dim d As Integer = 0

            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Me.Cursor = Cursors.WaitCursor
            ds1 = New DataSet
            st = "select * from Commo  where Commodity='" & SqlText(cnam.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.")
                Exit Sub
            End If

            st = "select * from Commo where Commodity='" & SqlText(cnam.Text) & "'"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds6 As New DataSet
            Dim r3 As Integer
            r3 = adp.Fill(ds6, "cha")
            title = ""
            Dim item As String = cnam.Text
            Dim sumqty As Double = 0
            For i = 0 To r3 - 1
                title = title & ds6.Tables("cha").Rows(i).Item(0).ToString & ", "
                sumqty = sumqty + Val(ds6.Tables("cha").Rows(i).Item(2).ToString)

            Next

            ' Same opening row as balSumm: Rate holds the summed opening quantity.
            st = "Insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & startDat & "'," & 0 & "," & 0 & "," & sumqty & ",'Opening Balance','" & SqlText(title) & "')"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' PADDY items take receipts with the seller's name. Other items take rice purchase
            ' challans with the Buyer column.
            If item.Contains("PADDY") Then
                st = "select Receipt_Dat,Qty,Seller from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO  and Commodity='" & SqlText(item) & "' and cdate(Receipt_Dat)>=cdate('" & startDat & "') order by cdate(Receipt_Dat)"
            Else
                st = "select Challan_Date,Qty,Buyer from PurchaseRiceMaster m,PurchaseRiceItem i where m.Challan=i.Challan  and Commodity='" & SqlText(item) & "' and cdate(Challan_Date)>=cdate('" & startDat & "') order by cdate(Challan_Date)"
            End If
            adp = New OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim r1 As Integer
            r1 = adp.Fill(ds2, "cha")
            For i = 0 To r1 - 1
                Dim iName, temp As String
                Dim newqty As String

                iName = ds2.Tables("cha").Rows(i).Item(0).ToString
                newqty = ds2.Tables("cha").Rows(i).Item(1).ToString
                temp = ds2.Tables("cha").Rows(i).Item(2).ToString
                title = "Purchase"
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & iName & "'," & newqty & "," & 0 & "," & 0 & ",'" & title & "','" & SqlText(temp) & "')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()


            Next

            If Not item.Contains("PADDY") Then
                ' Items containing RICE, other than BROKEN_RICE and RICE_BRAN, count RiceQty only
                ' for batches whose RiceName is this item. Every other named by-product reads its
                ' own column from all milling batches.
                If item.Contains("RICE") And item <> "BROKEN_RICE" And item <> "RICE_BRAN" Then
                    st = "select SDate,RiceQty,BatchNo from MillingMaster where  RiceName='" & SqlText(item) & "' and cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"
                ElseIf item = "BROKEN_RICE" Then
                    st = "select  SDate,BrokenQty,BatchNo from MillingMaster where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "RICE_BRAN" Then
                    st = "select SDate,OilBranQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "SILKY_BRAN" Then
                    st = "select SDate,SilkyBranQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"

                ElseIf item = "AGRA" Then
                    st = "select SDate,AgraQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "CHITA" Then
                    st = "select SDate,ChitaQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "DHULA" Then
                    st = "select SDate,DhulaQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "HUSK" Then
                    st = "select SDate,HuskQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "KURA" Then
                    st = "select SDate,KuraQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')  order by cdate(SDate)"
                ElseIf item = "KOMA_KHUD" Then
                    st = "select SDate,KomaKhudQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"
                ElseIf item = "KHUD" Then
                    st = "select SDate,BhaloKhudQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"
                ElseIf item = "PACHA_AGRA" Then
                    st = "select SDate,PachaAgraQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"
                ElseIf item = "REJECTION" Then
                    st = "select SDate,RejectionQty,BatchNo from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"
                End If
                adp = New OleDbDataAdapter(st, cn)
                Dim ds7 As New DataSet
                Dim r7 As Integer
                r7 = adp.Fill(ds7, "cha")
                For i = 0 To r7 - 1
                    Dim iName, temp As String
                    Dim newqty As String

                    iName = ds7.Tables("cha").Rows(i).Item(0).ToString
                    newqty = ds7.Tables("cha").Rows(i).Item(1).ToString
                    temp = ds7.Tables("cha").Rows(i).Item(2).ToString
                    title = "Production"

                    st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & iName & "'," & newqty & "," & 0 & "," & 0 & ",'" & title & "','" & SqlText(temp) & "')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()

                Next
            End If
            ' For PADDY items, outflow is paddy consumed in milling batches, found through
            ' MillingItem by PaddyName. For other items, it is sale challans with the buyer's
            ' name.
            If item.Contains("PADDY") Then
                st = "select SDate,Qty,mm.BatchNo from MillingMaster mm, MillingItem ii where mm.BatchNo=ii.BatchNo and PaddyName='" & SqlText(item) & "' and cdate(SDate)>=cdate('" & startDat & "') order by cdate(SDate)"
            Else
                st = "select Challan_Date,Qty,Buyer from SaleMaster mm, SaleItem ii where mm.Challan=ii.Challan and Commodity='" & SqlText(item) & "' and cdate(Challan_Date)>=cdate('" & startDat & "') order by cdate(Challan_Date)"
            End If
            adp = New OleDbDataAdapter(st, cn)
            Dim ds3 As New DataSet
            Dim r5 As Integer
            r5 = adp.Fill(ds3, "cha")
            For i = 0 To r5 - 1
                Dim iname1, buy1 As String
                Dim newqty8 As String

                iname1 = ds3.Tables("cha").Rows(i).Item(0).ToString
                newqty8 = ds3.Tables("cha").Rows(i).Item(1).ToString
                buy1 = ds3.Tables("cha").Rows(i).Item(2).ToString
                title = "Sale/Issue"
                ' Outflow goes to Amount with Qty 0, the column copyPrint subtracts.
                st = "insert into RateAmtTemp(iName,Qty,Amount,Rate,Title,Remark) values('" & iname1 & "'," & 0 & "," & newqty8 & "," & 0 & ",'" & title & "','" & SqlText(buy1) & "')"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next

            ' Title and Remark are not cleared afterwards, so the detail report keeps them.
            copyPrint()


            Dim c As RepotPRINT
            Type = "summ"
            stPrint = "select * from RateAmtTemp"
            c = New RepotPRINT
            c.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Builds one valuation row per commodity: closing quantity, an average rate and an amount.
    ''' startDat comes from the first commodity row and is used as the start date for every
    ''' commodity.
    ''' </summary>
    Private Sub balALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles balALL.Click
        Try
            Me.Cursor = Cursors.WaitCursor

            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from RateAmtTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()


            ds1 = New DataSet
            st = "select * from Commo"
            ' This assignment replaces the one above, so the commodities matching '%_PADDY' are
            ' left out.
            st = "select * from commo where Commodity NOT like '%_PADDY' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                startDat = ds1.Tables("cha").Rows(0).Item(3).ToString
            Else
                MsgBox("Opening Data Not Present.")
                Exit Sub
            End If

            st = "select distinct Commodity from Commo"
            st = "select Commodity from commo where Commodity NOT like '%_PADDY' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            Dim rc As Integer
            rc = adp.Fill(ds, "cha")

            Dim sumRs As Double
            Dim sumQty As Double
            Dim sumAmt As Double
            Dim sumQty1 As Double
            Dim sumAmt1 As Double

            For i = 0 To rc - 1
                sumRs = 0
                sumQty = 0
                sumQty1 = 0
                sumAmt1 = 0
                sumAmt = 0
                Dim chh As String = ds.Tables("cha").Rows(i).Item(0).ToString
                st = "select * from Commo where Commodity='" & SqlText(chh) & "'"
                adp = New OleDbDataAdapter(st, cn)
                Dim ds11 As New DataSet
                Dim r1 As Integer
                r1 = adp.Fill(ds11, "cha")
                ' Commo column 2 supplies the opening quantity and column 1 the opening rate.
                If ds11.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    sumRs = ds11.Tables("cha").Rows(0).Item(2).ToString
                    sumAmt1 = ds11.Tables("cha").Rows(0).Item(1).ToString

                End If

                If chh.Contains("PADDY") Then
                    st = "select sum(Qty),avg(Rate) from PaddyMaster m,PaddyItem i where m.Receipt_NO=i.Receipt_NO  and Commodity='" & SqlText(chh) & "' and cdate(Receipt_Dat)>=cdate('" & startDat & "')"
                Else
                    st = "select sum(Qty),avg(Rate) from PurchaseRiceMaster m,PurchaseRiceItem i where m.Challan=i.Challan  and Commodity='" & SqlText(chh) & "' and cdate(Challan_Date)>=cdate('" & startDat & "')"
                End If
                adp = New OleDbDataAdapter(st, cn)
                Dim ds1 As New DataSet
                Dim r2 As Integer
                r2 = adp.Fill(ds1, "cha")

                ' An aggregate without GROUP BY always returns one row. When nothing matches, sum
                ' is Null, its text is empty, and the totals stay 0.
                If ds1.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    sumQty = ds1.Tables("cha").Rows(0).Item(0).ToString
                    sumAmt = ds1.Tables("cha").Rows(0).Item(1).ToString
                End If

                If Not chh.Contains("PADDY") Then

                    ' Milling output for this commodity is added to the purchased quantity, using
                    ' the same item-to-column mapping as balDetail.
                    If chh.Contains("RICE") And chh <> "BROKEN_RICE" And chh <> "RICE_BRAN" Then
                        st = "select sum(RiceQty) from MillingMaster mm where RiceName='" & SqlText(chh) & "' and cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "BROKEN_RICE" Then
                        st = "select sum(BrokenQty) from MillingMaster where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "RICE_BRAN" Then
                        st = "select sum(OilBranQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "SILKY_BRAN" Then
                        st = "select sum(SilkyBranQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"

                    ElseIf chh = "AGRA" Then
                        st = "select sum(AgraQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "CHITA" Then
                        st = "select sum(ChitaQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "DHULA" Then
                        st = "select sum(DhulaQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "HUSK" Then
                        st = "select sum(HuskQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "KURA" Then
                        st = "select sum(KuraQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "KOMA_KHUD" Then
                        st = "select sum(KomaKhudQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "KHUD" Then
                        st = "select sum(BhaloKhudQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "PACHA_AGRA" Then
                        st = "select sum(PachaAgraQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    ElseIf chh = "REJECTION" Then
                        st = "select sum(RejectionQty) from MillingMaster  where  cdate(SDate)>=cdate('" & startDat & "')"
                    End If
                    adp = New OleDbDataAdapter(st, cn)
                    Dim ds7 As New DataSet
                    Dim r7 As Integer
                    r7 = adp.Fill(ds7, "cha")

                    If ds7.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                        sumQty = sumQty + ds7.Tables("cha").Rows(0).Item(0).ToString
                    End If


                End If

                If chh.Contains("PADDY") Then
                    ' Outflow is paddy consumed in milling for PADDY names, and sales for
                    ' everything else.
                    st = "select sum(Qty) from MillingMaster mm, MillingItem ii where mm.BatchNo=ii.BatchNo and PaddyName='" & SqlText(chh) & "' and cdate(SDate)>=cdate('" & startDat & "')"
                Else
                    st = "select sum(Qty) from SaleMaster mm, SaleItem ii where mm.Challan=ii.Challan and Commodity='" & SqlText(chh) & "' and cdate(Challan_Date)>=cdate('" & startDat & "')"
                End If

                adp = New OleDbDataAdapter(st, cn)
                Dim ds3 As New DataSet
                Dim r5 As Integer
                r5 = adp.Fill(ds3, "cha")

                If ds3.Tables("cha").Rows(0).Item(0).ToString <> "" Then
                    sumQty1 = ds3.Tables("cha").Rows(0).Item(0).ToString
                End If
                ' Closing quantity is opening + purchases + production - outflow, e.g. 100 + 50 -
                ' 30 = 120.
                Dim totQty As Double = sumRs + sumQty - sumQty1
                ' The rate is the plain mean of the opening rate and the average purchase rate,
                ' rounded to two decimals, e.g. (20 + 24) / 2 = 22.00, giving an amount of 120 ×
                ' 22 = 2640. With no purchases the mean is half the opening rate.
                Dim avgRat As Single = Format(((sumAmt1 + sumAmt) / 2), "0.00")
                Dim amount As Double = totQty * avgRat
                st = "insert into RateAmtTemp(iName,Qty,Rate,Amount) values('" & SqlText(chh) & "'," & totQty & "," & avgRat & "," & amount & ")"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()


            Next

            ' Every row gets the same label, and a range running from startDat to dp2.
            st = "update RateAmtTemp set ToDate='Stock Report',FromDate='" & startDat & " To " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim c As RepotPRINT
            Type = "PurchDetail-3"
            stPrint = "select * from RateAmtTemp order by iName"
            c = New RepotPRINT
            c.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
