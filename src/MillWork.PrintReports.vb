' Builds the mill-work reports and the printed cash memo, and keeps the stock tables and ledgers
' in step when work entries are saved or deleted. The three report handlers follow the same steps:
' they refill the MillWorkPrint staging table for a filter, load it into dg1, set the shared
' stPrint and Type, and open RepotPRINT. Printing has to happen in order: PrintHeader,
' ItemsToBePrinted and printFooter build TextToPrint and pFlag one after another, and then
' PrintDocument1_PrintPage draws TextToPrint page by page using the shared offset f. All members
' share the same form-level cn, adp, ds1, st and r, so each call overwrites what the last one left
' there.
Imports System.Drawing.Printing
Imports System.Printing
Imports System.Drawing.Graphics

Partial Public Class MillWork
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds qn to, or takes it from, the Delivered total of the row dated cdat.Text in the table
    ''' named "stock" followed by chh. Any oper other than "save" or "delete" does nothing.
    ''' </summary>
    Public Sub RiceUpdate(ByVal oper As String, ByVal chh As String, ByVal qn As Double)

        Try


            ' The connection is opened here if it is closed, but this method never closes it, so
            ' it stays open for the caller.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            If oper = "save" Then
                ' The lookup only tells whether a row for this date already exists; the rows that
                ' are read are not used.
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                ' When no row exists for the date, a new one is inserted with qn in its fourth
                ' value and zeros in the others. The date is the only parameter, and it binds to
                ' the single "?".
                If r = 0 Then
                    ' InvariantCulture makes qn always print with a "." decimal point, so 2.5
                    ' becomes "2.5" even on a system that uses a comma. Otherwise the number
                    ' spliced into the SQL could not be parsed.
                    st = "insert into stock" & chh & " values(?,0,0," & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",0)"
                Else
                    ' qn is concatenated into the SQL text while the date goes through a
                    ' parameter. For qn = 2.5 the statement reads "set Delivered=Delivered+2.5".
                    st = "update stock" & chh & " set Delivered=Delivered+" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"
                End If

                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", cdat.Text)
                r = cmd.ExecuteNonQuery()
            ElseIf oper = "delete" Then
                ' For a delete, the subtraction runs only when a row for the date exists. With no
                ' row, nothing changes and no error is raised.
                st = "select * from stock" & chh & " where SDate=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cdat.Text)
                ds1 = New DataSet
                r = adp.Fill(ds1, "cha")
                If r <> 0 Then
                    st = "update stock" & chh & " set Delivered=Delivered-" & qn.ToString(System.Globalization.CultureInfo.InvariantCulture) & "  where cdate(SDate)=cdate(?)"
                    cmd = New OleDb.OleDbCommand(st, cn)
                    cmd.Parameters.AddWithValue("?", cdat.Text)
                    r = cmd.ExecuteNonQuery()
                End If
            End If


        Catch ex As Exception
            ' Any failure in either branch, including a missing stock table, ends up here. The
            ' message names comm.Text and adds the full exception text.
            MsgBox(Me.comm.Text + " has no Opening Balance." & Environment.NewLine & ex.ToString)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' Lists every item row joined to its master's Challan_Date, oldest first, through showItem.
    ''' Because there is no filter, every challan is shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        st = "select ii.*,Challan_Date from MillWorkItem ii,MillWorkMaster mm where mm.Challan=ii.Challan order by cdate(Challan_Date)"
        showItem(st)
    End Sub


    ''' <summary>
    ''' Period report: copies the item lines of every challan between the dp1 and dp2 dates into
    ''' MillWorkPrint and then shows and prints that table.
    ''' </summary>
    Private Sub totPeri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totPeri.Click
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The staging table is emptied first, so each report holds only the rows for the
            ' current filter.
            st = "delete from MillWorkPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' OleDb binds "?" parameters by position, so the start date has to be added before the
            ' end date. cdate on both sides compares the values as dates rather than as text.
            st = "insert into MillWorkPrint " & _
                "SELECT m.*,i.WorkName,i.Bags,i.Qty,i.Rate,i.Amount,i.BrandName " & _
                "from MillWorkMaster m, MillWorkItem i where m.Challan =i.Challan and " & _
                "cdate(Challan_Date) between cdate(?) and cdate(?) order by cdate(Challan_Date)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Stamps every staged row with the period text, which is the two picker texts joined
            ' by " To ". Buyer is blanked because this report covers all buyers.
            st = "update MillWorkPrint set Buyer='',InvoiceDetails=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' The connection is closed here, but the Fill below still works, because a DataAdapter
            ' opens a closed connection for the call and closes it again afterwards.
            cn.Close()
        End Try

        Dim ds2 As New DataSet

        st = "select * from MillWorkPrint order by cdate(Challan_Date)"
        stPrint = st
        ' Reads back what was staged in date order. co shows the row count, and stPrint keeps the
        ' same query for the report form.
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(ds2, "INV")
        co.Text = r
        dg1.DataSource = ds2
        dg1.DataMember = "INV"
        ' Type and stPrint are set before RepotPRINT is created, so the new form finds them
        ' already filled in.
        Type = "MillWork"
        Dim fpr As New RepotPRINT
        fpr.Show()

    End Sub

    ''' <summary>
    ''' Buyer report: works like the period report but also filters on cBuy.Text. An empty agent
    ''' name stops the handler before anything is deleted.
    ''' </summary>
    Private Sub totSeller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totSeller.Click
        If cBuy.Text = "" Then
            MsgBox("Empty Agent Name.")
            Exit Sub
        End If
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "delete from MillWorkPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into MillWorkPrint " & _
                "SELECT m.*,i.WorkName,i.Bags,i.Qty,i.Rate,i.Amount,i.BrandName " & _
                "from MillWorkMaster m, MillWorkItem i where m.Challan =i.Challan and " & _
                "Buyer=? and cdate(Challan_Date) between cdate(?) and cdate(?) order by cdate(Challan_Date)"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' The parameters are added in the same order as the "?" marks: buyer, then start date,
            ' then end date.
            cmd.Parameters.AddWithValue("?", cBuy.Text)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Unlike the period and work-name reports, this one keeps the Buyer column, since
            ' every staged row belongs to the chosen buyer.
            st = "update MillWorkPrint set InvoiceDetails=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

        Dim ds2 As New DataSet

        st = "select * from MillWorkPrint order by cdate(Challan_Date)"
        stPrint = st
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(ds2, "INV")
        co.Text = r
        dg1.DataSource = ds2
        dg1.DataMember = "INV"
        Type = "MillWork"
        Dim fpr As New RepotPRINT
        fpr.Show()

    End Sub

    ''' <summary>
    ''' Work-name report: works like the period report but filters the item lines on WorkName =
    ''' comm1.Text. An empty name exits before the staging table is touched.
    ''' </summary>
    Private Sub totType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles totType.Click
        If comm1.Text = "" Then
            MsgBox("Empty Work Name.")
            Exit Sub
        End If

        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            st = "delete from MillWorkPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into MillWorkPrint " & _
                "SELECT m.*,i.WorkName,i.Bags,i.Qty,i.Rate,i.Amount,i.BrandName " & _
                "from MillWorkMaster m, MillWorkItem i where m.Challan =i.Challan and " & _
                "WorkName=? and cdate(Challan_Date) between cdate(?) and cdate(?) order by cdate(Challan_Date)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", comm1.Text)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            ' Buyer is blanked just as in the period report, because the rows can come from many
            ' buyers.
            st = "update MillWorkPrint set Buyer='',InvoiceDetails=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try

        Dim ds2 As New DataSet

        st = "select * from MillWorkPrint order by cdate(Challan_Date)"
        stPrint = st
        adp = New OleDb.OleDbDataAdapter(st, cn)
        r = adp.Fill(ds2, "INV")
        co.Text = r
        dg1.DataSource = ds2
        dg1.DataMember = "INV"
        Type = "MillWork"
        Dim fpr As New RepotPRINT
        fpr.Show()


    End Sub

    ''' <summary>
    ''' Runs the query in ddd, binds the result to dg1 as table "cha", and adds up its rows into
    ''' totQ and totB.
    ''' </summary>
    Sub showItem(ByVal ddd As String)
        Try

            st = ddd
            adp = New OleDb.OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            ' dg1 is pointed at the new, still empty DataSet before the Fill, and DataMember is
            ' set only after the table exists.
            dg1.DataSource = dsDepo

            r = adp.Fill(dsDepo, "cha")
            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"

            Dim i As Integer
            Dim amt As Double = 0
            Dim tq As Double = 0
            ' Column 2 (the number of works) is summed as quantity and column 11 as amount. An empty or non-numeric cell
            ' fails the conversion to Double, so the totals are not updated and the error is
            ' shown.
            For i = 0 To r - 1
                tq += dsDepo.Tables("cha").Rows(i).Item(2).ToString
                amt += dsDepo.Tables("cha").Rows(i).Item(11).ToString
            Next

            ' finalAmt runs after totB holds the new amount but before totQ is updated.
            totB.Text = amt
            finalAmt()
            totQ.Text = tq

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the memo shown on the form: its master row, its item rows, the work ledger entries,
    ''' the two party ledger entries and the voucher. It asks for confirmation first.
    ''' </summary>
    Private Sub cDELETE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDELETE.Click
        If MessageBox.Show(" Confirm Delete Cash Memo? Master and Item data will be deleted permanently.", "Delete", MessageBoxButtons.YesNo, _
                      MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        Dim tr As OleDb.OleDbTransaction = Nothing
        Try
            ' This Exit Sub is inside the Try, so the Finally still runs and closes the
            ' connection.
            If cNo.Text = "" Then
                MsgBox(" Empty Data.")
                Exit Sub
            End If
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' All the deletes run in one transaction, which the helpers' commands are given too: an
            ' exception partway through rolls back the earlier ones, so the memo is deleted whole or
            ' not at all.
            tr = cn.BeginTransaction()
            ' cNo.Text goes through CDbl, so a non-numeric challan number throws here, inside the
            ' transaction, and everything is rolled back.
            st = "delete from MillWorkMaster where Challan=?"
            cmd = New OleDb.OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()

            ' Each work's ledger loses the entry its item save (bsave_1) wrote under this voucher.
            st = "select WorkName from MillWorkItem where Challan=?"
            ' The work names have to be read before the item rows are deleted further down. If the
            ' order were reversed, this select would find nothing and the work ledgers would keep
            ' their entries.
            adp = New OleDb.OleDbDataAdapter(New OleDb.OleDbCommand(st, cn, tr))
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            Dim works As New DataTable
            adp.Fill(works)
            For Each w As DataRow In works.Rows
                DeleteVoucherEntries(w.Item(0).ToString, CDbl(vno.Text), tr)
            Next

            st = "delete from MillWorkItem where Challan=?"
            cmd = New OleDb.OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(cNo.Text))
            cmd.ExecuteNonQuery()

            ' LedgerId gives the number of the ledger table "L" followed by that number for the
            ' buyer in cBuy.Text. The voucher's entry is then removed from it, and from the
            ' lna.Text ledger after it.
            Dim nume As Integer = LedgerId(cBuy.Text, tr)
            st = "delete from L" & nume & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()

            Dim num As Integer = LedgerId(lna.Text, tr)
            st = "delete from L" & num & " where vNo=?"
            cmd = New OleDb.OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()


            ' The voucher row goes last, and Commit makes all the earlier deletes permanent
            ' together.
            st = "delete from Voucher where VNo=?"
            cmd = New OleDb.OleDbCommand(st, cn, tr)
            cmd.Parameters.AddWithValue("?", CDbl(vno.Text))
            cmd.ExecuteNonQuery()
            tr.Commit()


            MsgBox(" Successfully Delete Receipt.")


        Catch ex As Exception
            ' A transaction's Connection becomes Nothing once it has been committed or rolled
            ' back, so this check skips the rollback after a successful commit, and also when
            ' BeginTransaction was never reached.
            If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then tr.Rollback()
            MsgBox("Duplicate Challanor Empty Data or Improper Data Enter. Check Properly.")

        Finally
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Builds the memo text in three stages. Only when the user confirms the preview that
    ''' printFooter shows (pFlag = 1) does it send the text to PrintDocument1.
    ''' </summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        PrintHeader()
        ItemsToBePrinted()
        printFooter()

        ' pFlag is set by the last stage, printFooter. If PrintHeader exits early, the item and
        ' footer stages still run and still ask for confirmation.
        If pFlag = 1 Then
            '-- create a new StandardPrintController and set it as
            '-- PrintDocument1's PrintController
            Dim spc As New StandardPrintController()
            ' StandardPrintController prints without the page-progress dialog that Windows Forms
            ' shows by default.
            PrintDocument1.PrintController = spc
            '-- call PrintDocument1's Print method
            '-- note that the PrintPage event will fire
            '--after this call
            Try
                PrintDocument1.Print()
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If

    End Sub


    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Chooses a fixed printer by name when the form loads, so every print from this form goes
        ' to that device.
        PrintDocument1.PrinterSettings.PrinterName = "RP3150 STAR(U) 1"

    End Sub


    ''' <summary>
    ''' Starts TextToPrint again from empty and adds the title, the separators, the invoice details
    ''' from the master row of challan cNo.Text, and the column headings.
    ''' </summary>
    Public Sub PrintHeader()
        TextToPrint = ""
        Dim leftmargin As String = "", rightmargin As String = "", centredText As String
        Dim marginCounter As Int32 = leftmargin.Length

        st = "TAX INVOICE/BILL OF SUPPLY"
        marginCounter = st.Length
        ' Centres the title in a 40-character line. The title has 26 characters, so (40 - 26) / 2
        ' = 7 leading spaces.
        centredText = New String(" "c, ((40 - marginCounter) / 2))
        TextToPrint += centredText + st + Environment.NewLine

        '--------------------------------
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine

        '--------------------------------
        st = "Sample Agro Works"
        TextToPrint += st + Environment.NewLine
        '--------------------------------

        st = "Example Road, Sampletown."
        TextToPrint += st + Environment.NewLine
        '--------------------------------

        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine

        '--------------------------------
        st = "select  * from MillWorkMaster mm where Challan=?"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        ' Val turns cNo.Text into a number, and non-numeric text becomes 0, so a bad number gives
        ' an empty result instead of an error.
        adp.SelectCommand.Parameters.AddWithValue("?", Val(cNo.Text))
        ds1 = New DataSet
        r = adp.Fill(ds1, "cha")

        ' The memo fields used by the later stages (totamt, oi, ff, oiP, oiR, OthAmt, OthChar) are
        ' set only when the master row is found.
        If r <> 0 Then


            ' Item(0) goes through Val and back to String, so the number is printed without any
            ' extra text stored around it.
            Dim re As String = Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Dim d As String = ds1.Tables("cha").Rows(0).Item(1).ToString
            Dim ac As String = ds1.Tables("cha").Rows(0).Item(2).ToString
            Dim addr As String = ds1.Tables("cha").Rows(0).Item(3).ToString
            Dim trp As String = ds1.Tables("cha").Rows(0).Item(4).ToString
            Dim Dist As String = ds1.Tables("cha").Rows(0).Item(5).ToString

            totamt = ds1.Tables("cha").Rows(0).Item(8).ToString
            oi = ds1.Tables("cha").Rows(0).Item(12).ToString
            ff = ds1.Tables("cha").Rows(0).Item(13).ToString
            oiP = ds1.Tables("cha").Rows(0).Item(14).ToString
            oiR = ds1.Tables("cha").Rows(0).Item(15).ToString
            ' The master has 16 columns (0-15): there is no column 16 to read ffR from.
            OthAmt = ds1.Tables("cha").Rows(0).Item(7).ToString
            OthChar = ds1.Tables("cha").Rows(0).Item(9).ToString

            st = "Tax Invoice No.: " & re & ",  Date: " & d
            TextToPrint += st + Environment.NewLine + Environment.NewLine
            st = "Buyer Name: " & ac
            TextToPrint += st + Environment.NewLine
            st = "Address : " & addr
            TextToPrint += st + Environment.NewLine
            st = "Vehicle : " & trp
            TextToPrint += st + Environment.NewLine

        Else
            ' This exit leaves only PrintHeader. TextToPrint already holds the title lines at this
            ' point.
            MsgBox("Id for Print Not Created.")
            Exit Sub
        End If
        '--------------------------------
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine
        '--------------------------------
        forma = "{0,-22} {1,-10} {2,-10}"
        ' The format pads ITEM to 22 characters and QTY and AMT. to 10 each, left-aligned. This
        ' matches the lines built in ItemsToBePrinted only because the print font is fixed-width.
        st = String.Format(forma, "ITEM", "QTY", "AMT.")
        TextToPrint += st + Environment.NewLine
        '--------------------------------

        st = "BAGS, RATE"
        TextToPrint += st + Environment.NewLine
        '-------------------
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine

    End Sub
    ''' <summary>
    ''' Adds two lines to TextToPrint for each item row of challan cNo.Text. Items whose name
    ''' contains "bran" get extra tax, oil and FFA lines built from the header fields.
    ''' </summary>
    Public Sub ItemsToBePrinted()
        Try


            st = "select  * from MillWorkItem  where Challan=?"
            adp = New OleDb.OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", CDbl(cNo.Text))
            ds1 = New DataSet
            r = adp.Fill(ds1, "cha")
            Dim g, tq As Double
            tq = 0 : g = 0

            ' The sums convert each cell's text to Double on the fly. A blank or non-numeric cell
            ' throws, and the Catch below reports it.
            For i As Integer = 0 To r - 1
                tq += ds1.Tables("cha").Rows(i).Item(4).ToString
                g += ds1.Tables("cha").Rows(i).Item(6).ToString


                '--------------------------------
                Dim childItem As String = ds1.Tables("cha").Rows(i).Item(1).ToString.Trim.ToLower
                Dim childHId As String = ds1.Tables("cha").Rows(i).Item(2).ToString.Trim
                Dim childBag As String = ds1.Tables("cha").Rows(i).Item(3).ToString.Trim
                Dim childQty As String = ds1.Tables("cha").Rows(i).Item(4).ToString.Trim
                Dim childRate As String = ds1.Tables("cha").Rows(i).Item(5).ToString.Trim
                Dim childAmount As String = ds1.Tables("cha").Rows(i).Item(6).ToString.Trim
                Dim chGST As String = ds1.Tables("cha").Rows(i).Item(7).ToString.Trim
                Dim chTGST As String = ds1.Tables("cha").Rows(i).Item(8).ToString.Trim
                Dim chOTH As String = ds1.Tables("cha").Rows(i).Item(9).ToString.Trim
                Dim chTOTH As String = ds1.Tables("cha").Rows(i).Item(10).ToString.Trim


                Dim ch As Double = childAmount

                ' Quantities and amounts are reformatted with two decimals; for example a quantity
                ' of "12.5" prints as "12.50 Qtl.". Val turns text it cannot read into 0.00
                ' instead of throwing.
                childQty = New String(Format(Val(childQty), "0.00") + " Qtl.")

                childAmount = "Rs." & Format(Val(childAmount), "0.00")
                childHId = childHId + " Bags"
                childRate = "Rs." + childRate + "/Qtl."
                childBag = childBag + " Kg."
                If childItem.Length >= 14 Then
                    st = childItem + ", " + childQty + ", " + childAmount
                Else
                    st = childItem + ", " + childQty + ", " + childAmount
                End If
                TextToPrint += st + Environment.NewLine
                '--------------------------------
                st = childHId + ", " + childRate
                TextToPrint += st + Environment.NewLine
                ' childItem has already been lowered, so "Rice Bran" matches. The oil and FFA
                ' values printed here come from PrintHeader's master row, so they are the same for
                ' every bran item.
                If childItem.ToLower.Contains("bran") Then
                    st = "GST% : " + chGST + ", T.Amt.:" + Format(Val(chOTH), "0.00")
                    TextToPrint += st + Environment.NewLine
                    st = "Less% : " + chTGST + ", T.Amt.:" + Format(Val(chTOTH), "0.00")
                    TextToPrint += st + Environment.NewLine & Environment.NewLine
                    st = "Final Oil %: " + oi + ", Oil Premium(+):" + oiP
                    TextToPrint += st + Environment.NewLine
                    st = "FFA % : " + ff + ", FFA Rebate(-):" + ffR
                    TextToPrint += st + Environment.NewLine
                    st = "   Oil Rebate(-):" + oiR
                    TextToPrint += st + Environment.NewLine & Environment.NewLine
                End If
            Next
            ' count is the number of item rows read, and the footer prints it as the item total.
            count = r
            totamt = Format(totamt, "0.00")
            '--------------------------------
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Finishes TextToPrint with the other-charge line, the item count and total, and the signature
    ''' line. It then shows the whole memo as a preview and records the user's answer in pFlag.
    ''' </summary>
    Public Sub printFooter()
        Dim kk As Integer = 0
        Dim ylg As String = ""
        ' OthChar and OthAmt come from the master row read in PrintHeader, so this line depends on
        ' that stage having run first.
        st = OthChar + " : " + Format(Val(OthAmt), "0.00")
        TextToPrint += st + Environment.NewLine
        '--------------------------------
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine
        '--------------------------------
        st = "No.of Items=" & count & ",  Total= Rs." & Format(totamt, "##,##,000.00")
        TextToPrint += st + Environment.NewLine
        '--------------------------------
        st = "----------------------------------------^--"
        TextToPrint += st + Environment.NewLine & Environment.NewLine & Environment.NewLine
        '--------------------------------
        ylg = "Auth. Sign."
        ' "Auth. Sign." has 11 characters, so PadLeft(23) adds 12 spaces and pushes the signature
        ' to the right.
        st = ylg.PadLeft(23)
        TextToPrint += st


        ' Choosing No sets pFlag to 0, and print_Click then skips printing. The text stays in
        ' TextToPrint until the next PrintHeader call clears it.
        If MessageBox.Show(TextToPrint + Environment.NewLine & " Confirm Print Memo?", "Print", MessageBoxButtons.YesNo, _
               MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            pFlag = 0
        Else
            pFlag = 1
        End If

    End Sub


    ''' <summary>
    ''' Called once per page. Each call measures how much of TextToPrint, starting at the offset f,
    ''' fits on the printable area, draws that much, and moves f forward. HasMorePages then asks for
    ''' another page while text is left.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            ' Courier New is fixed-width, which keeps the space-padded columns of the memo lined
            ' up.
            Using printFont As New Font("Courier New", 8, FontStyle.Bold)

            'define page settings
            Dim a4 As PageSettings = PrintDocument1.DefaultPageSettings
            ' The printable area is cast to Integer, and text is drawn from its top-left corner
            ' with no margin.
            Dim margin As Integer = 0, height As Integer = e.PageSettings.PrintableArea.Height, width As Integer = e.PageSettings.PrintableArea.Width
            Dim oi As Integer = 0
            a4 = Nothing

            ' This starting value is overwritten, because MeasureString returns the lines that fit
            ' through linesFilled.
            Dim linesFilled As Integer = height / 1
            'setup rectangle for StringFormat class
            Dim rectf As New System.Drawing.Rectangle(margin, oi, width, height)
            Dim charsFitted As Integer
            'setup string format
            Dim strf As New StringFormat(StringFormatFlags.LineLimit)

            'find out characters can draw for print area
            e.Graphics.MeasureString(Mid(TextToPrint, 1 + f), printFont, _
                                        New SizeF(width, height), strf, _
                                        charsFitted, linesFilled)

            'draw string for current page
            e.Graphics.DrawString(TextToPrint.Substring(f, charsFitted), _
                                        printFont, _
                                        Brushes.Black, rectf, strf)

            'move to next page if any
            f = f + charsFitted

            'determine whether more pages need to be printed
            If f < TextToPrint.Length Then
                ' f keeps its value between calls, so the next PrintPage starts from the first
                ' character that did not fit.
                e.HasMorePages = True
            Else
                e.HasMorePages = False
                ' Resetting f to 0 after the last page lets the next Print start at the beginning
                ' of the new memo. Mid(TextToPrint, 1 + f) is the 1-based form of Substring(f).
                f = 0
            End If
            End Using


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub


End Class
