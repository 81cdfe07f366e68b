Partial Class LedgerEntry
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.grpL = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.lna = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.opDat = New System.Windows.Forms.DateTimePicker()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.rIn = New System.Windows.Forms.RadioButton()
        Me.rAs = New System.Windows.Forms.RadioButton()
        Me.rEx = New System.Windows.Forms.RadioButton()
        Me.rLi = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.grpBal = New System.Windows.Forms.Button()
        Me.grpBased = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.vty = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.vdat = New System.Windows.Forms.DateTimePicker()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lb1 = New System.Windows.Forms.ListBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ladd = New System.Windows.Forms.ComboBox()
        Me.sho = New System.Windows.Forms.Button()
        Me.DealerCreate = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.opCr = New System.Windows.Forms.TextBox()
        Me.remove = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.print = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.makEmpty = New System.Windows.Forms.Button()
        Me.crea = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.idno = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.leg = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lty = New System.Windows.Forms.ComboBox()
        Me.updat = New System.Windows.Forms.Button()
        Me.gjghj = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.opDr = New System.Windows.Forms.TextBox()
        Me.rema = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.remov = New System.Windows.Forms.Button()
        Me.creat = New System.Windows.Forms.Button()
        Me.grp = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.showall = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.legL = New System.Windows.Forms.ListBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.rPur = New System.Windows.Forms.RadioButton()
        Me.rSal = New System.Windows.Forms.RadioButton()
        Me.rRec = New System.Windows.Forms.RadioButton()
        Me.rJou = New System.Windows.Forms.RadioButton()
        Me.rPay = New System.Windows.Forms.RadioButton()
        Me.rCon = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rOth = New System.Windows.Forms.RadioButton()
        Me.rCre = New System.Windows.Forms.RadioButton()
        Me.rChe = New System.Windows.Forms.RadioButton()
        Me.rCas = New System.Windows.Forms.RadioButton()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.coL = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.co2 = New System.Windows.Forms.Label()
        Me.co1 = New System.Windows.Forms.Label()
        Me.totc = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.totD = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpL
        '
        Me.grpL.FormattingEnabled = True
        Me.grpL.Location = New System.Drawing.Point(124, 466)
        Me.grpL.Name = "grpL"
        Me.grpL.ScrollAlwaysVisible = True
        Me.grpL.Size = New System.Drawing.Size(97, 30)
        Me.grpL.TabIndex = 0
        Me.grpL.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1280, 38)
        Me.Panel1.TabIndex = 146
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(966, 8)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 23)
        Me.Button1.TabIndex = 334
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Times New Roman", 20.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 31)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Ledger Entry"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(1063, 8)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Close"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.PowderBlue
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.lna)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.opDat)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.grpBal)
        Me.GroupBox1.Controls.Add(Me.grpBased)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Controls.Add(Me.ladd)
        Me.GroupBox1.Controls.Add(Me.sho)
        Me.GroupBox1.Controls.Add(Me.DealerCreate)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.opCr)
        Me.GroupBox1.Controls.Add(Me.remove)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.makEmpty)
        Me.GroupBox1.Controls.Add(Me.crea)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.idno)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.leg)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lty)
        Me.GroupBox1.Controls.Add(Me.updat)
        Me.GroupBox1.Controls.Add(Me.gjghj)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.opDr)
        Me.GroupBox1.Controls.Add(Me.rema)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.remov)
        Me.GroupBox1.Controls.Add(Me.creat)
        Me.GroupBox1.Controls.Add(Me.grp)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1256, 326)
        Me.GroupBox1.TabIndex = 147
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ledger Creation"
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button12.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(277, 239)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(253, 42)
        Me.Button12.TabIndex = 1787
        Me.Button12.Text = "Update Ledger Balance from Previous Year." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(manage)"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Yellow
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(376, 194)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(156, 37)
        Me.Button11.TabIndex = 1786
        Me.Button11.Text = "Head-Based Ledger Balance"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Yellow
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(376, 151)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(156, 35)
        Me.Button10.TabIndex = 1785
        Me.Button10.Text = "Display Head-Based Ledger"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'lna
        '
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(378, 54)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(154, 21)
        Me.lna.TabIndex = 1784
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(274, 54)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(98, 15)
        Me.Label8.TabIndex = 1783
        Me.Label8.Text = "Head Ledger.:"
        '
        'opDat
        '
        Me.opDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.opDat.Location = New System.Drawing.Point(132, 84)
        Me.opDat.Name = "opDat"
        Me.opDat.Size = New System.Drawing.Size(138, 20)
        Me.opDat.TabIndex = 1781
        Me.opDat.Value = New Date(2023, 4, 1, 0, 0, 0, 0)
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Cyan
        Me.Panel2.Controls.Add(Me.rIn)
        Me.Panel2.Controls.Add(Me.rAs)
        Me.Panel2.Controls.Add(Me.rEx)
        Me.Panel2.Controls.Add(Me.rLi)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Location = New System.Drawing.Point(557, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(117, 179)
        Me.Panel2.TabIndex = 157
        '
        'rIn
        '
        Me.rIn.AutoSize = True
        Me.rIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rIn.Location = New System.Drawing.Point(10, 143)
        Me.rIn.Name = "rIn"
        Me.rIn.Size = New System.Drawing.Size(84, 20)
        Me.rIn.TabIndex = 160
        Me.rIn.TabStop = True
        Me.rIn.Text = "Incomes"
        Me.rIn.UseVisualStyleBackColor = True
        '
        'rAs
        '
        Me.rAs.AutoSize = True
        Me.rAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rAs.Location = New System.Drawing.Point(10, 69)
        Me.rAs.Name = "rAs"
        Me.rAs.Size = New System.Drawing.Size(73, 20)
        Me.rAs.TabIndex = 157
        Me.rAs.TabStop = True
        Me.rAs.Text = "Assets"
        Me.rAs.UseVisualStyleBackColor = True
        '
        'rEx
        '
        Me.rEx.AutoSize = True
        Me.rEx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rEx.Location = New System.Drawing.Point(10, 105)
        Me.rEx.Name = "rEx"
        Me.rEx.Size = New System.Drawing.Size(94, 20)
        Me.rEx.TabIndex = 159
        Me.rEx.TabStop = True
        Me.rEx.Text = "Expenses"
        Me.rEx.UseVisualStyleBackColor = True
        '
        'rLi
        '
        Me.rLi.AutoSize = True
        Me.rLi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rLi.Location = New System.Drawing.Point(10, 36)
        Me.rLi.Name = "rLi"
        Me.rLi.Size = New System.Drawing.Size(93, 20)
        Me.rLi.TabIndex = 158
        Me.rLi.TabStop = True
        Me.rLi.Text = "Liabilities"
        Me.rLi.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(6, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(103, 15)
        Me.Label10.TabIndex = 156
        Me.Label10.Text = "Ledger Nature:"
        '
        'grpBal
        '
        Me.grpBal.BackColor = System.Drawing.Color.Yellow
        Me.grpBal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBal.Location = New System.Drawing.Point(210, 194)
        Me.grpBal.Name = "grpBal"
        Me.grpBal.Size = New System.Drawing.Size(149, 37)
        Me.grpBal.TabIndex = 1780
        Me.grpBal.Text = "Group-Based Ledger Balance"
        Me.grpBal.UseVisualStyleBackColor = False
        Me.grpBal.Visible = False
        '
        'grpBased
        '
        Me.grpBased.BackColor = System.Drawing.Color.Yellow
        Me.grpBased.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBased.Location = New System.Drawing.Point(210, 151)
        Me.grpBased.Name = "grpBased"
        Me.grpBased.Size = New System.Drawing.Size(149, 35)
        Me.grpBased.TabIndex = 1779
        Me.grpBased.Text = "Display Group-Based Ledger"
        Me.grpBased.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.LightGreen
        Me.Panel4.Controls.Add(Me.Button8)
        Me.Panel4.Controls.Add(Me.vty)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.vdat)
        Me.Panel4.Controls.Add(Me.Button6)
        Me.Panel4.Controls.Add(Me.lb1)
        Me.Panel4.Controls.Add(Me.Button5)
        Me.Panel4.Controls.Add(Me.vno)
        Me.Panel4.Controls.Add(Me.Button2)
        Me.Panel4.Controls.Add(Me.Label19)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.Button4)
        Me.Panel4.Location = New System.Drawing.Point(670, 17)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(472, 225)
        Me.Panel4.TabIndex = 1778
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(284, 78)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(171, 40)
        Me.Button8.TabIndex = 1781
        Me.Button8.Text = "Update Voucher Type of Selected Voucher No."
        Me.Button8.UseVisualStyleBackColor = False
        '
        'vty
        '
        Me.vty.FormattingEnabled = True
        Me.vty.Items.AddRange(New Object() {"Payment", "Receipt", "Journal", "Contra", "Sale Journal", "Sale", "Purchase Journal", "Purchase"})
        Me.vty.Location = New System.Drawing.Point(128, 79)
        Me.vty.Name = "vty"
        Me.vty.Size = New System.Drawing.Size(139, 21)
        Me.vty.TabIndex = 1780
        Me.vty.Text = "Sale"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(22, 82)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(98, 16)
        Me.Label24.TabIndex = 1781
        Me.Label24.Text = "Voucher Type:"
        '
        'vdat
        '
        Me.vdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.vdat.Location = New System.Drawing.Point(128, 10)
        Me.vdat.Name = "vdat"
        Me.vdat.Size = New System.Drawing.Size(138, 20)
        Me.vdat.TabIndex = 10
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Red
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Transparent
        Me.Button6.Location = New System.Drawing.Point(6, 173)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(161, 41)
        Me.Button6.TabIndex = 1779
        Me.Button6.Text = "Remove Unused Voucher"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'lb1
        '
        Me.lb1.FormattingEnabled = True
        Me.lb1.Location = New System.Drawing.Point(174, 124)
        Me.lb1.Name = "lb1"
        Me.lb1.ScrollAlwaysVisible = True
        Me.lb1.Size = New System.Drawing.Size(281, 95)
        Me.lb1.TabIndex = 1778
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Yellow
        Me.Button5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(10, 124)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(157, 37)
        Me.Button5.TabIndex = 1777
        Me.Button5.Text = "Display Ledger Having Same Voucher No"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'vno
        '
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(128, 47)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(138, 21)
        Me.vno.TabIndex = 1775
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Red
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(284, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(171, 35)
        Me.Button2.TabIndex = 1551
        Me.Button2.Text = "Remove Voucher by Date"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Red
        Me.Label19.Location = New System.Drawing.Point(29, 14)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(93, 15)
        Me.Label19.TabIndex = 1549
        Me.Label19.Text = "Voucher Date"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(37, 49)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 16)
        Me.Label20.TabIndex = 1776
        Me.Label20.Text = "Voucher No."
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(284, 40)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(171, 35)
        Me.Button4.TabIndex = 1551
        Me.Button4.Text = "Remove Voucher by VNo"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ladd
        '
        Me.ladd.FormattingEnabled = True
        Me.ladd.Location = New System.Drawing.Point(376, 84)
        Me.ladd.Name = "ladd"
        Me.ladd.Size = New System.Drawing.Size(154, 21)
        Me.ladd.TabIndex = 1548
        '
        'sho
        '
        Me.sho.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sho.Location = New System.Drawing.Point(275, 287)
        Me.sho.Name = "sho"
        Me.sho.Size = New System.Drawing.Size(126, 31)
        Me.sho.TabIndex = 1547
        Me.sho.Text = "Show All Ledger"
        Me.sho.UseVisualStyleBackColor = True
        '
        'DealerCreate
        '
        Me.DealerCreate.BackColor = System.Drawing.Color.Lime
        Me.DealerCreate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DealerCreate.Location = New System.Drawing.Point(1148, 22)
        Me.DealerCreate.Name = "DealerCreate"
        Me.DealerCreate.Size = New System.Drawing.Size(102, 95)
        Me.DealerCreate.TabIndex = 1546
        Me.DealerCreate.Text = "Create Dealer &&  Commodity Ledger"
        Me.DealerCreate.UseVisualStyleBackColor = False
        Me.DealerCreate.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(30, 80)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 30)
        Me.Label11.TabIndex = 162
        Me.Label11.Text = "Date of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Opening Bal."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(43, 193)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(81, 15)
        Me.Label17.TabIndex = 1545
        Me.Label17.Text = "Credit Amt.:"
        '
        'opCr
        '
        Me.opCr.Location = New System.Drawing.Point(133, 191)
        Me.opCr.Name = "opCr"
        Me.opCr.Size = New System.Drawing.Size(133, 20)
        Me.opCr.TabIndex = 1544
        Me.opCr.Text = "0"
        '
        'remove
        '
        Me.remove.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.remove.Location = New System.Drawing.Point(1159, 208)
        Me.remove.Name = "remove"
        Me.remove.Size = New System.Drawing.Size(75, 51)
        Me.remove.TabIndex = 1543
        Me.remove.Text = "Remove Table"
        Me.remove.UseVisualStyleBackColor = False
        Me.remove.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.Button9)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.print)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Location = New System.Drawing.Point(671, 248)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(471, 68)
        Me.Panel3.TabIndex = 1542
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.Location = New System.Drawing.Point(300, 6)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(82, 51)
        Me.Button9.TabIndex = 1783
        Me.Button9.Text = "Update Openning Date"
        Me.Button9.UseVisualStyleBackColor = False
        Me.Button9.Visible = False
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(80, 9)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 1782
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.Location = New System.Drawing.Point(386, 6)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(82, 51)
        Me.Button7.TabIndex = 1779
        Me.Button7.Text = "Update Ledger For" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "New Openning Date and D" &
    "ebit Credit 0"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(80, 37)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 10
        '
        'print
        '
        Me.print.BackColor = System.Drawing.Color.Lime
        Me.print.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print.Location = New System.Drawing.Point(192, 6)
        Me.print.Name = "print"
        Me.print.Size = New System.Drawing.Size(99, 51)
        Me.print.TabIndex = 1541
        Me.print.Text = "Print Ledger Account"
        Me.print.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(6, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Start Date:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(11, 39)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(64, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "End Date:"
        '
        'makEmpty
        '
        Me.makEmpty.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.makEmpty.Location = New System.Drawing.Point(1159, 151)
        Me.makEmpty.Name = "makEmpty"
        Me.makEmpty.Size = New System.Drawing.Size(75, 51)
        Me.makEmpty.TabIndex = 1540
        Me.makEmpty.Text = "Make empty Table"
        Me.makEmpty.UseVisualStyleBackColor = False
        Me.makEmpty.Visible = False
        '
        'crea
        '
        Me.crea.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.crea.Location = New System.Drawing.Point(1159, 265)
        Me.crea.Name = "crea"
        Me.crea.Size = New System.Drawing.Size(75, 51)
        Me.crea.TabIndex = 1539
        Me.crea.Text = "Create Table"
        Me.crea.UseVisualStyleBackColor = False
        Me.crea.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(564, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 16)
        Me.Label15.TabIndex = 1538
        Me.Label15.Text = "Ledger ID"
        '
        'idno
        '
        Me.idno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.idno.FormattingEnabled = True
        Me.idno.Location = New System.Drawing.Point(557, 250)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(57, 24)
        Me.idno.TabIndex = 1537
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(45, 221)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(87, 32)
        Me.Label12.TabIndex = 1536
        Me.Label12.Text = "Narration/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description :"
        '
        'leg
        '
        Me.leg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leg.FormattingEnabled = True
        Me.leg.Location = New System.Drawing.Point(132, 20)
        Me.leg.Name = "leg"
        Me.leg.Size = New System.Drawing.Size(400, 24)
        Me.leg.TabIndex = 151
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(25, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 150
        Me.Label6.Text = "Ledger Name :"
        '
        'lty
        '
        Me.lty.FormattingEnabled = True
        Me.lty.Items.AddRange(New Object() {"Current", "Loans", "Capital", "(Net Profit Transferred)", "(As per Cash Book & as Certified)", "(Balance as per Last Year)"})
        Me.lty.Location = New System.Drawing.Point(376, 114)
        Me.lty.Name = "lty"
        Me.lty.Size = New System.Drawing.Size(154, 21)
        Me.lty.TabIndex = 180
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.updat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(153, 287)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(113, 32)
        Me.updat.TabIndex = 177
        Me.updat.Text = "Update Ledger"
        Me.updat.UseVisualStyleBackColor = False
        '
        'gjghj
        '
        Me.gjghj.AutoSize = True
        Me.gjghj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gjghj.Location = New System.Drawing.Point(285, 118)
        Me.gjghj.Name = "gjghj"
        Me.gjghj.Size = New System.Drawing.Size(86, 15)
        Me.gjghj.TabIndex = 169
        Me.gjghj.Text = "Ledger Note"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(24, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label13.Size = New System.Drawing.Size(102, 60)
        Me.Label13.TabIndex = 166
        Me.Label13.Text = "Debit Amt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Salary / Wages" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " / Inst" &
    "allment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Premium / etc"
        '
        'opDr
        '
        Me.opDr.Location = New System.Drawing.Point(133, 123)
        Me.opDr.Name = "opDr"
        Me.opDr.Size = New System.Drawing.Size(133, 20)
        Me.opDr.TabIndex = 165
        Me.opDr.Text = "0"
        '
        'rema
        '
        Me.rema.Location = New System.Drawing.Point(132, 221)
        Me.rema.Multiline = True
        Me.rema.Name = "rema"
        Me.rema.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rema.Size = New System.Drawing.Size(134, 43)
        Me.rema.TabIndex = 161
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(304, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 15)
        Me.Label4.TabIndex = 160
        Me.Label4.Text = "Address :"
        '
        'remov
        '
        Me.remov.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.remov.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.remov.Location = New System.Drawing.Point(413, 286)
        Me.remov.Name = "remov"
        Me.remov.Size = New System.Drawing.Size(115, 32)
        Me.remov.TabIndex = 155
        Me.remov.Text = "Delete Ledger"
        Me.remov.UseVisualStyleBackColor = False
        '
        'creat
        '
        Me.creat.BackColor = System.Drawing.Color.Lime
        Me.creat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creat.Location = New System.Drawing.Point(19, 265)
        Me.creat.Name = "creat"
        Me.creat.Size = New System.Drawing.Size(111, 52)
        Me.creat.TabIndex = 154
        Me.creat.Text = "Save Ledger"
        Me.creat.UseVisualStyleBackColor = False
        '
        'grp
        '
        Me.grp.FormattingEnabled = True
        Me.grp.Location = New System.Drawing.Point(132, 48)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(134, 21)
        Me.grp.TabIndex = 151
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 15)
        Me.Label2.TabIndex = 150
        Me.Label2.Text = "Group Name :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(137, 518)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 15)
        Me.Label3.TabIndex = 158
        Me.Label3.Text = "Name :"
        Me.Label3.Visible = False
        '
        'showall
        '
        Me.showall.BackColor = System.Drawing.Color.Yellow
        Me.showall.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showall.Location = New System.Drawing.Point(422, 446)
        Me.showall.Name = "showall"
        Me.showall.Size = New System.Drawing.Size(375, 28)
        Me.showall.TabIndex = 156
        Me.showall.Text = "Show All Ledgers and Groups"
        Me.showall.UseVisualStyleBackColor = False
        Me.showall.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(125, 446)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 15)
        Me.Label1.TabIndex = 148
        Me.Label1.Text = "Groups :"
        Me.Label1.Visible = False
        '
        'legL
        '
        Me.legL.FormattingEnabled = True
        Me.legL.Location = New System.Drawing.Point(236, 466)
        Me.legL.Name = "legL"
        Me.legL.ScrollAlwaysVisible = True
        Me.legL.Size = New System.Drawing.Size(98, 43)
        Me.legL.TabIndex = 157
        Me.legL.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(233, 447)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 15)
        Me.Label7.TabIndex = 158
        Me.Label7.Text = "Ledgers :"
        Me.Label7.Visible = False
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Cyan
        Me.GroupBox2.Controls.Add(Me.rOth)
        Me.GroupBox2.Controls.Add(Me.rCre)
        Me.GroupBox2.Controls.Add(Me.rChe)
        Me.GroupBox2.Controls.Add(Me.rCas)
        Me.GroupBox2.Location = New System.Drawing.Point(637, 514)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(344, 49)
        Me.GroupBox2.TabIndex = 175
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        Me.GroupBox2.Visible = False
        '
        'rOth
        '
        Me.rOth.AutoSize = True
        Me.rOth.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rOth.Location = New System.Drawing.Point(256, 17)
        Me.rOth.Name = "rOth"
        Me.rOth.Size = New System.Drawing.Size(71, 20)
        Me.rOth.TabIndex = 166
        Me.rOth.TabStop = True
        Me.rOth.Text = "Others"
        Me.rOth.UseVisualStyleBackColor = True
        '
        'rCre
        '
        Me.rCre.AutoSize = True
        Me.rCre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rCre.Location = New System.Drawing.Point(175, 17)
        Me.rCre.Name = "rCre"
        Me.rCre.Size = New System.Drawing.Size(67, 20)
        Me.rCre.TabIndex = 165
        Me.rCre.TabStop = True
        Me.rCre.Text = "Credit"
        Me.rCre.UseVisualStyleBackColor = True
        '
        'rChe
        '
        Me.rChe.AutoSize = True
        Me.rChe.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rChe.Location = New System.Drawing.Point(81, 17)
        Me.rChe.Name = "rChe"
        Me.rChe.Size = New System.Drawing.Size(79, 20)
        Me.rChe.TabIndex = 163
        Me.rChe.TabStop = True
        Me.rChe.Text = "Cheque"
        Me.rChe.UseVisualStyleBackColor = True
        '
        'rCas
        '
        Me.rCas.AutoSize = True
        Me.rCas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rCas.Location = New System.Drawing.Point(14, 17)
        Me.rCas.Name = "rCas"
        Me.rCas.Size = New System.Drawing.Size(61, 20)
        Me.rCas.TabIndex = 164
        Me.rCas.TabStop = True
        Me.rCas.Text = "Cash"
        Me.rCas.UseVisualStyleBackColor = True
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 402)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1256, 298)
        Me.dg1.TabIndex = 176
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
        Me.GroupBox3.Location = New System.Drawing.Point(406, 485)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(195, 127)
        Me.GroupBox3.TabIndex = 177
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Voucher Type"
        Me.GroupBox3.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Cyan
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton4)
        Me.GroupBox4.Location = New System.Drawing.Point(637, 578)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(344, 49)
        Me.GroupBox4.TabIndex = 176
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Voucher For"
        Me.GroupBox4.Visible = False
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(176, 17)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(121, 20)
        Me.RadioButton3.TabIndex = 163
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Multiple Items"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(43, 17)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(103, 20)
        Me.RadioButton4.TabIndex = 164
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Single Item"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(12, 380)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 16)
        Me.Label16.TabIndex = 1479
        Me.Label16.Text = "Transaction Data:"
        '
        'coL
        '
        Me.coL.AutoSize = True
        Me.coL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.coL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.coL.Location = New System.Drawing.Point(377, 383)
        Me.coL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.coL.Name = "coL"
        Me.coL.Size = New System.Drawing.Size(206, 14)
        Me.coL.TabIndex = 1478
        Me.coL.Text = "To Update or Delete Record Double  Click:"
        Me.coL.UseWaitCursor = True
        Me.coL.Visible = False
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(689, 381)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 1477
        Me.co.Text = "count"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(591, 382)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(80, 13)
        Me.Label59.TabIndex = 1476
        Me.Label59.Text = "No. of Items:"
        '
        'co2
        '
        Me.co2.AutoSize = True
        Me.co2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co2.ForeColor = System.Drawing.Color.Red
        Me.co2.Location = New System.Drawing.Point(306, 449)
        Me.co2.Name = "co2"
        Me.co2.Size = New System.Drawing.Size(28, 13)
        Me.co2.TabIndex = 175
        Me.co2.Text = "co2"
        Me.co2.Visible = False
        '
        'co1
        '
        Me.co1.AutoSize = True
        Me.co1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co1.ForeColor = System.Drawing.Color.Red
        Me.co1.Location = New System.Drawing.Point(193, 447)
        Me.co1.Name = "co1"
        Me.co1.Size = New System.Drawing.Size(28, 13)
        Me.co1.TabIndex = 174
        Me.co1.Text = "co1"
        Me.co1.Visible = False
        '
        'totc
        '
        Me.totc.AutoSize = True
        Me.totc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totc.ForeColor = System.Drawing.Color.Red
        Me.totc.Location = New System.Drawing.Point(714, 710)
        Me.totc.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.totc.Name = "totc"
        Me.totc.Size = New System.Drawing.Size(15, 15)
        Me.totc.TabIndex = 1797
        Me.totc.Text = "0"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(623, 710)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 16)
        Me.Label18.TabIndex = 1796
        Me.Label18.Text = "Total Credit="
        '
        'totD
        '
        Me.totD.AutoSize = True
        Me.totD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totD.ForeColor = System.Drawing.Color.Red
        Me.totD.Location = New System.Drawing.Point(471, 711)
        Me.totD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.totD.Name = "totD"
        Me.totD.Size = New System.Drawing.Size(15, 15)
        Me.totD.TabIndex = 1795
        Me.totD.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(380, 711)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(84, 16)
        Me.Label25.TabIndex = 1794
        Me.Label25.Text = "Total Debit="
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSum.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dgSum.Location = New System.Drawing.Point(983, 372)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(154, 24)
        Me.dgSum.TabIndex = 3015
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.exp_excel.Location = New System.Drawing.Point(845, 372)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(131, 24)
        Me.exp_excel.TabIndex = 3014
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        '
        'LedgerEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1280, 734)
        Me.Controls.Add(Me.showall)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.co1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.grpL)
        Me.Controls.Add(Me.co2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.legL)
        Me.Controls.Add(Me.totc)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.totD)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.coL)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "LedgerEntry"
        Me.Text = "Ledger Entry"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
