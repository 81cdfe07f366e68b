Option Strict Off
Option Explicit On

Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource.CachedReportConstants

'''<summary>
'''  CachedSaleRegAttaPrint CachedReport object.
'''</summary>
<ToolboxBitmap(GetType(ExportOptions), "report.bmp")> _
Public Class CachedSaleRegAttaPrint
    Inherits System.ComponentModel.Component
    Implements ICachedReport
    '''<summary>
    '''  default constructor.
    '''</summary>
    Public Sub New()
    End Sub
    '''<summary>
    '''  determine whether report object is cacheable or not
    '''</summary>
    Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
        Get
            ' The setters here are empty, so assigned values are discarded and each getter always
            ' returns its fixed value.
            Return true
        End Get
        Set
        End Set
    End Property
    '''<summary>
    '''  determine whether report object can be shared or not
    '''</summary>
    Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
        Get
            ' Always false, so database logon details are not shared.
            Return false
        End Get
        Set
        End Set
    End Property
    '''<summary>
    '''  Report cache expiration time in minutes
    '''</summary>
    Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
        Get
            ' Always the DEFAULT_TIMEOUT constant from CachedReportConstants.
            Return DEFAULT_TIMEOUT
        End Get
        Set
        End Set
    End Property
    '''<summary>
    '''  create report object
    '''</summary>
    '''<returns>ReportDocument instance</returns>
    Public Overridable Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument Implements ICachedReport.CreateReport
        Dim objRpt As SaleRegAttaPrint
        objRpt = New SaleRegAttaPrint
        ' The new report takes this component's site, so both share the same container.
        objRpt.Site = Me.Site
        Return objRpt
    End Function
    '''<summary>
    '''  set parameters and export options and generate cache key
    '''</summary>
    '''<param name="request">the RequestContext object</param>
    '''<returns>A unique string as cache key</returns>
    Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
        ' Always Nothing; the request is never read, so this method supplies no custom cache key.
        Dim key As String = Nothing
        Return key
    End Function

End Class
