' Declares one partial part of a Windows Forms form: its constructor, its disposal logic, the
' controls it exposes as Friend WithEvents fields, and three private per-instance state fields.
' The controls fall into groups: header inputs at the top, the grid dg1 with ten declared columns,
' the panels pnlEdit and pnlAdd that each hold item, quantity and discount inputs with Process and
' Cancel buttons, and the panel pnlAmount with rate and amount boxes. The constructor must finish
' before any of these fields hold controls, and Dispose releases them through the components
' container.
Imports System.Data.SqlClient
Imports QuadeTo.DBUtil
Imports VB = Microsoft.VisualBasic
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_SalesReturnDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calls InitializeComponent, which creates the controls and assigns them to the fields below.
    ''' Until that call returns, every control field is Nothing, so code that reads or wires a
    ''' control must run after it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even when disposing the container throws, so the
        ' form's own handle is still released.
        Try
            ' The container is touched only on the explicit Dispose path (disposing True), because
            ' managed objects must not be used from a finalizer. The Nothing check covers a form
            ' that never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs last so the base Form can release its window handle and child controls after
            ' the container is freed.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls with Handles clauses. Assigning a new
    ''' control to one of these fields moves those handlers onto the new control.
    ''' </summary>
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpSRetDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtSRetNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The grid's column fields below are kept separately, so code can address a column by its
    ''' field rather than by its index or name.
    ''' </summary>
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtDONo As System.Windows.Forms.TextBox
    Friend WithEvents lblDONo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents txtDODate As System.Windows.Forms.TextBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds a second set of item, quantity and discount-rate inputs, separate from the header
    ''' inputs, with btnProcess and btnCancelEdit as its own buttons.
    ''' </summary>
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnCancelEdit As System.Windows.Forms.Button
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtItemID As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtCustName As System.Windows.Forms.TextBox
    Friend WithEvents txtCustID As System.Windows.Forms.TextBox
    Friend WithEvents lblCust As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Groups the tax rate, discount rate and discount amount boxes together with the caption
    ''' labels for subtotal, PPN amount and total.
    ''' </summary>
    Friend WithEvents pnlAmount As System.Windows.Forms.Panel
    Friend WithEvents txtDiscAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCapDiscRateAmount As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRate As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblCapTotal As System.Windows.Forms.Label
    Friend WithEvents lblCapPPNAmount As System.Windows.Forms.Label
    Friend WithEvents lblCapSubTotal As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTaxRate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblCapDiscEditAmt As System.Windows.Forms.Label
    Friend WithEvents lblCapPrice As System.Windows.Forms.Label
    Friend WithEvents lblCapSubTotalEdit As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRateEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The ten column fields in declaration order are No, ItemID, ItemName, QtySisa, Qty, UOM,
    ''' Price, DiscRate, DiscAmount and SubTotal. Their display order comes from each column's
    ''' settings, not from this order.
    ''' </summary>
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_QtySisa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Mirrors pnlEdit with its own item, quantity and discount-rate inputs, plus a lblAdd_QtySisa
    ''' label that has no counterpart in pnlEdit. btnProcessAdd and btnCancelAdd are its buttons.
    ''' </summary>
    Friend WithEvents pnlAdd As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtDiscRateAdd As System.Windows.Forms.TextBox
    Friend WithEvents lblAdd_DiscAmt As System.Windows.Forms.Label
    Friend WithEvents lblAdd_Price As System.Windows.Forms.Label
    Friend WithEvents lblAdd_SubTotal As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblAdd_QtySisa As System.Windows.Forms.Label
    Friend WithEvents btnProcessAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancelAdd As System.Windows.Forms.Button
    Friend WithEvents lblUOMAdd As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtQtyAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtItemNameAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtItemIDAdd As System.Windows.Forms.TextBox
    Friend WithEvents btnAddItem As System.Windows.Forms.Button
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim in a class body declares a Private field, so these three values are visible only inside
    ''' this class, and each form instance keeps its own copy.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    Dim m_strSRetNo As String
    Dim m_strFormName As String
End Class
