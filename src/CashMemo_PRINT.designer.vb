<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CashMemo_PRINT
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
        Me.CRV1 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.CRV2 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CRV3 = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CRV1
        '
        Me.CRV1.AccessibleDescription = "gyygyg"
        Me.CRV1.ActiveViewIndex = -1
        Me.CRV1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRV1.DisplayGroupTree = False
        Me.CRV1.Location = New System.Drawing.Point(1, 29)
        Me.CRV1.Name = "CRV1"
        Me.CRV1.SelectionFormula = ""
        Me.CRV1.Size = New System.Drawing.Size(1130, 216)
        Me.CRV1.TabIndex = 0
        Me.CRV1.ViewTimeSelectionFormula = ""
        '
        'dg1
        '
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Location = New System.Drawing.Point(73, 69)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(213, 80)
        Me.dg1.TabIndex = 1
        Me.dg1.Visible = False
        '
        'CRV2
        '
        Me.CRV2.ActiveViewIndex = -1
        Me.CRV2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRV2.DisplayGroupTree = False
        Me.CRV2.Location = New System.Drawing.Point(1, 274)
        Me.CRV2.Name = "CRV2"
        Me.CRV2.SelectionFormula = ""
        Me.CRV2.Size = New System.Drawing.Size(1130, 219)
        Me.CRV2.TabIndex = 0
        Me.CRV2.ViewTimeSelectionFormula = ""
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Teal
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(1, -3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(1130, 32)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Original Copy"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Teal
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(1, 245)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(1130, 32)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Duplicate Copy"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Teal
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(1, 499)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(1130, 32)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Triplicate Copy"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CRV3
        '
        Me.CRV3.ActiveViewIndex = -1
        Me.CRV3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRV3.DisplayGroupTree = False
        Me.CRV3.Location = New System.Drawing.Point(1, 528)
        Me.CRV3.Name = "CRV3"
        Me.CRV3.SelectionFormula = ""
        Me.CRV3.Size = New System.Drawing.Size(1130, 192)
        Me.CRV3.TabIndex = 5
        Me.CRV3.ViewTimeSelectionFormula = ""
        '
        'CashMemo_PRINT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1160, 732)
        Me.Controls.Add(Me.CRV3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.CRV2)
        Me.Controls.Add(Me.CRV1)
        Me.Name = "CashMemo_PRINT"
        Me.Text = "Cash Memo Print"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CRV1 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents CRV2 As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CRV3 As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
