<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetOpeningBag
    Inherits SetOpening

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Text = "Set Opening Bag Stock"
        '
        'Label4
        '
        Me.Label4.Text = "Bag Name :"
        '
        'csave
        '
        Me.csave.Text = "Save New Bag"
        '
        'SetOpeningBag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(792, 560)
        Me.Name = "SetOpeningBag"
        Me.Text = "Set Opening Bag Stock"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
