' Declares the designer-managed half of a Windows Forms window. It holds filter inputs (four combo
' boxes, an ID text box and two date pickers), a search button, three data grids with named text
' columns, action buttons, two radio buttons and a PrintDocument. Each control sits in a
' WithEvents field, so any method in the class that has a Handles clause on one of them receives
' that control's events. The constructor builds the controls before anything else can touch them.
' Private fields hold per-window filter values, a status and a DataSet, next to one public string
' field.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmTrn_POSTodaySales
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents means that assigning a new object to one of these fields moves every
    ''' Handles-bound handler to the new object. Until InitializeComponent assigns them, each field
    ''' is Nothing.
    ''' </summary>
    Friend WithEvents pnlHeader As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cboShiftID As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboCashierID As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboUserID As System.Windows.Forms.ComboBox
    Friend WithEvents lblAccessGrp As System.Windows.Forms.Label
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    ''' <summary>
    ''' The three grids are separate controls, each with its own column fields declared below. Their
    ''' names alone do not show any link between their rows; the code that fills them would.
    ''' </summary>
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents dg2 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRePrintReceipt As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents dg3 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A PrintDocument draws nothing by itself. Output happens only when a PrintPage handler is
    ''' attached and Print is called.
    ''' </summary>
    Friend WithEvents pdReceipt As System.Drawing.Printing.PrintDocument
    Friend WithEvents dtpDate2 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Unlike the other controls, this label is Private, so only code inside this class can reach
    ''' it.
    ''' </summary>
    Private WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblRegisterDate As System.Windows.Forms.Label
    Friend WithEvents dtpDate1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' Holding the column objects as fields lets code address grid cells by column instead of by a
    ''' hard-coded index. That keeps the code working if columns are reordered in the designer.
    ''' </summary>
    Friend WithEvents dg3_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_PaymentMethod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_RefNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_EDCName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_CardNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CardType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg3_VerifyNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rboBPP As System.Windows.Forms.RadioButton
    Friend WithEvents rboSales As System.Windows.Forms.RadioButton
    Friend WithEvents btnRefund As System.Windows.Forms.Button
    Friend WithEvents dg2_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_UOM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Disc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_TopUpNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Operator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_VType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_HPNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_VoucherSN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_No As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_POSNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Sts As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_POSDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ShiftID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_UserID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_CashierID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SubTotal As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TotDisc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TotTaxAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SvcRate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_SvcAmt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PB1Rate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_PB1Amt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_TotStruct As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_ECharge As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Payment As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_Change As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg1_POSDateBPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnReturn As System.Windows.Forms.Button

    ''' <summary>
    ''' These fields start at their type defaults (Nothing for strings, the minimum value for dates)
    ''' until code in the class assigns them.
    ''' </summary>
    Private m_dtTgl As DateTime
    Private m_strUserID As String
    Private m_strCashierID As String
    Private m_strShiftID As String
    Private m_strReceipt As String = ""
    Private m_strStatus As String
    ''' <summary>
    ''' The DataSet is created together with the form instance, so it is never Nothing when the
    ''' constructor finishes.
    ''' </summary>
    Private m_dsDataOriginal As New DataSet
    Private m_dtPOSDate As Date
    ''' <summary>
    ''' This is a public field rather than a property, so any caller holding the form can read or
    ''' overwrite it with no validation.
    ''' </summary>
    Public p_Status_BPP As String
    Private p_status As String

    ''' <summary>
    ''' InitializeComponent must run first in the constructor. Touching any control field before it
    ''' runs would hit a Nothing reference.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally ensures the base form's Dispose still runs if disposing the component
        ' container throws.
        Try
            ' Managed components are released only when disposing is True. That is the explicit
            ' Dispose path, not finalization, where other managed objects may already be gone. The
            ' Nothing check covers a form that has no non-visual components in its container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call disposes the child controls and the window handle, so it has to run
            ' whatever happened above.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
