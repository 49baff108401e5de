' Declares a Windows Forms form whose constructor calls InitializeComponent and whose Dispose
' override releases the designer component container before the base form's own cleanup. The
' Friend WithEvents fields hold the form's panels, text boxes, labels, buttons, date pickers,
' combo box, check box, file dialog, and a grid with its fifteen column objects, so the class's
' methods can reach them and handle their events. Private fields keep the form mode, a transaction
' number, the form name, and the discount and tax values as state shared across the class's
' methods. Importing SqlClient lets its types be used here without the namespace prefix.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_GoodRcvDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field below stays Nothing until InitializeComponent has run, so the
    ''' constructor must call it before anything touches those fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and then other managed
            ' objects must not be touched. components can also be Nothing when no component was
            ' registered in the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the child controls, so it has
            ' to run whatever happened above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles on these fields receive their events.
    ''' Assigning a different control to one of these fields moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents pnlData As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpRcvDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtRcvNo As System.Windows.Forms.TextBox
    Friend WithEvents lblIDCap As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    ''' <summary>
    ''' The dg1_ column fields further down belong to this grid.
    ''' </summary>
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtDeliverBy As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPONo As System.Windows.Forms.TextBox
    Friend WithEvents lblPONo As System.Windows.Forms.Label
    Friend WithEvents txtRefNo As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtReceiveBy As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtVehicleNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents txtPODate As System.Windows.Forms.TextBox
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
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
    Friend WithEvents btnAddItem As System.Windows.Forms.Button
    Friend WithEvents pnlAdd As System.Windows.Forms.Panel
    Friend WithEvents btnProcessAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancelAdd As System.Windows.Forms.Button
    Friend WithEvents lblUOMAdd As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtQtyAdd As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtItemNameAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtItemIDAdd As System.Windows.Forms.TextBox
    Friend WithEvents lblAdd_DiscRate2 As System.Windows.Forms.Label
    Friend WithEvents lblAdd_DiscRate1 As System.Windows.Forms.Label
    Friend WithEvents lblAdd_Price As System.Windows.Forms.Label
    Friend WithEvents lblAdd_QtySisa As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    Friend WithEvents txtFactorAdd As System.Windows.Forms.TextBox
    Friend WithEvents txtBaseUOMAdd As System.Windows.Forms.TextBox
    Friend WithEvents cboSloc As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    ''' <summary>
    ''' As a component, this dialog is the kind of object the components container above holds.
    ''' </summary>
    Friend WithEvents ofdPDT As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pnlImport As System.Windows.Forms.Panel
    Friend WithEvents btnBrowseImp As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtFileExcel As System.Windows.Forms.TextBox
    Friend WithEvents lblModeEdit As System.Windows.Forms.Label
    Friend WithEvents btnOKImp As System.Windows.Forms.Button
    Friend WithEvents btnCancelImp As System.Windows.Forms.Button
    Friend WithEvents btnPdt As System.Windows.Forms.Button
    Friend WithEvents dtExpEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dtExpAdd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Because each grid column has its own field, cells can be reached through a column object,
    ''' for example by its Index or Name, instead of a hard-coded position. Those references stay
    ''' valid if the columns are reordered.
    ''' </summary>
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_QtySisa As System.Windows.Forms.DataGridViewTextBoxColumn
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
    ''' Being an enum field, it starts at the enum's zero value until code assigns a mode.
    ''' </summary>
    Private m_FormMode As FormModeEnum ''Mode Form , Add, View, Edit / Update
    ''' <summary>
    ''' A String field starts as Nothing rather than as a text value, so callers reading it before
    ''' assignment must allow for that.
    ''' </summary>
    Private m_strRcvNo As String  ''No Transaksi
    Private m_strFormName As String  '' Menyimpan nama form ini

    '' Info Disc , kalau Disc nya per item maka DiscRate saja yang terisi, kalau DiscAmount maka DiscAmount yang terisi
    Private m_dblDiscRate As Double ''Discount Rate
    ''' <summary>
    ''' Like the rate above, this Double starts at 0, so an unset discount means no discount rather
    ''' than an error.
    ''' </summary>
    Private m_dblDiscAmount As Double   '' Discount amount
    ''' <summary>
    ''' A Double keeps fractional percentages. A field that is never set stays at 0.
    ''' </summary>
    Private m_dblTaxRate As Double   '' tax rate in percentage

End Class
