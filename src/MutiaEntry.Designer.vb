<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MutiaEntry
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
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cdele = New System.Windows.Forms.Button
        Me.cupdat = New System.Windows.Forms.Button
        Me.rat = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.csave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cnam = New System.Windows.Forms.ComboBox
        Me.rema = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.amt = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.qty11 = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.sdat = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.cdisp = New System.Windows.Forms.Button
        Me.cset = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.co = New System.Windows.Forms.Label
        Me.Label40 = New System.Windows.Forms.Label
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.exp_excel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.disp = New System.Windows.Forms.Button
        Me.payTo = New System.Windows.Forms.ComboBox
        Me.head = New System.Windows.Forms.Label
        Me.dele = New System.Windows.Forms.Button
        Me.lna = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.totPeri = New System.Windows.Forms.Button
        Me.dp2 = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.dp1 = New System.Windows.Forms.DateTimePicker
        Me.vno = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel2.Controls.Add(Me.cdele)
        Me.Panel2.Controls.Add(Me.cupdat)
        Me.Panel2.Controls.Add(Me.rat)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.csave)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.cnam)
        Me.Panel2.Location = New System.Drawing.Point(870, 41)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(380, 112)
        Me.Panel2.TabIndex = 328
        '
        'cdele
        '
        Me.cdele.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cdele.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdele.Location = New System.Drawing.Point(241, 64)
        Me.cdele.Margin = New System.Windows.Forms.Padding(4)
        Me.cdele.Name = "cdele"
        Me.cdele.Size = New System.Drawing.Size(61, 35)
        Me.cdele.TabIndex = 330
        Me.cdele.Text = "Delete "
        Me.cdele.UseVisualStyleBackColor = False
        '
        'cupdat
        '
        Me.cupdat.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cupdat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cupdat.Location = New System.Drawing.Point(132, 64)
        Me.cupdat.Margin = New System.Windows.Forms.Padding(4)
        Me.cupdat.Name = "cupdat"
        Me.cupdat.Size = New System.Drawing.Size(101, 35)
        Me.cupdat.TabIndex = 332
        Me.cupdat.Text = "Rate Update"
        Me.cupdat.UseVisualStyleBackColor = False
        '
        'rat
        '
        Me.rat.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rat.Location = New System.Drawing.Point(291, 33)
        Me.rat.Name = "rat"
        Me.rat.Size = New System.Drawing.Size(64, 22)
        Me.rat.TabIndex = 1388
        Me.rat.Text = "0"
        Me.rat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(288, 11)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 16)
        Me.Label32.TabIndex = 1389
        Me.Label32.Text = "Rate/Bag. :"
        '
        'csave
        '
        Me.csave.BackColor = System.Drawing.Color.Lime
        Me.csave.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.csave.Location = New System.Drawing.Point(23, 62)
        Me.csave.Margin = New System.Windows.Forms.Padding(4)
        Me.csave.Name = "csave"
        Me.csave.Size = New System.Drawing.Size(101, 37)
        Me.csave.TabIndex = 329
        Me.csave.Text = "Save New Work"
        Me.csave.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 16)
        Me.Label4.TabIndex = 263
        Me.Label4.Text = "Work Name :"
        '
        'cnam
        '
        Me.cnam.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cnam.FormatString = "N0"
        Me.cnam.FormattingEnabled = True
        Me.cnam.Location = New System.Drawing.Point(21, 33)
        Me.cnam.Name = "cnam"
        Me.cnam.Size = New System.Drawing.Size(254, 22)
        Me.cnam.TabIndex = 264
        '
        'rema
        '
        Me.rema.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rema.Location = New System.Drawing.Point(695, 165)
        Me.rema.Multiline = True
        Me.rema.Name = "rema"
        Me.rema.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rema.Size = New System.Drawing.Size(299, 27)
        Me.rema.TabIndex = 2381
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(631, 166)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 16)
        Me.Label33.TabIndex = 2380
        Me.Label33.Text = "Remark : "
        '
        'amt
        '
        Me.amt.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.amt.Location = New System.Drawing.Point(770, 343)
        Me.amt.Name = "amt"
        Me.amt.Size = New System.Drawing.Size(77, 22)
        Me.amt.TabIndex = 1390
        Me.amt.Text = "0"
        Me.amt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.amt.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(773, 323)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 16)
        Me.Label5.TabIndex = 1391
        Me.Label5.Text = "Amount :"
        Me.Label5.Visible = False
        '
        'qty11
        '
        Me.qty11.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.qty11.Location = New System.Drawing.Point(681, 342)
        Me.qty11.Name = "qty11"
        Me.qty11.Size = New System.Drawing.Size(74, 22)
        Me.qty11.TabIndex = 1313
        Me.qty11.Text = "0"
        Me.qty11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.qty11.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(507, 345)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(45, 16)
        Me.Label21.TabIndex = 261
        Me.Label21.Text = "Date :"
        Me.Label21.Visible = False
        '
        'sdat
        '
        Me.sdat.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sdat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.sdat.Location = New System.Drawing.Point(558, 342)
        Me.sdat.Name = "sdat"
        Me.sdat.Size = New System.Drawing.Size(106, 22)
        Me.sdat.TabIndex = 262
        Me.sdat.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(678, 324)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 15)
        Me.Label1.TabIndex = 274
        Me.Label1.Text = "No of Bags:"
        Me.Label1.Visible = False
        '
        'cdisp
        '
        Me.cdisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cdisp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cdisp.Location = New System.Drawing.Point(1097, 1)
        Me.cdisp.Margin = New System.Windows.Forms.Padding(4)
        Me.cdisp.Name = "cdisp"
        Me.cdisp.Size = New System.Drawing.Size(61, 24)
        Me.cdisp.TabIndex = 328
        Me.cdisp.Text = "Show"
        Me.cdisp.UseVisualStyleBackColor = False
        Me.cdisp.Visible = False
        '
        'cset
        '
        Me.cset.BackColor = System.Drawing.Color.White
        Me.cset.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cset.Location = New System.Drawing.Point(949, 247)
        Me.cset.Margin = New System.Windows.Forms.Padding(4)
        Me.cset.Name = "cset"
        Me.cset.Size = New System.Drawing.Size(90, 66)
        Me.cset.TabIndex = 331
        Me.cset.Text = "Set Opening Balance New Commodity"
        Me.cset.UseVisualStyleBackColor = False
        Me.cset.Visible = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(999, -1)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(90, 29)
        Me.Button9.TabIndex = 324
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Silver
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.cdisp)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1262, 34)
        Me.Panel1.TabIndex = 315
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(910, -1)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 29)
        Me.Button1.TabIndex = 333
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(28, 8)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Mutia Entry"
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(107, 173)
        Me.co.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(39, 13)
        Me.co.TabIndex = 319
        Me.co.Text = "count"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(19, 173)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(80, 13)
        Me.Label40.TabIndex = 318
        Me.Label40.Text = "No. of Items:"
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(16, 200)
        Me.dg1.Margin = New System.Windows.Forms.Padding(4)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1234, 439)
        Me.dg1.TabIndex = 317
        '
        'exp_excel
        '
        Me.exp_excel.BackColor = System.Drawing.Color.Yellow
        Me.exp_excel.ForeColor = System.Drawing.Color.Red
        Me.exp_excel.Location = New System.Drawing.Point(194, 168)
        Me.exp_excel.Margin = New System.Windows.Forms.Padding(4)
        Me.exp_excel.Name = "exp_excel"
        Me.exp_excel.Size = New System.Drawing.Size(139, 24)
        Me.exp_excel.TabIndex = 2384
        Me.exp_excel.Text = "Export To Excel"
        Me.exp_excel.UseVisualStyleBackColor = False
        Me.exp_excel.UseWaitCursor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(280, 351)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(206, 14)
        Me.Label2.TabIndex = 316
        Me.Label2.Text = "To Update or Delete Record Double  Click:"
        Me.Label2.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.disp)
        Me.Panel4.Controls.Add(Me.payTo)
        Me.Panel4.Controls.Add(Me.head)
        Me.Panel4.Controls.Add(Me.dele)
        Me.Panel4.Controls.Add(Me.lna)
        Me.Panel4.Controls.Add(Me.Label6)
        Me.Panel4.Controls.Add(Me.totPeri)
        Me.Panel4.Controls.Add(Me.dp2)
        Me.Panel4.Controls.Add(Me.Label17)
        Me.Panel4.Controls.Add(Me.Label18)
        Me.Panel4.Controls.Add(Me.dp1)
        Me.Panel4.Location = New System.Drawing.Point(13, 48)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(834, 105)
        Me.Panel4.TabIndex = 2383
        '
        'disp
        '
        Me.disp.BackColor = System.Drawing.Color.Yellow
        Me.disp.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disp.Location = New System.Drawing.Point(485, 68)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(202, 24)
        Me.disp.TabIndex = 2390
        Me.disp.Text = "Display Ledger"
        Me.disp.UseVisualStyleBackColor = False
        '
        'payTo
        '
        Me.payTo.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.payTo.FormatString = "N0"
        Me.payTo.FormattingEnabled = True
        Me.payTo.Location = New System.Drawing.Point(449, 40)
        Me.payTo.Name = "payTo"
        Me.payTo.Size = New System.Drawing.Size(257, 22)
        Me.payTo.TabIndex = 2388
        '
        'head
        '
        Me.head.AutoSize = True
        Me.head.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.head.ForeColor = System.Drawing.Color.White
        Me.head.Location = New System.Drawing.Point(350, 43)
        Me.head.Name = "head"
        Me.head.Size = New System.Drawing.Size(93, 16)
        Me.head.TabIndex = 2389
        Me.head.Text = "Pay-Through:"
        '
        'dele
        '
        Me.dele.BackColor = System.Drawing.Color.Lime
        Me.dele.Font = New System.Drawing.Font("Cambria", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dele.Location = New System.Drawing.Point(712, 11)
        Me.dele.Name = "dele"
        Me.dele.Size = New System.Drawing.Size(98, 56)
        Me.dele.TabIndex = 2387
        Me.dele.Text = "Save Day-By-Day  Transaction"
        Me.dele.UseVisualStyleBackColor = False
        '
        'lna
        '
        Me.lna.Enabled = False
        Me.lna.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(449, 13)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(257, 22)
        Me.lna.TabIndex = 2386
        Me.lna.Text = "Mill Labour Work"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(346, 15)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 15)
        Me.Label6.TabIndex = 2385
        Me.Label6.Text = "Under-Ledger :"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(64, 647)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(185, 36)
        Me.Button2.TabIndex = 434
        Me.Button2.Text = "Save Entry"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'totPeri
        '
        Me.totPeri.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.totPeri.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totPeri.Location = New System.Drawing.Point(155, 9)
        Me.totPeri.Name = "totPeri"
        Me.totPeri.Size = New System.Drawing.Size(81, 58)
        Me.totPeri.TabIndex = 433
        Me.totPeri.Text = "Show" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "&&" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Edit"
        Me.totPeri.UseVisualStyleBackColor = False
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(74, 39)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(75, 20)
        Me.dp2.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(0, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 77
        Me.Label17.Text = "Start Date:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(5, 41)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 77
        Me.Label18.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(74, 13)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(75, 20)
        Me.dp1.TabIndex = 9
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(532, 162)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(83, 21)
        Me.vno.TabIndex = 2385
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(441, 167)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(85, 16)
        Me.Label15.TabIndex = 2386
        Me.Label15.Text = "Voucher No."
        '
        'MutiaEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(1262, 688)
        Me.Controls.Add(Me.vno)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.exp_excel)
        Me.Controls.Add(Me.rema)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.amt)
        Me.Controls.Add(Me.sdat)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.qty11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.cset)
        Me.Controls.Add(Me.dg1)
        Me.MaximizeBox = False
        Me.Name = "MutiaEntry"
        Me.Text = "Mutia Entry"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents sdat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cnam As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents co As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Public WithEvents qty11 As System.Windows.Forms.TextBox
    Friend WithEvents csave As System.Windows.Forms.Button
    Friend WithEvents cdele As System.Windows.Forms.Button
    Friend WithEvents cset As System.Windows.Forms.Button
    Friend WithEvents cdisp As System.Windows.Forms.Button
    Friend WithEvents rat As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cupdat As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents amt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents rema As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents totPeri As System.Windows.Forms.Button
    Friend WithEvents dp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents exp_excel As System.Windows.Forms.Button
    Friend WithEvents lna As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents dele As System.Windows.Forms.Button
    Friend WithEvents vno As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents payTo As System.Windows.Forms.ComboBox
    Public WithEvents head As System.Windows.Forms.Label
    Friend WithEvents disp As System.Windows.Forms.Button
End Class
