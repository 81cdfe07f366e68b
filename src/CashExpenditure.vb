' Strongly typed wrapper for an embedded Crystal report. The resource-name properties tell the
' engine which .rpt resource to load, and Section1 to Section5 expose the loaded layout's sections
' by position. All setters discard their values, so the names cannot be changed at run time. The
' section accessors assume the layout has at least five sections.
Imports System.ComponentModel
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class CashExpenditure
    Inherits ReportClass
    
    Public Overrides Property ResourceName() As String
        Get
            ' Short file name of the report; assignments are ignored.
            Return "CashExpenditure.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property
    
    Public Overrides Property FullResourceName() As String
        Get
            ' Must match the manifest name the .rpt was embedded under, which is the root
            ' namespace plus the file name, so renaming either stops the report from loading.
            Return "TallaVia.CashExpenditure.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Hidden from the property grid and from designer serialization because the value comes from
    ''' the loaded definition rather than from stored state.
    ''' </summary>
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Section
        Get
            ' Sections is zero-based, so Section1 is index 0 and Section5 is index 4.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false),  _
     DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Section
        Get
            ' Last of the five positional accessors; adding a section to the layout needs a
            ' matching Section6 here.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
End Class
