Imports System.Data.OleDb

''' <summary>
''' Bills Receivable (menu): DuePay's receivable twin. Bill-wise, each GST sale invoice of the
''' period with its receipts (SaleMasterATTAReceGST) and what is still due ("billrec"); the summary
''' is DuePay's ledger summary run on the Sundry Debtors ("billrecSumm"). Both fill DueRecePrint.
''' PeriodReport's form with the buyer, Summary (Button1) and the grid added.
''' </summary>
Public Class DueRece

    Private Sub DueRece_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            st = "select Lname from Ledger where gName='Sundry Debtors' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            rBuy.Items.Clear()
            rBuy.Items.Add("NA")
            For i As Integer = 0 To r - 1
                rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' One DueRecePrint row per invoice: amount, receipts, pending, the due date five days after
    ''' the invoice and the days past it (as DuePay does for bills).
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from DueRecePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select Invoice, Invoice_Date, Buyer, NetAmt from SaleMasterATTAGST where cdate(Invoice_Date) between cdate(?) and cdate(?) and (?='' or ?='NA' or Buyer=?) order by Invoice"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", dp2.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            adp.SelectCommand.Parameters.AddWithValue("?", rBuy.Text)
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            For i As Integer = 0 To r - 1
                Dim inv As String = ds1.Tables("cha").Rows(i).Item(0).ToString
                Dim sd As String = ds1.Tables("cha").Rows(i).Item(1).ToString
                Dim bamt As Double = Val(ds1.Tables("cha").Rows(i).Item(3).ToString)
                Dim Rs As Double = 0
                st = "select sum(ReceAmt) from SaleMasterATTAReceGST where Invoice=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", Val(inv))
                Dim dsrec As New DataSet
                adp.Fill(dsrec, "cha")
                If dsrec.Tables("cha").Rows(0).Item(0).ToString <> "" Then Rs = dsrec.Tables("cha").Rows(0).Item(0).ToString
                Dim atime2 As DateTime = CDate(sd).AddDays(5)
                Dim over As Integer = DateDiff(DateInterval.Day, atime2, Now.Date)
                If over < 0 Then over = 0

                st = "insert into DueRecePrint values(?,?,?,?,?,?,?,?,?,'')"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", inv)
                cmd.Parameters.AddWithValue("?", sd)
                cmd.Parameters.AddWithValue("?", ds1.Tables("cha").Rows(i).Item(2).ToString)
                cmd.Parameters.AddWithValue("?", bamt)
                cmd.Parameters.AddWithValue("?", Rs)
                cmd.Parameters.AddWithValue("?", CDbl(Format(bamt - Rs, "0.00")))
                cmd.Parameters.AddWithValue("?", Format(atime2, "dd-MM-yyyy"))
                cmd.Parameters.AddWithValue("?", CStr(over))
                cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
                cmd.ExecuteNonQuery()
            Next
            showDue()
            ShowReport("billrec", "select * from DueRecePrint order by Buyer,Invoice")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' DuePay's ledger summary (dueFuncSumm) run on the Sundry Debtors: per buyer the sales
    ''' (the L table's Debit column), the receipts (its Credit) and what is pending.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim dp As New DuePay
        Try
            Dim h As IntPtr = dp.dp1.Handle : h = dp.dp2.Handle
            dp.dp1.Value = dp1.Value
            dp.dp2.Value = dp2.Value
            dp.dueFuncSumm("select Lname from Ledger where gName='Sundry Debtors' order by 1", True)
            If cn.State = ConnectionState.Closed Then cn.Open()
            If rBuy.Text <> "" And rBuy.Text <> "NA" Then
                st = "delete from DueRecePrint where Buyer<>?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", rBuy.Text)
                cmd.ExecuteNonQuery()
            End If
            showDue()
            ShowReport("billrecSumm", "select * from DueRecePrint order by Buyer,Invoice")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            dp.Dispose()
            cn.Close()
        End Try
    End Sub

    Private Sub showDue()
        st = "select Invoice, InvDate, Buyer, NetAmt, RecAmt, PendingAmt, DueDate, OverDays from DueRecePrint order by Buyer,Invoice"
        adp = New OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        adp.Fill(dsDepo, "cha")
        dg1.DataSource = dsDepo
        dg1.DataMember = "cha"
    End Sub
End Class
