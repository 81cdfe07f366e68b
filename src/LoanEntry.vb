''' <summary>
''' Makes loan ledgers: LedgerEntry with the group 'Loan' (a liability), which CommonExp's loan
''' panel lists.
''' </summary>
Public Class LoanEntry
    Inherits LedgerEntry

    Public Sub New()
        MyBase.New()
        rLi.Checked = True
        grp.Text = "Loan"
        Me.Text = "Loan Entry"
    End Sub
End Class
