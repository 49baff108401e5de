Partial Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMas_Promo))
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle59 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle60 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle71 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle72 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlHeader = New System.Windows.Forms.Panel()
        Me.chkActiveOnly = New System.Windows.Forms.CheckBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.pnlBtn = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.pnlSave = New System.Windows.Forms.Panel()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblEffectTime = New System.Windows.Forms.Label()
        Me.lblExpDate = New System.Windows.Forms.Label()
        Me.dtpEffectDate2 = New System.Windows.Forms.DateTimePicker()
        Me.pnlData2 = New System.Windows.Forms.Panel()
        Me.lblUpdate = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.TabCData = New System.Windows.Forms.TabControl()
        Me.TabPPromo = New System.Windows.Forms.TabPage()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtPromoLimit = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtPromoMemberLimit = New System.Windows.Forms.TextBox()
        Me.pnlDays = New System.Windows.Forms.Panel()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.chkSelasa = New System.Windows.Forms.CheckBox()
        Me.chkSenin = New System.Windows.Forms.CheckBox()
        Me.chkRabu = New System.Windows.Forms.CheckBox()
        Me.chkKamis = New System.Windows.Forms.CheckBox()
        Me.chkJumat = New System.Windows.Forms.CheckBox()
        Me.chkMinggu = New System.Windows.Forms.CheckBox()
        Me.chkSabtu = New System.Windows.Forms.CheckBox()
        Me.txtStructName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMaxMultiplier = New System.Windows.Forms.TextBox()
        Me.dtpEffectTime2 = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.dtpEffectDate1 = New System.Windows.Forms.DateTimePicker()
        Me.lblEffectDate = New System.Windows.Forms.Label()
        Me.lblID = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.dtpEffectTime1 = New System.Windows.Forms.DateTimePicker()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TabPBranch = New System.Windows.Forms.TabPage()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cboZone = New System.Windows.Forms.ComboBox()
        Me.txtFilterBranch = New System.Windows.Forms.TextBox()
        Me.btnFilterBranch = New System.Windows.Forms.Button()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dg2 = New System.Windows.Forms.DataGridView()
        Me.dg2_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dg2_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg2_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPMemberGroup = New System.Windows.Forms.TabPage()
        Me.txtFilterGroupM = New System.Windows.Forms.TextBox()
        Me.btnFilterGroupM = New System.Windows.Forms.Button()
        Me.chkSelectAllGroupM = New System.Windows.Forms.CheckBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dgGroupM = New System.Windows.Forms.DataGridView()
        Me.dgGroupM_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgGroupM_GroupMemberID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgGroupM_GroupMemberName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPDisc = New System.Windows.Forms.TabPage()
        Me.btnImportDiscount = New System.Windows.Forms.Button()
        Me.dg3 = New System.Windows.Forms.DataGridView()
        Me.dg3_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg3_Disc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl1_Edit = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txt1_DiscEdit = New System.Windows.Forms.TextBox()
        Me.lbl1_UOMEdit = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btn1_CancelEditItem = New System.Windows.Forms.Button()
        Me.btn1_EditItem = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt1_QtyEdit = New System.Windows.Forms.TextBox()
        Me.txt1_NameItemEdit = New System.Windows.Forms.TextBox()
        Me.txt1_IDItemEdit = New System.Windows.Forms.TextBox()
        Me.pnl1_Input = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txt1_Disc = New System.Windows.Forms.TextBox()
        Me.lbl1_UOM = New System.Windows.Forms.Label()
        Me.btn1_DelItem = New System.Windows.Forms.Button()
        Me.btn1_AddItem = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt1_Qty = New System.Windows.Forms.TextBox()
        Me.txt1_NameItem = New System.Windows.Forms.TextBox()
        Me.txt1_IDItem = New System.Windows.Forms.TextBox()
        Me.TabPDiscAmount = New System.Windows.Forms.TabPage()
        Me.pnlDA_Edit = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtDA_DiscEdit = New System.Windows.Forms.TextBox()
        Me.lblDA_UOMEdit = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnDA_CancelEditItem = New System.Windows.Forms.Button()
        Me.btnDA_EditItem = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtDA_QtyEdit = New System.Windows.Forms.TextBox()
        Me.txtDA_NameItemEdit = New System.Windows.Forms.TextBox()
        Me.txtDA_IDItemEdit = New System.Windows.Forms.TextBox()
        Me.pnlDA_Input = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtDA_Disc = New System.Windows.Forms.TextBox()
        Me.lblDA_UOM = New System.Windows.Forms.Label()
        Me.btnDA_DelItem = New System.Windows.Forms.Button()
        Me.btnDA_AddItem = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtDA_Qty = New System.Windows.Forms.TextBox()
        Me.txtDA_NameItem = New System.Windows.Forms.TextBox()
        Me.txtDA_IDItem = New System.Windows.Forms.TextBox()
        Me.btnImportDA = New System.Windows.Forms.Button()
        Me.dgDA = New System.Windows.Forms.DataGridView()
        Me.dgDA_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDA_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDA_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDA_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDA_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgDA_Disc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPMultiPrice = New System.Windows.Forms.TabPage()
        Me.txtIDMultiLevel = New System.Windows.Forms.TextBox()
        Me.pnl2_cmd = New System.Windows.Forms.Panel()
        Me.btn2_Add = New System.Windows.Forms.Button()
        Me.btn2_Del = New System.Windows.Forms.Button()
        Me.btn2_Edit = New System.Windows.Forms.Button()
        Me.dg5 = New System.Windows.Forms.DataGridView()
        Me.dg5_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg5_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4 = New System.Windows.Forms.DataGridView()
        Me.dg4_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg4_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPBuyGet = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.dg6 = New System.Windows.Forms.DataGridView()
        Me.dg6_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg6_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg6_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg6_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg6_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.dg7 = New System.Windows.Forms.DataGridView()
        Me.dg7_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg7_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg7_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg7_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg7_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl3_cmd = New System.Windows.Forms.Panel()
        Me.btn3_Add = New System.Windows.Forms.Button()
        Me.btn3_Del = New System.Windows.Forms.Button()
        Me.btn3_Edit = New System.Windows.Forms.Button()
        Me.TabPBuyGetGroup = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.dgBGB = New System.Windows.Forms.DataGridView()
        Me.dgBGB_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGB_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGB_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGB_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGB_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.dgBGG = New System.Windows.Forms.DataGridView()
        Me.dgBGG_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGG_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGG_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGG_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgBGG_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBG_cmd = New System.Windows.Forms.Panel()
        Me.btnBG_Add = New System.Windows.Forms.Button()
        Me.btnBG_Del = New System.Windows.Forms.Button()
        Me.btnBG_Edit = New System.Windows.Forms.Button()
        Me.TabPBundling = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txt4_BundlingPrice = New System.Windows.Forms.TextBox()
        Me.pnl4_Edit = New System.Windows.Forms.Panel()
        Me.lbl4_UOMEdit = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btn4_CancelEditItem = New System.Windows.Forms.Button()
        Me.btn4_EditItem = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt4_QtyEdit = New System.Windows.Forms.TextBox()
        Me.txt4_ItemNameEdit = New System.Windows.Forms.TextBox()
        Me.txt4_ItemIDEdit = New System.Windows.Forms.TextBox()
        Me.pnl4_Input = New System.Windows.Forms.Panel()
        Me.lbl4_UOM = New System.Windows.Forms.Label()
        Me.btn4_DelItem = New System.Windows.Forms.Button()
        Me.btn4_AddItem = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt4_Qty = New System.Windows.Forms.TextBox()
        Me.txt4_ItemName = New System.Windows.Forms.TextBox()
        Me.txt4_ItemID = New System.Windows.Forms.TextBox()
        Me.dg8 = New System.Windows.Forms.DataGridView()
        Me.dg8_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg8_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg8_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg8_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg8_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPPurchase = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.dg9 = New System.Windows.Forms.DataGridView()
        Me.dg9_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg9_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg9_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg9_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg9_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dg10 = New System.Windows.Forms.DataGridView()
        Me.dg10_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg10_ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg10_ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg10_UOM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg10_Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg10_Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnl5_cmd = New System.Windows.Forms.Panel()
        Me.btn5_Del = New System.Windows.Forms.Button()
        Me.btn5_Edit = New System.Windows.Forms.Button()
        Me.TabPCoupon = New System.Windows.Forms.TabPage()
        Me.txtFilterCouponGrp = New System.Windows.Forms.TextBox()
        Me.btnFilterCouponGrp = New System.Windows.Forms.Button()
        Me.chkSelectAllCouponGrp = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.dgCouponGrp = New System.Windows.Forms.DataGridView()
        Me.dgCouponGrp_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgCouponGrp_GroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgCouponGrp_GroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlData = New System.Windows.Forms.Panel()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.dg1_No = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dg1_Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ofdExcel = New System.Windows.Forms.OpenFileDialog()
        Me.pnlImport = New System.Windows.Forms.Panel()
        Me.btnBrowseImp = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtFileExcel = New System.Windows.Forms.TextBox()
        Me.lblModeEdit = New System.Windows.Forms.Label()
        Me.btnOKImp = New System.Windows.Forms.Button()
        Me.btnCancelImp = New System.Windows.Forms.Button()
        Me.pnlHeader.SuspendLayout()
        Me.pnlBtn.SuspendLayout()
        Me.pnlSave.SuspendLayout()
        Me.pnlData2.SuspendLayout()
        Me.TabCData.SuspendLayout()
        Me.TabPPromo.SuspendLayout()
        Me.pnlDays.SuspendLayout()
        Me.TabPBranch.SuspendLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPMemberGroup.SuspendLayout()
        CType(Me.dgGroupM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPDisc.SuspendLayout()
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl1_Edit.SuspendLayout()
        Me.pnl1_Input.SuspendLayout()
        Me.TabPDiscAmount.SuspendLayout()
        Me.pnlDA_Edit.SuspendLayout()
        Me.pnlDA_Input.SuspendLayout()
        CType(Me.dgDA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPMultiPrice.SuspendLayout()
        Me.pnl2_cmd.SuspendLayout()
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPBuyGet.SuspendLayout()
        CType(Me.dg6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl3_cmd.SuspendLayout()
        Me.TabPBuyGetGroup.SuspendLayout()
        CType(Me.dgBGB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgBGG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBG_cmd.SuspendLayout()
        Me.TabPBundling.SuspendLayout()
        Me.pnl4_Edit.SuspendLayout()
        Me.pnl4_Input.SuspendLayout()
        CType(Me.dg8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPPurchase.SuspendLayout()
        CType(Me.dg9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl5_cmd.SuspendLayout()
        Me.TabPCoupon.SuspendLayout()
        CType(Me.dgCouponGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlData.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImport.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader.Controls.Add(Me.chkActiveOnly)
        Me.pnlHeader.Controls.Add(Me.btnSearch)
        Me.pnlHeader.Controls.Add(Me.pnlBtn)
        Me.pnlHeader.Controls.Add(Me.txtSearch)
        Me.pnlHeader.Controls.Add(Me.pnlSave)
        Me.pnlHeader.Controls.Add(Me.Label1)
        Me.pnlHeader.Controls.Add(Me.lblTitle)
        Me.pnlHeader.Location = New System.Drawing.Point(3, 3)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(954, 76)
        Me.pnlHeader.TabIndex = 0
        '
        'chkActiveOnly
        '
        Me.chkActiveOnly.AutoSize = True
        Me.chkActiveOnly.Checked = True
        Me.chkActiveOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActiveOnly.Location = New System.Drawing.Point(391, 49)
        Me.chkActiveOnly.Name = "chkActiveOnly"
        Me.chkActiveOnly.Size = New System.Drawing.Size(78, 17)
        Me.chkActiveOnly.TabIndex = 1
        Me.chkActiveOnly.Text = "Active only"
        Me.chkActiveOnly.UseVisualStyleBackColor = True
        '
        'btnSearch
        '
        Me.btnSearch.Image = My.Resources.Resources.search_13
        Me.btnSearch.Location = New System.Drawing.Point(348, 43)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(28, 26)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "&"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'pnlBtn
        '
        Me.pnlBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBtn.Controls.Add(Me.btnAdd)
        Me.pnlBtn.Controls.Add(Me.btnEdit)
        Me.pnlBtn.Controls.Add(Me.btnDelete)
        Me.pnlBtn.Controls.Add(Me.btnExit)
        Me.pnlBtn.Location = New System.Drawing.Point(575, 3)
        Me.pnlBtn.Name = "pnlBtn"
        Me.pnlBtn.Size = New System.Drawing.Size(376, 44)
        Me.pnlBtn.TabIndex = 4
        '
        'btnAdd
        '
        Me.btnAdd.Image = CType(resources.GetObject("btnAdd.Image"), System.Drawing.Image)
        Me.btnAdd.Location = New System.Drawing.Point(1, 3)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(89, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "&Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
        Me.btnEdit.Location = New System.Drawing.Point(96, 3)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(89, 38)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.Location = New System.Drawing.Point(191, 3)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(89, 38)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Image = CType(resources.GetObject("btnExit.Image"), System.Drawing.Image)
        Me.btnExit.Location = New System.Drawing.Point(286, 3)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(89, 38)
        Me.btnExit.TabIndex = 3
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.BackColor = System.Drawing.Color.White
        Me.txtSearch.Location = New System.Drawing.Point(97, 47)
        Me.txtSearch.MaxLength = 100
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(245, 20)
        Me.txtSearch.TabIndex = 0
        '
        'pnlSave
        '
        Me.pnlSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSave.Controls.Add(Me.btnSave)
        Me.pnlSave.Controls.Add(Me.btnCancel)
        Me.pnlSave.Location = New System.Drawing.Point(765, 47)
        Me.pnlSave.Name = "pnlSave"
        Me.pnlSave.Size = New System.Drawing.Size(186, 44)
        Me.pnlSave.TabIndex = 5
        Me.pnlSave.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.Location = New System.Drawing.Point(1, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(89, 38)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "&Save"
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.Location = New System.Drawing.Point(96, 3)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(89, 38)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Search"
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.Black
        Me.lblTitle.Location = New System.Drawing.Point(3, 8)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(374, 36)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Master Promo"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMode
        '
        Me.lblMode.AutoSize = True
        Me.lblMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(4, 6)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(64, 16)
        Me.lblMode.TabIndex = 0
        Me.lblMode.Text = "lblMode"
        '
        'lblEffectTime
        '
        Me.lblEffectTime.AutoSize = True
        Me.lblEffectTime.Location = New System.Drawing.Point(10, 117)
        Me.lblEffectTime.Name = "lblEffectTime"
        Me.lblEffectTime.Size = New System.Drawing.Size(75, 13)
        Me.lblEffectTime.TabIndex = 8
        Me.lblEffectTime.Text = "Effective Time"
        '
        'lblExpDate
        '
        Me.lblExpDate.AutoSize = True
        Me.lblExpDate.Location = New System.Drawing.Point(231, 91)
        Me.lblExpDate.Name = "lblExpDate"
        Me.lblExpDate.Size = New System.Drawing.Size(10, 13)
        Me.lblExpDate.TabIndex = 8
        Me.lblExpDate.Text = "-"
        '
        'dtpEffectDate2
        '
        Me.dtpEffectDate2.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpEffectDate2.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpEffectDate2.CustomFormat = "dd-MMM-yyyy"
        Me.dtpEffectDate2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEffectDate2.Location = New System.Drawing.Point(247, 87)
        Me.dtpEffectDate2.Name = "dtpEffectDate2"
        Me.dtpEffectDate2.ShowCheckBox = True
        Me.dtpEffectDate2.Size = New System.Drawing.Size(111, 20)
        Me.dtpEffectDate2.TabIndex = 4
        '
        'pnlData2
        '
        Me.pnlData2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData2.AutoScroll = True
        Me.pnlData2.Controls.Add(Me.lblUpdate)
        Me.pnlData2.Controls.Add(Me.lblEntry)
        Me.pnlData2.Controls.Add(Me.TabCData)
        Me.pnlData2.Location = New System.Drawing.Point(0, 32)
        Me.pnlData2.Name = "pnlData2"
        Me.pnlData2.Size = New System.Drawing.Size(688, 617)
        Me.pnlData2.TabIndex = 1
        '
        'lblUpdate
        '
        Me.lblUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblUpdate.AutoSize = True
        Me.lblUpdate.Location = New System.Drawing.Point(3, 601)
        Me.lblUpdate.Name = "lblUpdate"
        Me.lblUpdate.Size = New System.Drawing.Size(57, 13)
        Me.lblUpdate.TabIndex = 23
        Me.lblUpdate.Text = "Update By"
        '
        'lblEntry
        '
        Me.lblEntry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Location = New System.Drawing.Point(3, 582)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(46, 13)
        Me.lblEntry.TabIndex = 22
        Me.lblEntry.Text = "Entry By"
        '
        'TabCData
        '
        Me.TabCData.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabCData.Controls.Add(Me.TabPPromo)
        Me.TabCData.Controls.Add(Me.TabPBranch)
        Me.TabCData.Controls.Add(Me.TabPMemberGroup)
        Me.TabCData.Controls.Add(Me.TabPDisc)
        Me.TabCData.Controls.Add(Me.TabPDiscAmount)
        Me.TabCData.Controls.Add(Me.TabPMultiPrice)
        Me.TabCData.Controls.Add(Me.TabPBuyGet)
        Me.TabCData.Controls.Add(Me.TabPBuyGetGroup)
        Me.TabCData.Controls.Add(Me.TabPBundling)
        Me.TabCData.Controls.Add(Me.TabPPurchase)
        Me.TabCData.Controls.Add(Me.TabPCoupon)
        Me.TabCData.Location = New System.Drawing.Point(3, 3)
        Me.TabCData.Name = "TabCData"
        Me.TabCData.SelectedIndex = 0
        Me.TabCData.Size = New System.Drawing.Size(634, 576)
        Me.TabCData.TabIndex = 21
        '
        'TabPPromo
        '
        Me.TabPPromo.Controls.Add(Me.Label27)
        Me.TabPPromo.Controls.Add(Me.txtPromoLimit)
        Me.TabPPromo.Controls.Add(Me.Label26)
        Me.TabPPromo.Controls.Add(Me.txtPromoMemberLimit)
        Me.TabPPromo.Controls.Add(Me.pnlDays)
        Me.TabPPromo.Controls.Add(Me.txtStructName)
        Me.TabPPromo.Controls.Add(Me.Label4)
        Me.TabPPromo.Controls.Add(Me.Label5)
        Me.TabPPromo.Controls.Add(Me.txtMaxMultiplier)
        Me.TabPPromo.Controls.Add(Me.dtpEffectTime2)
        Me.TabPPromo.Controls.Add(Me.dtpEffectDate2)
        Me.TabPPromo.Controls.Add(Me.Label3)
        Me.TabPPromo.Controls.Add(Me.lblEffectTime)
        Me.TabPPromo.Controls.Add(Me.lblExpDate)
        Me.TabPPromo.Controls.Add(Me.txtName)
        Me.TabPPromo.Controls.Add(Me.Label2)
        Me.TabPPromo.Controls.Add(Me.txtRemark)
        Me.TabPPromo.Controls.Add(Me.dtpEffectDate1)
        Me.TabPPromo.Controls.Add(Me.lblEffectDate)
        Me.TabPPromo.Controls.Add(Me.lblID)
        Me.TabPPromo.Controls.Add(Me.txtID)
        Me.TabPPromo.Controls.Add(Me.lblName)
        Me.TabPPromo.Controls.Add(Me.dtpEffectTime1)
        Me.TabPPromo.Controls.Add(Me.Label24)
        Me.TabPPromo.Location = New System.Drawing.Point(4, 22)
        Me.TabPPromo.Name = "TabPPromo"
        Me.TabPPromo.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPPromo.Size = New System.Drawing.Size(626, 550)
        Me.TabPPromo.TabIndex = 6
        Me.TabPPromo.Text = "Promo"
        Me.TabPPromo.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 293)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(75, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "Limit All Promo"
        '
        'txtPromoLimit
        '
        Me.txtPromoLimit.BackColor = System.Drawing.Color.White
        Me.txtPromoLimit.Location = New System.Drawing.Point(111, 290)
        Me.txtPromoLimit.MaxLength = 20
        Me.txtPromoLimit.Name = "txtPromoLimit"
        Me.txtPromoLimit.Size = New System.Drawing.Size(97, 20)
        Me.txtPromoLimit.TabIndex = 22
        Me.txtPromoLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(10, 267)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 13)
        Me.Label26.TabIndex = 21
        Me.Label26.Text = "Limit Per Member"
        '
        'txtPromoMemberLimit
        '
        Me.txtPromoMemberLimit.BackColor = System.Drawing.Color.White
        Me.txtPromoMemberLimit.Location = New System.Drawing.Point(111, 264)
        Me.txtPromoMemberLimit.MaxLength = 20
        Me.txtPromoMemberLimit.Name = "txtPromoMemberLimit"
        Me.txtPromoMemberLimit.Size = New System.Drawing.Size(97, 20)
        Me.txtPromoMemberLimit.TabIndex = 20
        Me.txtPromoMemberLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnlDays
        '
        Me.pnlDays.Controls.Add(Me.chkAll)
        Me.pnlDays.Controls.Add(Me.chkSelasa)
        Me.pnlDays.Controls.Add(Me.chkSenin)
        Me.pnlDays.Controls.Add(Me.chkRabu)
        Me.pnlDays.Controls.Add(Me.chkKamis)
        Me.pnlDays.Controls.Add(Me.chkJumat)
        Me.pnlDays.Controls.Add(Me.chkMinggu)
        Me.pnlDays.Controls.Add(Me.chkSabtu)
        Me.pnlDays.Location = New System.Drawing.Point(114, 139)
        Me.pnlDays.Name = "pnlDays"
        Me.pnlDays.Size = New System.Drawing.Size(340, 43)
        Me.pnlDays.TabIndex = 7
        '
        'chkAll
        '
        Me.chkAll.AutoSize = True
        Me.chkAll.Location = New System.Drawing.Point(268, 24)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(45, 17)
        Me.chkAll.TabIndex = 7
        Me.chkAll.Text = "ALL"
        Me.chkAll.UseVisualStyleBackColor = True
        '
        'chkSelasa
        '
        Me.chkSelasa.AutoSize = True
        Me.chkSelasa.Location = New System.Drawing.Point(3, 24)
        Me.chkSelasa.Name = "chkSelasa"
        Me.chkSelasa.Size = New System.Drawing.Size(67, 17)
        Me.chkSelasa.TabIndex = 1
        Me.chkSelasa.Text = "Tuesday"
        Me.chkSelasa.UseVisualStyleBackColor = True
        '
        'chkSenin
        '
        Me.chkSenin.AutoSize = True
        Me.chkSenin.Location = New System.Drawing.Point(3, 3)
        Me.chkSenin.Name = "chkSenin"
        Me.chkSenin.Size = New System.Drawing.Size(64, 17)
        Me.chkSenin.TabIndex = 0
        Me.chkSenin.Text = "Monday"
        Me.chkSenin.UseVisualStyleBackColor = True
        '
        'chkRabu
        '
        Me.chkRabu.AutoSize = True
        Me.chkRabu.Location = New System.Drawing.Point(93, 2)
        Me.chkRabu.Name = "chkRabu"
        Me.chkRabu.Size = New System.Drawing.Size(83, 17)
        Me.chkRabu.TabIndex = 2
        Me.chkRabu.Text = "Wednesday"
        Me.chkRabu.UseVisualStyleBackColor = True
        '
        'chkKamis
        '
        Me.chkKamis.AutoSize = True
        Me.chkKamis.Location = New System.Drawing.Point(93, 24)
        Me.chkKamis.Name = "chkKamis"
        Me.chkKamis.Size = New System.Drawing.Size(70, 17)
        Me.chkKamis.TabIndex = 3
        Me.chkKamis.Text = "Thursday"
        Me.chkKamis.UseVisualStyleBackColor = True
        '
        'chkJumat
        '
        Me.chkJumat.AutoSize = True
        Me.chkJumat.Location = New System.Drawing.Point(193, 2)
        Me.chkJumat.Name = "chkJumat"
        Me.chkJumat.Size = New System.Drawing.Size(54, 17)
        Me.chkJumat.TabIndex = 4
        Me.chkJumat.Text = "Friday"
        Me.chkJumat.UseVisualStyleBackColor = True
        '
        'chkMinggu
        '
        Me.chkMinggu.AutoSize = True
        Me.chkMinggu.Location = New System.Drawing.Point(268, 2)
        Me.chkMinggu.Name = "chkMinggu"
        Me.chkMinggu.Size = New System.Drawing.Size(62, 17)
        Me.chkMinggu.TabIndex = 6
        Me.chkMinggu.Text = "Sunday"
        Me.chkMinggu.UseVisualStyleBackColor = True
        '
        'chkSabtu
        '
        Me.chkSabtu.AutoSize = True
        Me.chkSabtu.Location = New System.Drawing.Point(193, 24)
        Me.chkSabtu.Name = "chkSabtu"
        Me.chkSabtu.Size = New System.Drawing.Size(68, 17)
        Me.chkSabtu.TabIndex = 5
        Me.chkSabtu.Text = "Saturday"
        Me.chkSabtu.UseVisualStyleBackColor = True
        '
        'txtStructName
        '
        Me.txtStructName.BackColor = System.Drawing.Color.White
        Me.txtStructName.Location = New System.Drawing.Point(114, 61)
        Me.txtStructName.MaxLength = 30
        Me.txtStructName.Name = "txtStructName"
        Me.txtStructName.Size = New System.Drawing.Size(244, 20)
        Me.txtStructName.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Days"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 242)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Limit Per Struk"
        '
        'txtMaxMultiplier
        '
        Me.txtMaxMultiplier.BackColor = System.Drawing.Color.White
        Me.txtMaxMultiplier.Location = New System.Drawing.Point(111, 239)
        Me.txtMaxMultiplier.MaxLength = 20
        Me.txtMaxMultiplier.Name = "txtMaxMultiplier"
        Me.txtMaxMultiplier.Size = New System.Drawing.Size(97, 20)
        Me.txtMaxMultiplier.TabIndex = 10
        Me.txtMaxMultiplier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dtpEffectTime2
        '
        Me.dtpEffectTime2.CustomFormat = "HH:mm"
        Me.dtpEffectTime2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEffectTime2.Location = New System.Drawing.Point(247, 113)
        Me.dtpEffectTime2.Name = "dtpEffectTime2"
        Me.dtpEffectTime2.ShowUpDown = True
        Me.dtpEffectTime2.Size = New System.Drawing.Size(111, 20)
        Me.dtpEffectTime2.TabIndex = 6
        Me.dtpEffectTime2.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(231, 117)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "-"
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Location = New System.Drawing.Point(114, 35)
        Me.txtName.MaxLength = 100
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(320, 20)
        Me.txtName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Remark"
        '
        'txtRemark
        '
        Me.txtRemark.BackColor = System.Drawing.Color.White
        Me.txtRemark.Location = New System.Drawing.Point(114, 188)
        Me.txtRemark.MaxLength = 500
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(320, 45)
        Me.txtRemark.TabIndex = 8
        '
        'dtpEffectDate1
        '
        Me.dtpEffectDate1.CalendarMonthBackground = System.Drawing.Color.White
        Me.dtpEffectDate1.CalendarTrailingForeColor = System.Drawing.Color.White
        Me.dtpEffectDate1.CustomFormat = "dd-MMM-yyyy"
        Me.dtpEffectDate1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEffectDate1.Location = New System.Drawing.Point(114, 87)
        Me.dtpEffectDate1.Name = "dtpEffectDate1"
        Me.dtpEffectDate1.ShowCheckBox = True
        Me.dtpEffectDate1.Size = New System.Drawing.Size(111, 20)
        Me.dtpEffectDate1.TabIndex = 3
        '
        'lblEffectDate
        '
        Me.lblEffectDate.AutoSize = True
        Me.lblEffectDate.Location = New System.Drawing.Point(10, 91)
        Me.lblEffectDate.Name = "lblEffectDate"
        Me.lblEffectDate.Size = New System.Drawing.Size(75, 13)
        Me.lblEffectDate.TabIndex = 6
        Me.lblEffectDate.Text = "Effective Date"
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(10, 12)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(54, 13)
        Me.lblID.TabIndex = 0
        Me.lblID.Text = "Promo No"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(114, 9)
        Me.txtID.MaxLength = 20
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(140, 20)
        Me.txtID.TabIndex = 0
        Me.txtID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(10, 38)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(68, 13)
        Me.lblName.TabIndex = 2
        Me.lblName.Text = "Promo Name"
        '
        'dtpEffectTime1
        '
        Me.dtpEffectTime1.CustomFormat = "HH:mm"
        Me.dtpEffectTime1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpEffectTime1.Location = New System.Drawing.Point(114, 113)
        Me.dtpEffectTime1.Name = "dtpEffectTime1"
        Me.dtpEffectTime1.ShowUpDown = True
        Me.dtpEffectTime1.Size = New System.Drawing.Size(111, 20)
        Me.dtpEffectTime1.TabIndex = 5
        Me.dtpEffectTime1.Value = New Date(2014, 1, 1, 0, 0, 0, 0)
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(99, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Promo Struct Name"
        '
        'TabPBranch
        '
        Me.TabPBranch.Controls.Add(Me.Label28)
        Me.TabPBranch.Controls.Add(Me.cboZone)
        Me.TabPBranch.Controls.Add(Me.txtFilterBranch)
        Me.TabPBranch.Controls.Add(Me.btnFilterBranch)
        Me.TabPBranch.Controls.Add(Me.chkSelectAll)
        Me.TabPBranch.Controls.Add(Me.Label13)
        Me.TabPBranch.Controls.Add(Me.dg2)
        Me.TabPBranch.Location = New System.Drawing.Point(4, 22)
        Me.TabPBranch.Name = "TabPBranch"
        Me.TabPBranch.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPBranch.Size = New System.Drawing.Size(626, 550)
        Me.TabPBranch.TabIndex = 0
        Me.TabPBranch.Text = "Branch"
        Me.TabPBranch.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(261, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(32, 13)
        Me.Label28.TabIndex = 8
        Me.Label28.Text = "Zone"
        Me.Label28.Visible = False
        '
        'cboZone
        '
        Me.cboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZone.FormattingEnabled = True
        Me.cboZone.Location = New System.Drawing.Point(299, 9)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Size = New System.Drawing.Size(134, 21)
        Me.cboZone.TabIndex = 1
        '
        'txtFilterBranch
        '
        Me.txtFilterBranch.BackColor = System.Drawing.Color.White
        Me.txtFilterBranch.Location = New System.Drawing.Point(38, 9)
        Me.txtFilterBranch.MaxLength = 20
        Me.txtFilterBranch.Name = "txtFilterBranch"
        Me.txtFilterBranch.Size = New System.Drawing.Size(217, 20)
        Me.txtFilterBranch.TabIndex = 0
        '
        'btnFilterBranch
        '
        Me.btnFilterBranch.Image = My.Resources.Resources.search_13
        Me.btnFilterBranch.Location = New System.Drawing.Point(439, 5)
        Me.btnFilterBranch.Name = "btnFilterBranch"
        Me.btnFilterBranch.Size = New System.Drawing.Size(28, 26)
        Me.btnFilterBranch.TabIndex = 2
        Me.btnFilterBranch.Text = "&"
        Me.btnFilterBranch.UseVisualStyleBackColor = True
        '
        'chkSelectAll
        '
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Location = New System.Drawing.Point(473, 11)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAll.TabIndex = 4
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Filter"
        Me.Label13.Visible = False
        '
        'dg2
        '
        Me.dg2.AllowUserToAddRows = False
        Me.dg2.AllowUserToDeleteRows = False
        Me.dg2.AllowUserToResizeRows = False
        Me.dg2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg2.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dg2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg2_Check, Me.dg2_ID, Me.dg2_Name})
        Me.dg2.EnableHeadersVisualStyles = False
        Me.dg2.Location = New System.Drawing.Point(3, 36)
        Me.dg2.MultiSelect = False
        Me.dg2.Name = "dg2"
        Me.dg2.RowHeadersVisible = False
        Me.dg2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg2.Size = New System.Drawing.Size(617, 508)
        Me.dg2.TabIndex = 2
        '
        'dg2_Check
        '
        Me.dg2_Check.HeaderText = ""
        Me.dg2_Check.Name = "dg2_Check"
        Me.dg2_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg2_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dg2_Check.Width = 40
        '
        'dg2_ID
        '
        Me.dg2_ID.HeaderText = "Branch ID"
        Me.dg2_ID.Name = "dg2_ID"
        Me.dg2_ID.ReadOnly = True
        Me.dg2_ID.Width = 120
        '
        'dg2_Name
        '
        Me.dg2_Name.HeaderText = "Branch Name"
        Me.dg2_Name.Name = "dg2_Name"
        Me.dg2_Name.ReadOnly = True
        Me.dg2_Name.Width = 420
        '
        'TabPMemberGroup
        '
        Me.TabPMemberGroup.Controls.Add(Me.txtFilterGroupM)
        Me.TabPMemberGroup.Controls.Add(Me.btnFilterGroupM)
        Me.TabPMemberGroup.Controls.Add(Me.chkSelectAllGroupM)
        Me.TabPMemberGroup.Controls.Add(Me.Label25)
        Me.TabPMemberGroup.Controls.Add(Me.dgGroupM)
        Me.TabPMemberGroup.Location = New System.Drawing.Point(4, 22)
        Me.TabPMemberGroup.Name = "TabPMemberGroup"
        Me.TabPMemberGroup.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPMemberGroup.Size = New System.Drawing.Size(626, 550)
        Me.TabPMemberGroup.TabIndex = 7
        Me.TabPMemberGroup.Text = "Member"
        Me.TabPMemberGroup.UseVisualStyleBackColor = True
        '
        'txtFilterGroupM
        '
        Me.txtFilterGroupM.BackColor = System.Drawing.Color.White
        Me.txtFilterGroupM.Location = New System.Drawing.Point(40, 10)
        Me.txtFilterGroupM.MaxLength = 20
        Me.txtFilterGroupM.Name = "txtFilterGroupM"
        Me.txtFilterGroupM.Size = New System.Drawing.Size(359, 20)
        Me.txtFilterGroupM.TabIndex = 0
        '
        'btnFilterGroupM
        '
        Me.btnFilterGroupM.Image = My.Resources.Resources.search_13
        Me.btnFilterGroupM.Location = New System.Drawing.Point(405, 6)
        Me.btnFilterGroupM.Name = "btnFilterGroupM"
        Me.btnFilterGroupM.Size = New System.Drawing.Size(28, 26)
        Me.btnFilterGroupM.TabIndex = 1
        Me.btnFilterGroupM.Text = "&"
        Me.btnFilterGroupM.UseVisualStyleBackColor = True
        '
        'chkSelectAllGroupM
        '
        Me.chkSelectAllGroupM.AutoSize = True
        Me.chkSelectAllGroupM.Location = New System.Drawing.Point(441, 12)
        Me.chkSelectAllGroupM.Name = "chkSelectAllGroupM"
        Me.chkSelectAllGroupM.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllGroupM.TabIndex = 2
        Me.chkSelectAllGroupM.Text = "Select All"
        Me.chkSelectAllGroupM.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(5, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(29, 13)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Filter"
        Me.Label25.Visible = False
        '
        'dgGroupM
        '
        Me.dgGroupM.AllowUserToAddRows = False
        Me.dgGroupM.AllowUserToDeleteRows = False
        Me.dgGroupM.AllowUserToResizeRows = False
        Me.dgGroupM.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgGroupM.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle56.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle56.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle56.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle56.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle56.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle56.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle56.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGroupM.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle56
        Me.dgGroupM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgGroupM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgGroupM_Check, Me.dgGroupM_GroupMemberID, Me.dgGroupM_GroupMemberName})
        Me.dgGroupM.EnableHeadersVisualStyles = False
        Me.dgGroupM.Location = New System.Drawing.Point(5, 37)
        Me.dgGroupM.MultiSelect = False
        Me.dgGroupM.Name = "dgGroupM"
        Me.dgGroupM.RowHeadersVisible = False
        Me.dgGroupM.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgGroupM.Size = New System.Drawing.Size(617, 508)
        Me.dgGroupM.TabIndex = 3
        '
        'dgGroupM_Check
        '
        Me.dgGroupM_Check.HeaderText = ""
        Me.dgGroupM_Check.Name = "dgGroupM_Check"
        Me.dgGroupM_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgGroupM_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgGroupM_Check.Width = 40
        '
        'dgGroupM_GroupMemberID
        '
        Me.dgGroupM_GroupMemberID.HeaderText = "Member Group ID"
        Me.dgGroupM_GroupMemberID.Name = "dgGroupM_GroupMemberID"
        Me.dgGroupM_GroupMemberID.ReadOnly = True
        Me.dgGroupM_GroupMemberID.Width = 150
        '
        'dgGroupM_GroupMemberName
        '
        Me.dgGroupM_GroupMemberName.HeaderText = "Member Group Name"
        Me.dgGroupM_GroupMemberName.Name = "dgGroupM_GroupMemberName"
        Me.dgGroupM_GroupMemberName.ReadOnly = True
        Me.dgGroupM_GroupMemberName.Width = 390
        '
        'TabPDisc
        '
        Me.TabPDisc.Controls.Add(Me.btnImportDiscount)
        Me.TabPDisc.Controls.Add(Me.dg3)
        Me.TabPDisc.Controls.Add(Me.pnl1_Edit)
        Me.TabPDisc.Controls.Add(Me.pnl1_Input)
        Me.TabPDisc.Location = New System.Drawing.Point(4, 22)
        Me.TabPDisc.Name = "TabPDisc"
        Me.TabPDisc.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPDisc.Size = New System.Drawing.Size(626, 550)
        Me.TabPDisc.TabIndex = 1
        Me.TabPDisc.Text = "Disc %"
        Me.TabPDisc.UseVisualStyleBackColor = True
        '
        'btnImportDiscount
        '
        Me.btnImportDiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImportDiscount.Location = New System.Drawing.Point(3, 442)
        Me.btnImportDiscount.Name = "btnImportDiscount"
        Me.btnImportDiscount.Size = New System.Drawing.Size(75, 23)
        Me.btnImportDiscount.TabIndex = 11
        Me.btnImportDiscount.Text = "&Import Excel"
        Me.btnImportDiscount.UseVisualStyleBackColor = True
        '
        'dg3
        '
        Me.dg3.AllowUserToAddRows = False
        Me.dg3.AllowUserToDeleteRows = False
        Me.dg3.AllowUserToResizeRows = False
        Me.dg3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg3.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dg3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg3_No, Me.dg3_ItemID, Me.dg3_ItemName, Me.dg3_UOM, Me.dg3_Qty, Me.dg3_Disc})
        Me.dg3.EnableHeadersVisualStyles = False
        Me.dg3.Location = New System.Drawing.Point(3, 3)
        Me.dg3.MultiSelect = False
        Me.dg3.Name = "dg3"
        Me.dg3.ReadOnly = True
        Me.dg3.RowHeadersVisible = False
        Me.dg3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg3.Size = New System.Drawing.Size(617, 433)
        Me.dg3.TabIndex = 3
        '
        'dg3_No
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_No.DefaultCellStyle = DataGridViewCellStyle55
        Me.dg3_No.HeaderText = "No"
        Me.dg3_No.Name = "dg3_No"
        Me.dg3_No.ReadOnly = True
        Me.dg3_No.Width = 40
        '
        'dg3_ItemID
        '
        Me.dg3_ItemID.HeaderText = "Item ID"
        Me.dg3_ItemID.Name = "dg3_ItemID"
        Me.dg3_ItemID.ReadOnly = True
        Me.dg3_ItemID.Width = 120
        '
        'dg3_ItemName
        '
        Me.dg3_ItemName.HeaderText = "Item Name"
        Me.dg3_ItemName.Name = "dg3_ItemName"
        Me.dg3_ItemName.ReadOnly = True
        Me.dg3_ItemName.Width = 230
        '
        'dg3_UOM
        '
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg3_UOM.DefaultCellStyle = DataGridViewCellStyle82
        Me.dg3_UOM.HeaderText = "UOM"
        Me.dg3_UOM.Name = "dg3_UOM"
        Me.dg3_UOM.ReadOnly = True
        Me.dg3_UOM.Width = 50
        '
        'dg3_Qty
        '
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Qty.DefaultCellStyle = DataGridViewCellStyle83
        Me.dg3_Qty.HeaderText = "Qty"
        Me.dg3_Qty.Name = "dg3_Qty"
        Me.dg3_Qty.ReadOnly = True
        Me.dg3_Qty.Width = 60
        '
        'dg3_Disc
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg3_Disc.DefaultCellStyle = DataGridViewCellStyle5
        Me.dg3_Disc.HeaderText = "Disc Rate"
        Me.dg3_Disc.Name = "dg3_Disc"
        Me.dg3_Disc.ReadOnly = True
        Me.dg3_Disc.Width = 90
        '
        'pnl1_Edit
        '
        Me.pnl1_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl1_Edit.BackColor = System.Drawing.Color.White
        Me.pnl1_Edit.Controls.Add(Me.Label12)
        Me.pnl1_Edit.Controls.Add(Me.txt1_DiscEdit)
        Me.pnl1_Edit.Controls.Add(Me.lbl1_UOMEdit)
        Me.pnl1_Edit.Controls.Add(Me.Label7)
        Me.pnl1_Edit.Controls.Add(Me.btn1_CancelEditItem)
        Me.pnl1_Edit.Controls.Add(Me.btn1_EditItem)
        Me.pnl1_Edit.Controls.Add(Me.Label6)
        Me.pnl1_Edit.Controls.Add(Me.Label8)
        Me.pnl1_Edit.Controls.Add(Me.txt1_QtyEdit)
        Me.pnl1_Edit.Controls.Add(Me.txt1_NameItemEdit)
        Me.pnl1_Edit.Controls.Add(Me.txt1_IDItemEdit)
        Me.pnl1_Edit.Enabled = False
        Me.pnl1_Edit.Location = New System.Drawing.Point(0, 471)
        Me.pnl1_Edit.Name = "pnl1_Edit"
        Me.pnl1_Edit.Size = New System.Drawing.Size(617, 76)
        Me.pnl1_Edit.TabIndex = 10
        Me.pnl1_Edit.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(389, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "Disc Rate"
        '
        'txt1_DiscEdit
        '
        Me.txt1_DiscEdit.Location = New System.Drawing.Point(447, 22)
        Me.txt1_DiscEdit.MaxLength = 20
        Me.txt1_DiscEdit.Name = "txt1_DiscEdit"
        Me.txt1_DiscEdit.Size = New System.Drawing.Size(56, 20)
        Me.txt1_DiscEdit.TabIndex = 8
        Me.txt1_DiscEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl1_UOMEdit
        '
        Me.lbl1_UOMEdit.AutoSize = True
        Me.lbl1_UOMEdit.Location = New System.Drawing.Point(338, 25)
        Me.lbl1_UOMEdit.Name = "lbl1_UOMEdit"
        Me.lbl1_UOMEdit.Size = New System.Drawing.Size(32, 13)
        Me.lbl1_UOMEdit.TabIndex = 6
        Me.lbl1_UOMEdit.Text = "UOM"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(-3, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(132, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Change Item Discount"
        '
        'btn1_CancelEditItem
        '
        Me.btn1_CancelEditItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1_CancelEditItem.Image = My.Resources.Resources.undo_13
        Me.btn1_CancelEditItem.Location = New System.Drawing.Point(582, 22)
        Me.btn1_CancelEditItem.Name = "btn1_CancelEditItem"
        Me.btn1_CancelEditItem.Size = New System.Drawing.Size(32, 23)
        Me.btn1_CancelEditItem.TabIndex = 10
        Me.btn1_CancelEditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn1_CancelEditItem.UseVisualStyleBackColor = True
        '
        'btn1_EditItem
        '
        Me.btn1_EditItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1_EditItem.Image = My.Resources.Resources.checkmark_13
        Me.btn1_EditItem.Location = New System.Drawing.Point(544, 22)
        Me.btn1_EditItem.Name = "btn1_EditItem"
        Me.btn1_EditItem.Size = New System.Drawing.Size(32, 23)
        Me.btn1_EditItem.TabIndex = 9
        Me.btn1_EditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn1_EditItem.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(247, 26)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Qty"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(2, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Item "
        '
        'txt1_QtyEdit
        '
        Me.txt1_QtyEdit.Location = New System.Drawing.Point(276, 23)
        Me.txt1_QtyEdit.MaxLength = 20
        Me.txt1_QtyEdit.Name = "txt1_QtyEdit"
        Me.txt1_QtyEdit.Size = New System.Drawing.Size(56, 20)
        Me.txt1_QtyEdit.TabIndex = 5
        Me.txt1_QtyEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt1_NameItemEdit
        '
        Me.txt1_NameItemEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt1_NameItemEdit.Location = New System.Drawing.Point(88, 49)
        Me.txt1_NameItemEdit.MaxLength = 20
        Me.txt1_NameItemEdit.Name = "txt1_NameItemEdit"
        Me.txt1_NameItemEdit.ReadOnly = True
        Me.txt1_NameItemEdit.Size = New System.Drawing.Size(342, 20)
        Me.txt1_NameItemEdit.TabIndex = 3
        Me.txt1_NameItemEdit.TabStop = False
        '
        'txt1_IDItemEdit
        '
        Me.txt1_IDItemEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.txt1_IDItemEdit.Location = New System.Drawing.Point(88, 22)
        Me.txt1_IDItemEdit.MaxLength = 20
        Me.txt1_IDItemEdit.Name = "txt1_IDItemEdit"
        Me.txt1_IDItemEdit.ReadOnly = True
        Me.txt1_IDItemEdit.Size = New System.Drawing.Size(139, 20)
        Me.txt1_IDItemEdit.TabIndex = 2
        Me.txt1_IDItemEdit.TabStop = False
        '
        'pnl1_Input
        '
        Me.pnl1_Input.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl1_Input.BackColor = System.Drawing.Color.White
        Me.pnl1_Input.Controls.Add(Me.Label11)
        Me.pnl1_Input.Controls.Add(Me.txt1_Disc)
        Me.pnl1_Input.Controls.Add(Me.lbl1_UOM)
        Me.pnl1_Input.Controls.Add(Me.btn1_DelItem)
        Me.pnl1_Input.Controls.Add(Me.btn1_AddItem)
        Me.pnl1_Input.Controls.Add(Me.Label9)
        Me.pnl1_Input.Controls.Add(Me.Label10)
        Me.pnl1_Input.Controls.Add(Me.txt1_Qty)
        Me.pnl1_Input.Controls.Add(Me.txt1_NameItem)
        Me.pnl1_Input.Controls.Add(Me.txt1_IDItem)
        Me.pnl1_Input.Location = New System.Drawing.Point(0, 471)
        Me.pnl1_Input.Name = "pnl1_Input"
        Me.pnl1_Input.Size = New System.Drawing.Size(617, 76)
        Me.pnl1_Input.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(389, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Disc Rate"
        '
        'txt1_Disc
        '
        Me.txt1_Disc.Location = New System.Drawing.Point(447, 5)
        Me.txt1_Disc.MaxLength = 20
        Me.txt1_Disc.Name = "txt1_Disc"
        Me.txt1_Disc.Size = New System.Drawing.Size(56, 20)
        Me.txt1_Disc.TabIndex = 7
        Me.txt1_Disc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl1_UOM
        '
        Me.lbl1_UOM.AutoSize = True
        Me.lbl1_UOM.Location = New System.Drawing.Point(338, 9)
        Me.lbl1_UOM.Name = "lbl1_UOM"
        Me.lbl1_UOM.Size = New System.Drawing.Size(32, 13)
        Me.lbl1_UOM.TabIndex = 5
        Me.lbl1_UOM.Text = "UOM"
        '
        'btn1_DelItem
        '
        Me.btn1_DelItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1_DelItem.Image = My.Resources.Resources.minus2_13
        Me.btn1_DelItem.Location = New System.Drawing.Point(582, 6)
        Me.btn1_DelItem.Name = "btn1_DelItem"
        Me.btn1_DelItem.Size = New System.Drawing.Size(32, 23)
        Me.btn1_DelItem.TabIndex = 9
        Me.btn1_DelItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn1_DelItem.UseVisualStyleBackColor = True
        '
        'btn1_AddItem
        '
        Me.btn1_AddItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn1_AddItem.Image = My.Resources.Resources.plus2_13
        Me.btn1_AddItem.Location = New System.Drawing.Point(544, 6)
        Me.btn1_AddItem.Name = "btn1_AddItem"
        Me.btn1_AddItem.Size = New System.Drawing.Size(32, 23)
        Me.btn1_AddItem.TabIndex = 8
        Me.btn1_AddItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn1_AddItem.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(247, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "Qty"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Item [F1]"
        '
        'txt1_Qty
        '
        Me.txt1_Qty.Location = New System.Drawing.Point(276, 6)
        Me.txt1_Qty.MaxLength = 20
        Me.txt1_Qty.Name = "txt1_Qty"
        Me.txt1_Qty.Size = New System.Drawing.Size(56, 20)
        Me.txt1_Qty.TabIndex = 4
        Me.txt1_Qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt1_NameItem
        '
        Me.txt1_NameItem.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt1_NameItem.Location = New System.Drawing.Point(88, 32)
        Me.txt1_NameItem.MaxLength = 20
        Me.txt1_NameItem.Name = "txt1_NameItem"
        Me.txt1_NameItem.ReadOnly = True
        Me.txt1_NameItem.Size = New System.Drawing.Size(342, 20)
        Me.txt1_NameItem.TabIndex = 2
        Me.txt1_NameItem.TabStop = False
        '
        'txt1_IDItem
        '
        Me.txt1_IDItem.Location = New System.Drawing.Point(88, 5)
        Me.txt1_IDItem.MaxLength = 20
        Me.txt1_IDItem.Name = "txt1_IDItem"
        Me.txt1_IDItem.Size = New System.Drawing.Size(139, 20)
        Me.txt1_IDItem.TabIndex = 1
        '
        'TabPDiscAmount
        '
        Me.TabPDiscAmount.Controls.Add(Me.pnlDA_Edit)
        Me.TabPDiscAmount.Controls.Add(Me.pnlDA_Input)
        Me.TabPDiscAmount.Controls.Add(Me.btnImportDA)
        Me.TabPDiscAmount.Controls.Add(Me.dgDA)
        Me.TabPDiscAmount.Location = New System.Drawing.Point(4, 22)
        Me.TabPDiscAmount.Name = "TabPDiscAmount"
        Me.TabPDiscAmount.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPDiscAmount.Size = New System.Drawing.Size(626, 550)
        Me.TabPDiscAmount.TabIndex = 10
        Me.TabPDiscAmount.Text = "Disc Rp"
        Me.TabPDiscAmount.UseVisualStyleBackColor = True
        '
        'pnlDA_Edit
        '
        Me.pnlDA_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDA_Edit.BackColor = System.Drawing.Color.White
        Me.pnlDA_Edit.Controls.Add(Me.Label33)
        Me.pnlDA_Edit.Controls.Add(Me.txtDA_DiscEdit)
        Me.pnlDA_Edit.Controls.Add(Me.lblDA_UOMEdit)
        Me.pnlDA_Edit.Controls.Add(Me.Label35)
        Me.pnlDA_Edit.Controls.Add(Me.btnDA_CancelEditItem)
        Me.pnlDA_Edit.Controls.Add(Me.btnDA_EditItem)
        Me.pnlDA_Edit.Controls.Add(Me.Label36)
        Me.pnlDA_Edit.Controls.Add(Me.Label37)
        Me.pnlDA_Edit.Controls.Add(Me.txtDA_QtyEdit)
        Me.pnlDA_Edit.Controls.Add(Me.txtDA_NameItemEdit)
        Me.pnlDA_Edit.Controls.Add(Me.txtDA_IDItemEdit)
        Me.pnlDA_Edit.Enabled = False
        Me.pnlDA_Edit.Location = New System.Drawing.Point(0, 471)
        Me.pnlDA_Edit.Name = "pnlDA_Edit"
        Me.pnlDA_Edit.Size = New System.Drawing.Size(617, 76)
        Me.pnlDA_Edit.TabIndex = 13
        Me.pnlDA_Edit.Visible = False
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(379, 26)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(67, 13)
        Me.Label33.TabIndex = 7
        Me.Label33.Text = "Disc Amount"
        '
        'txtDA_DiscEdit
        '
        Me.txtDA_DiscEdit.Location = New System.Drawing.Point(447, 22)
        Me.txtDA_DiscEdit.MaxLength = 20
        Me.txtDA_DiscEdit.Name = "txtDA_DiscEdit"
        Me.txtDA_DiscEdit.Size = New System.Drawing.Size(56, 20)
        Me.txtDA_DiscEdit.TabIndex = 8
        Me.txtDA_DiscEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDA_UOMEdit
        '
        Me.lblDA_UOMEdit.AutoSize = True
        Me.lblDA_UOMEdit.Location = New System.Drawing.Point(338, 25)
        Me.lblDA_UOMEdit.Name = "lblDA_UOMEdit"
        Me.lblDA_UOMEdit.Size = New System.Drawing.Size(32, 13)
        Me.lblDA_UOMEdit.TabIndex = 6
        Me.lblDA_UOMEdit.Text = "UOM"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(-3, 1)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(132, 13)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Change Item Discount"
        '
        'btnDA_CancelEditItem
        '
        Me.btnDA_CancelEditItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDA_CancelEditItem.Image = My.Resources.Resources.undo_13
        Me.btnDA_CancelEditItem.Location = New System.Drawing.Point(582, 22)
        Me.btnDA_CancelEditItem.Name = "btnDA_CancelEditItem"
        Me.btnDA_CancelEditItem.Size = New System.Drawing.Size(32, 23)
        Me.btnDA_CancelEditItem.TabIndex = 10
        Me.btnDA_CancelEditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDA_CancelEditItem.UseVisualStyleBackColor = True
        '
        'btnDA_EditItem
        '
        Me.btnDA_EditItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDA_EditItem.Image = My.Resources.Resources.checkmark_13
        Me.btnDA_EditItem.Location = New System.Drawing.Point(544, 22)
        Me.btnDA_EditItem.Name = "btnDA_EditItem"
        Me.btnDA_EditItem.Size = New System.Drawing.Size(32, 23)
        Me.btnDA_EditItem.TabIndex = 9
        Me.btnDA_EditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDA_EditItem.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(247, 26)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(23, 13)
        Me.Label36.TabIndex = 4
        Me.Label36.Text = "Qty"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(2, 26)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(30, 13)
        Me.Label37.TabIndex = 1
        Me.Label37.Text = "Item "
        '
        'txtDA_QtyEdit
        '
        Me.txtDA_QtyEdit.Location = New System.Drawing.Point(276, 23)
        Me.txtDA_QtyEdit.MaxLength = 20
        Me.txtDA_QtyEdit.Name = "txtDA_QtyEdit"
        Me.txtDA_QtyEdit.Size = New System.Drawing.Size(56, 20)
        Me.txtDA_QtyEdit.TabIndex = 5
        Me.txtDA_QtyEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDA_NameItemEdit
        '
        Me.txtDA_NameItemEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtDA_NameItemEdit.Location = New System.Drawing.Point(88, 49)
        Me.txtDA_NameItemEdit.MaxLength = 20
        Me.txtDA_NameItemEdit.Name = "txtDA_NameItemEdit"
        Me.txtDA_NameItemEdit.ReadOnly = True
        Me.txtDA_NameItemEdit.Size = New System.Drawing.Size(342, 20)
        Me.txtDA_NameItemEdit.TabIndex = 3
        Me.txtDA_NameItemEdit.TabStop = False
        '
        'txtDA_IDItemEdit
        '
        Me.txtDA_IDItemEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.txtDA_IDItemEdit.Location = New System.Drawing.Point(88, 22)
        Me.txtDA_IDItemEdit.MaxLength = 20
        Me.txtDA_IDItemEdit.Name = "txtDA_IDItemEdit"
        Me.txtDA_IDItemEdit.ReadOnly = True
        Me.txtDA_IDItemEdit.Size = New System.Drawing.Size(139, 20)
        Me.txtDA_IDItemEdit.TabIndex = 2
        Me.txtDA_IDItemEdit.TabStop = False
        '
        'pnlDA_Input
        '
        Me.pnlDA_Input.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDA_Input.BackColor = System.Drawing.Color.White
        Me.pnlDA_Input.Controls.Add(Me.Label38)
        Me.pnlDA_Input.Controls.Add(Me.txtDA_Disc)
        Me.pnlDA_Input.Controls.Add(Me.lblDA_UOM)
        Me.pnlDA_Input.Controls.Add(Me.btnDA_DelItem)
        Me.pnlDA_Input.Controls.Add(Me.btnDA_AddItem)
        Me.pnlDA_Input.Controls.Add(Me.Label40)
        Me.pnlDA_Input.Controls.Add(Me.Label41)
        Me.pnlDA_Input.Controls.Add(Me.txtDA_Qty)
        Me.pnlDA_Input.Controls.Add(Me.txtDA_NameItem)
        Me.pnlDA_Input.Controls.Add(Me.txtDA_IDItem)
        Me.pnlDA_Input.Location = New System.Drawing.Point(0, 471)
        Me.pnlDA_Input.Name = "pnlDA_Input"
        Me.pnlDA_Input.Size = New System.Drawing.Size(617, 76)
        Me.pnlDA_Input.TabIndex = 15
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(377, 8)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(67, 13)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Disc Amount"
        '
        'txtDA_Disc
        '
        Me.txtDA_Disc.Location = New System.Drawing.Point(447, 5)
        Me.txtDA_Disc.MaxLength = 20
        Me.txtDA_Disc.Name = "txtDA_Disc"
        Me.txtDA_Disc.Size = New System.Drawing.Size(56, 20)
        Me.txtDA_Disc.TabIndex = 7
        Me.txtDA_Disc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDA_UOM
        '
        Me.lblDA_UOM.AutoSize = True
        Me.lblDA_UOM.Location = New System.Drawing.Point(338, 9)
        Me.lblDA_UOM.Name = "lblDA_UOM"
        Me.lblDA_UOM.Size = New System.Drawing.Size(32, 13)
        Me.lblDA_UOM.TabIndex = 5
        Me.lblDA_UOM.Text = "UOM"
        '
        'btnDA_DelItem
        '
        Me.btnDA_DelItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDA_DelItem.Image = My.Resources.Resources.minus2_13
        Me.btnDA_DelItem.Location = New System.Drawing.Point(582, 6)
        Me.btnDA_DelItem.Name = "btnDA_DelItem"
        Me.btnDA_DelItem.Size = New System.Drawing.Size(32, 23)
        Me.btnDA_DelItem.TabIndex = 9
        Me.btnDA_DelItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDA_DelItem.UseVisualStyleBackColor = True
        '
        'btnDA_AddItem
        '
        Me.btnDA_AddItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDA_AddItem.Image = My.Resources.Resources.plus2_13
        Me.btnDA_AddItem.Location = New System.Drawing.Point(544, 6)
        Me.btnDA_AddItem.Name = "btnDA_AddItem"
        Me.btnDA_AddItem.Size = New System.Drawing.Size(32, 23)
        Me.btnDA_AddItem.TabIndex = 8
        Me.btnDA_AddItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnDA_AddItem.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(247, 9)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(23, 13)
        Me.Label40.TabIndex = 3
        Me.Label40.Text = "Qty"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(2, 9)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(48, 13)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Item [F1]"
        '
        'txtDA_Qty
        '
        Me.txtDA_Qty.Location = New System.Drawing.Point(276, 6)
        Me.txtDA_Qty.MaxLength = 20
        Me.txtDA_Qty.Name = "txtDA_Qty"
        Me.txtDA_Qty.Size = New System.Drawing.Size(56, 20)
        Me.txtDA_Qty.TabIndex = 4
        Me.txtDA_Qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDA_NameItem
        '
        Me.txtDA_NameItem.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txtDA_NameItem.Location = New System.Drawing.Point(88, 32)
        Me.txtDA_NameItem.MaxLength = 20
        Me.txtDA_NameItem.Name = "txtDA_NameItem"
        Me.txtDA_NameItem.ReadOnly = True
        Me.txtDA_NameItem.Size = New System.Drawing.Size(342, 20)
        Me.txtDA_NameItem.TabIndex = 2
        Me.txtDA_NameItem.TabStop = False
        '
        'txtDA_IDItem
        '
        Me.txtDA_IDItem.Location = New System.Drawing.Point(88, 5)
        Me.txtDA_IDItem.MaxLength = 20
        Me.txtDA_IDItem.Name = "txtDA_IDItem"
        Me.txtDA_IDItem.Size = New System.Drawing.Size(139, 20)
        Me.txtDA_IDItem.TabIndex = 1
        '
        'btnImportDA
        '
        Me.btnImportDA.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImportDA.Location = New System.Drawing.Point(3, 442)
        Me.btnImportDA.Name = "btnImportDA"
        Me.btnImportDA.Size = New System.Drawing.Size(75, 23)
        Me.btnImportDA.TabIndex = 14
        Me.btnImportDA.Text = "&Import Excel"
        Me.btnImportDA.UseVisualStyleBackColor = True
        '
        'dgDA
        '
        Me.dgDA.AllowUserToAddRows = False
        Me.dgDA.AllowUserToDeleteRows = False
        Me.dgDA.AllowUserToResizeRows = False
        Me.dgDA.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgDA.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgDA.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.dgDA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgDA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgDA_No, Me.dgDA_ItemID, Me.dgDA_ItemName, Me.dgDA_UOM, Me.dgDA_Qty, Me.dgDA_Disc})
        Me.dgDA.EnableHeadersVisualStyles = False
        Me.dgDA.Location = New System.Drawing.Point(3, 3)
        Me.dgDA.MultiSelect = False
        Me.dgDA.Name = "dgDA"
        Me.dgDA.ReadOnly = True
        Me.dgDA.RowHeadersVisible = False
        Me.dgDA.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgDA.Size = New System.Drawing.Size(617, 433)
        Me.dgDA.TabIndex = 12
        '
        'dgDA_No
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgDA_No.DefaultCellStyle = DataGridViewCellStyle52
        Me.dgDA_No.HeaderText = "No"
        Me.dgDA_No.Name = "dgDA_No"
        Me.dgDA_No.ReadOnly = True
        Me.dgDA_No.Width = 40
        '
        'dgDA_ItemID
        '
        Me.dgDA_ItemID.HeaderText = "Item ID"
        Me.dgDA_ItemID.Name = "dgDA_ItemID"
        Me.dgDA_ItemID.ReadOnly = True
        Me.dgDA_ItemID.Width = 120
        '
        'dgDA_ItemName
        '
        Me.dgDA_ItemName.HeaderText = "Item Name"
        Me.dgDA_ItemName.Name = "dgDA_ItemName"
        Me.dgDA_ItemName.ReadOnly = True
        Me.dgDA_ItemName.Width = 220
        '
        'dgDA_UOM
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgDA_UOM.DefaultCellStyle = DataGridViewCellStyle53
        Me.dgDA_UOM.HeaderText = "UOM"
        Me.dgDA_UOM.Name = "dgDA_UOM"
        Me.dgDA_UOM.ReadOnly = True
        Me.dgDA_UOM.Width = 50
        '
        'dgDA_Qty
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgDA_Qty.DefaultCellStyle = DataGridViewCellStyle54
        Me.dgDA_Qty.HeaderText = "Qty"
        Me.dgDA_Qty.Name = "dgDA_Qty"
        Me.dgDA_Qty.ReadOnly = True
        Me.dgDA_Qty.Width = 60
        '
        'dgDA_Disc
        '
        DataGridViewCellStyle57.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgDA_Disc.DefaultCellStyle = DataGridViewCellStyle57
        Me.dgDA_Disc.HeaderText = "Disc Amount"
        Me.dgDA_Disc.Name = "dgDA_Disc"
        Me.dgDA_Disc.ReadOnly = True
        '
        'TabPMultiPrice
        '
        Me.TabPMultiPrice.Controls.Add(Me.txtIDMultiLevel)
        Me.TabPMultiPrice.Controls.Add(Me.pnl2_cmd)
        Me.TabPMultiPrice.Controls.Add(Me.dg5)
        Me.TabPMultiPrice.Controls.Add(Me.dg4)
        Me.TabPMultiPrice.Location = New System.Drawing.Point(4, 22)
        Me.TabPMultiPrice.Name = "TabPMultiPrice"
        Me.TabPMultiPrice.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPMultiPrice.Size = New System.Drawing.Size(626, 550)
        Me.TabPMultiPrice.TabIndex = 2
        Me.TabPMultiPrice.Text = "Multi Level"
        Me.TabPMultiPrice.UseVisualStyleBackColor = True
        '
        'txtIDMultiLevel
        '
        Me.txtIDMultiLevel.BackColor = System.Drawing.Color.White
        Me.txtIDMultiLevel.Location = New System.Drawing.Point(78, 69)
        Me.txtIDMultiLevel.MaxLength = 20
        Me.txtIDMultiLevel.Name = "txtIDMultiLevel"
        Me.txtIDMultiLevel.Size = New System.Drawing.Size(83, 20)
        Me.txtIDMultiLevel.TabIndex = 14
        Me.txtIDMultiLevel.Visible = False
        '
        'pnl2_cmd
        '
        Me.pnl2_cmd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl2_cmd.Controls.Add(Me.btn2_Add)
        Me.pnl2_cmd.Controls.Add(Me.btn2_Del)
        Me.pnl2_cmd.Controls.Add(Me.btn2_Edit)
        Me.pnl2_cmd.Location = New System.Drawing.Point(3, 519)
        Me.pnl2_cmd.Name = "pnl2_cmd"
        Me.pnl2_cmd.Size = New System.Drawing.Size(231, 28)
        Me.pnl2_cmd.TabIndex = 13
        '
        'btn2_Add
        '
        Me.btn2_Add.Location = New System.Drawing.Point(0, 3)
        Me.btn2_Add.Name = "btn2_Add"
        Me.btn2_Add.Size = New System.Drawing.Size(69, 23)
        Me.btn2_Add.TabIndex = 10
        Me.btn2_Add.Text = "&Add Item"
        Me.btn2_Add.UseVisualStyleBackColor = True
        '
        'btn2_Del
        '
        Me.btn2_Del.Location = New System.Drawing.Point(150, 3)
        Me.btn2_Del.Name = "btn2_Del"
        Me.btn2_Del.Size = New System.Drawing.Size(69, 23)
        Me.btn2_Del.TabIndex = 12
        Me.btn2_Del.Text = "&Delete Item"
        Me.btn2_Del.UseVisualStyleBackColor = True
        '
        'btn2_Edit
        '
        Me.btn2_Edit.Location = New System.Drawing.Point(75, 3)
        Me.btn2_Edit.Name = "btn2_Edit"
        Me.btn2_Edit.Size = New System.Drawing.Size(69, 23)
        Me.btn2_Edit.TabIndex = 11
        Me.btn2_Edit.Text = "&Edit Item"
        Me.btn2_Edit.UseVisualStyleBackColor = True
        '
        'dg5
        '
        Me.dg5.AllowUserToAddRows = False
        Me.dg5.AllowUserToDeleteRows = False
        Me.dg5.AllowUserToResizeRows = False
        Me.dg5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg5.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle58.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle58.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle58.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle58.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle58.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle58.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle58.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg5.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle58
        Me.dg5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg5_Qty, Me.dg5_Price})
        Me.dg5.EnableHeadersVisualStyles = False
        Me.dg5.Location = New System.Drawing.Point(462, 3)
        Me.dg5.MultiSelect = False
        Me.dg5.Name = "dg5"
        Me.dg5.ReadOnly = True
        Me.dg5.RowHeadersVisible = False
        Me.dg5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg5.Size = New System.Drawing.Size(161, 512)
        Me.dg5.TabIndex = 9
        '
        'dg5_Qty
        '
        DataGridViewCellStyle59.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Qty.DefaultCellStyle = DataGridViewCellStyle59
        Me.dg5_Qty.HeaderText = "Qty"
        Me.dg5_Qty.Name = "dg5_Qty"
        Me.dg5_Qty.ReadOnly = True
        Me.dg5_Qty.Width = 60
        '
        'dg5_Price
        '
        DataGridViewCellStyle60.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg5_Price.DefaultCellStyle = DataGridViewCellStyle60
        Me.dg5_Price.HeaderText = "Unit Price"
        Me.dg5_Price.Name = "dg5_Price"
        Me.dg5_Price.ReadOnly = True
        Me.dg5_Price.Width = 90
        '
        'dg4
        '
        Me.dg4.AllowUserToAddRows = False
        Me.dg4.AllowUserToDeleteRows = False
        Me.dg4.AllowUserToResizeRows = False
        Me.dg4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg4.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle61.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle61.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle61.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle61.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle61.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle61.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg4.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle61
        Me.dg4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg4_No, Me.dg4_ItemID, Me.dg4_ItemName, Me.dg4_UOM})
        Me.dg4.EnableHeadersVisualStyles = False
        Me.dg4.Location = New System.Drawing.Point(3, 3)
        Me.dg4.MultiSelect = False
        Me.dg4.Name = "dg4"
        Me.dg4.ReadOnly = True
        Me.dg4.RowHeadersVisible = False
        Me.dg4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg4.Size = New System.Drawing.Size(453, 512)
        Me.dg4.TabIndex = 8
        '
        'dg4_No
        '
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_No.DefaultCellStyle = DataGridViewCellStyle62
        Me.dg4_No.HeaderText = "No"
        Me.dg4_No.Name = "dg4_No"
        Me.dg4_No.ReadOnly = True
        Me.dg4_No.Width = 40
        '
        'dg4_ItemID
        '
        Me.dg4_ItemID.HeaderText = "Item ID"
        Me.dg4_ItemID.Name = "dg4_ItemID"
        Me.dg4_ItemID.ReadOnly = True
        Me.dg4_ItemID.Width = 110
        '
        'dg4_ItemName
        '
        Me.dg4_ItemName.HeaderText = "Item Name"
        Me.dg4_ItemName.Name = "dg4_ItemName"
        Me.dg4_ItemName.ReadOnly = True
        Me.dg4_ItemName.Width = 230
        '
        'dg4_UOM
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg4_UOM.DefaultCellStyle = DataGridViewCellStyle8
        Me.dg4_UOM.HeaderText = "UOM"
        Me.dg4_UOM.Name = "dg4_UOM"
        Me.dg4_UOM.ReadOnly = True
        Me.dg4_UOM.Width = 50
        '
        'TabPBuyGet
        '
        Me.TabPBuyGet.AutoScroll = True
        Me.TabPBuyGet.Controls.Add(Me.Label15)
        Me.TabPBuyGet.Controls.Add(Me.dg6)
        Me.TabPBuyGet.Controls.Add(Me.Label14)
        Me.TabPBuyGet.Controls.Add(Me.dg7)
        Me.TabPBuyGet.Controls.Add(Me.pnl3_cmd)
        Me.TabPBuyGet.Location = New System.Drawing.Point(4, 22)
        Me.TabPBuyGet.Name = "TabPBuyGet"
        Me.TabPBuyGet.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPBuyGet.Size = New System.Drawing.Size(626, 550)
        Me.TabPBuyGet.TabIndex = 3
        Me.TabPBuyGet.Text = "Buy Get Item"
        Me.TabPBuyGet.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(3, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 13)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "BUY"
        '
        'dg6
        '
        Me.dg6.AllowUserToAddRows = False
        Me.dg6.AllowUserToDeleteRows = False
        Me.dg6.AllowUserToResizeRows = False
        Me.dg6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg6.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle63.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg6.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle63
        Me.dg6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg6_No, Me.dg6_ItemID, Me.dg6_ItemName, Me.dg6_UOM, Me.dg6_Qty})
        Me.dg6.EnableHeadersVisualStyles = False
        Me.dg6.Location = New System.Drawing.Point(3, 19)
        Me.dg6.MultiSelect = False
        Me.dg6.Name = "dg6"
        Me.dg6.ReadOnly = True
        Me.dg6.RowHeadersVisible = False
        Me.dg6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg6.Size = New System.Drawing.Size(318, 495)
        Me.dg6.TabIndex = 32
        '
        'dg6_No
        '
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg6_No.DefaultCellStyle = DataGridViewCellStyle64
        Me.dg6_No.HeaderText = "No"
        Me.dg6_No.Name = "dg6_No"
        Me.dg6_No.ReadOnly = True
        Me.dg6_No.Width = 40
        '
        'dg6_ItemID
        '
        Me.dg6_ItemID.HeaderText = "Item ID"
        Me.dg6_ItemID.Name = "dg6_ItemID"
        Me.dg6_ItemID.ReadOnly = True
        Me.dg6_ItemID.Width = 110
        '
        'dg6_ItemName
        '
        Me.dg6_ItemName.HeaderText = "Item Name"
        Me.dg6_ItemName.Name = "dg6_ItemName"
        Me.dg6_ItemName.ReadOnly = True
        Me.dg6_ItemName.Width = 230
        '
        'dg6_UOM
        '
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg6_UOM.DefaultCellStyle = DataGridViewCellStyle65
        Me.dg6_UOM.HeaderText = "UOM"
        Me.dg6_UOM.Name = "dg6_UOM"
        Me.dg6_UOM.ReadOnly = True
        Me.dg6_UOM.Width = 50
        '
        'dg6_Qty
        '
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg6_Qty.DefaultCellStyle = DataGridViewCellStyle66
        Me.dg6_Qty.HeaderText = "Qty"
        Me.dg6_Qty.Name = "dg6_Qty"
        Me.dg6_Qty.ReadOnly = True
        Me.dg6_Qty.Width = 60
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(327, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "GET"
        '
        'dg7
        '
        Me.dg7.AllowUserToAddRows = False
        Me.dg7.AllowUserToDeleteRows = False
        Me.dg7.AllowUserToResizeRows = False
        Me.dg7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg7.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle67.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle67.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg7.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle67
        Me.dg7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg7_No, Me.dg7_ItemID, Me.dg7_ItemName, Me.dg7_UOM, Me.dg7_Qty})
        Me.dg7.EnableHeadersVisualStyles = False
        Me.dg7.Location = New System.Drawing.Point(327, 19)
        Me.dg7.MultiSelect = False
        Me.dg7.Name = "dg7"
        Me.dg7.ReadOnly = True
        Me.dg7.RowHeadersVisible = False
        Me.dg7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg7.Size = New System.Drawing.Size(296, 495)
        Me.dg7.TabIndex = 30
        '
        'dg7_No
        '
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg7_No.DefaultCellStyle = DataGridViewCellStyle68
        Me.dg7_No.HeaderText = "No"
        Me.dg7_No.Name = "dg7_No"
        Me.dg7_No.ReadOnly = True
        Me.dg7_No.Width = 40
        '
        'dg7_ItemID
        '
        Me.dg7_ItemID.HeaderText = "Item ID"
        Me.dg7_ItemID.Name = "dg7_ItemID"
        Me.dg7_ItemID.ReadOnly = True
        Me.dg7_ItemID.Width = 110
        '
        'dg7_ItemName
        '
        Me.dg7_ItemName.HeaderText = "Item Name"
        Me.dg7_ItemName.Name = "dg7_ItemName"
        Me.dg7_ItemName.ReadOnly = True
        Me.dg7_ItemName.Width = 230
        '
        'dg7_UOM
        '
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg7_UOM.DefaultCellStyle = DataGridViewCellStyle69
        Me.dg7_UOM.HeaderText = "UOM"
        Me.dg7_UOM.Name = "dg7_UOM"
        Me.dg7_UOM.ReadOnly = True
        Me.dg7_UOM.Width = 50
        '
        'dg7_Qty
        '
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg7_Qty.DefaultCellStyle = DataGridViewCellStyle70
        Me.dg7_Qty.HeaderText = "Qty"
        Me.dg7_Qty.Name = "dg7_Qty"
        Me.dg7_Qty.ReadOnly = True
        Me.dg7_Qty.Width = 60
        '
        'pnl3_cmd
        '
        Me.pnl3_cmd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl3_cmd.Controls.Add(Me.btn3_Add)
        Me.pnl3_cmd.Controls.Add(Me.btn3_Del)
        Me.pnl3_cmd.Controls.Add(Me.btn3_Edit)
        Me.pnl3_cmd.Location = New System.Drawing.Point(3, 519)
        Me.pnl3_cmd.Name = "pnl3_cmd"
        Me.pnl3_cmd.Size = New System.Drawing.Size(231, 28)
        Me.pnl3_cmd.TabIndex = 29
        '
        'btn3_Add
        '
        Me.btn3_Add.Enabled = False
        Me.btn3_Add.Location = New System.Drawing.Point(150, 2)
        Me.btn3_Add.Name = "btn3_Add"
        Me.btn3_Add.Size = New System.Drawing.Size(69, 23)
        Me.btn3_Add.TabIndex = 10
        Me.btn3_Add.Text = "&Add Item"
        Me.btn3_Add.UseVisualStyleBackColor = True
        Me.btn3_Add.Visible = False
        '
        'btn3_Del
        '
        Me.btn3_Del.Location = New System.Drawing.Point(75, 3)
        Me.btn3_Del.Name = "btn3_Del"
        Me.btn3_Del.Size = New System.Drawing.Size(69, 23)
        Me.btn3_Del.TabIndex = 12
        Me.btn3_Del.Text = "&Delete Item"
        Me.btn3_Del.UseVisualStyleBackColor = True
        '
        'btn3_Edit
        '
        Me.btn3_Edit.Location = New System.Drawing.Point(0, 3)
        Me.btn3_Edit.Name = "btn3_Edit"
        Me.btn3_Edit.Size = New System.Drawing.Size(69, 23)
        Me.btn3_Edit.TabIndex = 11
        Me.btn3_Edit.Text = "&Input Item"
        Me.btn3_Edit.UseVisualStyleBackColor = True
        '
        'TabPBuyGetGroup
        '
        Me.TabPBuyGetGroup.Controls.Add(Me.Label31)
        Me.TabPBuyGetGroup.Controls.Add(Me.dgBGB)
        Me.TabPBuyGetGroup.Controls.Add(Me.Label32)
        Me.TabPBuyGetGroup.Controls.Add(Me.dgBGG)
        Me.TabPBuyGetGroup.Controls.Add(Me.pnlBG_cmd)
        Me.TabPBuyGetGroup.Location = New System.Drawing.Point(4, 22)
        Me.TabPBuyGetGroup.Name = "TabPBuyGetGroup"
        Me.TabPBuyGetGroup.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPBuyGetGroup.Size = New System.Drawing.Size(626, 550)
        Me.TabPBuyGetGroup.TabIndex = 9
        Me.TabPBuyGetGroup.Text = "Buy Get Group"
        Me.TabPBuyGetGroup.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(3, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(32, 13)
        Me.Label31.TabIndex = 38
        Me.Label31.Text = "BUY"
        '
        'dgBGB
        '
        Me.dgBGB.AllowUserToAddRows = False
        Me.dgBGB.AllowUserToDeleteRows = False
        Me.dgBGB.AllowUserToResizeRows = False
        Me.dgBGB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgBGB.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle71.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle71.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle71.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle71.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle71.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle71.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBGB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle71
        Me.dgBGB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBGB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgBGB_No, Me.dgBGB_ItemID, Me.dgBGB_ItemName, Me.dgBGB_UOM, Me.dgBGB_Qty})
        Me.dgBGB.EnableHeadersVisualStyles = False
        Me.dgBGB.Location = New System.Drawing.Point(3, 19)
        Me.dgBGB.MultiSelect = False
        Me.dgBGB.Name = "dgBGB"
        Me.dgBGB.ReadOnly = True
        Me.dgBGB.RowHeadersVisible = False
        Me.dgBGB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBGB.Size = New System.Drawing.Size(318, 495)
        Me.dgBGB.TabIndex = 37
        '
        'dgBGB_No
        '
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgBGB_No.DefaultCellStyle = DataGridViewCellStyle49
        Me.dgBGB_No.HeaderText = "No"
        Me.dgBGB_No.Name = "dgBGB_No"
        Me.dgBGB_No.ReadOnly = True
        Me.dgBGB_No.Width = 40
        '
        'dgBGB_ItemID
        '
        Me.dgBGB_ItemID.HeaderText = "Item ID"
        Me.dgBGB_ItemID.Name = "dgBGB_ItemID"
        Me.dgBGB_ItemID.ReadOnly = True
        Me.dgBGB_ItemID.Width = 110
        '
        'dgBGB_ItemName
        '
        Me.dgBGB_ItemName.HeaderText = "Item Name"
        Me.dgBGB_ItemName.Name = "dgBGB_ItemName"
        Me.dgBGB_ItemName.ReadOnly = True
        Me.dgBGB_ItemName.Width = 230
        '
        'dgBGB_UOM
        '
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgBGB_UOM.DefaultCellStyle = DataGridViewCellStyle50
        Me.dgBGB_UOM.HeaderText = "UOM"
        Me.dgBGB_UOM.Name = "dgBGB_UOM"
        Me.dgBGB_UOM.ReadOnly = True
        Me.dgBGB_UOM.Width = 50
        '
        'dgBGB_Qty
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgBGB_Qty.DefaultCellStyle = DataGridViewCellStyle51
        Me.dgBGB_Qty.HeaderText = "Qty"
        Me.dgBGB_Qty.Name = "dgBGB_Qty"
        Me.dgBGB_Qty.ReadOnly = True
        Me.dgBGB_Qty.Width = 60
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(327, 3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(32, 13)
        Me.Label32.TabIndex = 36
        Me.Label32.Text = "GET"
        '
        'dgBGG
        '
        Me.dgBGG.AllowUserToAddRows = False
        Me.dgBGG.AllowUserToDeleteRows = False
        Me.dgBGG.AllowUserToResizeRows = False
        Me.dgBGG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgBGG.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle72.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle72.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle72.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle72.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle72.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle72.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgBGG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle72
        Me.dgBGG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgBGG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgBGG_No, Me.dgBGG_ItemID, Me.dgBGG_ItemName, Me.dgBGG_UOM, Me.dgBGG_Qty})
        Me.dgBGG.EnableHeadersVisualStyles = False
        Me.dgBGG.Location = New System.Drawing.Point(327, 19)
        Me.dgBGG.MultiSelect = False
        Me.dgBGG.Name = "dgBGG"
        Me.dgBGG.ReadOnly = True
        Me.dgBGG.RowHeadersVisible = False
        Me.dgBGG.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgBGG.Size = New System.Drawing.Size(296, 495)
        Me.dgBGG.TabIndex = 35
        '
        'dgBGG_No
        '
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgBGG_No.DefaultCellStyle = DataGridViewCellStyle73
        Me.dgBGG_No.HeaderText = "No"
        Me.dgBGG_No.Name = "dgBGG_No"
        Me.dgBGG_No.ReadOnly = True
        Me.dgBGG_No.Width = 40
        '
        'dgBGG_ItemID
        '
        Me.dgBGG_ItemID.HeaderText = "Item ID"
        Me.dgBGG_ItemID.Name = "dgBGG_ItemID"
        Me.dgBGG_ItemID.ReadOnly = True
        Me.dgBGG_ItemID.Width = 110
        '
        'dgBGG_ItemName
        '
        Me.dgBGG_ItemName.HeaderText = "Item Name"
        Me.dgBGG_ItemName.Name = "dgBGG_ItemName"
        Me.dgBGG_ItemName.ReadOnly = True
        Me.dgBGG_ItemName.Width = 230
        '
        'dgBGG_UOM
        '
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dgBGG_UOM.DefaultCellStyle = DataGridViewCellStyle74
        Me.dgBGG_UOM.HeaderText = "UOM"
        Me.dgBGG_UOM.Name = "dgBGG_UOM"
        Me.dgBGG_UOM.ReadOnly = True
        Me.dgBGG_UOM.Width = 50
        '
        'dgBGG_Qty
        '
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dgBGG_Qty.DefaultCellStyle = DataGridViewCellStyle75
        Me.dgBGG_Qty.HeaderText = "Qty"
        Me.dgBGG_Qty.Name = "dgBGG_Qty"
        Me.dgBGG_Qty.ReadOnly = True
        Me.dgBGG_Qty.Width = 60
        '
        'pnlBG_cmd
        '
        Me.pnlBG_cmd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlBG_cmd.Controls.Add(Me.btnBG_Add)
        Me.pnlBG_cmd.Controls.Add(Me.btnBG_Del)
        Me.pnlBG_cmd.Controls.Add(Me.btnBG_Edit)
        Me.pnlBG_cmd.Location = New System.Drawing.Point(3, 519)
        Me.pnlBG_cmd.Name = "pnlBG_cmd"
        Me.pnlBG_cmd.Size = New System.Drawing.Size(231, 28)
        Me.pnlBG_cmd.TabIndex = 34
        '
        'btnBG_Add
        '
        Me.btnBG_Add.Enabled = False
        Me.btnBG_Add.Location = New System.Drawing.Point(150, 2)
        Me.btnBG_Add.Name = "btnBG_Add"
        Me.btnBG_Add.Size = New System.Drawing.Size(69, 23)
        Me.btnBG_Add.TabIndex = 10
        Me.btnBG_Add.Text = "&Add Item"
        Me.btnBG_Add.UseVisualStyleBackColor = True
        Me.btnBG_Add.Visible = False
        '
        'btnBG_Del
        '
        Me.btnBG_Del.Location = New System.Drawing.Point(75, 3)
        Me.btnBG_Del.Name = "btnBG_Del"
        Me.btnBG_Del.Size = New System.Drawing.Size(69, 23)
        Me.btnBG_Del.TabIndex = 12
        Me.btnBG_Del.Text = "&Delete Item"
        Me.btnBG_Del.UseVisualStyleBackColor = True
        '
        'btnBG_Edit
        '
        Me.btnBG_Edit.Location = New System.Drawing.Point(0, 3)
        Me.btnBG_Edit.Name = "btnBG_Edit"
        Me.btnBG_Edit.Size = New System.Drawing.Size(69, 23)
        Me.btnBG_Edit.TabIndex = 11
        Me.btnBG_Edit.Text = "&Input Item"
        Me.btnBG_Edit.UseVisualStyleBackColor = True
        '
        'TabPBundling
        '
        Me.TabPBundling.Controls.Add(Me.Label16)
        Me.TabPBundling.Controls.Add(Me.txt4_BundlingPrice)
        Me.TabPBundling.Controls.Add(Me.pnl4_Edit)
        Me.TabPBundling.Controls.Add(Me.pnl4_Input)
        Me.TabPBundling.Controls.Add(Me.dg8)
        Me.TabPBundling.Location = New System.Drawing.Point(4, 22)
        Me.TabPBundling.Name = "TabPBundling"
        Me.TabPBundling.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPBundling.Size = New System.Drawing.Size(626, 550)
        Me.TabPBundling.TabIndex = 4
        Me.TabPBundling.Text = "Bundling"
        Me.TabPBundling.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 14)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 13)
        Me.Label16.TabIndex = 34
        Me.Label16.Text = "Bundling Price"
        '
        'txt4_BundlingPrice
        '
        Me.txt4_BundlingPrice.Location = New System.Drawing.Point(87, 11)
        Me.txt4_BundlingPrice.MaxLength = 20
        Me.txt4_BundlingPrice.Name = "txt4_BundlingPrice"
        Me.txt4_BundlingPrice.Size = New System.Drawing.Size(106, 20)
        Me.txt4_BundlingPrice.TabIndex = 35
        Me.txt4_BundlingPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'pnl4_Edit
        '
        Me.pnl4_Edit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl4_Edit.BackColor = System.Drawing.Color.White
        Me.pnl4_Edit.Controls.Add(Me.lbl4_UOMEdit)
        Me.pnl4_Edit.Controls.Add(Me.Label20)
        Me.pnl4_Edit.Controls.Add(Me.btn4_CancelEditItem)
        Me.pnl4_Edit.Controls.Add(Me.btn4_EditItem)
        Me.pnl4_Edit.Controls.Add(Me.Label21)
        Me.pnl4_Edit.Controls.Add(Me.Label22)
        Me.pnl4_Edit.Controls.Add(Me.txt4_QtyEdit)
        Me.pnl4_Edit.Controls.Add(Me.txt4_ItemNameEdit)
        Me.pnl4_Edit.Controls.Add(Me.txt4_ItemIDEdit)
        Me.pnl4_Edit.Enabled = False
        Me.pnl4_Edit.Location = New System.Drawing.Point(3, 380)
        Me.pnl4_Edit.Name = "pnl4_Edit"
        Me.pnl4_Edit.Size = New System.Drawing.Size(617, 76)
        Me.pnl4_Edit.TabIndex = 33
        Me.pnl4_Edit.Visible = False
        '
        'lbl4_UOMEdit
        '
        Me.lbl4_UOMEdit.AutoSize = True
        Me.lbl4_UOMEdit.Location = New System.Drawing.Point(338, 25)
        Me.lbl4_UOMEdit.Name = "lbl4_UOMEdit"
        Me.lbl4_UOMEdit.Size = New System.Drawing.Size(32, 13)
        Me.lbl4_UOMEdit.TabIndex = 6
        Me.lbl4_UOMEdit.Text = "UOM"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(-3, 1)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(131, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Change Item Bundling"
        '
        'btn4_CancelEditItem
        '
        Me.btn4_CancelEditItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4_CancelEditItem.Image = My.Resources.Resources.undo_13
        Me.btn4_CancelEditItem.Location = New System.Drawing.Point(582, 22)
        Me.btn4_CancelEditItem.Name = "btn4_CancelEditItem"
        Me.btn4_CancelEditItem.Size = New System.Drawing.Size(32, 23)
        Me.btn4_CancelEditItem.TabIndex = 10
        Me.btn4_CancelEditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn4_CancelEditItem.UseVisualStyleBackColor = True
        '
        'btn4_EditItem
        '
        Me.btn4_EditItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4_EditItem.Image = My.Resources.Resources.checkmark_13
        Me.btn4_EditItem.Location = New System.Drawing.Point(544, 22)
        Me.btn4_EditItem.Name = "btn4_EditItem"
        Me.btn4_EditItem.Size = New System.Drawing.Size(32, 23)
        Me.btn4_EditItem.TabIndex = 9
        Me.btn4_EditItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn4_EditItem.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(247, 26)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(23, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Qty"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(2, 26)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(30, 13)
        Me.Label22.TabIndex = 1
        Me.Label22.Text = "Item "
        '
        'txt4_QtyEdit
        '
        Me.txt4_QtyEdit.Location = New System.Drawing.Point(276, 23)
        Me.txt4_QtyEdit.MaxLength = 20
        Me.txt4_QtyEdit.Name = "txt4_QtyEdit"
        Me.txt4_QtyEdit.Size = New System.Drawing.Size(56, 20)
        Me.txt4_QtyEdit.TabIndex = 5
        Me.txt4_QtyEdit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt4_ItemNameEdit
        '
        Me.txt4_ItemNameEdit.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt4_ItemNameEdit.Location = New System.Drawing.Point(88, 49)
        Me.txt4_ItemNameEdit.MaxLength = 20
        Me.txt4_ItemNameEdit.Name = "txt4_ItemNameEdit"
        Me.txt4_ItemNameEdit.ReadOnly = True
        Me.txt4_ItemNameEdit.Size = New System.Drawing.Size(342, 20)
        Me.txt4_ItemNameEdit.TabIndex = 3
        Me.txt4_ItemNameEdit.TabStop = False
        '
        'txt4_ItemIDEdit
        '
        Me.txt4_ItemIDEdit.BackColor = System.Drawing.Color.Gainsboro
        Me.txt4_ItemIDEdit.Location = New System.Drawing.Point(88, 22)
        Me.txt4_ItemIDEdit.MaxLength = 20
        Me.txt4_ItemIDEdit.Name = "txt4_ItemIDEdit"
        Me.txt4_ItemIDEdit.ReadOnly = True
        Me.txt4_ItemIDEdit.Size = New System.Drawing.Size(139, 20)
        Me.txt4_ItemIDEdit.TabIndex = 2
        Me.txt4_ItemIDEdit.TabStop = False
        '
        'pnl4_Input
        '
        Me.pnl4_Input.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl4_Input.BackColor = System.Drawing.Color.White
        Me.pnl4_Input.Controls.Add(Me.lbl4_UOM)
        Me.pnl4_Input.Controls.Add(Me.btn4_DelItem)
        Me.pnl4_Input.Controls.Add(Me.btn4_AddItem)
        Me.pnl4_Input.Controls.Add(Me.Label18)
        Me.pnl4_Input.Controls.Add(Me.Label19)
        Me.pnl4_Input.Controls.Add(Me.txt4_Qty)
        Me.pnl4_Input.Controls.Add(Me.txt4_ItemName)
        Me.pnl4_Input.Controls.Add(Me.txt4_ItemID)
        Me.pnl4_Input.Location = New System.Drawing.Point(3, 492)
        Me.pnl4_Input.Name = "pnl4_Input"
        Me.pnl4_Input.Size = New System.Drawing.Size(617, 76)
        Me.pnl4_Input.TabIndex = 32
        '
        'lbl4_UOM
        '
        Me.lbl4_UOM.AutoSize = True
        Me.lbl4_UOM.Location = New System.Drawing.Point(338, 9)
        Me.lbl4_UOM.Name = "lbl4_UOM"
        Me.lbl4_UOM.Size = New System.Drawing.Size(32, 13)
        Me.lbl4_UOM.TabIndex = 5
        Me.lbl4_UOM.Text = "UOM"
        '
        'btn4_DelItem
        '
        Me.btn4_DelItem.Font = New System.Drawing.Font("Bauhaus 93", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4_DelItem.Image = My.Resources.Resources.minus2_13
        Me.btn4_DelItem.Location = New System.Drawing.Point(582, 6)
        Me.btn4_DelItem.Name = "btn4_DelItem"
        Me.btn4_DelItem.Size = New System.Drawing.Size(32, 23)
        Me.btn4_DelItem.TabIndex = 9
        Me.btn4_DelItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn4_DelItem.UseVisualStyleBackColor = True
        '
        'btn4_AddItem
        '
        Me.btn4_AddItem.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn4_AddItem.Image = My.Resources.Resources.plus2_13
        Me.btn4_AddItem.Location = New System.Drawing.Point(544, 6)
        Me.btn4_AddItem.Name = "btn4_AddItem"
        Me.btn4_AddItem.Size = New System.Drawing.Size(32, 23)
        Me.btn4_AddItem.TabIndex = 8
        Me.btn4_AddItem.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn4_AddItem.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(247, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Qty"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(2, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(48, 13)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Item [F1]"
        '
        'txt4_Qty
        '
        Me.txt4_Qty.Location = New System.Drawing.Point(276, 6)
        Me.txt4_Qty.MaxLength = 20
        Me.txt4_Qty.Name = "txt4_Qty"
        Me.txt4_Qty.Size = New System.Drawing.Size(56, 20)
        Me.txt4_Qty.TabIndex = 4
        Me.txt4_Qty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt4_ItemName
        '
        Me.txt4_ItemName.BackColor = System.Drawing.Color.PaleTurquoise
        Me.txt4_ItemName.Location = New System.Drawing.Point(88, 32)
        Me.txt4_ItemName.MaxLength = 20
        Me.txt4_ItemName.Name = "txt4_ItemName"
        Me.txt4_ItemName.ReadOnly = True
        Me.txt4_ItemName.Size = New System.Drawing.Size(342, 20)
        Me.txt4_ItemName.TabIndex = 2
        Me.txt4_ItemName.TabStop = False
        '
        'txt4_ItemID
        '
        Me.txt4_ItemID.Location = New System.Drawing.Point(88, 5)
        Me.txt4_ItemID.MaxLength = 20
        Me.txt4_ItemID.Name = "txt4_ItemID"
        Me.txt4_ItemID.Size = New System.Drawing.Size(139, 20)
        Me.txt4_ItemID.TabIndex = 1
        '
        'dg8
        '
        Me.dg8.AllowUserToAddRows = False
        Me.dg8.AllowUserToDeleteRows = False
        Me.dg8.AllowUserToResizeRows = False
        Me.dg8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg8.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle76.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle76.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle76.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle76.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle76.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle76.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg8.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle76
        Me.dg8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg8.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg8_No, Me.dg8_ItemID, Me.dg8_ItemName, Me.dg8_UOM, Me.dg8_Qty})
        Me.dg8.EnableHeadersVisualStyles = False
        Me.dg8.Location = New System.Drawing.Point(3, 37)
        Me.dg8.MultiSelect = False
        Me.dg8.Name = "dg8"
        Me.dg8.ReadOnly = True
        Me.dg8.RowHeadersVisible = False
        Me.dg8.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg8.Size = New System.Drawing.Size(617, 449)
        Me.dg8.TabIndex = 31
        '
        'dg8_No
        '
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg8_No.DefaultCellStyle = DataGridViewCellStyle77
        Me.dg8_No.HeaderText = "No"
        Me.dg8_No.Name = "dg8_No"
        Me.dg8_No.ReadOnly = True
        Me.dg8_No.Width = 40
        '
        'dg8_ItemID
        '
        Me.dg8_ItemID.HeaderText = "Item ID"
        Me.dg8_ItemID.Name = "dg8_ItemID"
        Me.dg8_ItemID.ReadOnly = True
        Me.dg8_ItemID.Width = 110
        '
        'dg8_ItemName
        '
        Me.dg8_ItemName.HeaderText = "Item Name"
        Me.dg8_ItemName.Name = "dg8_ItemName"
        Me.dg8_ItemName.ReadOnly = True
        Me.dg8_ItemName.Width = 230
        '
        'dg8_UOM
        '
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg8_UOM.DefaultCellStyle = DataGridViewCellStyle78
        Me.dg8_UOM.HeaderText = "UOM"
        Me.dg8_UOM.Name = "dg8_UOM"
        Me.dg8_UOM.ReadOnly = True
        Me.dg8_UOM.Width = 50
        '
        'dg8_Qty
        '
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg8_Qty.DefaultCellStyle = DataGridViewCellStyle79
        Me.dg8_Qty.HeaderText = "Qty"
        Me.dg8_Qty.Name = "dg8_Qty"
        Me.dg8_Qty.ReadOnly = True
        Me.dg8_Qty.Width = 60
        '
        'TabPPurchase
        '
        Me.TabPPurchase.Controls.Add(Me.Label17)
        Me.TabPPurchase.Controls.Add(Me.dg9)
        Me.TabPPurchase.Controls.Add(Me.Label23)
        Me.TabPPurchase.Controls.Add(Me.dg10)
        Me.TabPPurchase.Controls.Add(Me.pnl5_cmd)
        Me.TabPPurchase.Location = New System.Drawing.Point(4, 22)
        Me.TabPPurchase.Name = "TabPPurchase"
        Me.TabPPurchase.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPPurchase.Size = New System.Drawing.Size(626, 550)
        Me.TabPPurchase.TabIndex = 5
        Me.TabPPurchase.Text = "Purchase"
        Me.TabPPurchase.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(3, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(60, 13)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "Purchase"
        '
        'dg9
        '
        Me.dg9.AllowUserToAddRows = False
        Me.dg9.AllowUserToDeleteRows = False
        Me.dg9.AllowUserToResizeRows = False
        Me.dg9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg9.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle80.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle80.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg9.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle80
        Me.dg9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg9.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg9_No, Me.dg9_ItemID, Me.dg9_ItemName, Me.dg9_UOM, Me.dg9_Qty})
        Me.dg9.EnableHeadersVisualStyles = False
        Me.dg9.Location = New System.Drawing.Point(3, 19)
        Me.dg9.MultiSelect = False
        Me.dg9.Name = "dg9"
        Me.dg9.ReadOnly = True
        Me.dg9.RowHeadersVisible = False
        Me.dg9.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg9.Size = New System.Drawing.Size(318, 501)
        Me.dg9.TabIndex = 37
        '
        'dg9_No
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg9_No.DefaultCellStyle = DataGridViewCellStyle17
        Me.dg9_No.HeaderText = "No"
        Me.dg9_No.Name = "dg9_No"
        Me.dg9_No.ReadOnly = True
        Me.dg9_No.Width = 40
        '
        'dg9_ItemID
        '
        Me.dg9_ItemID.HeaderText = "Item ID"
        Me.dg9_ItemID.Name = "dg9_ItemID"
        Me.dg9_ItemID.ReadOnly = True
        Me.dg9_ItemID.Width = 110
        '
        'dg9_ItemName
        '
        Me.dg9_ItemName.HeaderText = "Item Name"
        Me.dg9_ItemName.Name = "dg9_ItemName"
        Me.dg9_ItemName.ReadOnly = True
        Me.dg9_ItemName.Width = 230
        '
        'dg9_UOM
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg9_UOM.DefaultCellStyle = DataGridViewCellStyle18
        Me.dg9_UOM.HeaderText = "UOM"
        Me.dg9_UOM.Name = "dg9_UOM"
        Me.dg9_UOM.ReadOnly = True
        Me.dg9_UOM.Width = 50
        '
        'dg9_Qty
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg9_Qty.DefaultCellStyle = DataGridViewCellStyle19
        Me.dg9_Qty.HeaderText = "Qty"
        Me.dg9_Qty.Name = "dg9_Qty"
        Me.dg9_Qty.ReadOnly = True
        Me.dg9_Qty.Width = 60
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(327, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(82, 13)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "Special Price"
        '
        'dg10
        '
        Me.dg10.AllowUserToAddRows = False
        Me.dg10.AllowUserToDeleteRows = False
        Me.dg10.AllowUserToResizeRows = False
        Me.dg10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg10.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg10.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dg10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg10.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg10_No, Me.dg10_ItemID, Me.dg10_ItemName, Me.dg10_UOM, Me.dg10_Qty, Me.dg10_Price})
        Me.dg10.EnableHeadersVisualStyles = False
        Me.dg10.Location = New System.Drawing.Point(327, 19)
        Me.dg10.MultiSelect = False
        Me.dg10.Name = "dg10"
        Me.dg10.ReadOnly = True
        Me.dg10.RowHeadersVisible = False
        Me.dg10.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg10.Size = New System.Drawing.Size(296, 501)
        Me.dg10.TabIndex = 35
        '
        'dg10_No
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg10_No.DefaultCellStyle = DataGridViewCellStyle21
        Me.dg10_No.HeaderText = "No"
        Me.dg10_No.Name = "dg10_No"
        Me.dg10_No.ReadOnly = True
        Me.dg10_No.Width = 40
        '
        'dg10_ItemID
        '
        Me.dg10_ItemID.HeaderText = "Item ID"
        Me.dg10_ItemID.Name = "dg10_ItemID"
        Me.dg10_ItemID.ReadOnly = True
        Me.dg10_ItemID.Width = 110
        '
        'dg10_ItemName
        '
        Me.dg10_ItemName.HeaderText = "Item Name"
        Me.dg10_ItemName.Name = "dg10_ItemName"
        Me.dg10_ItemName.ReadOnly = True
        Me.dg10_ItemName.Width = 230
        '
        'dg10_UOM
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg10_UOM.DefaultCellStyle = DataGridViewCellStyle22
        Me.dg10_UOM.HeaderText = "UOM"
        Me.dg10_UOM.Name = "dg10_UOM"
        Me.dg10_UOM.ReadOnly = True
        Me.dg10_UOM.Width = 50
        '
        'dg10_Qty
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg10_Qty.DefaultCellStyle = DataGridViewCellStyle23
        Me.dg10_Qty.HeaderText = "Qty"
        Me.dg10_Qty.Name = "dg10_Qty"
        Me.dg10_Qty.ReadOnly = True
        Me.dg10_Qty.Width = 60
        '
        'dg10_Price
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.dg10_Price.DefaultCellStyle = DataGridViewCellStyle24
        Me.dg10_Price.HeaderText = "Price"
        Me.dg10_Price.Name = "dg10_Price"
        Me.dg10_Price.ReadOnly = True
        '
        'pnl5_cmd
        '
        Me.pnl5_cmd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnl5_cmd.Controls.Add(Me.btn5_Del)
        Me.pnl5_cmd.Controls.Add(Me.btn5_Edit)
        Me.pnl5_cmd.Location = New System.Drawing.Point(3, 519)
        Me.pnl5_cmd.Name = "pnl5_cmd"
        Me.pnl5_cmd.Size = New System.Drawing.Size(231, 28)
        Me.pnl5_cmd.TabIndex = 34
        '
        'btn5_Del
        '
        Me.btn5_Del.Location = New System.Drawing.Point(75, 3)
        Me.btn5_Del.Name = "btn5_Del"
        Me.btn5_Del.Size = New System.Drawing.Size(69, 23)
        Me.btn5_Del.TabIndex = 12
        Me.btn5_Del.Text = "&Delete Item"
        Me.btn5_Del.UseVisualStyleBackColor = True
        '
        'btn5_Edit
        '
        Me.btn5_Edit.Location = New System.Drawing.Point(0, 3)
        Me.btn5_Edit.Name = "btn5_Edit"
        Me.btn5_Edit.Size = New System.Drawing.Size(69, 23)
        Me.btn5_Edit.TabIndex = 11
        Me.btn5_Edit.Text = "&Input Item"
        Me.btn5_Edit.UseVisualStyleBackColor = True
        '
        'TabPCoupon
        '
        Me.TabPCoupon.Controls.Add(Me.txtFilterCouponGrp)
        Me.TabPCoupon.Controls.Add(Me.btnFilterCouponGrp)
        Me.TabPCoupon.Controls.Add(Me.chkSelectAllCouponGrp)
        Me.TabPCoupon.Controls.Add(Me.Label30)
        Me.TabPCoupon.Controls.Add(Me.dgCouponGrp)
        Me.TabPCoupon.Location = New System.Drawing.Point(4, 22)
        Me.TabPCoupon.Name = "TabPCoupon"
        Me.TabPCoupon.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPCoupon.Size = New System.Drawing.Size(626, 550)
        Me.TabPCoupon.TabIndex = 8
        Me.TabPCoupon.Text = "Coupon"
        Me.TabPCoupon.UseVisualStyleBackColor = True
        '
        'txtFilterCouponGrp
        '
        Me.txtFilterCouponGrp.BackColor = System.Drawing.Color.White
        Me.txtFilterCouponGrp.Location = New System.Drawing.Point(40, 10)
        Me.txtFilterCouponGrp.MaxLength = 20
        Me.txtFilterCouponGrp.Name = "txtFilterCouponGrp"
        Me.txtFilterCouponGrp.Size = New System.Drawing.Size(359, 20)
        Me.txtFilterCouponGrp.TabIndex = 8
        '
        'btnFilterCouponGrp
        '
        Me.btnFilterCouponGrp.Image = My.Resources.Resources.search_13
        Me.btnFilterCouponGrp.Location = New System.Drawing.Point(405, 6)
        Me.btnFilterCouponGrp.Name = "btnFilterCouponGrp"
        Me.btnFilterCouponGrp.Size = New System.Drawing.Size(28, 26)
        Me.btnFilterCouponGrp.TabIndex = 9
        Me.btnFilterCouponGrp.Text = "&"
        Me.btnFilterCouponGrp.UseVisualStyleBackColor = True
        '
        'chkSelectAllCouponGrp
        '
        Me.chkSelectAllCouponGrp.AutoSize = True
        Me.chkSelectAllCouponGrp.Location = New System.Drawing.Point(441, 12)
        Me.chkSelectAllCouponGrp.Name = "chkSelectAllCouponGrp"
        Me.chkSelectAllCouponGrp.Size = New System.Drawing.Size(70, 17)
        Me.chkSelectAllCouponGrp.TabIndex = 10
        Me.chkSelectAllCouponGrp.Text = "Select All"
        Me.chkSelectAllCouponGrp.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(5, 13)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(29, 13)
        Me.Label30.TabIndex = 12
        Me.Label30.Text = "Filter"
        Me.Label30.Visible = False
        '
        'dgCouponGrp
        '
        Me.dgCouponGrp.AllowUserToAddRows = False
        Me.dgCouponGrp.AllowUserToDeleteRows = False
        Me.dgCouponGrp.AllowUserToResizeRows = False
        Me.dgCouponGrp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dgCouponGrp.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle81.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCouponGrp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle81
        Me.dgCouponGrp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgCouponGrp.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dgCouponGrp_Check, Me.dgCouponGrp_GroupID, Me.dgCouponGrp_GroupName})
        Me.dgCouponGrp.EnableHeadersVisualStyles = False
        Me.dgCouponGrp.Location = New System.Drawing.Point(5, 37)
        Me.dgCouponGrp.MultiSelect = False
        Me.dgCouponGrp.Name = "dgCouponGrp"
        Me.dgCouponGrp.RowHeadersVisible = False
        Me.dgCouponGrp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgCouponGrp.Size = New System.Drawing.Size(617, 508)
        Me.dgCouponGrp.TabIndex = 11
        '
        'dgCouponGrp_Check
        '
        Me.dgCouponGrp_Check.HeaderText = ""
        Me.dgCouponGrp_Check.Name = "dgCouponGrp_Check"
        Me.dgCouponGrp_Check.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgCouponGrp_Check.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.dgCouponGrp_Check.Width = 40
        '
        'dgCouponGrp_GroupID
        '
        Me.dgCouponGrp_GroupID.HeaderText = "Coupon Group ID"
        Me.dgCouponGrp_GroupID.Name = "dgCouponGrp_GroupID"
        Me.dgCouponGrp_GroupID.ReadOnly = True
        Me.dgCouponGrp_GroupID.Width = 150
        '
        'dgCouponGrp_GroupName
        '
        Me.dgCouponGrp_GroupName.HeaderText = "Coupon Group Name"
        Me.dgCouponGrp_GroupName.Name = "dgCouponGrp_GroupName"
        Me.dgCouponGrp_GroupName.ReadOnly = True
        Me.dgCouponGrp_GroupName.Width = 390
        '
        'pnlData
        '
        Me.pnlData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlData.BackColor = System.Drawing.Color.White
        Me.pnlData.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlData.Controls.Add(Me.pnlData2)
        Me.pnlData.Controls.Add(Me.lblMode)
        Me.pnlData.Location = New System.Drawing.Point(322, 85)
        Me.pnlData.Name = "pnlData"
        Me.pnlData.Size = New System.Drawing.Size(693, 654)
        Me.pnlData.TabIndex = 2
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.dg1.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.Gainsboro
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.dg1_No, Me.dg1_Id, Me.dg1_Name})
        Me.dg1.EnableHeadersVisualStyles = False
        Me.dg1.Location = New System.Drawing.Point(3, 85)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(313, 654)
        Me.dg1.TabIndex = 1
        '
        'dg1_No
        '
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.dg1_No.DefaultCellStyle = DataGridViewCellStyle44
        Me.dg1_No.HeaderText = "No"
        Me.dg1_No.Name = "dg1_No"
        Me.dg1_No.ReadOnly = True
        Me.dg1_No.Width = 40
        '
        'dg1_Id
        '
        Me.dg1_Id.HeaderText = "Promo No"
        Me.dg1_Id.Name = "dg1_Id"
        Me.dg1_Id.ReadOnly = True
        '
        'dg1_Name
        '
        Me.dg1_Name.HeaderText = "Promo Name"
        Me.dg1_Name.Name = "dg1_Name"
        Me.dg1_Name.ReadOnly = True
        Me.dg1_Name.Width = 200
        '
        'ofdExcel
        '
        Me.ofdExcel.RestoreDirectory = True
        Me.ofdExcel.Title = "Browse File Excel"
        '
        'pnlImport
        '
        Me.pnlImport.BackColor = System.Drawing.Color.Gainsboro
        Me.pnlImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlImport.Controls.Add(Me.btnBrowseImp)
        Me.pnlImport.Controls.Add(Me.Label29)
        Me.pnlImport.Controls.Add(Me.txtFileExcel)
        Me.pnlImport.Controls.Add(Me.lblModeEdit)
        Me.pnlImport.Controls.Add(Me.btnOKImp)
        Me.pnlImport.Controls.Add(Me.btnCancelImp)
        Me.pnlImport.Location = New System.Drawing.Point(400, 250)
        Me.pnlImport.Name = "pnlImport"
        Me.pnlImport.Size = New System.Drawing.Size(475, 120)
        Me.pnlImport.TabIndex = 18
        Me.pnlImport.Visible = False
        '
        'btnBrowseImp
        '
        Me.btnBrowseImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseImp.Location = New System.Drawing.Point(400, 30)
        Me.btnBrowseImp.Name = "btnBrowseImp"
        Me.btnBrowseImp.Size = New System.Drawing.Size(70, 25)
        Me.btnBrowseImp.TabIndex = 3
        Me.btnBrowseImp.Text = "&Browse"
        Me.btnBrowseImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowseImp.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(4, 36)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(67, 13)
        Me.Label29.TabIndex = 1
        Me.Label29.Text = "File Location"
        '
        'txtFileExcel
        '
        Me.txtFileExcel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileExcel.BackColor = System.Drawing.Color.White
        Me.txtFileExcel.Location = New System.Drawing.Point(77, 33)
        Me.txtFileExcel.MaxLength = 0
        Me.txtFileExcel.Name = "txtFileExcel"
        Me.txtFileExcel.Size = New System.Drawing.Size(317, 20)
        Me.txtFileExcel.TabIndex = 2
        '
        'lblModeEdit
        '
        Me.lblModeEdit.AutoSize = True
        Me.lblModeEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblModeEdit.Location = New System.Drawing.Point(3, 9)
        Me.lblModeEdit.Name = "lblModeEdit"
        Me.lblModeEdit.Size = New System.Drawing.Size(165, 16)
        Me.lblModeEdit.TabIndex = 0
        Me.lblModeEdit.Text = "Import Item From Excel"
        '
        'btnOKImp
        '
        Me.btnOKImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOKImp.Image = My.Resources.Resources.checkmark_26
        Me.btnOKImp.Location = New System.Drawing.Point(286, 77)
        Me.btnOKImp.Name = "btnOKImp"
        Me.btnOKImp.Size = New System.Drawing.Size(89, 38)
        Me.btnOKImp.TabIndex = 4
        Me.btnOKImp.Text = "&OK"
        Me.btnOKImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnOKImp.UseVisualStyleBackColor = True
        '
        'btnCancelImp
        '
        Me.btnCancelImp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancelImp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancelImp.Image = My.Resources.Resources.undo_26
        Me.btnCancelImp.Location = New System.Drawing.Point(381, 77)
        Me.btnCancelImp.Name = "btnCancelImp"
        Me.btnCancelImp.Size = New System.Drawing.Size(89, 38)
        Me.btnCancelImp.TabIndex = 5
        Me.btnCancelImp.Text = "&Cancel"
        Me.btnCancelImp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancelImp.UseVisualStyleBackColor = True
        '
        'frmMas_Promo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(958, 741)
        Me.Controls.Add(Me.pnlImport)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.pnlData)
        Me.Controls.Add(Me.dg1)
        Me.Name = "frmMas_Promo"
        Me.Text = "Master Promo"
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.pnlBtn.ResumeLayout(False)
        Me.pnlSave.ResumeLayout(False)
        Me.pnlData2.ResumeLayout(False)
        Me.pnlData2.PerformLayout()
        Me.TabCData.ResumeLayout(False)
        Me.TabPPromo.ResumeLayout(False)
        Me.TabPPromo.PerformLayout()
        Me.pnlDays.ResumeLayout(False)
        Me.pnlDays.PerformLayout()
        Me.TabPBranch.ResumeLayout(False)
        Me.TabPBranch.PerformLayout()
        CType(Me.dg2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPMemberGroup.ResumeLayout(False)
        Me.TabPMemberGroup.PerformLayout()
        CType(Me.dgGroupM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPDisc.ResumeLayout(False)
        CType(Me.dg3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl1_Edit.ResumeLayout(False)
        Me.pnl1_Edit.PerformLayout()
        Me.pnl1_Input.ResumeLayout(False)
        Me.pnl1_Input.PerformLayout()
        Me.TabPDiscAmount.ResumeLayout(False)
        Me.pnlDA_Edit.ResumeLayout(False)
        Me.pnlDA_Edit.PerformLayout()
        Me.pnlDA_Input.ResumeLayout(False)
        Me.pnlDA_Input.PerformLayout()
        CType(Me.dgDA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPMultiPrice.ResumeLayout(False)
        Me.TabPMultiPrice.PerformLayout()
        Me.pnl2_cmd.ResumeLayout(False)
        CType(Me.dg5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPBuyGet.ResumeLayout(False)
        Me.TabPBuyGet.PerformLayout()
        CType(Me.dg6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl3_cmd.ResumeLayout(False)
        Me.TabPBuyGetGroup.ResumeLayout(False)
        Me.TabPBuyGetGroup.PerformLayout()
        CType(Me.dgBGB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgBGG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBG_cmd.ResumeLayout(False)
        Me.TabPBundling.ResumeLayout(False)
        Me.TabPBundling.PerformLayout()
        Me.pnl4_Edit.ResumeLayout(False)
        Me.pnl4_Edit.PerformLayout()
        Me.pnl4_Input.ResumeLayout(False)
        Me.pnl4_Input.PerformLayout()
        CType(Me.dg8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPPurchase.ResumeLayout(False)
        Me.TabPPurchase.PerformLayout()
        CType(Me.dg9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl5_cmd.ResumeLayout(False)
        Me.TabPCoupon.ResumeLayout(False)
        Me.TabPCoupon.PerformLayout()
        CType(Me.dgCouponGrp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlData.ResumeLayout(False)
        Me.pnlData.PerformLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImport.ResumeLayout(False)
        Me.pnlImport.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
