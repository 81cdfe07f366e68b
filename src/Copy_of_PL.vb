' Defines a strongly typed Crystal report bound to an embedded .rpt resource and exposes its first
' five sections as named properties. CachedCopy_of_PL.CreateReport makes a new instance of this
' class and copies its Site onto it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.ComponentModel

Public Class Copy_of_PL
    Inherits ReportClass

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' The setter ignores its value, so the resource name is fixed.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "Copy of PL.rpt"
        End Get
        Set
        End Set
    End Property


    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
        End Set
    End Property


    ''' <summary>
    ''' Like ResourceName, this value is fixed and the setter discards any assignment.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "TallaVia.Copy of PL.rpt"
        End Get
        Set
        End Set
    End Property


    ''' <summary>
    ''' Section1 through Section5 index ReportDefinition.Sections from 0 to 4, so each getter needs
    ''' the loaded report to have that many sections.
    ''' </summary>
    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section1() As Section
        Get
            Return ReportDefinition.Sections(0)
        End Get
    End Property


    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section2() As Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property


    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section3() As Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property


    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section4() As Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property


    <Browsable(false)>  _
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>  _
    Public ReadOnly Property Section5() As Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property

End Class
