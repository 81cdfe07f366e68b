' Builds and reports day-by-day stock ledgers for the commodity bags listed in CommoBag, using the
' shared connection cn and shared fields such as st, adp, cmd, r, p and startDat. creat_Click
' calls stockComm for every bag. stockComm rebuilds that bag's stock<name>Temp table with one row
' per calendar day, from its first source entry through today. perrepo_Click copies one bag's Temp
' rows between the two date pickers into stockPrint and opens the print form. stockCopy sums every
' bag's Temp rows over the same range into one summary row per bag in CommoStockTemp, so both
' report paths read the tables that stockComm writes.
Imports System.Data
Imports System.Data.OleDb
Imports TallaVia.Module1

Partial Public Class stockBag
    Inherits System.Windows.Forms.Form

    Private Sub perrepo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles perrepo.Click
        ' A name containing PADDY in any letter case, such as "Paddy Bag", selects stockcommPaddy,
        ' and every other name selects stockcomm.
        If cnam.Text.ToUpper.Contains("PADDY") = True Then
            [Type] = "stockcommPaddy"
        Else
            [Type] = "stockcomm"
        End If

        If cnam.Text = "" Then
            MsgBox("Empty Bag.")
            Exit Sub
        End If
        Try
            ' The name becomes part of a table name, so it is matched against CommoBag ignoring
            ' case and the stored spelling is used; an unlisted name is treated like an empty bag.
            Dim bagName As String = commodityName(cnam.Text)
            If bagName Is Nothing Then
                MsgBox("Empty Bag.")
                Exit Sub
            End If
            ' This fill only counts the rows in the range, so an empty range stops here before
            ' stockPrint is cleared.
            st = "select * from stock" + bagName + "Temp where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"

            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r = 0 Then
                MsgBox("At First Display Report. Then Print.")
                Exit Sub
            End If
            ' The adapter fill opens and closes the connection itself, but the commands below need
            ' it open.
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from stockPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into stockPrint select SDate,Opening,Production,Total,Delivered,Closing,Remark,Period from stock" + bagName + "Temp where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()
            ' The Temp tables have no commodity column, so every copied row is stamped with the
            ' selected name afterwards.
            st = "update  stockPrint set Commodity=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", cnam.Text)
            cmd.ExecuteNonQuery()
            cn.Close()
            st = "select * from stockPrint"
            stPrint = st
            Dim rep As New RepotPRINT
            rep.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' This is reached after a shown report or a caught error, but not after the early exits,
        ' so the button stays enabled when there was nothing to print.
        perrepo.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns the first-column CommoBag value that equals nam ignoring case, so "rice" returns
    ''' "Rice" if that row exists. It returns Nothing when no row matches or the table is empty.
    ''' </summary>
    Private Function commodityName(ByVal nam As String) As String
        Dim bagAdp As New OleDbDataAdapter("select * from CommoBag", cn)
        Dim bagDs As New DataSet
        Dim n As Integer = bagAdp.Fill(bagDs, "cha")
        For k As Integer = 0 To n - 1
            Dim s As String = bagDs.Tables("cha").Rows(k).Item(0).ToString
            If String.Equals(s, nam, StringComparison.OrdinalIgnoreCase) Then Return s
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Binding a new empty DataSet clears the grid.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ds1 = New DataSet
        dg1.DataSource = ds1
    End Sub

    Private Sub dp1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dp1.ValueChanged

    End Sub

    Private Sub creat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles creat.Click
        If cnam.Text = "Milling" Then
            MsgBox("Use Milling Menu for Milling Stock.")
            Exit Sub
        End If
        ds1 = New DataSet
        st = "select * from CommoBag"
        adp = New OleDbDataAdapter(st, cn)

        r = adp.Fill(ds1, "cha")
        ' The opening balance date is read from column 3 of the first CommoBag row. When CommoBag
        ' is empty, startDat keeps the value it held before.
        If r <> 0 Then startDat = ds1.Tables("cha").Rows(0).Item(3).ToString()
        ' VB string comparison treats Nothing as "", so both an unset date and an empty date go to
        ' the Else branch.
        If startDat <> Nothing Then
            MsgBox("Current Opening Balance Date =" + startDat)
        Else
            MsgBox("First Set Opening Balance Date from 'Set Date for Opening Balance' Option.")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        st = "select * from CommoBag"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        Dim ds As New DataSet
        Dim v As Integer
        v = adp.Fill(ds, "cha")
        Dim i As Integer
        Dim ssa As String
        ' Each bag is rebuilt on its own, and an exception for one bag is swallowed so the loop
        ' goes on. The success message is shown in every case.
        For i = 0 To v - 1
            Try
                ssa = ds.Tables("cha").Rows(i).Item(0).ToString
                stockComm(ssa)
            Catch ex As Exception

            End Try
        Next
        Me.Cursor = Cursors.Default
        MsgBox(" Account Successfully Created.")

    End Sub
    ''' <summary>
    ''' Rebuilds stock&lt;chh&gt;Temp from the source table stock&lt;chh&gt; as one row per day,
    ''' where each day's closing becomes the next day's opening.
    ''' </summary>
    Public Sub stockComm(ByVal chh As String)
        Try
            Dim ds As New DataSet

            Try
                If chh = "Milling" Then Exit Sub
                If cn.State = ConnectionState.Closed Then cn.Open()
                ' A failing delete is taken to mean the Temp table does not exist, so the table is
                ' created with the columns the reports read.
                Try
                    st = "delete from stock" + chh + "Temp"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    st = "CREATE TABLE stock" + chh + "Temp (SDate text,Opening number,Production number,Total number,Delivered number,Closing number,Remark Text,Period Text)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End Try
                ' Without startDat every source row is used; otherwise rows dated before it are
                ' left out. The first row returned seeds day 0.
                If startDat = "" Then
                    st = "select * from stock" + chh + " order by cdate(SDate)"
                Else
                    st = "select * from stock" + chh + " where cdate(SDate)>=cdate(?)  order by cdate(SDate)"
                End If
                adp = New OleDbDataAdapter(st, cn)
                If startDat <> "" Then adp.SelectCommand.Parameters.AddWithValue("?", CStr(startDat))
                ds = New DataSet
                r = adp.Fill(ds, "cha")
                ' With no source rows there is nothing to seed day 0. Exiting inside Try still
                ' runs the outer Finally, which closes cn.
                If r = 0 Then
                    MsgBox("" + chh + " has not been set with Opening Balance. At first Set Opening Balance.")
                    Exit Sub
                End If
            Catch ex As Exception
                MsgBox("" + chh + "  has not been set with Opening Balance. At first Set Opening Balance.")
                Exit Sub
            End Try

            ' Today's date is built as dd-MM-yyyy text, and the conversion to Date that follows
            ' uses the current culture's date order.
            Dim qq1 As String = "" + Format(Date.Now.Day, "00") + "-" + Format(Date.Now.Month, "00") + "-" + Format(Date.Now.Year, "0000") + ""

            Dim db As Date = ds.Tables("cha").Rows(0).Item(0).ToString
            Dim da As Date = qq1
            Dim ttd As Integer
            ' The count covers days from the first entry through today inclusive: a first entry on
            ' the 1st with today the 5th gives DateDiff 4 and ttd 5.
            ttd = DateAndTime.DateDiff(DateInterval.Day, db, da) + 1

            ' A VB array declaration takes the upper bound, so commo has ttd+1 slots, of which
            ' only 0 to ttd-1 are filled and inserted.
            Dim commo(ttd) As comm
            commo(0).sdat = ds.Tables("cha").Rows(0).Item(0).ToString
            commo(0).open = ds.Tables("cha").Rows(0).Item(1).ToString
            commo(0).rece = ds.Tables("cha").Rows(0).Item(2).ToString
            ' Day 0 comes straight from the first row: tota is opening plus receipts, and clos is
            ' tota minus deliveries.
            commo(0).tota = commo(0).open + commo(0).rece
            commo(0).deli = ds.Tables("cha").Rows(0).Item(3).ToString
            commo(0).clos = commo(0).tota - commo(0).deli

            Dim lr, i As Integer
            Dim da1 As String
            Dim rec, dep As String
            Dim ttq As String
            ' p starts at 1 because row 0 already seeded day 0, and lr keeps the row count from
            ' the fill.
            p = 1
            lr = r
            ' Walks every calendar day. p points at the next unused source row and moves past
            ' every row dated on or before the day.
            For i = 1 To ttd - 1
                ' The day is compared as a date. sdat keeps the first 10 characters of
                ' Date.ToString.
                da1 = db.AddDays(i).ToString.Substring(0, 10)
                commo(i).sdat = da1
                commo(i).open = commo(i - 1).clos
                commo(i).rece = 0
                commo(i).deli = 0
                Do While p < lr
                    ttq = ds.Tables("cha").Rows(p).Item(0).ToString
                    ' The rows are sorted by date, so a later date ends the scan for this day and
                    ' p stays on that row for the next day.
                    If CDate(ttq).Date > db.AddDays(i).Date Then Exit Do
                    If CDate(ttq).Date = db.AddDays(i).Date Then
                        rec = ds.Tables("cha").Rows(p).Item(2).ToString
                        dep = ds.Tables("cha").Rows(p).Item(3).ToString
                        ' Several rows on the same day add up. With opening 100 and rows of 20
                        ' in/5 out and 0 in/10 out, the day gets rece 20, deli 15, tota 120 and
                        ' clos 105.
                        commo(i).rece = commo(i).rece + CDbl(rec)
                        commo(i).deli = commo(i).deli + CDbl(dep)
                    End If
                    p = p + 1
                Loop
                commo(i).tota = commo(i).open + commo(i).rece
                commo(i).clos = commo(i).tota - commo(i).deli
            Next
            For i = 0 To ttd - 1
                Try
                    If chh = "Milling" Then
                        GoTo xn1
                    End If
                    ' Only the date goes as a parameter. A failed insert stops the rebuild and is
                    ' reported by the outer handler.
                    st = "insert into stock" & chh & "Temp values(?," & commo(i).open & "," & commo(i).rece & "," & commo(i).tota & "," & commo(i).deli & "," & commo(i).clos & ",'','')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", commo(i).sdat)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                    Throw
                End Try
