' Gives the embedded Crystal Reports layout a typed class, exposing its five sections and its
' single parameter field as named properties. The engine finds the layout through the fixed
' resource names below. The section and parameter properties resolve each item by its position in
' the loaded report definition, not by name.
Imports System.ComponentModel

Public Class rptSLSupplier
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Returns a constant, and the setter discards any value, so the report always binds to the
    ''' same .rpt file.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptSLSupplier.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True; as with the other overrides, assignments are ignored.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' This must match the manifest resource name of the embedded .rpt, formed from the root
    ''' namespace plus the file name. Renaming either one breaks report loading.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "QuadeTo.rptSLSupplier.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

#Region "Report Sections"
    ''' <summary>
    ''' Section Section1
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections are fetched by position in the report layout, so Section1 is index 0
            ' through Section5 at index 4. Adding or removing a section in the designer shifts
            ' these indices.
            Return ReportDefinition.Sections(0)
        End Get
    End Property

    ''' <summary>
    ''' Section Section2
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' Section Section3
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Section Section4
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' Section Section5
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(4)
        End Get
    End Property


#End Region

#Region " Property Bindings "
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Parameter_Company() As CrystalDecisions.Shared.IParameterField
        Get
            ' Fetched by position, so the company parameter has to stay first in the report's
            ' parameter list. Reordering the parameters in the designer would make this return a
            ' different field.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

#End Region

End Class
