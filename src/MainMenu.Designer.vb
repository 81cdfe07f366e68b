Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents EXITToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents COMPANYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VoucherToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DailySheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PurchaseJournalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PaddyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RiceOthersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrivalReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliveryOrderHandleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdviceListEntryOrEditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdviseListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DayBookToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserHandleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SupportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataBackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RefreshToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaleToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TrialBalanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JournalRegisterToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents use As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents Button51 As System.Windows.Forms.Button
    Friend WithEvents Button69 As System.Windows.Forms.Button
    Friend WithEvents Button68 As System.Windows.Forms.Button
    Friend WithEvents Button66 As System.Windows.Forms.Button
    Friend WithEvents Button67 As System.Windows.Forms.Button
    Friend WithEvents Button65 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button63 As System.Windows.Forms.Button
    Friend WithEvents Button62 As System.Windows.Forms.Button
    Friend WithEvents Button61 As System.Windows.Forms.Button
    Friend WithEvents Button60 As System.Windows.Forms.Button
    Friend WithEvents Button59 As System.Windows.Forms.Button
    Friend WithEvents Button58 As System.Windows.Forms.Button
    Friend WithEvents Button40 As System.Windows.Forms.Button
    Friend WithEvents Button57 As System.Windows.Forms.Button
    Friend WithEvents Button56 As System.Windows.Forms.Button
    Friend WithEvents Button55 As System.Windows.Forms.Button
    Friend WithEvents Button54 As System.Windows.Forms.Button
    Friend WithEvents Button53 As System.Windows.Forms.Button
    Friend WithEvents Button52 As System.Windows.Forms.Button
    Friend WithEvents Button50 As System.Windows.Forms.Button
    Friend WithEvents Button49 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button48 As System.Windows.Forms.Button
    Friend WithEvents Button47 As System.Windows.Forms.Button
    Friend WithEvents Button46 As System.Windows.Forms.Button
    Friend WithEvents Button44 As System.Windows.Forms.Button
    Friend WithEvents Button64 As System.Windows.Forms.Button
    Friend WithEvents Button43 As System.Windows.Forms.Button
    Friend WithEvents Button42 As System.Windows.Forms.Button
    Friend WithEvents Button41 As System.Windows.Forms.Button
    Friend WithEvents Button39 As System.Windows.Forms.Button
    Friend WithEvents Button38 As System.Windows.Forms.Button
    Friend WithEvents Button37 As System.Windows.Forms.Button
    Friend WithEvents Button36 As System.Windows.Forms.Button
    Friend WithEvents Button35 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button34 As System.Windows.Forms.Button
    Friend WithEvents Button33 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button25 As System.Windows.Forms.Button
    Friend WithEvents Button24 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button45 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.EXITToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.COMPANYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoucherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailySheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseJournalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaddyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RiceOthersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StaffEntryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DriverEntryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabourEntryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesmanEntryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChallanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrivalReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryOrderHandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailySheetToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonthwiseExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdviceListEntryOrEditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdviseListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BankBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DayBookToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteRegisterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutstandingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillsReceivableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BillsPayableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserHandleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataBackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaleToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TrialBalanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JournalRegisterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.use = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button93 = New System.Windows.Forms.Button()
        Me.Button94 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.Button92 = New System.Windows.Forms.Button()
        Me.Button51 = New System.Windows.Forms.Button()
        Me.Button91 = New System.Windows.Forms.Button()
        Me.Button90 = New System.Windows.Forms.Button()
        Me.Button89 = New System.Windows.Forms.Button()
        Me.Button88 = New System.Windows.Forms.Button()
        Me.Button87 = New System.Windows.Forms.Button()
        Me.Button85 = New System.Windows.Forms.Button()
        Me.Button86 = New System.Windows.Forms.Button()
        Me.Button84 = New System.Windows.Forms.Button()
        Me.Button83 = New System.Windows.Forms.Button()
        Me.Button82 = New System.Windows.Forms.Button()
        Me.Button81 = New System.Windows.Forms.Button()
        Me.Button80 = New System.Windows.Forms.Button()
        Me.Button79 = New System.Windows.Forms.Button()
        Me.Button78 = New System.Windows.Forms.Button()
        Me.Button77 = New System.Windows.Forms.Button()
        Me.Button73 = New System.Windows.Forms.Button()
        Me.Button72 = New System.Windows.Forms.Button()
        Me.Button76 = New System.Windows.Forms.Button()
        Me.Button75 = New System.Windows.Forms.Button()
        Me.Button74 = New System.Windows.Forms.Button()
        Me.CreditNote = New System.Windows.Forms.Button()
        Me.DebitNote = New System.Windows.Forms.Button()
        Me.Button71 = New System.Windows.Forms.Button()
        Me.Button70 = New System.Windows.Forms.Button()
        Me.Button69 = New System.Windows.Forms.Button()
        Me.Button68 = New System.Windows.Forms.Button()
        Me.Button66 = New System.Windows.Forms.Button()
        Me.Button67 = New System.Windows.Forms.Button()
        Me.Button65 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button63 = New System.Windows.Forms.Button()
        Me.Button62 = New System.Windows.Forms.Button()
        Me.Button61 = New System.Windows.Forms.Button()
        Me.Button60 = New System.Windows.Forms.Button()
        Me.Button59 = New System.Windows.Forms.Button()
        Me.Button58 = New System.Windows.Forms.Button()
        Me.Button40 = New System.Windows.Forms.Button()
        Me.Button57 = New System.Windows.Forms.Button()
        Me.Button56 = New System.Windows.Forms.Button()
        Me.Button55 = New System.Windows.Forms.Button()
        Me.Button54 = New System.Windows.Forms.Button()
        Me.Button53 = New System.Windows.Forms.Button()
        Me.Button52 = New System.Windows.Forms.Button()
        Me.Button50 = New System.Windows.Forms.Button()
        Me.Button49 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button48 = New System.Windows.Forms.Button()
        Me.Button47 = New System.Windows.Forms.Button()
        Me.Button46 = New System.Windows.Forms.Button()
        Me.Button44 = New System.Windows.Forms.Button()
        Me.Button64 = New System.Windows.Forms.Button()
        Me.Button43 = New System.Windows.Forms.Button()
        Me.Button42 = New System.Windows.Forms.Button()
        Me.Button41 = New System.Windows.Forms.Button()
        Me.Button39 = New System.Windows.Forms.Button()
        Me.Button38 = New System.Windows.Forms.Button()
        Me.Button37 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button45 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'EXITToolStripMenuItem1
        '
        Me.EXITToolStripMenuItem1.Name = "EXITToolStripMenuItem1"
        Me.EXITToolStripMenuItem1.Size = New System.Drawing.Size(51, 25)
        Me.EXITToolStripMenuItem1.Text = "&Exit"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Lime
        Me.MenuStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.COMPANYToolStripMenuItem, Me.DOToolStripMenuItem, Me.MemoToolStripMenuItem, Me.OutstandingToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.SaleToolStripMenuItem1, Me.EXITToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1370, 29)
        Me.MenuStrip1.TabIndex = 5
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'COMPANYToolStripMenuItem
        '
        Me.COMPANYToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VoucherToolStripMenuItem, Me.DailySheetToolStripMenuItem, Me.StaffEntryToolStripMenuItem1, Me.DriverEntryToolStripMenuItem1, Me.LabourEntryToolStripMenuItem1, Me.SalesmanEntryToolStripMenuItem1, Me.ChallanToolStripMenuItem})
        Me.COMPANYToolStripMenuItem.Name = "COMPANYToolStripMenuItem"
        Me.COMPANYToolStripMenuItem.Size = New System.Drawing.Size(63, 25)
        Me.COMPANYToolStripMenuItem.Text = "Entry"
        '
        'VoucherToolStripMenuItem
        '
        Me.VoucherToolStripMenuItem.Name = "VoucherToolStripMenuItem"
        Me.VoucherToolStripMenuItem.Size = New System.Drawing.Size(198, 26)
        Me.VoucherToolStripMenuItem.Text = "Ledger"
        '
        'DailySheetToolStripMenuItem
        '
        Me.DailySheetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CashToolStripMenuItem, Me.BankToolStripMenuItem, Me.SaleJournalToolStripMenuItem, Me.PurchaseJournalToolStripMenuItem})
        Me.DailySheetToolStripMenuItem.Name = "DailySheetToolStripMenuItem"
        Me.DailySheetToolStripMenuItem.Size = New System.Drawing.Size(198, 26)
        Me.DailySheetToolStripMenuItem.Text = "DailySheet"
        Me.DailySheetToolStripMenuItem.Visible = False
        '
        'CashToolStripMenuItem
        '
        Me.CashToolStripMenuItem.Name = "CashToolStripMenuItem"
        Me.CashToolStripMenuItem.Size = New System.Drawing.Size(210, 26)
        Me.CashToolStripMenuItem.Text = "Cash"
        '
        'BankToolStripMenuItem
        '
        Me.BankToolStripMenuItem.Name = "BankToolStripMenuItem"
        Me.BankToolStripMenuItem.Size = New System.Drawing.Size(210, 26)
        Me.BankToolStripMenuItem.Text = "Bank"
        '
        'SaleJournalToolStripMenuItem
        '
        Me.SaleJournalToolStripMenuItem.Name = "SaleJournalToolStripMenuItem"
        Me.SaleJournalToolStripMenuItem.Size = New System.Drawing.Size(210, 26)
        Me.SaleJournalToolStripMenuItem.Text = "Sale Journal"
        '
        'PurchaseJournalToolStripMenuItem
        '
        Me.PurchaseJournalToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaddyToolStripMenuItem, Me.RiceOthersToolStripMenuItem})
        Me.PurchaseJournalToolStripMenuItem.Name = "PurchaseJournalToolStripMenuItem"
        Me.PurchaseJournalToolStripMenuItem.Size = New System.Drawing.Size(210, 26)
        Me.PurchaseJournalToolStripMenuItem.Text = "Purchase Journal"
        '
        'PaddyToolStripMenuItem
        '
        Me.PaddyToolStripMenuItem.Name = "PaddyToolStripMenuItem"
        Me.PaddyToolStripMenuItem.Size = New System.Drawing.Size(184, 26)
        Me.PaddyToolStripMenuItem.Text = "Paddy"
        '
        'RiceOthersToolStripMenuItem
        '
        Me.RiceOthersToolStripMenuItem.Name = "RiceOthersToolStripMenuItem"
        Me.RiceOthersToolStripMenuItem.Size = New System.Drawing.Size(184, 26)
        Me.RiceOthersToolStripMenuItem.Text = "Rice && Others"
        '
        'StaffEntryToolStripMenuItem1
        '
        Me.StaffEntryToolStripMenuItem1.Name = "StaffEntryToolStripMenuItem1"
        Me.StaffEntryToolStripMenuItem1.Size = New System.Drawing.Size(198, 26)
        Me.StaffEntryToolStripMenuItem1.Text = "Staff Entry"
        '
        'DriverEntryToolStripMenuItem1
        '
        Me.DriverEntryToolStripMenuItem1.Name = "DriverEntryToolStripMenuItem1"
        Me.DriverEntryToolStripMenuItem1.Size = New System.Drawing.Size(198, 26)
        Me.DriverEntryToolStripMenuItem1.Text = "Driver Entry"
        '
        'LabourEntryToolStripMenuItem1
        '
        Me.LabourEntryToolStripMenuItem1.Name = "LabourEntryToolStripMenuItem1"
        Me.LabourEntryToolStripMenuItem1.Size = New System.Drawing.Size(198, 26)
        Me.LabourEntryToolStripMenuItem1.Text = "Labour Entry"
        '
        'SalesmanEntryToolStripMenuItem1
        '
        Me.SalesmanEntryToolStripMenuItem1.Name = "SalesmanEntryToolStripMenuItem1"
        Me.SalesmanEntryToolStripMenuItem1.Size = New System.Drawing.Size(198, 26)
        Me.SalesmanEntryToolStripMenuItem1.Text = "Salesman Entry"
        '
        'ChallanToolStripMenuItem
        '
        Me.ChallanToolStripMenuItem.Name = "ChallanToolStripMenuItem"
        Me.ChallanToolStripMenuItem.Size = New System.Drawing.Size(198, 26)
        Me.ChallanToolStripMenuItem.Text = "Challan"
        '
        'DOToolStripMenuItem
        '
        Me.DOToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArrivalReportToolStripMenuItem, Me.DeliveryOrderHandleToolStripMenuItem, Me.StockToolStripMenuItem, Me.DailySheetToolStripMenuItem1, Me.MonthwiseExpensesToolStripMenuItem})
        Me.DOToolStripMenuItem.Name = "DOToolStripMenuItem"
        Me.DOToolStripMenuItem.Size = New System.Drawing.Size(80, 25)
        Me.DOToolStripMenuItem.Text = "Reports"
        '
        'ArrivalReportToolStripMenuItem
        '
        Me.ArrivalReportToolStripMenuItem.Name = "ArrivalReportToolStripMenuItem"
        Me.ArrivalReportToolStripMenuItem.Size = New System.Drawing.Size(239, 26)
        Me.ArrivalReportToolStripMenuItem.Text = "Profit && Loss A/c"
        '
        'DeliveryOrderHandleToolStripMenuItem
        '
        Me.DeliveryOrderHandleToolStripMenuItem.Name = "DeliveryOrderHandleToolStripMenuItem"
        Me.DeliveryOrderHandleToolStripMenuItem.Size = New System.Drawing.Size(239, 26)
        Me.DeliveryOrderHandleToolStripMenuItem.Text = "Balance Sheet"
        '
        'StockToolStripMenuItem
        '
        Me.StockToolStripMenuItem.Name = "StockToolStripMenuItem"
        Me.StockToolStripMenuItem.Size = New System.Drawing.Size(239, 26)
        Me.StockToolStripMenuItem.Text = "Stock Register"
        '
        'DailySheetToolStripMenuItem1
        '
        Me.DailySheetToolStripMenuItem1.Name = "DailySheetToolStripMenuItem1"
        Me.DailySheetToolStripMenuItem1.Size = New System.Drawing.Size(239, 26)
        Me.DailySheetToolStripMenuItem1.Text = "Daily Sheet"
        '
        'MonthwiseExpensesToolStripMenuItem
        '
        Me.MonthwiseExpensesToolStripMenuItem.Name = "MonthwiseExpensesToolStripMenuItem"
        Me.MonthwiseExpensesToolStripMenuItem.Size = New System.Drawing.Size(239, 26)
        Me.MonthwiseExpensesToolStripMenuItem.Text = "Monthwise Expenses"
        '
        'MemoToolStripMenuItem
        '
        Me.MemoToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdviceListEntryOrEditToolStripMenuItem, Me.AdviseListToolStripMenuItem, Me.BankBookToolStripMenuItem, Me.DayBookToolStripMenuItem, Me.SalesRegisterToolStripMenuItem, Me.PurchaseRegisterToolStripMenuItem, Me.DebitNoteRegisterToolStripMenuItem, Me.CreditNoteRegisterToolStripMenuItem})
        Me.MemoToolStripMenuItem.Name = "MemoToolStripMenuItem"
        Me.MemoToolStripMenuItem.Size = New System.Drawing.Size(135, 25)
        Me.MemoToolStripMenuItem.Text = "Account Books"
        '
        'AdviceListEntryOrEditToolStripMenuItem
        '
        Me.AdviceListEntryOrEditToolStripMenuItem.Name = "AdviceListEntryOrEditToolStripMenuItem"
        Me.AdviceListEntryOrEditToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.AdviceListEntryOrEditToolStripMenuItem.Text = "Ledger"
        '
        'AdviseListToolStripMenuItem
        '
        Me.AdviseListToolStripMenuItem.Name = "AdviseListToolStripMenuItem"
        Me.AdviseListToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.AdviseListToolStripMenuItem.Text = "Cash Book"
        '
        'BankBookToolStripMenuItem
        '
        Me.BankBookToolStripMenuItem.Name = "BankBookToolStripMenuItem"
        Me.BankBookToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.BankBookToolStripMenuItem.Text = "Bank Book"
        '
        'DayBookToolStripMenuItem
        '
        Me.DayBookToolStripMenuItem.Name = "DayBookToolStripMenuItem"
        Me.DayBookToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.DayBookToolStripMenuItem.Text = "Day Book"
        Me.DayBookToolStripMenuItem.Visible = False
        '
        'SalesRegisterToolStripMenuItem
        '
        Me.SalesRegisterToolStripMenuItem.Name = "SalesRegisterToolStripMenuItem"
        Me.SalesRegisterToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.SalesRegisterToolStripMenuItem.Text = "Sales Register"
        '
        'PurchaseRegisterToolStripMenuItem
        '
        Me.PurchaseRegisterToolStripMenuItem.Name = "PurchaseRegisterToolStripMenuItem"
        Me.PurchaseRegisterToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.PurchaseRegisterToolStripMenuItem.Text = "Purchase Register"
        '
        'DebitNoteRegisterToolStripMenuItem
        '
        Me.DebitNoteRegisterToolStripMenuItem.Name = "DebitNoteRegisterToolStripMenuItem"
        Me.DebitNoteRegisterToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.DebitNoteRegisterToolStripMenuItem.Text = "Debit Note Register"
        '
        'CreditNoteRegisterToolStripMenuItem
        '
        Me.CreditNoteRegisterToolStripMenuItem.Name = "CreditNoteRegisterToolStripMenuItem"
        Me.CreditNoteRegisterToolStripMenuItem.Size = New System.Drawing.Size(234, 26)
        Me.CreditNoteRegisterToolStripMenuItem.Text = "Credit Note Register"
        '
        'OutstandingToolStripMenuItem
        '
        Me.OutstandingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BillsReceivableToolStripMenuItem, Me.BillsPayableToolStripMenuItem})
        Me.OutstandingToolStripMenuItem.Name = "OutstandingToolStripMenuItem"
        Me.OutstandingToolStripMenuItem.Size = New System.Drawing.Size(117, 25)
        Me.OutstandingToolStripMenuItem.Text = "Outstanding"
        '
        'BillsReceivableToolStripMenuItem
        '
        Me.BillsReceivableToolStripMenuItem.Name = "BillsReceivableToolStripMenuItem"
        Me.BillsReceivableToolStripMenuItem.Size = New System.Drawing.Size(199, 26)
        Me.BillsReceivableToolStripMenuItem.Text = "Bills Receivable"
        '
        'BillsPayableToolStripMenuItem
        '
        Me.BillsPayableToolStripMenuItem.Name = "BillsPayableToolStripMenuItem"
        Me.BillsPayableToolStripMenuItem.Size = New System.Drawing.Size(199, 26)
        Me.BillsPayableToolStripMenuItem.Text = "Bills Payable"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UserHandleToolStripMenuItem, Me.SupportToolStripMenuItem, Me.DataBackupToolStripMenuItem, Me.RefreshToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(62, 25)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'UserHandleToolStripMenuItem
        '
        Me.UserHandleToolStripMenuItem.Name = "UserHandleToolStripMenuItem"
        Me.UserHandleToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.UserHandleToolStripMenuItem.Text = "&User Handle"
        Me.UserHandleToolStripMenuItem.Visible = False
        '
        'SupportToolStripMenuItem
        '
        Me.SupportToolStripMenuItem.Name = "SupportToolStripMenuItem"
        Me.SupportToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.SupportToolStripMenuItem.Text = "&Support"
        '
        'DataBackupToolStripMenuItem
        '
        Me.DataBackupToolStripMenuItem.Name = "DataBackupToolStripMenuItem"
        Me.DataBackupToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.DataBackupToolStripMenuItem.Text = "&Data Backup"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(176, 26)
        Me.RefreshToolStripMenuItem.Text = "Refresh"
        Me.RefreshToolStripMenuItem.Visible = False
        '
        'SaleToolStripMenuItem1
        '
        Me.SaleToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TrialBalanceToolStripMenuItem, Me.JournalRegisterToolStripMenuItem1})
        Me.SaleToolStripMenuItem1.Name = "SaleToolStripMenuItem1"
        Me.SaleToolStripMenuItem1.Size = New System.Drawing.Size(79, 25)
        Me.SaleToolStripMenuItem1.Text = "Display"
        Me.SaleToolStripMenuItem1.Visible = False
        '
        'TrialBalanceToolStripMenuItem
        '
        Me.TrialBalanceToolStripMenuItem.Name = "TrialBalanceToolStripMenuItem"
        Me.TrialBalanceToolStripMenuItem.Size = New System.Drawing.Size(203, 26)
        Me.TrialBalanceToolStripMenuItem.Text = "Trial Balance"
        '
        'JournalRegisterToolStripMenuItem1
        '
        Me.JournalRegisterToolStripMenuItem1.Name = "JournalRegisterToolStripMenuItem1"
        Me.JournalRegisterToolStripMenuItem1.Size = New System.Drawing.Size(203, 26)
        Me.JournalRegisterToolStripMenuItem1.Text = "Journal Register"
        '
        'use
        '
        Me.use.AutoSize = True
        Me.use.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.use.ForeColor = System.Drawing.Color.Red
        Me.use.Location = New System.Drawing.Point(775, 8)
        Me.use.Name = "use"
        Me.use.Size = New System.Drawing.Size(120, 18)
        Me.use.TabIndex = 35
        Me.use.Text = "Current User : "
        Me.use.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 725)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1370, 20)
        Me.Panel1.TabIndex = 42
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 29)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(1370, 716)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 7
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1370, 745)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(745, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(308, 24)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = "SAMPLE MILLS PVT.LTD"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.Button93)
        Me.GroupBox1.Controls.Add(Me.Button94)
        Me.GroupBox1.Controls.Add(Me.Button32)
        Me.GroupBox1.Controls.Add(Me.Button92)
        Me.GroupBox1.Controls.Add(Me.Button51)
        Me.GroupBox1.Controls.Add(Me.Button91)
        Me.GroupBox1.Controls.Add(Me.Button90)
        Me.GroupBox1.Controls.Add(Me.Button89)
        Me.GroupBox1.Controls.Add(Me.Button88)
        Me.GroupBox1.Controls.Add(Me.Button87)
        Me.GroupBox1.Controls.Add(Me.Button85)
        Me.GroupBox1.Controls.Add(Me.Button86)
        Me.GroupBox1.Controls.Add(Me.Button84)
        Me.GroupBox1.Controls.Add(Me.Button83)
        Me.GroupBox1.Controls.Add(Me.Button82)
        Me.GroupBox1.Controls.Add(Me.Button81)
        Me.GroupBox1.Controls.Add(Me.Button80)
        Me.GroupBox1.Controls.Add(Me.Button79)
        Me.GroupBox1.Controls.Add(Me.Button78)
        Me.GroupBox1.Controls.Add(Me.Button77)
        Me.GroupBox1.Controls.Add(Me.Button73)
        Me.GroupBox1.Controls.Add(Me.Button72)
        Me.GroupBox1.Controls.Add(Me.Button76)
        Me.GroupBox1.Controls.Add(Me.Button75)
        Me.GroupBox1.Controls.Add(Me.Button74)
        Me.GroupBox1.Controls.Add(Me.CreditNote)
        Me.GroupBox1.Controls.Add(Me.DebitNote)
        Me.GroupBox1.Controls.Add(Me.Button71)
        Me.GroupBox1.Controls.Add(Me.Button70)
        Me.GroupBox1.Controls.Add(Me.Button69)
        Me.GroupBox1.Controls.Add(Me.Button68)
        Me.GroupBox1.Controls.Add(Me.Button66)
        Me.GroupBox1.Controls.Add(Me.Button67)
        Me.GroupBox1.Controls.Add(Me.Button65)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button63)
        Me.GroupBox1.Controls.Add(Me.Button62)
        Me.GroupBox1.Controls.Add(Me.Button61)
        Me.GroupBox1.Controls.Add(Me.Button60)
        Me.GroupBox1.Controls.Add(Me.Button59)
        Me.GroupBox1.Controls.Add(Me.Button58)
        Me.GroupBox1.Controls.Add(Me.Button40)
        Me.GroupBox1.Controls.Add(Me.Button57)
        Me.GroupBox1.Controls.Add(Me.Button56)
        Me.GroupBox1.Controls.Add(Me.Button55)
        Me.GroupBox1.Controls.Add(Me.Button54)
        Me.GroupBox1.Controls.Add(Me.Button53)
        Me.GroupBox1.Controls.Add(Me.Button52)
        Me.GroupBox1.Controls.Add(Me.Button50)
        Me.GroupBox1.Controls.Add(Me.Button49)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button48)
        Me.GroupBox1.Controls.Add(Me.Button47)
        Me.GroupBox1.Controls.Add(Me.Button46)
        Me.GroupBox1.Controls.Add(Me.Button44)
        Me.GroupBox1.Controls.Add(Me.Button64)
        Me.GroupBox1.Controls.Add(Me.Button43)
        Me.GroupBox1.Controls.Add(Me.Button42)
        Me.GroupBox1.Controls.Add(Me.Button41)
        Me.GroupBox1.Controls.Add(Me.Button39)
        Me.GroupBox1.Controls.Add(Me.Button38)
        Me.GroupBox1.Controls.Add(Me.Button37)
        Me.GroupBox1.Controls.Add(Me.Button36)
        Me.GroupBox1.Controls.Add(Me.Button35)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button34)
        Me.GroupBox1.Controls.Add(Me.Button33)
        Me.GroupBox1.Controls.Add(Me.Button31)
        Me.GroupBox1.Controls.Add(Me.Button30)
        Me.GroupBox1.Controls.Add(Me.Button29)
        Me.GroupBox1.Controls.Add(Me.Button28)
        Me.GroupBox1.Controls.Add(Me.Button27)
        Me.GroupBox1.Controls.Add(Me.Button26)
        Me.GroupBox1.Controls.Add(Me.Button25)
        Me.GroupBox1.Controls.Add(Me.Button24)
        Me.GroupBox1.Controls.Add(Me.Button23)
        Me.GroupBox1.Controls.Add(Me.Button22)
        Me.GroupBox1.Controls.Add(Me.Button21)
        Me.GroupBox1.Controls.Add(Me.Button20)
        Me.GroupBox1.Controls.Add(Me.Button45)
        Me.GroupBox1.Controls.Add(Me.Button19)
        Me.GroupBox1.Controls.Add(Me.Button18)
        Me.GroupBox1.Controls.Add(Me.Button17)
        Me.GroupBox1.Controls.Add(Me.Button16)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.Button14)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(12, 100)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1346, 607)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        '
        'Button93
        '
        Me.Button93.BackColor = System.Drawing.Color.Gold
        Me.Button93.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button93.ForeColor = System.Drawing.Color.Black
        Me.Button93.Location = New System.Drawing.Point(881, 31)
        Me.Button93.Name = "Button93"
        Me.Button93.Size = New System.Drawing.Size(93, 57)
        Me.Button93.TabIndex = 98
        Me.Button93.Text = "Puchase Sauda Report"
        Me.Button93.UseVisualStyleBackColor = False
        '
        'Button94
        '
        Me.Button94.BackColor = System.Drawing.Color.Gold
        Me.Button94.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button94.ForeColor = System.Drawing.Color.Black
        Me.Button94.Location = New System.Drawing.Point(766, 31)
        Me.Button94.Name = "Button94"
        Me.Button94.Size = New System.Drawing.Size(93, 57)
        Me.Button94.TabIndex = 97
        Me.Button94.Text = "Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sauda Report"
        Me.Button94.UseVisualStyleBackColor = False
        '
        'Button32
        '
        Me.Button32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button32.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(1082, 35)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(84, 44)
        Me.Button32.TabIndex = 31
        Me.Button32.Text = "Phone Expenses"
        Me.Button32.UseVisualStyleBackColor = False
        Me.Button32.Visible = False
        '
        'Button92
        '
        Me.Button92.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button92.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button92.ForeColor = System.Drawing.Color.Black
        Me.Button92.Location = New System.Drawing.Point(642, 190)
        Me.Button92.Name = "Button92"
        Me.Button92.Size = New System.Drawing.Size(105, 43)
        Me.Button92.TabIndex = 96
        Me.Button92.Text = "GST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bill of Supply"
        Me.Button92.UseVisualStyleBackColor = False
        '
        'Button51
        '
        Me.Button51.BackColor = System.Drawing.Color.Lime
        Me.Button51.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button51.Location = New System.Drawing.Point(991, 29)
        Me.Button51.Name = "Button51"
        Me.Button51.Size = New System.Drawing.Size(85, 44)
        Me.Button51.TabIndex = 51
        Me.Button51.Text = "Mill Labour Entry"
        Me.Button51.UseVisualStyleBackColor = False
        Me.Button51.Visible = False
        '
        'Button91
        '
        Me.Button91.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button91.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button91.Location = New System.Drawing.Point(520, 535)
        Me.Button91.Name = "Button91"
        Me.Button91.Size = New System.Drawing.Size(101, 44)
        Me.Button91.TabIndex = 95
        Me.Button91.Text = "Unloading Charges"
        Me.Button91.UseVisualStyleBackColor = False
        '
        'Button90
        '
        Me.Button90.BackColor = System.Drawing.Color.GreenYellow
        Me.Button90.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button90.ForeColor = System.Drawing.Color.Black
        Me.Button90.Location = New System.Drawing.Point(392, 291)
        Me.Button90.Name = "Button90"
        Me.Button90.Size = New System.Drawing.Size(101, 66)
        Me.Button90.TabIndex = 94
        Me.Button90.Text = "Receive Against " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "GST Invoice"
        Me.Button90.UseVisualStyleBackColor = False
        '
        'Button89
        '
        Me.Button89.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button89.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button89.ForeColor = System.Drawing.Color.Black
        Me.Button89.Location = New System.Drawing.Point(642, 388)
        Me.Button89.Name = "Button89"
        Me.Button89.Size = New System.Drawing.Size(105, 42)
        Me.Button89.TabIndex = 93
        Me.Button89.Text = "GST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Return"
        Me.Button89.UseVisualStyleBackColor = False
        '
        'Button88
        '
        Me.Button88.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button88.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button88.ForeColor = System.Drawing.Color.Black
        Me.Button88.Location = New System.Drawing.Point(642, 139)
        Me.Button88.Name = "Button88"
        Me.Button88.Size = New System.Drawing.Size(105, 43)
        Me.Button88.TabIndex = 92
        Me.Button88.Text = "GST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sale"
        Me.Button88.UseVisualStyleBackColor = False
        '
        'Button87
        '
        Me.Button87.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button87.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button87.Location = New System.Drawing.Point(390, 483)
        Me.Button87.Name = "Button87"
        Me.Button87.Size = New System.Drawing.Size(101, 52)
        Me.Button87.TabIndex = 91
        Me.Button87.Text = "Adjustment Entry"
        Me.Button87.UseVisualStyleBackColor = False
        '
        'Button85
        '
        Me.Button85.BackColor = System.Drawing.Color.Yellow
        Me.Button85.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button85.Location = New System.Drawing.Point(516, 31)
        Me.Button85.Name = "Button85"
        Me.Button85.Size = New System.Drawing.Size(105, 42)
        Me.Button85.TabIndex = 90
        Me.Button85.Text = "Purchase Sauda"
        Me.Button85.UseVisualStyleBackColor = False
        '
        'Button86
        '
        Me.Button86.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button86.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button86.ForeColor = System.Drawing.Color.Black
        Me.Button86.Location = New System.Drawing.Point(642, 30)
        Me.Button86.Name = "Button86"
        Me.Button86.Size = New System.Drawing.Size(105, 43)
        Me.Button86.TabIndex = 89
        Me.Button86.Text = "Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sauda"
        Me.Button86.UseVisualStyleBackColor = False
        '
        'Button84
        '
        Me.Button84.BackColor = System.Drawing.Color.Honeydew
        Me.Button84.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button84.Location = New System.Drawing.Point(265, 258)
        Me.Button84.Name = "Button84"
        Me.Button84.Size = New System.Drawing.Size(102, 44)
        Me.Button84.TabIndex = 88
        Me.Button84.Text = "Salesman Expenses"
        Me.Button84.UseVisualStyleBackColor = False
        '
        'Button83
        '
        Me.Button83.BackColor = System.Drawing.Color.GreenYellow
        Me.Button83.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button83.ForeColor = System.Drawing.Color.Black
        Me.Button83.Location = New System.Drawing.Point(391, 221)
        Me.Button83.Name = "Button83"
        Me.Button83.Size = New System.Drawing.Size(101, 66)
        Me.Button83.TabIndex = 87
        Me.Button83.Text = "Receive Against" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "NonGST Invoice"
        Me.Button83.UseVisualStyleBackColor = False
        '
        'Button82
        '
        Me.Button82.BackColor = System.Drawing.Color.GreenYellow
        Me.Button82.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button82.ForeColor = System.Drawing.Color.Black
        Me.Button82.Location = New System.Drawing.Point(391, 359)
        Me.Button82.Name = "Button82"
        Me.Button82.Size = New System.Drawing.Size(101, 61)
        Me.Button82.TabIndex = 86
        Me.Button82.Text = "Payment Against" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bill No"
        Me.Button82.UseVisualStyleBackColor = False
        '
        'Button81
        '
        Me.Button81.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button81.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button81.Location = New System.Drawing.Point(146, 535)
        Me.Button81.Name = "Button81"
        Me.Button81.Size = New System.Drawing.Size(104, 58)
        Me.Button81.TabIndex = 85
        Me.Button81.Text = "Vehicle Repairs && Maintanence"
        Me.Button81.UseVisualStyleBackColor = False
        '
        'Button80
        '
        Me.Button80.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button80.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button80.Location = New System.Drawing.Point(146, 435)
        Me.Button80.Name = "Button80"
        Me.Button80.Size = New System.Drawing.Size(104, 44)
        Me.Button80.TabIndex = 84
        Me.Button80.Text = "Vehicle Fuel Expenses"
        Me.Button80.UseVisualStyleBackColor = False
        '
        'Button79
        '
        Me.Button79.BackColor = System.Drawing.Color.Honeydew
        Me.Button79.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button79.Location = New System.Drawing.Point(265, 553)
        Me.Button79.Name = "Button79"
        Me.Button79.Size = New System.Drawing.Size(102, 40)
        Me.Button79.TabIndex = 83
        Me.Button79.Text = "Driver Khoraki Expenses"
        Me.Button79.UseVisualStyleBackColor = False
        '
        'Button78
        '
        Me.Button78.BackColor = System.Drawing.Color.Honeydew
        Me.Button78.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button78.Location = New System.Drawing.Point(265, 177)
        Me.Button78.Name = "Button78"
        Me.Button78.Size = New System.Drawing.Size(102, 32)
        Me.Button78.TabIndex = 82
        Me.Button78.Text = "Driver Salary"
        Me.Button78.UseVisualStyleBackColor = False
        '
        'Button77
        '
        Me.Button77.BackColor = System.Drawing.Color.Honeydew
        Me.Button77.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button77.Location = New System.Drawing.Point(265, 217)
        Me.Button77.Name = "Button77"
        Me.Button77.Size = New System.Drawing.Size(102, 34)
        Me.Button77.TabIndex = 81
        Me.Button77.Text = "Labour Salary"
        Me.Button77.UseVisualStyleBackColor = False
        '
        'Button73
        '
        Me.Button73.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button73.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button73.ForeColor = System.Drawing.Color.Black
        Me.Button73.Location = New System.Drawing.Point(642, 289)
        Me.Button73.Name = "Button73"
        Me.Button73.Size = New System.Drawing.Size(105, 42)
        Me.Button73.TabIndex = 80
        Me.Button73.Text = "Sale" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Others"
        Me.Button73.UseVisualStyleBackColor = False
        '
        'Button72
        '
        Me.Button72.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button72.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button72.Location = New System.Drawing.Point(12, 532)
        Me.Button72.Name = "Button72"
        Me.Button72.Size = New System.Drawing.Size(115, 43)
        Me.Button72.TabIndex = 79
        Me.Button72.Text = "Discount Allowed"
        Me.Button72.UseVisualStyleBackColor = False
        Me.Button72.Visible = False
        '
        'Button76
        '
        Me.Button76.BackColor = System.Drawing.Color.Yellow
        Me.Button76.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button76.Location = New System.Drawing.Point(1112, 388)
        Me.Button76.Name = "Button76"
        Me.Button76.Size = New System.Drawing.Size(106, 49)
        Me.Button76.TabIndex = 78
        Me.Button76.Text = "Unloading Charges"
        Me.Button76.UseVisualStyleBackColor = False
        Me.Button76.Visible = False
        '
        'Button75
        '
        Me.Button75.BackColor = System.Drawing.Color.Yellow
        Me.Button75.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button75.Location = New System.Drawing.Point(1213, 359)
        Me.Button75.Name = "Button75"
        Me.Button75.Size = New System.Drawing.Size(106, 40)
        Me.Button75.TabIndex = 77
        Me.Button75.Text = "Freight Paid"
        Me.Button75.UseVisualStyleBackColor = False
        Me.Button75.Visible = False
        '
        'Button74
        '
        Me.Button74.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button74.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button74.Location = New System.Drawing.Point(1112, 491)
        Me.Button74.Name = "Button74"
        Me.Button74.Size = New System.Drawing.Size(104, 31)
        Me.Button74.TabIndex = 76
        Me.Button74.Text = "Commission"
        Me.Button74.UseVisualStyleBackColor = False
        Me.Button74.Visible = False
        '
        'CreditNote
        '
        Me.CreditNote.BackColor = System.Drawing.Color.Red
        Me.CreditNote.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CreditNote.ForeColor = System.Drawing.Color.White
        Me.CreditNote.Location = New System.Drawing.Point(1104, 262)
        Me.CreditNote.Name = "CreditNote"
        Me.CreditNote.Size = New System.Drawing.Size(92, 81)
        Me.CreditNote.TabIndex = 75
        Me.CreditNote.Text = "Upto Date Credit Report"
        Me.CreditNote.UseVisualStyleBackColor = False
        Me.CreditNote.Visible = False
        '
        'DebitNote
        '
        Me.DebitNote.BackColor = System.Drawing.Color.Red
        Me.DebitNote.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DebitNote.ForeColor = System.Drawing.Color.White
        Me.DebitNote.Location = New System.Drawing.Point(1228, 405)
        Me.DebitNote.Name = "DebitNote"
        Me.DebitNote.Size = New System.Drawing.Size(91, 81)
        Me.DebitNote.TabIndex = 74
        Me.DebitNote.Text = "Upto Date Debit Report"
        Me.DebitNote.UseVisualStyleBackColor = False
        Me.DebitNote.Visible = False
        '
        'Button71
        '
        Me.Button71.BackColor = System.Drawing.Color.Yellow
        Me.Button71.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button71.Location = New System.Drawing.Point(516, 140)
        Me.Button71.Name = "Button71"
        Me.Button71.Size = New System.Drawing.Size(105, 42)
        Me.Button71.TabIndex = 73
        Me.Button71.Text = "Purchase" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Return"
        Me.Button71.UseVisualStyleBackColor = False
        '
        'Button70
        '
        Me.Button70.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button70.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button70.ForeColor = System.Drawing.Color.Black
        Me.Button70.Location = New System.Drawing.Point(642, 339)
        Me.Button70.Name = "Button70"
        Me.Button70.Size = New System.Drawing.Size(105, 42)
        Me.Button70.TabIndex = 72
        Me.Button70.Text = "NonGST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Return"
        Me.Button70.UseVisualStyleBackColor = False
        '
        'Button69
        '
        Me.Button69.BackColor = System.Drawing.Color.Red
        Me.Button69.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button69.ForeColor = System.Drawing.Color.White
        Me.Button69.Location = New System.Drawing.Point(1217, 277)
        Me.Button69.Name = "Button69"
        Me.Button69.Size = New System.Drawing.Size(108, 81)
        Me.Button69.TabIndex = 71
        Me.Button69.Text = "Upto Date Debit-Credit Report"
        Me.Button69.UseVisualStyleBackColor = False
        Me.Button69.Visible = False
        '
        'Button68
        '
        Me.Button68.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button68.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button68.ForeColor = System.Drawing.Color.Black
        Me.Button68.Location = New System.Drawing.Point(642, 241)
        Me.Button68.Name = "Button68"
        Me.Button68.Size = New System.Drawing.Size(105, 42)
        Me.Button68.TabIndex = 70
        Me.Button68.Text = "Complementary Stock-Out"
        Me.Button68.UseVisualStyleBackColor = False
        '
        'Button66
        '
        Me.Button66.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button66.Location = New System.Drawing.Point(1217, 190)
        Me.Button66.Name = "Button66"
        Me.Button66.Size = New System.Drawing.Size(110, 73)
        Me.Button66.TabIndex = 69
        Me.Button66.Text = "Bank-Through Receive " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fron MILL-OWNER" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button66.UseVisualStyleBackColor = True
        Me.Button66.Visible = False
        '
        'Button67
        '
        Me.Button67.BackColor = System.Drawing.Color.Gainsboro
        Me.Button67.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button67.Location = New System.Drawing.Point(1219, 119)
        Me.Button67.Name = "Button67"
        Me.Button67.Size = New System.Drawing.Size(110, 66)
        Me.Button67.TabIndex = 68
        Me.Button67.Text = "Cash Receive " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From MILL-OWNER"
        Me.Button67.UseVisualStyleBackColor = False
        Me.Button67.Visible = False
        '
        'Button65
        '
        Me.Button65.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button65.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button65.Location = New System.Drawing.Point(1219, 19)
        Me.Button65.Name = "Button65"
        Me.Button65.Size = New System.Drawing.Size(110, 44)
        Me.Button65.TabIndex = 67
        Me.Button65.Text = "MILL OWNER A/c"
        Me.Button65.UseVisualStyleBackColor = False
        Me.Button65.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gold
        Me.Button2.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(386, 553)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 38)
        Me.Button2.TabIndex = 66
        Me.Button2.Text = "Stock" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with Value"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button63
        '
        Me.Button63.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button63.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button63.Location = New System.Drawing.Point(14, 435)
        Me.Button63.Name = "Button63"
        Me.Button63.Size = New System.Drawing.Size(115, 44)
        Me.Button63.TabIndex = 64
        Me.Button63.Text = "Bank Charges && Interest"
        Me.Button63.UseVisualStyleBackColor = False
        '
        'Button62
        '
        Me.Button62.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button62.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button62.Location = New System.Drawing.Point(146, 229)
        Me.Button62.Name = "Button62"
        Me.Button62.Size = New System.Drawing.Size(104, 44)
        Me.Button62.TabIndex = 63
        Me.Button62.Text = "Tax && Licence"
        Me.Button62.UseVisualStyleBackColor = False
        '
        'Button61
        '
        Me.Button61.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button61.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button61.Location = New System.Drawing.Point(1220, 68)
        Me.Button61.Name = "Button61"
        Me.Button61.Size = New System.Drawing.Size(110, 44)
        Me.Button61.TabIndex = 62
        Me.Button61.Text = "Weight and Equipment"
        Me.Button61.UseVisualStyleBackColor = False
        Me.Button61.Visible = False
        '
        'Button60
        '
        Me.Button60.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button60.Location = New System.Drawing.Point(870, 184)
        Me.Button60.Name = "Button60"
        Me.Button60.Size = New System.Drawing.Size(115, 44)
        Me.Button60.TabIndex = 61
        Me.Button60.Text = "Professional Tax"
        Me.Button60.UseVisualStyleBackColor = False
        Me.Button60.Visible = False
        '
        'Button59
        '
        Me.Button59.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button59.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button59.Location = New System.Drawing.Point(1112, 441)
        Me.Button59.Name = "Button59"
        Me.Button59.Size = New System.Drawing.Size(104, 44)
        Me.Button59.TabIndex = 60
        Me.Button59.Text = "Cash Discount Payment"
        Me.Button59.UseVisualStyleBackColor = False
        Me.Button59.Visible = False
        '
        'Button58
        '
        Me.Button58.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button58.Location = New System.Drawing.Point(14, 81)
        Me.Button58.Name = "Button58"
        Me.Button58.Size = New System.Drawing.Size(115, 53)
        Me.Button58.TabIndex = 59
        Me.Button58.Text = "Own" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bank to Bank" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Transfer"
        Me.Button58.UseVisualStyleBackColor = True
        '
        'Button40
        '
        Me.Button40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button40.ForeColor = System.Drawing.Color.Black
        Me.Button40.Location = New System.Drawing.Point(870, 453)
        Me.Button40.Name = "Button40"
        Me.Button40.Size = New System.Drawing.Size(115, 63)
        Me.Button40.TabIndex = 58
        Me.Button40.Text = "Sale Govt. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rice" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CMR A/c)"
        Me.Button40.UseVisualStyleBackColor = False
        Me.Button40.Visible = False
        '
        'Button57
        '
        Me.Button57.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button57.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button57.Location = New System.Drawing.Point(390, 31)
        Me.Button57.Name = "Button57"
        Me.Button57.Size = New System.Drawing.Size(102, 44)
        Me.Button57.TabIndex = 57
        Me.Button57.Text = "Store Management"
        Me.Button57.UseVisualStyleBackColor = False
        '
        'Button56
        '
        Me.Button56.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button56.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button56.ForeColor = System.Drawing.Color.Black
        Me.Button56.Location = New System.Drawing.Point(642, 85)
        Me.Button56.Name = "Button56"
        Me.Button56.Size = New System.Drawing.Size(105, 45)
        Me.Button56.TabIndex = 56
        Me.Button56.Text = "NonGST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Sale"
        Me.Button56.UseVisualStyleBackColor = False
        '
        'Button55
        '
        Me.Button55.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button55.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button55.Location = New System.Drawing.Point(265, 311)
        Me.Button55.Name = "Button55"
        Me.Button55.Size = New System.Drawing.Size(102, 44)
        Me.Button55.TabIndex = 55
        Me.Button55.Text = "Office Expenses"
        Me.Button55.UseVisualStyleBackColor = False
        '
        'Button54
        '
        Me.Button54.BackColor = System.Drawing.Color.Honeydew
        Me.Button54.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button54.Location = New System.Drawing.Point(1107, 203)
        Me.Button54.Name = "Button54"
        Me.Button54.Size = New System.Drawing.Size(89, 61)
        Me.Button54.TabIndex = 54
        Me.Button54.Text = "Electrical Installation A/C"
        Me.Button54.UseVisualStyleBackColor = False
        Me.Button54.Visible = False
        '
        'Button53
        '
        Me.Button53.BackColor = System.Drawing.Color.Cyan
        Me.Button53.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button53.Location = New System.Drawing.Point(390, 177)
        Me.Button53.Name = "Button53"
        Me.Button53.Size = New System.Drawing.Size(102, 36)
        Me.Button53.TabIndex = 53
        Me.Button53.Text = "Gate Pass"
        Me.Button53.UseVisualStyleBackColor = False
        '
        'Button52
        '
        Me.Button52.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button52.Location = New System.Drawing.Point(991, 426)
        Me.Button52.Name = "Button52"
        Me.Button52.Size = New System.Drawing.Size(115, 44)
        Me.Button52.TabIndex = 52
        Me.Button52.Text = "Mutia Payment"
        Me.Button52.UseVisualStyleBackColor = False
        Me.Button52.Visible = False
        '
        'Button50
        '
        Me.Button50.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button50.Location = New System.Drawing.Point(870, 380)
        Me.Button50.Name = "Button50"
        Me.Button50.Size = New System.Drawing.Size(115, 64)
        Me.Button50.TabIndex = 50
        Me.Button50.Text = "Purchase Govt. Paddy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CMR A/c)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button50.UseVisualStyleBackColor = False
        Me.Button50.Visible = False
        '
        'Button49
        '
        Me.Button49.BackColor = System.Drawing.Color.Yellow
        Me.Button49.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button49.Location = New System.Drawing.Point(991, 476)
        Me.Button49.Name = "Button49"
        Me.Button49.Size = New System.Drawing.Size(115, 44)
        Me.Button49.TabIndex = 49
        Me.Button49.Text = "EPF Expenses"
        Me.Button49.UseVisualStyleBackColor = False
        Me.Button49.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button11.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(146, 31)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(104, 44)
        Me.Button11.TabIndex = 48
        Me.Button11.Text = "Electricity Duty"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button48
        '
        Me.Button48.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button48.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button48.Location = New System.Drawing.Point(991, 330)
        Me.Button48.Name = "Button48"
        Me.Button48.Size = New System.Drawing.Size(91, 45)
        Me.Button48.TabIndex = 47
        Me.Button48.Text = "OT && Extra Labour Expense"
        Me.Button48.UseVisualStyleBackColor = False
        Me.Button48.Visible = False
        '
        'Button47
        '
        Me.Button47.BackColor = System.Drawing.Color.Gainsboro
        Me.Button47.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button47.Location = New System.Drawing.Point(14, 384)
        Me.Button47.Name = "Button47"
        Me.Button47.Size = New System.Drawing.Size(115, 41)
        Me.Button47.TabIndex = 46
        Me.Button47.Text = "Payment"
        Me.Button47.UseVisualStyleBackColor = False
        '
        'Button46
        '
        Me.Button46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button46.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button46.Location = New System.Drawing.Point(991, 78)
        Me.Button46.Name = "Button46"
        Me.Button46.Size = New System.Drawing.Size(91, 43)
        Me.Button46.TabIndex = 45
        Me.Button46.Text = "Mill Bag Repair"
        Me.Button46.UseVisualStyleBackColor = False
        Me.Button46.Visible = False
        '
        'Button44
        '
        Me.Button44.BackColor = System.Drawing.Color.Khaki
        Me.Button44.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button44.Location = New System.Drawing.Point(520, 338)
        Me.Button44.Name = "Button44"
        Me.Button44.Size = New System.Drawing.Size(101, 44)
        Me.Button44.TabIndex = 44
        Me.Button44.Text = "Set Opening Balance"
        Me.Button44.UseVisualStyleBackColor = False
        '
        'Button64
        '
        Me.Button64.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button64.Location = New System.Drawing.Point(12, 334)
        Me.Button64.Name = "Button64"
        Me.Button64.Size = New System.Drawing.Size(115, 40)
        Me.Button64.TabIndex = 43
        Me.Button64.Text = "Cash Deposit" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "To Bank"
        Me.Button64.UseVisualStyleBackColor = True
        '
        'Button43
        '
        Me.Button43.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button43.Location = New System.Drawing.Point(12, 204)
        Me.Button43.Name = "Button43"
        Me.Button43.Size = New System.Drawing.Size(115, 61)
        Me.Button43.TabIndex = 43
        Me.Button43.Text = "Receive " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "fron Party" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bank-Through"
        Me.Button43.UseVisualStyleBackColor = True
        '
        'Button42
        '
        Me.Button42.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button42.Location = New System.Drawing.Point(14, 271)
        Me.Button42.Name = "Button42"
        Me.Button42.Size = New System.Drawing.Size(115, 56)
        Me.Button42.TabIndex = 42
        Me.Button42.Text = "Cash " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Withdrawl" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From Bank"
        Me.Button42.UseVisualStyleBackColor = True
        '
        'Button41
        '
        Me.Button41.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button41.Location = New System.Drawing.Point(14, 29)
        Me.Button41.Name = "Button41"
        Me.Button41.Size = New System.Drawing.Size(115, 44)
        Me.Button41.TabIndex = 41
        Me.Button41.Text = "Bank:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "A/c Handle"
        Me.Button41.UseVisualStyleBackColor = True
        '
        'Button39
        '
        Me.Button39.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button39.Font = New System.Drawing.Font("Cambria", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button39.Location = New System.Drawing.Point(390, 82)
        Me.Button39.Name = "Button39"
        Me.Button39.Size = New System.Drawing.Size(102, 43)
        Me.Button39.TabIndex = 39
        Me.Button39.Text = "Milling Process " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button39.UseVisualStyleBackColor = False
        '
        'Button38
        '
        Me.Button38.BackColor = System.Drawing.Color.Yellow
        Me.Button38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button38.Location = New System.Drawing.Point(870, 330)
        Me.Button38.Name = "Button38"
        Me.Button38.Size = New System.Drawing.Size(115, 44)
        Me.Button38.TabIndex = 38
        Me.Button38.Text = "Advance && Deposits"
        Me.Button38.UseVisualStyleBackColor = False
        Me.Button38.Visible = False
        '
        'Button37
        '
        Me.Button37.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button37.Location = New System.Drawing.Point(1102, 90)
        Me.Button37.Name = "Button37"
        Me.Button37.Size = New System.Drawing.Size(115, 44)
        Me.Button37.TabIndex = 37
        Me.Button37.Text = "Payment for Sundry Creditors"
        Me.Button37.UseVisualStyleBackColor = False
        Me.Button37.Visible = False
        '
        'Button36
        '
        Me.Button36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.ForeColor = System.Drawing.Color.Black
        Me.Button36.Location = New System.Drawing.Point(520, 437)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(101, 44)
        Me.Button36.TabIndex = 36
        Me.Button36.Text = "Freight Receive"
        Me.Button36.UseVisualStyleBackColor = False
        '
        'Button35
        '
        Me.Button35.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(991, 376)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(115, 44)
        Me.Button35.TabIndex = 35
        Me.Button35.Text = "Others Indirect Incomes"
        Me.Button35.UseVisualStyleBackColor = False
        Me.Button35.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(146, 280)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(104, 44)
        Me.Button7.TabIndex = 34
        Me.Button7.Text = "Insurance && Pollution"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button34
        '
        Me.Button34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button34.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(146, 485)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(104, 44)
        Me.Button34.TabIndex = 33
        Me.Button34.Text = "DG Fuel Expenses"
        Me.Button34.UseVisualStyleBackColor = False
        '
        'Button33
        '
        Me.Button33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button33.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(265, 507)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(102, 44)
        Me.Button33.TabIndex = 32
        Me.Button33.Text = "Courier && Post Expenses"
        Me.Button33.UseVisualStyleBackColor = False
        '
        'Button31
        '
        Me.Button31.BackColor = System.Drawing.Color.Gainsboro
        Me.Button31.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(14, 140)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(115, 57)
        Me.Button31.TabIndex = 30
        Me.Button31.Text = "Receive " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "From Party" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cash"
        Me.Button31.UseVisualStyleBackColor = False
        '
        'Button30
        '
        Me.Button30.BackColor = System.Drawing.Color.LightGray
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(870, 526)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(115, 44)
        Me.Button30.TabIndex = 29
        Me.Button30.Text = "Loan Installment && Loan Interest"
        Me.Button30.UseVisualStyleBackColor = False
        Me.Button30.Visible = False
        '
        'Button29
        '
        Me.Button29.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button29.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(146, 179)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(104, 44)
        Me.Button29.TabIndex = 28
        Me.Button29.Text = "I.T. Advance"
        Me.Button29.UseVisualStyleBackColor = False
        '
        'Button28
        '
        Me.Button28.BackColor = System.Drawing.Color.White
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(991, 280)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(115, 44)
        Me.Button28.TabIndex = 27
        Me.Button28.Text = "TDS Entry"
        Me.Button28.UseVisualStyleBackColor = False
        Me.Button28.Visible = False
        '
        'Button27
        '
        Me.Button27.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button27.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(391, 431)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(102, 44)
        Me.Button27.TabIndex = 26
        Me.Button27.Text = "Cash/Bank Drawings A/c"
        Me.Button27.UseVisualStyleBackColor = False
        '
        'Button26
        '
        Me.Button26.BackColor = System.Drawing.Color.White
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(991, 204)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(110, 47)
        Me.Button26.TabIndex = 25
        Me.Button26.Text = "Payment To" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DC && Others"
        Me.Button26.UseVisualStyleBackColor = False
        Me.Button26.Visible = False
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button25.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(870, 279)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(104, 45)
        Me.Button25.TabIndex = 24
        Me.Button25.Text = "Mill Labour Work"
        Me.Button25.UseVisualStyleBackColor = False
        Me.Button25.Visible = False
        '
        'Button24
        '
        Me.Button24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button24.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(146, 129)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(102, 44)
        Me.Button24.TabIndex = 23
        Me.Button24.Text = "Internet Expenses"
        Me.Button24.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.Honeydew
        Me.Button23.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(265, 457)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(102, 44)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "Miscellaneous Expenses"
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Button22
        '
        Me.Button22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button22.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(146, 78)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(104, 44)
        Me.Button22.TabIndex = 21
        Me.Button22.Text = "Electric Expenses"
        Me.Button22.UseVisualStyleBackColor = False
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.Yellow
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(1102, 140)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(115, 44)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "Loan Entry"
        Me.Button21.UseVisualStyleBackColor = False
        Me.Button21.Visible = False
        '
        'Button20
        '
        Me.Button20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button20.Font = New System.Drawing.Font("Cambria", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(391, 132)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(101, 36)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "Bag Handle"
        Me.Button20.UseVisualStyleBackColor = False
        '
        'Button45
        '
        Me.Button45.BackColor = System.Drawing.Color.Yellow
        Me.Button45.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button45.Location = New System.Drawing.Point(1112, 524)
        Me.Button45.Name = "Button45"
        Me.Button45.Size = New System.Drawing.Size(105, 42)
        Me.Button45.TabIndex = 18
        Me.Button45.Text = "Purchase " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Others"
        Me.Button45.UseVisualStyleBackColor = False
        Me.Button45.Visible = False
        '
        'Button19
        '
        Me.Button19.BackColor = System.Drawing.Color.Yellow
        Me.Button19.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(516, 85)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(105, 45)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "Purchase Wheat"
        Me.Button19.UseVisualStyleBackColor = False
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button18.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(991, 125)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(104, 64)
        Me.Button18.TabIndex = 17
        Me.Button18.Text = "Receive from Weigh Bridge"
        Me.Button18.UseVisualStyleBackColor = False
        Me.Button18.Visible = False
        '
        'Button17
        '
        Me.Button17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button17.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(265, 411)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(102, 41)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "Mess Expenses"
        Me.Button17.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.ForeColor = System.Drawing.Color.Black
        Me.Button16.Location = New System.Drawing.Point(520, 391)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(101, 40)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "Conveyance Expenses"
        Me.Button16.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button15.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.ForeColor = System.Drawing.Color.Black
        Me.Button15.Location = New System.Drawing.Point(520, 488)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(101, 41)
        Me.Button15.TabIndex = 14
        Me.Button15.Text = "Staff Walfare Expenses"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.AliceBlue
        Me.Button14.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(1223, 491)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(95, 47)
        Me.Button14.TabIndex = 13
        Me.Button14.Text = "Refreshment Expenses"
        Me.Button14.UseVisualStyleBackColor = False
        Me.Button14.Visible = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button13.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(265, 82)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(102, 45)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "Mill Repairs && Maintanence"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button12.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(144, 330)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(106, 44)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "News Paper && Magazine"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(991, 526)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(115, 44)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Depreciation of Fixed Assets"
        Me.Button10.UseVisualStyleBackColor = True
        Me.Button10.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Lime
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(870, 232)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(115, 44)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Audit && Account"
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Honeydew
        Me.Button8.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(14, 482)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(115, 44)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Cash Discount Receive"
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button6.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(265, 361)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(102, 44)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Printing && Stationary"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button5.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(265, 31)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(102, 44)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Miller Expenses"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Yellow
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(870, 135)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(115, 44)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Fixed Assets Purchase"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button3.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(146, 384)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 45)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Vehicle Fare && Travelling"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Honeydew
        Me.Button1.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(265, 134)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 35)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Staff Salary"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(1070, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(218, 40)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Vill-Sampleville, PO-Exampletown," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Demo District, Pin-000000." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(485, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 39)
        Me.Label3.TabIndex = 48
        Me.Label3.Text = "2025 - 2026"
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 745)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.use)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Name = "MainMenu"
        Me.Text = "Flour Mill"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
