''' <summary>
''' Credit Note Register (menu): the sale returns of a period (SaleMasterATTARetu and
''' SaleMasterATTARetuGST with their items), the credit notes given to buyers. DebitNoteReg is its
''' sibling for the purchase returns.
''' </summary>
Public Class CreditNoteReg

    ''' <summary>ALL and Details: every return of the period with its items, "BillDetRetu".</summary>
    Private Sub print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles print.Click, Button2.Click
        RetuPrint(True)
    End Sub

    ''' <summary>Summary: one row per return of the period, "BillSumm".</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RetuPrint(False)
    End Sub

    ''' <summary>
    ''' Fills SalePrintATTARetu with the NonGST and GST returns between dp1 and dp2 (with their item
    ''' lines when withItems, else each head padded as the return forms' summary does), the period in
    ''' Note1, and opens RepotPRINT.
    ''' </summary>
    Private Sub RetuPrint(ByVal withItems As Boolean)
        Try
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If
            st = "delete from SalePrintATTARetu"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()

            For Each t As String In New String() {"SaleMasterATTARetu", "SaleMasterATTARetuGST"}
                If withItems Then
                    st = "insert into SalePrintATTARetu select mm.*, Commodity, HSN, KgBag, Bags, Qty, Rate, Amount, BatchNo from " & t.Replace("Master", "Item") & " ii," & t & " mm where cdate(Return_Date) between cdate(?) and cdate(?) AND mm.ReturnNo=ii.ReturnNo"
                Else
                    st = "insert into SalePrintATTARetu select *,Note1 as Commodity, Note1 as HSN, Note1 as KgBag, Discount as Bag, Discount as Qty, Discount as Rate, Discount as Amount, Note1 as BatchNo from " & t & " where cdate(Return_Date) between cdate(?) and cdate(?)"
                End If
                cmd = New OleDb.OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", dp1.Text)
                cmd.Parameters.AddWithValue("?", dp2.Text)
                cmd.ExecuteNonQuery()
            Next

            st = "update SalePrintATTARetu set Note1=?"
            cmd = New OleDb.OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", dp1.Text & " To " & dp2.Text)
            cmd.ExecuteNonQuery()

            stPrint = "select * from SalePrintATTARetu order by cdate(Return_Date),ReturnNo"
            Type = IIf(withItems, "BillDetRetu", "BillSumm")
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
