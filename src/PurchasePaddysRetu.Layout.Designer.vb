Partial Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        PaddyBillLayout.Build(Me, PaddyBillLayout.Common)
        PaddyBillLayout.Build(Me, _
            "Label39|For Bill No. :||830|12|80|18" & vbLf & _
            "rNo1|||915|8|100|20" & vbLf & _
            "Label40|Bill Date :||1025|12|85|18" & vbLf & _
            "rdat1|||1115|8|110|20" & vbLf & _
            "Button6|Load Bill||1235|6|100|24" & vbLf & _
            "Label45|Baksis|Panel1|425|55|70|16" & vbLf & _
            "pBak|0|Panel1|425|72|70|20" & vbLf & _
            "Label49|Bag Amt. Less|Panel1|500|55|80|16" & vbLf & _
            "pLess|0|Panel1|500|72|80|20")
        Me.Label20.Text = "Return No. :"
        Me.Label43.Text = "Return Date :"
        Me.cnew.Text = "New Return No."
        Me.saveMaster.Text = "Save Return"
        Me.dele.Text = "Delete Return"
        Me.printPur.Text = "Print Return"
        Me.Button2.Text = "Show Returns"
        Me.totPeri.Text = "Return Register"
        Me.ClientSize = New System.Drawing.Size(1350, 700)
        Me.Name = "PurchasePaddysRetu"
        Me.Text = "Wheat Purchase Return"
        Me.ResumeLayout(False)
    End Sub
End Class
