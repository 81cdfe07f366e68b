Partial Class DailySheetCash
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.co1 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dDat = New System.Windows.Forms.DateTimePicker()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.cnew = New System.Windows.Forms.Button()
        Me.co3 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.saveMaster = New System.Windows.Forms.Button()
        Me.cDELETE = New System.Windows.Forms.Button()
        Me.PanBran = New System.Windows.Forms.Panel()
        Me.UpdateBran = New System.Windows.Forms.Button()
        Me.foil = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.net1 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.ffaR = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.oilR = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.oilP = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.ffa = New System.Windows.Forms.TextBox()
        Me.oil = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.brQ = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.fAmt = New System.Windows.Forms.TextBox()
        Me.finalS = New System.Windows.Forms.Button()
        Me.print = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.totQ = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.totB = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.crem = New System.Windows.Forms.TextBox()
        Me.pur_gb1 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TyNa = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.lna3 = New System.Windows.Forms.ComboBox()
        Me.lessRat = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CGSTamt = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CGSTrat = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.ckg = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.amt = New System.Windows.Forms.TextBox()
        Me.net = New System.Windows.Forms.TextBox()
        Me.rat = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.less = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comm = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.qt = New System.Windows.Forms.TextBox()
        Me.bag = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.delete_item = New System.Windows.Forms.Button()
        Me.bsave_1 = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cNo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cBuy = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tno = New System.Windows.Forms.ComboBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.creaLedg2 = New System.Windows.Forms.Button()
        Me.comAdd2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rema2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.show2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.save2 = New System.Windows.Forms.Button()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dAmt2 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lna2 = New System.Windows.Forms.ComboBox()
        Me.co2 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.creaLedg1 = New System.Windows.Forms.Button()
        Me.comAdd1 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.rema1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.show1 = New System.Windows.Forms.Button()
        Me.delete1 = New System.Windows.Forms.Button()
        Me.save1 = New System.Windows.Forms.Button()
        Me.dAmt1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lna1 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanBran.SuspendLayout()
        Me.pur_gb1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'co1
        '
        Me.co1.AutoSize = True
        Me.co1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co1.ForeColor = System.Drawing.Color.Red
        Me.co1.Location = New System.Drawing.Point(426, 127)
        Me.co1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co1.Name = "co1"
        Me.co1.Size = New System.Drawing.Size(39, 13)
        Me.co1.TabIndex = 292
        Me.co1.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(338, 127)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 291
        Me.Label40.Text = "No. of Items:"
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
        Me.Label3.Size = New System.Drawing.Size(149, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Cash Transaction"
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
        Me.Panel1.Size = New System.Drawing.Size(1275, 35)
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
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.dDat)
        Me.Panel3.Location = New System.Drawing.Point(200, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(190, 44)
        Me.Panel3.TabIndex = 318
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 18)
        Me.Label6.TabIndex = 77
        Me.Label6.Text = " Date:"
        '
        'dDat
        '
        Me.dDat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dDat.Location = New System.Drawing.Point(65, 11)
        Me.dDat.Name = "dDat"
        Me.dDat.Size = New System.Drawing.Size(95, 22)
        Me.dDat.TabIndex = 9
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(1164, 55)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(83, 21)
        Me.vno.TabIndex = 1773
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(1073, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 16)
        Me.Label25.TabIndex = 1774
        Me.Label25.Text = "Voucher No."
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Panel6)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.Panel2)
        Me.Panel4.Controls.Add(Me.Label21)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Location = New System.Drawing.Point(12, 92)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1263, 641)
        Me.Panel4.TabIndex = 307
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel6.Controls.Add(Me.new_inv)
        Me.Panel6.Controls.Add(Me.cnew)
        Me.Panel6.Controls.Add(Me.co3)
        Me.Panel6.Controls.Add(Me.Label48)
        Me.Panel6.Controls.Add(Me.dg1)
        Me.Panel6.Controls.Add(Me.saveMaster)
        Me.Panel6.Controls.Add(Me.cDELETE)
        Me.Panel6.Controls.Add(Me.PanBran)
        Me.Panel6.Controls.Add(Me.fAmt)
        Me.Panel6.Controls.Add(Me.finalS)
        Me.Panel6.Controls.Add(Me.print)
        Me.Panel6.Controls.Add(Me.Label45)
        Me.Panel6.Controls.Add(Me.totQ)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Label28)
        Me.Panel6.Controls.Add(Me.Label29)
        Me.Panel6.Controls.Add(Me.totB)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.crem)
        Me.Panel6.Controls.Add(Me.pur_gb1)
        Me.Panel6.Controls.Add(Me.Label16)
        Me.Panel6.Controls.Add(Me.cNo)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.cBuy)
        Me.Panel6.Controls.Add(Me.Label17)
        Me.Panel6.Controls.Add(Me.tno)
        Me.Panel6.Location = New System.Drawing.Point(11, 335)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1239, 301)
        Me.Panel6.TabIndex = 1818
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.Lime
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(951, 19)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(64, 28)
        Me.new_inv.TabIndex = 3027
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Cyan
        Me.cnew.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(7, 12)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(43, 37)
        Me.cnew.TabIndex = 3026
        Me.cnew.Text = "New Memo"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'co3
        '
        Me.co3.AutoSize = True
        Me.co3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co3.ForeColor = System.Drawing.Color.Red
        Me.co3.Location = New System.Drawing.Point(100, 275)
        Me.co3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co3.Name = "co3"
        Me.co3.Size = New System.Drawing.Size(39, 13)
        Me.co3.TabIndex = 3025
        Me.co3.Text = "count"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(12, 275)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(80, 13)
        Me.Label48.TabIndex = 3024
        Me.Label48.Text = "No. of Items:"
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.Silver
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 173)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(948, 93)
        Me.dg1.TabIndex = 1624
        '
        'saveMaster
        '
        Me.saveMaster.BackColor = System.Drawing.Color.Yellow
        Me.saveMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveMaster.Location = New System.Drawing.Point(1026, 17)
        Me.saveMaster.Name = "saveMaster"
        Me.saveMaster.Size = New System.Drawing.Size(91, 31)
        Me.saveMaster.TabIndex = 3023
        Me.saveMaster.Text = "Save Memo"
        Me.saveMaster.UseVisualStyleBackColor = False
        Me.saveMaster.Visible = False
        '
        'cDELETE
        '
        Me.cDELETE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cDELETE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cDELETE.Location = New System.Drawing.Point(1123, 17)
        Me.cDELETE.Name = "cDELETE"
        Me.cDELETE.Size = New System.Drawing.Size(106, 30)
        Me.cDELETE.TabIndex = 3022
        Me.cDELETE.Text = "Delete Memo"
        Me.cDELETE.UseVisualStyleBackColor = False
        '
        'PanBran
        '
        Me.PanBran.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanBran.Controls.Add(Me.UpdateBran)
        Me.PanBran.Controls.Add(Me.foil)
        Me.PanBran.Controls.Add(Me.Label30)
        Me.PanBran.Controls.Add(Me.net1)
        Me.PanBran.Controls.Add(Me.Label43)
        Me.PanBran.Controls.Add(Me.ffaR)
        Me.PanBran.Controls.Add(Me.Label42)
        Me.PanBran.Controls.Add(Me.oilR)
        Me.PanBran.Controls.Add(Me.Label31)
        Me.PanBran.Controls.Add(Me.oilP)
        Me.PanBran.Controls.Add(Me.Label37)
        Me.PanBran.Controls.Add(Me.ffa)
        Me.PanBran.Controls.Add(Me.oil)
        Me.PanBran.Controls.Add(Me.Label35)
        Me.PanBran.Controls.Add(Me.Label34)
        Me.PanBran.Controls.Add(Me.brQ)
        Me.PanBran.Controls.Add(Me.Label32)
        Me.PanBran.Location = New System.Drawing.Point(587, 164)
        Me.PanBran.Name = "PanBran"
        Me.PanBran.Size = New System.Drawing.Size(373, 114)
        Me.PanBran.TabIndex = 3021
        Me.PanBran.Visible = False
        '
        'UpdateBran
        '
        Me.UpdateBran.BackColor = System.Drawing.Color.Yellow
        Me.UpdateBran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateBran.Location = New System.Drawing.Point(309, 9)
        Me.UpdateBran.Name = "UpdateBran"
        Me.UpdateBran.Size = New System.Drawing.Size(61, 65)
        Me.UpdateBran.TabIndex = 3019
        Me.UpdateBran.Text = "Update Bran"
        Me.UpdateBran.UseVisualStyleBackColor = False
        '
        'foil
        '
        Me.foil.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.foil.Location = New System.Drawing.Point(99, 35)
        Me.foil.Name = "foil"
        Me.foil.Size = New System.Drawing.Size(56, 22)
        Me.foil.TabIndex = 3018
        Me.foil.Text = "0"
        Me.foil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(8, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(84, 16)
        Me.Label30.TabIndex = 3017
        Me.Label30.Text = "Final Oil % :"
        '
        'net1
        '
        Me.net1.BackColor = System.Drawing.Color.White
        Me.net1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net1.Location = New System.Drawing.Point(251, 87)
        Me.net1.Name = "net1"
        Me.net1.Size = New System.Drawing.Size(79, 22)
        Me.net1.TabIndex = 3016
        Me.net1.Text = "0"
        Me.net1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(188, 92)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(57, 16)
        Me.Label43.TabIndex = 1434
        Me.Label43.Text = "Amount"
        '
        'ffaR
        '
        Me.ffaR.AutoSize = True
        Me.ffaR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ffaR.Location = New System.Drawing.Point(288, 63)
        Me.ffaR.Name = "ffaR"
        Me.ffaR.Size = New System.Drawing.Size(15, 16)
        Me.ffaR.TabIndex = 1433
        Me.ffaR.Text = "0"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(188, 63)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(97, 16)
        Me.Label42.TabIndex = 1432
        Me.Label42.Text = "FFA Rebate(-):"
        '
        'oilR
        '
        Me.oilR.AutoSize = True
        Me.oilR.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oilR.Location = New System.Drawing.Point(288, 37)
        Me.oilR.Name = "oilR"
        Me.oilR.Size = New System.Drawing.Size(15, 16)
        Me.oilR.TabIndex = 1431
        Me.oilR.Text = "0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(194, 37)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(91, 16)
        Me.Label31.TabIndex = 1430
        Me.Label31.Text = "Oil Rebate(-):"
        '
        'oilP
        '
        Me.oilP.AutoSize = True
        Me.oilP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oilP.Location = New System.Drawing.Point(287, 10)
        Me.oilP.Name = "oilP"
        Me.oilP.Size = New System.Drawing.Size(15, 16)
        Me.oilP.TabIndex = 1429
        Me.oilP.Text = "0"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(177, 11)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(108, 16)
        Me.Label37.TabIndex = 1428
        Me.Label37.Text = "Oil Premium(+):"
        '
        'ffa
        '
        Me.ffa.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ffa.Location = New System.Drawing.Point(100, 89)
        Me.ffa.Name = "ffa"
        Me.ffa.Size = New System.Drawing.Size(56, 22)
        Me.ffa.TabIndex = 1427
        Me.ffa.Text = "0"
        Me.ffa.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'oil
        '
        Me.oil.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.oil.Location = New System.Drawing.Point(99, 61)
        Me.oil.Name = "oil"
        Me.oil.Size = New System.Drawing.Size(56, 22)
        Me.oil.TabIndex = 1426
        Me.oil.Text = "0"
        Me.oil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(7, 91)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 16)
        Me.Label35.TabIndex = 1425
        Me.Label35.Text = "FFA % :"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(8, 37)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 16)
        Me.Label34.TabIndex = 1424
        Me.Label34.Text = "Oil % :"
        '
        'brQ
        '
        Me.brQ.AutoSize = True
        Me.brQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brQ.Location = New System.Drawing.Point(142, 9)
        Me.brQ.Name = "brQ"
        Me.brQ.Size = New System.Drawing.Size(15, 16)
        Me.brQ.TabIndex = 1423
        Me.brQ.Text = "0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(5, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(134, 16)
        Me.Label32.TabIndex = 1422
        Me.Label32.Text = "Bran TR  Wt. in MT.:"
        '
        'fAmt
        '
        Me.fAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fAmt.Location = New System.Drawing.Point(1106, 168)
        Me.fAmt.Name = "fAmt"
        Me.fAmt.Size = New System.Drawing.Size(117, 22)
        Me.fAmt.TabIndex = 3017
        '
        'finalS
        '
        Me.finalS.BackColor = System.Drawing.Color.Lime
        Me.finalS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.finalS.Location = New System.Drawing.Point(1012, 199)
        Me.finalS.Name = "finalS"
        Me.finalS.Size = New System.Drawing.Size(211, 34)
        Me.finalS.TabIndex = 3018
        Me.finalS.Text = "Finalize Memo"
        Me.finalS.UseVisualStyleBackColor = False
        '
        'print
        '
        Me.print.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.print.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print.Location = New System.Drawing.Point(1135, 242)
        Me.print.Name = "print"
        Me.print.Size = New System.Drawing.Size(75, 43)
        Me.print.TabIndex = 3019
        Me.print.Text = "Print Memo."
        Me.print.UseVisualStyleBackColor = False
        Me.print.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(966, 170)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(135, 19)
        Me.Label45.TabIndex = 3020
        Me.Label45.Text = "Grand Amount ::"
        '
        'totQ
        '
        Me.totQ.Enabled = False
        Me.totQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totQ.Location = New System.Drawing.Point(351, 272)
        Me.totQ.Name = "totQ"
        Me.totQ.Size = New System.Drawing.Size(89, 22)
        Me.totQ.TabIndex = 1629
        Me.totQ.Text = "0"
        Me.totQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(277, 275)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(69, 16)
        Me.Label26.TabIndex = 1628
        Me.Label26.Text = "Quantity="
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(474, 275)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(65, 16)
        Me.Label28.TabIndex = 1627
        Me.Label28.Text = "Amount="
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(197, 275)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(58, 16)
        Me.Label29.TabIndex = 1626
        Me.Label29.Text = "TOTAL :"
        '
        'totB
        '
        Me.totB.Enabled = False
        Me.totB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totB.Location = New System.Drawing.Point(545, 272)
        Me.totB.Name = "totB"
        Me.totB.Size = New System.Drawing.Size(110, 22)
        Me.totB.TabIndex = 1625
        Me.totB.Text = "0"
        Me.totB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(416, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 15)
        Me.Label15.TabIndex = 1461
        Me.Label15.Text = "Vehicle No."
        '
        'crem
        '
        Me.crem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crem.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crem.Location = New System.Drawing.Point(671, 9)
        Me.crem.Multiline = True
        Me.crem.Name = "crem"
        Me.crem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.crem.Size = New System.Drawing.Size(258, 40)
        Me.crem.TabIndex = 1458
        '
        'pur_gb1
        '
        Me.pur_gb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pur_gb1.Controls.Add(Me.Label33)
        Me.pur_gb1.Controls.Add(Me.TyNa)
        Me.pur_gb1.Controls.Add(Me.Label58)
        Me.pur_gb1.Controls.Add(Me.lna3)
        Me.pur_gb1.Controls.Add(Me.lessRat)
        Me.pur_gb1.Controls.Add(Me.Label49)
        Me.pur_gb1.Controls.Add(Me.Label47)
        Me.pur_gb1.Controls.Add(Me.Panel7)
        Me.pur_gb1.Controls.Add(Me.ckg)
        Me.pur_gb1.Controls.Add(Me.Label2)
        Me.pur_gb1.Controls.Add(Me.Button3)
        Me.pur_gb1.Controls.Add(Me.amt)
        Me.pur_gb1.Controls.Add(Me.net)
        Me.pur_gb1.Controls.Add(Me.rat)
        Me.pur_gb1.Controls.Add(Me.Label10)
        Me.pur_gb1.Controls.Add(Me.less)
        Me.pur_gb1.Controls.Add(Me.Label14)
        Me.pur_gb1.Controls.Add(Me.comm)
        Me.pur_gb1.Controls.Add(Me.Label38)
        Me.pur_gb1.Controls.Add(Me.Label19)
        Me.pur_gb1.Controls.Add(Me.qt)
        Me.pur_gb1.Controls.Add(Me.bag)
        Me.pur_gb1.Controls.Add(Me.Label11)
        Me.pur_gb1.Controls.Add(Me.Label12)
        Me.pur_gb1.Controls.Add(Me.delete_item)
        Me.pur_gb1.Controls.Add(Me.bsave_1)
        Me.pur_gb1.Location = New System.Drawing.Point(11, 56)
        Me.pur_gb1.Name = "pur_gb1"
        Me.pur_gb1.Size = New System.Drawing.Size(1218, 102)
        Me.pur_gb1.TabIndex = 1445
        Me.pur_gb1.TabStop = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(166, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(67, 15)
        Me.Label33.TabIndex = 5020
        Me.Label33.Text = "Ledgers :"
        Me.Label33.Visible = False
        '
        'TyNa
        '
        Me.TyNa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TyNa.FormatString = "N0"
        Me.TyNa.FormattingEnabled = True
        Me.TyNa.Location = New System.Drawing.Point(201, 34)
        Me.TyNa.Name = "TyNa"
        Me.TyNa.Size = New System.Drawing.Size(117, 21)
        Me.TyNa.TabIndex = 300
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(206, 13)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(95, 15)
        Me.Label58.TabIndex = 5019
        Me.Label58.Text = "Brand Name :"
        '
        'lna3
        '
        Me.lna3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna3.FormatString = "N0"
        Me.lna3.FormattingEnabled = True
        Me.lna3.Location = New System.Drawing.Point(239, 69)
        Me.lna3.Name = "lna3"
        Me.lna3.Size = New System.Drawing.Size(86, 23)
        Me.lna3.TabIndex = 5021
        Me.lna3.Text = "Cash"
        Me.lna3.Visible = False
        '
        'lessRat
        '
        Me.lessRat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lessRat.Location = New System.Drawing.Point(940, 37)
        Me.lessRat.Name = "lessRat"
        Me.lessRat.Size = New System.Drawing.Size(61, 22)
        Me.lessRat.TabIndex = 310
        Me.lessRat.Text = "0"
        Me.lessRat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(944, 15)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 16)
        Me.Label49.TabIndex = 3022
        Me.Label49.Text = "% Less"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(662, 16)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(57, 16)
        Me.Label47.TabIndex = 3020
        Me.Label47.Text = "Amount"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel7.Controls.Add(Me.CGSTamt)
        Me.Panel7.Controls.Add(Me.Label41)
        Me.Panel7.Controls.Add(Me.CGSTrat)
        Me.Panel7.Controls.Add(Me.Label36)
        Me.Panel7.Controls.Add(Me.Label39)
        Me.Panel7.Location = New System.Drawing.Point(754, 13)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(180, 64)
        Me.Panel7.TabIndex = 308
        '
        'CGSTamt
        '
        Me.CGSTamt.BackColor = System.Drawing.Color.White
        Me.CGSTamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGSTamt.Location = New System.Drawing.Point(105, 26)
        Me.CGSTamt.Name = "CGSTamt"
        Me.CGSTamt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CGSTamt.Size = New System.Drawing.Size(66, 20)
        Me.CGSTamt.TabIndex = 309
        Me.CGSTamt.Text = "0"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(39, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(58, 15)
        Me.Label41.TabIndex = 5114
        Me.Label41.Text = "Rate in %"
        '
        'CGSTrat
        '
        Me.CGSTrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGSTrat.Location = New System.Drawing.Point(40, 26)
        Me.CGSTrat.Name = "CGSTrat"
        Me.CGSTrat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CGSTrat.Size = New System.Drawing.Size(57, 20)
        Me.CGSTrat.TabIndex = 306
        Me.CGSTrat.Text = "0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(123, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(36, 15)
        Me.Label36.TabIndex = 5115
        Me.Label36.Text = "Amt :"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(4, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 15)
        Me.Label39.TabIndex = 5113
        Me.Label39.Text = "GST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ckg
        '
        Me.ckg.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckg.Location = New System.Drawing.Point(404, 35)
        Me.ckg.Name = "ckg"
        Me.ckg.Size = New System.Drawing.Size(71, 22)
        Me.ckg.TabIndex = 302
        Me.ckg.Text = "50"
        Me.ckg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(401, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 16)
        Me.Label2.TabIndex = 3003
        Me.Label2.Text = "Kg. per Bag"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Lime
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(10, 64)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(143, 32)
        Me.Button3.TabIndex = 2384
        Me.Button3.Text = "New Commo."
        Me.Button3.UseVisualStyleBackColor = False
        '
        'amt
        '
        Me.amt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.amt.Location = New System.Drawing.Point(658, 36)
        Me.amt.Name = "amt"
        Me.amt.Size = New System.Drawing.Size(90, 22)
        Me.amt.TabIndex = 305
        Me.amt.Text = "0"
        Me.amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'net
        '
        Me.net.BackColor = System.Drawing.Color.White
        Me.net.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net.Location = New System.Drawing.Point(1106, 35)
        Me.net.Name = "net"
        Me.net.Size = New System.Drawing.Size(88, 22)
        Me.net.TabIndex = 312
        Me.net.Text = "0"
        Me.net.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rat
        '
        Me.rat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rat.Location = New System.Drawing.Point(571, 36)
        Me.rat.Name = "rat"
        Me.rat.Size = New System.Drawing.Size(65, 22)
        Me.rat.TabIndex = 304
        Me.rat.Text = "0"
        Me.rat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(1109, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 16)
        Me.Label10.TabIndex = 1427
        Me.Label10.Text = "Net Amount"
        '
        'less
        '
        Me.less.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.less.Location = New System.Drawing.Point(1015, 36)
        Me.less.Name = "less"
        Me.less.Size = New System.Drawing.Size(70, 22)
        Me.less.TabIndex = 311
        Me.less.Text = "0"
        Me.less.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(562, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 16)
        Me.Label14.TabIndex = 1421
        Me.Label14.Text = "Rate per Qtl."
        '
        'comm
        '
        Me.comm.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm.FormatString = "N0"
        Me.comm.FormattingEnabled = True
        Me.comm.Location = New System.Drawing.Point(10, 33)
        Me.comm.Name = "comm"
        Me.comm.Size = New System.Drawing.Size(185, 20)
        Me.comm.TabIndex = 299
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(45, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 16)
        Me.Label38.TabIndex = 231
        Me.Label38.Text = "Commodity : "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1008, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 16)
        Me.Label19.TabIndex = 1425
        Me.Label19.Text = "Less Amount"
        '
        'qt
        '
        Me.qt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qt.Location = New System.Drawing.Point(481, 36)
        Me.qt.Name = "qt"
        Me.qt.Size = New System.Drawing.Size(76, 22)
        Me.qt.TabIndex = 303
        Me.qt.Text = "0"
        Me.qt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'bag
        '
        Me.bag.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bag.Location = New System.Drawing.Point(327, 35)
        Me.bag.Name = "bag"
        Me.bag.Size = New System.Drawing.Size(71, 22)
        Me.bag.TabIndex = 301
        Me.bag.Text = "1"
        Me.bag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(324, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 16)
        Me.Label11.TabIndex = 1417
        Me.Label11.Text = "No.of Bags"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(496, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 16)
        Me.Label12.TabIndex = 1418
        Me.Label12.Text = "Quintal"
        '
        'delete_item
        '
        Me.delete_item.BackColor = System.Drawing.Color.SandyBrown
        Me.delete_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete_item.Location = New System.Drawing.Point(1112, 66)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(100, 30)
        Me.delete_item.TabIndex = 56
        Me.delete_item.Text = " Delete Item"
        Me.delete_item.UseVisualStyleBackColor = False
        '
        'bsave_1
        '
        Me.bsave_1.BackColor = System.Drawing.Color.Goldenrod
        Me.bsave_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsave_1.Location = New System.Drawing.Point(1001, 66)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(102, 30)
        Me.bsave_1.TabIndex = 313
        Me.bsave_1.Text = "Save Item"
        Me.bsave_1.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(607, 25)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(61, 16)
        Me.Label16.TabIndex = 1459
        Me.Label16.Text = "Remark:"
        '
        'cNo
        '
        Me.cNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNo.FormatString = "N0"
        Me.cNo.FormattingEnabled = True
        Me.cNo.Location = New System.Drawing.Point(131, 17)
        Me.cNo.Name = "cNo"
        Me.cNo.Size = New System.Drawing.Size(61, 24)
        Me.cNo.TabIndex = 1455
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(56, 21)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 16)
        Me.Label20.TabIndex = 1454
        Me.Label20.Text = "Memo No:"
        '
        'cBuy
        '
        Me.cBuy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBuy.FormatString = "N0"
        Me.cBuy.FormattingEnabled = True
        Me.cBuy.Location = New System.Drawing.Point(299, 18)
        Me.cBuy.Name = "cBuy"
        Me.cBuy.Size = New System.Drawing.Size(111, 24)
        Me.cBuy.TabIndex = 1456
        Me.cBuy.Text = "Direct Sale"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(201, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(92, 20)
        Me.Label17.TabIndex = 1460
        Me.Label17.Text = "Buyer Name :"
        '
        'tno
        '
        Me.tno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tno.FormatString = "N0"
        Me.tno.FormattingEnabled = True
        Me.tno.Location = New System.Drawing.Point(491, 20)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(110, 23)
        Me.tno.TabIndex = 1457
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel5.Controls.Add(Me.creaLedg2)
        Me.Panel5.Controls.Add(Me.comAdd2)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.rema2)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.show2)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.save2)
        Me.Panel5.Controls.Add(Me.dg2)
        Me.Panel5.Controls.Add(Me.dAmt2)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.lna2)
        Me.Panel5.Controls.Add(Me.co2)
        Me.Panel5.Controls.Add(Me.Label27)
        Me.Panel5.Location = New System.Drawing.Point(640, 27)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(610, 281)
        Me.Panel5.TabIndex = 1817
        '
        'creaLedg2
        '
        Me.creaLedg2.BackColor = System.Drawing.Color.Lime
        Me.creaLedg2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaLedg2.Location = New System.Drawing.Point(313, 32)
        Me.creaLedg2.Name = "creaLedg2"
        Me.creaLedg2.Size = New System.Drawing.Size(139, 32)
        Me.creaLedg2.TabIndex = 1816
        Me.creaLedg2.Text = "Create Rec. Ledger"
        Me.creaLedg2.UseVisualStyleBackColor = False
        '
        'comAdd2
        '
        Me.comAdd2.Location = New System.Drawing.Point(98, 68)
        Me.comAdd2.Name = "comAdd2"
        Me.comAdd2.Size = New System.Drawing.Size(210, 20)
        Me.comAdd2.TabIndex = 1815
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(12, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 16)
        Me.Label4.TabIndex = 1814
        Me.Label4.Text = "Address :"
        '
        'rema2
        '
        Me.rema2.Location = New System.Drawing.Point(98, 98)
        Me.rema2.Multiline = True
        Me.rema2.Name = "rema2"
        Me.rema2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rema2.Size = New System.Drawing.Size(210, 47)
        Me.rema2.TabIndex = 1764
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(9, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(83, 48)
        Me.Label5.TabIndex = 1763
        Me.Label5.Text = "Narration/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Purpose :"
        '
        'show2
        '
        Me.show2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.show2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.show2.Location = New System.Drawing.Point(506, 98)
        Me.show2.Name = "show2"
        Me.show2.Size = New System.Drawing.Size(75, 32)
        Me.show2.TabIndex = 1627
        Me.show2.Text = "Show"
        Me.show2.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(506, 55)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 32)
        Me.Button5.TabIndex = 1626
        Me.Button5.Text = "Remove"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'save2
        '
        Me.save2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.save2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save2.Location = New System.Drawing.Point(506, 12)
        Me.save2.Name = "save2"
        Me.save2.Size = New System.Drawing.Size(75, 32)
        Me.save2.TabIndex = 1625
        Me.save2.Text = "Save"
        Me.save2.UseVisualStyleBackColor = False
        '
        'dg2
        '
        Me.dg2.BackgroundColor = System.Drawing.Color.Silver
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Location = New System.Drawing.Point(12, 156)
        Me.dg2.Name = "dg2"
        Me.dg2.Size = New System.Drawing.Size(569, 115)
        Me.dg2.TabIndex = 1624
        '
        'dAmt2
        '
        Me.dAmt2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dAmt2.Location = New System.Drawing.Point(98, 9)
        Me.dAmt2.Name = "dAmt2"
        Me.dAmt2.Size = New System.Drawing.Size(94, 22)
        Me.dAmt2.TabIndex = 1623
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(10, 41)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 16)
        Me.Label23.TabIndex = 1621
        Me.Label23.Text = "Rec. From :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(27, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(65, 16)
        Me.Label24.TabIndex = 1622
        Me.Label24.Text = "Amount :"
        '
        'lna2
        '
        Me.lna2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna2.FormatString = "N0"
        Me.lna2.FormattingEnabled = True
        Me.lna2.Location = New System.Drawing.Point(98, 38)
        Me.lna2.Name = "lna2"
        Me.lna2.Size = New System.Drawing.Size(210, 21)
        Me.lna2.TabIndex = 1620
        '
        'co2
        '
        Me.co2.AutoSize = True
        Me.co2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co2.ForeColor = System.Drawing.Color.Red
        Me.co2.Location = New System.Drawing.Point(426, 132)
        Me.co2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co2.Name = "co2"
        Me.co2.Size = New System.Drawing.Size(39, 13)
        Me.co2.TabIndex = 292
        Me.co2.Text = "count"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(338, 132)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 13)
        Me.Label27.TabIndex = 291
        Me.Label27.Text = "No. of Items:"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.dg3)
        Me.Panel2.Controls.Add(Me.creaLedg1)
        Me.Panel2.Controls.Add(Me.comAdd1)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.rema1)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.show1)
        Me.Panel2.Controls.Add(Me.delete1)
        Me.Panel2.Controls.Add(Me.save1)
        Me.Panel2.Controls.Add(Me.dAmt1)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.lna1)
        Me.Panel2.Controls.Add(Me.co1)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Location = New System.Drawing.Point(11, 27)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(609, 281)
        Me.Panel2.TabIndex = 1626
        '
        'dg3
        '
        Me.dg3.BackgroundColor = System.Drawing.Color.Silver
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Location = New System.Drawing.Point(13, 156)
        Me.dg3.Name = "dg3"
        Me.dg3.Size = New System.Drawing.Size(569, 115)
        Me.dg3.TabIndex = 1817
        '
        'creaLedg1
        '
        Me.creaLedg1.BackColor = System.Drawing.Color.Lime
        Me.creaLedg1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaLedg1.Location = New System.Drawing.Point(314, 27)
        Me.creaLedg1.Name = "creaLedg1"
        Me.creaLedg1.Size = New System.Drawing.Size(139, 32)
        Me.creaLedg1.TabIndex = 1816
        Me.creaLedg1.Text = "Create Pay-To Ledger"
        Me.creaLedg1.UseVisualStyleBackColor = False
        '
        'comAdd1
        '
        Me.comAdd1.Location = New System.Drawing.Point(98, 63)
        Me.comAdd1.Name = "comAdd1"
        Me.comAdd1.Size = New System.Drawing.Size(210, 20)
        Me.comAdd1.TabIndex = 1815
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(12, 63)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(66, 16)
        Me.Label44.TabIndex = 1814
        Me.Label44.Text = "Address :"
        '
        'rema1
        '
        Me.rema1.Location = New System.Drawing.Point(98, 93)
        Me.rema1.Multiline = True
        Me.rema1.Name = "rema1"
        Me.rema1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rema1.Size = New System.Drawing.Size(210, 47)
        Me.rema1.TabIndex = 1764
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(9, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 48)
        Me.Label8.TabIndex = 1763
        Me.Label8.Text = "Narration/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Purpose :"
        '
        'show1
        '
        Me.show1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.show1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.show1.Location = New System.Drawing.Point(506, 93)
        Me.show1.Name = "show1"
        Me.show1.Size = New System.Drawing.Size(75, 32)
        Me.show1.TabIndex = 1627
        Me.show1.Text = "Show"
        Me.show1.UseVisualStyleBackColor = False
        '
        'delete1
        '
        Me.delete1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.delete1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete1.Location = New System.Drawing.Point(506, 50)
        Me.delete1.Name = "delete1"
        Me.delete1.Size = New System.Drawing.Size(75, 32)
        Me.delete1.TabIndex = 1626
        Me.delete1.Text = "Remove"
        Me.delete1.UseVisualStyleBackColor = False
        '
        'save1
        '
        Me.save1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.save1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save1.Location = New System.Drawing.Point(506, 7)
        Me.save1.Name = "save1"
        Me.save1.Size = New System.Drawing.Size(75, 32)
        Me.save1.TabIndex = 1625
        Me.save1.Text = "Save"
        Me.save1.UseVisualStyleBackColor = False
        '
        'dAmt1
        '
        Me.dAmt1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dAmt1.Location = New System.Drawing.Point(98, 6)
        Me.dAmt1.Name = "dAmt1"
        Me.dAmt1.Size = New System.Drawing.Size(94, 22)
        Me.dAmt1.TabIndex = 1623
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(10, 36)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(59, 16)
        Me.Label18.TabIndex = 1621
        Me.Label18.Text = "Pay To :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(27, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 16)
        Me.Label13.TabIndex = 1622
        Me.Label13.Text = "Amount :"
        '
        'lna1
        '
        Me.lna1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna1.FormatString = "N0"
        Me.lna1.FormattingEnabled = True
        Me.lna1.Location = New System.Drawing.Point(98, 33)
        Me.lna1.Name = "lna1"
        Me.lna1.Size = New System.Drawing.Size(210, 21)
        Me.lna1.TabIndex = 1620
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(12, 311)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(91, 18)
        Me.Label21.TabIndex = 1628
        Me.Label21.Text = "Cash Sale ::"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.TabIndex = 1618
        Me.Label1.Text = "Cash Payment ::"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(640, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(115, 18)
        Me.Label7.TabIndex = 1618
        Me.Label7.Text = "Cash Receipt ::"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Black", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(12, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 30)
        Me.Label9.TabIndex = 1629
        Me.Label9.Text = "-: Cash :-"
        '
        'DailySheetCash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1275, 745)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.vno)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.Name = "DailySheetCash"
        Me.Text = "Cash Daily Sheet"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanBran.ResumeLayout(False)
        Me.PanBran.PerformLayout()
        Me.pur_gb1.ResumeLayout(False)
        Me.pur_gb1.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
