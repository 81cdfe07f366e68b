Partial Class SaleOthers
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel11 = New System.Windows.Forms.Panel
        Me.sNo = New System.Windows.Forms.ComboBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label56 = New System.Windows.Forms.Label
        Me.fRec = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.crem = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.supPla = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.shipTo = New System.Windows.Forms.ComboBox
        Me.supDat = New System.Windows.Forms.DateTimePicker
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.tno = New System.Windows.Forms.ComboBox
        Me.updat = New System.Windows.Forms.Button
        Me.tmod = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.LA1 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.fAmt = New System.Windows.Forms.TextBox
        Me.rOff = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.sless = New System.Windows.Forms.TextBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.net = New System.Windows.Forms.TextBox
        Me.gstNo = New System.Windows.Forms.ComboBox
        Me.code = New System.Windows.Forms.ComboBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.CGSTamt = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.SGSTamt = New System.Windows.Forms.TextBox
        Me.ttax = New System.Windows.Forms.TextBox
        Me.CGSTrat = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.SGSTrat = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.bNam = New System.Windows.Forms.ComboBox
        Me.saveMaster = New System.Windows.Forms.Button
        Me.cDELETE = New System.Windows.Forms.Button
        Me.rd22 = New System.Windows.Forms.RadioButton
        Me.cdat = New System.Windows.Forms.DateTimePicker
        Me.rd11 = New System.Windows.Forms.RadioButton
        Me.rd33 = New System.Windows.Forms.RadioButton
        Me.pur_gb1 = New System.Windows.Forms.GroupBox
        Me.sTy = New System.Windows.Forms.ComboBox
        Me.sBag = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.samt = New System.Windows.Forms.TextBox
        Me.srat = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.comm = New System.Windows.Forms.ComboBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.sqt = New System.Windows.Forms.TextBox
        Me.hsn = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.delete_item = New System.Windows.Forms.Button
        Me.bsave_1 = New System.Windows.Forms.Button
        Me.Label15 = New System.Windows.Forms.Label
        Me.bAdd = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.state = New System.Windows.Forms.ComboBox
        Me.finalS = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.upMemo = New System.Windows.Forms.Button
        Me.downMemo = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.cNo = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.totPeri = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.vno = New System.Windows.Forms.ComboBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.PanelBankto = New System.Windows.Forms.Panel
        Me.Label46 = New System.Windows.Forms.Label
        Me.toBan = New System.Windows.Forms.ComboBox
        Me.idno = New System.Windows.Forms.ComboBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.toAcno = New System.Windows.Forms.ComboBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.lna = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.rd2 = New System.Windows.Forms.RadioButton
        Me.rd1 = New System.Windows.Forms.RadioButton
        Me.bal = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.toBal = New System.Windows.Forms.TextBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        Me.comm1 = New System.Windows.Forms.ComboBox
        Me.totType = New System.Windows.Forms.Button
        Me.dp2 = New System.Windows.Forms.DateTimePicker
        Me.totSeller = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.dp1 = New System.Windows.Forms.DateTimePicker
        Me.newPrint = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.BillSumm = New System.Windows.Forms.Button
        Me.cnew = New System.Windows.Forms.Button
        Me.lessRat = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.creaSunCr = New System.Windows.Forms.Button
        Me.PanBran = New System.Windows.Forms.Panel
        Me.UpdateBran = New System.Windows.Forms.Button
        Me.foil = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.net1 = New System.Windows.Forms.TextBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.ffaR = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.oilR = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.oilP = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.ffa = New System.Windows.Forms.TextBox
        Me.oil = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.brQ = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.lnagrp = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.showAll = New System.Windows.Forms.Button
        Me.rd44 = New System.Windows.Forms.RadioButton
        Me.tTy = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.SAVE = New System.Windows.Forms.Button
        Me.exp_excel = New System.Windows.Forms.Button
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.totQ = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.co = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label31 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.new_inv = New System.Windows.Forms.Button
        Me.stotAmt = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dgSum = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.gtot = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Panel11.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pur_gb1.SuspendLayout()
        Me.PanelBankto.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanBran.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.sNo)
        Me.Panel11.Controls.Add(Me.Label57)
        Me.Panel11.Controls.Add(Me.Panel8)
        Me.Panel11.Controls.Add(Me.Button1)
        Me.Panel11.Controls.Add(Me.LA1)
        Me.Panel11.Controls.Add(Me.Panel7)
        Me.Panel11.Controls.Add(Me.Panel5)
        Me.Panel11.Controls.Add(Me.gstNo)
        Me.Panel11.Controls.Add(Me.code)
        Me.Panel11.Controls.Add(Me.Label67)
        Me.Panel11.Controls.Add(Me.Panel4)
        Me.Panel11.Controls.Add(Me.Label58)
        Me.Panel11.Controls.Add(Me.Button5)
        Me.Panel11.Controls.Add(Me.bNam)
        Me.Panel11.Controls.Add(Me.saveMaster)
        Me.Panel11.Controls.Add(Me.cDELETE)
        Me.Panel11.Controls.Add(Me.rd22)
        Me.Panel11.Controls.Add(Me.cdat)
        Me.Panel11.Controls.Add(Me.rd11)
        Me.Panel11.Controls.Add(Me.rd33)
        Me.Panel11.Controls.Add(Me.pur_gb1)
        Me.Panel11.Controls.Add(Me.Label15)
        Me.Panel11.Controls.Add(Me.bAdd)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Controls.Add(Me.state)
        Me.Panel11.Controls.Add(Me.finalS)
        Me.Panel11.Controls.Add(Me.Label9)
        Me.Panel11.Controls.Add(Me.upMemo)
        Me.Panel11.Controls.Add(Me.downMemo)
        Me.Panel11.Controls.Add(Me.Label21)
        Me.Panel11.Controls.Add(Me.cNo)
        Me.Panel11.Controls.Add(Me.Label20)
        Me.Panel11.Location = New System.Drawing.Point(0, 36)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1280, 297)
        Me.Panel11.TabIndex = 1430
        '
        'sNo
        '
        Me.sNo.Enabled = False
        Me.sNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sNo.FormatString = "N0"
        Me.sNo.FormattingEnabled = True
        Me.sNo.Location = New System.Drawing.Point(611, 71)
        Me.sNo.Name = "sNo"
        Me.sNo.Size = New System.Drawing.Size(61, 24)
        Me.sNo.TabIndex = 9050
        Me.sNo.Text = "0"
        Me.sNo.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.Location = New System.Drawing.Point(502, 74)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(107, 16)
        Me.Label57.TabIndex = 9049
        Me.Label57.Text = "Sale Sauda No."
        Me.Label57.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Label56)
        Me.Panel8.Controls.Add(Me.fRec)
        Me.Panel8.Controls.Add(Me.Label33)
        Me.Panel8.Controls.Add(Me.crem)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.supPla)
        Me.Panel8.Controls.Add(Me.Label71)
        Me.Panel8.Controls.Add(Me.shipTo)
        Me.Panel8.Controls.Add(Me.supDat)
        Me.Panel8.Controls.Add(Me.Label68)
        Me.Panel8.Controls.Add(Me.Label65)
        Me.Panel8.Controls.Add(Me.tno)
        Me.Panel8.Controls.Add(Me.updat)
        Me.Panel8.Controls.Add(Me.tmod)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Location = New System.Drawing.Point(697, 7)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(472, 136)
        Me.Panel8.TabIndex = 9048
        Me.Panel8.Visible = False
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(299, 7)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(169, 28)
        Me.Label56.TabIndex = 8002
        Me.Label56.Text = "Freight Received from Owner" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vehicle (for Credit Sale only)"
        '
        'fRec
        '
        Me.fRec.Enabled = False
        Me.fRec.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fRec.ForeColor = System.Drawing.Color.Red
        Me.fRec.Location = New System.Drawing.Point(301, 38)
        Me.fRec.Name = "fRec"
        Me.fRec.Size = New System.Drawing.Size(70, 22)
        Me.fRec.TabIndex = 8001
        Me.fRec.Text = "0"
        Me.fRec.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(306, 72)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(65, 16)
        Me.Label33.TabIndex = 5051
        Me.Label33.Text = "Remark :"
        '
        'crem
        '
        Me.crem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crem.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.crem.Location = New System.Drawing.Point(302, 95)
        Me.crem.Multiline = True
        Me.crem.Name = "crem"
        Me.crem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.crem.Size = New System.Drawing.Size(159, 35)
        Me.crem.TabIndex = 5050
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(40, 108)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 15)
        Me.Label1.TabIndex = 5044
        Me.Label1.Text = "Shipped to:"
        '
        'supPla
        '
        Me.supPla.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.supPla.FormatString = "N0"
        Me.supPla.FormattingEnabled = True
        Me.supPla.Location = New System.Drawing.Point(164, 78)
        Me.supPla.Name = "supPla"
        Me.supPla.Size = New System.Drawing.Size(117, 21)
        Me.supPla.TabIndex = 5043
        Me.supPla.Text = "Greenfield, Eastdale"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.Location = New System.Drawing.Point(40, 81)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(118, 15)
        Me.Label71.TabIndex = 5042
        Me.Label71.Text = "Place of Supply : "
        '
        'shipTo
        '
        Me.shipTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shipTo.FormatString = "N0"
        Me.shipTo.FormattingEnabled = True
        Me.shipTo.Location = New System.Drawing.Point(164, 107)
        Me.shipTo.Name = "shipTo"
        Me.shipTo.Size = New System.Drawing.Size(117, 23)
        Me.shipTo.TabIndex = 5045
        '
        'supDat
        '
        Me.supDat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.supDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.supDat.Location = New System.Drawing.Point(164, 52)
        Me.supDat.Name = "supDat"
        Me.supDat.Size = New System.Drawing.Size(95, 21)
        Me.supDat.TabIndex = 5041
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(37, 56)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(108, 15)
        Me.Label68.TabIndex = 5039
        Me.Label68.Text = "Date of Supply :"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(38, 31)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(121, 15)
        Me.Label65.TabIndex = 5037
        Me.Label65.Text = "Vehicle Number : "
        '
        'tno
        '
        Me.tno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tno.FormatString = "N0"
        Me.tno.FormattingEnabled = True
        Me.tno.Location = New System.Drawing.Point(164, 26)
        Me.tno.Name = "tno"
        Me.tno.Size = New System.Drawing.Size(117, 23)
        Me.tno.TabIndex = 106
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.updat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(395, 43)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(66, 42)
        Me.updat.TabIndex = 3013
        Me.updat.Text = "Update Items"
        Me.updat.UseVisualStyleBackColor = False
        '
        'tmod
        '
        Me.tmod.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tmod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmod.Location = New System.Drawing.Point(164, 2)
        Me.tmod.Name = "tmod"
        Me.tmod.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tmod.Size = New System.Drawing.Size(117, 21)
        Me.tmod.TabIndex = 108
        Me.tmod.Text = "By Road"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(5, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 15)
        Me.Label10.TabIndex = 1421
        Me.Label10.Text = "Transportation Mode :"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1189, 221)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 62)
        Me.Button1.TabIndex = 5049
        Me.Button1.Text = "Print" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Invoice"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LA1
        '
        Me.LA1.AutoSize = True
        Me.LA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LA1.Location = New System.Drawing.Point(187, 13)
        Me.LA1.Name = "LA1"
        Me.LA1.Size = New System.Drawing.Size(38, 13)
        Me.LA1.TabIndex = 5048
        Me.LA1.Text = "GALRERIO"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel7.Controls.Add(Me.fAmt)
        Me.Panel7.Controls.Add(Me.rOff)
        Me.Panel7.Controls.Add(Me.Label45)
        Me.Panel7.Controls.Add(Me.Label28)
        Me.Panel7.Location = New System.Drawing.Point(739, 217)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(245, 69)
        Me.Panel7.TabIndex = 9047
        '
        'fAmt
        '
        Me.fAmt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fAmt.Location = New System.Drawing.Point(120, 38)
        Me.fAmt.Name = "fAmt"
        Me.fAmt.Size = New System.Drawing.Size(110, 22)
        Me.fAmt.TabIndex = 880
        '
        'rOff
        '
        Me.rOff.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rOff.Location = New System.Drawing.Point(120, 7)
        Me.rOff.Name = "rOff"
        Me.rOff.Size = New System.Drawing.Size(110, 22)
        Me.rOff.TabIndex = 870
        Me.rOff.Text = "0"
        Me.rOff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(10, 40)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(70, 18)
        Me.Label45.TabIndex = 3016
        Me.Label45.Text = "Net Amt. "
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 13)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 16)
        Me.Label28.TabIndex = 5048
        Me.Label28.Text = "Round off"
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.Controls.Add(Me.sless)
        Me.Panel5.Controls.Add(Me.Label69)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.net)
        Me.Panel5.Location = New System.Drawing.Point(739, 150)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(245, 60)
        Me.Panel5.TabIndex = 5046
        '
        'sless
        '
        Me.sless.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sless.Location = New System.Drawing.Point(13, 25)
        Me.sless.Name = "sless"
        Me.sless.Size = New System.Drawing.Size(70, 22)
        Me.sless.TabIndex = 8000
        Me.sless.Text = "0"
        Me.sless.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(10, 7)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(95, 16)
        Me.Label69.TabIndex = 3114
        Me.Label69.Text = "Discount Amt."
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(111, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 16)
        Me.Label23.TabIndex = 1427
        Me.Label23.Text = "Grand Amt. "
        '
        'net
        '
        Me.net.BackColor = System.Drawing.Color.White
        Me.net.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.net.Location = New System.Drawing.Point(113, 25)
        Me.net.Name = "net"
        Me.net.Size = New System.Drawing.Size(88, 22)
        Me.net.TabIndex = 8010
        Me.net.Text = "0"
        Me.net.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gstNo
        '
        Me.gstNo.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gstNo.FormatString = "N0"
        Me.gstNo.FormattingEnabled = True
        Me.gstNo.Location = New System.Drawing.Point(220, 102)
        Me.gstNo.Name = "gstNo"
        Me.gstNo.Size = New System.Drawing.Size(241, 22)
        Me.gstNo.TabIndex = 5036
        Me.gstNo.Visible = False
        '
        'code
        '
        Me.code.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.code.FormatString = "N0"
        Me.code.FormattingEnabled = True
        Me.code.Location = New System.Drawing.Point(410, 75)
        Me.code.Name = "code"
        Me.code.Size = New System.Drawing.Size(51, 22)
        Me.code.TabIndex = 5035
        Me.code.Text = "19"
        Me.code.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(367, 77)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(40, 15)
        Me.Label67.TabIndex = 5034
        Me.Label67.Text = "Code"
        Me.Label67.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Controls.Add(Me.CGSTamt)
        Me.Panel4.Controls.Add(Me.Label41)
        Me.Panel4.Controls.Add(Me.SGSTamt)
        Me.Panel4.Controls.Add(Me.ttax)
        Me.Panel4.Controls.Add(Me.CGSTrat)
        Me.Panel4.Controls.Add(Me.Label62)
        Me.Panel4.Controls.Add(Me.Label63)
        Me.Panel4.Controls.Add(Me.SGSTrat)
        Me.Panel4.Location = New System.Drawing.Point(999, 150)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(170, 136)
        Me.Panel4.TabIndex = 309
        Me.Panel4.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(29, 93)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(64, 15)
        Me.Label36.TabIndex = 5119
        Me.Label36.Text = "Total Tax="
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(4, 62)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(38, 15)
        Me.Label39.TabIndex = 5116
        Me.Label39.Text = "SGST"
        '
        'CGSTamt
        '
        Me.CGSTamt.BackColor = System.Drawing.Color.White
        Me.CGSTamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGSTamt.Location = New System.Drawing.Point(93, 26)
        Me.CGSTamt.Name = "CGSTamt"
        Me.CGSTamt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CGSTamt.Size = New System.Drawing.Size(66, 20)
        Me.CGSTamt.TabIndex = 8030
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
        'SGSTamt
        '
        Me.SGSTamt.BackColor = System.Drawing.Color.White
        Me.SGSTamt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SGSTamt.Location = New System.Drawing.Point(93, 60)
        Me.SGSTamt.Name = "SGSTamt"
        Me.SGSTamt.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SGSTamt.Size = New System.Drawing.Size(66, 20)
        Me.SGSTamt.TabIndex = 8050
        Me.SGSTamt.Text = "0"
        '
        'ttax
        '
        Me.ttax.BackColor = System.Drawing.Color.White
        Me.ttax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ttax.Location = New System.Drawing.Point(97, 88)
        Me.ttax.Name = "ttax"
        Me.ttax.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ttax.Size = New System.Drawing.Size(66, 20)
        Me.ttax.TabIndex = 8060
        Me.ttax.Text = "0"
        '
        'CGSTrat
        '
        Me.CGSTrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CGSTrat.Location = New System.Drawing.Point(46, 26)
        Me.CGSTrat.Name = "CGSTrat"
        Me.CGSTrat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CGSTrat.Size = New System.Drawing.Size(41, 20)
        Me.CGSTrat.TabIndex = 8020
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(115, 6)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(36, 15)
        Me.Label62.TabIndex = 5115
        Me.Label62.Text = "Amt :"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.Location = New System.Drawing.Point(4, 28)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(38, 15)
        Me.Label63.TabIndex = 5113
        Me.Label63.Text = "CGST" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'SGSTrat
        '
        Me.SGSTrat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SGSTrat.Location = New System.Drawing.Point(46, 60)
        Me.SGSTrat.Name = "SGSTrat"
        Me.SGSTrat.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SGSTrat.Size = New System.Drawing.Size(39, 20)
        Me.SGSTrat.TabIndex = 8040
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(93, 76)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(122, 15)
        Me.Label58.TabIndex = 5033
        Me.Label58.Text = "Buyer State Name"
        Me.Label58.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Lime
        Me.Button5.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(505, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(109, 23)
        Me.Button5.TabIndex = 5027
        Me.Button5.Text = "Create  Ledger"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'bNam
        '
        Me.bNam.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bNam.FormatString = "N0"
        Me.bNam.FormattingEnabled = True
        Me.bNam.Location = New System.Drawing.Point(222, 40)
        Me.bNam.Name = "bNam"
        Me.bNam.Size = New System.Drawing.Size(239, 22)
        Me.bNam.TabIndex = 5030
        '
        'saveMaster
        '
        Me.saveMaster.BackColor = System.Drawing.Color.Lime
        Me.saveMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveMaster.Location = New System.Drawing.Point(499, 102)
        Me.saveMaster.Name = "saveMaster"
        Me.saveMaster.Size = New System.Drawing.Size(106, 47)
        Me.saveMaster.TabIndex = 3014
        Me.saveMaster.Text = "Save Invoice"
        Me.saveMaster.UseVisualStyleBackColor = False
        '
        'cDELETE
        '
        Me.cDELETE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cDELETE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cDELETE.Location = New System.Drawing.Point(614, 102)
        Me.cDELETE.Name = "cDELETE"
        Me.cDELETE.Size = New System.Drawing.Size(77, 47)
        Me.cDELETE.TabIndex = 43
        Me.cDELETE.Text = "Delete" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Invoice"
        Me.cDELETE.UseVisualStyleBackColor = False
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd22.Location = New System.Drawing.Point(16, 51)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(105, 17)
        Me.rd22.TabIndex = 2385
        Me.rd22.Text = "NEFT / RTGS"
        Me.rd22.UseVisualStyleBackColor = True
        '
        'cdat
        '
        Me.cdat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.cdat.Location = New System.Drawing.Point(508, 11)
        Me.cdat.Name = "cdat"
        Me.cdat.Size = New System.Drawing.Size(120, 21)
        Me.cdat.TabIndex = 9
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd11.Location = New System.Drawing.Point(16, 20)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(61, 20)
        Me.rd11.TabIndex = 2369
        Me.rd11.Text = "Cash"
        Me.rd11.UseVisualStyleBackColor = True
        '
        'rd33
        '
        Me.rd33.AutoSize = True
        Me.rd33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd33.Location = New System.Drawing.Point(16, 84)
        Me.rd33.Name = "rd33"
        Me.rd33.Size = New System.Drawing.Size(67, 20)
        Me.rd33.TabIndex = 2371
        Me.rd33.Text = "Credit"
        Me.rd33.UseVisualStyleBackColor = True
        '
        'pur_gb1
        '
        Me.pur_gb1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pur_gb1.Controls.Add(Me.sTy)
        Me.pur_gb1.Controls.Add(Me.sBag)
        Me.pur_gb1.Controls.Add(Me.Label22)
        Me.pur_gb1.Controls.Add(Me.Label66)
        Me.pur_gb1.Controls.Add(Me.Label47)
        Me.pur_gb1.Controls.Add(Me.samt)
        Me.pur_gb1.Controls.Add(Me.srat)
        Me.pur_gb1.Controls.Add(Me.Label14)
        Me.pur_gb1.Controls.Add(Me.comm)
        Me.pur_gb1.Controls.Add(Me.Label38)
        Me.pur_gb1.Controls.Add(Me.sqt)
        Me.pur_gb1.Controls.Add(Me.hsn)
        Me.pur_gb1.Controls.Add(Me.Label5)
        Me.pur_gb1.Controls.Add(Me.Label6)
        Me.pur_gb1.Controls.Add(Me.delete_item)
        Me.pur_gb1.Controls.Add(Me.bsave_1)
        Me.pur_gb1.Location = New System.Drawing.Point(-1, 170)
        Me.pur_gb1.Name = "pur_gb1"
        Me.pur_gb1.Size = New System.Drawing.Size(723, 116)
        Me.pur_gb1.TabIndex = 1444
        Me.pur_gb1.TabStop = False
        Me.pur_gb1.Visible = False
        '
        'sTy
        '
        Me.sTy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sTy.FormatString = "N0"
        Me.sTy.FormattingEnabled = True
        Me.sTy.Items.AddRange(New Object() {"Kg", "Pcs"})
        Me.sTy.Location = New System.Drawing.Point(181, 47)
        Me.sTy.Name = "sTy"
        Me.sTy.Size = New System.Drawing.Size(52, 24)
        Me.sTy.TabIndex = 3114
        '
        'sBag
        '
        Me.sBag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBag.ForeColor = System.Drawing.Color.Red
        Me.sBag.Location = New System.Drawing.Point(246, 49)
        Me.sBag.Name = "sBag"
        Me.sBag.Size = New System.Drawing.Size(67, 22)
        Me.sBag.TabIndex = 815
        Me.sBag.Text = "1"
        Me.sBag.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(186, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(33, 16)
        Me.Label22.TabIndex = 3113
        Me.Label22.Text = "Unit"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(243, 25)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(70, 16)
        Me.Label66.TabIndex = 3111
        Me.Label66.Text = "No of Bag"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(510, 12)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(83, 32)
        Me.Label47.TabIndex = 3020
        Me.Label47.Text = "Amt. Before" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Discount"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'samt
        '
        Me.samt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.samt.Location = New System.Drawing.Point(508, 47)
        Me.samt.Name = "samt"
        Me.samt.Size = New System.Drawing.Size(90, 22)
        Me.samt.TabIndex = 830
        Me.samt.Text = "0"
        Me.samt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'srat
        '
        Me.srat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.srat.Location = New System.Drawing.Point(429, 48)
        Me.srat.Name = "srat"
        Me.srat.Size = New System.Drawing.Size(65, 22)
        Me.srat.TabIndex = 825
        Me.srat.Text = "0"
        Me.srat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(426, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 16)
        Me.Label14.TabIndex = 1421
        Me.Label14.Text = "Rate/Unit"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'comm
        '
        Me.comm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm.FormatString = "N0"
        Me.comm.FormattingEnabled = True
        Me.comm.Items.AddRange(New Object() {"WHEAT", "JUTE_WHEAT_BAG", "PP_WHEAT_BAG"})
        Me.comm.Location = New System.Drawing.Point(10, 48)
        Me.comm.Name = "comm"
        Me.comm.Size = New System.Drawing.Size(156, 22)
        Me.comm.TabIndex = 800
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(14, 28)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(78, 16)
        Me.Label38.TabIndex = 231
        Me.Label38.Text = "Commodity : "
        '
        'sqt
        '
        Me.sqt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sqt.Location = New System.Drawing.Point(338, 49)
        Me.sqt.Name = "sqt"
        Me.sqt.Size = New System.Drawing.Size(65, 22)
        Me.sqt.TabIndex = 820
        Me.sqt.Text = "0"
        Me.sqt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'hsn
        '
        Me.hsn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hsn.Location = New System.Drawing.Point(133, 90)
        Me.hsn.Name = "hsn"
        Me.hsn.Size = New System.Drawing.Size(88, 20)
        Me.hsn.TabIndex = 805
        Me.hsn.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(151, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 16)
        Me.Label5.TabIndex = 1417
        Me.Label5.Text = "HSN Code"
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(335, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 16)
        Me.Label6.TabIndex = 1418
        Me.Label6.Text = "Quantity"
        '
        'delete_item
        '
        Me.delete_item.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.delete_item.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.delete_item.Location = New System.Drawing.Point(612, 77)
        Me.delete_item.Name = "delete_item"
        Me.delete_item.Size = New System.Drawing.Size(91, 30)
        Me.delete_item.TabIndex = 56
        Me.delete_item.Text = " Delete Item"
        Me.delete_item.UseVisualStyleBackColor = False
        '
        'bsave_1
        '
        Me.bsave_1.BackColor = System.Drawing.Color.Lime
        Me.bsave_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bsave_1.Location = New System.Drawing.Point(612, 39)
        Me.bsave_1.Name = "bsave_1"
        Me.bsave_1.Size = New System.Drawing.Size(91, 30)
        Me.bsave_1.TabIndex = 832
        Me.bsave_1.Text = "Save Item"
        Me.bsave_1.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(97, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(123, 16)
        Me.Label15.TabIndex = 1453
        Me.Label15.Text = "Buyer GSTIN/UIN :"
        Me.Label15.Visible = False
        '
        'bAdd
        '
        Me.bAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.bAdd.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bAdd.Location = New System.Drawing.Point(222, 133)
        Me.bAdd.Multiline = True
        Me.bAdd.Name = "bAdd"
        Me.bAdd.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.bAdd.Size = New System.Drawing.Size(155, 31)
        Me.bAdd.TabIndex = 108
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(154, 133)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 16)
        Me.Label8.TabIndex = 1441
        Me.Label8.Text = "Address :"
        '
        'state
        '
        Me.state.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.state.FormatString = "N0"
        Me.state.FormattingEnabled = True
        Me.state.Location = New System.Drawing.Point(219, 73)
        Me.state.Name = "state"
        Me.state.Size = New System.Drawing.Size(139, 22)
        Me.state.TabIndex = 103
        Me.state.Text = "West Bengal"
        Me.state.Visible = False
        '
        'finalS
        '
        Me.finalS.BackColor = System.Drawing.Color.Lime
        Me.finalS.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.finalS.Location = New System.Drawing.Point(1190, 146)
        Me.finalS.Name = "finalS"
        Me.finalS.Size = New System.Drawing.Size(76, 50)
        Me.finalS.TabIndex = 8100
        Me.finalS.Text = "Finalize" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Invoice"
        Me.finalS.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial Narrow", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(124, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(92, 20)
        Me.Label9.TabIndex = 1440
        Me.Label9.Text = "Buyer Name :"
        '
        'upMemo
        '
        Me.upMemo.Location = New System.Drawing.Point(367, 8)
        Me.upMemo.Name = "upMemo"
        Me.upMemo.Size = New System.Drawing.Size(21, 23)
        Me.upMemo.TabIndex = 1412
        Me.upMemo.Text = ">"
        Me.upMemo.UseVisualStyleBackColor = True
        '
        'downMemo
        '
        Me.downMemo.Location = New System.Drawing.Point(340, 8)
        Me.downMemo.Name = "downMemo"
        Me.downMemo.Size = New System.Drawing.Size(21, 23)
        Me.downMemo.TabIndex = 1411
        Me.downMemo.Text = "<"
        Me.downMemo.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(407, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 16)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Invoice Date :"
        '
        'cNo
        '
        Me.cNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cNo.FormatString = "N0"
        Me.cNo.FormattingEnabled = True
        Me.cNo.Location = New System.Drawing.Point(273, 7)
        Me.cNo.Name = "cNo"
        Me.cNo.Size = New System.Drawing.Size(59, 24)
        Me.cNo.TabIndex = 100
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(108, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(79, 16)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Invoice No:"
        '
        'totPeri
        '
        Me.totPeri.BackColor = System.Drawing.Color.Yellow
        Me.totPeri.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totPeri.Location = New System.Drawing.Point(729, 471)
        Me.totPeri.Name = "totPeri"
        Me.totPeri.Size = New System.Drawing.Size(74, 32)
        Me.totPeri.TabIndex = 433
        Me.totPeri.Text = "Total Sale in the Period"
        Me.totPeri.UseVisualStyleBackColor = False
        Me.totPeri.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(809, 471)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(82, 29)
        Me.Button2.TabIndex = 1393
        Me.Button2.Text = "All Memo"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(321, 350)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(48, 21)
        Me.vno.TabIndex = 1773
        Me.vno.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Enabled = False
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(235, 351)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(85, 16)
        Me.Label25.TabIndex = 1774
        Me.Label25.Text = "Voucher No."
        '
        'PanelBankto
        '
        Me.PanelBankto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PanelBankto.Controls.Add(Me.Label46)
        Me.PanelBankto.Controls.Add(Me.toBan)
        Me.PanelBankto.Controls.Add(Me.idno)
        Me.PanelBankto.Controls.Add(Me.ComboBox1)
        Me.PanelBankto.Controls.Add(Me.Label48)
        Me.PanelBankto.Controls.Add(Me.toAcno)
        Me.PanelBankto.Controls.Add(Me.Label51)
        Me.PanelBankto.Controls.Add(Me.Label52)
        Me.PanelBankto.Controls.Add(Me.lna)
        Me.PanelBankto.Controls.Add(Me.Label29)
        Me.PanelBankto.Location = New System.Drawing.Point(12, 382)
        Me.PanelBankto.Name = "PanelBankto"
        Me.PanelBankto.Size = New System.Drawing.Size(646, 88)
        Me.PanelBankto.TabIndex = 3015
        Me.PanelBankto.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(12, 61)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(61, 16)
        Me.Label46.TabIndex = 1473
        Me.Label46.Text = "Bank ID."
        '
        'toBan
        '
        Me.toBan.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBan.FormatString = "N0"
        Me.toBan.FormattingEnabled = True
        Me.toBan.Location = New System.Drawing.Point(17, 31)
        Me.toBan.Name = "toBan"
        Me.toBan.Size = New System.Drawing.Size(145, 20)
        Me.toBan.TabIndex = 1428
        '
        'idno
        '
        Me.idno.Enabled = False
        Me.idno.FormattingEnabled = True
        Me.idno.Location = New System.Drawing.Point(86, 57)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(76, 21)
        Me.idno.TabIndex = 1472
        Me.idno.Text = "0"
        '
        'ComboBox1
        '
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.FormatString = "N0"
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(794, 51)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(128, 23)
        Me.ComboBox1.TabIndex = 1780
        Me.ComboBox1.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(793, 29)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(103, 15)
        Me.Label48.TabIndex = 1779
        Me.Label48.Text = "Ledger Group :"
        Me.Label48.Visible = False
        '
        'toAcno
        '
        Me.toAcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toAcno.FormatString = "N0"
        Me.toAcno.FormattingEnabled = True
        Me.toAcno.Location = New System.Drawing.Point(172, 29)
        Me.toAcno.Name = "toAcno"
        Me.toAcno.Size = New System.Drawing.Size(137, 21)
        Me.toAcno.TabIndex = 1430
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.Location = New System.Drawing.Point(15, 10)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(155, 16)
        Me.Label51.TabIndex = 1429
        Me.Label51.Text = "Deposit To Bank Name:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.Location = New System.Drawing.Point(177, 9)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(53, 16)
        Me.Label52.TabIndex = 1431
        Me.Label52.Text = "A/c No."
        '
        'lna
        '
        Me.lna.Enabled = False
        Me.lna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(326, 29)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(268, 23)
        Me.lna.TabIndex = 2376
        Me.lna.Text = "Cash"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Enabled = False
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(329, 10)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(91, 15)
        Me.Label29.TabIndex = 2375
        Me.Label29.Text = "To  Ledgers :"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.Location = New System.Drawing.Point(69, 554)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(97, 16)
        Me.Label50.TabIndex = 1465
        Me.Label50.Text = "Account Type:"
        Me.Label50.Visible = False
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd2.Location = New System.Drawing.Point(226, 571)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(51, 20)
        Me.rd2.TabIndex = 1464
        Me.rd2.TabStop = True
        Me.rd2.Text = "C/A"
        Me.rd2.UseVisualStyleBackColor = True
        Me.rd2.Visible = False
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd1.Location = New System.Drawing.Point(172, 570)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(48, 20)
        Me.rd1.TabIndex = 1463
        Me.rd1.TabStop = True
        Me.rd1.Text = "OD"
        Me.rd1.UseVisualStyleBackColor = True
        Me.rd1.Visible = False
        '
        'bal
        '
        Me.bal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bal.Location = New System.Drawing.Point(318, 568)
        Me.bal.Name = "bal"
        Me.bal.Size = New System.Drawing.Size(119, 22)
        Me.bal.TabIndex = 1435
        Me.bal.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(190, 515)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(115, 16)
        Me.Label53.TabIndex = 1432
        Me.Label53.Text = "Current Balance:"
        Me.Label53.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.Location = New System.Drawing.Point(190, 548)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(218, 16)
        Me.Label55.TabIndex = 1434
        Me.Label55.Text = "After Clearance, Balance will be:"
        Me.Label55.Visible = False
        '
        'toBal
        '
        Me.toBal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBal.Location = New System.Drawing.Point(316, 514)
        Me.toBal.Name = "toBal"
        Me.toBal.Size = New System.Drawing.Size(121, 22)
        Me.toBal.TabIndex = 1433
        Me.toBal.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button10)
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.comm1)
        Me.Panel3.Controls.Add(Me.totType)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.totSeller)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Location = New System.Drawing.Point(697, 334)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(561, 136)
        Me.Panel3.TabIndex = 2348
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Yellow
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(404, 41)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(126, 24)
        Me.Button10.TabIndex = 5053
        Me.Button10.Text = "GST Based"
        Me.Button10.UseVisualStyleBackColor = False
        Me.Button10.Visible = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Yellow
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(260, 44)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(131, 26)
        Me.Button8.TabIndex = 5052
        Me.Button8.Text = "Periodic"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(260, 14)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(131, 26)
        Me.Button3.TabIndex = 5051
        Me.Button3.Text = "All Invoice"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Cyan
        Me.Button6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(401, 12)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(129, 26)
        Me.Button6.TabIndex = 5047
        Me.Button6.Text = "GST Bills"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(10, 94)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 15)
        Me.Label17.TabIndex = 1421
        Me.Label17.Text = "Commodity : "
        '
        'comm1
        '
        Me.comm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comm1.FormatString = "N0"
        Me.comm1.FormattingEnabled = True
        Me.comm1.Items.AddRange(New Object() {"WHEAT", "JUTE_WHEAT_BAG", "PP_WHEAT_BAG"})
        Me.comm1.Location = New System.Drawing.Point(105, 90)
        Me.comm1.Name = "comm1"
        Me.comm1.Size = New System.Drawing.Size(106, 21)
        Me.comm1.TabIndex = 1422
        '
        'totType
        '
        Me.totType.BackColor = System.Drawing.Color.Yellow
        Me.totType.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totType.Location = New System.Drawing.Point(404, 97)
        Me.totType.Name = "totType"
        Me.totType.Size = New System.Drawing.Size(126, 27)
        Me.totType.TabIndex = 432
        Me.totType.Text = "Commodity Based"
        Me.totType.UseVisualStyleBackColor = False
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(105, 54)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 10
        '
        'totSeller
        '
        Me.totSeller.BackColor = System.Drawing.Color.Yellow
        Me.totSeller.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totSeller.Location = New System.Drawing.Point(404, 70)
        Me.totSeller.Name = "totSeller"
        Me.totSeller.Size = New System.Drawing.Size(126, 24)
        Me.totSeller.TabIndex = 431
        Me.totSeller.Text = "Buyer Based"
        Me.totSeller.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(24, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 15)
        Me.Label2.TabIndex = 77
        Me.Label2.Text = "Start Date:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(29, 56)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 15)
        Me.Label16.TabIndex = 77
        Me.Label16.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(105, 22)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 9
        '
        'newPrint
        '
        Me.newPrint.BackColor = System.Drawing.Color.Cyan
        Me.newPrint.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newPrint.Location = New System.Drawing.Point(706, 521)
        Me.newPrint.Name = "newPrint"
        Me.newPrint.Size = New System.Drawing.Size(131, 43)
        Me.newPrint.TabIndex = 5050
        Me.newPrint.Text = "Print Party Ledger"
        Me.newPrint.UseVisualStyleBackColor = False
        Me.newPrint.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(1041, 535)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(129, 24)
        Me.Button4.TabIndex = 5049
        Me.Button4.Text = "Periodic Dues"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(876, 533)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(73, 26)
        Me.Button7.TabIndex = 5048
        Me.Button7.Text = "Details"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'BillSumm
        '
        Me.BillSumm.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BillSumm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BillSumm.Location = New System.Drawing.Point(956, 533)
        Me.BillSumm.Name = "BillSumm"
        Me.BillSumm.Size = New System.Drawing.Size(66, 25)
        Me.BillSumm.TabIndex = 322
        Me.BillSumm.Text = "Summary"
        Me.BillSumm.UseVisualStyleBackColor = False
        Me.BillSumm.Visible = False
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Yellow
        Me.cnew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(305, 5)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(83, 26)
        Me.cnew.TabIndex = 246
        Me.cnew.Text = "New Invoice"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'lessRat
        '
        Me.lessRat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lessRat.Location = New System.Drawing.Point(1059, 663)
        Me.lessRat.Name = "lessRat"
        Me.lessRat.Size = New System.Drawing.Size(61, 22)
        Me.lessRat.TabIndex = 3100
        Me.lessRat.Text = "0"
        Me.lessRat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lessRat.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.Location = New System.Drawing.Point(1063, 641)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(50, 16)
        Me.Label49.TabIndex = 3022
        Me.Label49.Text = "% Less"
        Me.Label49.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1127, 643)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 16)
        Me.Label19.TabIndex = 1425
        Me.Label19.Text = "Less Amount"
        Me.Label19.Visible = False
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Cyan
        Me.creaSunCr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(300, 596)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(180, 23)
        Me.creaSunCr.TabIndex = 2380
        Me.creaSunCr.Text = "Create Buyer Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        Me.creaSunCr.Visible = False
        '
        'PanBran
        '
        Me.PanBran.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PanBran.Controls.Add(Me.UpdateBran)
        Me.PanBran.Controls.Add(Me.foil)
        Me.PanBran.Controls.Add(Me.Label18)
        Me.PanBran.Controls.Add(Me.net1)
        Me.PanBran.Controls.Add(Me.Label43)
        Me.PanBran.Controls.Add(Me.ffaR)
        Me.PanBran.Controls.Add(Me.Label42)
        Me.PanBran.Controls.Add(Me.oilR)
        Me.PanBran.Controls.Add(Me.Label40)
        Me.PanBran.Controls.Add(Me.oilP)
        Me.PanBran.Controls.Add(Me.Label37)
        Me.PanBran.Controls.Add(Me.ffa)
        Me.PanBran.Controls.Add(Me.oil)
        Me.PanBran.Controls.Add(Me.Label35)
        Me.PanBran.Controls.Add(Me.Label34)
        Me.PanBran.Controls.Add(Me.brQ)
        Me.PanBran.Controls.Add(Me.Label30)
        Me.PanBran.Location = New System.Drawing.Point(583, 577)
        Me.PanBran.Name = "PanBran"
        Me.PanBran.Size = New System.Drawing.Size(439, 115)
        Me.PanBran.TabIndex = 2364
        Me.PanBran.Visible = False
        '
        'UpdateBran
        '
        Me.UpdateBran.BackColor = System.Drawing.Color.Yellow
        Me.UpdateBran.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateBran.Location = New System.Drawing.Point(371, 9)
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
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(84, 16)
        Me.Label18.TabIndex = 3017
        Me.Label18.Text = "Final Oil % :"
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
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(194, 37)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(91, 16)
        Me.Label40.TabIndex = 1430
        Me.Label40.Text = "Oil Rebate(-):"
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
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(5, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(134, 16)
        Me.Label30.TabIndex = 1422
        Me.Label30.Text = "Bran TR  Wt. in MT.:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(596, 616)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(64, 15)
        Me.Label44.TabIndex = 5119
        Me.Label44.Text = "Total Tax="
        Me.Label44.Visible = False
        '
        'lnagrp
        '
        Me.lnagrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnagrp.FormatString = "N0"
        Me.lnagrp.FormattingEnabled = True
        Me.lnagrp.Location = New System.Drawing.Point(26, 603)
        Me.lnagrp.Name = "lnagrp"
        Me.lnagrp.Size = New System.Drawing.Size(152, 23)
        Me.lnagrp.TabIndex = 2378
        Me.lnagrp.Text = "Cash & Bank Balances"
        Me.lnagrp.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(25, 585)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(103, 15)
        Me.Label27.TabIndex = 2377
        Me.Label27.Text = "Ledger Group :"
        Me.Label27.Visible = False
        '
        'showAll
        '
        Me.showAll.BackColor = System.Drawing.Color.Cyan
        Me.showAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showAll.Location = New System.Drawing.Point(983, 593)
        Me.showAll.Name = "showAll"
        Me.showAll.Size = New System.Drawing.Size(131, 26)
        Me.showAll.TabIndex = 2374
        Me.showAll.Text = "Show ALL Ledgers"
        Me.showAll.UseVisualStyleBackColor = False
        Me.showAll.Visible = False
        '
        'rd44
        '
        Me.rd44.AutoSize = True
        Me.rd44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd44.Location = New System.Drawing.Point(414, 630)
        Me.rd44.Name = "rd44"
        Me.rd44.Size = New System.Drawing.Size(84, 20)
        Me.rd44.TabIndex = 2372
        Me.rd44.Text = "Transfer"
        Me.rd44.UseVisualStyleBackColor = True
        Me.rd44.Visible = False
        '
        'tTy
        '
        Me.tTy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tTy.FormatString = "N0"
        Me.tTy.FormattingEnabled = True
        Me.tTy.Items.AddRange(New Object() {"Cash", "Cheque"})
        Me.tTy.Location = New System.Drawing.Point(307, 625)
        Me.tTy.Name = "tTy"
        Me.tTy.Size = New System.Drawing.Size(88, 23)
        Me.tTy.TabIndex = 2357
        Me.tTy.Text = "Cash"
        Me.tTy.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(190, 630)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(123, 16)
        Me.Label26.TabIndex = 2358
        Me.Label26.Text = "Transaction Type :"
        Me.Label26.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Location = New System.Drawing.Point(30, 663)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(323, 36)
        Me.Panel2.TabIndex = 2349
        Me.Panel2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 16)
        Me.Label3.TabIndex = 1778
        Me.Label3.Text = "Debit / Credit :"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(205, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 16)
        Me.Label24.TabIndex = 1776
        Me.Label24.Text = "Voucher Type:"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel6.Controls.Add(Me.SAVE)
        Me.Panel6.Location = New System.Drawing.Point(477, 513)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(183, 89)
        Me.Panel6.TabIndex = 1431
        Me.Panel6.Visible = False
        '
        'SAVE
        '
        Me.SAVE.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.SAVE.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SAVE.Location = New System.Drawing.Point(12, 20)
        Me.SAVE.Name = "SAVE"
        Me.SAVE.Size = New System.Drawing.Size(88, 59)
        Me.SAVE.TabIndex = 109
        Me.SAVE.Text = "Save Memo"
        Me.SAVE.UseVisualStyleBackColor = False
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(941, 480)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(131, 23)
        Me.exp_excel.TabIndex = 1436
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(2, 510)
        Me.dg1.Name = "dg1"
        Me.dg1.RowHeadersWidth = 31
        Me.dg1.Size = New System.Drawing.Size(1227, 196)
        Me.dg1.TabIndex = 1432
        '
        'totQ
        '
        Me.totQ.Enabled = False
        Me.totQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totQ.Location = New System.Drawing.Point(409, 712)
        Me.totQ.Name = "totQ"
        Me.totQ.Size = New System.Drawing.Size(89, 22)
        Me.totQ.TabIndex = 1442
        Me.totQ.Text = "0"
        Me.totQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(486, 482)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 13)
        Me.Label54.TabIndex = 1434
        Me.Label54.Text = "No. of  Items listed:"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(604, 481)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 1435
        Me.co.Text = "count"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(335, 715)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 16)
        Me.Label11.TabIndex = 1440
        Me.Label11.Text = "Qty in Kg.="
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(557, 715)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(65, 16)
        Me.Label12.TabIndex = 1439
        Me.Label12.Text = "Amount="
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(268, 715)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 16)
        Me.Label13.TabIndex = 1438
        Me.Label13.Text = "TOTAL :"
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.new_inv)
        Me.Panel1.Controls.Add(Me.cnew)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1280, 36)
        Me.Panel1.TabIndex = 1429
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Red
        Me.Label31.Location = New System.Drawing.Point(7, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(262, 24)
        Me.Label31.TabIndex = 223
        Me.Label31.Text = "Sale Others( Without GST )"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(872, 3)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(64, 27)
        Me.Button9.TabIndex = 1311
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(802, 2)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(64, 28)
        Me.new_inv.TabIndex = 37
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'stotAmt
        '
        Me.stotAmt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stotAmt.Location = New System.Drawing.Point(628, 712)
        Me.stotAmt.Name = "stotAmt"
        Me.stotAmt.Size = New System.Drawing.Size(110, 22)
        Me.stotAmt.TabIndex = 1437
        Me.stotAmt.Text = "0"
        Me.stotAmt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(181, 480)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(271, 15)
        Me.Label7.TabIndex = 1445
        Me.Label7.Text = "To Delete Entry Double Click on Any Cell of Row"
        Me.Label7.UseWaitCursor = True
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Location = New System.Drawing.Point(1075, 480)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(154, 24)
        Me.dgSum.TabIndex = 1446
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'gtot
        '
        Me.gtot.Enabled = False
        Me.gtot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gtot.Location = New System.Drawing.Point(564, 349)
        Me.gtot.Name = "gtot"
        Me.gtot.Size = New System.Drawing.Size(94, 22)
        Me.gtot.TabIndex = 5049
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Enabled = False
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(414, 351)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(144, 16)
        Me.Label32.TabIndex = 5120
        Me.Label32.Text = "Amt Before Round off"
        '
        'SaleOthers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1280, 743)
        Me.Controls.Add(Me.newPrint)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.BillSumm)
        Me.Controls.Add(Me.gtot)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.rd44)
        Me.Controls.Add(Me.rd2)
        Me.Controls.Add(Me.tTy)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.totPeri)
        Me.Controls.Add(Me.rd1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.bal)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.lessRat)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.toBal)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.totQ)
        Me.Controls.Add(Me.lnagrp)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.PanBran)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.creaSunCr)
        Me.Controls.Add(Me.PanelBankto)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.showAll)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.stotAmt)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.vno)
        Me.Name = "SaleOthers"
        Me.Text = "Sale Others( Without GST )"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pur_gb1.ResumeLayout(False)
        Me.pur_gb1.PerformLayout()
        Me.PanelBankto.ResumeLayout(False)
        Me.PanelBankto.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanBran.ResumeLayout(False)
        Me.PanBran.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
