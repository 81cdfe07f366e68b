' Supplies a cache-aware factory for the CashExpenditure report. The caching layer asks it for a
' key, whether the report may be cached, whether database logon info is shared and how long an
' entry lives, and then calls CreateReport for a fresh instance. Every setter discards its value,
' so these answers stay fixed unless a subclass overrides the properties.
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

<System.Drawing.ToolboxBitmap(GetType(ExportOptions), "report.bmp")>  _
Public Class CachedCashExpenditure
    Inherits Component
    Implements ICachedReport
    
    Public Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        'The default cache key is produced internally
        'By returning null, the default caching code will be used.
        Dim key As String = Nothing
        
        Return key
    End Function
    
    <Browsable(false)>  _
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' Returns true for every request, so the report is always eligible for caching.
            Return true
        End Get
        Set
            'Do nothing 
        End Set
    End Property
    
    <Browsable(false)>  _
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Fixed at false, so cached instances do not share database logon info.
            Return false
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    <Browsable(false)>  _
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            Return CachedReportConstants.DEFAULT_TIMEOUT
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
        Dim rpt As CashExpenditure = New CashExpenditure()
        ' Handing over this component's Site gives the new report the same container services.
        rpt.Site = Me.Site
        Return rpt
    End Function
End Class
