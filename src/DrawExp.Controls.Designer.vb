Partial Class DrawExp
    Inherits System.Windows.Forms.Form

    Public WithEvents head As System.Windows.Forms.Label
    Public WithEvents ti As System.Windows.Forms.Label
    Public WithEvents dg1 As System.Windows.Forms.DataGridView
    Public WithEvents PanelBnk As System.Windows.Forms.Panel
    Public WithEvents rd2 As System.Windows.Forms.RadioButton
    Public WithEvents rd1 As System.Windows.Forms.RadioButton
    Public WithEvents toAcno As System.Windows.Forms.ComboBox
    Public WithEvents toBan As System.Windows.Forms.ComboBox
    Public WithEvents bal As System.Windows.Forms.TextBox
    Public WithEvents toBal As System.Windows.Forms.TextBox
    Public WithEvents gNat As System.Windows.Forms.TextBox
    Public WithEvents showAll As System.Windows.Forms.Button
    Public WithEvents rd22 As System.Windows.Forms.RadioButton
    Public WithEvents rd11 As System.Windows.Forms.RadioButton
    Public WithEvents rd33 As System.Windows.Forms.RadioButton
    Public WithEvents dche As System.Windows.Forms.TextBox
    Public WithEvents common As System.Windows.Forms.Panel

End Class
