' Holds a report form's selection state (datasets, ID-list strings, flags), builds its controls on
' construction and releases designer components when disposed.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRpt_NewReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private m_strRptName As String

    ''' <summary>
    ''' Each selection dataset is created with the form, so it exists before the constructor body
    ''' runs.
    ''' </summary>
    Private m_dsBranchSelected As New Data.DataSet
    Private m_dsSupplierSelected As New Data.DataSet
    Private m_dsMemberSelected As New Data.DataSet
    Private m_dsMemberGroupSelected As New Data.DataSet
    Private strInIdItemCats1 As String = ""
    Private strInIdItemCats2 As String = ""
    Private strInIdItems1 As String = ""
    Private m_intGroup As Integer
    Private m_blnAllPnl As Boolean
    Private m_blnAllLst As Boolean

    ''' <summary>
    ''' Controls are only usable after InitializeComponent builds them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so base disposal still runs if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
