Public Class CreditNoteReg

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            ' The print table is emptied first so the report holds only this range's returns.
            st = "delete from WheatPrintRetu"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            ' OleDb binds ? parameters by position, so the start date must be added before the end
            ' date. BETWEEN includes both end dates.
            st = "insert into WheatPrintRetu select * from WheatMasterRetu where cdate(Return_Dat) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update WheatPrintRetu set note1=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", " " & dp1.Text & "  To  " & dp2.Text)
            cmd.ExecuteNonQuery()


            st = "select * from WheatPrintRetu  order by cdate(Return_Dat),Return_NO"
            stPrint = st
            Type = "PurchaseRegRetu"
            Dim fbk As New RepotPRINT
            fbk.Show()
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally

            cn.Close()
        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
End Class
