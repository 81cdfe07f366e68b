Imports System.Reflection

Partial Class PurchasePaddys
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SuspendLayout()
        PaddyBillLayout.Build(Me, PaddyBillLayout.Common)
        PaddyBillLayout.Build(Me, _
            "Label52|Invoice No. :||830|12|80|18" & vbLf & _
            "inv|||915|8|100|20" & vbLf & _
            "Label51|Invoice Date :||1025|12|85|18" & vbLf & _
            "invDate|||1115|8|110|20" & vbLf & _
            "Label40|Baksis|Panel1|425|55|70|16" & vbLf & _
            "pBak|0|Panel1|425|72|70|20" & vbLf & _
            "Label39|Bag Amt. Less|Panel1|500|55|80|16" & vbLf & _
            "pLess|0|Panel1|500|72|80|20" & vbLf & _
            "Label49|Other Charges|Panel1|670|55|120|16" & vbLf & _
            "OtherCh||Panel1|670|72|120|20" & vbLf & _
            "Label45|Other Amount|Panel1|795|55|80|16" & vbLf & _
            "OtherAmt|0|Panel1|795|72|80|20")
        Me.ClientSize = New System.Drawing.Size(1350, 700)
        Me.Name = "PurchasePaddys"
        Me.Text = "Wheat Purchase"
        Me.ResumeLayout(False)
    End Sub
End Class

