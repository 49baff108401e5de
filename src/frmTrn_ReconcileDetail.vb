' Designer-side part of a Windows Forms form for reconcile details: it declares the item grid's
' columns and the form's state fields, calls InitializeComponent in the constructor, and releases
' the component container when the form is disposed.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first so designer-created members exist before any other
    ''' constructor code could use them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base Dispose still runs if releasing the components throws.
        Try
            ' The disposing flag is False on the finalizer path, so the container is released only
            ' on an explicit Dispose, and only if it was ever created.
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
    ''' With WithEvents, handlers can attach to these grid columns through Handles clauses.
    ''' </summary>
    Friend WithEvents dg1_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_COGS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_QtyAft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_COGSAft As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_QtyDiff As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Category As System.Windows.Forms.DataGridViewTextBoxColumn

    Dim m_FormMode As FormModeEnum
    Dim m_strReconcileNo As String
    Dim m_strFormName As String      'spy lbl title betul
    Dim m_blnAllItem As Boolean
    Dim m_blnFastMoving As Boolean
    Dim m_FormModeItem As FormModeEnum
    Dim m_intNoUrut As Integer
    Dim m_blnFastMoving2 As Boolean
    Dim m_dblMaxItem As Double
    Dim m_strBlindSys As String
    ''' <summary>
    ''' The dataset is created when the form's fields are initialised, so it is never Nothing.
    ''' </summary>
    Dim dsItemGrid As New DataSet
    Private m_blnUpdate As Boolean
    Private strImportQty As String = "Import Qty From File Txt"
    Private strImportPDT As String = "Import Item From PDT"

End Class
