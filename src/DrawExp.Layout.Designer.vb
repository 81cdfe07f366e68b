Partial Class DrawExp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dAmt = New System.Windows.Forms.TextBox()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.head = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.save = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.payTo = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ti = New System.Windows.Forms.Label()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.disp = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dele = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lna = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.drcr = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.vty = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rPur = New System.Windows.Forms.RadioButton()
        Me.rPay = New System.Windows.Forms.RadioButton()
        Me.rSal = New System.Windows.Forms.RadioButton()
        Me.rCon = New System.Windows.Forms.RadioButton()
        Me.rRec = New System.Windows.Forms.RadioButton()
        Me.rJou = New System.Windows.Forms.RadioButton()
        Me.rd33 = New System.Windows.Forms.RadioButton()
        Me.PanelBnk = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.idno = New System.Windows.Forms.ComboBox()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.toAcno = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.toBan = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.bal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.toBal = New System.Windows.Forms.TextBox()
        Me.dche = New System.Windows.Forms.TextBox()
        Me.chDat = New System.Windows.Forms.DateTimePicker()
        Me.gNat = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.grp = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.showAll = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.totc = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.totD = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.rema = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.common = New System.Windows.Forms.Panel()
        Me.comAmt = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.comSingle = New System.Windows.Forms.Button()
        Me.comShow = New System.Windows.Forms.Button()
        Me.comNote = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.comNa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.comAdd = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.dDat = New System.Windows.Forms.DateTimePicker()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.PayPrint = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.lnagrp = New System.Windows.Forms.ComboBox()
        Me.cat = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel1.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelBnk.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.common.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(49, 78)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 16)
        Me.Label11.TabIndex = 1730
        Me.Label11.Text = "Date:"
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd22.Location = New System.Drawing.Point(96, 45)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(113, 20)
        Me.rd22.TabIndex = 1768
        Me.rd22.Text = "RTGS/NEFT"
        Me.rd22.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(22, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 16)
        Me.Label14.TabIndex = 1763
        Me.Label14.Text = "Amount :"
        '
        'dAmt
        '
        Me.dAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dAmt.Location = New System.Drawing.Point(96, 112)
        Me.dAmt.Name = "dAmt"
        Me.dAmt.Size = New System.Drawing.Size(113, 22)
        Me.dAmt.TabIndex = 1764
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd11.Location = New System.Drawing.Point(19, 45)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(61, 20)
        Me.rd11.TabIndex = 1767
        Me.rd11.Text = "Cash"
        Me.rd11.UseVisualStyleBackColor = True
        '
        'head
        '
        Me.head.AutoSize = True
        Me.head.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.head.Location = New System.Drawing.Point(252, 8)
        Me.head.Name = "head"
        Me.head.Size = New System.Drawing.Size(93, 16)
        Me.head.TabIndex = 1766
        Me.head.Text = "Pay-Through:"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(720, -1)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(90, 29)
        Me.Button9.TabIndex = 324
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'save
        '
        Me.save.BackColor = System.Drawing.Color.Lime
        Me.save.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save.Location = New System.Drawing.Point(792, 173)
        Me.save.Name = "save"
        Me.save.Size = New System.Drawing.Size(98, 84)
        Me.save.TabIndex = 1735
        Me.save.Text = "Save " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Entry"
        Me.save.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(257, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(137, 16)
        Me.Label6.TabIndex = 1761
        Me.Label6.Text = "Purpose (Category) :"
        '
        'payTo
        '
        Me.payTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.payTo.FormatString = "N0"
        Me.payTo.FormattingEnabled = True
        Me.payTo.Location = New System.Drawing.Point(351, 3)
        Me.payTo.Name = "payTo"
        Me.payTo.Size = New System.Drawing.Size(211, 23)
        Me.payTo.TabIndex = 1757
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.ti)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1370, 34)
        Me.Panel1.TabIndex = 1756
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(622, -1)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(90, 29)
        Me.Button2.TabIndex = 333
        Me.Button2.Text = "Refresh"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ti
        '
        Me.ti.AutoSize = True
        Me.ti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ti.ForeColor = System.Drawing.Color.Red
        Me.ti.Location = New System.Drawing.Point(12, 8)
        Me.ti.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(151, 20)
        Me.ti.TabIndex = 0
        Me.ti.Text = "MILL OWNER A/c"
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Lime
        Me.creaSunCr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(352, 32)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(211, 32)
        Me.creaSunCr.TabIndex = 1738
        Me.creaSunCr.Text = "Create Pay-Through Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        '
        'disp
        '
        Me.disp.BackColor = System.Drawing.Color.Yellow
        Me.disp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disp.Location = New System.Drawing.Point(896, 260)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(98, 41)
        Me.disp.TabIndex = 1749
        Me.disp.Text = "Display" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Under-Ledger"
        Me.disp.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(603, 146)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 15)
        Me.Label5.TabIndex = 1746
        Me.Label5.Text = "Under-Ledger :"
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(6, 476)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1158, 221)
        Me.dg1.TabIndex = 1742
        '
        'dele
        '
        Me.dele.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dele.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dele.Location = New System.Drawing.Point(792, 354)
        Me.dele.Name = "dele"
        Me.dele.Size = New System.Drawing.Size(98, 40)
        Me.dele.TabIndex = 1739
        Me.dele.Text = "Delete  Transaction"
        Me.dele.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Red
        Me.Label12.Location = New System.Drawing.Point(16, 576)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(629, 13)
        Me.Label12.TabIndex = 1769
        Me.Label12.Text = "two operations- if cash, cash-in-hand reduces, expense ledger rises. if cheque, ba" & _
            "nk balance of A/c reduces."
        Me.Label12.Visible = False
        '
        'lna
        '
        Me.lna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(606, 167)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(180, 23)
        Me.lna.TabIndex = 1770
        Me.lna.Text = "MILL OWNER A/c"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(612, 246)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 16)
        Me.Label15.TabIndex = 1774
        Me.Label15.Text = "Voucher No."
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(703, 243)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(83, 21)
        Me.vno.TabIndex = 1773
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.drcr)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.vty)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Location = New System.Drawing.Point(6, 382)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(594, 44)
        Me.Panel2.TabIndex = 1775
        Me.Panel2.Visible = False
        '
        'drcr
        '
        Me.drcr.Enabled = False
        Me.drcr.FormattingEnabled = True
        Me.drcr.Items.AddRange(New Object() {"Dr", "Cr"})
        Me.drcr.Location = New System.Drawing.Point(299, 10)
        Me.drcr.Name = "drcr"
        Me.drcr.Size = New System.Drawing.Size(83, 21)
        Me.drcr.TabIndex = 1777
        Me.drcr.Text = "Cr"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(195, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(99, 16)
        Me.Label17.TabIndex = 1778
        Me.Label17.Text = "Debit / Credit :"
        '
        'vty
        '
        Me.vty.Enabled = False
        Me.vty.FormattingEnabled = True
        Me.vty.Items.AddRange(New Object() {"Payment", "Receipt", "Journal", "Contra", "Sale", "Purchase"})
        Me.vty.Location = New System.Drawing.Point(496, 9)
        Me.vty.Name = "vty"
        Me.vty.Size = New System.Drawing.Size(83, 21)
        Me.vty.TabIndex = 1775
        Me.vty.Text = "Payment"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(390, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(98, 16)
        Me.Label16.TabIndex = 1776
        Me.Label16.Text = "Voucher Type:"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox3.Controls.Add(Me.rPur)
        Me.GroupBox3.Controls.Add(Me.rPay)
        Me.GroupBox3.Controls.Add(Me.rSal)
        Me.GroupBox3.Controls.Add(Me.rCon)
        Me.GroupBox3.Controls.Add(Me.rRec)
        Me.GroupBox3.Controls.Add(Me.rJou)
        Me.GroupBox3.Location = New System.Drawing.Point(680, 524)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(195, 127)
        Me.GroupBox3.TabIndex = 1776
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Voucher Type"
        Me.GroupBox3.Visible = False
        '
        'rPur
        '
        Me.rPur.AutoSize = True
        Me.rPur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rPur.Location = New System.Drawing.Point(99, 93)
        Me.rPur.Name = "rPur"
        Me.rPur.Size = New System.Drawing.Size(91, 20)
        Me.rPur.TabIndex = 162
        Me.rPur.TabStop = True
        Me.rPur.Text = "Purchase"
        Me.rPur.UseVisualStyleBackColor = True
        '
        'rPay
        '
        Me.rPay.AutoSize = True
        Me.rPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rPay.Location = New System.Drawing.Point(10, 19)
        Me.rPay.Name = "rPay"
        Me.rPay.Size = New System.Drawing.Size(86, 20)
        Me.rPay.TabIndex = 159
        Me.rPay.TabStop = True
        Me.rPay.Text = "Payment"
        Me.rPay.UseVisualStyleBackColor = True
        '
        'rSal
        '
        Me.rSal.AutoSize = True
        Me.rSal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rSal.Location = New System.Drawing.Point(10, 93)
        Me.rSal.Name = "rSal"
        Me.rSal.Size = New System.Drawing.Size(58, 20)
        Me.rSal.TabIndex = 161
        Me.rSal.TabStop = True
        Me.rSal.Text = "Sale"
        Me.rSal.UseVisualStyleBackColor = True
        '
        'rCon
        '
        Me.rCon.AutoSize = True
        Me.rCon.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rCon.Location = New System.Drawing.Point(10, 58)
        Me.rCon.Name = "rCon"
        Me.rCon.Size = New System.Drawing.Size(71, 20)
        Me.rCon.TabIndex = 158
        Me.rCon.TabStop = True
        Me.rCon.Text = "Contra"
        Me.rCon.UseVisualStyleBackColor = True
        '
        'rRec
        '
        Me.rRec.AutoSize = True
        Me.rRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rRec.Location = New System.Drawing.Point(98, 19)
        Me.rRec.Name = "rRec"
        Me.rRec.Size = New System.Drawing.Size(80, 20)
        Me.rRec.TabIndex = 160
        Me.rRec.TabStop = True
        Me.rRec.Text = "Receipt"
        Me.rRec.UseVisualStyleBackColor = True
        '
        'rJou
        '
        Me.rJou.AutoSize = True
        Me.rJou.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rJou.Location = New System.Drawing.Point(98, 58)
        Me.rJou.Name = "rJou"
        Me.rJou.Size = New System.Drawing.Size(77, 20)
        Me.rJou.TabIndex = 157
        Me.rJou.TabStop = True
        Me.rJou.Text = "Journal"
        Me.rJou.UseVisualStyleBackColor = True
        '
        'rd33
        '
        Me.rd33.AutoSize = True
        Me.rd33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd33.Location = New System.Drawing.Point(226, 45)
        Me.rd33.Name = "rd33"
        Me.rd33.Size = New System.Drawing.Size(67, 20)
        Me.rd33.TabIndex = 1777
        Me.rd33.Text = "Credit"
        Me.rd33.UseVisualStyleBackColor = True
        '
        'PanelBnk
        '
        Me.PanelBnk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelBnk.Controls.Add(Me.Label43)
        Me.PanelBnk.Controls.Add(Me.Label1)
        Me.PanelBnk.Controls.Add(Me.rd2)
        Me.PanelBnk.Controls.Add(Me.idno)
        Me.PanelBnk.Controls.Add(Me.rd1)
        Me.PanelBnk.Controls.Add(Me.toAcno)
        Me.PanelBnk.Controls.Add(Me.Label19)
        Me.PanelBnk.Controls.Add(Me.toBan)
        Me.PanelBnk.Controls.Add(Me.Label20)
        Me.PanelBnk.Controls.Add(Me.Label2)
        Me.PanelBnk.Controls.Add(Me.Label8)
        Me.PanelBnk.Controls.Add(Me.bal)
        Me.PanelBnk.Controls.Add(Me.Label9)
        Me.PanelBnk.Controls.Add(Me.Label10)
        Me.PanelBnk.Controls.Add(Me.toBal)
        Me.PanelBnk.Controls.Add(Me.dche)
        Me.PanelBnk.Controls.Add(Me.chDat)
        Me.PanelBnk.Location = New System.Drawing.Point(7, 147)
        Me.PanelBnk.Name = "PanelBnk"
        Me.PanelBnk.Size = New System.Drawing.Size(590, 117)
        Me.PanelBnk.TabIndex = 1778
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.Location = New System.Drawing.Point(496, 83)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(82, 16)
        Me.Label43.TabIndex = 1803
        Me.Label43.Text = "Ledger No.:"
        Me.Label43.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(42, 16)
        Me.Label1.TabIndex = 1465
        Me.Label1.Text = "Type:"
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd2.Location = New System.Drawing.Point(125, 81)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(51, 20)
        Me.rd2.TabIndex = 1464
        Me.rd2.TabStop = True
        Me.rd2.Text = "C/A"
        Me.rd2.UseVisualStyleBackColor = True
        '
        'idno
        '
        Me.idno.Enabled = False
        Me.idno.FormattingEnabled = True
        Me.idno.Location = New System.Drawing.Point(521, 86)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(66, 21)
        Me.idno.TabIndex = 1528
        Me.idno.Visible = False
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd1.Location = New System.Drawing.Point(71, 81)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(48, 20)
        Me.rd1.TabIndex = 1463
        Me.rd1.TabStop = True
        Me.rd1.Text = "OD"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'toAcno
        '
        Me.toAcno.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toAcno.FormatString = "N0"
        Me.toAcno.FormattingEnabled = True
        Me.toAcno.Location = New System.Drawing.Point(71, 52)
        Me.toAcno.Name = "toAcno"
        Me.toAcno.Size = New System.Drawing.Size(173, 20)
        Me.toAcno.TabIndex = 1430
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(250, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(111, 16)
        Me.Label19.TabIndex = 1527
        Me.Label19.Text = "Ref./Cheq. Date:"
        '
        'toBan
        '
        Me.toBan.Font = New System.Drawing.Font("Cambria", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBan.FormatString = "N0"
        Me.toBan.FormattingEnabled = True
        Me.toBan.Location = New System.Drawing.Point(71, 23)
        Me.toBan.Name = "toBan"
        Me.toBan.Size = New System.Drawing.Size(287, 20)
        Me.toBan.TabIndex = 1428
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(373, 9)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 16)
        Me.Label20.TabIndex = 1526
        Me.Label20.Text = "Ref./Cheq. No.:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 16)
        Me.Label2.TabIndex = 1429
        Me.Label2.Text = "Bank "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(14, 55)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 16)
        Me.Label8.TabIndex = 1431
        Me.Label8.Text = "A/c No."
        '
        'bal
        '
        Me.bal.Enabled = False
        Me.bal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bal.Location = New System.Drawing.Point(370, 83)
        Me.bal.Name = "bal"
        Me.bal.Size = New System.Drawing.Size(119, 22)
        Me.bal.TabIndex = 1435
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(490, 7)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(89, 16)
        Me.Label9.TabIndex = 1432
        Me.Label9.Text = "Cur. Balance"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(367, 60)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(218, 16)
        Me.Label10.TabIndex = 1434
        Me.Label10.Text = "After Clearance, Balance will be:"
        '
        'toBal
        '
        Me.toBal.Enabled = False
        Me.toBal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBal.Location = New System.Drawing.Point(491, 27)
        Me.toBal.Name = "toBal"
        Me.toBal.Size = New System.Drawing.Size(93, 22)
        Me.toBal.TabIndex = 1433
        '
        'dche
        '
        Me.dche.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dche.Location = New System.Drawing.Point(376, 26)
        Me.dche.Name = "dche"
        Me.dche.Size = New System.Drawing.Size(107, 22)
        Me.dche.TabIndex = 1483
        '
        'chDat
        '
        Me.chDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.chDat.Location = New System.Drawing.Point(253, 79)
        Me.chDat.Name = "chDat"
        Me.chDat.Size = New System.Drawing.Size(105, 20)
        Me.chDat.TabIndex = 1493
        '
        'gNat
        '
        Me.gNat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gNat.Location = New System.Drawing.Point(528, 523)
        Me.gNat.Name = "gNat"
        Me.gNat.Size = New System.Drawing.Size(41, 22)
        Me.gNat.TabIndex = 1782
        Me.gNat.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(464, 528)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 16)
        Me.Label22.TabIndex = 1781
        Me.Label22.Text = "Nature :"
        Me.Label22.Visible = False
        '
        'grp
        '
        Me.grp.FormattingEnabled = True
        Me.grp.Location = New System.Drawing.Point(395, 528)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(63, 21)
        Me.grp.TabIndex = 1780
        Me.grp.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(286, 531)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(103, 15)
        Me.Label21.TabIndex = 1784
        Me.Label21.Text = "Ledger Group :"
        Me.Label21.Visible = False
        '
        'showAll
        '
        Me.showAll.BackColor = System.Drawing.Color.Lime
        Me.showAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showAll.Location = New System.Drawing.Point(791, 442)
        Me.showAll.Name = "showAll"
        Me.showAll.Size = New System.Drawing.Size(98, 25)
        Me.showAll.TabIndex = 1785
        Me.showAll.Text = "Load Ledgers"
        Me.showAll.UseVisualStyleBackColor = False
        Me.showAll.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(4, 454)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 16)
        Me.Label18.TabIndex = 1789
        Me.Label18.Text = "Transaction Data:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(124, 456)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(206, 14)
        Me.Label23.TabIndex = 1788
        Me.Label23.Text = "To Update or Delete Record Double  Click:"
        Me.Label23.UseWaitCursor = True
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(420, 456)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 1787
        Me.co.Text = "count"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(338, 458)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 13)
        Me.Label24.TabIndex = 1786
        Me.Label24.Text = "No. of Items:"
        '
        'totc
        '
        Me.totc.AutoSize = True
        Me.totc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totc.ForeColor = System.Drawing.Color.Red
        Me.totc.Location = New System.Drawing.Point(367, 711)
        Me.totc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.totc.Name = "totc"
        Me.totc.Size = New System.Drawing.Size(15, 15)
        Me.totc.TabIndex = 1793
        Me.totc.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(276, 711)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 16)
        Me.Label7.TabIndex = 1792
        Me.Label7.Text = "Total Credit="
        '
        'totD
        '
        Me.totD.AutoSize = True
        Me.totD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totD.ForeColor = System.Drawing.Color.Red
        Me.totD.Location = New System.Drawing.Point(124, 712)
        Me.totD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.totD.Name = "totD"
        Me.totD.Size = New System.Drawing.Size(15, 15)
        Me.totD.TabIndex = 1791
        Me.totD.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(33, 712)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(84, 16)
        Me.Label25.TabIndex = 1790
        Me.Label25.Text = "Total Debit="
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel4.Controls.Add(Me.rema)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.payTo)
        Me.Panel4.Controls.Add(Me.head)
        Me.Panel4.Controls.Add(Me.creaSunCr)
        Me.Panel4.Location = New System.Drawing.Point(6, 270)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(594, 100)
        Me.Panel4.TabIndex = 1806
        '
        'rema
        '
        Me.rema.Location = New System.Drawing.Point(13, 25)
        Me.rema.Multiline = True
        Me.rema.Name = "rema"
        Me.rema.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rema.Size = New System.Drawing.Size(219, 56)
        Me.rema.TabIndex = 1768
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(10, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(222, 16)
        Me.Label4.TabIndex = 1767
        Me.Label4.Text = "Narration / Description / Purpose :"
        '
        'common
        '
        Me.common.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.common.Controls.Add(Me.comAmt)
        Me.common.Controls.Add(Me.Label46)
        Me.common.Controls.Add(Me.comSingle)
        Me.common.Controls.Add(Me.comShow)
        Me.common.Controls.Add(Me.comNote)
        Me.common.Controls.Add(Me.Label45)
        Me.common.Controls.Add(Me.comNa)
        Me.common.Controls.Add(Me.Label3)
        Me.common.Location = New System.Drawing.Point(1113, 177)
        Me.common.Name = "common"
        Me.common.Size = New System.Drawing.Size(179, 230)
        Me.common.TabIndex = 1807
        Me.common.Visible = False
        '
        'comAmt
        '
        Me.comAmt.Location = New System.Drawing.Point(69, 98)
        Me.comAmt.Name = "comAmt"
        Me.comAmt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.comAmt.Size = New System.Drawing.Size(97, 20)
        Me.comAmt.TabIndex = 1818
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.Location = New System.Drawing.Point(12, 102)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(53, 13)
        Me.Label46.TabIndex = 1819
        Me.Label46.Text = "Amount:"
        '
        'comSingle
        '
        Me.comSingle.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.comSingle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comSingle.Location = New System.Drawing.Point(91, 195)
        Me.comSingle.Name = "comSingle"
        Me.comSingle.Size = New System.Drawing.Size(85, 27)
        Me.comSingle.TabIndex = 1817
        Me.comSingle.Text = "Show Single"
        Me.comSingle.UseVisualStyleBackColor = False
        '
        'comShow
        '
        Me.comShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.comShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comShow.Location = New System.Drawing.Point(8, 196)
        Me.comShow.Name = "comShow"
        Me.comShow.Size = New System.Drawing.Size(69, 27)
        Me.comShow.TabIndex = 1816
        Me.comShow.Text = "Show All"
        Me.comShow.UseVisualStyleBackColor = False
        '
        'comNote
        '
        Me.comNote.Location = New System.Drawing.Point(7, 152)
        Me.comNote.Multiline = True
        Me.comNote.Name = "comNote"
        Me.comNote.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.comNote.Size = New System.Drawing.Size(159, 38)
        Me.comNote.TabIndex = 1815
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(8, 129)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(135, 13)
        Me.Label45.TabIndex = 1814
        Me.Label45.Text = "Description / Purpose:"
        '
        'comNa
        '
        Me.comNa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comNa.FormatString = "N0"
        Me.comNa.FormattingEnabled = True
        Me.comNa.Location = New System.Drawing.Point(5, 23)
        Me.comNa.Name = "comNa"
        Me.comNa.Size = New System.Drawing.Size(161, 21)
        Me.comNa.TabIndex = 1395
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 1394
        Me.Label3.Text = "Name :"
        '
        'comAdd
        '
        Me.comAdd.Location = New System.Drawing.Point(606, 214)
        Me.comAdd.Name = "comAdd"
        Me.comAdd.Size = New System.Drawing.Size(179, 20)
        Me.comAdd.TabIndex = 1813
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(609, 194)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(66, 15)
        Me.Label44.TabIndex = 1807
        Me.Label44.Text = "Address :"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Lime
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(615, 116)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(172, 27)
        Me.Button3.TabIndex = 1785
        Me.Button3.Text = "Create Under-Ledger"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Red
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(791, 395)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(98, 40)
        Me.Button4.TabIndex = 1808
        Me.Button4.Text = "Delete Error"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'dDat
        '
        Me.dDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dDat.Location = New System.Drawing.Point(96, 76)
        Me.dDat.Name = "dDat"
        Me.dDat.Size = New System.Drawing.Size(113, 20)
        Me.dDat.TabIndex = 1493
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.Color.Black
        Me.exp_excel.Location = New System.Drawing.Point(483, 450)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(117, 24)
        Me.exp_excel.TabIndex = 2368
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'PayPrint
        '
        Me.PayPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.PayPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PayPrint.Location = New System.Drawing.Point(791, 260)
        Me.PayPrint.Name = "PayPrint"
        Me.PayPrint.Size = New System.Drawing.Size(98, 43)
        Me.PayPrint.TabIndex = 2369
        Me.PayPrint.Text = "Print"
        Me.PayPrint.UseVisualStyleBackColor = False
        Me.PayPrint.Visible = False
        '
        'lnagrp
        '
        Me.lnagrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnagrp.FormatString = "N0"
        Me.lnagrp.FormattingEnabled = True
        Me.lnagrp.Location = New System.Drawing.Point(791, 41)
        Me.lnagrp.Name = "lnagrp"
        Me.lnagrp.Size = New System.Drawing.Size(180, 23)
        Me.lnagrp.TabIndex = 2371
        Me.lnagrp.Visible = False
        '
        'cat
        '
        Me.cat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cat.FormatString = "N0"
        Me.cat.FormattingEnabled = True
        Me.cat.Location = New System.Drawing.Point(257, 114)
        Me.cat.Name = "cat"
        Me.cat.Size = New System.Drawing.Size(211, 23)
        Me.cat.TabIndex = 2372
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(480, 93)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(117, 41)
        Me.Button1.TabIndex = 2373
        Me.Button1.Text = "Category Based" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Transaction"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Yellow
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(480, 45)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(117, 41)
        Me.Button5.TabIndex = 2374
        Me.Button5.Text = "ALL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Transaction"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(896, 177)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(166, 77)
        Me.Panel3.TabIndex = 6079
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(80, 38)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(78, 21)
        Me.dp2.TabIndex = 10
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(7, 14)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(69, 13)
        Me.Label31.TabIndex = 77
        Me.Label31.Text = "Start Date:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(11, 40)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 13)
        Me.Label32.TabIndex = 77
        Me.Label32.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(80, 10)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(78, 21)
        Me.dp1.TabIndex = 9
        '
        'DrawExp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 732)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cat)
        Me.Controls.Add(Me.lnagrp)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.vno)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.gNat)
        Me.Controls.Add(Me.PayPrint)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.common)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.comAdd)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.totc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.totD)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.dDat)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.showAll)
        Me.Controls.Add(Me.PanelBnk)
        Me.Controls.Add(Me.rd33)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lna)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.rd22)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.dAmt)
        Me.Controls.Add(Me.rd11)
        Me.Controls.Add(Me.save)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.disp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.dele)
        Me.Name = "DrawExp"
        Me.Text = "MILL OWNER A/c"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PanelBnk.ResumeLayout(False)
        Me.PanelBnk.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.common.ResumeLayout(False)
        Me.common.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
