<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BankAccHandle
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.BName = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Branch = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.AcNo = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.rdOD = New System.Windows.Forms.RadioButton
        Me.rdCA = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.opDat = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.idno = New System.Windows.Forms.TextBox
        Me.save = New System.Windows.Forms.Button
        Me.updat = New System.Windows.Forms.Button
        Me.remov = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.co = New System.Windows.Forms.Label
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "Bank Name :"
        '
        'BName
        '
        Me.BName.Location = New System.Drawing.Point(120, 18)
        Me.BName.Name = "BName"
        Me.BName.Size = New System.Drawing.Size(220, 21)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "Branch :"
        '
        'Branch
        '
        Me.Branch.Location = New System.Drawing.Point(120, 48)
        Me.Branch.Name = "Branch"
        Me.Branch.Size = New System.Drawing.Size(220, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "A/c No. :"
        '
        'AcNo
        '
        Me.AcNo.Location = New System.Drawing.Point(120, 78)
        Me.AcNo.Name = "AcNo"
        Me.AcNo.Size = New System.Drawing.Size(220, 20)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 20)
        Me.Label4.Text = "A/c Type :"
        '
        'rdOD
        '
        Me.rdOD.Location = New System.Drawing.Point(120, 108)
        Me.rdOD.Name = "rdOD"
        Me.rdOD.Size = New System.Drawing.Size(60, 20)
        Me.rdOD.Text = "OD"
        '
        'rdCA
        '
        Me.rdCA.Location = New System.Drawing.Point(190, 108)
        Me.rdCA.Name = "rdCA"
        Me.rdCA.Size = New System.Drawing.Size(60, 20)
        Me.rdCA.Text = "C/A"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 20)
        Me.Label5.Text = "Opening Date :"
        '
        'opDat
        '
        Me.opDat.Location = New System.Drawing.Point(120, 138)
        Me.opDat.Name = "opDat"
        Me.opDat.Size = New System.Drawing.Size(120, 20)
        Me.opDat.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(360, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.Text = "Id No. :"
        '
        'idno
        '
        Me.idno.Location = New System.Drawing.Point(415, 18)
        Me.idno.Name = "idno"
        Me.idno.Size = New System.Drawing.Size(60, 20)
        Me.idno.ReadOnly = True
        '
        'save
        '
        Me.save.Location = New System.Drawing.Point(20, 175)
        Me.save.Name = "save"
        Me.save.Size = New System.Drawing.Size(100, 28)
        Me.save.Text = "Save"
        '
        'updat
        '
        Me.updat.Location = New System.Drawing.Point(130, 175)
        Me.updat.Name = "updat"
        Me.updat.Size = New System.Drawing.Size(100, 28)
        Me.updat.Text = "Update"
        '
        'remov
        '
        Me.remov.Location = New System.Drawing.Point(240, 175)
        Me.remov.Name = "remov"
        Me.remov.Size = New System.Drawing.Size(100, 28)
        Me.remov.Text = "Delete"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(350, 175)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(100, 28)
        Me.Button9.Text = "Close"
        '
        'dg1
        '
        Me.dg1.Location = New System.Drawing.Point(20, 215)
        Me.dg1.Name = "dg1"
        Me.dg1.Size = New System.Drawing.Size(660, 250)
        Me.dg1.ReadOnly = True
        '
        'co
        '
        Me.co.Location = New System.Drawing.Point(20, 470)
        Me.co.Name = "co"
        Me.co.Size = New System.Drawing.Size(100, 20)
        Me.co.Text = ""
        '
        'BankAccHandle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 500)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.BName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Branch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AcNo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.rdOD)
        Me.Controls.Add(Me.rdCA)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.opDat)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.idno)
        Me.Controls.Add(Me.save)
        Me.Controls.Add(Me.updat)
        Me.Controls.Add(Me.remov)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.dg1)
        Me.Controls.Add(Me.co)
        Me.Name = "BankAccHandle"
        Me.Text = "Bank Accounts"
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BName As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Branch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AcNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rdOD As System.Windows.Forms.RadioButton
    Friend WithEvents rdCA As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents opDat As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents idno As System.Windows.Forms.TextBox
    Friend WithEvents save As System.Windows.Forms.Button
    Friend WithEvents updat As System.Windows.Forms.Button
    Friend WithEvents remov As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents co As System.Windows.Forms.Label
End Class