xn1:
            Next
        Catch ex As Exception
            MsgBox(" Selection Error" + ex.ToString)
        Finally
            ' Closes cn on every path through stockComm, including the early exits.
            cn.Close()
        End Try


    End Sub

    Private Sub cnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnam.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Writes one summary row per bag into CommoStockTemp for the range in dp1 and dp2. The opening
    ''' comes from the range's first row, and production and deliveries are summed over the range.
    ''' </summary>
    Public Sub stockCopy()


        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim i, lr, dq As Integer
            st = "delete from CommoStockTemp"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Dim bg As String
            st = "select * from CommoBag"
            adp = New OleDbDataAdapter(st, cn)
            Dim dsu As New DataSet
            Dim fg As Integer

            fg = adp.Fill(dsu, "cha")

            ' Each bag has its own Try, so a bag whose Temp table is missing or has no rows in
            ' range shows its error, and the loop moves on to the next bag.
            For i = 0 To fg - 1
                Try
                    bg = dsu.Tables("cha").Rows(i).Item(0).ToString
                    st = "select * from stock" + bg + "Temp where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
                    adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
                    Dim ds As New DataSet
                    lr = adp.Fill(ds, "cha")
                    Dim open, clos, rece, deli, adjst, adjOut, loss As Double
                    Dim open1 As Double
                    open = CDbl(ds.Tables("cha").Rows(0).Item(1).ToString)
                    rece = 0 : adjst = 0 : deli = 0 : adjOut = 0 : loss = 0
                    Dim sdat, [rem] As String
                    sdat = "" : [rem] = ""
                    For dq = 0 To lr - 1
                        ' Column 2 is Production and column 4 is Delivered in the Temp layout. Val
                        ' gives 0 for text with no leading number, where CDbl would throw.
                        rece = rece + CDbl(ds.Tables("cha").Rows(dq).Item(2).ToString)
                        deli = deli + Val(ds.Tables("cha").Rows(dq).Item(4).ToString)
                    Next
                    ' adjst, adjOut and loss stay 0, so open1 is open plus receipts and clos is
                    ' open1 minus deliveries: 50, 30 and 20 give 80 and 60.
                    open1 = open + rece + adjst
                    clos = open1 - (deli + adjOut + loss)
                    ' The numbers are written into the SQL text. Bag name, dp1 twice, dp2 and the
                    ' empty sdat and rem bind to the ? markers in that order, because OleDb
                    ' parameters are positional.
                    st = "Insert into CommoStockTemp values(?,?," & open & "," & rece & "," & open1 & "," & deli & "," & loss & "," & clos & ",?,?," & adjst & ",?," & adjOut & ",?)"
                    cmd = New OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", bg)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.Parameters.AddWithValue("?", dp1.Text)
                    cmd.Parameters.AddWithValue("?", dp2.Text)
                    cmd.Parameters.AddWithValue("?", sdat)
                    cmd.Parameters.AddWithValue("?", [rem])
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    MsgBox(ex.ToString)
                Finally

                End Try
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub
End Class
