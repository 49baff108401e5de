' Declares the fields and lifetime code of a Windows Forms form that shows two checkable grids of
' branches and items, a category combo box, a posted check box, and export buttons with a
' save-file dialog. It also holds two datasets, edit flags, a form mode and Excel interop
' references. The constructor builds the controls, and Dispose releases the designer component
' container.
Imports Microsoft.Office.Interop

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMas_Zone
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds non-control designer components, so Dispose can release them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents dg3_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg3_BranchID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_BranchName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Category As System.Windows.Forms.Label
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents chkPosted As System.Windows.Forms.CheckBox
    Friend WithEvents dg2_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SellingPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SFD As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnExportItem As System.Windows.Forms.Button

    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Both datasets are created along with the form instance, before the constructor body runs.
    ''' </summary>
    Dim dsBranchGrid As DataSet = New DataSet
    Dim dsItemGrid As DataSet = New DataSet
    Dim m_blnEditCheck As Boolean
    Dim m_blnCboCategory As Boolean

    Dim xlApp As Microsoft.Office.Interop.Excel.Application
    Dim xlWBook As Microsoft.Office.Interop.Excel.Workbook
    Dim xlWSht As Microsoft.Office.Interop.Excel.Worksheet

    ''' <summary>
    ''' InitializeComponent assigns the WithEvents fields, so their event handlers attach only after
    ''' this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' When disposing is False, managed components are left alone and only the base cleanup
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
