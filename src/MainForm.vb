' Declares the main Windows Forms window, building its controls through the designer's
' InitializeComponent and releasing the designer's component container when the form is disposed.
#Region "Imports"

Imports System.Threading
Imports System.ComponentModel
Imports QuadeTo.CrCls
Imports QuadeTo.GlobalClass
Imports QuadeTo.GlobalVar
Imports QuadeTo.Global_SlsOrder
Imports QuadeTo.GlobalStructures
Imports QuadeTo.GlStructures
Imports QuadeTo.GlobalProcedures
Imports System.Security.Cryptography
Imports System.Data.SqlClient
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything touches the form's controls, because it is what
    ''' creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose, not from finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sitting in Finally, the base cleanup still runs if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents OutOfStockToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Form Declaration"

#Region "Variables"
    Private m_blnLogIN As Boolean
    Private m_intCount As Integer = 3540
    Private m_strSTAG As String = ""
    Private m_strTVID As String = ""
    Private m_strOS As String = ""
#End Region

#End Region

End Class
