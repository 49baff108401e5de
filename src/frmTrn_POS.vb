' Designer half of a point-of-sale form: the constructor builds the controls, Dispose releases the
' component container before the base form, and private fields hold transaction state for the rest
' of the class.
Imports System.IO.File
Imports System.Data.SqlClient
Imports System.Globalization.CultureInfo
Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally ensures the base form is disposed even if releasing the container throws.
        Try
            ' Skipped when disposing is False, the finalizer path, or when no container was
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents btn19 As System.Windows.Forms.Button

#Region " Variable "

    Dim m_blnDGFocus As Boolean
    Private m_strPOSNoH As String
    Private m_dtPOSDateTimeH As String
    Private m_TotTaxAmount As Double
    Private m_TotDiscAmount As Double
    Private m_dtPOSDate As Date
    Private m_strShiftID As String
    Private m_strGroupMemberID As String
    Private m_strGroupMemberName As String
    Private m_strMemberID As String
    Private m_strMemberName As String
    Private m_strLastPOSNo As String
    Private m_strSalesReturnPOSNo As String
    Private m_intCount As Integer

    Private m_strCouponGroup As String
    Private m_strCouponName As String

    ''' <summary>
    ''' These two fields are Public, so code outside the form can set them directly.
    ''' </summary>
    Public m_dblReqID As Double
    Public m_strSelectedBPP As String

#End Region
End Class
