' Strongly typed wrapper for the embedded PurRegDetailWheatRetu Crystal report, built by
' CachedPurRegDetailWheatRetu.CreateReport. It mirrors PurRegDetailWheat, differing only in the
' resource it names. ReportClass loads the layout through the resource-name overrides, and
' Section1 to Section5 expose its sections by position.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Public Class PurRegDetailWheatRetu
    Inherits ReportClass
    Public Sub New()
        MyBase.New
    End Sub
    ''' <summary>
    ''' Assignments are ignored, so the loaded layout cannot be redirected to another resource at
    ''' run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "PurRegDetailWheatRetu.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return true
        End Get
        Set
            'Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Must name the same embedded file as ResourceName, qualified by the namespace prefix.
    ''' Renaming the .rpt means updating both strings.
    ''' </summary>
    Public Overrides Property FullResourceName As String
        Get
            Return "TallaVia.PurRegDetailWheatRetu.rpt"
        End Get
        Set
            ' Do nothing
        End Set
    End Property
    
    ''' <summary>
    ''' Kept out of the property grid and out of designer-generated code. Section1 maps to index 0,
    ''' and each following property to the next index.
    ''' </summary>
    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(false), DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Index 4 requires the layout to have at least five sections. Adding or removing
            ' sections in the .rpt shifts what these accessors return.
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
End Class
