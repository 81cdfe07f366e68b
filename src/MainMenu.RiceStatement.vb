' Builds a debit-and-credit statement for every party in the SalePrint table and opens it for
' printing. Button69_Click first empties SalePrint, then adds one 'rec' row per credit buyer from
' SaleItem/SaleMaster and one 'pay' row per seller from PaddyMaster. For each name it gets the
' ledger number from LedgerId, copies that party's L<id> table into LedgerPrint, stamps an opening
' balance on it, totals the debit and credit columns and writes the totals back to the party's
' SalePrint row. LedgerPrint is emptied and refilled for each party, so parties are handled
' strictly one after another. The work uses the shared fields cn, st, cmd, adp and r, and sets
' stPrint and Module1.Type just before opening RepotPRINT.
Imports System.Data.OleDb
Partial Public Class MainMenu
    Inherits System.Windows.Forms.Form

    Private Sub Button69_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button69.Click
        Try
            ' The connection is opened only if it is closed, and the Finally block closes it, so
            ' the handler leaves cn closed whether it succeeds or fails.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' SalePrint is emptied first so each run starts from an empty report; every later row
            ' comes from the two inserts below.
            st = "delete from SalePrint"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            'Buyer Outstanding
            st = "insert into SalePrint(Buyer,NetAmt,BrandName) select Buyer,sum(NetAmt),'rec' from SaleItem ii,SaleMaster mm where  mm.Challan=ii.Challan and Ledger<>'Cash' group by Buyer"
            ' Credit sales are grouped per buyer and tagged 'rec', leaving out rows whose Ledger
            ' is 'Cash'. The summed NetAmt is only a starting value, which the loop replaces with
            ' the ledger totals.
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select Buyer,NetAmt from SalePrint order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim dd1 As New DataSet
            ' Fill returns the number of rows loaded, so a is the buyer count; with no buyers the
            ' loop doesn't run.
            Dim a As Integer = adp.Fill(dd1, "cha")
            For i As Integer = 0 To a - 1
                Dim s As String = dd1.Tables("cha").Rows(i)(0).ToString
                Dim id As Integer = LedgerId(s)
                ' LedgerId returns 0 both when no ledger matches and after an error, and Nothing
                ' for an Integer is 0. Such names are skipped, and their SalePrint row keeps the
                ' summed NetAmt from the insert.
                If id = Nothing Then
                    Continue For
                End If
                ' LedgerPrint holds one party's ledger at a time. It is cleared before every copy
                ' so the previous buyer's entries don't leak into this buyer's totals.
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "insert into LedgerPrint SELECT * from L" & id
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
                ' An empty ledger table gets one all-zero placeholder row, so the later updates
                ' have a row to set and Rows(0) exists when the totals are read.
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim ds1 As New DataSet
                Dim l1 As String
                Dim od1 As Double = 0
                Dim oc1 As Double = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", s)
                Dim ds11 As New DataSet
                r = adp.Fill(ds11, "cha")
                ' Columns 8 and 9 of the Ledger row are assigned to Doubles by implicit
                ' conversion. A non-numeric value throws here, outside the inner Try, and ends the
                ' whole run in the outer Catch. When no Ledger row matches, both stay 0.
                If r <> 0 Then
                    l1 = ds11.Tables("cha").Rows(0)(7).ToString
                    od1 = ds11.Tables("cha").Rows(0)(8).ToString
                    oc1 = ds11.Tables("cha").Rows(0)(9).ToString
                End If
                ds1 = New DataSet
                st = "SELECT * from L" & id
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds1, "INV")
                Dim drt As Double = 0
                Dim crt As Double = 0
                For j As Integer = 0 To r - 1
                    ' Val reads the leading number of the text and gives 0 for blank or
                    ' non-numeric cells, so empty debit or credit cells add nothing.
                    drt += Val(ds1.Tables("INV").Rows(j)(5).ToString)
                    crt += Val(ds1.Tables("INV").Rows(j)(6).ToString)
                Next
                drt += od1
                crt += oc1
                Dim dif As Double = (drt - crt)
                ' Example: entries with debit 500 and credit 200, plus a ledger opening debit of
                ' 100, give drt 600, crt 200 and dif 400, so OpenDrCr is 'Cr' with OpenDebit 400.
                ' A dif of -150 gives 'Dr' with OpenCredit 150, and a dif of 0 gives 'Dr' with
                ' OpenCredit 0. The update has no WHERE, so every LedgerPrint row gets the same
                ' values.
                If dif > 0 Then
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & dif & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(dif)
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                ' This block overwrites the opening fields just written, using the ledger's own
                ' opening values. If both are non-zero, both are written as they are.
                od1 = 0 : oc1 = 0
                ' A failure in this lookup only shows a message; the loop goes on and the opening
                ' fields keep the values from the update above.
                Try
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", s)
                    ds11 = New DataSet
                    r = adp.Fill(ds11, "cha")
                    If r <> 0 Then
                        Dim l2 As String = ds11.Tables("cha").Rows(0)(7).ToString
                        od1 = ds11.Tables("cha").Rows(0)(8).ToString
                        oc1 = ds11.Tables("cha").Rows(0)(9).ToString
                        ' Example: opening debit 0 and credit 250 give 'Dr' with OpenCredit 250,
                        ' while debit 300 and credit 0 give 'Cr' with OpenDebit 300. Column 7 of
                        ' the Ledger row becomes OpenDate through the parameter.
                        If od1 = 0 And oc1 <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & oc1
                        ElseIf oc1 = 0 And od1 <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & od1 & ",OpenCredit=0"
                        ElseIf oc1 = 0 And od1 = 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=" & od1 & ",OpenCredit=" & oc1
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", l2)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                ds1 = New DataSet
                ' Rows whose vDate is not a valid date, such as the placeholder, get a null sort
                ' key instead of raising a conversion error. stPrint is set here but replaced
                ' before the report opens.
                st = "select * from LedgerPrint order by iif(isdate(vDate),cdate(vDate),null)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds1, "INV")
                Dim cr As Double = 0
                Dim dr As Double = 0
                Try
                    ' cr sums column 5 and dr sums column 6, the same columns the opening-balance
                    ' step above summed as debit and credit.
                    For j As Integer = 0 To r - 1
                        cr += Val(ds1.Tables("INV").Rows(j)(5).ToString)
                        dr += Val(ds1.Tables("INV").Rows(j)(6).ToString)
                    Next
                    ' Columns 13 and 14 are read from the first row only, so they are added once;
                    ' the updates above wrote the same values into every row. Any exception here
                    ' is swallowed and leaves cr and dr at whatever they had reached.
                    cr += Val(ds1.Tables("INV").Rows(0)(13).ToString)
                    dr += Val(ds1.Tables("INV").Rows(0)(14).ToString)
                Catch ex As Exception
                End Try

                ' Example: cr 1000 and dr 400 give Amount 600. The WHERE matches on Buyer alone,
                ' which here finds only 'rec' rows because the 'pay' rows are inserted after this
                ' loop.
                Dim amt As Double = (cr - dr)
                st = "Update SalePrint set NetAmt=" & cr & ",LessAmt=" & dr & ",Amount=" & amt & " where Buyer=?"
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", s)
                cmd.ExecuteNonQuery()
            Next
            'Buyer Paddy 
            st = "insert into SalePrint(Buyer,OtherChargeAmt,BrandName) select Seller,sum(NetAmount),'pay' from PaddyMaster  group by Seller"
            ' This runs after the buyer loop, so that loop never touches the 'pay' rows added
            ' here. Each seller's summed NetAmount goes into OtherChargeAmt as a starting value.
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            st = "select Buyer,OtherChargeAmt from SalePrint where BrandName='pay' order by 1"
            adp = New OleDbDataAdapter(st, cn)
            Dim dd As New DataSet
            Dim c As Integer = adp.Fill(dd, "cha")
            ' Repeats the buyer loop's per-party steps for sellers, with the same skip on a zero
            ' id and the same opening-balance rules.
            For i As Integer = 0 To c - 1
                Dim s As String = dd.Tables("cha").Rows(i)(0).ToString
                Dim id As Integer = LedgerId(s)
                If id = Nothing Then
                    Continue For
                End If
                st = "delete from LedgerPrint"
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()
                st = "insert into LedgerPrint SELECT * from L" & id
                cmd = New OleDbCommand(st, cn)
                r = cmd.ExecuteNonQuery
                If r = 0 Then
                    st = "insert into LedgerPrint(vNo,vDate,DrCr,Lname,vType,Debit,Credit,Remark) values(0,'','','','',0,0,'')"
                    cmd = New OleDbCommand(st, cn)
                    cmd.ExecuteNonQuery()
                End If
                Dim ds1 As New DataSet
                Dim l1 As String
                Dim od1 As Double = 0
                Dim oc1 As Double = 0
                st = "select * from Ledger where LName=?"
                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", s)
                Dim ds11 As New DataSet
                r = adp.Fill(ds11, "cha")
                If r <> 0 Then
                    l1 = ds11.Tables("cha").Rows(0)(7).ToString
                    od1 = ds11.Tables("cha").Rows(0)(8).ToString
                    oc1 = ds11.Tables("cha").Rows(0)(9).ToString
                End If
                ds1 = New DataSet
                st = "SELECT * from L" & id
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds1, "INV")
                Dim drt As Double = 0
                Dim crt As Double = 0
                For j As Integer = 0 To r - 1
                    drt += Val(ds1.Tables("INV").Rows(j)(5).ToString)
                    crt += Val(ds1.Tables("INV").Rows(j)(6).ToString)
                Next
                drt += od1
                crt += oc1
                Dim dif As Double = (drt - crt)
                If dif > 0 Then
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Cr',OpenDebit=" & dif & ",OpenCredit=0"
                Else
                    st = "update LedgerPrint set OpenDate='',OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & Math.Abs(dif)
                End If
                cmd = New OleDbCommand(st, cn)
                cmd.ExecuteNonQuery()

                od1 = 0 : oc1 = 0
                Try
                    st = "select * from Ledger where LName=?"
                    adp = New OleDbDataAdapter(st, cn)
                    adp.SelectCommand.Parameters.AddWithValue("?", s)
                    ds11 = New DataSet
                    r = adp.Fill(ds11, "cha")
                    If r <> 0 Then
                        Dim l2 As String = ds11.Tables("cha").Rows(0)(7).ToString
                        od1 = ds11.Tables("cha").Rows(0)(8).ToString
                        oc1 = ds11.Tables("cha").Rows(0)(9).ToString
                        If od1 = 0 And oc1 <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Dr',OpenDebit=0,OpenCredit=" & oc1
                        ElseIf oc1 = 0 And od1 <> 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='Cr',OpenDebit=" & od1 & ",OpenCredit=0"
                        ElseIf oc1 = 0 And od1 = 0 Then
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=0,OpenCredit=0"
                        Else
                            st = "update LedgerPrint set OpenDate=?,OpenDrCr='',OpenDebit=" & od1 & ",OpenCredit=" & oc1
                        End If
                        cmd = New OleDbCommand(st, cn)
                        cmd.Parameters.AddWithValue("?", l2)
                        cmd.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    MsgBox(ex.ToString)
                End Try

                ds1 = New DataSet
                st = "select * from LedgerPrint order by iif(isdate(vDate),cdate(vDate),null)"
                stPrint = st
                adp = New OleDbDataAdapter(st, cn)
                r = adp.Fill(ds1, "INV")
                Dim cr As Double = 0
                Dim dr As Double = 0
                Try
                    For j As Integer = 0 To r - 1
                        cr += Val(ds1.Tables("INV").Rows(j)(5).ToString)
                        dr += Val(ds1.Tables("INV").Rows(j)(6).ToString)
                    Next
                    cr += Val(ds1.Tables("INV").Rows(0)(13).ToString)
                    dr += Val(ds1.Tables("INV").Rows(0)(14).ToString)
                Catch ex As Exception
                End Try

                ' Here the difference is dr minus cr, the reverse of the buyer loop; for example,
                ' dr 900 and cr 300 give NetAmount 600.
                Dim amt As Double = (dr - cr)
                st = "Update SalePrint set NetAmt=" & cr & ",LessAmt=" & dr & ",Amount=" & amt & " where Buyer=?"
                st = "Update SalePrint set OtherChargeAmt=" & dr & ",OtherChargeAmt2=" & cr & ",NetAmount=" & amt & " where Buyer=? and BrandName='pay'"
                ' The update is limited to BrandName='pay', so a name that is both buyer and
                ' seller keeps its 'rec' totals. dr goes to OtherChargeAmt and cr to
                ' OtherChargeAmt2.
                cmd = New OleDbCommand(st, cn)
                cmd.Parameters.AddWithValue("?", s)
                cmd.ExecuteNonQuery()
            Next
            ' The update has no WHERE, so the same remark is written on every SalePrint row.
            st = "update SalePrint set Remark='Statement of Debit and Credit.'"
            cmd = New OleDbCommand(st, cn)
            cmd.ExecuteNonQuery()
            ' Module1.Type and stPrint are set just before RepotPRINT is created and shown, after
            ' all SalePrint rows are final.
            Module1.Type = "DrCr"
            st = "Select * from SalePrint order by Buyer"
            stPrint = st
            Dim pp As New RepotPRINT
            pp.Show()
        Catch ex As Exception
            ' Any failure not handled inside the loops lands here, skipping the remaining parties
            ' and the report. The same message text is shown for every kind of error.
            MsgBox("Already Present." & ex.ToString)
        Finally
            cn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the first column of the first Ledger row whose Lname equals ln, converted with Val
    ''' and then CInt, so text like '12' gives 12 and non-numeric text gives 0. No match returns 0.
    ''' An exception shows a message and also returns 0, because the function value is never set. It
    ''' reuses the shared st, adp and r, so callers can't rely on those fields keeping their values
    ''' across the call.
    ''' </summary>
    Public Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", ln)
            Dim ds As New DataSet
            r = adp.Fill(ds, "cha")
            If r <> 0 Then
                LedgerId = CInt(Val(ds.Tables("cha").Rows(0)(0).ToString))
            Else
                LedgerId = Nothing
            End If
        Catch ex As Exception
            MsgBox("Not Created." & ex.ToString)
        End Try
    End Function
    Private Sub Button70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button70.Click
        ' Each click creates and shows a new SaleOthersAttaRetu form; earlier instances are not
        ' reused.
        Dim km As New SaleOthersAttaRetu
        km.Show()
    End Sub

    Private Sub Button71_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button71.Click
        ' Each click creates and shows a new PurchasePaddysRetu form.
        Dim oi As New PurchasePaddysRetu
        oi.Show()
    End Sub

End Class
