' This form code handles returns of paddy purchases. It fills pick lists of return numbers, bills,
' suppliers and paddy commodities from the OleDb connection cn, and lists saved returns in the
' grid dg1 with quantity and amount totals. It also exports that grid to an Excel file, spells
' numbers in Indian-style words and numbers and saves vouchers. Most methods share the form-level
' fields st, adp, ds1 and r, so each query replaces the previous one's adapter and data set.
' Spelling in words depends on the u, t and teen tables, which the Load handler fills.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Imports System.Reflection

Imports Microsoft.Office.Interop
Imports System.IO

Imports Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices

Partial Public Class PurchasePaddysRetu
    Inherits System.Windows.Forms.Form

    '=====Paise se rupees========

    Public Sub TwoDigitsInWords(ByVal n As Integer)

        ' Values 11 to 19 use the teen table. The value 10 fails this test and, because 10 Mod 10
        ' is 0, is spelled by the tens branch as t(1), " Ten".
        If (n > 10 And n < 20) Then
            w = w + teen(n Mod 10)
        Else
            If (n > 0 And n < 10) Then
                w = w + u(n)
            Else
                If ((n Mod 10) = 0) Then


                    ' Exact tens such as 40 become t(4) alone. Int is applied because "/" returns
                    ' a Double.
                    w = w + t(Int(n / 10))

                Else


                    ' For example, 47 becomes t(4) + " " + u(7). The table words start with a
                    ' space, so two spaces separate the parts.
                    w = w + t(Int(n / 10)) + " " + u(n Mod 10)

                End If

            End If
        End If


    End Sub


    ''' <summary>
    ''' Spells n in Indian grouping by appending to w, so w must be cleared first. Each group goes
    ''' through TwoDigitsInWords, which spells only 0 to 99. For example, 12345678 gives 1 Crore, 23 Lac, 45
    ''' Thousand, 6 Hundred, then 78.
    ''' </summary>
    Public Sub NumberInWords(ByVal n As Integer)

        ' Values of 1000000000 and above skip the crore branch. The crore group can be at most 99,
        ' which TwoDigitsInWords can spell.
        If (n > 9999999 And n < 1000000000) Then

            TwoDigitsInWords(Int(n / 10000000))
            w = w + " Crore "
            n = n Mod 10000000

        End If

        ' After each Mod, a zero group fails the next lower bound and writes no unit word. For
        ' example, 10050000 gives 1 Crore, no Lac branch, then 50 Thousand.
        If (n > 99999 And n < 10000000) Then

            TwoDigitsInWords(Int(n / 100000))
            w = w + " Lac "
            n = n Mod 100000

        End If

        If (n > 999 And n < 100000) Then

            TwoDigitsInWords(Int(n / 1000))
            w = w + " Thousand "
            n = n Mod 1000

        End If

        ' The hundreds group is a single digit from 1 to 9, so it is spelled through the u table.
        If (n > 99 And n < 1000) Then

            TwoDigitsInWords(Int(n / 100))
            w = w + " Hundred "
            n = n Mod 100

        End If

        ' What is left here is 0 to 99. A zero remainder adds nothing, so round values end with
        ' their unit word.
        If (n <> 0) Then

            TwoDigitsInWords(n)

        End If

    End Sub
    '=====Export Excel=====
    Private Sub releaseObject(ByVal obj As Object)
        ' Finally calls GC.Collect whether or not ReleaseComObject throws.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub


    ''' <summary>
    ''' Writes the grid headers into row 1 and the grid cells from row 2 down, saves the workbook as
    ''' report.xls and opens it in Excel.
    ''' </summary>
    Private Sub exp_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exp_excel.Click

        Dim xlApp As Excel.Application
        Dim xlWorkBooks As Excel.Workbook
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim xlWorkSheet As Excel.Worksheet = Nothing
        Dim misValue As Object = System.Reflection.Missing.Value

        Dim i As Integer
        Dim j As Integer
        ' GetFullPath resolves the name against the current working directory, so the file's
        ' location follows that directory.
        Dim reportPath As String = Path.GetFullPath("report.xls")

        xlApp = New Excel.ApplicationClass
        ' report.xls is written again on every export; Excel asks nothing before replacing it.
        xlApp.DisplayAlerts = False
        Try
        xlWorkBook = xlApp.Workbooks.Add(misValue)

        ' Gets the worksheet by the name "sheet1" from the new default workbook.
        xlWorkSheet = xlWorkBook.Sheets("sheet1")

        For i = 0 To dg1.ColumnCount - 1
            xlWorkSheet.Cells(1, i + 1) = dg1.Columns(i).HeaderText
        Next

        ' Stops at RowCount - 2, so the grid's final row is not exported.
        For i = 0 To dg1.RowCount - 2
            For j = 0 To dg1.ColumnCount - 1
                ' A leading apostrophe makes Excel keep the text exactly as shown. Columns whose
                ' header contains "dat", such as Return_Dat, therefore stay unconverted.
                If dg1.Columns(j).HeaderText.ToLower.Contains("dat") Then
                    xlWorkSheet.Cells(i + 2, j + 1) = "'" + dg1(j, i).Value.ToString()
                Else
                    xlWorkSheet.Cells(i + 2, j + 1) = dg1(j, i).Value.ToString()
                End If
                ' Columns whose header contains "code" are written again with the apostrophe, so
                ' values such as leading-zero codes stay as text.
                If dg1.Columns(j).HeaderText.ToLower.Contains("code") Then
                    xlWorkSheet.Cells(i + 2, j + 1) = "'" + dg1(j, i).Value.ToString()
                End If
            Next
        Next

        xlWorkSheet.Cells.EntireColumn.AutoFit()
        xlWorkSheet.SaveAs(reportPath)
        Finally
        ' The workbook is already saved, so Close(False) only skips the save prompt. The null
        ' check covers a failure before Workbooks.Add returned.
        If xlWorkBook IsNot Nothing Then xlWorkBook.Close(False)
        xlApp.Quit()

        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
        End Try

        MsgBox("You can find the file report.xls")
        ' The path is wrapped in quotes so that a folder name with spaces reaches Excel as one
        ' argument.
        Diagnostics.Process.Start("excel.Exe", """" & reportPath & """")
    End Sub

    ''' <summary>
    ''' Returns 1 when at least one Ledger row has Lname equal to lna. Otherwise it returns 0 and
    ''' clears rAdd.
    ''' </summary>
    Function LedgerPresent(ByVal lna As String) As Integer
        st = "select * from Ledger where Lname=?"
        adp = New OleDbDataAdapter(st, cn)
        ' OleDb binds parameters to the "?" marks by position, not by name. A Nothing name is sent
        ' as "".
        adp.SelectCommand.Parameters.AddWithValue("@Lname", If(lna, ""))
        ds1 = New DataSet

        Dim r As Integer
        r = adp.Fill(ds1, "cha")
        If r = 0 Then
            rAdd.Text = ""
            Return (0)
        Else
            Return (1)

        End If


    End Function

    ''' <summary>
    ''' Runs the given SQL text, shows its rows in dg1 as table "cha" and writes the row count to
    ''' co. It then sums column 7 into totalQ and column 9 into totalAmt.
    ''' </summary>
    Public Sub showItem(ByVal ddd As String)

        Try
            st = ddd

            adp = New OleDbDataAdapter(st, cn)
            dsDepo = New DataSet
            dg1.DataSource = dsDepo
            r = adp.Fill(dsDepo, "cha")


            co.Text = r
            dg1.DataSource = dsDepo
            dg1.DataMember = "cha"

            Dim tq As Single
            Dim ta As Single
            tq = 0
            ta = 0
            For i As Integer = 0 To r - 1
                ' The columns are read by position. With Button2's query, index 7 is Qty and index
                ' 9 is Amount, so any other query passed here must keep that order.
                tq = tq + dsDepo.Tables("cha").Rows(i).Item(7).ToString
                ta = ta + dsDepo.Tables("cha").Rows(i).Item(9).ToString
            Next
            ' Quantities of 10.4 and 5.3 sum to 15.7, which shows as "16". The amount keeps two
            ' decimals.
            totalQ.Text = Format(tq, "0")
            totalAmt.Text = Format(ta, "0.00")

        Catch ex As Exception
            MsgBox(Ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the return numbers into rNo and proposes the next free return number.
    ''' </summary>
    Private Sub cnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cnew.Click


        st = "select  * from WheatMasterRetu order by Return_NO"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")

        rNo.Items.Clear()

        For i As Integer = 0 To r - 1
            rNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

        Next
        st = "select max(Return_NO) from WheatMasterRetu"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")

        ' max() over an empty table returns DBNull, whose ToString is "". The first return is
        ' therefore numbered 1.
        If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
            rNo.Text = 1
        Else

            Dim m As Integer
            ' A highest return number of 41 gives 42 as the proposed number.
            m = ds1.Tables("cha").Rows(0).Item(0) + 1
            rNo.Text = m
        End If


    End Sub

    Private Sub new_inv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles new_inv.Click
        Dim dds As New DataSet
        ' Binding an empty DataSet clears the grid before the fields are reset.
        dg1.DataSource = dds

        Bjut.Text = 0
        Bpp.Text = 0
        Btot.Text = 0
        advAmt.Text = 0
        trwt.Text = 0
        kless.Text = 0
        pCom.Text = 0

        vno.Text = "0"

        rrem.Text = ""
        tno.Text = ""
        rrem.Text = ""
        rGst.Text = ""

        pRat.Text = 0
        pUn.Text = 0
        pFri.Text = 0
        pQty.Text = 0
        cqt.Text = ""
        pAmt.Text = ""
        totalQ.Text = "0"

        rBuy.Text = ""
        rAdd.Text = ""
        co.Text = 0

        totalAmt.Text = "0"
        ' Refreshes the return list and the next return number after the reset.
        Call cnew_Click(sender, e)

    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()

    End Sub

    Private Sub downMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles downMemo.Click
        Dim m As Integer
        Dim ch As String

        ch = rNo.Text
        If (ch = "" Or rNo.Items.Count = 0) Then
            Exit Sub
        End If

        m = rNo.Items.IndexOf(rNo.Text)
        ' IndexOf gives -1 for text that is not in the list and 0 for the first item. Both cases
        ' leave the selection unchanged.
        If (m < 1) Then
            Exit Sub
        End If
        m = m - 1

        rNo.Text = rNo.Items.Item(m)

    End Sub

    Private Sub upMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles upMemo.Click
        Dim m As Integer = 0

        Dim ch As String

        ch = rNo.Text
        If rNo.Items.Count = 0 Then
            Exit Sub
        End If

        ' Empty text starts at the first item. Text that is not in the list also lands there,
        ' because IndexOf gives -1 and adding 1 makes 0.
        If ch = "" Then
            m = 0

        Else
            m = rNo.Items.IndexOf(rNo.Text)
            If (m = rNo.Items.Count - 1) Then
                Exit Sub
            End If
            m = m + 1
        End If
        rNo.Text = rNo.Items.Item(m)
    End Sub

    Private Sub rBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.Click

        ' UNION joins creditor ledger names with suppliers already used on returns and drops
        ' duplicates. "order by 1" sorts by that single column.
        st = "select Lname from Ledger where gname='Sundry Creditors' UNION select Distinct Supplier from WheatMasterRetu order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")

        rBuy.Items.Clear()

        For i As Integer = 0 To r - 1
            rBuy.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

        Next
    End Sub

    Private Sub rBuy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rBuy.SelectedIndexChanged

        Try

        Catch ex As Exception
            MsgBox(Ex.ToString)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' The columns are listed in this order so that showItem finds Qty at index 7 and Amount at
        ' index 9. Note2 is shown under the header for_BILL_No.
        st = "select Return_NO,Return_Dat,Supplier,Address,Vehicle,Remark,SupplierGST,Qty,RatePerKg,Amount,JuteBag,PPBag,TotalBag,Note2 as for_BILL_No from WheatMasterRetu order by Return_NO desc "
        showItem(st)

    End Sub

    ''' <summary>
    ''' Fills the number-word tables, loads the first column of every WheatMaster row into rNo1, and
    ''' loads the returns into rNo. It then proposes the next return number the same way cnew_Click
    ''' does.
    ''' </summary>
    Private Sub PurchaseItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            u(1) = " One"
            u(2) = " Two"
            u(3) = " Three"
            u(4) = " Four"
            u(5) = " Five"
            u(6) = " Six"
            u(7) = " Seven"
            u(8) = " Eight"
            u(9) = " Nine"

            t(1) = " Ten"
            t(2) = " Twenty"
            t(3) = " Thirty"
            t(4) = " Fourty"
            t(5) = " Fifty"
            t(6) = " Sixty"
            t(7) = " Seventy"
            t(8) = " Eighty"
            t(9) = " Ninety"

            ' teen(k) holds the word for 10 + k. All three tables are filled from index 1,
            ' matching the values TwoDigitsInWords passes.
            teen(1) = " Eleven"
            teen(2) = " Twelve"
            teen(3) = " Thirteen"
            teen(4) = " Fourteen"
            teen(5) = " Fifteen"
            teen(6) = " Sixteen"
            teen(7) = " Seventeen"
            teen(8) = " Eighteen"
            teen(9) = " Nineteen"

            st = "select  * from WheatMaster order by BILL_NO"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")
            rNo1.Items.Clear()

            For i As Integer = 0 To r - 1
                rNo1.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

            Next
            st = "select  * from WheatMasterRetu order by Return_NO"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")
            rNo.Items.Clear()

            For i As Integer = 0 To r - 1
                rNo.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

            Next
            st = "select max(Return_NO) from WheatMasterRetu"
            adp = New OleDbDataAdapter(st, cn)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")

            If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                rNo.Text = 1
            Else

                Dim m As Integer
                m = ds1.Tables("cha").Rows(0).Item(0) + 1
                rNo.Text = m
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try


    End Sub

    Private Sub cNam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNam.Click

        ' Both % and _ act as wildcards in this pattern. It matches commodity names ending in
        ' Paddy that have at least one character before it.
        st = "select Commodity from commo where Commodity  like '%_Paddy' order by 1"
        adp = New OleDbDataAdapter(st, cn)
        ds1 = New DataSet

        r = adp.Fill(ds1, "cha")

        pNam.Items.Clear()

        For i As Integer = 0 To r - 1
            pNam.Items.Add(ds1.Tables("cha").Rows(i).Item(0).ToString)

        Next
    End Sub

    Private Sub cNam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pNam.SelectedIndexChanged

        Try

            st = "select * from Commo where Commodity=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Commodity", pNam.Text)
            ds1 = New DataSet

            r = adp.Fill(ds1, "cha")
            ' On a match, the commodity's second column becomes the rate and the quantity fields
            ' are reset to 0. Any exception in this handler shows the same fixed message.
            If r <> 0 Then
                rShExRat.Text = ds1.Tables("cha").Rows(0).Item(1).ToString

                cbag.Text = 0
                cqt.Text = 0
                mPer.Text = 0
                mQty.Text = 0
                lpq.Text = 0
                lessq.Text = 0

            Else
                MsgBox("Invalid Commodity. Create New Commo..")
            End If
        Catch ex As Exception
            MsgBox("Opening Balance not set.")
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try


        Catch Ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim ss As New SetOpening
        ss.Show()
    End Sub

    Private Sub rd11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.CheckedChanged

    End Sub

    Private Sub rd11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd11.Click
        rShEx.Text = rd11.Text
    End Sub

    Private Sub rd22_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.CheckedChanged

    End Sub

    Private Sub rd22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rd22.Click
        rShEx.Text = rd22.Text
    End Sub

    Private Sub rShExRat_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExRat.Leave

        Try
            ' For example, a rate of 25.5 and a quantity of 40 give 1020.00. Empty or non-numeric
            ' text makes CDbl throw, which shows the message instead.
            rShExAmt.Text = Format(CDbl(rShExRat.Text) * CDbl(rShExQt.Text), "0.00")
        Catch ex As Exception
            MsgBox("Wrond Data Input.")
        End Try
    End Sub

    Private Sub rShExRat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rShExRat.TextChanged

    End Sub
    '================ledgerId===================

    Function LedgerId(ByVal ln As String) As Integer
        Try
            st = "select * from Ledger  where Lname=?"
            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("@Lname", If(ln, ""))
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If r <> 0 Then
                ' Val reads the leading number from the first column of the first matching row.
                ' When the lookup throws, the function ends after the message and returns the
                ' Integer default, 0.
                Return Val(ds1.Tables("cha").Rows(0).Item(0).ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function

    '=============voucher Number==============


    Function VoucherNo() As Long
        Try
            ' This local st hides the form-level field, so the shared query text is left
            ' untouched.
            Dim st As String
            st = "select max(vNo) from Voucher"
            adp = New OleDbDataAdapter(st, cn)
            Dim ds1 As New DataSet
            r = adp.Fill(ds1, "cha")
            If ds1.Tables("cha").Rows(0).Item(0).ToString = "" Then
                Return 1
            End If
            Dim m As Long
            ' Subtracting 0 turns the text into a number before adding 1, so "57" gives 58. As in
            ' LedgerId, an exception ends with the message and a return value of 0.
            m = ds1.Tables("cha").Rows(0).Item(0).ToString - 0 + 1
            Return m
        Catch ex As Exception
            MsgBox("Not Created." + ex.ToString)
        End Try
    End Function


    '=============Save Voucher================
    Sub VoucherSave()
        Try
            ' The connection is opened only when it is closed, because ExecuteNonQuery needs an
            ' open connection while the adapters open it themselves.
            If cn.State = ConnectionState.Closed Then
                cn.Open()
            End If

            ' The number is read just before the insert and also shown in vno. The two values fill
            ' the table's columns in order, as (vNo, vDat).
            vno.Text = VoucherNo()
            st = "insert into Voucher values(?,?)"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("@vNo", vno.Text)
            cmd.Parameters.AddWithValue("@vDat", rdat.Text)
            r = cmd.ExecuteNonQuery
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' The exception is rethrown after the message so that the calling code also sees the
            ' failed save.
            Throw
        Finally
        End Try
    End Sub

End Class
