' Groups three method-less value structures, each a flat row of text and Double fields.
#Region "REPORT STRUCTURE"

''' <summary>
''' Each of the four groups ope, pur, iss and clo repeats Bag, Qty, Rat and Amt Doubles.
''' </summary>
Structure commNew
    Public sdat As String
    Public opeBag, opeQty, opeRat, opeAmt As Double
    Public purBag, purQty, purRat, purAmt As Double
    Public issBag, issQty, issRat, issAmt As Double
    Public cloBag, cloQty, cloRat, cloAmt As Double
End Structure
Structure comm
    Public sdat As String
    Public open, rece, tota, deli, clos As Double
    Public rema, peri As String
End Structure
''' <summary>
''' Text and Double fields alternate irregularly here, so only each fd number tells them apart.
''' </summary>
Structure ledg
    Public fd0, fd1, fd2, fd3, fd4 As String
    Public fd5, fd6 As Double
    Public fd7 As String
    Public fd8 As Double
    Public fd9 As String
    Public fd10, fd11 As Double
    Public fd12 As String
End Structure
#End Region
