<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DueRece
    Inherits PeriodReport

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label38 = New System.Windows.Forms.Label
        Me.rBuy = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.dg1 = New System.Windows.Forms.DataGridView
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(12, 66)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(90, 16)
        Me.Label38.Text = "Buyer NAME"
        '
        'rBuy
        '
        Me.rBuy.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rBuy.Location = New System.Drawing.Point(110, 63)
        Me.rBuy.Name = "rBuy"
        Me.rBuy.Size = New System.Drawing.Size(220, 22)
        Me.rBuy.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(540, 60)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(90, 35)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Summary"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'dg1
        '
        Me.dg1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(12, 130)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(760, 360)
        Me.dg1.TabIndex = 6
        '
        'PeriodReport's controls where they stand here
        '
        Me.Panel1.Size = New System.Drawing.Size(760, 44)
        Me.ti.Text = "Bills Receivable"
        Me.Label9.Location = New System.Drawing.Point(12, 98)
        Me.dp1.Location = New System.Drawing.Point(110, 95)
        Me.Label14.Location = New System.Drawing.Point(230, 98)
        Me.dp2.Location = New System.Drawing.Point(310, 95)
        Me.print.Location = New System.Drawing.Point(440, 60)
        Me.print.Size = New System.Drawing.Size(90, 35)
        Me.print.Text = "Bill-wise"
        Me.Button9.Location = New System.Drawing.Point(640, 60)
        '
        'DueRece
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 500)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.rBuy)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dg1)
        Me.Text = "Bills Receivable"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents rBuy As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
End Class
