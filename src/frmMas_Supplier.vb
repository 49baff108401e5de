' Designer-generated part of a Windows Forms class. The constructor builds the form's controls,
' and Dispose tears them down. It declares grid columns, bank fields, a copy panel with a supplier
' selector, a tab page holding a checkbox grid, an export button with a save dialog, and private
' state for form mode, two flags and a DataSet.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMas_Supplier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and lays out the controls declared below; until it runs, every
    ''' WithEvents field here is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Form's Dispose still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone and only the base cleanup runs.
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
    ''' WithEvents lets Handles clauses bind to these fields; assigning a new control to a field
    ''' moves its handlers to that control.
    ''' </summary>
    Friend WithEvents dg2_DiscRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_QtyMultiplyOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlBtn As System.Windows.Forms.Panel
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtBankAccName As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents cboBank As System.Windows.Forms.ComboBox
    Friend WithEvents btnCopyPrice As System.Windows.Forms.Button
    Friend WithEvents pnlCopy As System.Windows.Forms.Panel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cboCopySupplier As System.Windows.Forms.ComboBox
    Friend WithEvents btnProcess As System.Windows.Forms.Button
    Friend WithEvents btnCancelCopy As System.Windows.Forms.Button
    Friend WithEvents txtItem As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents btnItem As System.Windows.Forms.Button
    Friend WithEvents TabPSupplierArea As System.Windows.Forms.TabPage
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    Friend WithEvents dg3_check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog

    Private m_FormMode As modPublic.FormModeEnum
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Private m_blnOnlySelectTabPL As Boolean = False
    Private m_blnEditCheck As Boolean = False


    ''' <summary>
    ''' Stays Nothing until code assigns it, so any reader must check for that first.
    ''' </summary>
    Private dsSubRegion As DataSet

End Class
