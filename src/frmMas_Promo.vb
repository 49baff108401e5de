' Declares the frmMas_Promo form's designer controls and its form-level state. The controls are
' text boxes, buttons, labels and an item grid, and the state is form mode, a flag, a discount
' string, four datasets and Excel interop references; the Imports alias lets those references be
' typed as Excel.Application and similar.
Imports Excel = Microsoft.Office.Interop.Excel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers declared with Handles attach to each control, and assigning
    ''' a new instance to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtDA_Disc As System.Windows.Forms.TextBox
    Friend WithEvents lblDA_UOM As System.Windows.Forms.Label
    Friend WithEvents btnDA_DelItem As System.Windows.Forms.Button
    Friend WithEvents btnDA_AddItem As System.Windows.Forms.Button
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents txtDA_Qty As System.Windows.Forms.TextBox
    Friend WithEvents txtDA_NameItem As System.Windows.Forms.TextBox
    Friend WithEvents txtDA_IDItem As System.Windows.Forms.TextBox
    Friend WithEvents btnImportDA As System.Windows.Forms.Button
    Friend WithEvents dgDA As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The grid's columns are a row number followed by fields matching the item text boxes and the
    ''' UOM label.
    ''' </summary>
    Friend WithEvents dgDA_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDA_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDA_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDA_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDA_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgDA_Disc As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim m_FormMode As FormModeEnum
    Dim m_blnOnlySelectTabDisc As Boolean
    Dim m_strDiscount As String
    ''' <summary>
    ''' Each DataSet is created with the form, so these fields are never Nothing before code
    ''' replaces them.
    ''' </summary>
    Dim dsDataMultiLevelPrice As New DataSet
    Dim dsDataPromoBranch As New DataSet
    Dim dsDataPromoGroupM As New DataSet
    Dim dsDataPromoCouponGrp As New DataSet
    ''' <summary>
    ''' The Excel objects start as Nothing and hold COM interop references only once assigned.
    ''' </summary>
    Dim xlApp As Excel.Application
    Dim xlWBook As Excel.Workbook
    Dim xlWSht As Excel.Worksheet

End Class
