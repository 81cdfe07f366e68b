Partial Class LedgerEntry
    Inherits System.Windows.Forms.Form

    Public WithEvents leg As System.Windows.Forms.ComboBox
    Public WithEvents rLi As System.Windows.Forms.RadioButton
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents grp As System.Windows.Forms.ComboBox
    Public WithEvents opDr As System.Windows.Forms.TextBox
End Class
