Imports System.Data.OleDb
''' <summary>
''' Report form. Type picks the report and stPrint holds its query; both are read in Load, so they
''' must be set before the form is shown.
''' </summary>
Public Class RepotPRINT
    ''' <summary>
    ''' Runs each time the form loads. Type is compared with a fixed set of strings, and the branch
    ''' that matches does one of three things: it fills a DataSet from stPrint and hands it to a
    ''' report in CRV1, it prints a batch of sale memos directly, or it does nothing. st, adp, pds,
    ''' r, cn, cmd, CH, w and arr are not declared in this method, so the values they hold after
    ''' Load are visible to any other code that uses them.
    ''' </summary>
    Private Sub RepotPRINT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Exit Try in the skip branches leaves this block at once and falls through the empty
        ' Finally. Those Types therefore show an empty viewer and no message.
        Try


            ' Refresh runs before this call sets any report source, so it acts only on what the
            ' viewer already holds.
            CRV1.Refresh()


            ' Each branch below runs stPrint, fills a table named INV and binds it to one report
            ' class. A Type with no branch leaves the viewer empty.
            If Type = "PL" Then
                ' Every branch that queries overwrites st. After Load it holds the last SQL text
                ' run, which for MemoAllPrint is the final select on SalePrint.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                ' r receives the number of rows Fill added. Nothing tests it, so a query that
                ' returns no rows still binds, and the report opens with no detail lines.
                r = adp.Fill(pds, "INV")
                ' The report object is local, but the viewer keeps it alive once it becomes
                ' ReportSource. Each Type maps to exactly one report class, and stPrint has to
                ' return the columns that class reads.
                Dim CR As New PL
                CR.SetDataSource(pds.Tables("INV"))
                ' Assigning ReportSource is what makes the viewer render. Branches that end
                ' without this assignment leave CRV1 blank.
                CRV1.ReportSource = CR

            ElseIf Type = "BS" Then
                ' These are the same fill-and-bind steps as PL, and only the report class changes.
                ' To add a new Type, copy one of these branches and name its report class.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New BSIncExpStatement
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "billrec" Then
                ' pds and adp are replaced rather than cleared, so the DataSet from an earlier
                ' load of this form is simply dropped.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DueRecPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "billrecSumm" Then
                ' billrecSumm differs from billrec only in the report class. Any difference in
                ' output comes from the report and from the query the caller put in stPrint.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DueRecPrintSumm
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "billpay" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DuePayPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "billpaySumm" Then
                ' This branch follows the same pattern as billrecSumm. The bound table is still
                ' named INV, so every report class here reads a table of that name.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DuePayPrintSumm
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "millRepo" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New MillingATTA
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "expRepo" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New ExpenseReportPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "expRepoMonth" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New ExpenseReportMonth
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "daily" Then
                ' daily and dailyRetu differ only in report class. The rows come entirely from the
                ' caller's stPrint.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DailySheetPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "dailyRetu" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DailySheetPrintRetu
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "CashMemoAllPrint" Then
                ' CashMemoAllPrint, PurchDetail-3, challan, PaddyPurchaseDate, CMRPaddyPurchase
                ' and CMRSale all leave through Exit Try. For these Types stPrint is never run and
                ' the viewer stays empty.
                Exit Try
            ElseIf Type = "MemoAllPrint" Then
                ' This branch prints and never sets ReportSource, so when it finishes the form
                ' shows an empty viewer. l is declared outside the loop so that its final value is
                ' still available for the completion message.
                Dim l As Integer
                Try
                    ' Cursor is the form's own cursor. The Finally below puts it back whether the
                    ' batch succeeds or fails.
                    Cursor = Cursors.WaitCursor
                    ' The commands below need an open connection, unlike DataAdapter.Fill, which
                    ' opens and closes a closed connection on its own. That is why the other
                    ' branches never open cn.
                    If cn.State = ConnectionState.Closed Then
                        cn.Open()
                    End If
                    l = 0
                    ' The loop runs to arr.Length - 2, so the last element of arr is never
                    ' printed. With fewer than two elements nothing prints and the message reports
                    ' 0.
                    For l = 0 To arr.Length - 2
                        ' Each memo has its own Try. A failure shows a message box and the loop
                        ' moves to the next entry instead of abandoning the batch.
                        Try
                            ' CH holds the challan value for this pass and is the only per-memo
                            ' input. Every statement below except the insert works on the whole
                            ' SalePrint table.
                            CH = arr(l)
                            ' SalePrint is a scratch table holding one memo at a time. It must be
                            ' emptied before the insert, or rows of the previous challan would
                            ' print with this one.
                            st = "delete from SalePrint"
                            ' The delete runs on the already open cn. Each ExecuteNonQuery takes
                            ' effect before the next statement reads the table.
                            cmd = New OleDbCommand(st, cn)
                            cmd.ExecuteNonQuery()

                            ' Joins each SaleItem row to its SaleMaster on Challan, so a memo with
                            ' several items gives several rows, each repeating the master columns.
                            st = "insert into SalePrint SELECT m.*,i.Commodity,i.Bags,i.KgPerBag,i.Qty,i.Rate,i.Amount,i.GSTRate,i.LessRate,i.GSTAmt,i.LessAmt,i.NetAmt,i.BrandName from SaleMaster m, SaleItem i where m.Challan=i.Challan and m.Challan=?"
                            cmd = New OleDbCommand(st, cn)
                            ' OleDb parameters are positional. The name "?" is ignored, and the
                            ' value fills the single ? in the order it was added.
                            cmd.Parameters.AddWithValue("?", CH)
                            ' The count of inserted rows that ExecuteNonQuery returns is
                            ' discarded. If no rows match, SalePrint stays empty and the Rows(0)
                            ' read below throws.
                            cmd.ExecuteNonQuery()

                            st = "select  * from SalePrint"
                            adp = New OleDbDataAdapter(st, cn)
                            Dim dd As New DataSet
                            ' dd is a local DataSet used only to read the amount before the words
                            ' are written. The report later reads a fresh copy.
                            r = adp.Fill(dd, "cha")
                            ' Item(8) is the ninth column counted across m.* first, so its meaning
                            ' depends on SaleMaster's column order. Adding or moving a SaleMaster
                            ' column shifts it. Rows(0) throws when the challan has no matching
                            ' master and item rows, and the catch below then skips that memo.
                            Dim TP As String = dd.Tables("cha").Rows(0).Item(8).ToString
                            ' w is shared with NumberInWords. The return value of that call, if
                            ' any, is discarded, and the report gets whatever w holds afterwards
                            ' plus " Only.". Clearing w here keeps the previous memo's words out
                            ' of this one.
                            w = ""
                            ' Val gives 0 for empty or non-numeric text, and then w is just "
                            ' Only.". Passing the Double to the Int32 parameter rounds away any
                            ' fraction, so 1250.60 is written as 1251.
                            If Val(TP) <> 0 Then NumberInWords(Val(TP))
                            w = w & " Only."

                            ' There is no WHERE, so this sets BrandName on every SalePrint row.
                            ' The brand names copied in from SaleItem are replaced, and each row
                            ' of this memo carries the same amount in words.
                            st = "update SalePrint set BrandName=?"
                            ' cmd is replaced before each statement, and every command runs on the
                            ' same open cn.
                            cmd = New OleDbCommand(st, cn)
                            cmd.Parameters.AddWithValue("?", w)
                            cmd.ExecuteNonQuery()

                            ' Read again after the update so the report gets the rows that carry
                            ' the words.
                            st = "select * from SalePrint"
                            adp = New OleDbDataAdapter(st, cn)
                            pds = New DataSet
                            ' pds is rebuilt for each memo, so after the loop it holds only the
                            ' last memo's rows.
                            r = adp.Fill(pds, "INV")
                            ' A new report object is made for each memo and is closed and disposed
                            ' in the Finally. A failed print still releases it before the next
                            ' memo starts.
                            Dim CR As New SaleBillPrint
                            Try
                                CR.SetDataSource(pds.Tables("INV"))
                                ' Sends one uncollated copy straight to the printer without showing it
                                ' in the viewer. A page range of 0, 0 means every page.
                                CR.PrintToPrinter(1, False, 0, 0)
                            Finally
                                ' Close then Dispose runs even when SetDataSource or
                                ' PrintToPrinter throws. The exception then reaches the per-memo
                                ' Catch.
                                CR.Close()
                                CR.Dispose()
                            End Try
                        Catch EX As Exception
                            ' The full exception text, stack included, is shown for each failed
                            ' memo and the loop continues. The failed memo still counts in l.
                            MsgBox(EX.ToString)
                        End Try
                    Next
                    ' After a full loop l is arr.Length - 1, which counts memos attempted, failed
                    ' ones included. For example, arr of 4 entries tries 3 memos and reports 3.
                    MsgBox(l & " Memo Print Completed.")
                Catch es As Exception
                    ' This is reached only for errors outside the per-memo Try, such as cn.Open
                    ' failing or arr being Nothing. Either ends the whole batch before the
                    ' completion message.
                    MsgBox(es.ToString)
                Finally
                    ' Closes cn even if it was already open before this branch ran.
                    cn.Close()
                    ' The cursor is restored after cn.Close, so the wait cursor stays up for the
                    ' whole batch, including any error boxes.
                    Cursor = Cursors.Default
                End Try
            ElseIf Type = "MillWork" Then
                ' MillWork and the three MillWork Types below share one fill step and differ only
                ' in report class.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New MillWorkAgent
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "MillWorkRate" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New MillWorkAgentRate
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "MillWorkSumm" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New MillWorkAgentSumm
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "MillWorkOpen" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New MillWorkAgentOpen
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "summ" Then
                ' summ binds the same INV table to StockSumm_Print. Any totals come from that
                ' report and from stPrint's query, not from this code.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockSumm_Print
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "PurchDetail-3" Then
                Exit Try
            ElseIf Type = "week" Then
                ' week, weekBag and weekALL, and the dated variants after them, each bind the same
                ' INV table to a different stock report class.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockALL
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "weekBag" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockALLBag
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "weekALL" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockALLNew
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "weekALLDateWHEAT" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockALLWheat
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "weekALLDateATTA" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockALLAtta
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "weekALLDateBag" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New StockALLNewDateBag
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "gatepass" Then
                ' gatepass follows the shared pattern, so the viewer shows the report and the user
                ' prints from there.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New Gatepass
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "challan" Then
                Exit Try
            ElseIf Type = "salebill" Then
                ' salebill shows the report in the viewer. MemoAllPrint, by contrast, sends memos
                ' straight to the printer.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleBillInvoiceMulti
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "BillGst" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleGstPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "BillDet" Then
                ' BillDet, BillDetParty, BillDetRetu and BillSumm differ only in report class.
                ' Which bills appear is decided by stPrint.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleRegistDetail
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "BillDetParty" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleRegistDetailParty
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "BillDetRetu" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleRegistDetailRetu
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "BillSumm" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleRegistSumm
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "BillDue" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New SaleBillDuePrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "DrCr" Then
                ' The three DrCr Types differ only in report class, and what differs in the
                ' printout is decided inside each report.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DebitCreditPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "DrCr1st" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DebitCreditPrint1st
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "DrCr2nd" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DebitCreditPrint2nd
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR

            ElseIf Type = "PurDue" Then
                ' PurDue, PaddySumm, PurchaseReg and PurchaseRegRetu each follow the shared
                ' pattern with their own report class.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New PurchaseDuePrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "PaddySumm" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New PurchasePaddyPay
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "PurchaseReg" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New PurRegDetailWheat
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "PurchaseRegRetu" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New PurRegDetailWheatRetu
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "PaddyPurchaseDate" Then
                Exit Try
            ElseIf Type = "CMRPaddyPurchase" Then
                Exit Try
            ElseIf Type = "CMRSale" Then
                Exit Try
            ElseIf Type = "Ledger" Then
                ' Ledger, WheatPartyLedger and AttaPartyLedger bind the same way. stPrint decides
                ' which rows appear.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New LedgerPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "WheatPartyLedger" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New LedgerPrintWheat
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "AttaPartyLedger" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New LedgerPrintAtta
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "daybook" Then
                ' daybook binds DayBookPrint in the same way as the branches above.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                Dim CR As New DayBookPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "Salary" Then
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")
                ' Salary also shows the rows in dg1. DataSource is the whole DataSet and
                ' DataMember picks the INV table inside it, which is the same table the report
                ' gets.
                dg1.DataSource = pds
                dg1.DataMember = "INV"
                Dim CR As New SalaryPrint
                CR.SetDataSource(pds.Tables("INV"))
                CRV1.ReportSource = CR
            ElseIf Type = "capital" Then
                ' capital fills pds and stops there. No grid or report is bound, so the rows stay
                ' only in the shared pds and the viewer stays empty.
                st = stPrint
                adp = New OleDbDataAdapter(st, cn)
                pds = New DataSet
                r = adp.Fill(pds, "INV")

            End If
        Catch ex As Exception
            ' Any error while filling or binding is shown here and the form still opens, with no
            ' report in the viewer.
            MsgBox(" Database error:" & ex.ToString)
        Finally

        End Try
    End Sub
End Class
