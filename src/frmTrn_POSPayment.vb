' Windows Forms partial class for the POS payment screen, holding its constructor, its disposal
' logic and the private state its other members share. Most fields start unset, while several
' datasets and a coupon form are created with each instance.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Field initializers, including the coupon form and datasets, run before this body.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base disposal run even if disposing the component list throws.
        Try
            ' Components are released only on explicit disposal, and only if the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private m_dblTotTaxAmt As Double
    Private m_dblTotDiscAmt As Double
    Private m_dblServiceChargeRate As Double
    Private m_dblPB1Rate As Double
    ''' <summary>
    ''' Starts as an empty string, unlike the other string fields, which start as Nothing.
    ''' </summary>
    Private m_strSelectedBPP As String = ""
    Private m_strBarcode As String
    Private m_strReqID As String
    Private m_dblAmount As Double
    Private m_strReceiptExtraData As String

    ''' <summary>
    ''' Public and initially False, so callers can read it after the form closes.
    ''' </summary>
    Public p_blnPaymentDone As Boolean = False
    ''' <summary>
    ''' Each payment form instance creates its own coupon form.
    ''' </summary>
    Dim objCoupon As New frmTrn_POSCoupon

    Private m_strPOSNoH As String
    Private m_strPOSNo As String
    Private m_dtPOSDate As Date
    Private m_strShiftID As String
    Private m_dsDataOriginal As New DataSet

    Private dsDataGrid As New DataSet
    Private dsDataSuggest As New DataSet

    ''' <summary>
    ''' Unlike the datasets above, the promo datasets start as Nothing.
    ''' </summary>
    Private m_dsDataPOSPromo As DataSet
    Private m_dsDataPOSPromoDet As DataSet
    Private m_strGrpMemberID As String
    Private m_strGrpMemberName As String
    Private m_strMemberID As String
    Private m_strMemberName As String
    Private m_strGrpCouponID As String
    Private m_strGrpCouponNo As String

End Class
