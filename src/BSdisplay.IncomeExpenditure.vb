' Builds a cash statement for the period between dp1 and dp2, with expenses on one side and income
' on the other, and sends it to a grid and a print form. cashOpen_Click must run first because
' ExpInc_Click reads the opening cash from the cashOpen text. ExpInc_Click adds up each group from
' ledger tables named L plus a ledger id. It uses SalePrint as a scratch table, clearing it before
' each group. It fills the Den and Paun arrays from index 1, then writes them row by row into
' LedgerPrint, which the grid and the report both read.
Imports System.Data.OleDb

Partial Public Class BSdisplay
    Inherits System.Windows.Forms.Form

    Private Sub ExpInc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpInc.Click
        ' Expects dp1 text laid out as dd?MM?yyyy and joins year, month and day into one number,
        ' so numeric order matches date order.
        Dim l As Long = CLng(dp1.Text.Substring(6, 4) & dp1.Text.Substring(3, 2) & dp1.Text.Substring(0, 2))
        ' A start date before the fixed cutoff shows a message and ends the whole process.
        If l < 20200401 Then
            Dim dev As New Developer
            MsgBox("Software is out of financial year. Check Date Immediately.")
            Environment.Exit(0)
        End If

        'CLOSING BALANCE CALCULATION
        Dim y As DataSet
        Dim ExpenseName As String

        Dim Den(), Paun() As Module1.DenaPauna
        Dim CR1, CR2, rowcount, i As Integer
        '*******************cASH OPEN BALANCE STARTS**************
        Dim OpenCash As Double
        Dim OpenName As String
        OpenName = "Opening Balanceas on " & dp1.Text
        ' Implicit conversion of the text, outside any Try, so text that is empty or not a number
        ' throws and stops the handler here.
        OpenCash = cashOpen.Text
        '*******************cASH OPEN BALANCE*********************

        ' ****************** Miscellaneous Expenses
        Dim MiscExp As Double
        Dim MiscExpName As String
        MiscExpName = "Miscellaneous Expenses"
        MiscExp = vbEmpty
        ' Every ledger in the Indirect Expenses group adds to one Miscellaneous Expenses total;
        ' column 1 holds the ledger name passed to LedgerId.
        st = "select * from Ledger where gName in('Indirect Expenses')"
        adp = New OleDbDataAdapter(st, cn)
        y = New DataSet
        rowcount = adp.Fill(y, "cha")
        ExpenseName = ""
        For i = 0 To rowcount - 1
            Try
                ExpenseName = y.Tables("cha").Rows(i)(1).ToString()
                Dim desc = y.Tables("cha").Rows(i)(2).ToString()
                Dim Cap = y.Tables("cha").Rows(i)(3).ToString()
                Dim ledNo = LedgerId(ExpenseName)
                ' An id of 0 means the ledger has no table, so it is skipped.
                If ledNo = 0 Then Continue For
                Dim y1 As New DataSet

                ' The table name has to be joined into the SQL because OleDb cannot pass it as a
                ' parameter. The dates go in as positional ? markers, bound in the order they are
                ' added; the @ names are ignored.
                st = "SELECT * from L" & ledNo & " where cdate(vDate) between cdate(?) and cdate(?)"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@fromDate", dp1.Text)
                adp.SelectCommand.Parameters.AddWithValue("@toDate", dp2.Text)
                r = adp.Fill(y1, "INV")

                For ii = 0 To r - 1
                    ' Column 5 is summed by position. Val turns blank or non-numeric text into 0.
                    MiscExp = MiscExp + Val(y1.Tables("INV").Rows(ii)(5).ToString)
                Next
            Catch ex As Exception
            End Try
        Next
        '**********************************COMPLETE LEDGER PRINT
        'Opening cash amount 
        'Misc Expenses
        'Cash received----

        '******************Paid to paddy suppliers******************
        Dim bankSale As Double
        Dim bankSaleName As String
        bankSaleName = "Paid to Paddy Suppliers"
        bankSale = 0

        ' Gathers L8 credits in the period, keeps only rows whose Buyer is a WheatMaster supplier
        ' and drops zero amounts, then sums what is left.
        If cn.State = ConnectionState.Closed Then cn.Open()
        st = "delete from SalePrint"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        st = "insert into SalePrint(Challan_Date,Buyer,NetAmt) select vDate,Lname,Credit from L8 where cdate(vDate) between cdate(?) and cdate(?)"
        cmd = New OleDbCommand(st, cn)
        cmd.Parameters.AddWithValue("@fromDate", dp1.Text)
        cmd.Parameters.AddWithValue("@toDate", dp2.Text)
        cmd.ExecuteNonQuery()
        st = "delete from SalePrint where  Buyer not in (select Supplier from WheatMaster)"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        st = "delete from SalePrint where NetAmt=0"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "Select * from SalePrint"
        adp = New OleDbDataAdapter(st, cn)
        Dim y3 As New DataSet
        rowcount = adp.Fill(y3, "INV")
        For i = 0 To rowcount - 1
            ' Column 31 of SalePrint is read by position, so this sum depends on the table's
            ' column order.
            bankSale = bankSale + Val(y3.Tables("INV").Rows(i)(31).ToString)
        Next

        '******************Paid to paddy suppliers******************

        ''*************cASH SALE*************
        Dim cashSale As Double
        Dim cashSaleName As String
        cashSaleName = "Cash Sale"
        cashSale = 0

        st = "delete from SalePrint"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()
        ' Sums NetAmt per challan date over sale items joined to cash-ledger sale masters in the
        ' period. The rows are then summed again below.
        st = "insert into SalePrint(Challan_Date,NetAmt) select Challan_Date,sum(NetAmt) from SaleItem ii,SaleMaster mm where  cdate(Challan_Date) between cdate(?) and cdate(?) AND mm.Challan=ii.Challan and Ledger='Cash' group by Challan_Date"
        cmd = New OleDbCommand(st, cn)
        cmd.Parameters.AddWithValue("@fromDate", dp1.Text)
        cmd.Parameters.AddWithValue("@toDate", dp2.Text)
        cmd.ExecuteNonQuery()
        st = "delete from SalePrint where NetAmt=0"
        cmd = New OleDbCommand(st, cn)
        cmd.ExecuteNonQuery()

        st = "Select * from SalePrint"
        adp = New OleDbDataAdapter(st, cn)
        Dim y2 As New DataSet
        rowcount = adp.Fill(y2, "INV")
        For i = 0 To rowcount - 1
            cashSale = cashSale + Val(y2.Tables("INV").Rows(i)(31).ToString)
        Next
        Dim otherCharge As Double = 0
        ' A SUM over no rows still returns one row holding Null, which ToString turns into an
        ' empty string, so the check leaves otherCharge at 0.
        st = "select sum(OtherChargeAmt) from SaleMaster mm where  cdate(Challan_Date) between cdate(?) and cdate(?) AND Ledger='Cash'"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@fromDate", dp1.Text)
        adp.SelectCommand.Parameters.AddWithValue("@toDate", dp2.Text)
        Dim yOther As DataSet = New DataSet
        rowcount = adp.Fill(yOther, "INV")
        If Not yOther.Tables("INV").Rows(0)(0).ToString = "" Then otherCharge = yOther.Tables("INV").Rows(0)(0).ToString
        cashSale = cashSale + otherCharge
        ''*************************************cash on sale*****************

        '*********************CASH transfer to partner--cASH Dena********************
        Dim cashTransfer As Double
        Dim cashTransferName As String
        cashTransferName = "Cash Transfer to SAMPLE PARTNER (NORTH DEPOT)"
        cashTransfer = 0

        Dim ledNo1 As Integer
        ' Any error here, such as a missing ledger, leaves cashTransfer at whatever it had
        ' reached, often 0.
        Try
            ledNo1 = LedgerId("SAMPLE PARTNER (NORTH DEPOT)")
            Dim y4 As New DataSet
            st = "SELECT * from L" & ledNo1 & " where cdate(vDate) between cdate(?) and cdate(?)"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@fromDate", dp1.Text)
            adp.SelectCommand.Parameters.AddWithValue("@toDate", dp2.Text)
            r = adp.Fill(y4, "INV")
            For i = 0 To r - 1
                cashTransfer = cashTransfer + Val(y4.Tables("INV").Rows(i)(5).ToString)
            Next
        Catch ex As Exception
        End Try
        ''*************cASH Transfer to partner-Dena**************

        ReDim Den(0)
        ReDim Paun(0)

        CR1 = 0
        CR2 = 0

        CR1 += 1 ' misc expenses
        ReDim Preserve Den(CR1)
        Den(CR1) = New Module1.DenaPauna
        Den(CR1).na = MiscExpName
        ' Math.Abs drops the sign, so every amount is shown as positive and its side decides how
        ' it counts.
        Den(CR1).amt = Format(Math.Abs(MiscExp), "0.00")

        CR1 += 1 ' paddy suppliers
        ReDim Preserve Den(CR1)
        Den(CR1) = New Module1.DenaPauna
        Den(CR1).na = bankSaleName
        Den(CR1).amt = Format(Math.Abs(bankSale), "0.00")

        CR1 += 1 ' cash transfer
        ReDim Preserve Den(CR1)
        Den(CR1) = New Module1.DenaPauna
        Den(CR1).na = cashTransferName
        Den(CR1).amt = Format(Math.Abs(cashTransfer), "0.00")


        CR2 += 1 ' open cash
        ReDim Preserve Paun(CR2)
        Paun(CR2) = New Module1.DenaPauna
        Paun(CR2).na = OpenName
        Paun(CR2).amt = Format(Math.Abs(OpenCash), "0.00")

        CR2 += 1 ' cash sale
        ReDim Preserve Paun(CR2)
        Paun(CR2) = New Module1.DenaPauna
        Paun(CR2).na = cashSaleName
        Paun(CR2).amt = Format(Math.Abs(cashSale), "0.00")

        '***********************************RECEIVED********************************************************
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Sums L8 debits per name in the period, except paddy suppliers and Direct Sale. Each
            ' remaining name adds one income entry after the two fixed ones.
            st = "insert into SalePrint(Buyer,NetAmt) select Lname,sum(Debit) from L8 where cdate(vDate) between cdate(?) and cdate(?) group by Lname"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@fromDate", dp1.Text)
            cmd.Parameters.AddWithValue("@toDate", dp2.Text)
            cmd.ExecuteNonQuery()
            st = "delete from SalePrint where  Buyer in (select Supplier from WheatMaster) or Buyer='Direct Sale'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "delete from SalePrint where NetAmt=0"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "Select * from SalePrint"
            adp = New OleDbDataAdapter(st, cn)
            Dim y5 As New DataSet
            rowcount = adp.Fill(y5, "INV")

            For i = 0 To rowcount - 1
                CR2 += 1
                ReDim Preserve Paun(CR2)
                Paun(CR2) = New Module1.DenaPauna
                ' The name comes from column 2 and the amount from column 31, both read by
                ' position.
                Paun(CR2).na = "Received from " & y5.Tables("INV").Rows(i)(2).ToString
                Paun(CR2).amt = Format(Val(y5.Tables("INV").Rows(i)(31).ToString), "0.00")

            Next
            '****************************************************************************

            '*************************LEDGER PRINt*************************
            st = "delete from LedgerPrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim k As Integer = 1
            Dim p As Integer = 1
            Dim deBal As Double = 0
            Dim paunBal As Double = 0
            ' Writes expenses and income side by side, one pair per row. The two loops after this
            ' one write the leftover entries of the longer list against a blank, zero side. Both
            ' lists are filled from index 1. For example, with Den 1 to 3 and Paun 1 to 5, three
            ' paired rows are written, then two income-only rows.
            Do While (k <= CR1) And (p <= CR2)
                st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values(?,?,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Lname", If(Den(k).na, ""))
                cmd.Parameters.AddWithValue("@Debit", Den(k).amt)
                cmd.Parameters.AddWithValue("@vType", If(Paun(p).na, ""))
                cmd.Parameters.AddWithValue("@Credit", Paun(p).amt)
                cmd.ExecuteNonQuery()
                ' TOTAL 
                deBal = deBal + Den(k).amt
                paunBal = paunBal + Paun(p).amt

                k += 1
                p += 1
            Loop
            Do While k <= CR1
                st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values(?,?,'',0)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Lname", If(Den(k).na, ""))
                cmd.Parameters.AddWithValue("@Debit", Den(k).amt)
                cmd.ExecuteNonQuery()
                ' TOTAL
                deBal = deBal + Den(k).amt
                k += 1
            Loop
            Do While p <= CR2
                st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('',0,?,?)"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@vType", If(Paun(p).na, ""))
                cmd.Parameters.AddWithValue("@Credit", Paun(p).amt)
                cmd.ExecuteNonQuery()
                ' TOTAL 
                paunBal = paunBal + Paun(p).amt
                p += 1
            Loop
            ' cBal shows the expense total and CloseAmt the income total, before the cash-in-hand
            ' line is added.
            cBal.Text = Format(deBal, "##,##,##,##0.00")
            CloseAmt.Text = Format(paunBal, "##,##,##,##0.00")
            ' Blank rows act as spacers in the printed layout.
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            Dim cashInHand As Double
            ' Cash in hand is income minus expenses, placed on the expense side so both columns
            ' balance. For example, income 5000 and expenses 3200 give 1800, so the Total row
            ' shows 3200 + 1800 = 5000 against 5000.
            cashInHand = Format(paunBal - deBal, "0.00")
            Dim cashInHandName As String
            cashInHandName = "Cash In Hand on " & dp2.Text
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values(?,?,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Lname", cashInHandName)
            cmd.Parameters.AddWithValue("@Debit", cashInHand)
            cmd.ExecuteNonQuery()

            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('',0,'',0)"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "insert into LedgerPrint(Lname,Debit,vType,Credit) values('Total=',?,'Total=',?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@Debit", deBal + cashInHand)
            cmd.Parameters.AddWithValue("@Credit", paunBal)
            cmd.ExecuteNonQuery()

            ' Display
            Dim y12 As New DataSet
            ' The aliases give the grid its column headers. The Total row is still in the table at
            ' this point, so the grid shows it.
            st = "select Lname as Expenses,Debit as Expense_Amt,vType as Income,Credit as Income_Amt  from LedgerPrint"
            stPrint = st
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(y12, "INV")

            co.Text = r
            dg1.DataSource = y12
            dg1.DataMember = "INV"
            dg1.Columns(0).Width = 200
            dg1.Columns(2).Width = 300
            ' Makes every amount cell show two decimals, including the zeros on blank sides. The
            ' last row is the blank new-row line, which holds no values.
            For k = 0 To dg1.RowCount - 2
                dg1.Rows(k).Cells(1).Value = Format(Val(dg1.Rows(k).Cells(1).Value), "0.00")
                dg1.Rows(k).Cells(3).Value = Format(Val(dg1.Rows(k).Cells(3).Value), "0.00")
            Next
            Dim Head As String = cMon.Text & " ( " & dp1.Text & " to " & dp2.Text & " )"
            ' Every row gets the same heading: the text of cMon plus the date range.
            st = "update LedgerPrint set HeadLedger=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@HeadLedger", Head)
            cmd.ExecuteNonQuery()

            ' The Total row is deleted after the grid has loaded, so the report, which reads the
            ' table afterwards, does not get it.
            st = "delete from LedgerPrint where Lname='Total='"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "select * from LedgerPrint"
            stPrint = st
            ' stPrint and Type are set before the print form is created and shown modelessly.
            Type = "BS"
            Dim report As New RepotPRINT
            report.Show()

        Catch ex As Exception
            ' Only errors from the receipts step onward are caught here; errors in the earlier
            ' sums go to the caller.
            MsgBox(ex.ToString)
        Finally
            ' Runs on both success and failure.
            cn.Close()
        End Try
        '**********************************

    End Sub

    ''' <summary>
    ''' Opening cash is the Cash ledger's opening debit minus its opening credit, plus the debits
    ''' minus the credits of all its entries dated before dp1. For example, an opening debit of
    ''' 1000, earlier debits of 500 and earlier credits of 300 give 1200.
    ''' </summary>
    Private Sub cashOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cashOpen.Click
        Dim y As New DataSet
        Dim openDebit, openCredit As Double
        Dim openName As String
        openDebit = 0
        openCredit = 0
        Dim misExpen As Double
        st = "select * from Ledger where LName='Cash'"
        adp = New OleDbDataAdapter(st, cn)
        Dim y1 As New DataSet
        r = adp.Fill(y1, "cha")
        ' A row count of 0 reads as False, so with no Cash ledger row the opening values stay 0.
        If r Then
            ' Columns 8 and 9 are read by position and converted implicitly, so an empty cell
            ' would throw.
            openName = y1.Tables("cha").Rows(0)(7).ToString()
            openDebit = y1.Tables("cha").Rows(0)(8).ToString()
            openCredit = y1.Tables("cha").Rows(0)(9).ToString()
        End If
        Dim ledNo As Integer
        ledNo = LedgerId("Cash")


        y = New DataSet

        ' Strictly before the start date, so entries on dp1 itself count in the period, not in the
        ' opening.
        st = "SELECT * from L" & ledNo & " where cdate(vDate)< cdate(?)"
        adp = New OleDbDataAdapter(st, cn)
        adp.SelectCommand.Parameters.AddWithValue("@fromDate", dp1.Text)
        r = adp.Fill(y, "INV")
        Dim debit As Double = 0
        Dim credit As Double = 0

        For ii = 0 To r - 1
            debit = debit + Val(y.Tables("INV").Rows(ii)(5).ToString)
            credit = credit + Val(y.Tables("INV").Rows(ii)(6).ToString)
        Next
        debit = debit + openDebit
        credit = credit + openCredit

        misExpen = debit - credit

        cashOpen.Text = misExpen
    End Sub

    Private Sub cashOpen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cashOpen.TextChanged

    End Sub
End Class
