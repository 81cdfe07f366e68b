' Records deposit investments in the DepositsMaster table and lists them in a grid. It works
' through the shared OleDb connection cn, command cmd, adapter adp, query string st and row count
' r. On load, the ledger name in lna is resolved to its id. Save validates the inputs, inserts a
' row, refreshes the grid and opens a CommonExp form pre-filled with the same amount and name. The
' deposit-type radio buttons fill the name box, which the filter button then uses to show one
' asset's rows by date.
Imports System.Data
Imports System.Data.OleDb
Public Class Invest

    Private Sub Label17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub Invest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on load, so lna must already hold the ledger name; an unknown name shows 0.
        idno.Text = LedgerId(lna.Text)
    End Sub

    ''' <summary>
    ''' Returns the first column of the first matching Ledger row, converted with Val, or 0 when no
    ''' row matches; after a caught error it returns Integer's default, also 0.
    ''' </summary>
    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                Return Val(ds.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    Private Sub save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles save.Click
        Try
            ' Or evaluates every test; the placeholder text counts as empty because the Others
            ' button puts it there.
            If dNam.Text = "" Or dAmt.Text = "" Or dNo.Text = "" Or dNam.Text = "<type deposits name>" Then
                MsgBox("Empty Data.")
                Exit Sub
            End If
            If rd11.Checked = False And rd22.Checked = False And rd33.Checked = False And rd44.Checked = False Then
                MsgBox("Type Not Choosen.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' Values are positional, so the eight parameters must stay in the table's column
            ' order, with the third column fixed at 0.
            st = "insert into DepositsMaster values(?,?,0,?,?,?,?,?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@p1", dNam.Text)
            cmd.Parameters.AddWithValue("@p2", dNo.Text)
            cmd.Parameters.AddWithValue("@p3", dAmt.Text)
            cmd.Parameters.AddWithValue("@p4", dDat.Text)
            cmd.Parameters.AddWithValue("@p5", mDat.Text)
            cmd.Parameters.AddWithValue("@p6", atNam.Text)
            cmd.Parameters.AddWithValue("@p7", atAdd.Text)
            cmd.Parameters.AddWithValue("@p8", rema.Text)
            cmd.ExecuteNonQuery()
            st = "select * from DepositsMaster order by AssetName"
            showGrid(st)
            ' The second form is loaded and pre-filled with this deposit's amount and a remark
            ' such as "FD, 123" before it is shown.
            Dim f As New CommonExp
            f.CommonExp_Load(sender, e)
            f.Text = lna.Text
            f.ti.Text = lna.Text
            f.lna.Text = lna.Text
            f.dAmt.Text = dAmt.Text
            f.rema.Text = dNam.Text & ", " & dNo.Text
            f.comNa.Text = dNam.Text
            f.comAdd.Text = dNo.Text
            f.rd33.Visible = False
            f.Show()
            st = "select * from DepositsMaster order by AssetName"
            showGrid(st)
            dNam.Text = ""
        Catch ex As Exception
            ' Any failure lands here, not only a duplicate row, and Finally still closes cn.
            MsgBox("Bank Data already present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    Sub showGrid(ByVal ss As String)
        Try
            ' The adapter reads the query from the shared st, so each caller assigns st just
            ' before calling.
            adp = New OleDb.OleDbDataAdapter(st, cn)
            Dim ds As New DataSet
            dg1.DataSource = ds
            r = adp.Fill(ds, "cha")
            ' Fill returns the number of rows loaded, which is shown as the record count.
            co.Text = r
            dg1.DataSource = ds
            dg1.DataMember = "cha"
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub idno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged

    End Sub

    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click, rd22.Click, rd33.Click, rd44.Click
        ' Late-bound access to the clicked button's caption; the name box receives the caption
        ' itself, except that Others gives a placeholder to type over.
        If sender.text = "Others" Then
            dNam.Text = "<type deposits name>"
        Else
            dNam.Text = sender.text
        End If
    End Sub

    Private Sub rd44_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd44.CheckedChanged

    End Sub

    Private Sub disp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles disp.Click
        st = "select * from DepositsMaster order by AssetName"
        showGrid(st)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If dNam.Text = "" Or dNam.Text = "<type deposits name>" Then
            MsgBox("Empty Data.")
        Else
            If rd11.Checked = False And rd22.Checked = False And rd33.Checked = False And rd44.Checked = False Then
                MsgBox("Type Not Choosen.")
            Else
                ' Quotes are doubled so a name like O'Neil stays inside the literal; cdate sorts
                ' DepositDat as a date rather than as text.
                st = "select * from DepositsMaster where AssetName='" & dNam.Text.Replace("'", "''") & "' order by cdate(DepositDat)"
                showGrid(st)
            End If
        End If
    End Sub
End Class
