' Declares a Windows Forms window class as a partial class, with a designer-style constructor,
' disposal logic, and field declarations for grid columns, a button and per-instance state.
' Construction runs InitializeComponent, and disposal releases the components container before
' handing off to the base Form. The WithEvents fields let handlers attach through Handles clauses.
' The private fields start at fixed defaults for every new instance.
Imports System.Data.SqlClient
Imports QuadeTo.clsMainMenu
Imports QuadeTo.clsConnection
Imports QuadeTo.clsProcedure
Imports QuadeTo.clsReportDoc
Imports QuadeTo.modPublic
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent is the only construction step, so setup code added here belongs after
    ''' that call, once the designer-built state exists.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The container is released only on an explicit Dispose (disposing True), not during
            ' finalization. The Nothing check covers a form built without any components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base Form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The dg1_ and dg3_ prefixes split the column fields into two sets, and WithEvents lets each
    ''' column be named in a Handles clause.
    ''' </summary>
    Friend WithEvents dg1_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DeliverBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_VehicleNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ReceiveBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_StsTaxInclude As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_PurRetNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_PurRetDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_GRNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_GRDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_TaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSelectMultiPRet As System.Windows.Forms.Button

#Region "Variable"

    Dim m_FormMode As FormModeEnum
    Dim m_strPInvNo As String
    Dim m_strFormName As String
    ''' <summary>
    ''' Starts as False for each instance, so any read before assignment sees False.
    ''' </summary>
    Dim m_blnOnlySelectTab As Boolean = False

    ''' <summary>
    ''' Both DataSets are created empty with each form instance and live as long as the form, so
    ''' rows loaded into them persist across later calls until cleared or replaced.
    ''' </summary>
    Private dsDataItemGR As New DataSet
    Private dsDataItemPRet As New DataSet

    Private m_blnEditGR As Boolean = False
    ''' <summary>
    ''' Starts at 0, so a read before any assignment yields zero rather than an error.
    ''' </summary>
    Private m_dblSupplierTaxRate As Double = 0

#End Region

End Class
