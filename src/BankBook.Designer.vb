<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankBook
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
        Me.dp2 = New System.Windows.Forms.DateTimePicker
        Me.print = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ti = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.dp1 = New System.Windows.Forms.DateTimePicker
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.disp = New System.Windows.Forms.Button
        Me.PanelBnk = New System.Windows.Forms.Panel
        Me.grp = New System.Windows.Forms.ListBox
        Me.dAmt = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.rd2 = New System.Windows.Forms.RadioButton
        Me.idno = New System.Windows.Forms.ComboBox
        Me.rd1 = New System.Windows.Forms.RadioButton
        Me.toAcno = New System.Windows.Forms.ComboBox
        Me.toBan = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Bal = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.leg = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.PanelBnk.SuspendLayout()
        Me.SuspendLayout()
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
        Me.print.BackColor = System.Drawing.Color.Yellow
        Me.print.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.print.Location = New System.Drawing.Point(181, 9)
        Me.print.Name = "print"
        Me.print.Size = New System.Drawing.Size(105, 48)
        Me.print.TabIndex = 1541
        Me.print.Text = "Show Bank Book"
        Me.print.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.AutoSize = True
        Me.Panel1.BackColor = System.Drawing.Color.Cyan
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ti)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(603, 41)
        Me.Panel1.TabIndex = 1759
        '
        'ti
        '
        Me.ti.AutoSize = True
        Me.ti.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ti.ForeColor = System.Drawing.Color.Red
        Me.ti.Location = New System.Drawing.Point(12, 8)
        Me.ti.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ti.Name = "ti"
        Me.ti.Size = New System.Drawing.Size(159, 20)
        Me.ti.TabIndex = 0
        Me.ti.Text = "Bank Book Display"
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(506, 6)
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
        'dp1
        '
        Me.dp1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dp1.Location = New System.Drawing.Point(80, 9)
        Me.dp1.Name = "dp1"
        Me.dp1.Size = New System.Drawing.Size(95, 20)
        Me.dp1.TabIndex = 9
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.disp)
        Me.Panel3.Controls.Add(Me.dp2)
        Me.Panel3.Controls.Add(Me.print)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.dp1)
        Me.Panel3.Location = New System.Drawing.Point(12, 210)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(585, 65)
        Me.Panel3.TabIndex = 1760
        '
        'disp
        '
        Me.disp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.disp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.disp.Location = New System.Drawing.Point(292, 9)
        Me.disp.Name = "disp"
        Me.disp.Size = New System.Drawing.Size(108, 48)
        Me.disp.TabIndex = 1782
        Me.disp.Text = "Show ALL Bank Transaction"
        Me.disp.UseVisualStyleBackColor = False
        Me.disp.Visible = False
        '
        'PanelBnk
        '
        Me.PanelBnk.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PanelBnk.Controls.Add(Me.grp)
        Me.PanelBnk.Controls.Add(Me.dAmt)
        Me.PanelBnk.Controls.Add(Me.Label4)
        Me.PanelBnk.Controls.Add(Me.Label1)
        Me.PanelBnk.Controls.Add(Me.rd2)
        Me.PanelBnk.Controls.Add(Me.idno)
        Me.PanelBnk.Controls.Add(Me.rd1)
        Me.PanelBnk.Controls.Add(Me.toAcno)
        Me.PanelBnk.Controls.Add(Me.toBan)
        Me.PanelBnk.Controls.Add(Me.Label2)
        Me.PanelBnk.Controls.Add(Me.Label8)
        Me.PanelBnk.Controls.Add(Me.Label3)
        Me.PanelBnk.Controls.Add(Me.Bal)
        Me.PanelBnk.Location = New System.Drawing.Point(12, 48)
        Me.PanelBnk.Name = "PanelBnk"
        Me.PanelBnk.Size = New System.Drawing.Size(585, 116)
        Me.PanelBnk.TabIndex = 1779
        '
        'grp
        '
        Me.grp.FormattingEnabled = True
        Me.grp.Location = New System.Drawing.Point(394, 57)
        Me.grp.Name = "grp"
        Me.grp.ScrollAlwaysVisible = True
        Me.grp.Size = New System.Drawing.Size(185, 43)
        Me.grp.TabIndex = 1532
        Me.grp.Visible = False
        '
        'dAmt
        '
        Me.dAmt.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dAmt.Location = New System.Drawing.Point(355, 76)
        Me.dAmt.Name = "dAmt"
        Me.dAmt.Size = New System.Drawing.Size(105, 22)
        Me.dAmt.TabIndex = 1531
        Me.dAmt.Text = "0"
        Me.dAmt.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(471, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 16)
        Me.Label4.TabIndex = 1530
        Me.Label4.Text = "Bank ID."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(33, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 16)
        Me.Label1.TabIndex = 1465
        Me.Label1.Text = "Account Type:"
        '
        'rd2
        '
        Me.rd2.AutoSize = True
        Me.rd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd2.Location = New System.Drawing.Point(203, 78)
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
        Me.idno.Location = New System.Drawing.Point(474, 29)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(62, 21)
        Me.idno.TabIndex = 1528
        '
        'rd1
        '
        Me.rd1.AutoSize = True
        Me.rd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rd1.Location = New System.Drawing.Point(139, 78)
        Me.rd1.Name = "rd1"
        Me.rd1.Size = New System.Drawing.Size(48, 20)
        Me.rd1.TabIndex = 1463
        Me.rd1.TabStop = True
        Me.rd1.Text = "OD"
        Me.rd1.UseVisualStyleBackColor = True
        '
        'toAcno
        '
        Me.toAcno.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toAcno.FormatString = "N0"
        Me.toAcno.FormattingEnabled = True
        Me.toAcno.Location = New System.Drawing.Point(137, 44)
        Me.toAcno.Name = "toAcno"
        Me.toAcno.Size = New System.Drawing.Size(160, 23)
        Me.toAcno.TabIndex = 1430
        '
        'toBan
        '
        Me.toBan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toBan.FormatString = "N0"
        Me.toBan.FormattingEnabled = True
        Me.toBan.Location = New System.Drawing.Point(137, 11)
        Me.toBan.Name = "toBan"
        Me.toBan.Size = New System.Drawing.Size(160, 23)
        Me.toBan.TabIndex = 1428
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(122, 16)
        Me.Label2.TabIndex = 1429
        Me.Label2.Text = "From Bank Name:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(78, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 16)
        Me.Label8.TabIndex = 1431
        Me.Label8.Text = "A/c No."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(323, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 16)
        Me.Label3.TabIndex = 1432
        Me.Label3.Text = "Current Balance:"
        '
        'Bal
        '
        Me.Bal.Enabled = False
        Me.Bal.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bal.Location = New System.Drawing.Point(324, 29)
        Me.Bal.Name = "Bal"
        Me.Bal.Size = New System.Drawing.Size(121, 22)
        Me.Bal.TabIndex = 1433
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(18, 179)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 15)
        Me.Label13.TabIndex = 1781
        Me.Label13.Text = "Ledger Name :"
        '
        'leg
        '
        Me.leg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leg.FormatString = "N0"
        Me.leg.FormattingEnabled = True
        Me.leg.Location = New System.Drawing.Point(127, 176)
        Me.leg.Name = "leg"
        Me.leg.Size = New System.Drawing.Size(185, 23)
        Me.leg.TabIndex = 1780
        '
        'BankBook
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(603, 341)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.leg)
        Me.Controls.Add(Me.PanelBnk)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Name = "BankBook"
        Me.Text = "Bank Book Display"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.PanelBnk.ResumeLayout(False)
        Me.PanelBnk.PerformLayout()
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
    Friend WithEvents dp1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents PanelBnk As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents rd2 As System.Windows.Forms.RadioButton
    Friend WithEvents idno As System.Windows.Forms.ComboBox
    Public WithEvents rd1 As System.Windows.Forms.RadioButton
    Public WithEvents toAcno As System.Windows.Forms.ComboBox
    Public WithEvents toBan As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Bal As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents leg As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents disp As System.Windows.Forms.Button
    Public WithEvents dAmt As System.Windows.Forms.TextBox
    Friend WithEvents grp As System.Windows.Forms.ListBox
End Class
