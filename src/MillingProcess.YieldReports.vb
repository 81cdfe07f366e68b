' Handles the buttons of the milling form. One button turns typed percentages of padQ into
' per-product quantities and bag counts, and another saves a new batch row built from those boxes.
' The others query milling records between the two date pickers into dg1, and two of them also
' copy those rows into a print table before opening RepotPRINT. All handlers share st, adp, cmd
' and r instead of locals, so each one overwrites what the previous one left. Each print path must
' empty, refill and then stamp its table, in that order, before the form is shown.
Imports System.Data.OleDb

Partial Public Class MillingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every output derives from padQ: each ...Q is the percentage typed in the matching ...P
    ''' applied to padQ, and each ...B is that quantity divided by a fixed weight per bag. For
    ''' example, padQ 1000 and bhusP 4 give bhusQ 40 and bhusB 40 / 40 = 1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Non-numeric text makes the late-bound arithmetic throw into the single Catch. Fields
        ' computed before the bad one keep their new values, and later ones keep their old values.
        Try
            padB.Text = Format(padQ.Text / 50, "0")

            attaQ.Text = Format(attaP.Text * padQ.Text / 100, "0")
            bhusQ.Text = Format(bhusP.Text * padQ.Text / 100, "0")
            ' Bag counts read back the rounded text just written, so each ...Q must be set before
            ' its ...B. For example, rejeQ 95 gives rejeB 95 / 30 = 3.17, shown as 3.
            bhusB.Text = Format(bhusQ.Text / 40, "0")
            rejeQ.Text = Format(rejeP.Text * padQ.Text / 100, "0")
            rejeB.Text = Format(rejeQ.Text / 30, "0")

            broQ.Text = Format(broP.Text * padQ.Text / 100, "0")
            broB.Text = Format(broQ.Text / 40, "0")
            ' totAB counts each bag size once, while totA weights each size by its number. For
            ' example, 2 of Bag50 and 3 of Bag10 give totAB 5 but totA 130.
            totAB.Text = CDbl(Bag1Pkt.Text) * 1 + CDbl(Bag1.Text) * 1 + CDbl(Bag5.Text) * 1 + CDbl(Bag10.Text) * 1 + CDbl(Bag26.Text) * 1 + CDbl(Bag50.Text) * 1
            ' Assigning the Double sum to a Long rounds it to a whole number before it is compared
            ' with attaQ.
            Dim totA As Long = CDbl(Bag1Pkt.Text) * 1 + CDbl(Bag1.Text) * 1 + CDbl(Bag5.Text) * 5 + CDbl(Bag10.Text) * 10 + CDbl(Bag26.Text) * 26 + CDbl(Bag50.Text) * 50
            ' Only an excess over attaQ raises a message; a shortfall passes with none.
            If totA > Val(attaQ.Text) Then MsgBox("Excess Weight=" & totA - CDbl(attaQ.Text))

            ' These lines keep two decimals and divide by fractions, so the bag count exceeds the
            ' quantity: rejQ 7.00 / 0.5 gives rejB 14.
            rejQ.Text = Format(rejP.Text * padQ.Text / 100, "0.00")
            rejB.Text = Format(rejQ.Text / 0.5, "0")
            SbraQ.Text = Format(SbraP.Text * padQ.Text / 100, "0.00")
            SbraB.Text = Format(SbraQ.Text / 0.35, "0")
            ObraQ.Text = Format(ObraP.Text * padQ.Text / 100, "0.00")
            ObraB.Text = Format(ObraQ.Text / 0.35, "0")
            husQ.Text = Format(husP.Text * padQ.Text / 100, "0.00")
            husB.Text = Format(husQ.Text / 0.2, "0")
            kurQ.Text = Format(kurP.Text * padQ.Text / 100, "0.00")
            kurB.Text = Format(kurQ.Text / 0.3, "0")
            KkhuQ.Text = Format(KkhuP.Text * padQ.Text / 100, "0.00")
            KkhuB.Text = Format(KkhuQ.Text / 0.5, "0")

        Catch ex As Exception
            MsgBox("Invalid No.")
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ds As DataSet
        Try
            ' An empty cPad stops the handler before any query runs, because cPad supplies the
            ' PaddyName filter.
            If cPad.Text = "" Then
                MsgBox(" Empty Paddy Data.")
                Exit Sub
            End If

            st = "select * from MillingMaster order by BatchNo"
            ' cdate converts SDate and the picker texts, so the range test and the ordering
            ' compare dates rather than strings. The join on BatchNo yields one row per matching
            ' MillingItem.
            st = "select m.BatchNo, SDate, PaddyName,PaddyQty, RiceName, RiceQty, BrokenQty, BhaloKhudQty, RejectionQty, SilkyBranQty, OilBranQty, HuskQty, KuraQty" & _
                "     from MillingMaster m, MillingItem i where m.BatchNo=i.BatchNo and PaddyName=? and cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
            adp = New OleDbDataAdapter(st, cn)
            ' OleDb binds parameters by position, so this value fills the single ? whatever name
            ' it is given.
            adp.SelectCommand.Parameters.AddWithValue("@PaddyName", cPad.Text)
            ds = New DataSet
            dg1.DataSource = ds
            ' Fill opens and closes the connection itself when it is closed, so no Open is needed
            ' before it; r receives the number of rows loaded.
            r = adp.Fill(ds, "cha")
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            co.Text = r

            ' The commands below need the connection opened explicitly, and the Finally block
            ' closes it even if a step throws.
            If cn.State = ConnectionState.Closed Then cn.Open()
            'RateAmtTempNew
            st = "delete from  RateAmtTempNew"
            ' Emptying the table first leaves only this selection in it; otherwise rows from
            ' earlier runs would print too.
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Columns map by position, thirteen on each side: BatchNo goes to Commodity, SDate to
            ' Location, PaddyName to Note1, and so on through KuraQty to IssBag.
            st = "insert into RateAmtTempNew(Commodity, Location, Note1, OpeBag, Note2, OpeKg, OpeRat, OpeAmt, PurBag, PurKg, PurRat, PurAmt, IssBag)" & _
                " select m.BatchNo, SDate, PaddyName,PaddyQty, RiceName, RiceQty, BrokenQty, BhaloKhudQty, RejectionQty, SilkyBranQty, OilBranQty, HuskQty, KuraQty" & _
            "     from MillingMaster m, MillingItem i where m.BatchNo=i.BatchNo and PaddyName=? and cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@PaddyName", cPad.Text)
            cmd.ExecuteNonQuery()

            ' This update runs after the insert so that every copied row carries the same period
            ' caption.
            st = "update RateAmtTempNew set FromDate='Period: From " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Type = "millRepo"

            ' val orders by the batch number copied into Commodity as a number, so 10 sorts after
            ' 9.
            st = "select  * from RateAmtTempNew  order by val(Commodity)"
            stPrint = st
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()


        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    Private Sub BtView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtView.Click

        ' flagView alternates between 0 and 1, and any value other than 0 is taken as shown and
        ' switches the panel back to hidden.
        If flagView = 0 Then
            flagView = 1
            BtView.Text = "Rice +/-                     ^"
            panExSh.Visible = True
        Else
            flagView = 0
            BtView.Text = "Rice +/-                     ˅"
            panExSh.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Assigns the next batch number, checks the rice fields, then inserts one MillingMaster row
    ''' from the form's quantity boxes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        st = "select max(BatchNo) from MillingMaster"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        ' max over an empty table yields null, whose text is empty, so numbering starts at 1.
        ' Otherwise it is the highest BatchNo plus one, so 41 gives 42.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            bNo.Text = 1
        Else
            Dim t As Integer = ds1.Tables("cha").Rows(0).Item(0) + 1
            bNo.Text = t
        End If


        Try
            If bNo.Text = "" Then
                MsgBox("Batch No. Empty.")
                Exit Sub
            End If


            ' ricQ2's text is compared with 0 as a number, so non-numeric text throws and is
            ' reported as invalid data.
            If ricN2.Text = "" Or ricQ2.Text = 0 Then
                MsgBox("Empty Data.")
                Exit Sub
            End If

            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "insert into MillingMaster(BatchNo,SDate,RiceName,RiceQty,PaddyQty) values(" & bNo.Text & ",'" & tdat.Text & "','" & ricN2.Text & "'," & ricQ2.Text & ",0)"

            ' Values fill the table's columns in order: three parameters, two literal zeros,
            ' twenty-five parameters and a trailing empty string.
            st = "insert into MillingMaster values(?,?,?,0,0,?,?,?,?,?,?,?," & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'')"

            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@BatchNo", CLng(bNo.Text))
            cmd.Parameters.AddWithValue("@SDate", tdat.Text)
            cmd.Parameters.AddWithValue("@RiceName", ricN2.Text)
            ' This array's order must follow the table's columns after the two zeros, because
            ' OleDb ignores the parameter names. CDbl throws on any blank or non-numeric box.
            For Each qty As System.Windows.Forms.TextBox In New System.Windows.Forms.TextBox() {ricQ2, SbraQ, SbraB, ObraQ, ObraB, bhusQ, bhusB, _
                husQ, husB, KkhuQ, KkhuB, rejeQ, rejeB, rejQ, rejB, kurQ, kurB, PagrQ, PagrB, agrQ, agrB, chiQ, chiB, dhuQ, dhuB}
                cmd.Parameters.AddWithValue("@" & qty.Name, CDbl(qty.Text))
            Next
            r = cmd.ExecuteNonQuery

            MsgBox(" Successfully Saved.")

        Catch ex As Exception
            MsgBox("Invalid Data." & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim ds As DataSet

        Try
            If ricN.Text = "" Then
                MsgBox(" Empty Rice Data.")
                Exit Sub
            End If

            ' This filters by date only; ricN must be non-empty but is not part of the query.
            st = "select * from MillingMaster where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate), BatchNo"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            dg1.DataSource = ds
            dg1.DataMember = "cha"
            co.Text = r

            If cn.State = ConnectionState.Closed Then cn.Open()

            st = "delete from  MillingMasterPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' insert ... select * needs MillingMasterPrint to have MillingMaster's columns in the
            ' same order.
            st = "insert into MillingMasterPrint select * from MillingMaster where cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by cdate(SDate), BatchNo"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Stamped after the copy so that every row gets the period text.
            st = "update MillingMasterPrint set Remark='Period: From " & dp1.Text & " to " & dp2.Text & "'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            Type = "millRepo"

            st = "select  * from MillingMasterPrint"
            stPrint = st
            stPrint = st
            Dim f As New RepotPRINT
            f.Show()


        Catch ex As Exception
            MsgBox(" Selection Error" & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Lists only rows with a PaddyQty of 0 in the date range, ordered by batch, and only fills the
    ''' grid without printing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim ds As DataSet
        st = "select * from MillingMaster where PaddyQty=0 and cdate(SDate) between cdate('" & dp1.Text & "') and cdate('" & dp2.Text & "') order by  BatchNo"
        adp = New OleDbDataAdapter(st, cn)
        ds = New DataSet
        dg1.DataSource = ds
        r = adp.Fill(ds, "cha")
        dg1.DataSource = ds
        dg1.DataMember = "cha"
        co.Text = r

    End Sub

    Private Sub attaP_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles attaP.TextChanged
    End Sub
End Class
