Partial Class SaleOthers
    Inherits System.Windows.Forms.Form

End Class
