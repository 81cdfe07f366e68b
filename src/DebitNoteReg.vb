''' <summary>
''' Debit Note Register (menu): the purchase returns of a period (WheatMasterRetu), the debit notes
''' sent to suppliers, through RepotPRINT's "PurchaseRegRetu" report. CreditNoteReg is its sibling
''' for the sale returns.
''' </summary>
Public Class DebitNoteReg

    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from WheatPrintRetu"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            st = "insert into WheatPrintRetu select * from WheatMasterRetu where cdate(Return_Dat) between cdate(?) and cdate(?)"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text)
            cmd.Parameters.AddWithValue("?", dp2.Text)
            cmd.ExecuteNonQuery()

            st = "update WheatPrintRetu set note1=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", " " & dp1.Text & "  To  " & dp2.Text)
            cmd.ExecuteNonQuery()

            stPrint = "select * from WheatPrintRetu  order by cdate(Return_Dat),Return_NO"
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
