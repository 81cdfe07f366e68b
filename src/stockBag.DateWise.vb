' Builds a date-range stock report for the typed commodity name. The click handler checks the
' name, then empties RateAmtTempNew. It reads the rows of the per-name StockNew…Temp table that
' fall between the two picker dates, copies each one into RateAmtTempNew, and stamps every copied
' row with the name, the range and a remark before opening RepotPRINT. The connection and the cmd,
' adp and st objects are shared with the rest of the form.
Imports System.Data.OleDb
Partial Public Class stockBag
    Inherits System.Windows.Forms.Form

    Private Sub comStoDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comStoDate.Click
        If cnam.Text = "" Then
            MsgBox("Empty Paddy Name.")
        ElseIf Not cnam.Text.All(Function(ch) Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then
            MsgBox("Invalid Paddy Name.")
        Else
            Try
                If cn.State = ConnectionState.Closed Then
                    cn.Open()
                End If
                ' The table is emptied first so that the report holds only this run's rows.
                st = "delete from RateAmtTempNew"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                Dim nam, dat As String
                nam = cnam.Text
                st = "select * from StockNew" & cnam.Text & "Temp where cdate(SDate) between cdate(?) and cdate(?) order by cdate(SDate)"
                adp = New OleDbDataAdapter(st, cn)
                ' OleDb binds ? markers by position, so d1 fills the first cdate(?) and d2 the
                ' second. Both dates go in as text and cdate converts them in the query.
                adp.SelectCommand.Parameters.AddWithValue("@d1", dp1.Text)
                adp.SelectCommand.Parameters.AddWithValue("@d2", dp2.Text)

                Dim ds As New DataSet
                Dim p, x As Integer
                Dim kt As String
                ' Fill returns the number of rows loaded. If none match the range, the loop is
                ' skipped and the report opens over an empty table.
                x = adp.Fill(ds, "cha")
                dat = "."
                For p = 0 To x - 1
                    ' Each row has its own Try, so a row whose field cannot pass CDbl shows the
                    ' error and is skipped while the loop goes on.
                    Try
                        kt = ds.Tables("cha").Rows(p)(0).ToString
                        Dim sdb, sdk, pi, lot, sb, sk, ob, ab, ao, ph, ck, s_a, rat, amt, kcp, net As Double
                        sdb = CDbl(ds.Tables("cha").Rows(p)(1).ToString)
                        sdk = CDbl(ds.Tables("cha").Rows(p)(2).ToString)
                        pi = CDbl(ds.Tables("cha").Rows(p)(3).ToString)
                        lot = CDbl(ds.Tables("cha").Rows(p)(4).ToString)
                        sb = CDbl(ds.Tables("cha").Rows(p)(5).ToString)
                        sk = CDbl(ds.Tables("cha").Rows(p)(6).ToString)
                        ob = CDbl(ds.Tables("cha").Rows(p)(7).ToString)
                        ab = CDbl(ds.Tables("cha").Rows(p)(8).ToString)
                        ao = CDbl(ds.Tables("cha").Rows(p)(9).ToString)
                        ph = CDbl(ds.Tables("cha").Rows(p)(10).ToString)
                        ck = CDbl(ds.Tables("cha").Rows(p)(11).ToString)
                        s_a = CDbl(ds.Tables("cha").Rows(p)(12).ToString)
                        rat = CDbl(ds.Tables("cha").Rows(p)(13).ToString)
                        amt = CDbl(ds.Tables("cha").Rows(p)(14).ToString)
                        kcp = CDbl(ds.Tables("cha").Rows(p)(15).ToString)
                        net = CDbl(ds.Tables("cha").Rows(p)(16).ToString)
                        Dim m1, m2 As String
                        m1 = "0"
                        m2 = "0"
                        st = "Insert into RateAmtTempNew values(?,'" & dat & "'," & sdb & "," & sdk & "," & pi & "," & lot & "," & sb & "," & sk & "," & ob & "," & ab & "," & ao & "," & ph & "," & ck & "," & s_a & "," & rat & "," & amt & "," & kcp & "," & net & ",'',?,'','','','','')"
                        ' ph and s_a are not written. ck moves into the slot where ph would go,
                        ' and two zeros fill the slots before rat.
                        st = "Insert into RateAmtTempNew values(?,'" & dat & "'," & sdb & "," & sdk & "," & pi & "," & lot & "," & sb & "," & sk & "," & ob & "," & ab & "," & ao & "," & ck & "," & m1 & "," & m2 & "," & rat & "," & amt & "," & kcp & "," & net & ",'',?,'','','','','')"
                        cmd = New OleDbCommand(st, cn)
                        ' Position matters here: the first ? takes the name and the second, later
                        ' in the list, takes column 0 of the source row.
                        cmd.Parameters.AddWithValue("@nam", nam)
                        cmd.Parameters.AddWithValue("@kt", kt)
                        cmd.ExecuteNonQuery()
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                    End Try
                Next
                ' There is no Where clause, so every row that was copied above gets the same
                ' commodity, range and remark.
                st = "update RateAmtTempNew set Commodity=?,FromDate=?,Remark=' Stock Report '"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@com", cnam.Text)
                cmd.Parameters.AddWithValue("@from", dp1.Text & " To " & dp2.Text)
                cmd.ExecuteNonQuery()

                ' Both shared values are set before the RepotPRINT form is created.
                [Type] = "weekALLDateBag"
                stPrint = "select * from RateAmtTempNew order by cdate(ToDate)"
                Dim vi As New RepotPRINT
                vi.Show()
            Catch ex As Exception
                MsgBox(ex.ToString)
            Finally
                ' The connection is closed even when an error was shown.
                cn.Close()
            End Try
        End If
    End Sub
End Class
