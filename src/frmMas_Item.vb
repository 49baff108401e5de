' Declares the designer half of a Windows Forms form: the constructor builds the controls, and
' Dispose releases the designer's component container before the base form tears itself down. The
' fields hold the form's controls, including tab pages, grids and grid columns, so that event
' handlers can attach to them by name. Grid columns are grouped by name prefix (dg2_, dg3_, dg4_,
' dgZone_, dgRegion_). One private field, m_FormMode, keeps form state apart from the controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMas_Item
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first, so the control fields below are assigned before any other
    ''' code on the form can read them; until then each one is Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed objects are
            ' left alone; components can also be Nothing when no non-visual components were
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses wire events to these controls; assigning a new control to a
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents cboUOM As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtQtyMultiplyOrder As System.Windows.Forms.TextBox
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPoint As System.Windows.Forms.TextBox
    Friend WithEvents txtStructName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkSO As System.Windows.Forms.CheckBox
    Friend WithEvents chkPO As System.Windows.Forms.CheckBox
    Friend WithEvents chkActiveOnly As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_SuppID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_SuppName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_StartDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_EndDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Factor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Length As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Width As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Height As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Sizeunit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Bruto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_WeightUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPItem As System.Windows.Forms.TabPage
    Friend WithEvents TabPRegion As System.Windows.Forms.TabPage
    Friend WithEvents TabPZone As System.Windows.Forms.TabPage
    Friend WithEvents dgZone As System.Windows.Forms.DataGridView
    Friend WithEvents dgRegion As System.Windows.Forms.DataGridView
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Checkbox column cells can hold Nothing as well as True or False until a value is set, so
    ''' code reading them should not assume a Boolean.
    ''' </summary>
    Friend WithEvents dgZone_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgZone_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgZone_Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgZone_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgRegion_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dgRegion_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgRegion_Name As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Enum fields start at zero, so until assigned this holds whichever FormModeEnum member has
    ''' the value 0.
    ''' </summary>
    Private m_FormMode As FormModeEnum
End Class
