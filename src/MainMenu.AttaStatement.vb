' Builds party balance statements for a report form, and opens the program's other entry, register
' and expense forms from the main menu. The two statement handlers follow the same steps. Each
' refills the SalePrint scratch table with one row per party. For each party it then copies that
' party's table L<id> into LedgerPrint, stamps opening-balance columns onto it, totals debits and
' credits, and writes the totals back to the party's SalePrint row. After the loop it sets a
' remark, sets [Type] and stPrint, and shows RepotPRINT. Every handler works through the common
' connection cn and the working fields st, cmd, adp and r, so each step overwrites the previous
' step's command text and row count.
Imports System.Data.OleDb

Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Produces the receivable statement for buyers taken from SaleItemATTA and SaleMasterATTA. Any
    ''' exception aborts the remaining buyers and shows the "Already Present." message with the
    ''' error text. cn is closed in every case.
    ''' </summary>
    Private Sub DebitNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DebitNote.Click
        Dim ds1, ds2 As DataSet
        Dim cnt, i, j, LId As Integer
        Dim w As String
        Dim debi, Credi, OpenDebit, OpenCredit, BB As Double
        Dim ds3 As DataSet
        Try

            ' The connection is opened only if it is closed, but Finally closes it
            ' unconditionally, so a caller that had cn open finds it closed afterwards.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' SalePrint is emptied first so that rows from an earlier run, or from the other
            ' statement, cannot mix with this one.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Inserts one row per buyer, holding the summed NetAmt of that buyer's invoice lines
            ' and BrandName 'rec'. Invoices of 'Direct Sale' are excluded.
            st = "insert into SalePrint(Buyer,NetAmt,BrandName) select Buyer," + _
               "sum(NetAmt),'rec' from SaleItemATTA ii,SaleMasterATTA mm where " + _
               " mm.Invoice=ii.Invoice and Buyer<>'Direct Sale' " + _
                " group by Buyer"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' cnt is the number of buyer rows. Ordering by column 1 processes buyers
            ' alphabetically by name.
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            cnt = adp.Fill(ds1, "cha")

            For i = 0 To cnt - 1
                w = ds1.Tables("cha").Rows(i).Item(0).ToString
                ' A LedgerId result of 0 skips the buyer. That buyer's SalePrint row then keeps
                ' the raw sale total in NetAmt, and LessAmt and Amount are never set.
                LId = LedgerId(w)
                If LId = 0 Then Continue For

                ' LedgerPrint holds one party at a time, so it is cleared inside the loop before
                ' each copy.
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' Copies every row of the party's table. Because SELECT * is inserted positionally
                ' with no column list, the column layouts of L<id> and LedgerPrint must line up.
                st = "insert into LedgerPrint SELECT * from L" & LId
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
                ' An empty ledger gets one zero placeholder row. This gives the opening-balance
                ' updates below a row to land on and lets the later read of row 0 succeed.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If


                ' First read of the party's Ledger record: columns 7, 8 and 9 by position go into
                ' DD, OpenDebit and OpenCredit. The strings are converted to Double on assignment,
                ' so a value that cannot convert throws here and ends the whole run through the
                ' outer Catch.
                ds3 = New DataSet
                OpenDebit = 0
                OpenCredit = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", w)
                Dim ds As New DataSet
                r = adp.Fill(ds, "cha")
                If r <> 0 Then
                    Dim DD As String
                    DD = ds.Tables("cha").Rows(0).Item(7).ToString
                    OpenDebit = ds.Tables("cha").Rows(0).Item(8).ToString
                    OpenCredit = ds.Tables("cha").Rows(0).Item(9).ToString
                End If
                ds3 = New DataSet

                ' The party's table is read again here only to total columns 5 and 6, which are
                ' summed as debit and credit.
                st = "SELECT * from L" & LId
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds3, "INV")

                debi = 0
                Credi = 0
                For j = 0 To r - 1
                    ' Val turns empty or null cells into 0 and reads only a leading number, so
                    ' text in these columns never throws.
                    debi = debi + Val(ds3.Tables("INV").Rows(j).Item(5).ToString)
                    Credi = Credi + Val(ds3.Tables("INV").Rows(j).Item(6).ToString)
                Next

                debi = debi + OpenDebit
                Credi = Credi + OpenCredit

                ' The balance is movements plus opening. Example: debits 7000 plus opening debit
                ' 1000 give 8000; credits are 5000; BB is 3000, written as 'Cr' with OpenDebit
                ' 3000. A BB of -200 writes 'Dr' with OpenCredit 200. A BB of 0 takes the Else
                ' branch and writes OpenCredit 0.
                BB = debi - Credi

                If BB > 0 Then
                    ' There is no WHERE clause, so every LedgerPrint row carries the same opening
                    ' values. This is what lets the totals further down take them from row 0
                    ' alone.
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & BB & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(BB)
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                OpenDebit = 0
                OpenCredit = 0
                ' Errors in this re-read and rewrite are shown but do not stop the run, and the
                ' loop goes on to the next buyer. When no Ledger row matches, the BB-based values
                ' written above stay in place.
                Try
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", w)
                    ds = New DataSet
                    r = adp.Fill(ds, "cha")
                    If r <> 0 Then
                        Dim DD As String
                        DD = ds.Tables("cha").Rows(0).Item(7).ToString
                        OpenDebit = ds.Tables("cha").Rows(0).Item(8).ToString
                        OpenCredit = ds.Tables("cha").Rows(0).Item(9).ToString
                        ' This rewrites the opening columns from the party's own Ledger
                        ' record, replacing the balance written just above.
                        If OpenDebit = 0 And OpenCredit <> 0 Then
                            ' The four branches work as follows. A credit-only opening is labelled
                            ' 'Dr' with the amount in OpenCredit, and a debit-only opening is
                            ' labelled 'Cr' with the amount in OpenDebit. Both zero gives a blank
                            ' label, and both non-zero keeps both amounts with a blank label.
                            ' Example: OpenDebit 0 and OpenCredit 1500 give 'Dr' and OpenCredit
                            ' 1500.
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & OpenCredit

                        ElseIf OpenCredit = 0 And OpenDebit <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & OpenDebit & ",OpenCredit=0"
                        ElseIf OpenCredit = 0 And OpenDebit = 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=" & OpenDebit & ",OpenCredit=" & OpenCredit
                        End If
                        cmd = New OleDbCommand(st, cn)
                        ' The opening date is bound as the single positional OleDb parameter,
                        ' while the amounts are concatenated into the SQL text.
                        cmd.Parameters.AddWithValue("@OpenDate", DD)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try


                ds2 = New DataSet
                ' Access IIf, IsDate and CDate sort real dates chronologically, and rows whose
                ' vDate is not a date, such as the placeholder's '', sort as Null. stPrint
                ' receives this query but is reassigned after the loop.
                st = "select * from LedgerPrint order by IIf(IsDate(vDate),CDate(vDate),Null)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds2, "INV")
                Dim cre, deb As Double
                cre = 0
                deb = 0
                ' The empty Catch keeps whatever has been summed so far if a row lookup fails, for
                ' example when LedgerPrint comes back with no rows.
                Try
                    For j = 0 To r - 1
                        deb = deb + Val(ds2.Tables("INV").Rows(j).Item(5).ToString)
                        cre = cre + Val(ds2.Tables("INV").Rows(j).Item(6).ToString)
                    Next

                    ' Columns 13 and 14 are added from row 0 only, once, because the opening
                    ' update gave every row the same values.
                    deb = deb + Val(ds2.Tables("INV").Rows(0).Item(13).ToString)
                    cre = cre + Val(ds2.Tables("INV").Rows(0).Item(14).ToString)
                Catch ex As Exception
                End Try

                Dim Dif As Double
                ' A positive Dif means debits exceed credits. Example: deb 9000 and cre 6500 store
                ' NetAmt 9000, LessAmt 6500 and Amount 2500. The sale total first inserted into
                ' NetAmt is overwritten here.
                Dif = deb - cre

                st = "Update SalePrint set NetAmt=" & deb & _
                   ",LessAmt=" & cre & _
                   ",Amount=" & Dif & _
                   " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", w)
                cmd.ExecuteNonQuery()

            Next

            ' The remark is applied to all rows after the loop because every party gets the same
            ' heading.
            st = "update SalePrint set Remark='Statement of Rice, Bran and Others Party.'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' [Type] and stPrint are set before RepotPRINT is created. "DrCr1st" here differs from
            ' the "DrCr2nd" that CreditNote_Click sets.
            [Type] = "DrCr1st"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim outobj As New RepotPRINT
            outobj.Show()
        Catch ex As Exception
            ' This message text is shown for any failure in the run, not only for duplicates.
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try



    End Sub

    ''' <summary>
    ''' Payable counterpart of DebitNote_Click for suppliers in WheatMaster, with the same per-party
    ''' steps. The party list comes from summed WheatMaster.Amount, stored in OtherChargeAmt with
    ''' BrandName 'pay'. Results go to different SalePrint columns, and the difference is taken with
    ''' the opposite sign.
    ''' </summary>
    Private Sub CreditNote_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CreditNote.Click
        Dim ds1, ds2 As DataSet
        Dim cnt, i, j, LId As Integer
        Dim w As String
        Dim debi, Credi, OpenDebit, OpenCredit, BB As Double
        Dim ds3 As DataSet
        Try

            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' Inserts one row per supplier. Supplier names are stored in the Buyer column, so the
            ' same report table and the same LedgerId lookup serve both statements.
            st = "insert into SalePrint(Buyer,OtherChargeAmt,BrandName) select Supplier," + _
               "sum(Amount),'pay' from WheatMaster  " + _
                " group by Supplier"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' After the delete above every row is a 'pay' row, so this filter selects the whole
            ' table.
            st = "select Buyer,OtherChargeAmt from SalePrint where BrandName='pay' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet
            cnt = adp.Fill(ds1, "cha")

            For i = 0 To cnt - 1
                w = ds1.Tables("cha").Rows(i).Item(0).ToString
                LId = LedgerId(w)
                ' As in DebitNote_Click, a supplier with a LedgerId of 0 keeps only its summed
                ' Amount in OtherChargeAmt.
                If LId = 0 Then Continue For

                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                st = "insert into LedgerPrint SELECT * from L" & LId
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If


                ds3 = New DataSet
                OpenDebit = 0
                OpenCredit = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("@LName", w)
                Dim ds As New DataSet
                r = adp.Fill(ds, "cha")
                If r <> 0 Then
                    Dim DD As String
                    DD = ds.Tables("cha").Rows(0).Item(7).ToString
                    OpenDebit = ds.Tables("cha").Rows(0).Item(8).ToString
                    OpenCredit = ds.Tables("cha").Rows(0).Item(9).ToString
                End If
                ds3 = New DataSet

                st = "SELECT * from L" & LId
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds3, "INV")

                debi = 0
                Credi = 0
                ' Movement totals and the BB branch choice follow DebitNote_Click exactly; only
                ' the handling after the totals differs.
                For j = 0 To r - 1
                    debi = debi + Val(ds3.Tables("INV").Rows(j).Item(5).ToString)
                    Credi = Credi + Val(ds3.Tables("INV").Rows(j).Item(6).ToString)
                Next

                debi = debi + OpenDebit
                Credi = Credi + OpenCredit

                BB = debi - Credi

                If BB > 0 Then
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & BB & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(BB)
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                OpenDebit = 0
                OpenCredit = 0
                Try
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("@LName", w)
                    ds = New DataSet
                    r = adp.Fill(ds, "cha")
                    If r <> 0 Then
                        Dim DD As String
                        DD = ds.Tables("cha").Rows(0).Item(7).ToString
                        OpenDebit = ds.Tables("cha").Rows(0).Item(8).ToString
                        OpenCredit = ds.Tables("cha").Rows(0).Item(9).ToString
                        ' Same four-way labelling of the Ledger opening values as in
                        ' DebitNote_Click, replacing the BB-based values whenever a Ledger row is
                        ' found.
                        If OpenDebit = 0 And OpenCredit <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & OpenCredit

                        ElseIf OpenCredit = 0 And OpenDebit <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & OpenDebit & ",OpenCredit=0"
                        ElseIf OpenCredit = 0 And OpenDebit = 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=" & OpenDebit & ",OpenCredit=" & OpenCredit
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("@OpenDate", DD)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try


                ds2 = New DataSet
                st = "select * from LedgerPrint order by IIf(IsDate(vDate),CDate(vDate),Null)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds2, "INV")
                Dim cre, deb As Double
                cre = 0
                deb = 0
                Try
                    For j = 0 To r - 1
                        deb = deb + Val(ds2.Tables("INV").Rows(j).Item(5).ToString)
                        cre = cre + Val(ds2.Tables("INV").Rows(j).Item(6).ToString)
                    Next

                    deb = deb + Val(ds2.Tables("INV").Rows(0).Item(13).ToString)
                    cre = cre + Val(ds2.Tables("INV").Rows(0).Item(14).ToString)
                Catch ex As Exception
                End Try

                Dim Dif As Double
                ' Credits minus debits, so a ledger where credits exceed debits gives a positive
                ' amount. Example: cre 8000 and deb 5000 store OtherChargeAmt 8000,
                ' OtherChargeAmt2 5000 and NetAmount 3000.
                Dif = cre - deb

                st = "Update SalePrint set NetAmt=" & deb & _
                   ",LessAmt=" & cre & _
                   ",Amount=" & Dif & _
                   " where Buyer=?"


                ' Writes credits, debits and their difference only to this supplier's 'pay' row,
                ' matched by the parameter bound just below.
                st = "Update SalePrint set OtherChargeAmt=" & cre & _
                  ",OtherChargeAmt2=" & deb & _
                  ",NetAmount=" & Dif & _
                  " where Buyer=? and BrandName='pay'"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("@Buyer", w)
                cmd.ExecuteNonQuery()

            Next

            st = "update SalePrint set Remark='Statement of Paddy Party.'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' "DrCr2nd" is set here in place of DebitNote_Click's "DrCr1st" before RepotPRINT is
            ' shown.
            [Type] = "DrCr2nd"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim outobj As New RepotPRINT
            outobj.Show()
        Catch ex As Exception
            MsgBox("Already Present." + ex.ToString)
        Finally
            cn.Close()
        End Try


    End Sub

    Private Sub DailySheetToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailySheetToolStripMenuItem1.Click
        Dim DailySheet As New DailySheet
        DailySheet.Show()
    End Sub

    ''' <summary>
    ''' CommonExp_Load is run explicitly first, so the captions and radio-button visibility set
    ''' afterwards apply on top of whatever it sets up. The message then tells the user which radio
    ''' button to pick.
    ''' </summary>
    Private Sub Button74_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button74.Click
        Dim outobj As New CommonExp
        outobj.CommonExp_Load(sender, e)
        outobj.Text = "Commission"
        outobj.ti.Text = "Commission"
        outobj.lna.Text = "Commission"
        outobj.rd11.Visible = False
        outobj.rd22.Visible = False
        MsgBox("Click on 'Credit-Radio Button'")
        outobj.Show()
    End Sub

    ''' <summary>
    ''' Reuses PayToParty for a fixed-purpose payment: the remark is preset and locked, lna is
    ''' blanked, and rd33 and refr are hidden. Button76_Click differs only in its remark text.
    ''' </summary>
    Private Sub Button75_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button75.Click
        Dim outobj As New PayToParty
        outobj.CommonExp_Load(sender, e)
        outobj.Text = "Payment To Party"
        outobj.ti.Text = "Payment To Party"
        outobj.lna.Text = ""
        outobj.rd33.Visible = False
        outobj.rema.Text = "Freight Paid"
        outobj.rema.Enabled = False
        outobj.refr.Visible = False
        outobj.Show()
    End Sub

    Private Sub Button76_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button76.Click
        Dim outobj As New PayToParty
        outobj.CommonExp_Load(sender, e)
        outobj.Text = "Payment To Party"
        outobj.ti.Text = "Payment To Party"
        outobj.lna.Text = ""
        outobj.rd33.Visible = False
        outobj.rema.Text = "Unloading Charges"
        outobj.rema.Enabled = False
        outobj.refr.Visible = False
        outobj.Show()
    End Sub

    ''' <summary>
    ''' The register and bills menu items only create a new instance of their form and show it,
    ''' without presetting anything.
    ''' </summary>
    Private Sub CreditNoteRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CreditNoteRegisterToolStripMenuItem.Click
        Dim outobj As New CreditNoteReg
        outobj.Show()
    End Sub

    Private Sub DebitNoteRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebitNoteRegisterToolStripMenuItem.Click
        Dim DebitNoteReg As New DebitNoteReg
        DebitNoteReg.Show()
    End Sub

    Private Sub SalesRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesRegisterToolStripMenuItem.Click
        Dim SaleRegist As New SaleRegist
        SaleRegist.Show()
    End Sub

    Private Sub PurchaseRegisterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseRegisterToolStripMenuItem.Click
        Dim PurchaseRegist As New PurchaseRegist
        PurchaseRegist.Show()
    End Sub

    Private Sub BillsReceivableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillsReceivableToolStripMenuItem.Click
        Dim outobj As New DueRece
        outobj.Show()
    End Sub

    Private Sub BillsPayableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BillsPayableToolStripMenuItem.Click
        Dim outobj As New DuePay
        outobj.Show()
    End Sub

    Private Sub Button83_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button83.Click
        Dim BankDepositAttaParty As New BankDepositAttaParty
        BankDepositAttaParty.Show()
    End Sub

    Private Sub Button82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button82.Click
        Dim PayToPartyWheat As New PayToPartyWheat
        PayToPartyWheat.Show()
    End Sub

    ''' <summary>
    ''' Button80, Button79 and Button81 each open a new VehicleExpense with a different caption,
    ''' applied to the form title, ti and lna.
    ''' </summary>
    Private Sub Button80_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button80.Click
        Dim VehicleExpense As New VehicleExpense
        VehicleExpense.Text = "Vehicle Fuel Expenses"
        VehicleExpense.ti.Text = "Vehicle Fuel Expenses"
        VehicleExpense.lna.Text = "Vehicle Fuel Expenses"
        VehicleExpense.Show()
    End Sub

    Private Sub Button79_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button79.Click
        Dim VehicleExpense As New VehicleExpense
        VehicleExpense.Text = "Driver Khoraki Expenses"
        VehicleExpense.ti.Text = "Driver Khoraki Expenses"
        VehicleExpense.lna.Text = "Driver Khoraki Expenses"
        VehicleExpense.Show()
    End Sub

    Private Sub Button81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button81.Click
        Dim VehicleExpense As New VehicleExpense
        VehicleExpense.Text = "Vehicle Repairs & Maintanence"
        VehicleExpense.ti.Text = "Vehicle Repairs && Maintanence"
        VehicleExpense.lna.Text = "Vehicle Repairs & Maintanence"
        VehicleExpense.Show()
    End Sub

    ''' <summary>
    ''' Fills the payTo list from column 3, by position, of WorkerLabour ordered by WName. Fill
    ''' opens and closes cn by itself when it is closed, so no explicit Open is needed.
    ''' </summary>
    Private Sub Button77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button77.Click
        Dim WorkerSalary As New WorkerSalary
        WorkerSalary.Text = "Labour Salary"
        WorkerSalary.ti.Text = "Labour Salary"
        WorkerSalary.lna.Text = "Labour Salary"


        st = "Select * from WorkerLabour order by WName"
        adp = New OleDbDataAdapter(st, cn)
        ' dsDepo and r are reused by other handlers, so a fresh DataSet is created each time and
        ' rows from an earlier fill are not appended to.
        dsDepo = New DataSet
        r = adp.Fill(dsDepo, "cha")
        For i As Integer = 0 To r - 1
            WorkerSalary.payTo.Items.Add(dsDepo.Tables("cha").Rows(i).Item(3).ToString)
        Next

        WorkerSalary.Show()

    End Sub

    ''' <summary>
    ''' Same as Button77_Click, but the payTo list comes from WorkerDriver.
    ''' </summary>
    Private Sub Button78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button78.Click
        Dim WorkerSalary As New WorkerSalary
        WorkerSalary.Text = "Driver Salary"
        WorkerSalary.ti.Text = "Driver Salary"
        WorkerSalary.lna.Text = "Driver Salary"


        st = "Select * from WorkerDriver order by WName"
        adp = New OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        r = adp.Fill(dsDepo, "cha")
        For i As Integer = 0 To r - 1
            WorkerSalary.payTo.Items.Add(dsDepo.Tables("cha").Rows(i).Item(3).ToString)
        Next

        WorkerSalary.Show()


    End Sub

    ''' <summary>
    ''' Same as Button77_Click, but the payTo list comes from WorkerSales.
    ''' </summary>
    Private Sub Button84_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button84.Click
        Dim WorkerSalary As New WorkerSalary
        WorkerSalary.Text = "Salesman Expenses"
        WorkerSalary.ti.Text = "Salesman Expenses"
        WorkerSalary.lna.Text = "Salesman Expenses"
        st = "Select * from WorkerSales order by WName"
        adp = New OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        r = adp.Fill(dsDepo, "cha")
        For i As Integer = 0 To r - 1
            WorkerSalary.payTo.Items.Add(dsDepo.Tables("cha").Rows(i).Item(3).ToString)
        Next
        WorkerSalary.Show()
    End Sub

    Private Sub StaffEntryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffEntryToolStripMenuItem1.Click
        Dim WorkerStaff As New WorkerStaff
        WorkerStaff.Show()
    End Sub

    Private Sub DriverEntryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DriverEntryToolStripMenuItem1.Click
        Dim WorkerDriver As New WorkerDriver
        WorkerDriver.Show()
    End Sub

    Private Sub LabourEntryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabourEntryToolStripMenuItem1.Click
        Dim WorkerLabour As New WorkerLabour
        WorkerLabour.Show()
    End Sub

    Private Sub SalesmanEntryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalesmanEntryToolStripMenuItem1.Click
        Dim WorkerSalesman As New WorkerSalesman
        WorkerSalesman.Show()
    End Sub

    Private Sub Button86_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button86.Click
        Dim SaudaSale As New SaudaSale
        SaudaSale.Show()
    End Sub

    Private Sub Button85_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button85.Click
        Dim SaudaPur As New SaudaPur
        SaudaPur.Show()
    End Sub

    Private Sub Button87_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button87.Click
        Dim Adjustment As New Adjustment
        Adjustment.Show()
    End Sub

    Private Sub Button88_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button88.Click
        Dim SaleOthersAttaGST As New SaleOthersAttaGST
        SaleOthersAttaGST.Show()
    End Sub

    Private Sub Button89_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button89.Click
        Dim SaleOthersAttaRetuGST As New SaleOthersAttaRetuGST
        SaleOthersAttaRetuGST.Show()
    End Sub

    Private Sub Button90_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button90.Click
        Dim BankDepositAttaPartyGST As New BankDepositAttaPartyGST
        BankDepositAttaPartyGST.Show()
    End Sub

    Private Sub Button73_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button73.Click
        Dim SaleOthers As New SaleOthers
        SaleOthers.Show()
    End Sub

    Private Sub MonthwiseExpensesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthwiseExpensesToolStripMenuItem.Click
        Dim ExpenseReport As New ExpenseReport
        ExpenseReport.Show()
    End Sub

    ''' <summary>
    ''' Opens CommonExp for unloading charges after running CommonExp_Load, leaving its radio
    ''' buttons visible, unlike Button74_Click.
    ''' </summary>
    Private Sub Button91_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button91.Click
        Dim outobj As New CommonExp
        outobj.CommonExp_Load(sender, e)
        outobj.Text = "Unloading Charges"
        outobj.ti.Text = "Unloading Charges"
        outobj.lna.Text = "Unloading Charges"
        outobj.Show()


    End Sub

    Private Sub Button92_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button92.Click
        Dim SaleOthersAttaGSTBoS As New SaleOthersAttaGSTBoS
        SaleOthersAttaGSTBoS.Show()
    End Sub

    ''' <summary>
    ''' Starts the challan program by relative file name, so it is found through the current working
    ''' directory or the system search path. Any failure to start, not only a missing file, shows
    ''' "File Not Found.".
    ''' </summary>
    Private Sub ChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("FlourMill2324OnlySaleChallan.exe")
        Catch ex As Exception
            MsgBox("File Not Found.")
        Finally

        End Try
    End Sub

End Class
