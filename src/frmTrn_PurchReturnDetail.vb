' Declares the controls and fields for a Windows Forms window that works on one purchase-return
' document. Header values sit in text boxes, a date picker, a check box and a combo box. Line
' items sit in the dg1 grid, and two further panels with their own quantity and discount inputs
' sit beside it, together with an amount panel for discount and tax figures. The constructor must
' build every control before any of them is touched, and Dispose releases the component container
' before handing off to the base form.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_PurchReturnDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Held per form instance and private by default, since a class-level Dim in Visual Basic is
    ''' Private, so other forms cannot read or set the mode directly.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Both strings start as Nothing rather than an empty string until something assigns them, so
    ''' comparisons against "" or calls on them before assignment behave differently.
    ''' </summary>
    Dim m_strPRetNo, m_strFormName As String

    ''' <summary>
    ''' InitializeComponent creates and wires every WithEvents control below; until it runs each of
    ''' those fields is Nothing, so no other code in the constructor may touch a control before this
    ''' call.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing the component container
        ' throws, so the form's window handle is still released.
        Try
            ' When disposing is False the call comes from finalization, where other managed
            ' objects must not be touched, so the container is released only on an explicit
            ' Dispose; it can also be Nothing when no component was added to it.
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
    ''' WithEvents lets event handlers attach through Handles clauses, and assigning a different
    ''' control to one of these fields moves those handlers to the new control; Friend exposes each
    ''' control to the rest of the assembly.
    ''' </summary>
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpPRetDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtPRetNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' Each row of this grid is one line item, with one column per field among the dg1_ columns
    ''' declared further down.
    ''' </summary>
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtGRNo As System.Windows.Forms.TextBox
    Friend WithEvents lblGRNo As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents txtGRDate As System.Windows.Forms.TextBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    ''' <summary>
    ''' Panels group their child controls, so showing or hiding a panel or changing its Enabled
    ''' state applies to every control placed inside it at once.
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
    Friend WithEvents txtSuppName As System.Windows.Forms.TextBox
    Friend WithEvents txtSuppID As System.Windows.Forms.TextBox
    Friend WithEvents lblSupp As System.Windows.Forms.Label
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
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
    ''' The order of these column fields does not decide the on-screen order; each column's
    ''' DisplayIndex and the order it was added to the grid do.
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
    ''' <summary>
    ''' A CheckBox exposes both Checked and CheckState, so code reading it as a Boolean should use
    ''' Checked.
    ''' </summary>
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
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
    ''' <summary>
    ''' A ComboBox's Text can differ from its SelectedItem when the style allows typing, so the
    ''' selected entry should be read through SelectedItem or SelectedValue.
    ''' </summary>
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
