Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents SalesInvoiceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreditNoteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents WasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferSendToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferReceiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandardDisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OwnUseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RequestItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BankToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesmanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClosingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProductionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReconcileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EDCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CardTypeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WasteToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesMarginToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransferViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IsmartItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoodsReceiveNoPOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChangePasswordToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPriceTagToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AttendanceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents COGSDiscountTaxToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StockTransfersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LossesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesOrdersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SalesPOSSummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesPOSSummary2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesPOSDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesPOSMonthlySummaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SalesPOSByUserDetailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
