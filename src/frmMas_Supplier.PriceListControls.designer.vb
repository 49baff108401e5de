Partial Class frmMas_Supplier
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents chkStsActive As System.Windows.Forms.CheckBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents lblUpdate As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
#Region "Pricelist"
    Friend WithEvents pnlPLInput As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtPLPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents dtpPLEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents dtpPLStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPLDisc As System.Windows.Forms.TextBox
    Friend WithEvents btnPLDelItem As System.Windows.Forms.Button
    Friend WithEvents btnPLAddItem As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtPLNameItem As System.Windows.Forms.TextBox
    Friend WithEvents txtPLIDItem As System.Windows.Forms.TextBox
    Friend WithEvents pnlPLEdit As System.Windows.Forms.Panel
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtPLPriceEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents dtpPLEndDateEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents dtpPLStartDateEdit As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents txtPLDiscEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnPLCancelEditItem As System.Windows.Forms.Button
    Friend WithEvents btnPLEditItem As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtPLNameItemEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtPLIDItemEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents txtPLQtyMultiplyOrderEdit As System.Windows.Forms.TextBox
    Friend WithEvents lblUOM As System.Windows.Forms.Label
    Friend WithEvents cboPLUOMEdit As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents txtPLQtyMultiplyOrder As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cboPLUOM As System.Windows.Forms.ComboBox
#End Region
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_StartDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dg2_EndDate As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
