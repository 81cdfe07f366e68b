Partial Class SaudaPur
    Inherits System.Windows.Forms.Form

End Class
