<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BagHandle
    Inherits System.Windows.Forms.Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.print = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cnew = New System.Windows.Forms.Button()
        Me.new_inv = New System.Windows.Forms.Button()
        Me.ti = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.PanelBnk = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cnam = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.damt = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.drat = New System.Windows.Forms.TextBox()
        Me.Trd2 = New System.Windows.Forms.RadioButton()
        Me.panComm = New System.Windows.Forms.Panel()
        Me.lna = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.rBuy = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rdat = New System.Windows.Forms.DateTimePicker()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.rrem = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.bag = New System.Windows.Forms.TextBox()
        Me.saveMaster = New System.Windows.Forms.Button()
        Me.updat = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dele = New System.Windows.Forms.Button()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Trd3 = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.rNo = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Trd1 = New System.Windows.Forms.RadioButton()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelBnk.SuspendLayout()
        Me.panComm.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dp2
        '
        Me.dp2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(80, 42)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 21)
        Me.dp2.TabIndex = 10
        '
        'print
        '
        Me.print.BackColor = System.Drawing.Color.Yellow
        Me.print.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print.Location = New System.Drawing.Point(80, 68)
        Me.print.Name = "print"
        Me.print.Size = New System.Drawing.Size(101, 48)
        Me.print.TabIndex = 1541
        Me.print.Text = "Show Transaction"
        Me.print.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cnew)
        Me.Panel1.Controls.Add(Me.new_inv)
        Me.Panel1.Controls.Add(Me.ti)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1169, 41)
        Me.Panel1.TabIndex = 1759
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Yellow
        Me.cnew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(331, 7)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(106, 26)
        Me.cnew.TabIndex = 5031
        Me.cnew.Text = "New Transaction"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'new_inv
        '
        Me.new_inv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.new_inv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.new_inv.Location = New System.Drawing.Point(800, 7)
        Me.new_inv.Name = "new_inv"
        Me.new_inv.Size = New System.Drawing.Size(64, 28)
        Me.new_inv.TabIndex = 325
        Me.new_inv.Text = "Refresh"
        Me.new_inv.UseVisualStyleBackColor = False
        '
        'ti
        '
        Me.ti.AutoSize = True
        Me.ti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ti.ForeColor = System.Drawing.Color.Red
        Me.ti.Location = New System.Drawing.Point(12, 8)
        Me.ti.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(109, 20)
        Me.ti.TabIndex = 0
        Me.ti.Text = "BAG Handle"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(867, 6)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(90, 29)
        Me.Button9.TabIndex = 324
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(6, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 15)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Start Date:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(11, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 15)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "End Date:"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Controls.Add(Me.print)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Location = New System.Drawing.Point(789, 16)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(202, 129)
        Me.Panel3.TabIndex = 1760
        '
        'dp1
        '
        Me.dp1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(80, 14)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 21)
        Me.dp1.TabIndex = 5011
        '
        'PanelBnk
        '
        Me.PanelBnk.BackColor = System.Drawing.Color.White
        Me.PanelBnk.Controls.Add(Me.Label6)
        Me.PanelBnk.Controls.Add(Me.cnam)
        Me.PanelBnk.Controls.Add(Me.Label10)
        Me.PanelBnk.Controls.Add(Me.Button3)
        Me.PanelBnk.Controls.Add(Me.damt)
        Me.PanelBnk.Controls.Add(Me.Button2)
        Me.PanelBnk.Controls.Add(Me.drat)
        Me.PanelBnk.Controls.Add(Me.Trd2)
        Me.PanelBnk.Controls.Add(Me.panComm)
        Me.PanelBnk.Controls.Add(Me.Label8)
        Me.PanelBnk.Controls.Add(Me.rdat)
        Me.PanelBnk.Controls.Add(Me.Button1)
        Me.PanelBnk.Controls.Add(Me.rrem)
        Me.PanelBnk.Controls.Add(Me.Label33)
        Me.PanelBnk.Controls.Add(Me.bag)
        Me.PanelBnk.Controls.Add(Me.saveMaster)
        Me.PanelBnk.Controls.Add(Me.updat)
        Me.PanelBnk.Controls.Add(Me.Label3)
        Me.PanelBnk.Controls.Add(Me.dele)
        Me.PanelBnk.Controls.Add(Me.vno)
        Me.PanelBnk.Controls.Add(Me.Trd3)
        Me.PanelBnk.Controls.Add(Me.Label5)
        Me.PanelBnk.Controls.Add(Me.Label1)
        Me.PanelBnk.Controls.Add(Me.Label21)
        Me.PanelBnk.Controls.Add(Me.rNo)
        Me.PanelBnk.Controls.Add(Me.Label20)
        Me.PanelBnk.Controls.Add(Me.Trd1)
        Me.PanelBnk.Controls.Add(Me.Panel3)
        Me.PanelBnk.Location = New System.Drawing.Point(12, 48)
        Me.PanelBnk.Name = "PanelBnk"
        Me.PanelBnk.Size = New System.Drawing.Size(1148, 331)
        Me.PanelBnk.TabIndex = 1779
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(388, 146)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 15)
        Me.Label6.TabIndex = 3004
        Me.Label6.Text = "Amount :"
        '
        'cnam
        '
        Me.cnam.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnam.FormatString = "N0"
        Me.cnam.FormattingEnabled = True
        Me.cnam.Location = New System.Drawing.Point(113, 108)
        Me.cnam.Name = "cnam"
        Me.cnam.Size = New System.Drawing.Size(270, 23)
        Me.cnam.TabIndex = 5027
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(197, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 15)
        Me.Label10.TabIndex = 3006
        Me.Label10.Text = "Rate / Bag :"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Yellow
        Me.Button3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(1036, 84)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(91, 70)
        Me.Button3.TabIndex = 5030
        Me.Button3.Text = "BAG " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Purchase"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'damt
        '
        Me.damt.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.damt.Location = New System.Drawing.Point(453, 142)
        Me.damt.Name = "damt"
        Me.damt.Size = New System.Drawing.Size(95, 21)
        Me.damt.TabIndex = 1435
        Me.damt.Text = "0"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1036, 177)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(91, 70)
        Me.Button2.TabIndex = 5029
        Me.Button2.Text = "BAG " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Opening " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Balance"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'drat
        '
        Me.drat.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.drat.Location = New System.Drawing.Point(278, 143)
        Me.drat.Name = "drat"
        Me.drat.Size = New System.Drawing.Size(78, 21)
        Me.drat.TabIndex = 1434
        Me.drat.Text = "0"
        '
        'Trd2
        '
        Me.Trd2.AutoSize = True
        Me.Trd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trd2.ForeColor = System.Drawing.Color.Red
        Me.Trd2.Location = New System.Drawing.Point(233, 60)
        Me.Trd2.Name = "Trd2"
        Me.Trd2.Size = New System.Drawing.Size(86, 22)
        Me.Trd2.TabIndex = 1464
        Me.Trd2.Text = "Receive"
        Me.Trd2.UseVisualStyleBackColor = True
        '
        'panComm
        '
        Me.panComm.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.panComm.Controls.Add(Me.lna)
        Me.panComm.Controls.Add(Me.Label29)
        Me.panComm.Controls.Add(Me.creaSunCr)
        Me.panComm.Controls.Add(Me.rBuy)
        Me.panComm.Controls.Add(Me.Label38)
        Me.panComm.Location = New System.Drawing.Point(9, 183)
        Me.panComm.Name = "panComm"
        Me.panComm.Size = New System.Drawing.Size(552, 133)
        Me.panComm.TabIndex = 5023
        '
        'lna
        '
        Me.lna.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(179, 35)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(195, 23)
        Me.lna.TabIndex = 1436
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(24, 38)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(144, 15)
        Me.Label29.TabIndex = 5026
        Me.Label29.Text = "Payment through Ledger :"
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Cyan
        Me.creaSunCr.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(380, 74)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(134, 26)
        Me.creaSunCr.TabIndex = 3004
        Me.creaSunCr.Text = "Create Buyer Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        '
        'rBuy
        '
        Me.rBuy.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBuy.FormatString = "N0"
        Me.rBuy.FormattingEnabled = True
        Me.rBuy.Location = New System.Drawing.Point(104, 77)
        Me.rBuy.Name = "rBuy"
        Me.rBuy.Size = New System.Drawing.Size(270, 23)
        Me.rBuy.TabIndex = 1437
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(23, 80)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 15)
        Me.Label38.TabIndex = 3002
        Me.Label38.Text = "Buyer Name :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(32, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 15)
        Me.Label8.TabIndex = 5026
        Me.Label8.Text = "Bag Name :"
        '
        'rdat
        '
        Me.rdat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.rdat.Location = New System.Drawing.Point(471, 68)
        Me.rdat.Name = "rdat"
        Me.rdat.Size = New System.Drawing.Size(95, 20)
        Me.rdat.TabIndex = 5012
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(1036, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(91, 56)
        Me.Button1.TabIndex = 5008
        Me.Button1.Text = "BAG Stock"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'rrem
        '
        Me.rrem.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rrem.Location = New System.Drawing.Point(599, 34)
        Me.rrem.Multiline = True
        Me.rrem.Name = "rrem"
        Me.rrem.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rrem.Size = New System.Drawing.Size(113, 54)
        Me.rrem.TabIndex = 5007
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(596, 13)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(57, 16)
        Me.Label33.TabIndex = 5006
        Me.Label33.Text = "Remark"
        '
        'bag
        '
        Me.bag.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bag.Location = New System.Drawing.Point(113, 143)
        Me.bag.Name = "bag"
        Me.bag.Size = New System.Drawing.Size(68, 21)
        Me.bag.TabIndex = 1433
        Me.bag.Text = "0"
        '
        'saveMaster
        '
        Me.saveMaster.BackColor = System.Drawing.Color.Lime
        Me.saveMaster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveMaster.Location = New System.Drawing.Point(599, 114)
        Me.saveMaster.Name = "saveMaster"
        Me.saveMaster.Size = New System.Drawing.Size(80, 66)
        Me.saveMaster.TabIndex = 5004
        Me.saveMaster.Text = "Save "
        Me.saveMaster.UseVisualStyleBackColor = False
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.updat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(699, 196)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(79, 38)
        Me.updat.TabIndex = 5003
        Me.updat.Text = "Update "
        Me.updat.UseVisualStyleBackColor = False
        Me.updat.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(64, 15)
        Me.Label3.TabIndex = 1432
        Me.Label3.Text = "No. of Bag."
        '
        'dele
        '
        Me.dele.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dele.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dele.Location = New System.Drawing.Point(599, 196)
        Me.dele.Name = "dele"
        Me.dele.Size = New System.Drawing.Size(79, 38)
        Me.dele.TabIndex = 5005
        Me.dele.Text = "Delete"
        Me.dele.UseVisualStyleBackColor = False
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(658, 298)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(71, 21)
        Me.vno.TabIndex = 3007
        Me.vno.Visible = False
        '
        'Trd3
        '
        Me.Trd3.AutoSize = True
        Me.Trd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trd3.ForeColor = System.Drawing.Color.Red
        Me.Trd3.Location = New System.Drawing.Point(88, 55)
        Me.Trd3.Name = "Trd3"
        Me.Trd3.Size = New System.Drawing.Size(139, 28)
        Me.Trd3.TabIndex = 3013
        Me.Trd3.Text = "Loss/Return"
        Me.Trd3.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(568, 300)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 16)
        Me.Label5.TabIndex = 3008
        Me.Label5.Text = "Voucher No."
        Me.Label5.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(23, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 19)
        Me.Label1.TabIndex = 1465
        Me.Label1.Text = "Transaction Type:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(350, 70)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(118, 16)
        Me.Label21.TabIndex = 3010
        Me.Label21.Text = "Transaction Date:"
        '
        'rNo
        '
        Me.rNo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rNo.FormatString = "N0"
        Me.rNo.FormattingEnabled = True
        Me.rNo.Location = New System.Drawing.Point(471, 24)
        Me.rNo.Name = "rNo"
        Me.rNo.Size = New System.Drawing.Size(95, 24)
        Me.rNo.TabIndex = 3011
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(355, 27)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(106, 16)
        Me.Label20.TabIndex = 3009
        Me.Label20.Text = "Transaction No:"
        '
        'Trd1
        '
        Me.Trd1.AutoSize = True
        Me.Trd1.Checked = True
        Me.Trd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Trd1.ForeColor = System.Drawing.Color.Red
        Me.Trd1.Location = New System.Drawing.Point(15, 55)
        Me.Trd1.Name = "Trd1"
        Me.Trd1.Size = New System.Drawing.Size(69, 28)
        Me.Trd1.TabIndex = 1463
        Me.Trd1.TabStop = True
        Me.Trd1.Text = "Sale"
        Me.Trd1.UseVisualStyleBackColor = True
        Me.Trd1.Visible = False
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 433)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1145, 276)
        Me.dg1.TabIndex = 1780
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Location = New System.Drawing.Point(750, 397)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(143, 24)
        Me.dgSum.TabIndex = 1785
        Me.dgSum.Text = "Sum of Selected Trans."
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(18, 397)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(271, 15)
        Me.Label7.TabIndex = 1784
        Me.Label7.Text = "To Delete Entry Double Click on Any Cell of Row"
        Me.Label7.UseWaitCursor = True
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(623, 397)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(111, 23)
        Me.exp_excel.TabIndex = 1783
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.Location = New System.Drawing.Point(323, 399)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 13)
        Me.Label54.TabIndex = 1781
        Me.Label54.Text = "No. of  Items listed:"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(441, 398)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 1782
        Me.co.Text = "count"
        '
        'BagHandle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1169, 721)
        Me.Controls.Add(Me.dgSum)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.PanelBnk)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "BagHandle"
        Me.Text = "BAG Handle"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelBnk.ResumeLayout(False)
        Me.PanelBnk.PerformLayout()
        Me.panComm.ResumeLayout(False)
        Me.panComm.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents print As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents ti As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents PanelBnk As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Trd2 As System.Windows.Forms.RadioButton
    Public WithEvents Trd1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents bag As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents creaSunCr As System.Windows.Forms.Button
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents rNo As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents Trd3 As System.Windows.Forms.RadioButton
    Friend WithEvents saveMaster As System.Windows.Forms.Button
    Friend WithEvents updat As System.Windows.Forms.Button
    Friend WithEvents dele As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents rrem As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents new_inv As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dgSum As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents exp_excel As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents co As System.Windows.Forms.Label
    Public WithEvents vno As System.Windows.Forms.ComboBox
    Public WithEvents rBuy As System.Windows.Forms.ComboBox
    Friend WithEvents dp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents rdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents damt As System.Windows.Forms.TextBox
    Friend WithEvents panComm As System.Windows.Forms.Panel
    Friend WithEvents cnam As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents drat As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents lna As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cnew As System.Windows.Forms.Button
End Class
