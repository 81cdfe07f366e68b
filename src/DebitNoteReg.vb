''' <summary>
''' Debit Note Register (menu): the purchase returns of a period (WheatMasterRetu), the debit notes
''' sent to suppliers, through RepotPRINT's "PurchaseRegRetu" report. CreditNoteReg is its sibling
''' for the sale returns. PeriodReport's form as it stands.
''' </summary>
Public Class DebitNoteReg
    Inherits PeriodReport

    Public Sub New()
        MyBase.New()
        Me.Text = "Debit Note Register" : ti.Text = Me.Text
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    End Sub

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

            ShowReport("PurchaseRegRetu", "select * from WheatPrintRetu  order by cdate(Return_Dat),Return_NO")
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
End Class
