' Declares the designer half of a Windows Forms form for keeping a master price list: the control
' fields, disposal of the component container, and the constructor that builds the controls. The
' fields cover a search header, add, edit, delete, exit and save buttons, and a two-tab control
' holding grids. They also cover text boxes, unit combo boxes and start and end date pickers for
' price lines, plus panels for copying prices from a chosen supplier and for importing a
' spreadsheet picked through an open-file dialog. Three private fields keep the current form mode,
' a Boolean flag and Excel interop application, workbook and worksheet references at form level,
' so every handler in the class shares them.
Imports System.IO.File
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMas_PriceList
    Inherits System.Windows.Forms.Form

    '–♦ This form is to maintain Master PriceList.

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even when disposing the component
        ' container throws, so the window handle and child controls are still released.
        Try
            ' When disposing is False the call comes from finalization, and managed objects such
            ' as the container must not be touched. The container is also Nothing on a form that
            ' never added components to it, which the second check covers.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag on lets the base class choose between full and finalizer-only
            ' cleanup in the same way.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets a handler declared with a Handles clause attach to the control. Reassigning
    ''' one of these fields moves those handlers to the new object and detaches them from the old
    ''' one.
    ''' </summary>
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents pnlSave As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The two tab pages below split the grids between separate views. Each grid has its own column
    ''' fields, so a column on one grid cannot be referenced through another.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPLActive As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Declared beside the Ok and Cancel edit buttons is a second set of item, supplier, unit,
    ''' price, discount and date fields. Their names carry the Edit suffix, so code that fills or
    ''' reads an edited line must use these and not the matching fields under pnlPL.
    ''' </summary>
    Friend WithEvents pnlPLEdit As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPLSupNameEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtPLSupIDEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPLQtyMulOrderEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboPLUOMEdit As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPLPriceEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents dtpPLEndDateEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dtpPLStartDateEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPLDiscEdit As System.Windows.Forms.TextBox
    Friend WithEvents btnPLCancelEdit As System.Windows.Forms.Button
    Friend WithEvents btnPLOkEdit As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPLItemNameEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtPLItemIDEdit As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The fields declared after pnlPL hold item, supplier, unit, quantity multiple, price,
    ''' discount and date inputs, with add and delete buttons for lines.
    ''' </summary>
    Friend WithEvents pnlPL As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSupplierItemName As System.Windows.Forms.TextBox
    Friend WithEvents txtSupplierID As System.Windows.Forms.TextBox
    Friend WithEvents btnCopyPrice As System.Windows.Forms.Button
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtPLQtyMultiplyOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboPLUOM As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtPLPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents dtpPLEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents dtpPLStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPLDisc As System.Windows.Forms.TextBox
    Friend WithEvents btnPLDelItem As System.Windows.Forms.Button
    Friend WithEvents btnPLAddItem As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtPLNameItem As System.Windows.Forms.TextBox
    Friend WithEvents txtPLIDItem As System.Windows.Forms.TextBox
    Friend WithEvents lblMode As System.Windows.Forms.Label
    ''' <summary>
    ''' The copy controls consist of a supplier combo box plus Process and Cancel buttons.
    ''' </summary>
    Friend WithEvents pnlCopy As System.Windows.Forms.Panel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboCopySupplier As System.Windows.Forms.ComboBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnCancelCopy As System.Windows.Forms.Button
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents txtItem As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The dg2 columns are named after price-line values: item ID and name, start and end date,
    ''' discount rate, price, quantity multiple and unit. Code that reads cells by these column
    ''' names depends on that naming staying the same.
    ''' </summary>
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_StartDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_EndDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_QtyMultiplyOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPLPending As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Unlike the other grids, dg1 has a check-box column (Actv), so its cells in that column hold
    ''' Boolean values, not text.
    ''' </summary>
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Actv As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A save-file dialog is paired with the print buttons declared below it.
    ''' </summary>
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblMode2 As System.Windows.Forms.Label
    Friend WithEvents btnPrint2 As System.Windows.Forms.Button
    Friend WithEvents btnSearch2 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSearch2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The dg3 grid has nine text columns of its own, declared separately from the dg2 columns.
    ''' </summary>
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnActive As System.Windows.Forms.Button
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents btnImport As System.Windows.Forms.Button
    ''' <summary>
    ''' The import panel pairs a file-path text box with browse, OK and Cancel buttons. The
    ''' open-file dialog declared at the end of the list is the one used for picking the
    ''' spreadsheet.
    ''' </summary>
    Friend WithEvents pnlImport As System.Windows.Forms.Panel
    Friend WithEvents btnBrowseImp As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtFileExcel As System.Windows.Forms.TextBox
    Friend WithEvents lblModeEdit As System.Windows.Forms.Label
    Friend WithEvents btnOKImp As System.Windows.Forms.Button
    Friend WithEvents btnCancelImp As System.Windows.Forms.Button
    Friend WithEvents ofdExcel As System.Windows.Forms.OpenFileDialog

    ''' <summary>
    ''' This field holds the current mode from the shared enumeration and keeps the enum's default
    ''' value until code assigns one.
    ''' </summary>
    Private m_FormMode As modPublic.FormModeEnum
    ''' <summary>
    ''' The flag starts False explicitly, and any handler in the class can read or set it.
    ''' </summary>
    Private m_blnOnlySelectTabPL As Boolean = False

    ''' <summary>
    ''' These interop references start as Nothing and, being fields, outlive any single method, so
    ''' an application, workbook and worksheet opened in one handler stay reachable from another.
    ''' </summary>
    Private xlApp As Excel.Application
    Private xlWBook As Excel.Workbook
    Private xlWSht As Excel.Worksheet

    ''' <summary>
    ''' InitializeComponent has to run before anything else touches a control, because until it does
    ''' every WithEvents field above is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
