'''<summary>
'''The report classes that RepotPRINT and CashMemo_PRINT create. Each is a Crystal report whose
'''layout is the embedded resource TallaVia.<class name>.rpt, as PL's is TallaVia.PL.rpt; the form
'''gives it its rows with SetDataSource.
'''</summary>
Public MustInherit Class ProjectReport
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Derives the report's resource name from the runtime type, so each subclass below gets its
    ''' own name without overriding anything; the setter discards any assigned value, so the name
    ''' always follows the class name.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            ' GetType returns the most derived type, so a DailySheetPrint instance yields
            ' "DailySheetPrint.rpt"; renaming a subclass changes which layout it looks for.
            Return Me.GetType().Name & ".rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Same rule with the namespace prefix added; this full name has to equal the embedded
    ''' resource's name, or the layout is not found when the report loads.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            ' Example: a SaleBillInvoiceWoGST instance gives "TallaVia.SaleBillInvoiceWoGST.rpt".
            Return "TallaVia." & Me.GetType().Name & ".rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
End Class

''' <summary>
''' None of the subclasses adds a member; the class name alone picks the layout, so a new report
''' needs only a new empty subclass whose name matches its .rpt file.
''' </summary>
Public Class DailySheetPrint
    Inherits ProjectReport
End Class

Public Class DailySheetPrintRetu
    Inherits ProjectReport
End Class

Public Class DayBookPrint
    Inherits ProjectReport
End Class

Public Class DebitCreditPrint
    Inherits ProjectReport
End Class

Public Class DebitCreditPrint1st
    Inherits ProjectReport
End Class

Public Class DebitCreditPrint2nd
    Inherits ProjectReport
End Class

Public Class DuePayPrint
    Inherits ProjectReport
End Class

Public Class DuePayPrintSumm
    Inherits ProjectReport
End Class

Public Class DueRecPrint
    Inherits ProjectReport
End Class

Public Class DueRecPrintSumm
    Inherits ProjectReport
End Class

Public Class ExpenseReportMonth
    Inherits ProjectReport
End Class

Public Class ExpenseReportPrint
    Inherits ProjectReport
End Class

Public Class Gatepass
    Inherits ProjectReport
End Class

Public Class LedgerPrintAtta
    Inherits ProjectReport
End Class

Public Class LedgerPrintWheat
    Inherits ProjectReport
End Class

Public Class MillWorkAgent
    Inherits ProjectReport
End Class

Public Class MillWorkAgentOpen
    Inherits ProjectReport
End Class

Public Class MillWorkAgentRate
    Inherits ProjectReport
End Class

Public Class MillWorkAgentSumm
    Inherits ProjectReport
End Class

Public Class PurchasePaddyPay
    Inherits ProjectReport
End Class

Public Class SalaryPrint
    Inherits ProjectReport
End Class

Public Class SaleBillDuePrint
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceMulti
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceMultiBoS
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceMultiDup
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceMultiDupBoS
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceMultiTri
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceMultiTriBoS
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceWoGST
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceWoGSTDup
    Inherits ProjectReport
End Class

Public Class SaleBillInvoiceWoGSTTri
    Inherits ProjectReport
End Class

Public Class SaleBillPrint
    Inherits ProjectReport
End Class

Public Class SaleGstPrint
    Inherits ProjectReport
End Class

Public Class SaleRegistDetail
    Inherits ProjectReport
End Class

Public Class SaleRegistDetailParty
    Inherits ProjectReport
End Class

Public Class SaleRegistDetailRetu
    Inherits ProjectReport
End Class

Public Class SaleRegistSumm
    Inherits ProjectReport
End Class

Public Class StockALL
    Inherits ProjectReport
End Class

Public Class StockALLAtta
    Inherits ProjectReport
End Class

Public Class StockALLBag
    Inherits ProjectReport
End Class

Public Class StockALLNew
    Inherits ProjectReport
End Class

Public Class StockALLNewDateBag
    Inherits ProjectReport
End Class

Public Class StockALLWheat
    Inherits ProjectReport
End Class

''' <summary>
''' Underscores in a class name carry through unchanged, so this class loads
''' "TallaVia.StockSumm_Print.rpt".
''' </summary>
Public Class StockSumm_Print
    Inherits ProjectReport
End Class
