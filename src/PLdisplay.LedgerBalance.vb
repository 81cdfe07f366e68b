' Computes ledger balances for a profit-and-loss form and fills its amount boxes and grids. When
' an account combo box changes, its handler gets an id from LedgerId for the chosen name. It
' passes the id and name to DebitBalance or CreditBalance and writes the returned figure into the
' matching amount box. Both balance functions read the named Ledger row for two opening amounts,
' then sum two columns over the per-ledger table "L" plus the id. The methods share the form-level
' st, adp, cn and r, so each one sets st and builds a new adapter before filling.
Imports System.Data.OleDb
Imports Microsoft.Office.Interop

Partial Public Class PLdisplay
    Inherits System.Windows.Forms.Form

    Structure commodity
        Dim openS As Double
        Dim Pur As Double
        Dim Sal As Double
        Dim closeS As Double
    End Structure
    'credit Balance
    Function CreditBalance(ByVal id As Integer, ByVal leg As String) As Double

        ' Returns the size of the ledger's net balance: Ledger column 8 plus the column 5 total of
        ' the L-id table, minus Ledger column 9 plus the column 6 total, with a negative result
        ' made positive. Errors go back to the calling handler.
        Dim Ds As New DataSet
        Dim creditAmt As Double = 0
        Dim debt As Double = 0
        Dim actCredBal1 As Double = 0

        Try
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            ' A Nothing name is sent as an empty string, so the parameter always has a value.
            adp.SelectCommand.Parameters.AddWithValue("?", If(leg, String.Empty))
            Dim ds1 As New DataSet
            Dim condebt As Double
            Dim conCred As Double
            Dim cname As String
            r = adp.Fill(ds1, "cha")
            ' Only the first Ledger row with this name is read. Assigning the text of columns 8
            ' and 9 to Double throws when it is not numeric, and the Catch then passes the error on.
            If Not r = 0 Then
                cname = ds1.Tables("cha").Rows(0).Item(7).ToString
                creditAmt = ds1.Tables("cha").Rows(0).Item(8).ToString
                debt = ds1.Tables("cha").Rows(0).Item(9).ToString
            End If

            Ds = New DataSet
            ' The table name is built from the id, so each ledger's entries sit in their own
            ' table. r now holds that table's row count and bounds the loop.
            st = "SELECT * from L" & id
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(Ds, "INV")
            Dim cred As Double
            Dim debit As Double
            debit = 0
            cred = 0
            For i As Integer = 0 To r - 1
                ' Val reads the leading number of each cell and gives 0 for a blank one, so empty
                ' amounts add nothing.
                debit += Val(Ds.Tables("INV").Rows(i).Item(5).ToString)
                cred += Val(Ds.Tables("INV").Rows(i).Item(6).ToString)
            Next
            ' Ledger column 8 joins the column 5 total and column 9 joins the column 6 total. When
            ' no Ledger row was found, both stay 0.
            debit += creditAmt
            cred += debt


            ' Example: column 5 sums to 500 with column 8 at 100, and column 6 sums to 800 with
            ' column 9 at 50. 600 - 850 = -250, which is returned as 250. Because the sign is
            ' dropped, the caller cannot tell which side is larger.
            actCredBal1 = debit - cred
            If (actCredBal1 < 0) Then
                actCredBal1 = Math.Abs(actCredBal1)
            End If
        Catch ex As Exception
            Throw
        End Try
        Return actCredBal1
    End Function
    'debit bal
    Function DebitBalance(ByVal id As Integer, ByVal leg As String) As Double

        ' Does the same computation as CreditBalance, step for step; the two functions differ only
        ' in the early return for id 0 below.
        Dim Ds As New DataSet
        Dim creditAmt As Double = 0
        Dim debt As Double = 0
        Dim actDebtBal1 As Double = 0
        Dim cred As Double = 0
        Dim debit As Double = 0
        Dim debit1 As Double
        Dim cred1 As Double
        ' A ledger that does not exist (id 0), such as a missing "Bani Charge", has no table and
        ' no balance.
        If id = 0 Then Return 0
        Try
            st = "select * from Ledger where LName=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", If(leg, String.Empty))
            Dim ds1 As New DataSet
            Dim condebt As Double
            Dim conCred As Double
            r = adp.Fill(ds1, "cha")
            Dim cname As String

            If Not r = 0 Then
                cname = ds1.Tables("cha").Rows(0).Item(7).ToString
                creditAmt = ds1.Tables("cha").Rows(0).Item(8).ToString
                debt = ds1.Tables("cha").Rows(0).Item(9).ToString
            End If
            Ds = New DataSet
            st = "SELECT * from L" & id
            adp = New OleDbDataAdapter(st, cn)
            r = adp.Fill(Ds, "INV")
            For i As Integer = 0 To r - 1
                debit += Val(Ds.Tables("INV").Rows(i).Item(5).ToString)
                cred += Val(Ds.Tables("INV").Rows(i).Item(6).ToString)
            Next
            debit += creditAmt
            cred += debt
            actDebtBal1 = debit - cred
            If (actDebtBal1 < 0) Then
                actDebtBal1 = Math.Abs(actDebtBal1)
            End If
        Catch ex As Exception
            Throw
        End Try
        Return actDebtBal1
    End Function
    Private Sub costAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles costAc.SelectedIndexChanged
        Try
            Dim id As Integer
            Dim res As Double
            id = LedgerId(costAc.Text)
            ' The Double is shown through implicit conversion to text. Any error from the lookup
            ' or the balance queries ends here in a message box with the full exception text.
            res = DebitBalance(id, costAc.Text)
            costAmt.Text = res
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub salAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles salAc.SelectedIndexChanged
        Try
            Dim id As Integer
            Dim res As Double
            id = LedgerId(salAc.Text)
            res = DebitBalance(id, salAc.Text)
            salAmt.Text = res
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub SecAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles expAc.SelectedIndexChanged
        Try
            Dim id As Integer
            Dim res As Double
            id = LedgerId(expAc.Text)
            res = DebitBalance(id, expAc.Text)
            expAmt.Text = res
            ' After the balance, the Ledger row is read again to show its column 5 in lna. "If r"
            ' is true for any non-zero row count, so lna keeps its old text when the name has no
            ' row.
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", expAc.Text)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r Then
                lna.Text = ds.Tables("cha").Rows(0).Item(5).ToString
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub BankAc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BankAc.SelectedIndexChanged
        Try
            Dim id As Integer
            Dim res As Double
            id = LedgerId(BankAc.Text)
            ' The bank account alone uses CreditBalance, so an id of 0 still runs the queries here
            ' instead of returning 0.
            res = CreditBalance(id, BankAc.Text)
            BankAmt.Text = res
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub


    Private Sub updat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updat.Click
        ' Opens LedgerEntry as a separate non-modal window. This handler neither waits for it nor
        ' refreshes anything afterward.
        Dim obj As New LedgerEntry
        obj.Show()
    End Sub

    Private Sub eOpenSto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles eOpenSto.TextChanged
    End Sub

    Private Sub Panel7_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel7.Paint

    End Sub

    Private Sub DepoShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepoShow.Click
        st = "select * from PLExp"
        adp = New OleDbDataAdapter(st, cn)
        Dim Ds As New DataSet
        ' This local r hides the form-level r, so the row count here leaves the shared field
        ' untouched.
        Dim r As Integer
        r = adp.Fill(Ds, "cha")
        co2.Text = r
        dg4.DataSource = Ds
        dg4.DataMember = "cha"
        Dim tot As Double = 0
        For i As Integer = 0 To r - 1
            ' Val turns a blank or non-numeric amount in column 1 into 0, so such rows add
            ' nothing.
            tot += Val(Ds.Tables("cha").Rows(i).Item(1).ToString)
        Next
        ' The format "0,000.00" groups thousands and pads to at least four integer digits: 1234.5
        ' shows as "1,234.50" and 12.5 as "0,012.50".
        totD.Text = "(Amt:" & Format((tot), "0,000.00") & ")"
    End Sub

    Private Sub LoanShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoanShow.Click
        st = "select * from PLCost"
        adp = New OleDbDataAdapter(st, cn)
        Dim Ds As New DataSet
        ' Unlike DepoShow, this handler does not keep the row count from Fill, so no count or
        ' total is shown for this grid.
        adp.Fill(Ds, "cha")
        dg2.DataSource = Ds
        dg2.DataMember = "cha"
    End Sub
End Class
