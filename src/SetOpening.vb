''' <summary>
''' Placeholder: the form's real content is written under its issue.
''' </summary>
Public Class SetOpening
    Inherits System.Windows.Forms.Form
End Class
