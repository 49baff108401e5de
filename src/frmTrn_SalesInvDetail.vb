' Declares a Windows Forms window for an invoice's detail view, holding the columns of three data
' grids, labels, a due-date picker, checkboxes and fee and tax text boxes, plus private state. The
' state is a form mode, an invoice number string, a form name, a tab flag, two datasets and a tax
' rate. The constructor builds the designer controls, and Dispose releases them in a fixed order.
' The control fields are Friend and WithEvents, so other code in the assembly can reach them and
' attach handlers with Handles clauses.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_SalesInvDetail
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These columns make up one grid's line layout: item, name, quantity, unit, price, discount
    ''' rate, discount amount and line amount.
    ''' </summary>
    Friend WithEvents dg4_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_DiscAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg4_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblCapTotalSRet As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblCapTotalSInv As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    ''' <summary>
    ''' This second grid's columns repeat the discount and tax breakdown, with a subtotal, discount
    ''' rate and amount, and tax rate and amount.
    ''' </summary>
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_SlsRetNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_SlsRetDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DODate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Subtotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_TaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDueDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtDeliveryFee As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    Friend WithEvents chkTaxInclude As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This third grid's columns carry delivery details (reference, deliverer, vehicle) alongside
    ''' the same subtotal, discount and tax columns.
    ''' </summary>
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DONo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DODate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DeliverBy As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_VehicleNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Remark As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRateAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TaxAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtTaxAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtTaxRate As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label

    Dim m_FormMode As FormModeEnum
    Dim m_strSInvNo As String
    Dim m_strFormName As String
    ''' <summary>
    ''' Starts False, so any check on it takes the normal path until code sets it.
    ''' </summary>
    Dim m_blnOnlySelectTab As Boolean = False
    ''' <summary>
    ''' Created with the form instance, so it exists before the constructor body runs and is not
    ''' Nothing on first use.
    ''' </summary>
    Dim dsDataItemDO As New DataSet
    Dim dsDataItemSRet As New DataSet
    ''' <summary>
    ''' Stays 0 until assigned, so any tax worked out from it before then comes to zero.
    ''' </summary>
    Dim m_dblSupplierTaxRate As Double = 0

    ''' <summary>
    ''' The control fields hold Nothing until InitializeComponent has run, so no code may touch them
    ''' before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if releasing the component container throws.
        Try
            ' The container is released only on an explicit Dispose, not from finalization, and
            ' only if the designer created it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
