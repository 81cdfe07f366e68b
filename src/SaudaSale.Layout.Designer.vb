Partial Class SaudaSale
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.cnew = New System.Windows.Forms.Button()
        Me.rdat = New System.Windows.Forms.DateTimePicker()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.upMemo = New System.Windows.Forms.Button()
        Me.downMemo = New System.Windows.Forms.Button()
        Me.rBuy = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.rNo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.rDatV = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.totSeller = New System.Windows.Forms.Button()
        Me.totType = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.comm1 = New System.Windows.Forms.ComboBox()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cdisp = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.cupdat = New System.Windows.Forms.Button()
        Me.cdele = New System.Windows.Forms.Button()
        Me.saveMaster = New System.Windows.Forms.Button()
        Me.co = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.rrem = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.rDatS = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cdRate = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.L1 = New System.Windows.Forms.Label()
        Me.pur_gb1 = New System.Windows.Forms.GroupBox()
        Me.sBag = New System.Windows.Forms.TextBox()
        Me.sTy = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.samt = New System.Windows.Forms.TextBox()
        Me.srat = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.comm = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.sqt = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.delete_item = New System.Windows.Forms.Button()
        Me.bsave_1 = New System.Windows.Forms.Button()
        Me.hsn = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.totQ = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.stotAmt = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.broRat = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.bro = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pur_gb1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.AutoSize = True
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label31)
        Me.Panel4.Controls.Add(Me.Button9)
        Me.Panel4.Controls.Add(Me.new_inv)
        Me.Panel4.Controls.Add(Me.cnew)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1370, 36)
        Me.Panel4.TabIndex = 3015
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(387, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(369, 24)
        Me.Label31.TabIndex = 223
        Me.Label31.Text = "Sale Sauda ( 1 Sauda = 1 Commodity )"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(947, 4)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(77, 25)
        Me.Button9.TabIndex = 2381
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(847, 4)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(93, 25)
        Me.new_inv.TabIndex = 2380
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Lime
        Me.cnew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(144, 3)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(117, 28)
        Me.cnew.TabIndex = 2361
        Me.cnew.Text = "New Sauda"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'rdat
        '
        Me.rdat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rdat.Location = New System.Drawing.Point(145, 102)
        Me.rdat.Name = "rdat"
        Me.rdat.Size = New System.Drawing.Size(117, 22)
        Me.rdat.TabIndex = 9031
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Lime
        Me.creaSunCr.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(425, 227)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(139, 26)
        Me.creaSunCr.TabIndex = 9038
        Me.creaSunCr.Text = "Create Party Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        '
        'upMemo
        '
        Me.upMemo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.upMemo.Location = New System.Drawing.Point(241, 50)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(21, 23)
        Me.upMemo.TabIndex = 9036
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'downMemo
        '
        Me.downMemo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.downMemo.Location = New System.Drawing.Point(214, 50)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(21, 23)
        Me.downMemo.TabIndex = 9035
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'rBuy
        '
        Me.rBuy.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBuy.FormatString = "N0"
        Me.rBuy.FormattingEnabled = True
        Me.rBuy.Location = New System.Drawing.Point(147, 229)
        Me.rBuy.Name = "rBuy"
        Me.rBuy.Size = New System.Drawing.Size(272, 23)
        Me.rBuy.TabIndex = 9040
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(66, 102)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 15)
        Me.Label21.TabIndex = 9033
        Me.Label21.Text = "Sauda Date:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(146, 209)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(71, 15)
        Me.Label38.TabIndex = 9034
        Me.Label38.Text = "Party Name"
        '
        'rNo
        '
        Me.rNo.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rNo.FormatString = "N0"
        Me.rNo.FormattingEnabled = True
        Me.rNo.Location = New System.Drawing.Point(145, 50)
        Me.rNo.Name = "rNo"
        Me.rNo.Size = New System.Drawing.Size(61, 23)
        Me.rNo.TabIndex = 9039
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(51, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 15)
        Me.Label20.TabIndex = 9032
        Me.Label20.Text = "Sale Sauda No."
        '
        'rDatV
        '
        Me.rDatV.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rDatV.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rDatV.Location = New System.Drawing.Point(573, 102)
        Me.rDatV.Name = "rDatV"
        Me.rDatV.Size = New System.Drawing.Size(108, 22)
        Me.rDatV.TabIndex = 9042
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(430, 104)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(117, 15)
        Me.Label2.TabIndex = 9043
        Me.Label2.Text = "Sauda Validity Date:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(586, 523)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(72, 16)
        Me.Label70.TabIndex = 9057
        Me.Label70.Text = "50 Kg Bag"
        Me.Label70.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(492, 523)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(72, 16)
        Me.Label69.TabIndex = 9055
        Me.Label69.Text = "26 Kg Bag"
        Me.Label69.Visible = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(400, 524)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(72, 16)
        Me.Label68.TabIndex = 9053
        Me.Label68.Text = "10 Kg Bag"
        Me.Label68.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(319, 525)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(65, 16)
        Me.Label67.TabIndex = 9051
        Me.Label67.Text = "5 Kg Bag"
        Me.Label67.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(231, 525)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(65, 16)
        Me.Label66.TabIndex = 9049
        Me.Label66.Text = "1 Kg Bag"
        Me.Label66.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(107, 489)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(123, 16)
        Me.Label3.TabIndex = 9044
        Me.Label3.Text = "Sauda Qty in Kg. :"
        Me.Label3.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(150, 549)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 16)
        Me.Label4.TabIndex = 9058
        Me.Label4.Text = "Rate / Kg. :"
        Me.Label4.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.totSeller)
        Me.Panel3.Controls.Add(Me.totType)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.comm1)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.cdisp)
        Me.Panel3.Location = New System.Drawing.Point(959, 48)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(373, 305)
        Me.Panel3.TabIndex = 9059
        '
        'totSeller
        '
        Me.totSeller.BackColor = System.Drawing.Color.Yellow
        Me.totSeller.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totSeller.Location = New System.Drawing.Point(237, 109)
        Me.totSeller.Name = "totSeller"
        Me.totSeller.Size = New System.Drawing.Size(122, 24)
        Me.totSeller.TabIndex = 5055
        Me.totSeller.Text = "Periodic Sauda"
        Me.totSeller.UseVisualStyleBackColor = False
        '
        'totType
        '
        Me.totType.BackColor = System.Drawing.Color.Yellow
        Me.totType.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totType.Location = New System.Drawing.Point(104, 255)
        Me.totType.Name = "totType"
        Me.totType.Size = New System.Drawing.Size(122, 27)
        Me.totType.TabIndex = 5054
        Me.totType.Text = "Commodity Based"
        Me.totType.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(15, 223)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 15)
        Me.Label17.TabIndex = 1427
        Me.Label17.Text = "Commodity : "
        '
        'comm1
        '
        Me.comm1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm1.FormatString = "N0"
        Me.comm1.FormattingEnabled = True
        Me.comm1.Location = New System.Drawing.Point(104, 220)
        Me.comm1.Name = "comm1"
        Me.comm1.Size = New System.Drawing.Size(122, 22)
        Me.comm1.TabIndex = 1428
        '
        'dp2
        '
        Me.dp2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(104, 145)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(122, 20)
        Me.dp2.TabIndex = 1424
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(23, 117)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(75, 15)
        Me.Label13.TabIndex = 1426
        Me.Label13.Text = "Start Date:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(28, 147)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 15)
        Me.Label16.TabIndex = 1425
        Me.Label16.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(104, 113)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(122, 20)
        Me.dp1.TabIndex = 1423
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(237, 177)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 25)
        Me.Button2.TabIndex = 5056
        Me.Button2.Text = "Valid Sauda"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(104, 13)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 27)
        Me.Button1.TabIndex = 333
        Me.Button1.Text = "Broker Based"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'cdisp
        '
        Me.cdisp.BackColor = System.Drawing.Color.Yellow
        Me.cdisp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdisp.Location = New System.Drawing.Point(104, 57)
        Me.cdisp.Margin = New System.Windows.Forms.Padding(4)
        Me.cdisp.Name = "cdisp"
        Me.cdisp.Size = New System.Drawing.Size(122, 27)
        Me.cdisp.TabIndex = 328
        Me.cdisp.Text = "ALL Sauda"
        Me.cdisp.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Yellow
        Me.Button4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1012, 443)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(112, 27)
        Me.Button4.TabIndex = 5058
        Me.Button4.Text = "ALL Status"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1012, 414)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(112, 27)
        Me.Button3.TabIndex = 5057
        Me.Button3.Text = "Due Status"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Yellow
        Me.Button8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(1012, 472)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(122, 39)
        Me.Button8.TabIndex = 5053
        Me.Button8.Text = "Despatch Date Based "
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'cupdat
        '
        Me.cupdat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cupdat.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cupdat.Location = New System.Drawing.Point(848, 111)
        Me.cupdat.Margin = New System.Windows.Forms.Padding(4)
        Me.cupdat.Name = "cupdat"
        Me.cupdat.Size = New System.Drawing.Size(71, 42)
        Me.cupdat.TabIndex = 332
        Me.cupdat.Text = "Update Sauda"
        Me.cupdat.UseVisualStyleBackColor = False
        '
        'cdele
        '
        Me.cdele.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cdele.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdele.Location = New System.Drawing.Point(851, 159)
        Me.cdele.Margin = New System.Windows.Forms.Padding(4)
        Me.cdele.Name = "cdele"
        Me.cdele.Size = New System.Drawing.Size(68, 38)
        Me.cdele.TabIndex = 330
        Me.cdele.Text = "Delete Sauda"
        Me.cdele.UseVisualStyleBackColor = False
        '
        'saveMaster
        '
        Me.saveMaster.BackColor = System.Drawing.Color.Lime
        Me.saveMaster.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveMaster.Location = New System.Drawing.Point(848, 46)
        Me.saveMaster.Margin = New System.Windows.Forms.Padding(4)
        Me.saveMaster.Name = "saveMaster"
        Me.saveMaster.Size = New System.Drawing.Size(71, 58)
        Me.saveMaster.TabIndex = 329
        Me.saveMaster.Text = "Save New Sauda"
        Me.saveMaster.UseVisualStyleBackColor = False
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(99, 372)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(39, 13)
        Me.co.TabIndex = 9063
        Me.co.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(21, 372)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 9062
        Me.Label40.Text = "No. of Items:"
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(16, 396)
        Me.dg1.Margin = New System.Windows.Forms.Padding(4)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1316, 291)
        Me.dg1.TabIndex = 9061
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(148, 373)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(206, 14)
        Me.Label5.TabIndex = 9060
        Me.Label5.Text = "To Update or Delete Record Double  Click:"
        '
        'rrem
        '
        Me.rrem.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrem.Location = New System.Drawing.Point(705, 88)
        Me.rrem.Multiline = True
        Me.rrem.Name = "rrem"
        Me.rrem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rrem.Size = New System.Drawing.Size(109, 36)
        Me.rrem.TabIndex = 9065
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(710, 64)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(62, 15)
        Me.Label33.TabIndex = 9064
        Me.Label33.Text = "Remark : "
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSum.Location = New System.Drawing.Point(1093, 361)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(154, 24)
        Me.dgSum.TabIndex = 9067
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(959, 361)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(131, 24)
        Me.exp_excel.TabIndex = 9066
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        '
        'rDatS
        '
        Me.rDatS.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rDatS.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rDatS.Location = New System.Drawing.Point(573, 64)
        Me.rDatS.Name = "rDatS"
        Me.rDatS.Size = New System.Drawing.Size(108, 22)
        Me.rDatS.TabIndex = 9068
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(429, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 15)
        Me.Label6.TabIndex = 9069
        Me.Label6.Text = "Sauda Despatch Date:"
        '
        'cdRate
        '
        Me.cdRate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.cdRate.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cdRate.Location = New System.Drawing.Point(638, 229)
        Me.cdRate.Name = "cdRate"
        Me.cdRate.Size = New System.Drawing.Size(43, 22)
        Me.cdRate.TabIndex = 9071
        Me.cdRate.Text = "1"
        Me.cdRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(686, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 9072
        Me.Label8.Text = "%"
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L1.ForeColor = System.Drawing.Color.Red
        Me.L1.Location = New System.Drawing.Point(144, 79)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(42, 15)
        Me.L1.TabIndex = 9073
        Me.L1.Text = "Status"
        '
        'pur_gb1
        '
        Me.pur_gb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pur_gb1.Controls.Add(Me.sBag)
        Me.pur_gb1.Controls.Add(Me.sTy)
        Me.pur_gb1.Controls.Add(Me.Label22)
        Me.pur_gb1.Controls.Add(Me.Label9)
        Me.pur_gb1.Controls.Add(Me.Label47)
        Me.pur_gb1.Controls.Add(Me.samt)
        Me.pur_gb1.Controls.Add(Me.srat)
        Me.pur_gb1.Controls.Add(Me.Label14)
        Me.pur_gb1.Controls.Add(Me.comm)
        Me.pur_gb1.Controls.Add(Me.Label10)
        Me.pur_gb1.Controls.Add(Me.sqt)
        Me.pur_gb1.Controls.Add(Me.Label12)
        Me.pur_gb1.Controls.Add(Me.delete_item)
        Me.pur_gb1.Controls.Add(Me.bsave_1)
        Me.pur_gb1.Location = New System.Drawing.Point(16, 268)
        Me.pur_gb1.Name = "pur_gb1"
        Me.pur_gb1.Size = New System.Drawing.Size(937, 85)
        Me.pur_gb1.TabIndex = 9074
        Me.pur_gb1.TabStop = False
        Me.pur_gb1.Visible = False
        '
        'sBag
        '
        Me.sBag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBag.ForeColor = System.Drawing.Color.Red
        Me.sBag.Location = New System.Drawing.Point(366, 38)
        Me.sBag.Name = "sBag"
        Me.sBag.Size = New System.Drawing.Size(67, 22)
        Me.sBag.TabIndex = 815
        Me.sBag.Text = "0"
        Me.sBag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'sTy
        '
        Me.sTy.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sTy.FormatString = "N0"
        Me.sTy.FormattingEnabled = True
        Me.sTy.Location = New System.Drawing.Point(193, 37)
        Me.sTy.Name = "sTy"
        Me.sTy.Size = New System.Drawing.Size(150, 20)
        Me.sTy.TabIndex = 810
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(236, 14)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(67, 16)
        Me.Label22.TabIndex = 3113
        Me.Label22.Text = "Bag Type"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(363, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 16)
        Me.Label9.TabIndex = 3111
        Me.Label9.Text = "No of Bag"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(713, 11)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(57, 16)
        Me.Label47.TabIndex = 3020
        Me.Label47.Text = "Amount"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'samt
        '
        Me.samt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.samt.Location = New System.Drawing.Point(701, 35)
        Me.samt.Name = "samt"
        Me.samt.Size = New System.Drawing.Size(97, 22)
        Me.samt.TabIndex = 830
        Me.samt.Text = "0"
        Me.samt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'srat
        '
        Me.srat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.srat.Location = New System.Drawing.Point(604, 37)
        Me.srat.Name = "srat"
        Me.srat.Size = New System.Drawing.Size(79, 22)
        Me.srat.TabIndex = 825
        Me.srat.Text = "0"
        Me.srat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(610, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(58, 16)
        Me.Label14.TabIndex = 1421
        Me.Label14.Text = "Rate/Kg"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comm
        '
        Me.comm.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm.FormatString = "N0"
        Me.comm.FormattingEnabled = True
        Me.comm.Location = New System.Drawing.Point(10, 37)
        Me.comm.Name = "comm"
        Me.comm.Size = New System.Drawing.Size(164, 20)
        Me.comm.TabIndex = 800
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(49, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 16)
        Me.Label10.TabIndex = 231
        Me.Label10.Text = "Commodity"
        '
        'sqt
        '
        Me.sqt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sqt.Location = New System.Drawing.Point(475, 38)
        Me.sqt.Name = "sqt"
        Me.sqt.Size = New System.Drawing.Size(79, 22)
        Me.sqt.TabIndex = 820
        Me.sqt.Text = "1"
        Me.sqt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(459, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 16)
        Me.Label12.TabIndex = 1418
        Me.Label12.Text = "Sauda Qty in Kg."
        '
        'delete_item
        '
        Me.delete_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.delete_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete_item.Location = New System.Drawing.Point(823, 49)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(100, 30)
        Me.delete_item.TabIndex = 56
        Me.delete_item.Text = " Delete Item"
        Me.delete_item.UseVisualStyleBackColor = False
        '
        'bsave_1
        '
        Me.bsave_1.BackColor = System.Drawing.Color.Lime
        Me.bsave_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsave_1.Location = New System.Drawing.Point(823, 13)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(102, 30)
        Me.bsave_1.TabIndex = 832
        Me.bsave_1.Text = "Save Item"
        Me.bsave_1.UseVisualStyleBackColor = False
        '
        'hsn
        '
        Me.hsn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hsn.Location = New System.Drawing.Point(289, 412)
        Me.hsn.Name = "hsn"
        Me.hsn.Size = New System.Drawing.Size(88, 20)
        Me.hsn.TabIndex = 3114
        Me.hsn.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(216, 414)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(72, 16)
        Me.Label11.TabIndex = 3115
        Me.Label11.Text = "HSN Code"
        Me.Label11.Visible = False
        '
        'totQ
        '
        Me.totQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totQ.Location = New System.Drawing.Point(585, 367)
        Me.totQ.Name = "totQ"
        Me.totQ.Size = New System.Drawing.Size(77, 22)
        Me.totQ.TabIndex = 9079
        Me.totQ.Text = "0"
        Me.totQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.totQ.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(476, 370)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(107, 16)
        Me.Label15.TabIndex = 9078
        Me.Label15.Text = "Due Qty in Kg.="
        Me.Label15.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(675, 370)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 16)
        Me.Label18.TabIndex = 9077
        Me.Label18.Text = "Amount="
        Me.Label18.Visible = False
        '
        'stotAmt
        '
        Me.stotAmt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stotAmt.Location = New System.Drawing.Point(743, 367)
        Me.stotAmt.Name = "stotAmt"
        Me.stotAmt.Size = New System.Drawing.Size(86, 22)
        Me.stotAmt.TabIndex = 9075
        Me.stotAmt.Text = "0"
        Me.stotAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.stotAmt.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Red
        Me.Label26.Location = New System.Drawing.Point(145, 184)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(352, 15)
        Me.Label26.TabIndex = 9101
        Me.Label26.Text = "(N.B.:  use 'Direct Sale Sauda' Ledger for direct sauda with party.)"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Lime
        Me.Button5.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(425, 155)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(139, 26)
        Me.Button5.TabIndex = 9100
        Me.Button5.Text = "Create Broker Ledger"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(686, 161)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 15)
        Me.Label23.TabIndex = 9099
        Me.Label23.Text = "per Kg"
        '
        'broRat
        '
        Me.broRat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.broRat.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.broRat.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.broRat.Location = New System.Drawing.Point(637, 155)
        Me.broRat.Name = "broRat"
        Me.broRat.Size = New System.Drawing.Size(44, 25)
        Me.broRat.TabIndex = 9098
        Me.broRat.Text = "0"
        Me.broRat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(573, 161)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(62, 15)
        Me.Label24.TabIndex = 9097
        Me.Label24.Text = "Brokerage"
        '
        'bro
        '
        Me.bro.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bro.FormatString = "N0"
        Me.bro.FormattingEnabled = True
        Me.bro.Location = New System.Drawing.Point(145, 156)
        Me.bro.Name = "bro"
        Me.bro.Size = New System.Drawing.Size(273, 23)
        Me.bro.TabIndex = 9096
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(145, 134)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(98, 17)
        Me.Label19.TabIndex = 9095
        Me.Label19.Text = "Broker Name"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(574, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 15)
        Me.Label7.TabIndex = 9102
        Me.Label7.Text = "CD Rate"
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Yellow
        Me.Button6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(237, 139)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(122, 24)
        Me.Button6.TabIndex = 5057
        Me.Button6.Text = "Party Based"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'SaudaSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 700)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.hsn)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.broRat)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.bro)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.totQ)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.stotAmt)
        Me.Controls.Add(Me.pur_gb1)
        Me.Controls.Add(Me.cdele)
        Me.Controls.Add(Me.cupdat)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rrem)
        Me.Controls.Add(Me.Label70)
        Me.Controls.Add(Me.saveMaster)
        Me.Controls.Add(Me.Label69)
        Me.Controls.Add(Me.Label68)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Label66)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cdRate)
        Me.Controls.Add(Me.rDatS)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.rDatV)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.rdat)
        Me.Controls.Add(Me.creaSunCr)
        Me.Controls.Add(Me.upMemo)
        Me.Controls.Add(Me.downMemo)
        Me.Controls.Add(Me.rBuy)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.rNo)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Panel4)
        Me.Name = "SaudaSale"
        Me.Text = "SaleSauda"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pur_gb1.ResumeLayout(False)
        Me.pur_gb1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
