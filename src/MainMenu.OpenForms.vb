' Runs the main menu's startup checks and sends each menu item and button to the form it opens. On
' load it first exits the program unless the system date text is numeric day-month-year with a
' four-digit year. It then calls initItem and loadTables, reads settings, and compares today's
' date with fixed limits that can show a warning in a Developer dialog or end the program. Most
' handlers make a new form on every click, so repeated clicks open separate windows. Many reuse
' CommonExp, calling its CommonExp_Load routine and then overwriting its caption, title label and
' ledger name to make a specific expense or payment entry. Database work goes through the shared
' fields cn, st, adp, cmd, r, ds1 and dsDepo, which each handler reassigns before use.
Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Startup runs in a fixed order: date-format check, then initItem and loadTables, then the
    ''' settings read and the date-limit check. Every failed check calls Environment.Exit(0), which
    ''' ends the whole process at once rather than just closing this form, so nothing after it runs.
    ''' </summary>
    Private Sub MainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Now.Date drops the time of day, but ToString formats with the current culture's
            ' general pattern, so the text carries the machine's regional short date followed by a
            ' midnight time part; every check below reads that text.
            Dim findDate As String = Now.Date.ToString.ToLower
            ' Any of these fragments of English month names is taken to mean the date shows the
            ' month as text rather than digits. Or, not OrElse, is used, so all ten Contains calls
            ' run even after a match; the outcome is the same.
            If (findDate.ToLower.Contains("ja") Or findDate.ToLower.Contains("fe") Or findDate.ToLower.Contains("ma") Or findDate.ToLower.Contains("apr") Or findDate.ToLower.Contains("ju") Or findDate.ToLower.Contains("au") Or findDate.ToLower.Contains("se") Or findDate.ToLower.Contains("oc") Or findDate.ToLower.Contains("no") Or findDate.ToLower.Contains("de")) Then
                MsgBox("Mis-match Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            ElseIf (findDate.Contains("/")) Then
                MsgBox("Wrong Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            ElseIf (findDate.Substring(8, 1) = " ") Then
                MsgBox("Wrong Date Format. Change the Date Format 'dd-MM-yyyy'")
                Environment.Exit(0)
            End If
        Catch ex As Exception
            MsgBox("Mis-match Date Format. Change the Date Format 'dd-MM-yyyy'")
            Environment.Exit(0)
        End Try

        ' Reached only after the format checks pass, because every failing branch above has
        ' already ended the process.
        initItem()
        loadTables()
        ' Unlike the format check, errors in this block show the full exception text and the form
        ' then keeps loading.
        Try
            ds1 = New DataSet
            st = "select fyear from settings"
            ' Fill opens and closes cn by itself when it finds it closed, so no explicit Open is
            ' needed here, unlike in RefreshToolStripMenuItem_Click.
            adp = New OleDb.OleDbDataAdapter(st, cn)
            ' r receives the number of rows Fill added, and ds1 keeps the fyear rows under the
            ' table name cha.
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
            End If

            Dim a As Date = Date.Now
            Dim tody As Long
            ' Each part is formatted to a fixed width and the strings are joined, then converted
            ' to Long, giving a yyyyMMdd number. The zero padding matters: month 3 and day 7
            ' become "03" and "07", so every value has eight digits and numeric order matches
            ' calendar order. Without padding, a one-digit month would give a shorter, smaller
            ' number and wrong comparisons.
            tody = Format(a.Year, "0000") + Format(Date.Now.Month, "00") + Format(Date.Now.Day, "00")
            ' A date before the lower limit gets a plain message box and ends the program without
            ' opening the Developer dialog.
            If (tody) < 20200401 Then
                Dim exp As New Developer()
                MsgBox("Software is out of financial year. Check Date Immediately.")
                Environment.Exit(0)
            End If
            ' Checked from the later limit down. On or after the upper limit, the Developer dialog
            ' shows the expiry text modally and the program exits once it is closed. From the
            ' warning limit up to the upper limit, it only warns, and loading continues after the
            ' dialog.
            If tody >= 20260401 Then
                Dim exp As New Developer()
                exp.mes.Text = "Software Has Been Expired. Renew Immediately."
                exp.ShowDialog()
                Environment.Exit(0)
            ElseIf tody >= 20260301 Then
                Dim exp As New Developer()
                exp.mes.Text = "Software will be expired very soon permanently. Renew Immediately."
                exp.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    Private Sub UserHandleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserHandleToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Opens Developer modeless and without setting its mes text, unlike the load checks, which set
    ''' the text and use ShowDialog.
    ''' </summary>
    Private Sub SupportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportToolStripMenuItem.Click
        Dim ff As New Developer
        ff.Show()
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' ShowDialog blocks the menu until the backup form closes. Most other handlers here use Show
    ''' and leave the menu usable.
    ''' </summary>
    Private Sub DataBackupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataBackupToolStripMenuItem.Click
        Dim ff As New backup
        ff.ShowDialog()
    End Sub

    Private Sub StockReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SaleReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DeliveryOrderHandleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeliveryOrderHandleToolStripMenuItem.Click
        Dim ff As New BSdisplay
        ff.Show()
    End Sub

    ''' <summary>
    ''' The UPDATE has no WHERE clause, so useStatus becomes 'n' on every row of PASSWORD.
    ''' ExecuteNonQuery needs an open connection, unlike Fill, hence the explicit Open. The Finally
    ''' leaves cn closed whether the update succeeds or throws.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        Try
            cn.Open()
            st = "update PASSWORD set useStatus='n'"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            MsgBox("Refreshing Done.")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Opens the same LedgerEntry form that AdviceListEntryOrEditToolStripMenuItem_Click opens.
    ''' </summary>
    Private Sub VoucherToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoucherToolStripMenuItem.Click
        Dim rpt As New LedgerEntry
        rpt.Show()
    End Sub

    Private Sub ArrivalReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrivalReportToolStripMenuItem.Click
        Dim ff As New PLdisplay
        ff.Show()
    End Sub

    Private Sub AdviceListEntryOrEditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdviceListEntryOrEditToolStripMenuItem.Click

        Dim ff As New LedgerEntry
        ff.Show()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim ff As New DailySheet
        ff.Show()

    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click

        Dim ff As New LoanEntry
        ff.Show()

    End Sub

    ''' <summary>
    ''' Pattern shared by most CommonExp buttons: the form's load routine is called directly first,
    ''' then caption, ti and lna are assigned, so these values replace whatever CommonExp_Load put
    ''' in those controls. In the ti label, &amp;&amp; displays a single ampersand. The caption and
    ''' lna take the plain name with one ampersand.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Internet Expenses"
        ff.ti.Text = "Internet Expenses"
        ff.lna.Text = "Internet Expenses"
        ff.Show()


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Vehicle Fare & Travelling"
        ff.ti.Text = "Vehicle Fare && Travelling"
        ff.lna.Text = "Vehicle Fare & Travelling"
        ff.Show()

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Miller Expenses"
        ff.ti.Text = "Miller Expenses"
        ff.lna.Text = "Miller Expenses"
        ff.Show()

    End Sub

    ''' <summary>
    ''' This method has no Handles clause; clicks on Button11 run Button11_Click_1, which sets up
    ''' Electricity Duty. The common control made visible here is therefore not shown when Button11
    ''' is clicked.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Coolie Cartage"
        ff.ti.Text = "Coolie Cartage"
        ff.lna.Text = "Coolie Cartage"
        ff.common.Visible = True
        ff.Show()

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Audit & Accounting Expenses"
        ff.ti.Text = "Audit && Accounting Expenses"
        ff.lna.Text = "Audit & Accounting Expenses"
        ff.Show()

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Staff Walfare Expenses"
        ff.ti.Text = "Staff Walfare Expenses"
        ff.lna.Text = "Staff Walfare Expenses"
        ff.Show()

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "News Paper & Magazine"
        ff.ti.Text = "News Paper && Magazine"
        ff.lna.Text = "News Paper & Magazine"
        ff.Show()

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Miscellaneous Expenses"
        ff.ti.Text = "Miscellaneous Expenses"
        ff.lna.Text = "Miscellaneous Expenses"
        ff.Show()

    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click

        ' Opens CashReceive with no presets; Button18 and Button67 open the same form with fields
        ' already filled.
        Dim ff As New CashReceive
        ff.Show()

    End Sub

    Private Sub AdviseListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AdviseListToolStripMenuItem.Click

        Dim ff As New CashBook
        ff.Show()

    End Sub

    Private Sub BankBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankBookToolStripMenuItem.Click

        Dim ff As New BankBook
        ff.Show()

    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Phone Expenses"
        ff.ti.Text = "Phone Expenses"
        ff.lna.Text = "Phone Expenses"
        ff.Show()

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Courier & Post Expenses"
        ff.ti.Text = "Courier && Post Expenses"
        ff.lna.Text = "Courier & Post Expenses"
        ff.Show()

    End Sub

    ''' <summary>
    ''' Loan entry: dche reads Transfer, the five choice controls rd11, rd22, rd33, rdBank and rdOD
    ''' are all hidden, and the loan control is shown. lna is not assigned here, so it keeps
    ''' whatever CommonExp_Load left in it.
    ''' </summary>
    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Loan Installment & Loan Interest"
        ff.ti.Text = "Loan Installment && Loan Interest"
        ff.dche.Text = "Transfer"
        ff.rd11.Visible = False
        ff.rd22.Visible = False
        ff.rd33.Visible = False
        ff.rdBank.Visible = False
        ff.rdOD.Visible = False
        ff.loan.Visible = True
        ff.Show()

    End Sub

    ''' <summary>
    ''' Only rd33 is hidden; rd11 and rd22 keep the state the form gives them. Button59 is the
    ''' payment counterpart with the same single hide.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Cash Discount Receive"
        ff.ti.Text = "Cash Discount Receive"
        ff.lna.Text = "Cash Discount Receive"
        ff.rd33.Visible = False
        ff.Show()

    End Sub

    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "DG Fuel Expenses"
        ff.ti.Text = "DG Fuel Expenses"
        ff.lna.Text = "DG Fuel Expenses"
        ff.Show()

    End Sub

    ''' <summary>
    ''' Uses WorkerSalary instead of CommonExp and fills its payTo list before showing it. Rows come
    ''' from WorkerStaff sorted by WName, and column index 3 of each row supplies the list text by
    ''' position, not by name, so reordering the table's columns changes what is listed. With zero
    ''' rows the loop never runs and payTo stays empty. No load routine is called first, so payTo is
    ''' filled before the form's Load event fires on Show.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        Dim ff As New WorkerSalary
        ff.Text = "Staff Salary"
        ff.ti.Text = "Staff Salary"
        ff.lna.Text = "Staff Salary"

        st = "Select * from WorkerStaff order by WName"
        adp = New OleDb.OleDbDataAdapter(st, cn)
        dsDepo = New DataSet
        r = adp.Fill(dsDepo, "cha")

        For i As Integer = 0 To r - 1 Step 1
            ff.payTo.Items.Add(dsDepo.Tables("cha").Rows(i)(3).ToString)
        Next

        ff.Show()

    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Mess Expenses"
        ff.ti.Text = "Mess Expenses"
        ff.lna.Text = "Mess Expenses"
        ff.Show()

    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Refreshment Expenses"
        ff.ti.Text = "Refreshment Expenses"
        ff.lna.Text = "Refreshment Expenses"
        ff.Show()

    End Sub

    ''' <summary>
    ''' CashReceive gets its payer text, title and group filled before Show, so the form opens
    ''' already set up for weigh-bridge income.
    ''' </summary>
    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        Dim ff As New CashReceive
        ff.recFrom.Text = "Weigh Bridge"
        ff.tit.Text = "Cash Receive from Weigh Bridge"
        ff.grp.Text = "Indirect Incomes"
        ff.Show()

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Printing & Stationery"
        ff.ti.Text = "Printing && Stationery"
        ff.lna.Text = "Printing & Stationery"
        ff.Show()

    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Electric Expenses"
        ff.ti.Text = "Electric Expenses"
        ff.lna.Text = "Electric Expenses"
        ff.Show()

    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Conveyance Expenses"
        ff.ti.Text = "Conveyance Expenses"
        ff.lna.Text = "Conveyance Expenses"
        ff.Show()

    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Mill Repairs & Maintanence"
        ff.ti.Text = "Mill Repairs && Maintanence"
        ff.lna.Text = "Mill Repairs & Maintanence"
        ff.Show()


    End Sub

    ''' <summary>
    ''' Depre is an extra control made visible only for this entry.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Depreciation W/o"
        ff.ti.Text = "Depreciation W/o"
        ff.lna.Text = "Depreciation W/o"
        ff.Depre.Visible = True
        ff.Show()

    End Sub

    ''' <summary>
    ''' The caption and ti differ here: the window reads Advance &amp; Security Deposits and the
    ''' label reads Payment To DC &amp; Others. lna shows the group in angle brackets, the same text
    ''' Button38 uses. rd11 and rd33 are hidden, and dche reads Transfer.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Advance & Security Deposits"
        ff.ti.Text = "Payment To DC && Others"
        ff.dche.Text = "Transfer"
        ff.lna.Text = "<Advance & Deposits>"
        ff.rd11.Visible = False
        ff.rd33.Visible = False
        ff.Show()

    End Sub

    ''' <summary>
    ''' Transfer entry: dche reads Transfer and only rd33 is hidden. Button27 sets up Owner A/c the
    ''' same way.
    ''' </summary>
    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "I.T.Advance"
        ff.ti.Text = "I.T.Advance"
        ff.dche.Text = "Transfer"
        ff.lna.Text = "I.T.Advance"
        ff.rd33.Visible = False
        ff.Show()

    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Owner A/c"
        ff.ti.Text = "Owner A/c"
        ff.dche.Text = "Transfer"
        ff.lna.Text = "Owner A/c"
        ff.rd33.Visible = False
        ff.Show()

    End Sub

    ''' <summary>
    ''' ti reads T.D.S. Entry while the caption and lna stay T.D.S.; like Button26, rd11 and rd33
    ''' are hidden and dche reads Transfer.
    ''' </summary>
    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "T.D.S."
        ff.ti.Text = "T.D.S. Entry"
        ff.dche.Text = "Transfer"
        ff.lna.Text = "T.D.S."
        ff.rd11.Visible = False
        ff.rd33.Visible = False
        ff.Show()

    End Sub

    ''' <summary>
    ''' lna is set to an empty string rather than the entry name, unlike the other expense buttons
    ''' that use CommonExp.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Insurance & Pollution Exp."
        ff.ti.Text = "Insurance && Pollution Exp."
        ff.lna.Text = ""
        ff.Show()

    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        Dim ff As New PurchasePaddys
        ff.Show()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        Dim ff As New BagHandle
        ff.Show()
    End Sub

    ''' <summary>
    ''' BankDeposit is prepared by calling its own BankDeposit_Load directly before the presets, as
    ''' with CommonExp. recFrom gets the ledger placeholder in angle brackets and rd11 is hidden.
    ''' Button43, Button64 and Button66 skip this call and only change controls.
    ''' </summary>
    Private Sub Button35_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button35.Click
        Dim ff As New BankDeposit
        ff.BankDeposit_Load(sender, e)
        ff.Text = "Others Indirect Incomes"
        ff.recFrom.Text = "<Indirect Incomes Ledger>"
        ff.rd11.Visible = False
        ff.Show()
    End Sub

    ''' <summary>
    ''' VehicleIncome is set up through ti and lna labels like CommonExp, but no load routine is
    ''' called first.
    ''' </summary>
    Private Sub Button36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button36.Click

        Dim ff As New VehicleIncome
        ff.Text = "Freight Receive"
        ff.ti.Text = "Freight Receive"
        ff.lna.Text = "Freight Receive"
        ff.Show()

    End Sub

    Private Sub LedgerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim rpt As New LedgerEntry
        rpt.Show()
    End Sub

    ''' <summary>
    ''' lna gets the group name in angle brackets and lnagrp gets the bare group name. Button38 uses
    ''' the same pairing for Advance &amp; Deposits.
    ''' </summary>
    Private Sub Button37_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button37.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Payment for Sundry Creditors"
        ff.ti.Text = "Payment for Sundry Creditors"
        ff.lna.Text = "<Sundry Creditors>"
        ff.lnagrp.Text = "Sundry Creditors"
        ff.Show()

    End Sub

    Private Sub Button38_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button38.Click

        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Payment for Advance & Deposits"
        ff.ti.Text = "Payment for Advance && Deposits"
        ff.lna.Text = "<Advance & Deposits>"
        ff.lnagrp.Text = "Advance & Deposits"
        ff.Show()

    End Sub

    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Mill Labour Work"
        ff.ti.Text = "Mill Labour Work"
        ff.lna.Text = "Mill Labour Work"
        ff.Show()
    End Sub

    Private Sub Button42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button42.Click
        Dim ff As New CashWithdrawl
        ff.Show()
    End Sub

    ''' <summary>
    ''' rd11 is hidden and rd22 checked before Show, so the form opens with that choice already
    ''' made. Button66 does the same and also fills recFrom.
    ''' </summary>
    Private Sub Button43_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button43.Click
        Dim ff As New BankDeposit
        ff.rd11.Visible = False
        ff.rd22.Checked = True
        ff.Show()
    End Sub

    Private Sub Button41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button41.Click
        Dim ff As New BankAccHandle
        ff.Show()
    End Sub

    Private Sub Button44_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button44.Click
        Dim ff As New SetOpening
        ff.Show()
    End Sub

    Private Sub Button45_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button45.Click
        Dim ff As New PurchaseRice
        ff.Show()
    End Sub

    Private Sub Button46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button46.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Mill Bag Repair"
        ff.ti.Text = "Mill Bag Repair"
        ff.lna.Text = "Mill Bag Repair"
        ff.Show()
    End Sub

    ''' <summary>
    ''' PayToParty has a routine named CommonExp_Load and the same ti, lna, lnagrp and rd33
    ''' controls, so it is set up like a CommonExp form: empty lna, Sundry Creditors as lnagrp, rd33
    ''' hidden.
    ''' </summary>
    Private Sub Button47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button47.Click
        Dim ff As New PayToParty
        ff.CommonExp_Load(sender, e)
        ff.Text = "Payment To Party"
        ff.ti.Text = "Payment To Party"
        ff.lna.Text = ""
        ff.lnagrp.Text = "Sundry Creditors"
        ff.rd33.Visible = False
        ff.Show()
    End Sub

    Private Sub Button48_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button48.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "OT & Extra Labour Expense"
        ff.ti.Text = "OT && Extra Labour Expense"
        ff.lna.Text = "OT & Extra Labour Expense"
        ff.Show()
    End Sub

    ''' <summary>
    ''' This is the method attached to Button11.Click, so Button11 opens the Electricity Duty entry.
    ''' </summary>
    Private Sub Button11_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Electricity Duty"
        ff.ti.Text = "Electricity Duty"
        ff.lna.Text = "Electricity Duty"
        ff.Show()
    End Sub

    Private Sub Button49_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button49.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "EPF Expenses"
        ff.ti.Text = "EPF Expenses"
        ff.lna.Text = "EPF Expenses"
        ff.Show()
    End Sub

    Private Sub Button50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button50.Click
    End Sub

    Private Sub Button51_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button51.Click
        Dim ff As New MillWork
        ff.Show()
    End Sub

    Private Sub Button52_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button52.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Mutia Expenses"
        ff.ti.Text = "Mutia Expenses"
        ff.lna.Text = "Mutia Expenses"
        ff.Show()
    End Sub

    Private Sub Button54_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button54.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Electrical Installation A/C"
        ff.ti.Text = "Electrical Installation A/C"
        ff.lna.Text = "Electrical Installation A/C"
        ff.Show()
    End Sub

    Private Sub Button55_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button55.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Office Expenses"
        ff.ti.Text = "Office Expenses"
        ff.lna.Text = "Office Expenses"
        ff.Show()
    End Sub

    Private Sub Button56_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button56.Click
        Dim ff As New SaleOthersAtta
        ff.Show()
    End Sub

    Private Sub Button53_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button53.Click
        Dim ff As New GatePassToday
        ff.Show()
    End Sub

    ''' <summary>
    ''' StoreApp.exe is given without a folder, so where it is found depends on the current working
    ''' directory and the system search path. Any exception from Process.Start, not only a missing
    ''' file, is reported as File Not Found.
    ''' </summary>
    Private Sub Button57_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button57.Click
        Try
            System.Diagnostics.Process.Start("StoreApp.exe")
        Catch ex As Exception
            MsgBox("File Not Found.")
        Finally

        End Try

    End Sub

    Private Sub Button39_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button39.Click
        Dim ff As New MillingProcess
        ff.Show()
    End Sub

    Private Sub Button40_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button40.Click
    End Sub

    Private Sub Button58_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button58.Click
        Dim ff As BankToBankTranfer = New BankToBankTranfer
        ff.Show()
    End Sub

    Private Sub DayBookToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DayBookToolStripMenuItem.Click
        Dim ff As DayBook = New DayBook
        ff.Show()
    End Sub

    Private Sub Button61_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button61.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Weight and Equipment"
        ff.ti.Text = "Weight and Equipment"
        ff.lna.Text = "Weight and Equipment"
        ff.Show()
    End Sub

    Private Sub Button59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button59.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Cash Discount Payment"
        ff.ti.Text = "Cash Discount Payment"
        ff.lna.Text = "Cash Discount Payment"
        ff.rd33.Visible = False
        ff.Show()
    End Sub

    ''' <summary>
    ''' tax is an extra control made visible only for the Tax &amp; Licence entry.
    ''' </summary>
    Private Sub Button62_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button62.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Tax & Licence"
        ff.ti.Text = "Tax && Licence"
        ff.lna.Text = "Tax & Licence"
        ff.tax.Visible = True
        ff.Show()
    End Sub

    Private Sub Button63_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button63.Click
        Dim ff As New CommonExp
        ff.CommonExp_Load(sender, e)
        ff.Text = "Bank Charges & Interest"
        ff.ti.Text = "Bank Charges && Interest"
        ff.lna.Text = "Bank Charges & Interest"
        ff.Show()
    End Sub

    ''' <summary>
    ''' The reverse of Button43: rd22 and the PanelBankFrom panel are hidden, and rd11 is left as
    ''' the form sets it.
    ''' </summary>
    Private Sub Button64_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button64.Click

        Dim ff As New BankDeposit
        ff.rd22.Visible = False
        ff.PanelBankFrom.Visible = False
        ff.Show()

    End Sub

    Private Sub CashToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CashToolStripMenuItem.Click
        Dim ff As New DailySheetCash
        ff.Show()
    End Sub

    Private Sub SaleJournalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaleJournalToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Same PurchaseRice form as Button45, but rd22, rd11 and PanelBankto are hidden before Show.
    ''' </summary>
    Private Sub RiceOthersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiceOthersToolStripMenuItem.Click
        Dim ff As New PurchaseRice
        ff.rd22.Visible = False
        ff.rd11.Visible = False
        ff.PanelBankto.Visible = False
        ff.Show()
    End Sub

    Private Sub PaddyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PaddyToolStripMenuItem.Click
        Dim ff As New PurchasePaddys
        ff.Show()
    End Sub

    Private Sub BankToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankToolStripMenuItem.Click
        Dim ff As New DailySheetBank
        ff.Show()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim ff As New StockReg
        ff.Show()
    End Sub

    Private Sub StockToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StockToolStripMenuItem.Click
        Dim ff As New stock
        ff.Show()
    End Sub

    ''' <summary>
    ''' DrawExp also has a CommonExp_Load routine. It is called before Show, and no labels are
    ''' changed afterward, so the form keeps whatever that routine sets.
    ''' </summary>
    Private Sub Button65_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button65.Click
        Dim ff As New DrawExp
        ff.CommonExp_Load(sender, e)
        ff.Show()
    End Sub

    ''' <summary>
    ''' Same CashReceive form as Button31, with recFrom filled with the owner account text.
    ''' </summary>
    Private Sub Button67_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button67.Click
        Dim ff As New CashReceive
        ff.recFrom.Text = "MILL OWNER A/c"
        ff.Show()
    End Sub

    Private Sub Button66_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button66.Click
        Dim ff As New BankDeposit
        ff.rd11.Visible = False
        ff.rd22.Checked = True
        ff.recFrom.Text = "MILL OWNER A/c"
        ff.Show()
    End Sub

    Private Sub Button68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button68.Click
        Dim ff As New SaleOthersAttaComp
        ff.Show()
    End Sub
End Class
