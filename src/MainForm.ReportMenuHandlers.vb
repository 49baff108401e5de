' Routes each main-menu click to a screen or a report, and gates most of them behind a
' read-permission check for the user held in G_strUserID. Transaction and master screens, plus the
' stock card and stock-on-hand displays, open as maximized MDI children of this window. Closing,
' backup, password, printer, attendance, price-tag and all frmRpt_NewReport reports open modally
' instead. Every report handler shares the default instance of frmRpt_NewReport: it checks
' permission under a report key, passes that key, a caption and a number to SetFormReport, and
' shows the dialog only when that call returns True. The ExcelReport handlers have no Handles
' clause and build the report key from the clicked item's name, so one handler can serve many menu
' items.
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With binds to the default instance of frmTrn_SalesReturn, so repeated clicks reach the same
    ''' form object while it is open. pc_IsUserValid is asked for read rights under the form's Name,
    ''' and nothing opens unless it returns True. Setting MdiParent before Show makes the form open
    ''' inside this window rather than as a separate top-level window.
    ''' </summary>
    Private Sub SalesReturnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesReturnToolStripMenuItem.Click
        With frmTrn_SalesReturn
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                ' WindowState is set before MdiParent and Show, so the child appears already
                ' maximized in the MDI client area.
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Uses the same permission-then-MDI-child sequence, keyed on frmTrn_SalesInv's Name. If the
    ''' form is already open, BringToFront raises it above the other children and Show leaves it
    ''' visible.
    ''' </summary>
    Private Sub SalesInvoiceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesInvoiceToolStripMenuItem.Click
        With frmTrn_SalesInv
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Credit notes follow the same pattern, and rights are checked under the credit note form's
    ''' own Name.
    ''' </summary>
    Private Sub CreditNoteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreditNoteToolStripMenuItem.Click
        With frmTrn_CreditNote
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens the waste transaction screen. The Waste report further down is a separate item,
    ''' WasteToolStripMenuItem1, and it goes through frmRpt_NewReport instead.
    ''' </summary>
    Private Sub WasteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WasteToolStripMenuItem.Click
        With frmTrn_Waste
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sending and receiving transfers are two separate forms, so each has its own permission key.
    ''' A user can therefore be allowed to send without being allowed to receive.
    ''' </summary>
    Private Sub TransferSendToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferSendToolStripMenuItem.Click
        With frmTrn_TransferSend
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    Private Sub TransferReceiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferReceiveToolStripMenuItem.Click
        With frmTrn_TransferRcv
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Own-use transactions open as a maximized MDI child once read rights on the form's Name are
    ''' granted.
    ''' </summary>
    Private Sub OwnUseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OwnUseToolStripMenuItem.Click
        With frmTrn_OwnUse
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' The permission key here is the Name of frmTrn_PB, not the menu item's wording.
    ''' </summary>
    Private Sub RequestItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RequestItemToolStripMenuItem.Click
        With frmTrn_PB
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Bank master data opens through the same read check and MDI-child sequence as the transaction
    ''' screens.
    ''' </summary>
    Private Sub BankToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankToolStripMenuItem.Click
        With frmMas_Bank
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Salesman master data also opens as a maximized MDI child after the read check.
    ''' </summary>
    Private Sub SalesmanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesmanToolStripMenuItem.Click
        With frmMas_Salesman
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' This screen is modal. ShowDialog blocks the menu until the closing form is dismissed.
    ''' MdiParent is left unset because WinForms will not display an MDI child as a modal dialog.
    ''' WindowState is not touched, so the form keeps its designed size.
    ''' </summary>
    Private Sub ClosingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClosingToolStripMenuItem.Click
        With frmTrn_POS_Closing
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .BringToFront()
                .ShowDialog()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Customer master data opens under the usual read check on the form's Name.
    ''' </summary>
    Private Sub CustomerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CustomerToolStripMenuItem.Click
        With frmMas_Customer
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Production transactions open as an MDI child after the read check.
    ''' </summary>
    Private Sub ProductionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProductionToolStripMenuItem.Click
        With frmTrn_Production
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens the frmTrn_Reconcile screen. The Reconcile report handled further down is a different
    ''' entry point with its own permission key.
    ''' </summary>
    Private Sub ReconcileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReconcileToolStripMenuItem.Click
        With frmTrn_Reconcile
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' EDC master data opens as a maximized MDI child after the read check.
    ''' </summary>
    Private Sub EDCToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EDCToolStripMenuItem.Click
        With frmMas_EDC
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Card type master data follows the same MDI-child pattern.
    ''' </summary>
    Private Sub CardTypeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CardTypeToolStripMenuItem.Click
        With frmMas_CardType
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Report items check permission under a literal report key rather than a form Name, so rights
    ''' are granted per report even though all reports share one form. SetFormReport receives the
    ''' same key, an empty caption and 0, and the dialog is shown only when it returns True. A form
    ''' closed after ShowDialog is hidden rather than disposed, so the shared instance keeps its
    ''' state and must be reconfigured by SetFormReport on every click.
    ''' </summary>
    Private Sub StockOnHandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockOnHandToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "StockOnHand", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("StockOnHand", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' StockOnHand_PB is a separate key from StockOnHand, so a user may be allowed one stock report
    ''' and refused the other.
    ''' </summary>
    Private Sub StockOnHandPBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockOnHandPBToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "StockOnHand_PB", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("StockOnHand_PB", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The menu item's name has no digit, but the key SalesPOSSummary1 does. The key alone decides
    ''' both the right checked and the report configured.
    ''' </summary>
    Private Sub SalesPOSSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSSummaryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSSummary1", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSSummary1", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' SalesPOSSummary2 is a separate key from SalesPOSSummary1 and needs its own permission.
    ''' </summary>
    Private Sub SalesPOSSummary2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSSummary2ToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSSummary2", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSSummary2", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Each report key is passed twice, once to the permission check and once to SetFormReport.
    ''' Changing one without the other would let a user see a report under another report's right.
    ''' </summary>
    Private Sub SalesPOSDetailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSDetailToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSDetail", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSDetail", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Monthly summary uses key SalesPOSMonthlySummary, with an empty caption and 0 like the other
    ''' fixed reports.
    ''' </summary>
    Private Sub SalesPOSMonthlySummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSMonthlySummaryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSMonthlySummary", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSMonthlySummary", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Per-user detail uses key SalesPOSByUserDetail.
    ''' </summary>
    Private Sub SalesPOSByUserDetailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSByUserDetailToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSByUserDetail", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSByUserDetail", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Per-item sales uses key SalesPOSPerItem.
    ''' </summary>
    Private Sub SalesPOSPerItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSPerItemToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSPerItem", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSPerItem", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The key is ItemFastSlowMoving, which is shorter than the menu item's name. Fixed handlers
    ''' like this one do not derive keys from item names.
    ''' </summary>
    Private Sub ItemFastAndSlowMovingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ItemFastAndSlowMovingToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "ItemFastSlowMoving", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("ItemFastSlowMoving", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The key is the abbreviated SalesPOSPerCat, not the wording of the menu item.
    ''' </summary>
    Private Sub SalesPOSPerItemCategoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSPerItemCategoryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesPOSPerCat", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesPOSPerCat", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' This second waste item opens the Waste report through frmRpt_NewReport. It is unrelated to
    ''' the waste transaction screen opened by WasteToolStripMenuItem.
    ''' </summary>
    Private Sub WasteToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles WasteToolStripMenuItem1.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "Waste", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("Waste", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sales margin uses key SalesMargin with the standard empty caption and 0.
    ''' </summary>
    Private Sub SalesMarginToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesMarginToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesMargin", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesMargin", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The transfer view is a form, not a report key, so it opens as a maximized MDI child under
    ''' its form Name.
    ''' </summary>
    Private Sub TransferViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferViewToolStripMenuItem.Click
        With frmTrn_TransferView
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Opens the frmMas_IsmartItem master screen through the usual read check and MDI-child
    ''' sequence.
    ''' </summary>
    Private Sub IsmartItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IsmartItemToolStripMenuItem.Click
        With frmMas_IsmartItem
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' This handler skips pc_IsUserValid and opens the backup dialog modally whenever the menu item
    ''' is clicked.
    ''' </summary>
    Private Sub BackupDatabaseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BackupDatabaseToolStripMenuItem.Click
        With frmBackupDatabase
            .BringToFront()
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' The password dialog also opens modally without a permission check.
    ''' </summary>
    Private Sub ChangePasswordToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangePasswordToolStripMenuItem.Click
        With frm_ChangePassword
            .BringToFront()
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' This is the only handler wrapped in Try/Catch. An exception from the permission check or
    ''' from the price-tag dialog is shown in a critical message box titled ERROR instead of leaving
    ''' the click event. The permission key is the literal type name rather than .Name.
    ''' </summary>
    Private Sub PrintPriceTagToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPriceTagToolStripMenuItem.Click
        Try
            If pc_IsUserValid(G_strUserID, "frmTrn_PrintPriceTag", ProcessEnum.Enum_Read, True) = True Then
                frmTrn_PrintPriceTag.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Daily sales uses key DailySales with an empty caption and 0.
    ''' </summary>
    Private Sub DailySalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DailySalesToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "DailySales", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("DailySales", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Init is called on every click before ShowDialog. A form closed after ShowDialog is hidden
    ''' rather than disposed, so the same instance returns each time, and Init is the step that runs
    ''' again before each showing. No permission check is made.
    ''' </summary>
    Private Sub AttendanceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AttendanceToolStripMenuItem.Click
        With frm_Attendance
            .Init()
            .BringToFront()
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' The key is COGSDiscVAT, which matches neither the menu item's wording nor its name.
    ''' </summary>
    Private Sub COGSDiscountTaxToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles COGSDiscountTaxToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "COGSDiscVAT", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("COGSDiscVAT", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Stock transfers report uses key StockTransfers.
    ''' </summary>
    Private Sub StockTransfersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockTransfersToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "StockTransfers", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("StockTransfers", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Inventory report uses key Inventory.
    ''' </summary>
    Private Sub InventoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventoryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "Inventory", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("Inventory", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Losses report uses key Losses.
    ''' </summary>
    Private Sub LossesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LossesToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "Losses", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("Losses", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sales orders report uses key SalesOrders.
    ''' </summary>
    Private Sub SalesOrdersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesOrdersToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesOrders", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesOrders", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The key passed here is PoSales, for both the permission check and SetFormReport.
    ''' </summary>
    Private Sub SalesByItemCategoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesByItemCategoryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "PoSales", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("PoSales", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Reconcile here is a report key handled by frmRpt_NewReport. It is separate from the
    ''' frmTrn_Reconcile form opened by ReconcileToolStripMenuItem, so the two rights are granted
    ''' independently.
    ''' </summary>
    Private Sub RptReconcileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RptReconcileToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "Reconcile", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("Reconcile", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Out-of-stock report uses the short key OOS.
    ''' </summary>
    Private Sub OutOfStockToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutOfStockToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "OOS", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("OOS", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Unlike the frmRpt_NewReport reports, this form opens as a maximized MDI child rather than a
    ''' dialog. Its permission key is the literal string frmRpt_StockCard instead of .Name.
    ''' </summary>
    Private Sub StockCardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockCardToolStripMenuItem.Click
        With frmRpt_StockCard
            If pc_IsUserValid(G_strUserID, "frmRpt_StockCard", ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' The stock-on-hand display also opens as an MDI child, checked under the literal
    ''' frmRpt_StockOnHand. It is distinct from the StockOnHand report key used by the modal report.
    ''' </summary>
    Private Sub StockOnHandDisplayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockOnHandDisplayToolStripMenuItem.Click
        With frmRpt_StockOnHand
            If pc_IsUserValid(G_strUserID, "frmRpt_StockOnHand", ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
    ''' <summary>
    ''' Summary per category uses key SalesSummaryPerCategory.
    ''' </summary>
    Private Sub SalesPOSSummaryPerCategoryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalesPOSSummaryPerCategoryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SalesSummaryPerCategory", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SalesSummaryPerCategory", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Printer options open modally with no permission check.
    ''' </summary>
    Private Sub OptionPrinterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OptionPrinterToolStripMenuItem.Click
        With frmPrinter
            .BringToFront()
            .ShowDialog()
        End With
    End Sub
    ''' <summary>
    ''' This handler passes a caption and 1 instead of an empty string and 0. The caption is the
    ''' menu item's own Text, so renaming the item in the designer changes what SetFormReport
    ''' receives. The key SLSupplier is still a literal, unlike the ExcelReport handlers below.
    ''' </summary>
    Private Sub ServicesLevelSummaryToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServicesLevelSummaryToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SLSupplier", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SLSupplier", ServicesLevelSummaryToolStripMenuItem.Text, 1) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Detail variant of the service-level report: key SLSupplierDetail, the item's Text as
    ''' caption, and 1.
    ''' </summary>
    Private Sub ServicesLevelDetailToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServicesLevelDetailToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SLSupplierDetail", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SLSupplierDetail", ServicesLevelDetailToolStripMenuItem.Text, 1) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' The three stock cover day items differ only in key, SCD1 to SCD3, each passed with an empty
    ''' caption and 0.
    ''' </summary>
    Private Sub StockCoverDay1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockCoverDay1ToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SCD1", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SCD1", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    Private Sub StockCoverDay2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockCoverDay2ToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SCD2", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SCD2", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    Private Sub StockCoverDay3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StockCoverDay3ToolStripMenuItem.Click
        With frmRpt_NewReport
            If pc_IsUserValid(G_strUserID, "SCD3", ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport("SCD3", "", 0) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' With no Handles clause, this runs only for menu items attached to it with AddHandler, and
    ''' one handler can serve any number of them. The TypeOf guard returns silently for any other
    ''' sender, so the CType casts below cannot throw InvalidCastException.
    ''' </summary>
    Private Sub ExcelReportToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            ' Every occurrence of ToolStripMenuItem is removed from the item's Name to form the
            ' key. An item named StockAgeToolStripMenuItem yields StockAge, while a name without
            ' that text, such as mnuSales, is used unchanged. The item's Name therefore decides
            ' both the right checked and the report opened.
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                ' The item's Text goes in as the caption and 1 as the number, which is the same
                ' number the service-level items pass.
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 1) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' This matches ExcelReportToolStripMenuItem_Click except that SetFormReport receives 2. Items
    ''' needing that number are attached to this handler instead.
    ''' </summary>
    Private Sub ExcelReport2ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                ' For an item named SalesXToolStripMenuItem with Text Sales X, this calls
                ' SetFormReport("SalesX", "Sales X", 2).
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 2) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same derivation of key and caption as above, with 3 as the number.
    ''' </summary>
    Private Sub ExcelReport3ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 3) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same derivation of key and caption, with 4 as the number.
    ''' </summary>
    Private Sub ExcelReport4ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 4) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same derivation of key and caption, with 5 as the number.
    ''' </summary>
    Private Sub ExcelReport5ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 5) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same derivation of key and caption, with 6 as the number.
    ''' </summary>
    Private Sub ExcelReport6ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 6) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same derivation of key and caption, with 7 as the number.
    ''' </summary>
    Private Sub ExcelReport7ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 7) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' Same derivation of key and caption, with 8 as the number.
    ''' </summary>
    Private Sub ExcelReport8ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 8) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' This handler passes 9. An item named StockAgeToolStripMenuItem with Text Stock Age would be
    ''' checked under StockAge and then call SetFormReport("StockAge", "Stock Age", 9).
    ''' </summary>
    Private Sub ExcelReport9ToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If Not (TypeOf sender Is ToolStripMenuItem) Then Return

        With frmRpt_NewReport
            Dim strReportName As String = CType(sender, ToolStripMenuItem).Name.Replace("ToolStripMenuItem", "")
            If pc_IsUserValid(G_strUserID, strReportName, ProcessEnum.Enum_Read, True) = True Then
                If .SetFormReport(strReportName, CType(sender, ToolStripMenuItem).Text, 9) Then
                    .ShowDialog()
                End If
            End If
        End With
    End Sub
End Class
