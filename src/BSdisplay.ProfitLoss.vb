' Builds the profit and loss figures by reading ledger and stock totals and writing them into the
' PLToByMaster and PLToByItem tables through the shared OleDb connection cn. truckExp and
' closeIncome add sums from the two ODBC sources quavivia and RationAddi. otherDirExpIncome and
' Indirect read the Ledger table and per-ledger L tables. All four methods share the class fields
' cn, st, cmd and adp, open cn only if it is closed, and close it in Finally, so each call leaves
' cn closed. The two buttons clear the grids and totals, or close the form.
Imports System.Data.Odbc
Imports System.Data.Odbc.OdbcConnection
Partial Public Class BSdisplay
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Totals freight, loading and unloading cost for godown lifts and dealer memos across both the
    ''' quavivia and RationAddi databases, then stores the result as Carriage Inward.
    ''' </summary>
    Sub truckExp()
        ' Any error not caught by the inner Try blocks below, including the final update, is shown
        ' in a message box, and cn is still closed in Finally.
        Try
            Dim ra As Integer
            Dim sa As String
            Dim bala As Double
            ' bala collects up to four sums: godown lifts and dealer memos, from each of the two
            ' ODBC sources.
            bala = 0
            sa = "Dsn=quavivia"
            Dim con111 As New OdbcConnection(sa)
            Dim adp12 As New OdbcDataAdapter
            Dim ds11 As New DataSet
            Try
                ' Each lifted row costs quantity times the sum of its three rates; for example,
                ' QtyLifted 10 with FreightRate 2, LoadingRate 0.5 and UnloadingRate 0.5 gives 20
                ' + 5 + 5 = 30.
                sa = "select sum(QtyLifted*FreightRate + QtyLifted*LoadingRate + QtyLifted*UnloadingRate) from DoQtyLifted di, DoMaster dm, RateGodown where dm.Godown=RateGodown.Godown AND di.DOno=dm.dono"
                adp12 = New OdbcDataAdapter(sa, con111)
                ra = adp12.Fill(ds11, "cha")
                ' SUM over no rows returns DBNull, whose ToString is empty, so that case adds
                ' nothing; Val then parses the text with a period as the decimal point.
                If Not ds11.Tables("cha").Rows(0).Item(0).ToString = "" Then bala = bala + Val(ds11.Tables("cha").Rows(0).Item(0).ToString)
            Catch ex As Exception

            End Try
            ' Each query has its own Try, so one that fails adds nothing and the remaining sums
            ' are still counted.
            Try
                sa = "select sum(mi.Qty*FreightRate + mi.Qty*LoadingRate + mi.Qty*UnloadingRate) from MemoItem mi, MemoMaster mm, RateDealer rd, dealer dd where mm.DealerCode=rd.DealerCode AND  mi.MemoNo=mm.MemoNo and mm.DealerCode=dd.DealerCode"
                adp12 = New OdbcDataAdapter(sa, con111)
                ds11 = New DataSet
                ra = adp12.Fill(ds11, "cha")
                If Not ds11.Tables("cha").Rows(0).Item(0).ToString = "" Then bala = bala + Val(ds11.Tables("cha").Rows(0).Item(0).ToString)
            Catch ex As Exception

            End Try
            Dim s As String
            s = "Dsn=RationAddi"
            ' The same two queries are run against the RationAddi source, and their results are
            ' added into the same bala total.
            Dim con11 As New OdbcConnection(s)
            Dim adp1 As New OdbcDataAdapter
            s = "select sum(QtyLifted*FreightRate + QtyLifted*LoadingRate + QtyLifted*UnloadingRate) from DoQtyLifted di, DoMaster dm, RateGodown where dm.Godown=RateGodown.Godown AND di.DOno=dm.dono"
            adp1 = New OdbcDataAdapter(s, con11)
            Dim ds1 As New DataSet
            Dim r As Integer
            Try
                r = adp1.Fill(ds1, "cha")
                If Not ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then bala = bala + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Catch ex As Exception

            End Try
            sa = "select sum(mi.Qty*FreightRate + mi.Qty*LoadingRate + mi.Qty*UnloadingRate) from MemoItem mi, MemoMaster mm, RateDealer rd, dealer dd where mm.DealerCode=rd.DealerCode AND  mi.MemoNo=mm.MemoNo and mm.DealerCode=dd.DealerCode"
            adp12 = New OdbcDataAdapter(sa, con11)
            ds11 = New DataSet
            Try
                ra = adp12.Fill(ds11, "cha")
                If Not ds11.Tables("cha").Rows(0).Item(0).ToString = "" Then bala = bala + Val(ds11.Tables("cha").Rows(0).Item(0).ToString)
            Catch ex As Exception

            End Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The invariant culture keeps a period as the decimal separator, so 1234.5 is written
            ' as 1234.5 and not as 1234,5, which would break the SQL. The update has no WHERE
            ' clause, so it sets to3 on every row of PLToByMaster.
            st = "update PLToByMaster set to3='Carriage Inward',to3amt=" & bala.ToString(System.Globalization.CultureInfo.InvariantCulture)
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Values the closing stock as Closing times Rate, summed over matching commodities in both
    ''' ODBC sources, and writes the total to the by3 slot.
    ''' </summary>
    Sub closeIncome()
        Try
            Dim ra As Integer
            Dim sa As String
            Dim bala As Double
            bala = 0
            sa = "Dsn=quavivia"
            Dim con111 As New OdbcConnection(sa)
            Dim adp12 As New OdbcDataAdapter
            sa = "select sum(Closing*Rate) from Commo m, CommoStockTemp i where m.commodity=i.commodity"
            adp12 = New OdbcDataAdapter(sa, con111)
            Dim ds11 As New DataSet
            ' Unlike truckExp, these fills have no inner Try, so an error in either source skips
            ' the update and goes straight to the message box.
            ra = adp12.Fill(ds11, "cha")
            If Not ds11.Tables("cha").Rows(0).Item(0).ToString = "" Then bala = bala + Val(ds11.Tables("cha").Rows(0).Item(0).ToString)
            Dim s As String
            s = "Dsn=RationAddi"
            Dim con11 As New OdbcConnection(s)
            Dim adp1 As New OdbcDataAdapter
            s = "select sum(Closing*Rate) from Commo m, CommoStockTemp i where m.commodity=i.commodity"
            adp1 = New OdbcDataAdapter(s, con11)
            Dim ds1 As New DataSet
            Dim r As Integer
            r = adp1.Fill(ds1, "cha")
            If Not ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then bala = bala + Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "update PLToByMaster set by3='Closing Stock',by3amt=" & bala.ToString(System.Globalization.CultureInfo.InvariantCulture)
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)

        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the numbered slots to4–to7 with direct expenses (sum of Debit) and by4–by7 with direct
    ''' incomes (sum of Credit), blanking any slots left unused.
    ''' </summary>
    Sub otherDirExpIncome()
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Carriage Inward is excluded because truckExp writes that figure into to3.
            st = "SELECT * from Ledger where Lname not in('Opening Stock','Purchase','Carriage Inward') and gName='Direct Expenses'"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim tr, av2, lcode As Integer
            Dim tnm As String
            Dim adate As Double
            ' Direct expense names go into the numbered columns to4 through to7, one per ledger in
            ' the order returned; ledgers past the fourth are added into to7.
            tr = 4
            For av2 = 0 To r - 1
                ' The first column is the ledger code, which names that ledger's table L<code>. It
                ' is converted to Integer outside the inner Try, so a code that is not numeric
                ' ends the whole method through the outer Catch.
                lcode = ds1.Tables("cha").Rows(av2).Item(0).ToString
                tnm = ds1.Tables("cha").Rows(av2).Item(1).ToString
                adate = 0
                Try
                    st = "select sum(Debit) from L" & lcode
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds11 As New DataSet
                    Dim ra As Integer
                    ra = adp.Fill(ds11, "cha")
                    If Not ds11.Tables("cha").Rows(0).Item(0).ToString = "" Then adate = adate + Val(ds11.Tables("cha").Rows(0).Item(0).ToString)
                Catch ex As Exception
                    ' After a failed sum, adate stays 0 and that zero is still written for the
                    ' ledger.
                    MsgBox("494")
                End Try
                ' With tr at 5, for example, this sets to5 to the ledger name, with quotes
                ' doubled, and sets to5amt to its total.
                st = "update PLToByMaster set to" & tr & "='" & Replace(tnm, "'", "''") & "',to" & tr & "amt=" & adate.ToString(System.Globalization.CultureInfo.InvariantCulture)
                cmd = New OleDb.OleDbCommand(st, cn)
                ' Only to4 to to7 exist: a fifth and later ledger is added into to7, its name
                ' joined to to7's.
                If tr > 7 Then
                    st = "update PLToByMaster set to7=to7 & ', ' & ?,to7amt=to7amt+?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", tnm)
                    cmd.Parameters.AddWithValue("?", adate)
                End If
                cmd.ExecuteNonQuery()
                tr = tr + 1
            Next
            ' For example, with only two expense ledgers tr ends at 6, so this loop clears to6 and
            ' to7. When four or more ledgers were read, tr is already past 7 and the loop does
            ' nothing.
            Do Until tr > 7
                st = "update PLToByMaster set to" & tr & "='',to" & tr & "amt=0"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                tr = tr + 1
            Loop
            st = "SELECT * from Ledger where Lname not in('Closing Stock','Purchase Return','Sales') and gName='Direct Incomes'"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            tr = 4
            For av2 = 0 To r - 1
                lcode = ds1.Tables("cha").Rows(av2).Item(0).ToString
                tnm = ds1.Tables("cha").Rows(av2).Item(1).ToString
                adate = 0
                Try
                    ' An income ledger's figure is its credit, as Indirect reads it.
                    st = "select sum(Credit) from L" & lcode
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds11 As New DataSet
                    Dim ra As Integer
                    ra = adp.Fill(ds11, "cha")
                    If Not ds11.Tables("cha").Rows(0).Item(0).ToString = "" Then adate = adate + Val(ds11.Tables("cha").Rows(0).Item(0).ToString)
                Catch ex As Exception
                    MsgBox("524")
                End Try
                ' The income side follows the same slot rules as the expense side, writing to
                ' by4–by7 and adding overflow into by7.
                st = "update PLToByMaster set by" & tr & "='" & Replace(tnm, "'", "''") & "',by" & tr & "amt=" & adate.ToString(System.Globalization.CultureInfo.InvariantCulture)
                cmd = New OleDb.OleDbCommand(st, cn)
                If tr > 7 Then
                    st = "update PLToByMaster set by7=by7 & ', ' & ?,by7amt=by7amt+?"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", tnm)
                    cmd.Parameters.AddWithValue("?", adate)
                End If
                cmd.ExecuteNonQuery()
                tr = tr + 1
            Next
            Do Until tr > 7
                st = "update PLToByMaster set by" & tr & "='',by" & tr & "amt=0"
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                tr = tr + 1
            Loop
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Appends one PLToByItem row per position in the longer of the indirect expense and
    ''' indirect income lists, pairing the two by position in name order.
    ''' </summary>
    Sub Indirect()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Both lists are sorted by ledger name, so the pairing on each PLToByItem row depends
            ' on alphabetical order.
            st = "SELECT * from Ledger where gName='Indirect Expenses' order by lname"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            st = "SELECT * from Ledger where gName='Indirect Incomes' order by lname"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds2 As New DataSet
            Dim rB As Integer
            rB = adp.Fill(ds2, "cha")
            Dim z As Integer
            ' The longer of the two lists drives this loop; expense and income ledgers are read
            ' by the same index z.
            For z = 0 To Math.Max(r, rB) - 1
                Dim lC As Double
                Dim lrec As Double
                Dim lcode As Integer
                Dim lname As String
                lcode = 0
                lname = ""
                lC = 0
                Try
                    ' Past the last expense ledger the expense side stays empty.
                    If z >= ds.Tables("cha").Rows.Count Then Exit Try
                    lcode = ds.Tables("cha").Rows(z).Item(0).ToString
                    lname = ds.Tables("cha").Rows(z).Item(1).ToString
                    lC = 0
                    st = "select sum(Debit) from L" & lcode
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds1 As New DataSet
                    ' This local r hides the class field r only inside this Try block. The loop
                    ' bound above was already worked out from the field before the loop started.
                    Dim r As Integer
                    r = adp.Fill(ds1, "cha")
                    If Not ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then lC = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                Dim lrecname As String
                Dim lrccode As Integer
                lrccode = 0
                lrecname = ""
                lrec = 0
                Try
                    ' There is no bounds check here. Once z passes the last income ledger, the
                    ' exception is swallowed and lrec stays 0, which leaves the income side empty.
                    lrccode = ds2.Tables("cha").Rows(z).Item(0).ToString
                    lrecname = ds2.Tables("cha").Rows(z).Item(1).ToString
                    lrec = 0
                    st = "select sum(credit) from L" & lrccode
                    adp = New OleDb.OleDbDataAdapter(st, cn)
                    Dim ds1 As New DataSet
                    Dim rh As Integer
                    rh = adp.Fill(ds1, "cha")
                    If Not ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then lrec = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
                Catch ex As Exception

                End Try
                ' A side whose total is zero is written as an empty name with amount 0, so a row
                ' is only meaningful when at least one side is nonzero.
                If Not lC = 0 And Not lrec = 0 Then
                    st = "Insert into PLToByItem values(1,'" & Replace(lname, "'", "''") & "'," & lC.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'" & Replace(lrecname, "'", "''") & "'," & lrec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                Else
                    If lC = 0 And Not lrec = 0 Then
                        st = "Insert into PLToByItem values(1,'',0,'" & Replace(lrecname, "'", "''") & "'," & lrec.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                    Else
                        If lrec = 0 And Not lC = 0 Then
                            st = "Insert into PLToByItem values(1,'" & Replace(lname, "'", "''") & "'," & lC.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",'',0)"
                        End If
                    End If
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Binds all four grids to a new empty DataSet, which clears what they show, and resets the
    ''' three totals to 0.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim ds As New DataSet
        dg1.DataSource = ds
        dg2.DataSource = ds
        dg3.DataSource = ds
        dg4.DataSource = ds
        cBal.Text = 0
        CloseAmt.Text = 0
        gstAmt.Text = 0
    End Sub

    ''' <summary>
    ''' Closing the form ends the screen.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

End Class
