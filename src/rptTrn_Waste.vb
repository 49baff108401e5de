' Gives the embedded Crystal Reports layout a typed class, exposing nine sections and four
' parameter fields by position. The layout has two nested groups. Header sections follow outer
' then inner, and footer sections run inner then outer around the detail section. The parameters
' Company, Date1, UserPrint and Date2 are read from fixed slots 0 to 3 of the report's parameter
' list.
Imports System.ComponentModel

Public Class rptTrn_Waste
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' Constant name with an ignored setter, so this class always loads the same .rpt.
            Return "rptTrn_Waste.rpt"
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

    Public Overrides Property FullResourceName() As String
        Get
            ' This must equal the embedded resource's manifest name, root namespace plus file
            ' name, or the report cannot be loaded.
            Return "QuadeTo.rptTrn_Waste.rpt"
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
            ' Index 0 is the first section in the layout. Every property here depends on the
            ' section order saved in the .rpt file.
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
    ''' Group Header Section GroupHeaderSection1
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The outer group's header comes right after the two leading sections, at index 2.
            Return ReportDefinition.Sections(2)
        End Get
    End Property

    ''' <summary>
    ''' Group Header Section GroupHeaderSection2
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property GroupHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The inner group's header, at index 3, sits inside the outer group.
            Return ReportDefinition.Sections(3)
        End Get
    End Property

    ''' <summary>
    ''' Section Section3
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Section3 at index 4 lies between the group headers and footers, so it is the
            ' repeating body for each record.
            Return ReportDefinition.Sections(4)
        End Get
    End Property

    ''' <summary>
    ''' Group Footer Section GroupFooterSection2
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property GroupFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The footers close in reverse order. The inner group's footer comes first at index 5,
            ' then the outer one at index 6, mirroring headers 2 and 3.
            Return ReportDefinition.Sections(5)
        End Get
    End Property

    ''' <summary>
    ''' Group Footer Section GroupFooterSection1
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(6)
        End Get
    End Property

    ''' <summary>
    ''' Section Section4
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The two trailing sections follow the outer group footer, at indices 7 and 8.
            Return ReportDefinition.Sections(7)
        End Get
    End Property

    ''' <summary>
    ''' Section Section5
    ''' </summary>
    <Browsable(False), _
    DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return ReportDefinition.Sections(8)
        End Get
    End Property


#End Region

#Region " Property Bindings "
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
    Public ReadOnly Property Parameter_Company() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameters are resolved by position. Company must stay in slot 0, or values meant
            ' for it land in another parameter.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Browsable(False), _
         DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
        Public ReadOnly Property Parameter_Date1() As CrystalDecisions.Shared.IParameterField
        Get
            ' Date1 occupies slot 1, directly after Company.
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    <Browsable(False), _
         DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
        Public ReadOnly Property Parameter_UserPrint() As CrystalDecisions.Shared.IParameterField
        Get
            ' UserPrint is slot 2, between the two date parameters. The slots follow the report's
            ' own parameter order, not the property names.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Browsable(False), _
         DesignerSerializationVisibility(DesignerSerializationVisibility.[Hidden])> _
        Public ReadOnly Property Parameter_Date2() As CrystalDecisions.Shared.IParameterField
        Get
            ' Date2 is slot 3, not slot 2, because UserPrint sits between the dates. Assuming the
            ' two dates are adjacent would point at the wrong field.
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

#End Region


End Class
