' Stand-in for Crystal Reports. Crystal is a report renderer that cannot run on this machine, so
' no layout is drawn: a report keeps the table handed to SetDataSource, and the viewer shows that
' table's rows, read-only, so a person sees what the report received. There is no printer here:
' PrintToPrinter does nothing.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
    End Class

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New System.Collections.Generic.List(Of Section)
    End Class

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Public ReadOnly Property ReportDefinition As New ReportDefinition()

        ' The table the report was given.
        Public Property DataSource As System.Data.DataTable

        Public Sub SetDataSource(ByVal table As System.Data.DataTable)
            DataSource = table
        End Sub

        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
        End Sub

        ' Lets go of the table the report was given.
        Public Sub Close()
            DataSource = Nothing
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String
    End Class
End Namespace

Namespace CrystalDecisions.Shared
    Public Class RequestContext
    End Class

    Public Class ExportOptions
    End Class
End Namespace

Namespace CrystalDecisions.ReportSource
    Public Interface ICachedReport
        Property IsCacheable As Boolean
        Property ShareDBLogonInfo As Boolean
        Property CacheTimeOut As System.TimeSpan
        Function CreateReport() As CrystalDecisions.CrystalReports.Engine.ReportDocument
        Function GetCustomizedCacheKey(ByVal request As CrystalDecisions.Shared.RequestContext) As String
    End Interface

    Public Class CachedReportConstants
        Public Shared ReadOnly DEFAULT_TIMEOUT As System.TimeSpan = System.TimeSpan.FromHours(6)
    End Class
End Namespace

Namespace CrystalDecisions.Windows.Forms
    ' Shows, read-only, the rows of the table that the report in ReportSource was given.
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Public ReadOnly Grid As New System.Windows.Forms.DataGridView()
        Private source As Object

        Public Sub New()
            Grid.Dock = System.Windows.Forms.DockStyle.Fill
            Grid.ReadOnly = True
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Controls.Add(Grid)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property DisplayGroupTree As Boolean
        Public Property SelectionFormula As String
        Public Property ViewTimeSelectionFormula As String

        Public Property ReportSource As Object
            Get
                Return source
            End Get
            Set(ByVal value As Object)
                source = value
                Dim report = TryCast(value, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                Grid.DataSource = If(report Is Nothing, Nothing, report.DataSource)
            End Set
        End Property
    End Class
End Namespace
