' Wraps one embedded report definition as a typed report class, and adds a component that hands
' out new instances of it for cached use. BSIncExpStatement fixes the names used to locate the
' report file and exposes its first five sections as properties. CachedBSIncExpStatement
' implements ICachedReport with fixed answers and creates the report through CreateReport.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel


Public Class BSIncExpStatement
	Inherits ReportClass

	Public Sub New()
	End Sub

	''' <summary>
	''' Setters here and in the other fixed properties discard the value, so the getter's constant
	''' always wins.
	''' </summary>
	Public Overrides Property ResourceName() As String
		Get
			Return "BSIncExpStatement.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property

	Public Overrides Property NewGenerator() As Boolean
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' The engine uses this namespace-qualified name to find the embedded .rpt, so it must match
	''' the resource as it is built into the assembly.
	''' </summary>
	Public Overrides Property FullResourceName() As String
		Get
			Return "TallaVia.BSIncExpStatement.rpt"
		End Get
		Set(ByVal value As String)
			' Do nothing
		End Set
	End Property


	''' <summary>
	''' Section1 to Section5 map to sections 0 to 4 by position; a definition with fewer sections
	''' makes the higher ones throw. The attributes keep them out of the property grid and out of
	''' designer-generated code.
	''' </summary>
	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(0)
		End Get
	End Property


	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(1)
		End Get
	End Property


	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(2)
		End Get
	End Property


	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(3)
		End Get
	End Property


	<Browsable(False)> _
	<DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
	Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
		Get
			Return Me.ReportDefinition.Sections(4)
		End Get
	End Property
End Class

''' <summary>
''' Every ICachedReport member answers with a constant, so setting them has no effect.
''' </summary>
<ToolboxBitmapAttribute(GetType(CrystalDecisions.Shared.ExportOptions), "report.bmp")> _
Public Class CachedBSIncExpStatement
	Inherits Component
	Implements ICachedReport

	Public Sub New()
	End Sub

	<Browsable(False)> _
	<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
	Public Overridable Property IsCacheable() As Boolean Implements ICachedReport.IsCacheable
		Get
			Return True
		End Get
		Set(ByVal value As Boolean)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' False here means each cached report keeps its own database logon details.
	''' </summary>
	<Browsable(False)> _
	<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
	Public Overridable Property ShareDBLogonInfo() As Boolean Implements ICachedReport.ShareDBLogonInfo
		Get
			Return False
		End Get
		Set(ByVal value As Boolean)
			' Do nothing
		End Set
	End Property

	<Browsable(False)> _
	<DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
	Public Overridable Property CacheTimeOut() As TimeSpan Implements ICachedReport.CacheTimeOut
		Get
			Return CachedReportConstants.DEFAULT_TIMEOUT
		End Get
		Set(ByVal value As TimeSpan)
			' Do nothing
		End Set
	End Property

	''' <summary>
	''' Copying Site places the new report in the same design-time container as this component.
	''' </summary>
	Public Overridable Function CreateReport() As ReportDocument Implements ICachedReport.CreateReport
		Dim report As BSIncExpStatement = New BSIncExpStatement
		report.Site = Me.Site
		Return report
	End Function

	''' <summary>
	''' Returns Nothing for every request, so no custom cache key is supplied.
	''' </summary>
	Public Overridable Function GetCustomizedCacheKey(ByVal request As RequestContext) As String Implements ICachedReport.GetCustomizedCacheKey
		Dim key As String = Nothing

		Return key
	End Function
End Class
