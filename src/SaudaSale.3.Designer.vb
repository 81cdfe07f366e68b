Partial Class SaudaSale
    Inherits System.Windows.Forms.Form

End Class
