<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class backup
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.fold = New System.Windows.Forms.TextBox
        Me.brow = New System.Windows.Forms.Button
        Me.bk = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.fb = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 16)
        Me.Label1.Text = "Backup Folder :"
        '
        'fold
        '
        Me.fold.Font = New System.Drawing.Font("Cambria", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fold.Location = New System.Drawing.Point(12, 37)
        Me.fold.Name = "fold"
        Me.fold.Size = New System.Drawing.Size(330, 22)
        Me.fold.TabIndex = 0
        '
        'brow
        '
        Me.brow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.brow.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brow.Location = New System.Drawing.Point(350, 34)
        Me.brow.Name = "brow"
        Me.brow.Size = New System.Drawing.Size(75, 28)
        Me.brow.TabIndex = 1
        Me.brow.Text = "Browse"
        Me.brow.UseVisualStyleBackColor = False
        '
        'bk
        '
        Me.bk.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bk.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bk.Location = New System.Drawing.Point(12, 72)
        Me.bk.Name = "bk"
        Me.bk.Size = New System.Drawing.Size(120, 35)
        Me.bk.TabIndex = 2
        Me.bk.Text = "Take Backup"
        Me.bk.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Button9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(350, 72)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 35)
        Me.Button9.TabIndex = 3
        Me.Button9.Text = "Close"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'backup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(440, 120)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.fold)
        Me.Controls.Add(Me.brow)
        Me.Controls.Add(Me.bk)
        Me.Controls.Add(Me.Button9)
        Me.MaximizeBox = False
        Me.Name = "backup"
        Me.Text = "Data Backup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents fold As System.Windows.Forms.TextBox
    Friend WithEvents brow As System.Windows.Forms.Button
    Friend WithEvents bk As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents fb As System.Windows.Forms.FolderBrowserDialog
End Class
