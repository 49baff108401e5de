Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionPrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangePasswordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MasterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BranchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SubRegionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BranchGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BranchCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoreToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WarehouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UOMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BOMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.IsmartItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PriceListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MemberGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CouponGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CouponToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PromoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EDCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CardTypeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentPointToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.AccessGroupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.BankToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesmanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OptionSettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetoranToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PickUpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPriceTagToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClosingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AttendanceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoodsReceiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoodsReceiveNoPOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebitNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliveryOrderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesReturnToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesInvoiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CreditNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClosingPeriodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferSendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferReceiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransferViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OwnUseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RequestItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotaRetur = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReconcileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CanvassingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CanvassingReceiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CanvassingApprovalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CanvassingLoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSSummary2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSMonthlySummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSByUserDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSPerItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSPerItemCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DailySalesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesPOSSummaryPerCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesByItemCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PurchasingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServicesLevelSummaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ServicesLevelDetailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.InventoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockCardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockOnHandDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.StockOnHandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockOnHandPBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockCoverDay2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockCoverDay1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockCoverDay3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItemFastAndSlowMovingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.RptReconcileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OtherToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WasteToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesMarginToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.COGSDiscountTaxToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StockTransfersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SalesOrdersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LossesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InventoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalisaHargaJualBeliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AbsensiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MonitorUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.TSSlblBranch = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSlblUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSlblConnect = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSSlblDateTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.rpt_Transfer1 = New QuadeTo.rpt_Transfer()
        Me.OutOfStockToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MasterToolStripMenuItem, Me.StoreToolStripMenuItem, Me.TransactionToolStripMenuItem, Me.ReportToolStripMenuItem, Me.WindowsToolStripMenuItem})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsToolStripMenuItem
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogInToolStripMenuItem, Me.BackupDatabaseToolStripMenuItem, Me.OptionPrinterToolStripMenuItem, Me.ChangePasswordToolStripMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.FileToolStripMenuItem.Text = "System"
        '
        'LogInToolStripMenuItem
        '
        Me.LogInToolStripMenuItem.Name = "LogInToolStripMenuItem"
        Me.LogInToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.LogInToolStripMenuItem.Text = "&Log In"
        '
        'BackupDatabaseToolStripMenuItem
        '
        Me.BackupDatabaseToolStripMenuItem.Name = "BackupDatabaseToolStripMenuItem"
        Me.BackupDatabaseToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.BackupDatabaseToolStripMenuItem.Text = "Backup Database"
        '
        'OptionPrinterToolStripMenuItem
        '
        Me.OptionPrinterToolStripMenuItem.Name = "OptionPrinterToolStripMenuItem"
        Me.OptionPrinterToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.OptionPrinterToolStripMenuItem.Text = "Option Printer"
        '
        'ChangePasswordToolStripMenuItem
        '
        Me.ChangePasswordToolStripMenuItem.Name = "ChangePasswordToolStripMenuItem"
        Me.ChangePasswordToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ChangePasswordToolStripMenuItem.Text = "Change Password"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'MasterToolStripMenuItem
        '
        Me.MasterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BranchToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripMenuItem8, Me.ToolStripMenuItem10, Me.AccessGroupToolStripMenuItem, Me.UserToolStripMenuItem, Me.ToolStripMenuItem11, Me.BankToolStripMenuItem, Me.SupplierToolStripMenuItem, Me.CustomerToolStripMenuItem, Me.SalesmanToolStripMenuItem, Me.ToolStripMenuItem9, Me.OptionSettingToolStripMenuItem})
        Me.MasterToolStripMenuItem.Name = "MasterToolStripMenuItem"
        Me.MasterToolStripMenuItem.Size = New System.Drawing.Size(82, 20)
        Me.MasterToolStripMenuItem.Text = "Master Data"
        '
        'BranchToolStripMenuItem
        '
        Me.BranchToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegionToolStripMenuItem, Me.SubRegionToolStripMenuItem, Me.BranchGroupToolStripMenuItem, Me.BranchCategoryToolStripMenuItem, Me.StoreToolStripMenuItem1, Me.WarehouseToolStripMenuItem})
        Me.BranchToolStripMenuItem.Name = "BranchToolStripMenuItem"
        Me.BranchToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BranchToolStripMenuItem.Text = "Master Branch"
        '
        'RegionToolStripMenuItem
        '
        Me.RegionToolStripMenuItem.Name = "RegionToolStripMenuItem"
        Me.RegionToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.RegionToolStripMenuItem.Text = "Region"
        '
        'SubRegionToolStripMenuItem
        '
        Me.SubRegionToolStripMenuItem.Name = "SubRegionToolStripMenuItem"
        Me.SubRegionToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SubRegionToolStripMenuItem.Text = "Sub Region"
        '
        'BranchGroupToolStripMenuItem
        '
        Me.BranchGroupToolStripMenuItem.Name = "BranchGroupToolStripMenuItem"
        Me.BranchGroupToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.BranchGroupToolStripMenuItem.Text = "Branch Group"
        '
        'BranchCategoryToolStripMenuItem
        '
        Me.BranchCategoryToolStripMenuItem.Name = "BranchCategoryToolStripMenuItem"
        Me.BranchCategoryToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.BranchCategoryToolStripMenuItem.Text = "Branch Category"
        '
        'StoreToolStripMenuItem1
        '
        Me.StoreToolStripMenuItem1.Name = "StoreToolStripMenuItem1"
        Me.StoreToolStripMenuItem1.Size = New System.Drawing.Size(162, 22)
        Me.StoreToolStripMenuItem1.Text = "Store"
        '
        'WarehouseToolStripMenuItem
        '
        Me.WarehouseToolStripMenuItem.Name = "WarehouseToolStripMenuItem"
        Me.WarehouseToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.WarehouseToolStripMenuItem.Text = "Warehouse"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemCategoryToolStripMenuItem, Me.ItemGroupToolStripMenuItem, Me.UOMToolStripMenuItem, Me.ItemToolStripMenuItem, Me.BOMToolStripMenuItem, Me.ZoneToolStripMenuItem, Me.PriceToolStripMenuItem4, Me.IsmartItemToolStripMenuItem, Me.PriceListToolStripMenuItem})
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem4.Text = "Master Item"
        '
        'ItemCategoryToolStripMenuItem
        '
        Me.ItemCategoryToolStripMenuItem.Name = "ItemCategoryToolStripMenuItem"
        Me.ItemCategoryToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ItemCategoryToolStripMenuItem.Text = "Item Category"
        '
        'ItemGroupToolStripMenuItem
        '
        Me.ItemGroupToolStripMenuItem.Name = "ItemGroupToolStripMenuItem"
        Me.ItemGroupToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ItemGroupToolStripMenuItem.Text = "Item Group"
        '
        'UOMToolStripMenuItem
        '
        Me.UOMToolStripMenuItem.Name = "UOMToolStripMenuItem"
        Me.UOMToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UOMToolStripMenuItem.Text = "UOM"
        '
        'ItemToolStripMenuItem
        '
        Me.ItemToolStripMenuItem.Name = "ItemToolStripMenuItem"
        Me.ItemToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ItemToolStripMenuItem.Text = "Item"
        '
        'BOMToolStripMenuItem
        '
        Me.BOMToolStripMenuItem.Name = "BOMToolStripMenuItem"
        Me.BOMToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.BOMToolStripMenuItem.Text = "Bill Of Material"
        '
        'ZoneToolStripMenuItem
        '
        Me.ZoneToolStripMenuItem.Name = "ZoneToolStripMenuItem"
        Me.ZoneToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ZoneToolStripMenuItem.Text = "Zone"
        '
        'PriceToolStripMenuItem4
        '
        Me.PriceToolStripMenuItem4.Name = "PriceToolStripMenuItem4"
        Me.PriceToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.PriceToolStripMenuItem4.Text = "Price Change"
        '
        'IsmartItemToolStripMenuItem
        '
        Me.IsmartItemToolStripMenuItem.Name = "IsmartItemToolStripMenuItem"
        Me.IsmartItemToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.IsmartItemToolStripMenuItem.Text = "Ismart Item"
        '
        'PriceListToolStripMenuItem
        '
        Me.PriceListToolStripMenuItem.Name = "PriceListToolStripMenuItem"
        Me.PriceListToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PriceListToolStripMenuItem.Text = "Price List"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MemberToolStripMenuItem, Me.MemberGroupToolStripMenuItem, Me.CouponGroupToolStripMenuItem, Me.CouponToolStripMenuItem, Me.PromoToolStripMenuItem, Me.EDCToolStripMenuItem, Me.CardTypeToolStripMenuItem, Me.PaymentPointToolStripMenuItem1})
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(151, 22)
        Me.ToolStripMenuItem8.Text = "Point Of Sales"
        '
        'MemberToolStripMenuItem
        '
        Me.MemberToolStripMenuItem.Name = "MemberToolStripMenuItem"
        Me.MemberToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.MemberToolStripMenuItem.Text = "Member"
        '
        'MemberGroupToolStripMenuItem
        '
        Me.MemberGroupToolStripMenuItem.Name = "MemberGroupToolStripMenuItem"
        Me.MemberGroupToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.MemberGroupToolStripMenuItem.Text = "Member Group"
        '
        'CouponGroupToolStripMenuItem
        '
        Me.CouponGroupToolStripMenuItem.Name = "CouponGroupToolStripMenuItem"
        Me.CouponGroupToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CouponGroupToolStripMenuItem.Text = "Coupon Group"
        '
        'CouponToolStripMenuItem
        '
        Me.CouponToolStripMenuItem.Name = "CouponToolStripMenuItem"
        Me.CouponToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CouponToolStripMenuItem.Text = "Coupon"
        '
        'PromoToolStripMenuItem
        '
        Me.PromoToolStripMenuItem.Name = "PromoToolStripMenuItem"
        Me.PromoToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.PromoToolStripMenuItem.Text = "Promo"
        '
        'EDCToolStripMenuItem
        '
        Me.EDCToolStripMenuItem.Name = "EDCToolStripMenuItem"
        Me.EDCToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.EDCToolStripMenuItem.Text = "EDC"
        '
        'CardTypeToolStripMenuItem
        '
        Me.CardTypeToolStripMenuItem.Name = "CardTypeToolStripMenuItem"
        Me.CardTypeToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.CardTypeToolStripMenuItem.Text = "Card Type"
        '
        'PaymentPointToolStripMenuItem1
        '
        Me.PaymentPointToolStripMenuItem1.Name = "PaymentPointToolStripMenuItem1"
        Me.PaymentPointToolStripMenuItem1.Size = New System.Drawing.Size(155, 22)
        Me.PaymentPointToolStripMenuItem1.Text = "Payment Point"
        Me.PaymentPointToolStripMenuItem1.Visible = False
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(148, 6)
        '
        'AccessGroupToolStripMenuItem
        '
        Me.AccessGroupToolStripMenuItem.Name = "AccessGroupToolStripMenuItem"
        Me.AccessGroupToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.AccessGroupToolStripMenuItem.Text = "Access Group"
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(148, 6)
        '
        'BankToolStripMenuItem
        '
        Me.BankToolStripMenuItem.Name = "BankToolStripMenuItem"
        Me.BankToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.BankToolStripMenuItem.Text = "Bank"
        '
        'SupplierToolStripMenuItem
        '
        Me.SupplierToolStripMenuItem.Name = "SupplierToolStripMenuItem"
        Me.SupplierToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SupplierToolStripMenuItem.Text = "Supplier"
        '
        'CustomerToolStripMenuItem
        '
        Me.CustomerToolStripMenuItem.Name = "CustomerToolStripMenuItem"
        Me.CustomerToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CustomerToolStripMenuItem.Text = "Customer"
        '
        'SalesmanToolStripMenuItem
        '
        Me.SalesmanToolStripMenuItem.Name = "SalesmanToolStripMenuItem"
        Me.SalesmanToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SalesmanToolStripMenuItem.Text = "Salesman"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(148, 6)
        '
        'OptionSettingToolStripMenuItem
        '
        Me.OptionSettingToolStripMenuItem.Name = "OptionSettingToolStripMenuItem"
        Me.OptionSettingToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.OptionSettingToolStripMenuItem.Text = "Option Setting"
        '
        'StoreToolStripMenuItem
        '
        Me.StoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POSToolStripMenuItem, Me.SetoranToolStripMenuItem, Me.PickUpToolStripMenuItem, Me.StandardDisplayToolStripMenuItem, Me.PrintPriceTagToolStripMenuItem, Me.ClosingToolStripMenuItem, Me.AttendanceToolStripMenuItem, Me.PaymentPointToolStripMenuItem})
        Me.StoreToolStripMenuItem.Name = "StoreToolStripMenuItem"
        Me.StoreToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.StoreToolStripMenuItem.Text = "Store"
        '
        'POSToolStripMenuItem
        '
        Me.POSToolStripMenuItem.Name = "POSToolStripMenuItem"
        Me.POSToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.POSToolStripMenuItem.Text = "POS"
        '
        'SetoranToolStripMenuItem
        '
        Me.SetoranToolStripMenuItem.Name = "SetoranToolStripMenuItem"
        Me.SetoranToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.SetoranToolStripMenuItem.Text = "Setoran"
        '
        'PickUpToolStripMenuItem
        '
        Me.PickUpToolStripMenuItem.Name = "PickUpToolStripMenuItem"
        Me.PickUpToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PickUpToolStripMenuItem.Text = "Pick Up"
        '
        'StandardDisplayToolStripMenuItem
        '
        Me.StandardDisplayToolStripMenuItem.Name = "StandardDisplayToolStripMenuItem"
        Me.StandardDisplayToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.StandardDisplayToolStripMenuItem.Text = "Standard Display"
        '
        'PrintPriceTagToolStripMenuItem
        '
        Me.PrintPriceTagToolStripMenuItem.Name = "PrintPriceTagToolStripMenuItem"
        Me.PrintPriceTagToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PrintPriceTagToolStripMenuItem.Text = "Print Price Tag"
        '
        'ClosingToolStripMenuItem
        '
        Me.ClosingToolStripMenuItem.Name = "ClosingToolStripMenuItem"
        Me.ClosingToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ClosingToolStripMenuItem.Text = "Closing"
        '
        'AttendanceToolStripMenuItem
        '
        Me.AttendanceToolStripMenuItem.Name = "AttendanceToolStripMenuItem"
        Me.AttendanceToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AttendanceToolStripMenuItem.Text = "Attendance"
        '
        'PaymentPointToolStripMenuItem
        '
        Me.PaymentPointToolStripMenuItem.Name = "PaymentPointToolStripMenuItem"
        Me.PaymentPointToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PaymentPointToolStripMenuItem.Text = "Payment Point"
        Me.PaymentPointToolStripMenuItem.Visible = False
        '
        'TransactionToolStripMenuItem
        '
        Me.TransactionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.POToolStripMenuItem, Me.GoodsReceiveToolStripMenuItem, Me.GoodsReceiveNoPOToolStripMenuItem, Me.PurchaseReturnToolStripMenuItem, Me.PurchaseInvoiceToolStripMenuItem, Me.DebitNoteToolStripMenuItem, Me.ToolStripSeparator1, Me.SOToolStripMenuItem, Me.DeliveryOrderToolStripMenuItem, Me.SalesReturnToolStripMenuItem, Me.SalesInvoiceToolStripMenuItem, Me.CreditNoteToolStripMenuItem, Me.ToolStripSeparator2, Me.ClosingPeriodToolStripMenuItem, Me.WasteToolStripMenuItem, Me.TransferSendToolStripMenuItem, Me.TransferReceiveToolStripMenuItem, Me.TransferViewToolStripMenuItem, Me.OwnUseToolStripMenuItem, Me.RequestItemToolStripMenuItem, Me.ProductionToolStripMenuItem, Me.NotaRetur, Me.ReconcileToolStripMenuItem, Me.CanvassingToolStripMenuItem})
        Me.TransactionToolStripMenuItem.Name = "TransactionToolStripMenuItem"
        Me.TransactionToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.TransactionToolStripMenuItem.Text = "Transaction"
        '
        'POToolStripMenuItem
        '
        Me.POToolStripMenuItem.Name = "POToolStripMenuItem"
        Me.POToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.POToolStripMenuItem.Text = "PO"
        '
        'GoodsReceiveToolStripMenuItem
        '
        Me.GoodsReceiveToolStripMenuItem.Name = "GoodsReceiveToolStripMenuItem"
        Me.GoodsReceiveToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.GoodsReceiveToolStripMenuItem.Text = "Goods Receive"
        '
        'GoodsReceiveNoPOToolStripMenuItem
        '
        Me.GoodsReceiveNoPOToolStripMenuItem.Name = "GoodsReceiveNoPOToolStripMenuItem"
        Me.GoodsReceiveNoPOToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.GoodsReceiveNoPOToolStripMenuItem.Text = "Goods Receive No PO"
        '
        'PurchaseReturnToolStripMenuItem
        '
        Me.PurchaseReturnToolStripMenuItem.Name = "PurchaseReturnToolStripMenuItem"
        Me.PurchaseReturnToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PurchaseReturnToolStripMenuItem.Text = "Purchase Return"
        '
        'PurchaseInvoiceToolStripMenuItem
        '
        Me.PurchaseInvoiceToolStripMenuItem.Name = "PurchaseInvoiceToolStripMenuItem"
        Me.PurchaseInvoiceToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.PurchaseInvoiceToolStripMenuItem.Text = "Purchase Invoice"
        '
        'DebitNoteToolStripMenuItem
        '
        Me.DebitNoteToolStripMenuItem.Name = "DebitNoteToolStripMenuItem"
        Me.DebitNoteToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.DebitNoteToolStripMenuItem.Text = "Debit Note"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(186, 6)
        '
        'SOToolStripMenuItem
        '
        Me.SOToolStripMenuItem.Name = "SOToolStripMenuItem"
        Me.SOToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SOToolStripMenuItem.Text = "SO"
        '
        'DeliveryOrderToolStripMenuItem
        '
        Me.DeliveryOrderToolStripMenuItem.Name = "DeliveryOrderToolStripMenuItem"
        Me.DeliveryOrderToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.DeliveryOrderToolStripMenuItem.Text = "Delivery Order"
        '
        'SalesReturnToolStripMenuItem
        '
        Me.SalesReturnToolStripMenuItem.Name = "SalesReturnToolStripMenuItem"
        Me.SalesReturnToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SalesReturnToolStripMenuItem.Text = "Sales Return"
        '
        'SalesInvoiceToolStripMenuItem
        '
        Me.SalesInvoiceToolStripMenuItem.Name = "SalesInvoiceToolStripMenuItem"
        Me.SalesInvoiceToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.SalesInvoiceToolStripMenuItem.Text = "Sales Invoice"
        '
        'CreditNoteToolStripMenuItem
        '
        Me.CreditNoteToolStripMenuItem.Name = "CreditNoteToolStripMenuItem"
        Me.CreditNoteToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CreditNoteToolStripMenuItem.Text = "Credit Note"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'ClosingPeriodToolStripMenuItem
        '
        Me.ClosingPeriodToolStripMenuItem.Name = "ClosingPeriodToolStripMenuItem"
        Me.ClosingPeriodToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ClosingPeriodToolStripMenuItem.Text = "Closing Period"
        '
        'WasteToolStripMenuItem
        '
        Me.WasteToolStripMenuItem.Name = "WasteToolStripMenuItem"
        Me.WasteToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.WasteToolStripMenuItem.Text = "Waste"
        '
        'TransferSendToolStripMenuItem
        '
        Me.TransferSendToolStripMenuItem.Name = "TransferSendToolStripMenuItem"
        Me.TransferSendToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TransferSendToolStripMenuItem.Text = "Transfer Send"
        '
        'TransferReceiveToolStripMenuItem
        '
        Me.TransferReceiveToolStripMenuItem.Name = "TransferReceiveToolStripMenuItem"
        Me.TransferReceiveToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TransferReceiveToolStripMenuItem.Text = "Transfer Receive"
        '
        'TransferViewToolStripMenuItem
        '
        Me.TransferViewToolStripMenuItem.Name = "TransferViewToolStripMenuItem"
        Me.TransferViewToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.TransferViewToolStripMenuItem.Text = "Transfer View"
        '
        'OwnUseToolStripMenuItem
        '
        Me.OwnUseToolStripMenuItem.Name = "OwnUseToolStripMenuItem"
        Me.OwnUseToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.OwnUseToolStripMenuItem.Text = "Own Use"
        '
        'RequestItemToolStripMenuItem
        '
        Me.RequestItemToolStripMenuItem.Name = "RequestItemToolStripMenuItem"
        Me.RequestItemToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.RequestItemToolStripMenuItem.Text = "Request Item"
        '
        'ProductionToolStripMenuItem
        '
        Me.ProductionToolStripMenuItem.Name = "ProductionToolStripMenuItem"
        Me.ProductionToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ProductionToolStripMenuItem.Text = "Production"
        '
        'NotaRetur
        '
        Me.NotaRetur.Name = "NotaRetur"
        Me.NotaRetur.Size = New System.Drawing.Size(189, 22)
        Me.NotaRetur.Text = "Nota Retur"
        '
        'ReconcileToolStripMenuItem
        '
        Me.ReconcileToolStripMenuItem.Name = "ReconcileToolStripMenuItem"
        Me.ReconcileToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.ReconcileToolStripMenuItem.Text = "Reconcile"
        '
        'CanvassingToolStripMenuItem
        '
        Me.CanvassingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CanvassingReceiveToolStripMenuItem, Me.CanvassingApprovalToolStripMenuItem, Me.CanvassingLoadToolStripMenuItem})
        Me.CanvassingToolStripMenuItem.Name = "CanvassingToolStripMenuItem"
        Me.CanvassingToolStripMenuItem.Size = New System.Drawing.Size(189, 22)
        Me.CanvassingToolStripMenuItem.Text = "Canvassing"
        '
        'CanvassingReceiveToolStripMenuItem
        '
        Me.CanvassingReceiveToolStripMenuItem.Name = "CanvassingReceiveToolStripMenuItem"
        Me.CanvassingReceiveToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CanvassingReceiveToolStripMenuItem.Text = "Canvassing Receive"
        '
        'CanvassingApprovalToolStripMenuItem
        '
        Me.CanvassingApprovalToolStripMenuItem.Name = "CanvassingApprovalToolStripMenuItem"
        Me.CanvassingApprovalToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CanvassingApprovalToolStripMenuItem.Text = "Canvassing Approval"
        '
        'CanvassingLoadToolStripMenuItem
        '
        Me.CanvassingLoadToolStripMenuItem.Name = "CanvassingLoadToolStripMenuItem"
        Me.CanvassingLoadToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CanvassingLoadToolStripMenuItem.Text = "Canvassing Load"
        '
        'ReportToolStripMenuItem
        '
        Me.ReportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesToolStripMenuItem, Me.PurchasingToolStripMenuItem, Me.InventoryToolStripMenuItem1, Me.OtherToolStripMenuItem, Me.WasteToolStripMenuItem1, Me.SalesMarginToolStripMenuItem, Me.ToolStripMenuItem1, Me.COGSDiscountTaxToolStripMenuItem, Me.StockTransfersToolStripMenuItem, Me.SalesOrdersToolStripMenuItem, Me.LossesToolStripMenuItem, Me.InventoryToolStripMenuItem, Me.AnalisaHargaJualBeliToolStripMenuItem, Me.AbsensiToolStripMenuItem, Me.MonitorUpdateToolStripMenuItem})
        Me.ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        Me.ReportToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.ReportToolStripMenuItem.Text = "Report"
        '
        'SalesToolStripMenuItem
        '
        Me.SalesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SalesPOSSummaryToolStripMenuItem, Me.SalesPOSSummary2ToolStripMenuItem, Me.SalesPOSDetailToolStripMenuItem, Me.SalesPOSMonthlySummaryToolStripMenuItem, Me.SalesPOSByUserDetailToolStripMenuItem, Me.SalesPOSPerItemToolStripMenuItem, Me.SalesPOSPerItemCategoryToolStripMenuItem, Me.ToolStripMenuItem2, Me.DailySalesToolStripMenuItem, Me.SalesPOSSummaryPerCategoryToolStripMenuItem, Me.SalesByItemCategoryToolStripMenuItem, Me.ToolStripMenuItem7})
        Me.SalesToolStripMenuItem.Name = "SalesToolStripMenuItem"
        Me.SalesToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SalesToolStripMenuItem.Text = "Sales"
        '
        'SalesPOSSummaryToolStripMenuItem
        '
        Me.SalesPOSSummaryToolStripMenuItem.Name = "SalesPOSSummaryToolStripMenuItem"
        Me.SalesPOSSummaryToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSSummaryToolStripMenuItem.Text = "Sales POS Summary 1"
        '
        'SalesPOSSummary2ToolStripMenuItem
        '
        Me.SalesPOSSummary2ToolStripMenuItem.Name = "SalesPOSSummary2ToolStripMenuItem"
        Me.SalesPOSSummary2ToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSSummary2ToolStripMenuItem.Text = "Sales POS Summary 2"
        '
        'SalesPOSDetailToolStripMenuItem
        '
        Me.SalesPOSDetailToolStripMenuItem.Name = "SalesPOSDetailToolStripMenuItem"
        Me.SalesPOSDetailToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSDetailToolStripMenuItem.Text = "Sales POS Detail"
        '
        'SalesPOSMonthlySummaryToolStripMenuItem
        '
        Me.SalesPOSMonthlySummaryToolStripMenuItem.Name = "SalesPOSMonthlySummaryToolStripMenuItem"
        Me.SalesPOSMonthlySummaryToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSMonthlySummaryToolStripMenuItem.Text = "Sales POS Monthly Summary"
        '
        'SalesPOSByUserDetailToolStripMenuItem
        '
        Me.SalesPOSByUserDetailToolStripMenuItem.Name = "SalesPOSByUserDetailToolStripMenuItem"
        Me.SalesPOSByUserDetailToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSByUserDetailToolStripMenuItem.Text = "Sales POS by User Detail"
        '
        'SalesPOSPerItemToolStripMenuItem
        '
        Me.SalesPOSPerItemToolStripMenuItem.Name = "SalesPOSPerItemToolStripMenuItem"
        Me.SalesPOSPerItemToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSPerItemToolStripMenuItem.Text = "Sales POS per Item"
        '
        'SalesPOSPerItemCategoryToolStripMenuItem
        '
        Me.SalesPOSPerItemCategoryToolStripMenuItem.Name = "SalesPOSPerItemCategoryToolStripMenuItem"
        Me.SalesPOSPerItemCategoryToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSPerItemCategoryToolStripMenuItem.Text = "Sales POS per Item Category"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(247, 6)
        '
        'DailySalesToolStripMenuItem
        '
        Me.DailySalesToolStripMenuItem.Name = "DailySalesToolStripMenuItem"
        Me.DailySalesToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.DailySalesToolStripMenuItem.Text = "Sales POS Daily"
        '
        'SalesPOSSummaryPerCategoryToolStripMenuItem
        '
        Me.SalesPOSSummaryPerCategoryToolStripMenuItem.Name = "SalesPOSSummaryPerCategoryToolStripMenuItem"
        Me.SalesPOSSummaryPerCategoryToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesPOSSummaryPerCategoryToolStripMenuItem.Text = "Sales POS Summary per Category"
        '
        'SalesByItemCategoryToolStripMenuItem
        '
        Me.SalesByItemCategoryToolStripMenuItem.Name = "SalesByItemCategoryToolStripMenuItem"
        Me.SalesByItemCategoryToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SalesByItemCategoryToolStripMenuItem.Text = "Sales POS by Item Category"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(247, 6)
        '
        'PurchasingToolStripMenuItem
        '
        Me.PurchasingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ServicesLevelSummaryToolStripMenuItem, Me.ServicesLevelDetailToolStripMenuItem, Me.ToolStripMenuItem5})
        Me.PurchasingToolStripMenuItem.Name = "PurchasingToolStripMenuItem"
        Me.PurchasingToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.PurchasingToolStripMenuItem.Text = "Purchasing"
        '
        'ServicesLevelSummaryToolStripMenuItem
        '
        Me.ServicesLevelSummaryToolStripMenuItem.Name = "ServicesLevelSummaryToolStripMenuItem"
        Me.ServicesLevelSummaryToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ServicesLevelSummaryToolStripMenuItem.Text = "Service Level Supplier Summary"
        '
        'ServicesLevelDetailToolStripMenuItem
        '
        Me.ServicesLevelDetailToolStripMenuItem.Name = "ServicesLevelDetailToolStripMenuItem"
        Me.ServicesLevelDetailToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ServicesLevelDetailToolStripMenuItem.Text = "Service Level Supplier Detail"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(238, 6)
        '
        'InventoryToolStripMenuItem1
        '
        Me.InventoryToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StockCardToolStripMenuItem, Me.StockOnHandDisplayToolStripMenuItem, Me.ToolStripMenuItem6, Me.StockOnHandToolStripMenuItem, Me.StockOnHandPBToolStripMenuItem, Me.StockCoverDay2ToolStripMenuItem, Me.StockCoverDay1ToolStripMenuItem, Me.StockCoverDay3ToolStripMenuItem, Me.ItemFastAndSlowMovingToolStripMenuItem, Me.ToolStripMenuItem3, Me.RptReconcileToolStripMenuItem, Me.OutOfStockToolStripMenuItem})
        Me.InventoryToolStripMenuItem1.Name = "InventoryToolStripMenuItem1"
        Me.InventoryToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.InventoryToolStripMenuItem1.Text = "Inventory"
        '
        'StockCardToolStripMenuItem
        '
        Me.StockCardToolStripMenuItem.Name = "StockCardToolStripMenuItem"
        Me.StockCardToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockCardToolStripMenuItem.Text = "Stock Card"
        '
        'StockOnHandDisplayToolStripMenuItem
        '
        Me.StockOnHandDisplayToolStripMenuItem.Name = "StockOnHandDisplayToolStripMenuItem"
        Me.StockOnHandDisplayToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockOnHandDisplayToolStripMenuItem.Text = "Stock On Hand Display"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(234, 6)
        '
        'StockOnHandToolStripMenuItem
        '
        Me.StockOnHandToolStripMenuItem.Name = "StockOnHandToolStripMenuItem"
        Me.StockOnHandToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockOnHandToolStripMenuItem.Text = "Stock On Hand Report"
        '
        'StockOnHandPBToolStripMenuItem
        '
        Me.StockOnHandPBToolStripMenuItem.Name = "StockOnHandPBToolStripMenuItem"
        Me.StockOnHandPBToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockOnHandPBToolStripMenuItem.Text = "Stock On Hand And PR"
        '
        'StockCoverDay2ToolStripMenuItem
        '
        Me.StockCoverDay2ToolStripMenuItem.Name = "StockCoverDay2ToolStripMenuItem"
        Me.StockCoverDay2ToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockCoverDay2ToolStripMenuItem.Text = "Stock Cover Day Per Store"
        '
        'StockCoverDay1ToolStripMenuItem
        '
        Me.StockCoverDay1ToolStripMenuItem.Name = "StockCoverDay1ToolStripMenuItem"
        Me.StockCoverDay1ToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockCoverDay1ToolStripMenuItem.Text = "Stock Cover Day Per Item"
        '
        'StockCoverDay3ToolStripMenuItem
        '
        Me.StockCoverDay3ToolStripMenuItem.Name = "StockCoverDay3ToolStripMenuItem"
        Me.StockCoverDay3ToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.StockCoverDay3ToolStripMenuItem.Text = "Stock Cover Day Per Item Zone"
        '
        'ItemFastAndSlowMovingToolStripMenuItem
        '
        Me.ItemFastAndSlowMovingToolStripMenuItem.Name = "ItemFastAndSlowMovingToolStripMenuItem"
        Me.ItemFastAndSlowMovingToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ItemFastAndSlowMovingToolStripMenuItem.Text = "Item Fast and Slow Moving"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(234, 6)
        '
        'RptReconcileToolStripMenuItem
        '
        Me.RptReconcileToolStripMenuItem.Name = "RptReconcileToolStripMenuItem"
        Me.RptReconcileToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.RptReconcileToolStripMenuItem.Text = "Reconcile"
        '
        'OtherToolStripMenuItem
        '
        Me.OtherToolStripMenuItem.Name = "OtherToolStripMenuItem"
        Me.OtherToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.OtherToolStripMenuItem.Text = "Other"
        '
        'WasteToolStripMenuItem1
        '
        Me.WasteToolStripMenuItem1.Name = "WasteToolStripMenuItem1"
        Me.WasteToolStripMenuItem1.Size = New System.Drawing.Size(195, 22)
        Me.WasteToolStripMenuItem1.Text = "Waste"
        '
        'SalesMarginToolStripMenuItem
        '
        Me.SalesMarginToolStripMenuItem.Name = "SalesMarginToolStripMenuItem"
        Me.SalesMarginToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SalesMarginToolStripMenuItem.Text = "Sales Margin"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(192, 6)
        '
        'COGSDiscountTaxToolStripMenuItem
        '
        Me.COGSDiscountTaxToolStripMenuItem.Name = "COGSDiscountTaxToolStripMenuItem"
        Me.COGSDiscountTaxToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.COGSDiscountTaxToolStripMenuItem.Text = "COGS, Discount, VAT"
        Me.COGSDiscountTaxToolStripMenuItem.Visible = False
        '
        'StockTransfersToolStripMenuItem
        '
        Me.StockTransfersToolStripMenuItem.Name = "StockTransfersToolStripMenuItem"
        Me.StockTransfersToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.StockTransfersToolStripMenuItem.Text = "Stock Transfers"
        Me.StockTransfersToolStripMenuItem.Visible = False
        '
        'SalesOrdersToolStripMenuItem
        '
        Me.SalesOrdersToolStripMenuItem.Name = "SalesOrdersToolStripMenuItem"
        Me.SalesOrdersToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.SalesOrdersToolStripMenuItem.Text = "Sales Orders"
        Me.SalesOrdersToolStripMenuItem.Visible = False
        '
        'LossesToolStripMenuItem
        '
        Me.LossesToolStripMenuItem.Name = "LossesToolStripMenuItem"
        Me.LossesToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.LossesToolStripMenuItem.Text = "Losses"
        Me.LossesToolStripMenuItem.Visible = False
        '
        'InventoryToolStripMenuItem
        '
        Me.InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        Me.InventoryToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.InventoryToolStripMenuItem.Text = "Inventory"
        Me.InventoryToolStripMenuItem.Visible = False
        '
        'AnalisaHargaJualBeliToolStripMenuItem
        '
        Me.AnalisaHargaJualBeliToolStripMenuItem.Name = "AnalisaHargaJualBeliToolStripMenuItem"
        Me.AnalisaHargaJualBeliToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.AnalisaHargaJualBeliToolStripMenuItem.Text = "Analisa Harga Jual & Beli"
        Me.AnalisaHargaJualBeliToolStripMenuItem.Visible = False
        '
        'AbsensiToolStripMenuItem
        '
        Me.AbsensiToolStripMenuItem.Name = "AbsensiToolStripMenuItem"
        Me.AbsensiToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.AbsensiToolStripMenuItem.Text = "Absensi"
        Me.AbsensiToolStripMenuItem.Visible = False
        '
        'MonitorUpdateToolStripMenuItem
        '
        Me.MonitorUpdateToolStripMenuItem.Name = "MonitorUpdateToolStripMenuItem"
        Me.MonitorUpdateToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.MonitorUpdateToolStripMenuItem.Text = "Monitor Update"
        Me.MonitorUpdateToolStripMenuItem.Visible = False
        '
        'WindowsToolStripMenuItem
        '
        Me.WindowsToolStripMenuItem.Name = "WindowsToolStripMenuItem"
        Me.WindowsToolStripMenuItem.Size = New System.Drawing.Size(68, 20)
        Me.WindowsToolStripMenuItem.Text = "Windows"
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.Color.WhiteSmoke
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSSlblBranch, Me.TSSlblUser, Me.TSSlblConnect, Me.TSSlblDateTime})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'TSSlblBranch
        '
        Me.TSSlblBranch.AutoSize = False
        Me.TSSlblBranch.Name = "TSSlblBranch"
        Me.TSSlblBranch.Size = New System.Drawing.Size(57, 17)
        Me.TSSlblBranch.Text = "TSSlblBranch"
        Me.TSSlblBranch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TSSlblUser
        '
        Me.TSSlblUser.AutoSize = False
        Me.TSSlblUser.Name = "TSSlblUser"
        Me.TSSlblUser.Size = New System.Drawing.Size(57, 17)
        Me.TSSlblUser.Text = "TSSlblUser"
        '
        'TSSlblConnect
        '
        Me.TSSlblConnect.AutoSize = False
        Me.TSSlblConnect.Name = "TSSlblConnect"
        Me.TSSlblConnect.Size = New System.Drawing.Size(57, 17)
        Me.TSSlblConnect.Text = "TSSlblConnect"
        '
        'TSSlblDateTime
        '
        Me.TSSlblDateTime.AutoSize = False
        Me.TSSlblDateTime.Name = "TSSlblDateTime"
        Me.TSSlblDateTime.Size = New System.Drawing.Size(57, 17)
        Me.TSSlblDateTime.Text = "TSSlblDateTime"
        Me.TSSlblDateTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'OutOfStockToolStripMenuItem
        '
        Me.OutOfStockToolStripMenuItem.Name = "OutOfStockToolStripMenuItem"
        Me.OutOfStockToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.OutOfStockToolStripMenuItem.Text = "Out Of Stock"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MainForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
