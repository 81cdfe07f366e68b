Partial Class SaleOthers
    Inherits System.Windows.Forms.Form

    Public WithEvents rd44 As System.Windows.Forms.RadioButton
    Public WithEvents rd33 As System.Windows.Forms.RadioButton
    Public WithEvents rd11 As System.Windows.Forms.RadioButton
    Public WithEvents lnagrp As System.Windows.Forms.ComboBox
    Public WithEvents rd22 As System.Windows.Forms.RadioButton
    Public WithEvents PanBran As System.Windows.Forms.Panel
    Public WithEvents toBan As System.Windows.Forms.ComboBox
    Public WithEvents PanelBankto As System.Windows.Forms.Panel
    Public WithEvents toAcno As System.Windows.Forms.ComboBox
    Public WithEvents rd2 As System.Windows.Forms.RadioButton
    Public WithEvents rd1 As System.Windows.Forms.RadioButton
    Public WithEvents bal As System.Windows.Forms.TextBox
    Public WithEvents toBal As System.Windows.Forms.TextBox
End Class
