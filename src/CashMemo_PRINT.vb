''' <summary>
''' Form that loads invoice data once and shows it as original, duplicate and triplicate copies,
''' each in its own report viewer. On load it runs the query text in stPrint against the connection
''' cn into the table "INV". PrintFlag then picks which trio of report classes is bound to CRV1,
''' CRV2 and CRV3. The three buttons switch between copies through ShowCopy, which leaves exactly
''' one viewer visible. stPrint, cn and PrintFlag must be set before the form loads.
''' </summary>
Public Class CashMemo_PRINT

    Private Sub INVOICE_PRINT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.CRV1.Refresh()
            st = stPrint
            ' Fill opens the connection itself when it is closed and restores that state
            ' afterwards.
            adp = New OleDb.OleDbDataAdapter(st, cn)
            pds = New DataSet
            ' r gets the number of rows added but is not checked, so an empty result still binds
            ' reports that have no rows.
            r = adp.Fill(pds, "INV")

            ' A PrintFlag of 1 selects the SaleBillInvoiceMulti trio; any value other than 1, 2 or
            ' 3 leaves all three viewers without a source.
            If PrintFlag = 1 Then
                Dim fleRpt As New SaleBillInvoiceMulti
                ' All three copies bind the same table, so each shows identical rows with only the
                ' layout differing.
                fleRpt.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = fleRpt

                Dim fleRptDup As New SaleBillInvoiceMultiDup
                fleRptDup.SetDataSource(pds.Tables("INV"))
                CRV2.ReportSource = fleRptDup

                Dim fleRptTri As New SaleBillInvoiceMultiTri
                fleRptTri.SetDataSource(pds.Tables("INV"))
                CRV3.ReportSource = fleRptTri
            End If

            ' A PrintFlag of 2 selects the WoGST layouts.
            If PrintFlag = 2 Then
                Dim fleRpt As New SaleBillInvoiceWoGST
                fleRpt.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = fleRpt

                Dim fleRptDup As New SaleBillInvoiceWoGSTDup
                fleRptDup.SetDataSource(pds.Tables("INV"))
                CRV2.ReportSource = fleRptDup

                Dim fleRptTri As New SaleBillInvoiceWoGSTTri
                fleRptTri.SetDataSource(pds.Tables("INV"))
                CRV3.ReportSource = fleRptTri
            End If

            ' A PrintFlag of 3 selects the BoS layouts.
            If PrintFlag = 3 Then
                Dim fleRpt As New SaleBillInvoiceMultiBoS
                fleRpt.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = fleRpt

                Dim fleRptDup As New SaleBillInvoiceMultiDupBoS
                fleRptDup.SetDataSource(pds.Tables("INV"))
                CRV2.ReportSource = fleRptDup

                Dim fleRptTri As New SaleBillInvoiceMultiTriBoS
                fleRptTri.SetDataSource(pds.Tables("INV"))
                CRV3.ReportSource = fleRptTri
            End If


        Catch ex As Exception
            ' Any failure, including a query error, is only reported here, and the form still
            ' opens with whatever viewers were already bound.
            MsgBox(" Database error:" & ex.ToString())
        Finally
        End Try
    End Sub

    ''' <summary>Original Copy: shows CRV1 alone.</summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ShowCopy(CRV1)
    End Sub

    ''' <summary>Duplicate Copy: shows CRV2 alone.</summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ShowCopy(CRV2)
    End Sub

    ''' <summary>Triplicate Copy: shows CRV3 alone.</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ShowCopy(CRV3)
    End Sub

    ''' <summary>The copy v is shown (brought to the front), the other two are hidden.</summary>
    Private Sub ShowCopy(ByVal v As CrystalDecisions.Windows.Forms.CrystalReportViewer)
        ' Visibility comes from a reference comparison, so exactly one viewer is shown:
        ' ShowCopy(CRV2) yields False, True, False.
        CRV1.Visible = v Is CRV1
        CRV2.Visible = v Is CRV2
        CRV3.Visible = v Is CRV3
        v.BringToFront()
        ' Refresh re-renders the chosen copy after it comes to the front.
        v.Refresh()
    End Sub

End Class
