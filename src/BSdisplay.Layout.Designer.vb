Partial Class BSdisplay
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.co = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.LiabShow = New System.Windows.Forms.Button()
        Me.LiabRemo = New System.Windows.Forms.Button()
        Me.LiabAdd = New System.Windows.Forms.Button()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.OutAmt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.OutAc = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LoanShow = New System.Windows.Forms.Button()
        Me.LoanRemo = New System.Windows.Forms.Button()
        Me.LoanAdd = New System.Windows.Forms.Button()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.lAmt = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lAc = New System.Windows.Forms.ComboBox()
        Me.SCAmt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cBal = New System.Windows.Forms.TextBox()
        Me.updat = New System.Windows.Forms.Button()
        Me.BalSheet = New System.Windows.Forms.Button()
        Me.disp = New System.Windows.Forms.Button()
        Me.DenaPauna = New System.Windows.Forms.Button()
        Me.ti = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.remov = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.gstAmt = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.BankShow = New System.Windows.Forms.Button()
        Me.BankRemo = New System.Windows.Forms.Button()
        Me.BankAdd = New System.Windows.Forms.Button()
        Me.dg5 = New System.Windows.Forms.DataGridView()
        Me.BankAmt = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.BankAc = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.DepoShow = New System.Windows.Forms.Button()
        Me.DepoRemo = New System.Windows.Forms.Button()
        Me.DepoAdd = New System.Windows.Forms.Button()
        Me.dg4 = New System.Windows.Forms.DataGridView()
        Me.SecAmt = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.SecAc = New System.Windows.Forms.ComboBox()
        Me.SDAmt = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CloseAmt = New System.Windows.Forms.TextBox()
        Me.reset = New System.Windows.Forms.Button()
        Me.loadBasic = New System.Windows.Forms.Button()
        Me.ExpInc = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cashOpen = New System.Windows.Forms.TextBox()
        Me.cMon = New System.Windows.Forms.ComboBox()
        Me.Label37 = New System.Windows.Forms.Label()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(1009, 174)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(101, 24)
        Me.exp_excel.TabIndex = 301
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(762, -1)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 29)
        Me.Button9.TabIndex = 299
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(829, 183)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(39, 13)
        Me.co.TabIndex = 292
        Me.co.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(741, 183)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 291
        Me.Label40.Text = "No. of Items:"
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.Silver
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 203)
        Me.dg1.Margin = New System.Windows.Forms.Padding(4)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1198, 529)
        Me.dg1.TabIndex = 290
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(12, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(191, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "BALANCE SHEET / PL"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1234, 35)
        Me.Panel1.TabIndex = 284
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(681, -1)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 30)
        Me.Button1.TabIndex = 300
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Location = New System.Drawing.Point(12, 47)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(220, 66)
        Me.Panel3.TabIndex = 318
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(90, 37)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 10
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(16, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = "Start Date:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(21, 39)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 13)
        Me.Label8.TabIndex = 77
        Me.Label8.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(90, 9)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 9
        Me.dp1.Value = New Date(2021, 5, 8, 0, 0, 0, 0)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.SCAmt)
        Me.Panel4.Controls.Add(Me.Label2)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.cBal)
        Me.Panel4.Location = New System.Drawing.Point(12, 122)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(607, 45)
        Me.Panel4.TabIndex = 307
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(12, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 22)
        Me.Label9.TabIndex = 1629
        Me.Label9.Text = "Liabilities/Exp."
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Cyan
        Me.Panel5.Controls.Add(Me.LiabShow)
        Me.Panel5.Controls.Add(Me.LiabRemo)
        Me.Panel5.Controls.Add(Me.LiabAdd)
        Me.Panel5.Controls.Add(Me.dg3)
        Me.Panel5.Controls.Add(Me.OutAmt)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.Label7)
        Me.Panel5.Controls.Add(Me.OutAc)
        Me.Panel5.Location = New System.Drawing.Point(6, 273)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(595, 170)
        Me.Panel5.TabIndex = 1628
        Me.Panel5.Visible = False
        '
        'LiabShow
        '
        Me.LiabShow.BackColor = System.Drawing.Color.Yellow
        Me.LiabShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiabShow.Location = New System.Drawing.Point(199, 99)
        Me.LiabShow.Name = "LiabShow"
        Me.LiabShow.Size = New System.Drawing.Size(75, 32)
        Me.LiabShow.TabIndex = 1627
        Me.LiabShow.Text = "Show"
        Me.LiabShow.UseVisualStyleBackColor = False
        '
        'LiabRemo
        '
        Me.LiabRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LiabRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiabRemo.Location = New System.Drawing.Point(110, 99)
        Me.LiabRemo.Name = "LiabRemo"
        Me.LiabRemo.Size = New System.Drawing.Size(75, 32)
        Me.LiabRemo.TabIndex = 1626
        Me.LiabRemo.Text = "Remove"
        Me.LiabRemo.UseVisualStyleBackColor = False
        '
        'LiabAdd
        '
        Me.LiabAdd.BackColor = System.Drawing.Color.Lime
        Me.LiabAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiabAdd.Location = New System.Drawing.Point(19, 99)
        Me.LiabAdd.Name = "LiabAdd"
        Me.LiabAdd.Size = New System.Drawing.Size(75, 32)
        Me.LiabAdd.TabIndex = 1625
        Me.LiabAdd.Text = "Add"
        Me.LiabAdd.UseVisualStyleBackColor = False
        '
        'dg3
        '
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Location = New System.Drawing.Point(323, 12)
        Me.dg3.Name = "dg3"
        Me.dg3.Size = New System.Drawing.Size(262, 155)
        Me.dg3.TabIndex = 1624
        '
        'OutAmt
        '
        Me.OutAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutAmt.Location = New System.Drawing.Point(115, 69)
        Me.OutAmt.Name = "OutAmt"
        Me.OutAmt.Size = New System.Drawing.Size(129, 22)
        Me.OutAmt.TabIndex = 1623
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(179, 18)
        Me.Label4.TabIndex = 1618
        Me.Label4.Text = "Outstanding Liabilities ::"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(7, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 16)
        Me.Label5.TabIndex = 1621
        Me.Label5.Text = "Ledger Name :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(19, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 16)
        Me.Label7.TabIndex = 1622
        Me.Label7.Text = "Amount :"
        '
        'OutAc
        '
        Me.OutAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OutAc.FormatString = "N0"
        Me.OutAc.FormattingEnabled = True
        Me.OutAc.Location = New System.Drawing.Point(115, 39)
        Me.OutAc.Name = "OutAc"
        Me.OutAc.Size = New System.Drawing.Size(193, 21)
        Me.OutAc.TabIndex = 1620
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.LoanShow)
        Me.Panel2.Controls.Add(Me.LoanRemo)
        Me.Panel2.Controls.Add(Me.LoanAdd)
        Me.Panel2.Controls.Add(Me.dg2)
        Me.Panel2.Controls.Add(Me.lAmt)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.lAc)
        Me.Panel2.Location = New System.Drawing.Point(6, 104)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(595, 163)
        Me.Panel2.TabIndex = 1626
        Me.Panel2.Visible = False
        '
        'LoanShow
        '
        Me.LoanShow.BackColor = System.Drawing.Color.Yellow
        Me.LoanShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanShow.Location = New System.Drawing.Point(199, 100)
        Me.LoanShow.Name = "LoanShow"
        Me.LoanShow.Size = New System.Drawing.Size(75, 32)
        Me.LoanShow.TabIndex = 1627
        Me.LoanShow.Text = "Show"
        Me.LoanShow.UseVisualStyleBackColor = False
        '
        'LoanRemo
        '
        Me.LoanRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.LoanRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanRemo.Location = New System.Drawing.Point(101, 100)
        Me.LoanRemo.Name = "LoanRemo"
        Me.LoanRemo.Size = New System.Drawing.Size(75, 32)
        Me.LoanRemo.TabIndex = 1626
        Me.LoanRemo.Text = "Remove"
        Me.LoanRemo.UseVisualStyleBackColor = False
        '
        'LoanAdd
        '
        Me.LoanAdd.BackColor = System.Drawing.Color.Lime
        Me.LoanAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoanAdd.Location = New System.Drawing.Point(10, 100)
        Me.LoanAdd.Name = "LoanAdd"
        Me.LoanAdd.Size = New System.Drawing.Size(75, 32)
        Me.LoanAdd.TabIndex = 1625
        Me.LoanAdd.Text = "Add"
        Me.LoanAdd.UseVisualStyleBackColor = False
        '
        'dg2
        '
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Location = New System.Drawing.Point(323, 12)
        Me.dg2.Name = "dg2"
        Me.dg2.Size = New System.Drawing.Size(262, 148)
        Me.dg2.TabIndex = 1624
        '
        'lAmt
        '
        Me.lAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAmt.Location = New System.Drawing.Point(106, 70)
        Me.lAmt.Name = "lAmt"
        Me.lAmt.Size = New System.Drawing.Size(129, 22)
        Me.lAmt.TabIndex = 1623
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 18)
        Me.Label1.TabIndex = 1618
        Me.Label1.Text = "Secured Loan::"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 43)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 16)
        Me.Label18.TabIndex = 1621
        Me.Label18.Text = "Loan A/c No. :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(6, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 16)
        Me.Label13.TabIndex = 1622
        Me.Label13.Text = "Loan Amount :"
        '
        'lAc
        '
        Me.lAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lAc.FormatString = "N0"
        Me.lAc.FormattingEnabled = True
        Me.lAc.Location = New System.Drawing.Point(106, 40)
        Me.lAc.Name = "lAc"
        Me.lAc.Size = New System.Drawing.Size(199, 21)
        Me.lAc.TabIndex = 1620
        '
        'SCAmt
        '
        Me.SCAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SCAmt.Location = New System.Drawing.Point(308, 45)
        Me.SCAmt.Name = "SCAmt"
        Me.SCAmt.Size = New System.Drawing.Size(128, 22)
        Me.SCAmt.TabIndex = 1625
        Me.SCAmt.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(167, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 18)
        Me.Label2.TabIndex = 1624
        Me.Label2.Text = "Sundry Creditors :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(202, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(166, 18)
        Me.Label17.TabIndex = 1616
        Me.Label17.Text = "Total Dena / Expenses"
        '
        'cBal
        '
        Me.cBal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBal.Location = New System.Drawing.Point(376, 9)
        Me.cBal.Name = "cBal"
        Me.cBal.Size = New System.Drawing.Size(120, 22)
        Me.cBal.TabIndex = 1617
        Me.cBal.Text = "0"
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.updat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(785, 250)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(83, 55)
        Me.updat.TabIndex = 1630
        Me.updat.Text = "Ledger Update"
        Me.updat.UseVisualStyleBackColor = False
        Me.updat.Visible = False
        '
        'BalSheet
        '
        Me.BalSheet.BackColor = System.Drawing.Color.Yellow
        Me.BalSheet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BalSheet.Location = New System.Drawing.Point(183, 239)
        Me.BalSheet.Margin = New System.Windows.Forms.Padding(4)
        Me.BalSheet.Name = "BalSheet"
        Me.BalSheet.Size = New System.Drawing.Size(105, 56)
        Me.BalSheet.TabIndex = 325
        Me.BalSheet.Text = "Save and Print Balance Sheet "
        Me.BalSheet.UseVisualStyleBackColor = False
        Me.BalSheet.Visible = False
        '
        'disp
        '
        Me.disp.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.disp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disp.Location = New System.Drawing.Point(999, 58)
        Me.disp.Margin = New System.Windows.Forms.Padding(4)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(60, 56)
        Me.disp.TabIndex = 295
        Me.disp.Text = "PL A/C Display "
        Me.disp.UseVisualStyleBackColor = False
        Me.disp.Visible = False
        '
        'DenaPauna
        '
        Me.DenaPauna.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DenaPauna.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DenaPauna.Location = New System.Drawing.Point(321, 239)
        Me.DenaPauna.Margin = New System.Windows.Forms.Padding(4)
        Me.DenaPauna.Name = "DenaPauna"
        Me.DenaPauna.Size = New System.Drawing.Size(96, 59)
        Me.DenaPauna.TabIndex = 324
        Me.DenaPauna.Text = "Dena " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pauna"
        Me.DenaPauna.UseVisualStyleBackColor = False
        Me.DenaPauna.Visible = False
        '
        'ti
        '
        Me.ti.AutoSize = True
        Me.ti.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ti.Location = New System.Drawing.Point(12, 183)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(47, 16)
        Me.ti.TabIndex = 1343
        Me.ti.Text = "BS/PL"
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Location = New System.Drawing.Point(876, 174)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(126, 24)
        Me.dgSum.TabIndex = 1381
        Me.dgSum.Text = "Sum of Selected Cell"
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'remov
        '
        Me.remov.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.remov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.remov.Location = New System.Drawing.Point(623, 250)
        Me.remov.Name = "remov"
        Me.remov.Size = New System.Drawing.Size(75, 56)
        Me.remov.TabIndex = 1382
        Me.remov.Text = "Remove Balance Sheet"
        Me.remov.UseVisualStyleBackColor = False
        Me.remov.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Button2)
        Me.Panel6.Controls.Add(Me.gstAmt)
        Me.Panel6.Controls.Add(Me.Label22)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.SDAmt)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.Label21)
        Me.Panel6.Controls.Add(Me.CloseAmt)
        Me.Panel6.Location = New System.Drawing.Point(620, 122)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(607, 45)
        Me.Panel6.TabIndex = 1383
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(479, -1)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 66)
        Me.Button2.TabIndex = 1630
        Me.Button2.Text = "Ledger Update"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'gstAmt
        '
        Me.gstAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gstAmt.Location = New System.Drawing.Point(275, 73)
        Me.gstAmt.Name = "gstAmt"
        Me.gstAmt.Size = New System.Drawing.Size(128, 22)
        Me.gstAmt.TabIndex = 1631
        Me.gstAmt.Text = "0"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(125, 77)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(144, 18)
        Me.Label22.TabIndex = 1630
        Me.Label22.Text = "GST Input Amount :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(17, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(146, 22)
        Me.Label10.TabIndex = 1629
        Me.Label10.Text = "Assets/Income"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Cyan
        Me.Panel7.Controls.Add(Me.BankShow)
        Me.Panel7.Controls.Add(Me.BankRemo)
        Me.Panel7.Controls.Add(Me.BankAdd)
        Me.Panel7.Controls.Add(Me.dg5)
        Me.Panel7.Controls.Add(Me.BankAmt)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.BankAc)
        Me.Panel7.Location = New System.Drawing.Point(6, 273)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(595, 170)
        Me.Panel7.TabIndex = 1628
        Me.Panel7.Visible = False
        '
        'BankShow
        '
        Me.BankShow.BackColor = System.Drawing.Color.Yellow
        Me.BankShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankShow.Location = New System.Drawing.Point(195, 99)
        Me.BankShow.Name = "BankShow"
        Me.BankShow.Size = New System.Drawing.Size(75, 32)
        Me.BankShow.TabIndex = 1627
        Me.BankShow.Text = "Show"
        Me.BankShow.UseVisualStyleBackColor = False
        '
        'BankRemo
        '
        Me.BankRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BankRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankRemo.Location = New System.Drawing.Point(110, 99)
        Me.BankRemo.Name = "BankRemo"
        Me.BankRemo.Size = New System.Drawing.Size(75, 32)
        Me.BankRemo.TabIndex = 1626
        Me.BankRemo.Text = "Remove"
        Me.BankRemo.UseVisualStyleBackColor = False
        '
        'BankAdd
        '
        Me.BankAdd.BackColor = System.Drawing.Color.Lime
        Me.BankAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAdd.Location = New System.Drawing.Point(19, 99)
        Me.BankAdd.Name = "BankAdd"
        Me.BankAdd.Size = New System.Drawing.Size(75, 32)
        Me.BankAdd.TabIndex = 1625
        Me.BankAdd.Text = "Add"
        Me.BankAdd.UseVisualStyleBackColor = False
        '
        'dg5
        '
        Me.dg5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg5.Location = New System.Drawing.Point(320, 12)
        Me.dg5.Name = "dg5"
        Me.dg5.Size = New System.Drawing.Size(265, 155)
        Me.dg5.TabIndex = 1624
        '
        'BankAmt
        '
        Me.BankAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAmt.Location = New System.Drawing.Point(111, 69)
        Me.BankAmt.Name = "BankAmt"
        Me.BankAmt.Size = New System.Drawing.Size(129, 22)
        Me.BankAmt.TabIndex = 1623
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(9, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(113, 18)
        Me.Label11.TabIndex = 1618
        Me.Label11.Text = "Cash At Bank ::"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(7, 42)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 16)
        Me.Label12.TabIndex = 1621
        Me.Label12.Text = "Bank Ledger :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(7, 71)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 1622
        Me.Label14.Text = "Amount :"
        '
        'BankAc
        '
        Me.BankAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAc.FormatString = "N0"
        Me.BankAc.FormattingEnabled = True
        Me.BankAc.Location = New System.Drawing.Point(109, 39)
        Me.BankAc.Name = "BankAc"
        Me.BankAc.Size = New System.Drawing.Size(205, 21)
        Me.BankAc.TabIndex = 1620
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.DepoShow)
        Me.Panel8.Controls.Add(Me.DepoRemo)
        Me.Panel8.Controls.Add(Me.DepoAdd)
        Me.Panel8.Controls.Add(Me.dg4)
        Me.Panel8.Controls.Add(Me.SecAmt)
        Me.Panel8.Controls.Add(Me.Label15)
        Me.Panel8.Controls.Add(Me.SecAc)
        Me.Panel8.Location = New System.Drawing.Point(6, 104)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(595, 163)
        Me.Panel8.TabIndex = 1626
        Me.Panel8.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(7, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(117, 16)
        Me.Label16.TabIndex = 1628
        Me.Label16.Text = "Security Ledger :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(7, 72)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(114, 16)
        Me.Label19.TabIndex = 1629
        Me.Label19.Text = "Ledger Amount :"
        '
        'DepoShow
        '
        Me.DepoShow.BackColor = System.Drawing.Color.Yellow
        Me.DepoShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepoShow.Location = New System.Drawing.Point(186, 100)
        Me.DepoShow.Name = "DepoShow"
        Me.DepoShow.Size = New System.Drawing.Size(75, 32)
        Me.DepoShow.TabIndex = 1627
        Me.DepoShow.Text = "Show"
        Me.DepoShow.UseVisualStyleBackColor = False
        '
        'DepoRemo
        '
        Me.DepoRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.DepoRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepoRemo.Location = New System.Drawing.Point(101, 100)
        Me.DepoRemo.Name = "DepoRemo"
        Me.DepoRemo.Size = New System.Drawing.Size(75, 32)
        Me.DepoRemo.TabIndex = 1626
        Me.DepoRemo.Text = "Remove"
        Me.DepoRemo.UseVisualStyleBackColor = False
        '
        'DepoAdd
        '
        Me.DepoAdd.BackColor = System.Drawing.Color.Lime
        Me.DepoAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DepoAdd.Location = New System.Drawing.Point(10, 100)
        Me.DepoAdd.Name = "DepoAdd"
        Me.DepoAdd.Size = New System.Drawing.Size(75, 32)
        Me.DepoAdd.TabIndex = 1625
        Me.DepoAdd.Text = "Add"
        Me.DepoAdd.UseVisualStyleBackColor = False
        '
        'dg4
        '
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Location = New System.Drawing.Point(320, 12)
        Me.dg4.Name = "dg4"
        Me.dg4.Size = New System.Drawing.Size(265, 148)
        Me.dg4.TabIndex = 1624
        '
        'SecAmt
        '
        Me.SecAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecAmt.Location = New System.Drawing.Point(125, 69)
        Me.SecAmt.Name = "SecAmt"
        Me.SecAmt.Size = New System.Drawing.Size(129, 22)
        Me.SecAmt.TabIndex = 1623
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(9, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(137, 18)
        Me.Label15.TabIndex = 1618
        Me.Label15.Text = "Security Deposit ::"
        '
        'SecAc
        '
        Me.SecAc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SecAc.FormatString = "N0"
        Me.SecAc.FormattingEnabled = True
        Me.SecAc.Location = New System.Drawing.Point(125, 40)
        Me.SecAc.Name = "SecAc"
        Me.SecAc.Size = New System.Drawing.Size(189, 21)
        Me.SecAc.TabIndex = 1620
        '
        'SDAmt
        '
        Me.SDAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDAmt.Location = New System.Drawing.Point(275, 39)
        Me.SDAmt.Name = "SDAmt"
        Me.SDAmt.Size = New System.Drawing.Size(128, 22)
        Me.SDAmt.TabIndex = 1625
        Me.SDAmt.Text = "0"
        Me.SDAmt.WordWrap = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(141, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(127, 18)
        Me.Label20.TabIndex = 1624
        Me.Label20.Text = "Sundry Debtors :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(190, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(154, 18)
        Me.Label21.TabIndex = 1616
        Me.Label21.Text = "Total Pauna / Income"
        '
        'CloseAmt
        '
        Me.CloseAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseAmt.Location = New System.Drawing.Point(353, 9)
        Me.CloseAmt.Name = "CloseAmt"
        Me.CloseAmt.Size = New System.Drawing.Size(102, 22)
        Me.CloseAmt.TabIndex = 1617
        Me.CloseAmt.Text = "0"
        '
        'reset
        '
        Me.reset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.reset.Location = New System.Drawing.Point(705, 251)
        Me.reset.Name = "reset"
        Me.reset.Size = New System.Drawing.Size(75, 54)
        Me.reset.TabIndex = 1384
        Me.reset.Text = "Reset Balance Sheet"
        Me.reset.UseVisualStyleBackColor = False
        Me.reset.Visible = False
        '
        'loadBasic
        '
        Me.loadBasic.BackColor = System.Drawing.Color.Lime
        Me.loadBasic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.loadBasic.Location = New System.Drawing.Point(104, 239)
        Me.loadBasic.Name = "loadBasic"
        Me.loadBasic.Size = New System.Drawing.Size(75, 56)
        Me.loadBasic.TabIndex = 1631
        Me.loadBasic.Text = "Load Basic Data"
        Me.loadBasic.UseVisualStyleBackColor = False
        Me.loadBasic.Visible = False
        '
        'ExpInc
        '
        Me.ExpInc.BackColor = System.Drawing.Color.Cyan
        Me.ExpInc.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExpInc.Location = New System.Drawing.Point(685, 51)
        Me.ExpInc.Margin = New System.Windows.Forms.Padding(4)
        Me.ExpInc.Name = "ExpInc"
        Me.ExpInc.Size = New System.Drawing.Size(96, 59)
        Me.ExpInc.TabIndex = 1632
        Me.ExpInc.Text = "Expense " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Income"
        Me.ExpInc.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(400, 56)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(267, 18)
        Me.Label23.TabIndex = 1633
        Me.Label23.Text = "Cash Opening Balance on Start Date"
        '
        'cashOpen
        '
        Me.cashOpen.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cashOpen.Location = New System.Drawing.Point(403, 80)
        Me.cashOpen.Name = "cashOpen"
        Me.cashOpen.Size = New System.Drawing.Size(161, 25)
        Me.cashOpen.TabIndex = 1634
        Me.cashOpen.Text = "0"
        '
        'cMon
        '
        Me.cMon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cMon.FormatString = "N0"
        Me.cMon.FormattingEnabled = True
        Me.cMon.Location = New System.Drawing.Point(256, 80)
        Me.cMon.Name = "cMon"
        Me.cMon.Size = New System.Drawing.Size(102, 23)
        Me.cMon.TabIndex = 1636
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(253, 57)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(53, 16)
        Me.Label37.TabIndex = 1635
        Me.Label37.Text = "Month:"
        '
        'BSdisplay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1234, 745)
        Me.Controls.Add(Me.cMon)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cashOpen)
        Me.Controls.Add(Me.DenaPauna)
        Me.Controls.Add(Me.ExpInc)
        Me.Controls.Add(Me.loadBasic)
        Me.Controls.Add(Me.updat)
        Me.Controls.Add(Me.reset)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.remov)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.ti)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.BalSheet)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.disp)
        Me.MaximizeBox = False
        Me.Name = "BSdisplay"
        Me.Text = "BALANCE SHEET / PL"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
