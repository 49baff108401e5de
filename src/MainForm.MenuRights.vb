' Builds the main form's menus from the logged-in user's rights. Every fixed menu entry is first
' made visible. After a login, each entry is then hidden unless pc_IsUserValid grants read access
' on the form or report key tied to it. The same pass reads the report list from
' clsReport.GET_REPORT and files each report row under one of five root menus by its ReportOrder
' range. It wires each report's click to one of nine Excel report handlers chosen by ReportGrp,
' then hands the new item to setMenu with the login flag. Any exception stops the pass and is
' shown in a critical message box.
Imports IsmartDev

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Can be called more than once. The reset to visible and the RemoveByKey before each new
    ''' report item keep a later call from inheriting the visibility or duplicate entries left by an
    ''' earlier one. With pi_blnLogin False only the reset runs, so every fixed entry stays visible
    ''' and no report entries are built or refreshed.
    ''' </summary>
    Private Sub InsertMenu(ByVal pi_blnLogin As Boolean)
        Dim ds As DataSet
        Dim clsR As New clsReport
        Dim i As Integer
        ' Reused for every report row; each row gets a new item assigned here, and once added the
        ' item belongs to its root menu's DropDownItems.
        Dim toolstripItemReportGroupLevel4 As ToolStripMenuItem
        ' Points at the parent menu chosen for the current row; it is set afresh at the start of
        ' each loop pass.
        Dim ToolStripROOT As ToolStripMenuItem
        Try
            ' Every fixed entry is reset to visible before any rights check, so an entry hidden
            ' for a previous user does not stay hidden. The login branch below then overrides each
            ' entry it covers, so adding a new entry needs a line here and a matching check there.
            Me.RegionToolStripMenuItem.Visible = True
            Me.SubRegionToolStripMenuItem.Visible = True
            Me.ZoneToolStripMenuItem.Visible = True
            Me.BranchToolStripMenuItem.Visible = True
            Me.StoreToolStripMenuItem1.Visible = True
            Me.WarehouseToolStripMenuItem.Visible = True
            Me.BranchGroupToolStripMenuItem.Visible = True
            Me.BranchCategoryToolStripMenuItem.Visible = True
            Me.ItemCategoryToolStripMenuItem.Visible = True
            Me.ItemGroupToolStripMenuItem.Visible = True
            Me.UOMToolStripMenuItem.Visible = True
            Me.ItemToolStripMenuItem.Visible = True
            Me.IsmartItemToolStripMenuItem.Visible = True
            Me.BOMToolStripMenuItem.Visible = True
            Me.UserToolStripMenuItem.Visible = True
            Me.AccessGroupToolStripMenuItem.Visible = True
            Me.MemberToolStripMenuItem.Visible = True
            Me.MemberGroupToolStripMenuItem.Visible = True
            Me.OptionSettingToolStripMenuItem.Visible = True
            Me.PromoToolStripMenuItem.Visible = True
            Me.SupplierToolStripMenuItem.Visible = True
            Me.BankToolStripMenuItem.Visible = True
            Me.SalesmanToolStripMenuItem.Visible = True
            Me.CustomerToolStripMenuItem.Visible = True
            Me.EDCToolStripMenuItem.Visible = True
            Me.CardTypeToolStripMenuItem.Visible = True
            Me.PriceToolStripMenuItem4.Visible = True
            Me.PriceListToolStripMenuItem.Visible = True
            Me.CouponGroupToolStripMenuItem.Visible = True
            Me.CouponToolStripMenuItem.Visible = True
            Me.POSToolStripMenuItem.Visible = True
            Me.SetoranToolStripMenuItem.Visible = True
            Me.PickUpToolStripMenuItem.Visible = True
            Me.PrintPriceTagToolStripMenuItem.Visible = True
            Me.ClosingToolStripMenuItem.Visible = True
            ' AttendanceToolStripMenuItem is reset here but has no check in the login branch, so
            ' it stays visible whatever the user's rights are.
            Me.AttendanceToolStripMenuItem.Visible = True
            Me.POToolStripMenuItem.Visible = True
            Me.GoodsReceiveToolStripMenuItem.Visible = True
            Me.GoodsReceiveNoPOToolStripMenuItem.Visible = True
            Me.PurchaseReturnToolStripMenuItem.Visible = True
            Me.PurchaseInvoiceToolStripMenuItem.Visible = True
            Me.DebitNoteToolStripMenuItem.Visible = True
            Me.SOToolStripMenuItem.Visible = True
            Me.DeliveryOrderToolStripMenuItem.Visible = True
            Me.SalesReturnToolStripMenuItem.Visible = True
            Me.SalesInvoiceToolStripMenuItem.Visible = True
            Me.CreditNoteToolStripMenuItem.Visible = True
            Me.WasteToolStripMenuItem.Visible = True
            Me.TransferSendToolStripMenuItem.Visible = True
            Me.TransferReceiveToolStripMenuItem.Visible = True
            Me.TransferViewToolStripMenuItem.Visible = True
            Me.OwnUseToolStripMenuItem.Visible = True
            Me.RequestItemToolStripMenuItem.Visible = True
            Me.ProductionToolStripMenuItem.Visible = True
            Me.ReconcileToolStripMenuItem.Visible = True
            Me.CanvassingLoadToolStripMenuItem.Visible = True
            Me.CanvassingApprovalToolStripMenuItem.Visible = True
            Me.CanvassingReceiveToolStripMenuItem.Visible = True
            Me.ClosingPeriodToolStripMenuItem.Visible = True
            Me.NotaRetur.Visible = True

            ' The fixed report entries get the same reset. Below, they are checked against report
            ' keys rather than form names.
            Me.StockOnHandToolStripMenuItem.Visible = True
            Me.StockCardToolStripMenuItem.Visible = True
            Me.StockOnHandDisplayToolStripMenuItem.Visible = True
            Me.SalesPOSSummaryToolStripMenuItem.Visible = True
            Me.SalesPOSSummary2ToolStripMenuItem.Visible = True
            Me.SalesPOSDetailToolStripMenuItem.Visible = True
            Me.SalesPOSMonthlySummaryToolStripMenuItem.Visible = True
            Me.SalesPOSByUserDetailToolStripMenuItem.Visible = True
            Me.SalesPOSPerItemToolStripMenuItem.Visible = True
            Me.ItemFastAndSlowMovingToolStripMenuItem.Visible = True
            Me.SalesPOSPerItemCategoryToolStripMenuItem.Visible = True
            Me.WasteToolStripMenuItem1.Visible = True
            Me.SalesMarginToolStripMenuItem.Visible = True
            Me.DailySalesToolStripMenuItem.Visible = True
            Me.SalesPOSSummaryPerCategoryToolStripMenuItem.Visible = True
            Me.RptReconcileToolStripMenuItem.Visible = True
            Me.COGSDiscountTaxToolStripMenuItem.Visible = True
            Me.StockTransfersToolStripMenuItem.Visible = True
            Me.InventoryToolStripMenuItem.Visible = True
            Me.LossesToolStripMenuItem.Visible = True
            Me.SalesOrdersToolStripMenuItem.Visible = True
            Me.ServicesLevelSummaryToolStripMenuItem.Visible = True
            Me.ServicesLevelDetailToolStripMenuItem.Visible = True

            ' Rights are applied only for a logged-in session. Each check passes G_strUserID, a
            ' key string, ProcessEnum.Enum_Read and False, and the entry is shown only when the
            ' call returns True. Master forms use frmMas_ keys, transactions frmTrn_ or FrmTrn_
            ' keys, and fixed reports short keys such as SalesMargin. The key must match exactly
            ' what is passed here, not the menu item's name.
            If pi_blnLogin = True Then
                ' IIf returns Object, so the Boolean from the check is boxed and converted back on
                ' assignment to Visible. The result is simply whether pc_IsUserValid returned True
                ' for this key.
                Me.RegionToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Region", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SubRegionToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_SubRegion", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ZoneToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Zone", ProcessEnum.Enum_Read, False) = True, True, False)
                ' The Branch parent stays visible when the user can read either the store or the
                ' warehouse branch form. Because this uses Or, both checks always run. For
                ' example, store True and warehouse False leaves Branch visible with only Store
                ' shown under it. The same two keys are checked again on the next two lines for
                ' the child entries.
                If pc_IsUserValid(G_strUserID, "frmMas_BranchST", ProcessEnum.Enum_Read, False) = True Or pc_IsUserValid(G_strUserID, "frmMas_BranchWH", ProcessEnum.Enum_Read, False) = True Then
                    Me.BranchToolStripMenuItem.Visible = True
                Else
                    Me.BranchToolStripMenuItem.Visible = False
                End If
                Me.StoreToolStripMenuItem1.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_BranchST", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.WarehouseToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_BranchWH", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.BranchGroupToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_BranchGroup", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.BranchCategoryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_BranchCategory", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ItemCategoryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_ItemCategory", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ItemGroupToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_ItemGroup", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.UOMToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_UOM", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ItemToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Item", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.IsmartItemToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_IsmartItem", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.BOMToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_BOM", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.UserToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_User", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.AccessGroupToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_AccessGroup", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.MemberToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Member", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.MemberGroupToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_MemberGroup", ProcessEnum.Enum_Read, False) = True, True, False)
                ' Option Setting is gated by the key frmSetting, which has no frmMas_ prefix,
                ' unlike the surrounding master entries.
                Me.OptionSettingToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmSetting", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PromoToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Promo", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SupplierToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Supplier", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.BankToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Bank", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesmanToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Salesman", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CustomerToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Customer", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.EDCToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_EDC", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CardTypeToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_CardType", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PriceToolStripMenuItem4.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Price", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PriceListToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_PriceList", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CouponGroupToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_CouponGroup", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CouponToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmMas_Coupon", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.POSToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_POS", ProcessEnum.Enum_Read, False) = True, True, False)
                ' Setoran and Pick Up share the POSDeposit stem in their keys but are checked
                ' separately, so either can be granted without the other.
                Me.SetoranToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_POSDeposit", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PickUpToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_POSDepositPickUp", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PrintPriceTagToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_PrintPriceTag", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ClosingToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_POS_Closing", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.POToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_PO", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.GoodsReceiveToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_GoodRcv", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.GoodsReceiveNoPOToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_GoodRcvNoPO", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PurchaseReturnToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_PurchReturn", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.PurchaseInvoiceToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_PurchInv", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.DebitNoteToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_DebitNote", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SOToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_SO", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.DeliveryOrderToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_DelOrder", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesReturnToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_SalesReturn", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesInvoiceToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_SalesInv", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CreditNoteToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_CreditNote", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.WasteToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_Waste", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.TransferSendToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_TransferSend", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.TransferReceiveToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_TransferRcv", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.TransferViewToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_TransferView", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.OwnUseToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_OwnUse", ProcessEnum.Enum_Read, False) = True, True, False)
                ' Request Item is gated by the key frmTrn_PB. Menu names and keys do not always
                ' line up, so copy the exact key when editing a check.
                Me.RequestItemToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_PB", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ProductionToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_Production", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ReconcileToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmTrn_Reconcile", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CanvassingLoadToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "FrmTrn_CanvasLoad", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CanvassingApprovalToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "FrmTrn_CanvasApproval", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.CanvassingReceiveToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "FrmTrn_CanvasSend", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.NotaRetur.Visible = IIf(pc_IsUserValid(G_strUserID, "frmNotaRetur", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ClosingPeriodToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "FrmTrn_ClosingPeriodNew", ProcessEnum.Enum_Read, False) = True, True, False)

                ' StockOnHandToolStripMenuItem is checked against StockOnHand, while
                ' StockOnHandDisplayToolStripMenuItem uses frmRpt_StockOnHand. The two can
                ' therefore be granted independently.
                Me.StockOnHandToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "StockOnHand", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.StockCardToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmRpt_StockCard", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.StockOnHandDisplayToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "frmRpt_StockOnHand", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSSummaryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSSummary1", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSSummary2ToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSSummary2", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSDetailToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSDetail", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSMonthlySummaryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSMonthlySummary", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSByUserDetailToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSByUserDetail", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSPerItemToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSPerItem", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ItemFastAndSlowMovingToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "ItemFastSlowMoving", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSPerItemCategoryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesPOSPerCat", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.WasteToolStripMenuItem1.Visible = IIf(pc_IsUserValid(G_strUserID, "Waste", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesMarginToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesMargin", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.DailySalesToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "DailySales", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesPOSSummaryPerCategoryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesSummaryPerCategory", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.RptReconcileToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "Reconcile", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.COGSDiscountTaxToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "COGSDiscVAT", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.StockTransfersToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "StockTransfers", ProcessEnum.Enum_Read, False) = True, True, False)
                ' This is the fixed Inventory report entry. It is distinct from
                ' InventoryToolStripMenuItem1, which serves below as the root for the 3000 to 3999
                ' report band.
                Me.InventoryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "Inventory", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.LossesToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "Losses", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.SalesOrdersToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SalesOrders", ProcessEnum.Enum_Read, False) = True, True, False)
                ' These two report entries are set in the opposite order to the reset block. Each
                ' assignment stands alone, so the order has no effect.
                Me.ServicesLevelDetailToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SLSupplierDetail", ProcessEnum.Enum_Read, False) = True, True, False)
                Me.ServicesLevelSummaryToolStripMenuItem.Visible = IIf(pc_IsUserValid(G_strUserID, "SLSupplier", ProcessEnum.Enum_Read, False) = True, True, False)


                ' GET_REPORT is called with an empty argument and only its first table is used.
                ' Each row supplies ReportOrder, ReportId, ReportName and ReportGrp. These dynamic
                ' entries are built only after login, after all fixed entries have been decided.
                ds = clsR.GET_REPORT("")
                With ds.Tables(0)
                    ' With no rows the loop is skipped, and any report entries added by an earlier
                    ' call are left in their menus untouched.
                    If .Rows.Count > 0 Then
                        For i = 0 To .Rows.Count - 1
                            ' Each row starts from the general Report menu. Only a ReportOrder of
                            ' 1000 or more moves it elsewhere, so values from 0 to 999, and any
                            ' negative value, stay under Report.
                            ToolStripROOT = ReportToolStripMenuItem
                            ' The bands are half-open and a thousand wide: 1000–1999 Sales,
                            ' 2000–2999 Purchasing, 3000–3999 the inventory root, and 4000 and up
                            ' Other. For ReportOrder 2500, this test fails because 2500 is not
                            ' below 2000, the next one passes, and the entry goes under
                            ' Purchasing.
                            If .Rows(i).Item("ReportOrder") >= 1000 And .Rows(i).Item("ReportOrder") < 2000 Then
                                ToolStripROOT = SalesToolStripMenuItem
                            Else
                                If .Rows(i).Item("ReportOrder") >= 2000 And .Rows(i).Item("ReportOrder") < 3000 Then
                                    ToolStripROOT = PurchasingToolStripMenuItem
                                Else
                                    If .Rows(i).Item("ReportOrder") >= 3000 And .Rows(i).Item("ReportOrder") < 4000 Then
                                        ToolStripROOT = InventoryToolStripMenuItem1
                                    Else
                                        ' There is no upper bound here, so 4000, 9500 or any
                                        ' larger ReportOrder lands in Other.
                                        If .Rows(i).Item("ReportOrder") >= 4000 Then
                                            ToolStripROOT = OtherToolStripMenuItem
                                        End If
                                    End If
                                End If
                            End If


                            ' A new item is created for every row. The entry that an earlier call
                            ' added for the same ReportId is removed, so no stale entry stays.
                            ToolStripROOT.DropDownItems.RemoveByKey(.Rows(i).Item("ReportId") & "ToolStripMenuItem")
                            ' A fresh item is created for every row rather than reusing an
                            ' existing one, so text and handlers from an earlier call never carry
                            ' over.
                            toolstripItemReportGroupLevel4 = New Global.System.Windows.Forms.ToolStripMenuItem()

                            ' The name is also the key that RemoveByKey looks up on a later call,
                            ' so both must be built the same way from ReportId. For example,
                            ' ReportId 15 gives 15ToolStripMenuItem. RemoveByKey searches only the
                            ' root chosen for the current row.
                            toolstripItemReportGroupLevel4.Name = .Rows(i).Item("ReportId") & "ToolStripMenuItem"
                            ' ReportName becomes the visible menu text; the row value is converted
                            ' to String on assignment.
                            toolstripItemReportGroupLevel4.Text = .Rows(i).Item("ReportName")

                            ' ReportGrp chooses which of nine Excel report click handlers serves
                            ' the item. A value outside 1 to 9 matches none of these tests, so the
                            ' item is still added but has no Click handler and does nothing when
                            ' clicked.
                            If .Rows(i).Item("ReportGrp") = 1 Then
                                ' Many rows can share one handler. When clicked, the handler's
                                ' sender is this item, whose Name carries the ReportId.
                                AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReportToolStripMenuItem_Click
                            Else
                                If .Rows(i).Item("ReportGrp") = 2 Then
                                    AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport2ToolStripMenuItem_Click
                                Else
                                    If .Rows(i).Item("ReportGrp") = 3 Then
                                        AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport3ToolStripMenuItem_Click
                                    Else
                                        If .Rows(i).Item("ReportGrp") = 4 Then
                                            ' Groups 4 to 9 follow the same pattern; each number
                                            ' maps to its own handler and no value maps to two.
                                            AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport4ToolStripMenuItem_Click
                                        Else
                                            If .Rows(i).Item("ReportGrp") = 5 Then
                                                AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport5ToolStripMenuItem_Click
                                            Else
                                                If .Rows(i).Item("ReportGrp") = 6 Then
                                                    AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport6ToolStripMenuItem_Click
                                                Else
                                                    If .Rows(i).Item("ReportGrp") = 7 Then
                                                        AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport7ToolStripMenuItem_Click
                                                    Else
                                                        If .Rows(i).Item("ReportGrp") = 8 Then
                                                            AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport8ToolStripMenuItem_Click
                                                        Else
                                                            If .Rows(i).Item("ReportGrp") = 9 Then
                                                                AddHandler toolstripItemReportGroupLevel4.Click, AddressOf Me.ExcelReport9ToolStripMenuItem_Click
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                            ' Add appends at the end. Entries therefore appear in the order of the
                            ' table rows, not sorted by ReportOrder within a root, and a replaced
                            ' entry moves to the end of its menu.
                            ToolStripROOT.DropDownItems.Add(toolstripItemReportGroupLevel4)
                            ' setMenu runs once per row, after the item is already in the menu
                            ' tree, and receives the same login flag this method was given.
                            setMenu(toolstripItemReportGroupLevel4, pi_blnLogin)
                        Next

                    End If
                End With
            End If
        Catch ex As Exception
            ' Any failure ends the method here, including one partway through the report loop.
            ' Entries handled before the error stay in place, and the remaining checks or rows are
            ' not processed. The user sees only the exception message in a critical box titled
            ' ERROR.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
