''' <summary>
''' Copies WheatMaster rows billed within the two picker dates into WheatPrint, stamps each row with
''' the range text, and passes a sorted select plus a report type to RepotPRINT through shared
''' variables.
''' </summary>
Public Class PurchaseRegist

    Private Sub totPeri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles totPeri.Click
        Try
            If cn.State = ConnectionState.Closed Then cn.Open()

            ' Emptying WheatPrint first keeps rows from earlier runs out of this report.
            st = "delete from WheatPrint"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into WheatPrint select * from WheatMaster where cdate(BILL_Dat) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            ' OleDb binds "?" by position, so dp1 must be added before dp2; BETWEEN includes both
            ' end dates.
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update WheatPrint set note1=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", " " & dp1.Text & "  To  " & dp2.Text)
            cmd.ExecuteNonQuery()

            st = "select * from WheatPrint  order by cdate(BILL_Dat),BILL_NO"
            ' Both values are set before the report form is created and shown.
            stPrint = st

            [Type] = "PurchaseReg"
            Dim print As New RepotPRINT
            print.Show()

        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes the connection after success or error alike.
            cn.Close()

        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
