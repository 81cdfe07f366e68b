Partial Class MillingProcess
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.totAB = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.broP = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.broQ = New System.Windows.Forms.TextBox()
        Me.broB = New System.Windows.Forms.TextBox()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Bag50 = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Bag26 = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Bag10 = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Bag5 = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Bag1 = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Bag1Pkt = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lupdate = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.BtView = New System.Windows.Forms.Button()
        Me.panExSh = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.ricN2 = New System.Windows.Forms.ComboBox()
        Me.ricQ2 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.KkhuP = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.dhuQ = New System.Windows.Forms.TextBox()
        Me.dhuB = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chiB = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chiQ = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.agrB = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.PagrB = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.agrQ = New System.Windows.Forms.TextBox()
        Me.PagrQ = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.KkhuB = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.KkhuQ = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.kurP = New System.Windows.Forms.TextBox()
        Me.rejP = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.attaP = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.rejeP = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.husP = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.bhusP = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.ObraP = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.SbraP = New System.Windows.Forms.TextBox()
        Me.kurQ = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.kurB = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.rejB = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.rejQ = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.rejeQ = New System.Windows.Forms.TextBox()
        Me.rejeB = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ObraQ = New System.Windows.Forms.TextBox()
        Me.padB = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cBag = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.LiabShow = New System.Windows.Forms.Button()
        Me.cQty = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.SalRemo = New System.Windows.Forms.Button()
        Me.SalAdd = New System.Windows.Forms.Button()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cPad = New System.Windows.Forms.ComboBox()
        Me.pan = New System.Windows.Forms.Panel()
        Me.AgNa = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.rd2 = New System.Windows.Forms.RadioButton()
        Me.rd1 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.showMon = New System.Windows.Forms.Button()
        Me.mon = New System.Windows.Forms.ComboBox()
        Me.lshow = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cnew = New System.Windows.Forms.Button()
        Me.bNo = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.husB = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ObraB = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.bhusB = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.SbraB = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.husQ = New System.Windows.Forms.TextBox()
        Me.ricN = New System.Windows.Forms.ComboBox()
        Me.bhusQ = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.tPh = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tricBrok = New System.Windows.Forms.TextBox()
        Me.tmil = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tbra = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.tric = New System.Windows.Forms.TextBox()
        Me.tpad = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.qste = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.qmil = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SbraQ = New System.Windows.Forms.TextBox()
        Me.attaQ = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.co = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgSum = New System.Windows.Forms.Button()
        Me.exp_excel = New System.Windows.Forms.Button()
        Me.ldelete = New System.Windows.Forms.Button()
        Me.lsave = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.padQ = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.tdat = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lrefresh = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.panExSh.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label74)
        Me.Panel5.Controls.Add(Me.totAB)
        Me.Panel5.Controls.Add(Me.Label71)
        Me.Panel5.Controls.Add(Me.broP)
        Me.Panel5.Controls.Add(Me.Label72)
        Me.Panel5.Controls.Add(Me.broQ)
        Me.Panel5.Controls.Add(Me.broB)
        Me.Panel5.Controls.Add(Me.Label73)
        Me.Panel5.Controls.Add(Me.Label70)
        Me.Panel5.Controls.Add(Me.Bag50)
        Me.Panel5.Controls.Add(Me.Label69)
        Me.Panel5.Controls.Add(Me.Bag26)
        Me.Panel5.Controls.Add(Me.Label68)
        Me.Panel5.Controls.Add(Me.Bag10)
        Me.Panel5.Controls.Add(Me.Label67)
        Me.Panel5.Controls.Add(Me.Bag5)
        Me.Panel5.Controls.Add(Me.Label66)
        Me.Panel5.Controls.Add(Me.Bag1)
        Me.Panel5.Controls.Add(Me.Label65)
        Me.Panel5.Controls.Add(Me.Bag1Pkt)
        Me.Panel5.Controls.Add(Me.Label64)
        Me.Panel5.Controls.Add(Me.Button1)
        Me.Panel5.Controls.Add(Me.lupdate)
        Me.Panel5.Controls.Add(Me.Button5)
        Me.Panel5.Controls.Add(Me.Button4)
        Me.Panel5.Controls.Add(Me.Label61)
        Me.Panel5.Controls.Add(Me.BtView)
        Me.Panel5.Controls.Add(Me.panExSh)
        Me.Panel5.Controls.Add(Me.Label55)
        Me.Panel5.Controls.Add(Me.KkhuP)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.dhuQ)
        Me.Panel5.Controls.Add(Me.dhuB)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.chiB)
        Me.Panel5.Controls.Add(Me.Label41)
        Me.Panel5.Controls.Add(Me.Label42)
        Me.Panel5.Controls.Add(Me.chiQ)
        Me.Panel5.Controls.Add(Me.Label43)
        Me.Panel5.Controls.Add(Me.agrB)
        Me.Panel5.Controls.Add(Me.Label45)
        Me.Panel5.Controls.Add(Me.PagrB)
        Me.Panel5.Controls.Add(Me.Label47)
        Me.Panel5.Controls.Add(Me.agrQ)
        Me.Panel5.Controls.Add(Me.PagrQ)
        Me.Panel5.Controls.Add(Me.Label50)
        Me.Panel5.Controls.Add(Me.KkhuB)
        Me.Panel5.Controls.Add(Me.Label36)
        Me.Panel5.Controls.Add(Me.Label37)
        Me.Panel5.Controls.Add(Me.KkhuQ)
        Me.Panel5.Controls.Add(Me.Button2)
        Me.Panel5.Controls.Add(Me.Panel4)
        Me.Panel5.Controls.Add(Me.kurP)
        Me.Panel5.Controls.Add(Me.rejP)
        Me.Panel5.Controls.Add(Me.Label57)
        Me.Panel5.Controls.Add(Me.attaP)
        Me.Panel5.Controls.Add(Me.Label56)
        Me.Panel5.Controls.Add(Me.rejeP)
        Me.Panel5.Controls.Add(Me.Label54)
        Me.Panel5.Controls.Add(Me.husP)
        Me.Panel5.Controls.Add(Me.Label53)
        Me.Panel5.Controls.Add(Me.bhusP)
        Me.Panel5.Controls.Add(Me.Label52)
        Me.Panel5.Controls.Add(Me.ObraP)
        Me.Panel5.Controls.Add(Me.Label51)
        Me.Panel5.Controls.Add(Me.SbraP)
        Me.Panel5.Controls.Add(Me.kurQ)
        Me.Panel5.Controls.Add(Me.Label44)
        Me.Panel5.Controls.Add(Me.kurB)
        Me.Panel5.Controls.Add(Me.Label46)
        Me.Panel5.Controls.Add(Me.rejB)
        Me.Panel5.Controls.Add(Me.Label48)
        Me.Panel5.Controls.Add(Me.Label49)
        Me.Panel5.Controls.Add(Me.rejQ)
        Me.Panel5.Controls.Add(Me.Label34)
        Me.Panel5.Controls.Add(Me.rejeQ)
        Me.Panel5.Controls.Add(Me.rejeB)
        Me.Panel5.Controls.Add(Me.Label35)
        Me.Panel5.Controls.Add(Me.Label31)
        Me.Panel5.Controls.Add(Me.ObraQ)
        Me.Panel5.Controls.Add(Me.padB)
        Me.Panel5.Controls.Add(Me.Label30)
        Me.Panel5.Controls.Add(Me.Panel3)
        Me.Panel5.Controls.Add(Me.pan)
        Me.Panel5.Controls.Add(Me.Label24)
        Me.Panel5.Controls.Add(Me.rd2)
        Me.Panel5.Controls.Add(Me.rd1)
        Me.Panel5.Controls.Add(Me.Label12)
        Me.Panel5.Controls.Add(Me.showMon)
        Me.Panel5.Controls.Add(Me.mon)
        Me.Panel5.Controls.Add(Me.lshow)
        Me.Panel5.Controls.Add(Me.Label16)
        Me.Panel5.Controls.Add(Me.cnew)
        Me.Panel5.Controls.Add(Me.bNo)
        Me.Panel5.Controls.Add(Me.Label58)
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.husB)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Controls.Add(Me.ObraB)
        Me.Panel5.Controls.Add(Me.Label21)
        Me.Panel5.Controls.Add(Me.bhusB)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Controls.Add(Me.SbraB)
        Me.Panel5.Controls.Add(Me.Label18)
        Me.Panel5.Controls.Add(Me.Label17)
        Me.Panel5.Controls.Add(Me.husQ)
        Me.Panel5.Controls.Add(Me.ricN)
        Me.Panel5.Controls.Add(Me.bhusQ)
        Me.Panel5.Controls.Add(Me.Label13)
        Me.Panel5.Controls.Add(Me.Panel2)
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.qste)
        Me.Panel5.Controls.Add(Me.Label6)
        Me.Panel5.Controls.Add(Me.qmil)
        Me.Panel5.Controls.Add(Me.Label4)
        Me.Panel5.Controls.Add(Me.SbraQ)
        Me.Panel5.Controls.Add(Me.attaQ)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label9)
        Me.Panel5.Controls.Add(Me.co)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.dgSum)
        Me.Panel5.Controls.Add(Me.exp_excel)
        Me.Panel5.Controls.Add(Me.ldelete)
        Me.Panel5.Controls.Add(Me.lsave)
        Me.Panel5.Controls.Add(Me.Label40)
        Me.Panel5.Controls.Add(Me.dg1)
        Me.Panel5.Controls.Add(Me.padQ)
        Me.Panel5.Controls.Add(Me.Label33)
        Me.Panel5.Controls.Add(Me.tdat)
        Me.Panel5.Controls.Add(Me.Label32)
        Me.Panel5.Location = New System.Drawing.Point(0, 40)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1210, 726)
        Me.Panel5.TabIndex = 1308
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.Location = New System.Drawing.Point(1087, 71)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(110, 16)
        Me.Label74.TabIndex = 5108
        Me.Label74.Text = "Total ATTA Bags"
        '
        'totAB
        '
        Me.totAB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totAB.Location = New System.Drawing.Point(1109, 94)
        Me.totAB.Name = "totAB"
        Me.totAB.Size = New System.Drawing.Size(70, 22)
        Me.totAB.TabIndex = 5107
        Me.totAB.Text = "0"
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.Black
        Me.Label71.Location = New System.Drawing.Point(375, 258)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(21, 18)
        Me.Label71.TabIndex = 5106
        Me.Label71.Text = "%"
        '
        'broP
        '
        Me.broP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.broP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.broP.Location = New System.Drawing.Point(323, 255)
        Me.broP.Name = "broP"
        Me.broP.Size = New System.Drawing.Size(50, 22)
        Me.broP.TabIndex = 5105
        Me.broP.Text = "2"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.Black
        Me.Label72.Location = New System.Drawing.Point(407, 232)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(139, 16)
        Me.Label72.TabIndex = 5104
        Me.Label72.Text = "Broken Wheat in Kg."
        '
        'broQ
        '
        Me.broQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.broQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.broQ.Location = New System.Drawing.Point(407, 255)
        Me.broQ.Name = "broQ"
        Me.broQ.Size = New System.Drawing.Size(91, 22)
        Me.broQ.TabIndex = 5101
        Me.broQ.Text = "0"
        '
        'broB
        '
        Me.broB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.broB.Location = New System.Drawing.Point(553, 256)
        Me.broB.Name = "broB"
        Me.broB.Size = New System.Drawing.Size(68, 22)
        Me.broB.TabIndex = 5102
        Me.broB.Text = "0"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(550, 234)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(115, 16)
        Me.Label73.TabIndex = 5103
        Me.Label73.Text = "No.of 40 Kg Bags"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.Location = New System.Drawing.Point(995, 71)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(80, 16)
        Me.Label70.TabIndex = 5100
        Me.Label70.Text = "No.of 50 Kg"
        '
        'Bag50
        '
        Me.Bag50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bag50.Location = New System.Drawing.Point(998, 94)
        Me.Bag50.Name = "Bag50"
        Me.Bag50.Size = New System.Drawing.Size(70, 22)
        Me.Bag50.TabIndex = 5099
        Me.Bag50.Text = "0"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(901, 71)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(80, 16)
        Me.Label69.TabIndex = 5098
        Me.Label69.Text = "No.of 26 Kg"
        '
        'Bag26
        '
        Me.Bag26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bag26.Location = New System.Drawing.Point(904, 94)
        Me.Bag26.Name = "Bag26"
        Me.Bag26.Size = New System.Drawing.Size(70, 22)
        Me.Bag26.TabIndex = 5097
        Me.Bag26.Text = "0"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(816, 72)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(80, 16)
        Me.Label68.TabIndex = 5096
        Me.Label68.Text = "No.of 10 Kg"
        '
        'Bag10
        '
        Me.Bag10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bag10.Location = New System.Drawing.Point(819, 95)
        Me.Bag10.Name = "Bag10"
        Me.Bag10.Size = New System.Drawing.Size(70, 22)
        Me.Bag10.TabIndex = 5095
        Me.Bag10.Text = "0"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(740, 73)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(73, 16)
        Me.Label67.TabIndex = 5094
        Me.Label67.Text = "No.of 5 Kg"
        '
        'Bag5
        '
        Me.Bag5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bag5.Location = New System.Drawing.Point(743, 96)
        Me.Bag5.Name = "Bag5"
        Me.Bag5.Size = New System.Drawing.Size(70, 22)
        Me.Bag5.TabIndex = 5093
        Me.Bag5.Text = "0"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(663, 73)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(73, 16)
        Me.Label66.TabIndex = 5092
        Me.Label66.Text = "No.of 1 Kg"
        '
        'Bag1
        '
        Me.Bag1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bag1.Location = New System.Drawing.Point(666, 96)
        Me.Bag1.Name = "Bag1"
        Me.Bag1.Size = New System.Drawing.Size(70, 22)
        Me.Bag1.TabIndex = 5091
        Me.Bag1.Text = "0"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(550, 73)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(97, 16)
        Me.Label65.TabIndex = 5090
        Me.Label65.Text = "No.of 1 Kg Pkt"
        '
        'Bag1Pkt
        '
        Me.Bag1Pkt.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bag1Pkt.Location = New System.Drawing.Point(553, 96)
        Me.Bag1Pkt.Name = "Bag1Pkt"
        Me.Bag1Pkt.Size = New System.Drawing.Size(70, 22)
        Me.Bag1Pkt.TabIndex = 5089
        Me.Bag1Pkt.Text = "0"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(550, 127)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(115, 16)
        Me.Label64.TabIndex = 5088
        Me.Label64.Text = "No.of 40 Kg Bags"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(947, 127)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 28)
        Me.Button1.TabIndex = 5080
        Me.Button1.Text = "Calculate"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lupdate
        '
        Me.lupdate.BackColor = System.Drawing.Color.Lime
        Me.lupdate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lupdate.Location = New System.Drawing.Point(947, 165)
        Me.lupdate.Name = "lupdate"
        Me.lupdate.Size = New System.Drawing.Size(126, 54)
        Me.lupdate.TabIndex = 2130
        Me.lupdate.Text = "UPDATE"
        Me.lupdate.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Yellow
        Me.Button5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(1027, 418)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(159, 25)
        Me.Button5.TabIndex = 5087
        Me.Button5.Text = "Periodic  Excess-Short"
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Cyan
        Me.Button4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(845, 353)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(193, 26)
        Me.Button4.TabIndex = 5086
        Me.Button4.Text = "Periodic ATTA Mill"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(781, 205)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(21, 18)
        Me.Label61.TabIndex = 5085
        Me.Label61.Text = "%"
        Me.Label61.Visible = False
        '
        'BtView
        '
        Me.BtView.BackColor = System.Drawing.Color.Yellow
        Me.BtView.Font = New System.Drawing.Font("Cambria", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtView.Location = New System.Drawing.Point(234, 466)
        Me.BtView.Name = "BtView"
        Me.BtView.Size = New System.Drawing.Size(153, 30)
        Me.BtView.TabIndex = 5084
        Me.BtView.Text = "Rice +/-                     ˅"
        Me.BtView.UseVisualStyleBackColor = False
        Me.BtView.Visible = False
        '
        'panExSh
        '
        Me.panExSh.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.panExSh.Controls.Add(Me.Button3)
        Me.panExSh.Controls.Add(Me.Label62)
        Me.panExSh.Controls.Add(Me.ricN2)
        Me.panExSh.Controls.Add(Me.ricQ2)
        Me.panExSh.Controls.Add(Me.Label63)
        Me.panExSh.Location = New System.Drawing.Point(1059, 336)
        Me.panExSh.Name = "panExSh"
        Me.panExSh.Size = New System.Drawing.Size(127, 46)
        Me.panExSh.TabIndex = 5083
        Me.panExSh.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Lime
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(278, 51)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(55, 32)
        Me.Button3.TabIndex = 5082
        Me.Button3.Text = "Save"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.Location = New System.Drawing.Point(10, 18)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(85, 16)
        Me.Label62.TabIndex = 5081
        Me.Label62.Text = "Rice Name :"
        '
        'ricN2
        '
        Me.ricN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ricN2.FormatString = "N0"
        Me.ricN2.FormattingEnabled = True
        Me.ricN2.Location = New System.Drawing.Point(110, 16)
        Me.ricN2.Name = "ricN2"
        Me.ricN2.Size = New System.Drawing.Size(153, 20)
        Me.ricN2.TabIndex = 5079
        '
        'ricQ2
        '
        Me.ricQ2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ricQ2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ricQ2.Location = New System.Drawing.Point(200, 58)
        Me.ricQ2.Name = "ricQ2"
        Me.ricQ2.Size = New System.Drawing.Size(63, 22)
        Me.ricQ2.TabIndex = 5080
        Me.ricQ2.Text = "0"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(11, 47)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(183, 32)
        Me.Label63.TabIndex = 5078
        Me.Label63.Text = "Rice Qty in Qtl. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "( + for Excess,  - for  Short ):"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Black
        Me.Label55.Location = New System.Drawing.Point(680, 490)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(21, 18)
        Me.Label55.TabIndex = 5073
        Me.Label55.Text = "%"
        Me.Label55.Visible = False
        '
        'KkhuP
        '
        Me.KkhuP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KkhuP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.KkhuP.Location = New System.Drawing.Point(628, 487)
        Me.KkhuP.Name = "KkhuP"
        Me.KkhuP.Size = New System.Drawing.Size(50, 22)
        Me.KkhuP.TabIndex = 5072
        Me.KkhuP.Text = "0"
        Me.KkhuP.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(644, 657)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(95, 16)
        Me.Label38.TabIndex = 5063
        Me.Label38.Text = "Dhula in Qtl. :"
        Me.Label38.Visible = False
        '
        'dhuQ
        '
        Me.dhuQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dhuQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.dhuQ.Location = New System.Drawing.Point(716, 680)
        Me.dhuQ.Name = "dhuQ"
        Me.dhuQ.Size = New System.Drawing.Size(51, 22)
        Me.dhuQ.TabIndex = 2120
        Me.dhuQ.Text = "0"
        Me.dhuQ.Visible = False
        '
        'dhuB
        '
        Me.dhuB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dhuB.Location = New System.Drawing.Point(795, 680)
        Me.dhuB.Name = "dhuB"
        Me.dhuB.Size = New System.Drawing.Size(53, 22)
        Me.dhuB.TabIndex = 2125
        Me.dhuB.Text = "0"
        Me.dhuB.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(793, 657)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 16)
        Me.Label39.TabIndex = 5061
        Me.Label39.Text = "Dhula Bags"
        Me.Label39.Visible = False
        '
        'chiB
        '
        Me.chiB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chiB.Location = New System.Drawing.Point(793, 628)
        Me.chiB.Name = "chiB"
        Me.chiB.Size = New System.Drawing.Size(56, 22)
        Me.chiB.TabIndex = 2115
        Me.chiB.Text = "0"
        Me.chiB.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Red
        Me.Label41.Location = New System.Drawing.Point(794, 606)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(76, 16)
        Me.Label41.TabIndex = 5060
        Me.Label41.Text = "Chita Bags"
        Me.Label41.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Red
        Me.Label42.Location = New System.Drawing.Point(642, 606)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(75, 16)
        Me.Label42.TabIndex = 5059
        Me.Label42.Text = "Chita Qtl. :"
        Me.Label42.Visible = False
        '
        'chiQ
        '
        Me.chiQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chiQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chiQ.Location = New System.Drawing.Point(716, 629)
        Me.chiQ.Name = "chiQ"
        Me.chiQ.Size = New System.Drawing.Size(51, 22)
        Me.chiQ.TabIndex = 2110
        Me.chiQ.Text = "0"
        Me.chiQ.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(644, 558)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(88, 16)
        Me.Label43.TabIndex = 5055
        Me.Label43.Text = "Agra in Qtl. :"
        Me.Label43.Visible = False
        '
        'agrB
        '
        Me.agrB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.agrB.Location = New System.Drawing.Point(794, 579)
        Me.agrB.Name = "agrB"
        Me.agrB.Size = New System.Drawing.Size(55, 22)
        Me.agrB.TabIndex = 2105
        Me.agrB.Text = "0"
        Me.agrB.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(795, 560)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(73, 16)
        Me.Label45.TabIndex = 5052
        Me.Label45.Text = "Agra Bags"
        Me.Label45.Visible = False
        '
        'PagrB
        '
        Me.PagrB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagrB.Location = New System.Drawing.Point(794, 535)
        Me.PagrB.Name = "PagrB"
        Me.PagrB.Size = New System.Drawing.Size(55, 22)
        Me.PagrB.TabIndex = 2095
        Me.PagrB.Text = "0"
        Me.PagrB.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(796, 514)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(117, 16)
        Me.Label47.TabIndex = 5050
        Me.Label47.Text = "Pacha Agra Bags"
        Me.Label47.Visible = False
        '
        'agrQ
        '
        Me.agrQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.agrQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.agrQ.Location = New System.Drawing.Point(713, 579)
        Me.agrQ.Name = "agrQ"
        Me.agrQ.Size = New System.Drawing.Size(51, 22)
        Me.agrQ.TabIndex = 2100
        Me.agrQ.Text = "0"
        Me.agrQ.Visible = False
        '
        'PagrQ
        '
        Me.PagrQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PagrQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PagrQ.Location = New System.Drawing.Point(712, 535)
        Me.PagrQ.Name = "PagrQ"
        Me.PagrQ.Size = New System.Drawing.Size(51, 22)
        Me.PagrQ.TabIndex = 2090
        Me.PagrQ.Text = "0"
        Me.PagrQ.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(644, 514)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(132, 16)
        Me.Label50.TabIndex = 5047
        Me.Label50.Text = "Pacha Agra in Qtl. :"
        Me.Label50.Visible = False
        '
        'KkhuB
        '
        Me.KkhuB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KkhuB.Location = New System.Drawing.Point(795, 486)
        Me.KkhuB.Name = "KkhuB"
        Me.KkhuB.Size = New System.Drawing.Size(54, 22)
        Me.KkhuB.TabIndex = 2055
        Me.KkhuB.Text = "0"
        Me.KkhuB.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(781, 468)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(117, 16)
        Me.Label36.TabIndex = 5036
        Me.Label36.Text = "Koma Khud Bags"
        Me.Label36.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(629, 468)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(132, 16)
        Me.Label37.TabIndex = 5035
        Me.Label37.Text = "Koma Khud in Qtl. :"
        Me.Label37.Visible = False
        '
        'KkhuQ
        '
        Me.KkhuQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KkhuQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.KkhuQ.Location = New System.Drawing.Point(712, 487)
        Me.KkhuQ.Name = "KkhuQ"
        Me.KkhuQ.Size = New System.Drawing.Size(50, 22)
        Me.KkhuQ.TabIndex = 2050
        Me.KkhuQ.Text = "0"
        Me.KkhuQ.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Cyan
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(1066, 385)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(131, 26)
        Me.Button2.TabIndex = 5082
        Me.Button2.Text = "Periodic Paddy Mill"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.dp2)
        Me.Panel4.Controls.Add(Me.Label59)
        Me.Panel4.Controls.Add(Me.Label60)
        Me.Panel4.Controls.Add(Me.dp1)
        Me.Panel4.Location = New System.Drawing.Point(840, 246)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(198, 66)
        Me.Panel4.TabIndex = 5081
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(90, 37)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(95, 20)
        Me.dp2.TabIndex = 10
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Location = New System.Drawing.Point(16, 13)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(69, 13)
        Me.Label59.TabIndex = 77
        Me.Label59.Text = "Start Date:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Location = New System.Drawing.Point(21, 39)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(64, 13)
        Me.Label60.TabIndex = 77
        Me.Label60.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(90, 9)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 9
        '
        'kurP
        '
        Me.kurP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.kurP.Location = New System.Drawing.Point(725, 203)
        Me.kurP.Name = "kurP"
        Me.kurP.Size = New System.Drawing.Size(50, 22)
        Me.kurP.TabIndex = 5079
        Me.kurP.Text = "0"
        Me.kurP.Visible = False
        '
        'rejP
        '
        Me.rejP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rejP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rejP.Location = New System.Drawing.Point(777, 385)
        Me.rejP.Name = "rejP"
        Me.rejP.Size = New System.Drawing.Size(50, 22)
        Me.rejP.TabIndex = 5078
        Me.rejP.Text = "0"
        Me.rejP.Visible = False
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Black
        Me.Label57.Location = New System.Drawing.Point(379, 98)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(21, 18)
        Me.Label57.TabIndex = 5077
        Me.Label57.Text = "%"
        '
        'attaP
        '
        Me.attaP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.attaP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.attaP.Location = New System.Drawing.Point(324, 95)
        Me.attaP.Name = "attaP"
        Me.attaP.Size = New System.Drawing.Size(48, 22)
        Me.attaP.TabIndex = 5076
        Me.attaP.Text = "92"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(375, 201)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(21, 18)
        Me.Label56.TabIndex = 5075
        Me.Label56.Text = "%"
        '
        'rejeP
        '
        Me.rejeP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rejeP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rejeP.Location = New System.Drawing.Point(323, 198)
        Me.rejeP.Name = "rejeP"
        Me.rejeP.Size = New System.Drawing.Size(50, 22)
        Me.rejeP.TabIndex = 5074
        Me.rejeP.Text = "2"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(591, 395)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(21, 18)
        Me.Label54.TabIndex = 5071
        Me.Label54.Text = "%"
        Me.Label54.Visible = False
        '
        'husP
        '
        Me.husP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.husP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.husP.Location = New System.Drawing.Point(539, 392)
        Me.husP.Name = "husP"
        Me.husP.Size = New System.Drawing.Size(50, 22)
        Me.husP.TabIndex = 5070
        Me.husP.Text = "0"
        Me.husP.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(375, 147)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(21, 18)
        Me.Label53.TabIndex = 5069
        Me.Label53.Text = "%"
        '
        'bhusP
        '
        Me.bhusP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bhusP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bhusP.Location = New System.Drawing.Point(323, 144)
        Me.bhusP.Name = "bhusP"
        Me.bhusP.Size = New System.Drawing.Size(50, 22)
        Me.bhusP.TabIndex = 5068
        Me.bhusP.Text = "4"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(590, 347)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(21, 18)
        Me.Label52.TabIndex = 5067
        Me.Label52.Text = "%"
        Me.Label52.Visible = False
        '
        'ObraP
        '
        Me.ObraP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObraP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ObraP.Location = New System.Drawing.Point(538, 344)
        Me.ObraP.Name = "ObraP"
        Me.ObraP.Size = New System.Drawing.Size(50, 22)
        Me.ObraP.TabIndex = 5066
        Me.ObraP.Text = "0"
        Me.ObraP.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(507, 321)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(21, 18)
        Me.Label51.TabIndex = 5065
        Me.Label51.Text = "%"
        Me.Label51.Visible = False
        '
        'SbraP
        '
        Me.SbraP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SbraP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SbraP.Location = New System.Drawing.Point(455, 318)
        Me.SbraP.Name = "SbraP"
        Me.SbraP.Size = New System.Drawing.Size(50, 22)
        Me.SbraP.TabIndex = 5064
        Me.SbraP.Text = "0"
        Me.SbraP.Visible = False
        '
        'kurQ
        '
        Me.kurQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.kurQ.Location = New System.Drawing.Point(810, 203)
        Me.kurQ.Name = "kurQ"
        Me.kurQ.Size = New System.Drawing.Size(51, 22)
        Me.kurQ.TabIndex = 2080
        Me.kurQ.Text = "0"
        Me.kurQ.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Red
        Me.Label44.Location = New System.Drawing.Point(813, 154)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(73, 16)
        Me.Label44.TabIndex = 5053
        Me.Label44.Text = "Kura Bags"
        Me.Label44.Visible = False
        '
        'kurB
        '
        Me.kurB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.kurB.Location = New System.Drawing.Point(816, 177)
        Me.kurB.Name = "kurB"
        Me.kurB.Size = New System.Drawing.Size(53, 22)
        Me.kurB.TabIndex = 2085
        Me.kurB.Text = "0"
        Me.kurB.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(932, 366)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(107, 16)
        Me.Label46.TabIndex = 5051
        Me.Label46.Text = "Rejection  Bags"
        Me.Label46.Visible = False
        '
        'rejB
        '
        Me.rejB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rejB.Location = New System.Drawing.Point(983, 385)
        Me.rejB.Name = "rejB"
        Me.rejB.Size = New System.Drawing.Size(67, 22)
        Me.rejB.TabIndex = 2075
        Me.rejB.Text = "0"
        Me.rejB.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Red
        Me.Label48.Location = New System.Drawing.Point(722, 180)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(88, 16)
        Me.Label48.TabIndex = 5049
        Me.Label48.Text = "Kura in Qtl. :"
        Me.Label48.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(784, 366)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(118, 16)
        Me.Label49.TabIndex = 5048
        Me.Label49.Text = "Rejection in Qtl. :"
        Me.Label49.Visible = False
        '
        'rejQ
        '
        Me.rejQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rejQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rejQ.Location = New System.Drawing.Point(858, 385)
        Me.rejQ.Name = "rejQ"
        Me.rejQ.Size = New System.Drawing.Size(51, 22)
        Me.rejQ.TabIndex = 2070
        Me.rejQ.Text = "0"
        Me.rejQ.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(407, 175)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(129, 16)
        Me.Label34.TabIndex = 5039
        Me.Label34.Text = "REJECTION in Kg. :"
        '
        'rejeQ
        '
        Me.rejeQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rejeQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.rejeQ.Location = New System.Drawing.Point(407, 198)
        Me.rejeQ.Name = "rejeQ"
        Me.rejeQ.Size = New System.Drawing.Size(91, 22)
        Me.rejeQ.TabIndex = 2060
        Me.rejeQ.Text = "0"
        '
        'rejeB
        '
        Me.rejeB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rejeB.Location = New System.Drawing.Point(553, 199)
        Me.rejeB.Name = "rejeB"
        Me.rejeB.Size = New System.Drawing.Size(68, 22)
        Me.rejeB.TabIndex = 2065
        Me.rejeB.Text = "0"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(550, 177)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(115, 16)
        Me.Label35.TabIndex = 5037
        Me.Label35.Text = "No.of 30 Kg Bags"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(537, 322)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(110, 16)
        Me.Label31.TabIndex = 5031
        Me.Label31.Text = "Oil Bran in Qtl. :"
        Me.Label31.Visible = False
        '
        'ObraQ
        '
        Me.ObraQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObraQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ObraQ.Location = New System.Drawing.Point(620, 345)
        Me.ObraQ.Name = "ObraQ"
        Me.ObraQ.Size = New System.Drawing.Size(50, 22)
        Me.ObraQ.TabIndex = 2020
        Me.ObraQ.Text = "0"
        Me.ObraQ.Visible = False
        '
        'padB
        '
        Me.padB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.padB.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.padB.Location = New System.Drawing.Point(517, 34)
        Me.padB.Name = "padB"
        Me.padB.Size = New System.Drawing.Size(122, 22)
        Me.padB.TabIndex = 5028
        Me.padB.Text = "0"
        Me.padB.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Red
        Me.Label30.Location = New System.Drawing.Point(514, 9)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(97, 16)
        Me.Label30.TabIndex = 5029
        Me.Label30.Text = "Issued in Bag:"
        Me.Label30.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Cyan
        Me.Panel3.Controls.Add(Me.cBag)
        Me.Panel3.Controls.Add(Me.Label29)
        Me.Panel3.Controls.Add(Me.LiabShow)
        Me.Panel3.Controls.Add(Me.cQty)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.SalRemo)
        Me.Panel3.Controls.Add(Me.SalAdd)
        Me.Panel3.Controls.Add(Me.dg3)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.cPad)
        Me.Panel3.Location = New System.Drawing.Point(8, 318)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(412, 84)
        Me.Panel3.TabIndex = 5027
        Me.Panel3.Visible = False
        '
        'cBag
        '
        Me.cBag.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cBag.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cBag.Location = New System.Drawing.Point(300, 58)
        Me.cBag.Name = "cBag"
        Me.cBag.Size = New System.Drawing.Size(76, 22)
        Me.cBag.TabIndex = 5028
        Me.cBag.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Red
        Me.Label29.Location = New System.Drawing.Point(297, 39)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(82, 16)
        Me.Label29.TabIndex = 5027
        Me.Label29.Text = "No of Bag. :"
        '
        'LiabShow
        '
        Me.LiabShow.BackColor = System.Drawing.Color.Yellow
        Me.LiabShow.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LiabShow.Location = New System.Drawing.Point(425, 136)
        Me.LiabShow.Name = "LiabShow"
        Me.LiabShow.Size = New System.Drawing.Size(75, 32)
        Me.LiabShow.TabIndex = 1627
        Me.LiabShow.Text = "Show"
        Me.LiabShow.UseVisualStyleBackColor = False
        '
        'cQty
        '
        Me.cQty.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.cQty.Location = New System.Drawing.Point(206, 59)
        Me.cQty.Name = "cQty"
        Me.cQty.Size = New System.Drawing.Size(76, 22)
        Me.cQty.TabIndex = 5026
        Me.cQty.Text = "0"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Red
        Me.Label27.Location = New System.Drawing.Point(203, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(79, 16)
        Me.Label27.TabIndex = 5025
        Me.Label27.Text = "Qty in Qtl. :"
        '
        'SalRemo
        '
        Me.SalRemo.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.SalRemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalRemo.Location = New System.Drawing.Point(425, 211)
        Me.SalRemo.Name = "SalRemo"
        Me.SalRemo.Size = New System.Drawing.Size(75, 32)
        Me.SalRemo.TabIndex = 1626
        Me.SalRemo.Text = "Remove"
        Me.SalRemo.UseVisualStyleBackColor = False
        '
        'SalAdd
        '
        Me.SalAdd.BackColor = System.Drawing.Color.Lime
        Me.SalAdd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SalAdd.Location = New System.Drawing.Point(425, 54)
        Me.SalAdd.Name = "SalAdd"
        Me.SalAdd.Size = New System.Drawing.Size(75, 32)
        Me.SalAdd.TabIndex = 1625
        Me.SalAdd.Text = "Add"
        Me.SalAdd.UseVisualStyleBackColor = False
        '
        'dg3
        '
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Location = New System.Drawing.Point(12, 92)
        Me.dg3.Name = "dg3"
        Me.dg3.Size = New System.Drawing.Size(407, 150)
        Me.dg3.TabIndex = 1624
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(9, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(189, 18)
        Me.Label28.TabIndex = 1618
        Me.Label28.Text = "Paddy Issued for Milling ::"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Red
        Me.Label15.Location = New System.Drawing.Point(8, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(97, 16)
        Me.Label15.TabIndex = 1444
        Me.Label15.Text = "Paddy Name :"
        '
        'cPad
        '
        Me.cPad.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cPad.FormatString = "N0"
        Me.cPad.FormattingEnabled = True
        Me.cPad.Location = New System.Drawing.Point(11, 61)
        Me.cPad.Name = "cPad"
        Me.cPad.Size = New System.Drawing.Size(183, 20)
        Me.cPad.TabIndex = 1443
        '
        'pan
        '
        Me.pan.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pan.Controls.Add(Me.AgNa)
        Me.pan.Controls.Add(Me.Label25)
        Me.pan.Location = New System.Drawing.Point(930, 532)
        Me.pan.Name = "pan"
        Me.pan.Size = New System.Drawing.Size(206, 73)
        Me.pan.TabIndex = 1462
        Me.pan.Visible = False
        '
        'AgNa
        '
        Me.AgNa.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AgNa.FormatString = "N0"
        Me.AgNa.FormattingEnabled = True
        Me.AgNa.Location = New System.Drawing.Point(10, 35)
        Me.AgNa.Name = "AgNa"
        Me.AgNa.Size = New System.Drawing.Size(159, 23)
        Me.AgNa.TabIndex = 1460
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(157, 16)
        Me.Label25.TabIndex = 1461
        Me.Label25.Text = "Agency Name (Ledger):"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(930, 477)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(109, 19)
        Me.Label24.TabIndex = 1459
        Me.Label24.Text = "Milling Type :"
        Me.Label24.Visible = False
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd2.Location = New System.Drawing.Point(1020, 506)
        Me.rd2.Name = "rd2"
        Me.rd2.Size = New System.Drawing.Size(59, 20)
        Me.rd2.TabIndex = 1458
        Me.rd2.Text = "CMR"
        Me.rd2.UseVisualStyleBackColor = True
        Me.rd2.Visible = False
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Checked = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd1.Location = New System.Drawing.Point(934, 506)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(76, 20)
        Me.rd1.TabIndex = 1457
        Me.rd1.TabStop = True
        Me.rd1.Text = "Normal"
        Me.rd1.UseVisualStyleBackColor = True
        Me.rd1.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(34, 474)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 16)
        Me.Label12.TabIndex = 1440
        Me.Label12.Text = "Month  :"
        Me.Label12.Visible = False
        '
        'showMon
        '
        Me.showMon.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.showMon.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showMon.Location = New System.Drawing.Point(31, 522)
        Me.showMon.Name = "showMon"
        Me.showMon.Size = New System.Drawing.Size(152, 38)
        Me.showMon.TabIndex = 1439
        Me.showMon.Text = "Show Quantity of the Month"
        Me.showMon.UseVisualStyleBackColor = False
        Me.showMon.Visible = False
        '
        'mon
        '
        Me.mon.FormattingEnabled = True
        Me.mon.Location = New System.Drawing.Point(31, 495)
        Me.mon.Name = "mon"
        Me.mon.Size = New System.Drawing.Size(150, 21)
        Me.mon.TabIndex = 1438
        Me.mon.Visible = False
        '
        'lshow
        '
        Me.lshow.BackColor = System.Drawing.Color.Yellow
        Me.lshow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lshow.Location = New System.Drawing.Point(845, 318)
        Me.lshow.Name = "lshow"
        Me.lshow.Size = New System.Drawing.Size(193, 28)
        Me.lshow.TabIndex = 88
        Me.lshow.Text = "Periodic  Mill"
        Me.lshow.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(417, 474)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(187, 14)
        Me.Label16.TabIndex = 5024
        Me.Label16.Text = "( Batch No = 0  means No Details )"
        Me.Label16.Visible = False
        '
        'cnew
        '
        Me.cnew.BackColor = System.Drawing.Color.Cyan
        Me.cnew.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnew.Location = New System.Drawing.Point(45, 7)
        Me.cnew.Name = "cnew"
        Me.cnew.Size = New System.Drawing.Size(109, 26)
        Me.cnew.TabIndex = 5023
        Me.cnew.Text = "New Batch"
        Me.cnew.UseVisualStyleBackColor = False
        '
        'bNo
        '
        Me.bNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bNo.FormatString = "N0"
        Me.bNo.FormattingEnabled = True
        Me.bNo.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.bNo.Location = New System.Drawing.Point(43, 73)
        Me.bNo.Name = "bNo"
        Me.bNo.Size = New System.Drawing.Size(140, 23)
        Me.bNo.TabIndex = 5022
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.Location = New System.Drawing.Point(203, 34)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(26, 16)
        Me.Label58.TabIndex = 5021
        Me.Label58.Text = "NA"
        Me.Label58.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(44, 46)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(90, 19)
        Me.Label26.TabIndex = 1463
        Me.Label26.Text = "Batch No :"
        '
        'husB
        '
        Me.husB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.husB.Location = New System.Drawing.Point(747, 392)
        Me.husB.Name = "husB"
        Me.husB.Size = New System.Drawing.Size(70, 22)
        Me.husB.TabIndex = 2045
        Me.husB.Text = "0"
        Me.husB.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Red
        Me.Label22.Location = New System.Drawing.Point(693, 373)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 16)
        Me.Label22.TabIndex = 1456
        Me.Label22.Text = "Husk Bags"
        Me.Label22.Visible = False
        '
        'ObraB
        '
        Me.ObraB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ObraB.Location = New System.Drawing.Point(744, 345)
        Me.ObraB.Name = "ObraB"
        Me.ObraB.Size = New System.Drawing.Size(68, 22)
        Me.ObraB.TabIndex = 2025
        Me.ObraB.Text = "0"
        Me.ObraB.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(688, 322)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 16)
        Me.Label21.TabIndex = 1454
        Me.Label21.Text = "Oil Bran Bags"
        Me.Label21.Visible = False
        '
        'bhusB
        '
        Me.bhusB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bhusB.Location = New System.Drawing.Point(551, 149)
        Me.bhusB.Name = "bhusB"
        Me.bhusB.Size = New System.Drawing.Size(70, 22)
        Me.bhusB.TabIndex = 2035
        Me.bhusB.Text = "0"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Red
        Me.Label20.Location = New System.Drawing.Point(1077, 305)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(120, 16)
        Me.Label20.TabIndex = 1452
        Me.Label20.Text = "Broken Rice Bags"
        Me.Label20.Visible = False
        '
        'SbraB
        '
        Me.SbraB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SbraB.Location = New System.Drawing.Point(658, 318)
        Me.SbraB.Name = "SbraB"
        Me.SbraB.Size = New System.Drawing.Size(71, 22)
        Me.SbraB.TabIndex = 2015
        Me.SbraB.Text = "0"
        Me.SbraB.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(605, 296)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 16)
        Me.Label18.TabIndex = 1450
        Me.Label18.Text = "Silky Bran Bags"
        Me.Label18.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Red
        Me.Label17.Location = New System.Drawing.Point(538, 373)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 16)
        Me.Label17.TabIndex = 1448
        Me.Label17.Text = "Husk in Qtl. :"
        Me.Label17.Visible = False
        '
        'husQ
        '
        Me.husQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.husQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.husQ.Location = New System.Drawing.Point(621, 392)
        Me.husQ.Name = "husQ"
        Me.husQ.Size = New System.Drawing.Size(50, 22)
        Me.husQ.TabIndex = 2040
        Me.husQ.Text = "0"
        Me.husQ.Visible = False
        '
        'ricN
        '
        Me.ricN.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ricN.FormatString = "N0"
        Me.ricN.FormattingEnabled = True
        Me.ricN.Location = New System.Drawing.Point(235, 34)
        Me.ricN.Name = "ricN"
        Me.ricN.Size = New System.Drawing.Size(63, 20)
        Me.ricN.TabIndex = 2000
        Me.ricN.Text = "NA"
        Me.ricN.Visible = False
        '
        'bhusQ
        '
        Me.bhusQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bhusQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.bhusQ.Location = New System.Drawing.Point(404, 146)
        Me.bhusQ.Name = "bhusQ"
        Me.bhusQ.Size = New System.Drawing.Size(91, 22)
        Me.bhusQ.TabIndex = 2030
        Me.bhusQ.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(406, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 16)
        Me.Label13.TabIndex = 1442
        Me.Label13.Text = "BHUSHI in Kg :"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Cyan
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.tPh)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.tricBrok)
        Me.Panel2.Controls.Add(Me.tmil)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.tbra)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.tric)
        Me.Panel2.Controls.Add(Me.tpad)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Location = New System.Drawing.Point(94, 567)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(431, 69)
        Me.Panel2.TabIndex = 1435
        Me.Panel2.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(769, 12)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(119, 16)
        Me.Label23.TabIndex = 1442
        Me.Label23.Text = "Husk Production :"
        Me.Label23.Visible = False
        '
        'tPh
        '
        Me.tPh.Enabled = False
        Me.tPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tPh.Location = New System.Drawing.Point(772, 33)
        Me.tPh.Name = "tPh"
        Me.tPh.Size = New System.Drawing.Size(105, 20)
        Me.tPh.TabIndex = 1441
        Me.tPh.Text = "0"
        Me.tPh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tPh.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(372, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 16)
        Me.Label14.TabIndex = 1439
        Me.Label14.Text = "Broken Rice:"
        Me.Label14.Visible = False
        '
        'tricBrok
        '
        Me.tricBrok.Enabled = False
        Me.tricBrok.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tricBrok.Location = New System.Drawing.Point(375, 34)
        Me.tricBrok.Name = "tricBrok"
        Me.tricBrok.Size = New System.Drawing.Size(85, 20)
        Me.tricBrok.TabIndex = 1438
        Me.tricBrok.Text = "0"
        Me.tricBrok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tricBrok.Visible = False
        '
        'tmil
        '
        Me.tmil.Enabled = False
        Me.tmil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tmil.Location = New System.Drawing.Point(629, 33)
        Me.tmil.Name = "tmil"
        Me.tmil.Size = New System.Drawing.Size(105, 20)
        Me.tmil.TabIndex = 1437
        Me.tmil.Text = "0"
        Me.tmil.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tmil.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(624, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 16)
        Me.Label11.TabIndex = 1436
        Me.Label11.Text = "Milling Prograss :"
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(485, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(119, 16)
        Me.Label10.TabIndex = 1435
        Me.Label10.Text = "Bran Production :"
        Me.Label10.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 19)
        Me.Label8.TabIndex = 1428
        Me.Label8.Text = "Total  :"
        Me.Label8.Visible = False
        '
        'tbra
        '
        Me.tbra.Enabled = False
        Me.tbra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbra.Location = New System.Drawing.Point(517, 34)
        Me.tbra.Name = "tbra"
        Me.tbra.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.tbra.Size = New System.Drawing.Size(70, 20)
        Me.tbra.TabIndex = 1434
        Me.tbra.Text = "0"
        Me.tbra.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(225, 15)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(117, 16)
        Me.Label7.TabIndex = 1431
        Me.Label7.Text = "Rice Production :"
        Me.Label7.Visible = False
        '
        'tric
        '
        Me.tric.Enabled = False
        Me.tric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tric.Location = New System.Drawing.Point(228, 34)
        Me.tric.Name = "tric"
        Me.tric.Size = New System.Drawing.Size(85, 20)
        Me.tric.TabIndex = 1429
        Me.tric.Text = "0"
        Me.tric.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tric.Visible = False
        '
        'tpad
        '
        Me.tpad.Enabled = False
        Me.tpad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tpad.Location = New System.Drawing.Point(70, 34)
        Me.tpad.Name = "tpad"
        Me.tpad.Size = New System.Drawing.Size(84, 20)
        Me.tpad.TabIndex = 1430
        Me.tpad.Text = "0"
        Me.tpad.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.tpad.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(67, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(100, 16)
        Me.Label19.TabIndex = 1432
        Me.Label19.Text = "Paddy Issued :"
        Me.Label19.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(263, 540)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(190, 16)
        Me.Label1.TabIndex = 1411
        Me.Label1.Text = "Steeping in Progress in Qtl. :"
        Me.Label1.Visible = False
        '
        'qste
        '
        Me.qste.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qste.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.qste.Location = New System.Drawing.Point(456, 536)
        Me.qste.Name = "qste"
        Me.qste.Size = New System.Drawing.Size(67, 22)
        Me.qste.TabIndex = 32
        Me.qste.Text = "0"
        Me.qste.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(275, 511)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 16)
        Me.Label6.TabIndex = 1409
        Me.Label6.Text = "Milling Progressive in Qtl. :"
        Me.Label6.Visible = False
        '
        'qmil
        '
        Me.qmil.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qmil.Location = New System.Drawing.Point(456, 508)
        Me.qmil.Name = "qmil"
        Me.qmil.Size = New System.Drawing.Size(69, 22)
        Me.qmil.TabIndex = 31
        Me.qmil.Text = "0"
        Me.qmil.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(453, 296)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 16)
        Me.Label4.TabIndex = 1407
        Me.Label4.Text = "Silky Bran in Qtl. :"
        Me.Label4.Visible = False
        '
        'SbraQ
        '
        Me.SbraQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SbraQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SbraQ.Location = New System.Drawing.Point(536, 319)
        Me.SbraQ.Name = "SbraQ"
        Me.SbraQ.Size = New System.Drawing.Size(50, 22)
        Me.SbraQ.TabIndex = 2010
        Me.SbraQ.Text = "0"
        Me.SbraQ.Visible = False
        '
        'attaQ
        '
        Me.attaQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.attaQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.attaQ.Location = New System.Drawing.Point(405, 94)
        Me.attaQ.Name = "attaQ"
        Me.attaQ.Size = New System.Drawing.Size(90, 22)
        Me.attaQ.TabIndex = 2005
        Me.attaQ.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(405, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 16)
        Me.Label2.TabIndex = 1403
        Me.Label2.Text = "ATTA Qty in Kg. :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(188, 431)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(223, 15)
        Me.Label9.TabIndex = 1402
        Me.Label9.Text = "To Delete Entry Click on Any Cell of Row"
        Me.Label9.UseWaitCursor = True
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(577, 431)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(39, 13)
        Me.co.TabIndex = 1392
        Me.co.Text = "count"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(481, 431)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 13)
        Me.Label5.TabIndex = 1391
        Me.Label5.Text = "Record Found :"
        '
        'dgSum
        '
        Me.dgSum.BackColor = System.Drawing.Color.Yellow
        Me.dgSum.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgSum.Location = New System.Drawing.Point(851, 424)
        Me.dgSum.Name = "dgSum"
        Me.dgSum.Size = New System.Drawing.Size(125, 23)
        Me.dgSum.TabIndex = 1380
        Me.dgSum.Text = "Sum of Selected Items"
        Me.dgSum.UseVisualStyleBackColor = False
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(673, 424)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(154, 23)
        Me.exp_excel.TabIndex = 1378
        Me.exp_excel.Text = "Export to Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'ldelete
        '
        Me.ldelete.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ldelete.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ldelete.Location = New System.Drawing.Point(43, 236)
        Me.ldelete.Name = "ldelete"
        Me.ldelete.Size = New System.Drawing.Size(98, 33)
        Me.ldelete.TabIndex = 1329
        Me.ldelete.Text = "DELETE "
        Me.ldelete.UseVisualStyleBackColor = False
        '
        'lsave
        '
        Me.lsave.BackColor = System.Drawing.Color.Lime
        Me.lsave.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lsave.Location = New System.Drawing.Point(45, 170)
        Me.lsave.Name = "lsave"
        Me.lsave.Size = New System.Drawing.Size(140, 33)
        Me.lsave.TabIndex = 33
        Me.lsave.Text = "Save Batch"
        Me.lsave.UseVisualStyleBackColor = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(12, 430)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(163, 15)
        Me.Label40.TabIndex = 1341
        Me.Label40.Text = "Quantity in Milling Process :"
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(4, 453)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1201, 252)
        Me.dg1.TabIndex = 1340
        '
        'padQ
        '
        Me.padQ.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.padQ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.padQ.Location = New System.Drawing.Point(408, 34)
        Me.padQ.Name = "padQ"
        Me.padQ.Size = New System.Drawing.Size(86, 22)
        Me.padQ.TabIndex = 22
        Me.padQ.Text = "0"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Red
        Me.Label33.Location = New System.Drawing.Point(360, 12)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(134, 16)
        Me.Label33.TabIndex = 104
        Me.Label33.Text = "Wheat Issued in Kg:"
        '
        'tdat
        '
        Me.tdat.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.tdat.Location = New System.Drawing.Point(45, 134)
        Me.tdat.Name = "tdat"
        Me.tdat.Size = New System.Drawing.Size(138, 26)
        Me.tdat.TabIndex = 11
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(45, 107)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(145, 16)
        Me.Label32.TabIndex = 102
        Me.Label32.Text = "Milling Process Date :"
        '
        'lrefresh
        '
        Me.lrefresh.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lrefresh.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lrefresh.Location = New System.Drawing.Point(615, 3)
        Me.lrefresh.Name = "lrefresh"
        Me.lrefresh.Size = New System.Drawing.Size(98, 30)
        Me.lrefresh.TabIndex = 1328
        Me.lrefresh.Text = "Refresh"
        Me.lrefresh.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.lrefresh)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1222, 38)
        Me.Panel1.TabIndex = 1309
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(720, 3)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(79, 29)
        Me.Button9.TabIndex = 300
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(33, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(202, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Entry for Milling Process"
        '
        'MillingProcess
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1222, 749)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel5)
        Me.MaximizeBox = False
        Me.Name = "MillingProcess"
        Me.Text = "Entry for Milling Process"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.panExSh.ResumeLayout(False)
        Me.panExSh.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan.ResumeLayout(False)
        Me.pan.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
