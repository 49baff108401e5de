' Declares the controls and form-level state of a Windows Forms goods-receipt detail screen. It
' has a header area with number, date, supplier and delivery text boxes, two item grids on
' separate tab pages, a totals panel with discount and tax inputs, and an import panel that picks
' a file through an open-file dialog. Three fields for mode, receipt number and form name, plus
' Excel interop application, workbook and sheet references, are shared by every method of the
' class. The constructor must run InitializeComponent before any control field is read, and
' Dispose releases the component container before the base form tears itself down.
Imports System.Windows.Forms.Control
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_GoodRcvNoPODetail
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any method in the class can handle its events
    ''' through a Handles clause, and assigning a new instance to the field moves those handlers to
    ''' the new control.
    ''' </summary>
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpRcvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRcvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The first item grid's columns are declared below as the dg1_ fields, and its tab page is
    ''' TabPItem.
    ''' </summary>
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtDeliverBy As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtReceiveBy As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVehicleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtSuppName As System.Windows.Forms.TextBox
    Friend WithEvents txtSuppID As System.Windows.Forms.TextBox
    Friend WithEvents lblSupp As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This panel holds the amount inputs (discount rate, discount amount, tax rate) beside the
    ''' caption labels for subtotal, tax amount and total.
    ''' </summary>
    Friend WithEvents pnlAmount As System.Windows.Forms.Panel
    Friend WithEvents txtDiscAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCapDiscRateAmount As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents lblCapPPNAmount As System.Windows.Forms.Label
    Friend WithEvents lblCapSubTotal As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtTaxRate As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' The consignment check box sits next to a begin and end date picker pair and a second item
    ''' grid, dg2, on its own tab page.
    ''' </summary>
    Friend WithEvents chkConsigment As System.Windows.Forms.CheckBox
    Friend WithEvents dtpConsEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpConsBegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents TabCItem As System.Windows.Forms.TabControl
    Friend WithEvents TabPItem As System.Windows.Forms.TabPage
    Friend WithEvents TabPItemCons As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Unlike dg1, this grid has branch ID and name columns and no discount, base quantity, factor
    ''' or expiry columns.
    ''' </summary>
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    ''' <summary>
    ''' The import panel groups the file path text box, a browse button and OK/Cancel buttons,
    ''' separate from the main data panel.
    ''' </summary>
    Friend WithEvents pnlImport As System.Windows.Forms.Panel
    Friend WithEvents btnBrowseImp As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFileExcel As System.Windows.Forms.TextBox
    Friend WithEvents lblModeEdit As System.Windows.Forms.Label
    Friend WithEvents btnOKImp As System.Windows.Forms.Button
    Friend WithEvents btnCancelImp As System.Windows.Forms.Button
    Friend WithEvents ofdPDT As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnPdt As System.Windows.Forms.Button
    ''' <summary>
    ''' Alongside the entered quantity and UOM, dg1 carries base quantity, base UOM and factor
    ''' columns, so each row holds both units side by side, plus two discount rates, a discount
    ''' amount and an expiry date.
    ''' </summary>
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BaseQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BaseUOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Factor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ExpDate As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' The field type is FormModeEnum from modPublic, and it is kept for the whole life of the
    ''' form.
    ''' </summary>
    Dim m_FormMode As modPublic.FormModeEnum
    Dim m_strRcvNo As String
    Dim m_strFormName As String

    ''' <summary>
    ''' These Excel interop references are class fields rather than locals, so the same application,
    ''' workbook and sheet objects stay reachable from every method of the form.
    ''' </summary>
    Dim xlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlWBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlWSht As Microsoft.Office.Interop.Excel.Worksheet

    ''' <summary>
    ''' The constructor's only step is InitializeComponent, which creates and lays out every control
    ''' field above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing True), and only
            ' when the container was created; on the finalizer path, managed objects are left
            ' alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call is last, after this class's own components have been released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
