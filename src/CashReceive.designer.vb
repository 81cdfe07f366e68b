<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashReceive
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
        Me.grp = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.showAll = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tit = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rema = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.disp = New System.Windows.Forms.Button()
        Me.ledg = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.recFrom = New System.Windows.Forms.ComboBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dele = New System.Windows.Forms.Button()
        Me.updat = New System.Windows.Forms.Button()
        Me.co = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.save = New System.Windows.Forms.Button()
        Me.dAmt = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.totc = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.totD = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.gNat = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.drcr = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.vty = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.vno = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lnagrp = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lna = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbal = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.rd11 = New System.Windows.Forms.RadioButton()
        Me.rd22 = New System.Windows.Forms.RadioButton()
        Me.PanBlock = New System.Windows.Forms.Panel()
        Me.blo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.creaSunCr = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dDat = New System.Windows.Forms.DateTimePicker()
        Me.comAdd = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cat = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.dp2 = New System.Windows.Forms.DateTimePicker()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.dp1 = New System.Windows.Forms.DateTimePicker()
        Me.Panel1.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.PanBlock.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp
        '
        Me.grp.FormattingEnabled = True
        Me.grp.Location = New System.Drawing.Point(576, 377)
        Me.grp.Name = "grp"
        Me.grp.Size = New System.Drawing.Size(216, 23)
        Me.grp.TabIndex = 1567
        Me.grp.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(509, 376)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 16)
        Me.Label3.TabIndex = 1566
        Me.Label3.Text = "Group :"
        Me.Label3.Visible = False
        '
        'showAll
        '
        Me.showAll.BackColor = System.Drawing.Color.Cyan
        Me.showAll.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.showAll.Location = New System.Drawing.Point(817, 201)
        Me.showAll.Name = "showAll"
        Me.showAll.Size = New System.Drawing.Size(153, 30)
        Me.showAll.TabIndex = 1565
        Me.showAll.Text = "Show ALL Ledgers"
        Me.showAll.UseVisualStyleBackColor = False
        Me.showAll.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(29, 339)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(118, 16)
        Me.Label16.TabIndex = 1564
        Me.Label16.Text = "Transaction Data:"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(687, -1)
        Me.Button2.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(105, 33)
        Me.Button2.TabIndex = 333
        Me.Button2.Text = "Refresh"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tit
        '
        Me.tit.AutoSize = True
        Me.tit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tit.ForeColor = System.Drawing.Color.Red
        Me.tit.Location = New System.Drawing.Point(14, 6)
        Me.tit.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.tit.Name = "tit"
        Me.tit.Size = New System.Drawing.Size(336, 20)
        Me.tit.TabIndex = 0
        Me.tit.Text = "Cash Receive  from Party, Not from Bank"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(791, -1)
        Me.Button9.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(105, 33)
        Me.Button9.TabIndex = 324
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.tit)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1370, 39)
        Me.Panel1.TabIndex = 1560
        '
        'rema
        '
        Me.rema.Location = New System.Drawing.Point(161, 166)
        Me.rema.Multiline = True
        Me.rema.Name = "rema"
        Me.rema.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.rema.Size = New System.Drawing.Size(182, 59)
        Me.rema.TabIndex = 1559
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(56, 163)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 32)
        Me.Label6.TabIndex = 1558
        Me.Label6.Text = "Narration/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Description :"
        '
        'disp
        '
        Me.disp.BackColor = System.Drawing.Color.Yellow
        Me.disp.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disp.Location = New System.Drawing.Point(1132, 153)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(126, 44)
        Me.disp.TabIndex = 1557
        Me.disp.Text = "Show" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Cash Ledger"
        Me.disp.UseVisualStyleBackColor = False
        '
        'ledg
        '
        Me.ledg.FormattingEnabled = True
        Me.ledg.ItemHeight = 15
        Me.ledg.Location = New System.Drawing.Point(794, 148)
        Me.ledg.Name = "ledg"
        Me.ledg.ScrollAlwaysVisible = True
        Me.ledg.Size = New System.Drawing.Size(202, 49)
        Me.ledg.TabIndex = 1553
        Me.ledg.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(290, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 16)
        Me.Label2.TabIndex = 1552
        Me.Label2.Text = "Received From :"
        '
        'recFrom
        '
        Me.recFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.recFrom.FormatString = "N0"
        Me.recFrom.FormattingEnabled = True
        Me.recFrom.Location = New System.Drawing.Point(428, 92)
        Me.recFrom.Name = "recFrom"
        Me.recFrom.Size = New System.Drawing.Size(216, 21)
        Me.recFrom.TabIndex = 1551
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(14, 365)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(1092, 335)
        Me.dg1.TabIndex = 1550
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(231, 343)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(206, 14)
        Me.Label7.TabIndex = 1549
        Me.Label7.Text = "To Update or Delete Record Double  Click:"
        Me.Label7.UseWaitCursor = True
        '
        'dele
        '
        Me.dele.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dele.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dele.Location = New System.Drawing.Point(1008, 224)
        Me.dele.Name = "dele"
        Me.dele.Size = New System.Drawing.Size(98, 57)
        Me.dele.TabIndex = 1548
        Me.dele.Text = "Delete  Transaction"
        Me.dele.UseVisualStyleBackColor = False
        '
        'updat
        '
        Me.updat.BackColor = System.Drawing.Color.Cyan
        Me.updat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.updat.Location = New System.Drawing.Point(817, 238)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(153, 28)
        Me.updat.TabIndex = 1547
        Me.updat.Text = "Update Ledger"
        Me.updat.UseVisualStyleBackColor = False
        Me.updat.Visible = False
        '
        'co
        '
        Me.co.AutoSize = True
        Me.co.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co.ForeColor = System.Drawing.Color.Red
        Me.co.Location = New System.Drawing.Point(595, 340)
        Me.co.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(42, 15)
        Me.co.TabIndex = 1546
        Me.co.Text = "count"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.Location = New System.Drawing.Point(481, 342)
        Me.Label59.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(80, 13)
        Me.Label59.TabIndex = 1545
        Me.Label59.Text = "No. of Items:"
        '
        'save
        '
        Me.save.BackColor = System.Drawing.Color.Lime
        Me.save.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.save.Location = New System.Drawing.Point(1013, 63)
        Me.save.Name = "save"
        Me.save.Size = New System.Drawing.Size(93, 62)
        Me.save.TabIndex = 1544
        Me.save.Text = "Save Deposit"
        Me.save.UseVisualStyleBackColor = False
        '
        'dAmt
        '
        Me.dAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dAmt.Location = New System.Drawing.Point(161, 126)
        Me.dAmt.Name = "dAmt"
        Me.dAmt.Size = New System.Drawing.Size(122, 22)
        Me.dAmt.TabIndex = 1539
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(7, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 16)
        Me.Label18.TabIndex = 1538
        Me.Label18.Text = "Received Amount :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(34, 92)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(104, 16)
        Me.Label29.TabIndex = 1543
        Me.Label29.Text = "Received Date:"
        '
        'totc
        '
        Me.totc.AutoSize = True
        Me.totc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totc.ForeColor = System.Drawing.Color.Red
        Me.totc.Location = New System.Drawing.Point(378, 712)
        Me.totc.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.totc.Name = "totc"
        Me.totc.Size = New System.Drawing.Size(15, 15)
        Me.totc.TabIndex = 1571
        Me.totc.Text = "0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(272, 712)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 16)
        Me.Label19.TabIndex = 1570
        Me.Label19.Text = "Total Credit="
        '
        'totD
        '
        Me.totD.AutoSize = True
        Me.totD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.totD.ForeColor = System.Drawing.Color.Red
        Me.totD.Location = New System.Drawing.Point(126, 713)
        Me.totD.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.totD.Name = "totD"
        Me.totD.Size = New System.Drawing.Size(15, 15)
        Me.totD.TabIndex = 1569
        Me.totD.Text = "0"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 713)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 16)
        Me.Label12.TabIndex = 1568
        Me.Label12.Text = "Total Debit="
        '
        'gNat
        '
        Me.gNat.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gNat.Location = New System.Drawing.Point(576, 408)
        Me.gNat.Name = "gNat"
        Me.gNat.Size = New System.Drawing.Size(157, 22)
        Me.gNat.TabIndex = 1573
        Me.gNat.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(491, 412)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 16)
        Me.Label22.TabIndex = 1572
        Me.Label22.Text = "Nature :"
        Me.Label22.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel2.Controls.Add(Me.drcr)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.vty)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.vno)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Location = New System.Drawing.Point(20, 279)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(745, 42)
        Me.Panel2.TabIndex = 1777
        '
        'drcr
        '
        Me.drcr.Enabled = False
        Me.drcr.FormattingEnabled = True
        Me.drcr.Items.AddRange(New Object() {"Dr", "Cr"})
        Me.drcr.Location = New System.Drawing.Point(349, 10)
        Me.drcr.Name = "drcr"
        Me.drcr.Size = New System.Drawing.Size(96, 23)
        Me.drcr.TabIndex = 1777
        Me.drcr.Text = "Cr"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(227, 15)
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
        Me.vty.Location = New System.Drawing.Point(579, 10)
        Me.vty.Name = "vty"
        Me.vty.Size = New System.Drawing.Size(96, 23)
        Me.vty.TabIndex = 1775
        Me.vty.Text = "Receipt"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(455, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(98, 16)
        Me.Label13.TabIndex = 1776
        Me.Label13.Text = "Voucher Type:"
        '
        'vno
        '
        Me.vno.Enabled = False
        Me.vno.FormattingEnabled = True
        Me.vno.Location = New System.Drawing.Point(118, 8)
        Me.vno.Name = "vno"
        Me.vno.Size = New System.Drawing.Size(96, 23)
        Me.vno.TabIndex = 1773
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(12, 12)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(85, 16)
        Me.Label20.TabIndex = 1774
        Me.Label20.Text = "Voucher No."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Red
        Me.Label21.Location = New System.Drawing.Point(924, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(52, 13)
        Me.Label21.TabIndex = 1786
        Me.Label21.Text = "Label21"
        Me.Label21.Visible = False
        '
        'lnagrp
        '
        Me.lnagrp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnagrp.FormatString = "N0"
        Me.lnagrp.FormattingEnabled = True
        Me.lnagrp.Location = New System.Drawing.Point(794, 114)
        Me.lnagrp.Name = "lnagrp"
        Me.lnagrp.Size = New System.Drawing.Size(203, 23)
        Me.lnagrp.TabIndex = 1785
        Me.lnagrp.Text = "Cash & Bank Balances"
        Me.lnagrp.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(791, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 15)
        Me.Label4.TabIndex = 1784
        Me.Label4.Text = "Ledger Group :"
        Me.Label4.Visible = False
        '
        'lna
        '
        Me.lna.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lna.FormatString = "N0"
        Me.lna.FormattingEnabled = True
        Me.lna.Location = New System.Drawing.Point(792, 67)
        Me.lna.Name = "lna"
        Me.lna.Size = New System.Drawing.Size(203, 23)
        Me.lna.TabIndex = 1783
        Me.lna.Text = "Cash"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(789, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 15)
        Me.Label5.TabIndex = 1782
        Me.Label5.Text = "To  Ledgers :"
        '
        'cbal
        '
        Me.cbal.AutoSize = True
        Me.cbal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbal.ForeColor = System.Drawing.Color.Red
        Me.cbal.Location = New System.Drawing.Point(651, 711)
        Me.cbal.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.cbal.Name = "cbal"
        Me.cbal.Size = New System.Drawing.Size(15, 15)
        Me.cbal.TabIndex = 1805
        Me.cbal.Text = "0"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(510, 711)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(119, 16)
        Me.Label25.TabIndex = 1804
        Me.Label25.Text = "Closing Balance="
        '
        'rd11
        '
        Me.rd11.AutoSize = True
        Me.rd11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd11.Location = New System.Drawing.Point(26, 53)
        Me.rd11.Name = "rd11"
        Me.rd11.Size = New System.Drawing.Size(112, 20)
        Me.rd11.TabIndex = 1807
        Me.rd11.Text = "From Dealer"
        Me.rd11.UseVisualStyleBackColor = True
        Me.rd11.Visible = False
        '
        'rd22
        '
        Me.rd22.AutoSize = True
        Me.rd22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd22.Location = New System.Drawing.Point(191, 53)
        Me.rd22.Name = "rd22"
        Me.rd22.Size = New System.Drawing.Size(110, 20)
        Me.rd22.TabIndex = 1806
        Me.rd22.Text = "From Others"
        Me.rd22.UseVisualStyleBackColor = True
        Me.rd22.Visible = False
        '
        'PanBlock
        '
        Me.PanBlock.Controls.Add(Me.blo)
        Me.PanBlock.Controls.Add(Me.Label1)
        Me.PanBlock.Location = New System.Drawing.Point(832, 412)
        Me.PanBlock.Name = "PanBlock"
        Me.PanBlock.Size = New System.Drawing.Size(253, 39)
        Me.PanBlock.TabIndex = 1808
        Me.PanBlock.Visible = False
        '
        'blo
        '
        Me.blo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blo.FormatString = "N0"
        Me.blo.FormattingEnabled = True
        Me.blo.Location = New System.Drawing.Point(69, 7)
        Me.blo.Name = "blo"
        Me.blo.Size = New System.Drawing.Size(154, 23)
        Me.blo.TabIndex = 1809
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Block:"
        '
        'creaSunCr
        '
        Me.creaSunCr.BackColor = System.Drawing.Color.Cyan
        Me.creaSunCr.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.creaSunCr.Location = New System.Drawing.Point(652, 95)
        Me.creaSunCr.Name = "creaSunCr"
        Me.creaSunCr.Size = New System.Drawing.Size(122, 30)
        Me.creaSunCr.TabIndex = 1810
        Me.creaSunCr.Text = "Create Ledger"
        Me.creaSunCr.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Cyan
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(652, 137)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 30)
        Me.Button1.TabIndex = 1809
        Me.Button1.Text = "Load Ledgers"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'dDat
        '
        Me.dDat.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dDat.Location = New System.Drawing.Point(161, 88)
        Me.dDat.Name = "dDat"
        Me.dDat.Size = New System.Drawing.Size(110, 21)
        Me.dDat.TabIndex = 1811
        '
        'comAdd
        '
        Me.comAdd.Location = New System.Drawing.Point(428, 129)
        Me.comAdd.Name = "comAdd"
        Me.comAdd.Size = New System.Drawing.Size(216, 21)
        Me.comAdd.TabIndex = 1815
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(344, 130)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(66, 15)
        Me.Label44.TabIndex = 1814
        Me.Label44.Text = "Address :"
        '
        'cat
        '
        Me.cat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cat.FormatString = "N0"
        Me.cat.FormattingEnabled = True
        Me.cat.Location = New System.Drawing.Point(425, 187)
        Me.cat.Name = "cat"
        Me.cat.Size = New System.Drawing.Size(223, 23)
        Me.cat.TabIndex = 2374
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(425, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 16)
        Me.Label8.TabIndex = 2373
        Me.Label8.Text = "Purpose (Category) :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel3.Location = New System.Drawing.Point(1132, 67)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(194, 76)
        Me.Panel3.TabIndex = 6075
        '
        'dp2
        '
        Me.dp2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp2.Location = New System.Drawing.Point(93, 44)
        Me.dp2.Name = "dp2"
        Me.dp2.Size = New System.Drawing.Size(90, 21)
        Me.dp2.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "Start Date:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(13, 46)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 77
        Me.Label10.Text = "End Date:"
        '
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(93, 12)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(90, 21)
        Me.dp1.TabIndex = 9
        '
        'CashReceive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1370, 742)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.cat)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.comAdd)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.dDat)
        Me.Controls.Add(Me.creaSunCr)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PanBlock)
        Me.Controls.Add(Me.rd11)
        Me.Controls.Add(Me.rd22)
        Me.Controls.Add(Me.cbal)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.lnagrp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lna)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.gNat)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.totc)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.totD)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.grp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.showAll)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.rema)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.disp)
        Me.Controls.Add(Me.ledg)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.recFrom)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.dele)
        Me.Controls.Add(Me.updat)
        Me.Controls.Add(Me.co)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.save)
        Me.Controls.Add(Me.dAmt)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label29)
        Me.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "CashReceive"
        Me.Text = "Cash Receive, Not From Bank"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanBlock.ResumeLayout(False)
        Me.PanBlock.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents showAll As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Public WithEvents tit As System.Windows.Forms.Label
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents rema As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents disp As System.Windows.Forms.Button
    Friend WithEvents ledg As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents recFrom As System.Windows.Forms.ComboBox
    Public WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dele As System.Windows.Forms.Button
    Friend WithEvents updat As System.Windows.Forms.Button
    Friend WithEvents co As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents save As System.Windows.Forms.Button
    Public WithEvents dAmt As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents totc As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents totD As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents gNat As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents drcr As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents vty As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents vno As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents lnagrp As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lna As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbal As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents rd11 As System.Windows.Forms.RadioButton
    Public WithEvents rd22 As System.Windows.Forms.RadioButton
    Friend WithEvents PanBlock As System.Windows.Forms.Panel
    Friend WithEvents blo As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents creaSunCr As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Public WithEvents grp As System.Windows.Forms.ComboBox
    Friend WithEvents dDat As System.Windows.Forms.DateTimePicker
    Public WithEvents comAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents cat As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents dp2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents dp1 As System.Windows.Forms.DateTimePicker
End Class
