' Builds a day-by-day stock ledger for one commodity and a summary report across all stock items,
' using the shared OleDb connection cn and form-level fields such as st, cmd, adp, r, p, arr and
' startDat. stockCommNew reads a commodity's StockNew rows and carries each day's closing into the
' next day's opening, from the first row's date up to today. It then rewrites those days into the
' matching StockNew…Temp table. Button3_Click loads every Item_Name from stock into arr, leaving
' index 0 empty, and calls stockCopyLocatNew. That method totals each item's Temp table over the
' dp1–dp2 range into one RateAmtTempNew row and opens RepotPRINT.
Imports System.Data
Imports System.Data.OleDb
Imports System.Object
Imports Microsoft.VisualBasic

Partial Public Class stockBag
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' chh is pasted into the table names, so it must name an existing StockNew table. Every exit,
    ''' including the early ones after the message boxes, passes through the outer Finally, which
    ''' closes cn.
    ''' </summary>
    Sub stockCommNew(ByVal chh As String)
        ' This local arr holds one commNew entry per calendar day and hides the form-level arr
        ' that Button3_Click fills and stockCopyLocatNew reads.
        Dim arr() As commNew
        Dim d1 As String
        Dim d3 As Date
        Dim d4 As Date

        Try

            Dim cha1 As New DataSet
            Dim rec As Integer

            Dim noDay As Integer
            Dim i As Integer
            Dim tDate As Date
            Dim tDate2 As String
            Dim pOpeBag As String
            Try
                '***************************Stock Code 29 Dec 2010
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' Creating the Temp table fails when it already exists, and the Catch then empties
                ' it instead, so either way the run starts from an empty table.
                Try
                    st = "CREATE TABLE StockNew" & chh & "Temp (SDate text ,OpeBag number,OpeQty number,OpeRat number,OpeAmt number,PurBag number,PurQty number,PurRat number,PurAmt number,IssBag number,IssQty number,IssRat number,IssAmt number,CloBag number,CloQty number,CloRat number,CloAmt number)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "delete from StockNew" & chh & "Temp"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try

                ' With no startDat every row is read; otherwise only rows from startDat to dp.Text
                ' are kept. Sorting by cdate(SDate) puts the opening row first, and arr(0) relies
                ' on that.
                If startDat = "" Then
                    st = "select * from StockNew" & chh & " order by cdate(SDate)"
                Else
                    st = "select * from StockNew" & chh & " where cdate(SDate)>=cdate(?) and cdate(SDate)<=cdate(?)   order by cdate(SDate)"
                End If
                adp = New OleDbDataAdapter(st, cn)
                If startDat <> "" Then
                    adp.SelectCommand.Parameters.AddWithValue("@startDat", startDat)
                    adp.SelectCommand.Parameters.AddWithValue("@endDat", dp.Text)
                End If
                cha1 = New DataSet
                r = adp.Fill(cha1, "cha")

                ' No rows means no opening balance. A missing StockNew table lands in the Catch
                ' below and shows the same message.
                If r = 0 Then
                    MsgBox("" & chh & " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If

            Catch ex As Exception
                MsgBox("" & chh & "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub
            End Try

            ' Today's date is built as dd-MM-yyyy text and turned back into a Date when assigned
            ' to d3, so the conversion follows the current culture's date parsing.
            d1 = Format(Date.Now.Day, "00") & "-" & Format(Date.Now.Month, "00") & "-" & Format(Date.Now.Year, "0000")
            d4 = cha1.Tables("cha").Rows(0).Item(0).ToString
            d3 = d1

            ' Counts days from the first row's date to today inclusive: a first row dated three
            ' days ago gives noDay = 4, which fills entries 0 to 3.
            noDay = DateDiff(DateInterval.Day, d4, d3) + 1

            ' ReDim allocates noDay + 1 slots, so the last slot is never filled or inserted.
            ReDim arr(noDay)

            ' Day 0 copies the first row's opening and movements as they stand. Its closing
            ' quantity and amount are opening plus purchases minus issues.
            arr(0).sdat = cha1.Tables("cha").Rows(0).Item(0).ToString
            arr(0).opeBag = cha1.Tables("cha").Rows(0).Item(1).ToString
            arr(0).opeQty = cha1.Tables("cha").Rows(0).Item(2).ToString
            arr(0).opeRat = cha1.Tables("cha").Rows(0).Item(3).ToString
            arr(0).opeAmt = cha1.Tables("cha").Rows(0).Item(4).ToString
            arr(0).purBag = cha1.Tables("cha").Rows(0).Item(5).ToString
            arr(0).purQty = cha1.Tables("cha").Rows(0).Item(6).ToString
            arr(0).purRat = cha1.Tables("cha").Rows(0).Item(7).ToString
            arr(0).purAmt = cha1.Tables("cha").Rows(0).Item(8).ToString
            arr(0).issBag = cha1.Tables("cha").Rows(0).Item(9).ToString
            arr(0).issQty = cha1.Tables("cha").Rows(0).Item(10).ToString
            arr(0).issRat = cha1.Tables("cha").Rows(0).Item(11).ToString
            arr(0).issAmt = cha1.Tables("cha").Rows(0).Item(12).ToString
            arr(0).cloBag = arr(0).opeBag + arr(0).purBag - arr(0).issBag - arr(0).issRat
            ' Only day 0 clamps a negative bag count to zero; later days keep negative values.
            arr(0).cloBag = IIf(arr(0).cloBag < 0, 0, arr(0).cloBag)
            arr(0).cloQty = arr(0).opeQty + arr(0).purQty - arr(0).issQty
            arr(0).cloAmt = arr(0).opeAmt + arr(0).purAmt - arr(0).issAmt
            ' A zero closing quantity gives a rate of 0 instead of a division by zero.
            If arr(0).cloQty = 0 Then
                arr(0).cloRat = 0
            Else
                arr(0).cloRat = arr(0).cloAmt / arr(0).cloQty
            End If


            ' p walks the fetched rows in date order. Every row dated on or before the day is
            ' passed, and the movements of the rows of that day are added, so a row whose date
            ' text is in another form no longer holds p.
            p = 1
            rec = r
            ' Each later day opens with the previous day's closing, so a day with no rows carries
            ' the balance forward unchanged.
            For k = 1 To noDay - 1

                tDate = d4.AddDays(k)
                ' sdat keeps the first ten characters of the current culture's date text.
                tDate2 = tDate.ToString.Substring(0, 10)
                arr(k).sdat = tDate2
                arr(k).opeBag = arr(k - 1).cloBag
                arr(k).opeQty = arr(k - 1).cloQty
                arr(k).opeRat = arr(k - 1).cloRat
                arr(k).opeAmt = arr(k - 1).cloAmt
                Do While p < rec
                    pOpeBag = cha1.Tables("cha").Rows(p).Item(0).ToString
                    ' Leaving on the first later row keeps p pointing at that row for the next
                    ' day.
                    If CDate(pOpeBag).Date > tDate.Date Then Exit Do
                    ' Rows that share a day are summed: purchases of 40 and 10 bags on one day
                    ' give purBag 50. Rates are summed the same way.
                    If CDate(pOpeBag).Date = tDate.Date Then
                        arr(k).purBag = arr(k).purBag + CDbl(cha1.Tables("cha").Rows(p).Item(5).ToString)
                        arr(k).purQty = arr(k).purQty + CDbl(cha1.Tables("cha").Rows(p).Item(6).ToString)
                        arr(k).purRat = arr(k).purRat + CDbl(cha1.Tables("cha").Rows(p).Item(7).ToString)
                        arr(k).purAmt = arr(k).purAmt + CDbl(cha1.Tables("cha").Rows(p).Item(8).ToString)
                        arr(k).issBag = arr(k).issBag + CDbl(cha1.Tables("cha").Rows(p).Item(9).ToString)
                        arr(k).issQty = arr(k).issQty + CDbl(cha1.Tables("cha").Rows(p).Item(10).ToString)
                        arr(k).issRat = arr(k).issRat + CDbl(cha1.Tables("cha").Rows(p).Item(11).ToString)
                        arr(k).issAmt = arr(k).issAmt + CDbl(cha1.Tables("cha").Rows(p).Item(12).ToString)
                    End If
                    p = p + 1
                Loop
                ' Gives the closing for day k. For example, an opening quantity of 100 with
                ' purchases of 40 and issues of 30 closes at 110, and an amount of 5000 + 2000 -
                ' 1500 gives 5500, so the rate is 5500 / 110 = 50.
                arr(k).cloBag = arr(k).opeBag + arr(k).purBag - arr(k).issBag - arr(k).issRat
                arr(k).cloQty = arr(k).opeQty + arr(k).purQty - arr(k).issQty
                arr(k).cloAmt = arr(k).opeAmt + arr(k).purAmt - arr(k).issAmt
                If arr(k).cloQty = 0 Then
                    arr(k).cloRat = 0
                Else
                    arr(k).cloRat = arr(k).cloAmt / arr(k).cloQty
                End If

            Next

            ' Writes days 0 to noDay-1. The date goes in as a parameter, while the numbers are
            ' joined into the SQL text in their string form.
            For i = 0 To noDay - 1
                Try
                    st = "insert into StockNew" + chh + "Temp values(?," & arr(i).opeBag & "," & arr(i).opeQty & "," & arr(i).opeRat & "," & arr(i).opeAmt & "," & arr(i).purBag & "," & arr(i).purQty & "," & arr(i).purRat & "," & arr(i).purAmt & "," & arr(i).issBag & "," & arr(i).issQty & "," & arr(i).issRat & "," & arr(i).issAmt & "," & arr(i).cloBag & "," & arr(i).cloQty & "," & arr(i).cloRat & "," & arr(i).cloAmt & ")"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@sdat", arr(i).sdat)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    ' A failed insert is reported with its date and commodity, and the loop moves
                    ' on to the next day.
                    MsgBox(arr(i).sdat & " * " & chh & "*" & ex.ToString)

                End Try
            Next

            Exit Sub
        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the form-level arr from index 1 and the StockNew…Temp tables that stockCommNew writes.
    ''' RateAmtTempNew is emptied first, so it holds only this run's rows.
    ''' </summary>
    Sub stockCopyLocatNew()
        Dim Code As String
        Dim i As Integer

        Try

            Dim cha2 As New DataSet
            Dim rec2 As Integer

            Dim opeQty As Double
            Dim opeBag As Double
            Dim opeRat As Double
            Dim opeAmt As Double

            Dim purQty As Double
            Dim purBag As Double
            Dim purRat As Double
            Dim purAmt As Double

            Dim issQty As Double
            Dim issBag As Double
            Dim issRat As Double
            Dim issAmt As Double

            Dim cloQty As Double
            Dim cloBag As Double
            Dim cloRat As Double
            Dim cloAmt As Double

            Dim namm As String

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from RateAmtTempNew"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Index 0 is skipped because Button3_Click leaves it empty.
            For i = 1 To arr.Length - 1
                Try

                    namm = arr(i)

                    st = "select * from StockNew" + namm + "Temp" + " where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@fromDate", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("@toDate", dp2.Text)
                    cha2 = New DataSet
                    rec2 = adp.Fill(cha2, "cha")

                    ' Opening values come from the earliest row in the range. An item with no rows
                    ' in range, or with no Temp table, throws here and is reported by the Catch,
                    ' and no row is inserted for it.
                    opeBag = cha2.Tables("cha").Rows(0).Item(1).ToString
                    opeQty = cha2.Tables("cha").Rows(0).Item(2).ToString
                    opeRat = cha2.Tables("cha").Rows(0).Item(3).ToString
                    opeAmt = cha2.Tables("cha").Rows(0).Item(4).ToString
                    purQty = 0
                    purBag = 0
                    purAmt = 0
                    purRat = 0
                    issQty = 0
                    issBag = 0
                    issAmt = 0
                    issRat = 0
                    ' Purchases and issues are summed over every day in the range, including the
                    ' first day.
                    For j = 0 To rec2 - 1

                        purBag = purBag + cha2.Tables("cha").Rows(j).Item(5).ToString
                        purQty = purQty + cha2.Tables("cha").Rows(j).Item(6).ToString
                        purRat = purRat + cha2.Tables("cha").Rows(j).Item(7).ToString
                        purAmt = purAmt + cha2.Tables("cha").Rows(j).Item(8).ToString

                        issBag = issBag + cha2.Tables("cha").Rows(j).Item(9).ToString
                        issQty = issQty + cha2.Tables("cha").Rows(j).Item(10).ToString
                        issRat = issRat + cha2.Tables("cha").Rows(j).Item(11).ToString
                        issAmt = issAmt + cha2.Tables("cha").Rows(j).Item(12).ToString

                    Next
                    ' When the quantity is nonzero, the summed rates are replaced by amount over
                    ' quantity: purchases worth 2000 for 40 units give purRat 50. When it is zero,
                    ' the summed daily rates stay.
                    If purQty <> 0 Then
                        purRat = purAmt / purQty
                    End If
                    If issQty <> 0 Then
                        issRat = issAmt / issQty
                    End If

                    ' The closing is computed from the range totals, not read from the last day's
                    ' stored closing.
                    cloBag = opeBag + purBag - issBag
                    cloQty = opeQty + purQty - issQty
                    cloAmt = opeAmt + purAmt - issAmt
                    If cloQty = 0 Then
                        cloRat = 0
                    Else
                        cloRat = cloAmt / cloQty
                    End If


                    Code = "."

                    ' The two parameters fill commodity and code in that order, and the trailing
                    ' seven empty strings fill the remaining columns.
                    st = "Insert into RateAmtTempNew values(?,?," & opeBag & "," & opeQty & "," & opeRat & "," & opeAmt & "," & purBag & "," & purQty & "," & purRat & "," & purAmt & "," & issBag & "," & issQty & "," & issRat & "," & issAmt & "," & cloBag & "," & cloQty & "," & cloRat & "," & cloAmt & ",'','','','','','','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("@commodity", namm)
                    cmd.Parameters.AddWithValue("@code", Code)
                    cmd.ExecuteNonQuery()


                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally

                End Try
            Next

            ' With no Where clause, the update stamps every row with the same date-range text and
            ' remark.
            st = "update RateAmtTempNew set FromDate=?,Remark=' Stock Report '"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@fromDate", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            ' [Type] and stPrint are form-level values that are set just before the RepotPRINT
            ' form is shown.
            [Type] = "weekALL"

            stPrint = "select * from RateAmtTempNew order by Commodity"
            Dim d7 As New RepotPRINT
            d7.Show()

            Exit Sub
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Collects the stock item names and then hands off to stockCopyLocatNew. When cn is closed,
    ''' the adapter's Fill opens and closes it itself.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim k As Integer
        Dim i, rec As Integer
        '***************************For Copy Location
        Try
            st = "select * from stock order by Item_Name"
            adp = New OleDbDataAdapter(st, cn)
            Dim cha As New DataSet
            rec = adp.Fill(cha, "cha")
            If rec = 0 Then
                MsgBox("Create Stock Register First.")
                Exit Sub
            End If
            ' arr(0) stays empty and the names go to indexes 1 through rec, matching the loop in
            ' stockCopyLocatNew that starts at 1. For example, three items give arr a length of 4.
            ReDim arr(0)
            k = 0
            For i = 0 To rec - 1
                k = k + 1
                ReDim Preserve arr(k)
                arr(k) = cha.Tables("cha").Rows(i).Item(0).ToString
            Next
        Catch ex As Exception
            ' If reading the names fails, the error is shown and stockCopyLocatNew still runs on
            ' whatever arr holds. Only the empty-register case returns before the call.
            MsgBox(ex.ToString)
        End Try


        '****for Copy Location Ends



        stockCopyLocatNew()

    End Sub

End Class
