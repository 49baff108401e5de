' Declares part of a Windows Forms form class: its constructor, its cleanup, eleven text-box
' columns for a grid, and private fields for a form mode, two strings and Excel interop objects.
' The constructor calls InitializeComponent first so the declared controls exist before any other
' code touches them. Dispose releases the components container only when called with disposing set
' to True.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_SODetail
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is still disposed even if disposing the
        ' components container throws.
        Try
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
    ''' Declaring the columns WithEvents lets other methods of the class handle their events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents dg1_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscRate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_DiscAmount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BaseQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_BaseUOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Factor As System.Windows.Forms.DataGridViewTextBoxColumn

    Private m_FormMode As modPublic.FormModeEnum
    Private m_strSONo, m_strFormName As String
    ''' <summary>
    ''' The Excel application, workbook and worksheet are kept as fields so they stay available
    ''' across separate methods of the form.
    ''' </summary>
    Private xlApp As Excel.Application
    Private xlWBook As Excel.Workbook
    Private xlWSht As Excel.Worksheet

End Class