''' <summary>
''' The controls that PurchasePaddys and PurchasePaddysRetu both declare, placed once for both.
''' Build creates each named control as the type its form declares, sets its name, text and
''' bounds, adds it to its parent, and assigns it to the form's WithEvents field (so the form's
''' Handles clauses join it).
''' </summary>
Module PaddyBillLayout
    ' One control a line: name | text | parent (blank: the form) | x | y | width | height.
    ' Parents come before their children.
    Public ReadOnly Common As String = String.Join(vbLf, New String() { _
        "Panel1|||5|98|1340|190", "Panel2||Panel1|5|105|560|78", "Panel4||Panel1|575|105|760|78", _
        "Panel3|||5|292|1340|92", _
        "Label20|Bill No. :||10|12|65|18", "rNo|||80|8|90|20", "downMemo|<||175|6|28|24", "upMemo|>||205|6|28|24", _
        "cnew|New Bill No.||240|6|100|24", "new_inv|New Entry||345|6|90|24", _
        "Label43|Bill Date :||445|12|70|18", "rdat|||520|8|110|20", "Label57|Sauda No. :||645|12|75|18", "sNo|0||725|8|90|20", _
        "Label21|Supplier :||10|42|65|18", "rBuy|||80|38|260|20", "creaSunCr|Create Supplier Ledger||345|36|160|24", _
        "Label1|Address :||515|42|60|18", "rAdd|||580|38|250|20", "Label56|GST No. :||840|42|70|18", "rGst|||915|38|150|20", _
        "Label10|Vehicle No. :||10|72|80|18", "tno|||95|68|140|20", "Label33|Remark :||245|72|60|18", "rrem|||310|68|250|20", _
        "Label24|Vehicle Fare :||570|72|85|18", "vFare|0||660|68|80|20", "Label9|Voucher No. :||750|72|85|18", "vno|0||840|68|80|20", _
        "Label7|Commodity|Panel1|5|5|150|16", "pNam||Panel1|5|22|150|20", _
        "Label5|Bags|Panel1|160|5|60|16", "cbag|0|Panel1|160|22|60|20", _
        "Label3|Qty (Qtl.)|Panel1|225|5|80|16", "cqt|0|Panel1|225|22|80|20", _
        "Label44|Moisture %|Panel1|310|5|60|16", "mPer|0|Panel1|310|22|60|20", _
        "Label26|Moist. Qty|Panel1|375|5|70|16", "mQty|0|Panel1|375|22|70|20", _
        "Label25|Moist. Rate|Panel1|450|5|60|16", "moisRat|0|Panel1|450|22|60|20", _
        "Label28|Moist. Amount|Panel1|515|5|80|16", "moisAmt|0|Panel1|515|22|80|20", _
        "Label47|Less per Qtl.|Panel1|600|5|60|16", "lpq|0|Panel1|600|22|60|20", _
        "Label48|Less Qty|Panel1|665|5|70|16", "lessq|0|Panel1|665|22|70|20", _
        "Label15|T.R. Qty|Panel1|740|5|80|16", "trwt|0|Panel1|740|22|80|20", _
        "Label29|Khad Less %|Panel1|825|5|60|16", "kless|0|Panel1|825|22|60|20", _
        "Label34|Net Qty|Panel1|890|5|80|16", "pQty|0|Panel1|890|22|80|20", _
        "Label8|Rate|Panel1|975|5|70|16", "pRat|0|Panel1|975|22|70|20", _
        "Label37|Amount|Panel1|1050|5|90|16", "pAmt|0|Panel1|1050|22|90|20", _
        "Label4|Unit|Panel1|1145|5|50|16", "cun|0|Panel1|1145|22|50|20", _
        "Label6|Kg/Bag|Panel1|1200|5|60|16", "ctr|0|Panel1|1200|22|60|20", _
        "Label32|Jute Bags|Panel1|5|55|60|16", "Bjut|0|Panel1|5|72|60|20", _
        "Label35|PP Bags|Panel1|70|55|60|16", "Bpp|0|Panel1|70|72|60|20", _
        "Label36|Total Bags|Panel1|135|55|60|16", "Btot|0|Panel1|135|72|60|20", _
        "Label46|Unloading|Panel1|200|55|70|16", "pUn|0|Panel1|200|72|70|20", _
        "Label50|Freight|Panel1|275|55|70|16", "pFri|0|Panel1|275|72|70|20", _
        "Label2|Brokerage|Panel1|350|55|70|16", "pCom|0|Panel1|350|72|70|20", _
        "Label11|Advance|Panel1|585|55|80|16", "advAmt|0|Panel1|585|72|80|20", _
        "Label30|Other Less|Panel1|880|55|70|16", "OtherLess|0|Panel1|880|72|70|20", _
        "Label42|Bags Issued|Panel1|955|55|70|16", "bagI|0|Panel1|955|72|70|20", _
        "Label31|Kg in Bags|Panel1|1030|55|70|16", "cinw1|0|Panel1|1030|72|70|20", _
        "Label41|T.R. Qty:|Panel1|1105|55|55|16", "TARq||Panel1|1160|55|60|16", _
        "Label16|T.R. Bags:|Panel1|1105|75|55|16", "TARb||Panel1|1160|75|60|16", _
        "Label23||Panel1|1225|55|10|16", "Label27||Panel1|1225|75|10|16", _
        "rd11|Short|Panel2|5|5|70|20", "rd22|Excess|Panel2|5|40|70|20", _
        "Label19|Short / Excess|Panel2|85|5|90|16", "rShEx||Panel2|85|22|90|20", _
        "Label22|Qty  /  Rate  /  Amount|Panel2|185|5|250|16", "rShExQt|0|Panel2|185|22|80|20", _
        "rShExRat|0|Panel2|270|22|80|20", "rShExAmt|0|Panel2|355|22|90|20", _
        "saveMaster|Save Bill|Panel4|5|5|100|30", "dele|Delete Bill|Panel4|110|5|100|30", _
        "printPur|Print Bill|Panel4|215|5|100|30", "Button3|Bill Report|Panel4|320|5|100|30", _
        "Button76|Pay Unloading|Panel4|425|5|100|30", "exp_excel|Export to Excel|Panel4|530|5|110|30", _
        "dgSum|Sum Selected|Panel4|5|40|100|30", "Button9|Close|Panel4|645|40|100|30", _
        "Label18|From :|Panel3|5|8|45|18", "dp1||Panel3|50|5|100|20", _
        "Label17|To :|Panel3|5|38|45|18", "dp2||Panel3|50|35|100|20", _
        "Label53|Commodity :|Panel3|160|8|75|18", "cNam1||Panel3|235|5|150|20", _
        "Label58|Type :|Panel3|160|38|75|18", "TyNa||Panel3|235|35|150|20", _
        "Button2|Show Bills|Panel3|395|3|120|26", "totPeri|Purchase Register|Panel3|520|3|130|26", _
        "Button1|Supplier Register|Panel3|655|3|130|26", "newPrint|Party Ledger|Panel3|790|3|120|26", _
        "Button4|Dues to Parties|Panel3|915|3|130|26", "Button12|Dues (Seller)|Panel3|1050|3|130|26", _
        "Button5|Supplier && Commodity|Panel3|395|33|150|26", "Button7|Commodity-wise|Panel3|550|33|130|26", _
        "Button16|Summary|Panel3|685|33|120|26", _
        "dg1|||5|388|1340|270", _
        "Label54|Rows :||10|668|45|18", "co|0||55|668|50|18", _
        "Label12|Total Qty :||120|668|70|18", "totalQ|0||190|664|100|20", _
        "Label55|Total Amount :||300|668|90|18", "totalAmt|0||390|664|120|20", _
        "Label13|||520|668|10|18", "Label14|||535|668|10|18", "Label38|||550|668|10|18"})

    Public Sub Build(ByVal f As Form, ByVal rows As String)
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        For Each line As String In rows.Split(vbLf)
            Dim p() As String = line.Split("|"c)
            Dim prop As PropertyInfo = f.GetType().GetProperty(p(0), flags)
            Dim c As Control = CType(Activator.CreateInstance(prop.PropertyType), Control)
            c.Name = p(0)
            If p(1) <> "" Then c.Text = p(1)
            c.SetBounds(CInt(p(3)), CInt(p(4)), CInt(p(5)), CInt(p(6)))
            If TypeOf c Is DateTimePicker Then CType(c, DateTimePicker).Format = DateTimePickerFormat.Short
            If p(2) = "" Then
                f.Controls.Add(c)
            Else
                CType(f.GetType().GetProperty(p(2), flags).GetValue(f, Nothing), Control).Controls.Add(c)
            End If
            prop.SetValue(f, c, Nothing)
        Next
    End Sub
End Module
