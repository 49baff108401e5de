' Rewrites a saved purchase invoice and its links to goods receipts and purchase returns as one
' SQL batch, built as text and executed once at the end. The header update comes first, then the
' old receipt and return flags are cleared and the old link rows removed, then the new link and
' detail rows are inserted and their source documents flagged again. The five DataSets are read in
' a fixed order: header, receipts, receipt details, returns, return details, each through its
' first table. Any exception shows a message box and returns False.
Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns the result of da_ExecSQL for the whole batch, or False if building or executing it
    ''' throws. Each DataSet must hold at least one table; every column read below must exist in it,
    ''' or the lookup throws and the error path runs.
    ''' </summary>
    Public Function UPDATE_PINV(ByVal pi_dsData As DataSet, ByVal pi_dsDataGR As DataSet, ByVal pi_dsDataGRDet As DataSet, ByVal pi_dsDataPRet As DataSet, ByVal pi_dsDataPRetDet As DataSet) As Boolean
        Dim strSQL As String

        Dim lcDT As DataTable
        Dim lnRow As Integer

        Try
            ' The batch starts empty so the IIf checks further down can tell whether a delimiter
            ' is needed before the next statement.
            strSQL = ""
            lcDT = pi_dsData.Tables(0)
            ' The header is the first row of the first table; any further rows are ignored. With
            ' no header row, no update, flag reset or link deletion is queued, and the batch holds
            ' only the inserts below.
            If lcDT.Rows.Count > 0 Then
                ' Every column value passes through pc_StrToSQL before it is joined into the
                ' statement text. The clause ends with ", " because both branches below always
                ' append at least UpdateUser and UpdateDate, which close the SET list.
                strSQL = "UPDATE T_PInv SET " & _
                         "PInvDate=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvDate")) & ", " & _
                         "SupplierID=" & pc_StrToSQL(lcDT.Rows(0).Item("SupplierID")) & ", " & _
                         "SupplierName=" & pc_StrToSQL(lcDT.Rows(0).Item("SupplierName")) & ", " & _
                         "BranchID=" & pc_StrToSQL(lcDT.Rows(0).Item("BranchID")) & ", " & _
                         "BranchName=" & pc_StrToSQL(lcDT.Rows(0).Item("BranchName")) & ", " & _
                         "NoInvSupplier1=" & pc_StrToSQL(lcDT.Rows(0).Item("NoInvSupplier1")) & ", " & _
                         "NoInvTax=" & pc_StrToSQL(lcDT.Rows(0).Item("NoInvTax")) & ", " & _
                         "TermOfPayment=" & pc_StrToSQL(lcDT.Rows(0).Item("TermOfPayment")) & ", " & _
                         "TotalTransactionGR=" & pc_StrToSQL(lcDT.Rows(0).Item("TotalTransactionGR")) & ", " & _
                         "TotalTransactionPRet=" & pc_StrToSQL(lcDT.Rows(0).Item("TotalTransactionPRet")) & ", " & _
                         "DiscRate=" & pc_StrToSQL(lcDT.Rows(0).Item("DiscRate")) & ", " & _
                         "DiscAmount=" & pc_StrToSQL(lcDT.Rows(0).Item("DiscAmount")) & ", " & _
                         "TaxRate=" & pc_StrToSQL(lcDT.Rows(0).Item("TaxRate")) & ", " & _
                         "TaxAmount=" & pc_StrToSQL(lcDT.Rows(0).Item("TaxAmount")) & ", " & _
                         "PPHRate=" & pc_StrToSQL(lcDT.Rows(0).Item("PPHRate")) & ", " & _
                         "PPHAmount=" & pc_StrToSQL(lcDT.Rows(0).Item("PPHAmount")) & ", " & _
                         "MailerRefNo=" & pc_StrToSQL(lcDT.Rows(0).Item("MailerRefNo")) & ", " & _
                         "MailerBillNo=" & pc_StrToSQL(lcDT.Rows(0).Item("MailerBillNo")) & ", " & _
                         "MailerCharge=" & pc_StrToSQL(lcDT.Rows(0).Item("MailerCharge")) & ", " & _
                         "BankID=" & pc_StrToSQL(lcDT.Rows(0).Item("BankID")) & ", " & _
                         "BankCharge=" & pc_StrToSQL(lcDT.Rows(0).Item("BankCharge")) & ", " & _
                         "FinalAmountPInv=" & pc_StrToSQL(lcDT.Rows(0).Item("FinalAmountPInv")) & ", " & _
                         "FinalAmountDN=" & pc_StrToSQL(lcDT.Rows(0).Item("FinalAmountDN")) & ", " & _
                         "FinalAmount=" & pc_StrToSQL(lcDT.Rows(0).Item("FinalAmount")) & ", " & _
                         "Remark=" & pc_StrToSQL(lcDT.Rows(0).Item("Remark")) & ", " & _
                         "StsPosted=" & pc_StrToSQL(lcDT.Rows(0).Item("StsPosted")) & ", "

                ' Only a header with StsPosted equal to 1 writes PostedUser and PostedDate;
                ' otherwise those columns keep whatever the table already holds.
                If lcDT.Rows(0).Item("StsPosted") = 1 Then
                    strSQL = strSQL & "UpdateUser=" & pc_StrToSQL(lcDT.Rows(0).Item("UpdateUser")) & ", " & _
                             "UpdateDate=" & pc_StrToSQL(lcDT.Rows(0).Item("UpdateDate")) & ", " & _
                             "PostedUser=" & pc_StrToSQL(lcDT.Rows(0).Item("PostedUser")) & ", " & _
                             "PostedDate=" & pc_StrToSQL(lcDT.Rows(0).Item("PostedDate"))
                Else
                    ' Unposted branch: only the update audit columns are added, so this SET list
                    ' ends without a trailing comma.
                    strSQL = strSQL & "UpdateUser=" & pc_StrToSQL(lcDT.Rows(0).Item("UpdateUser")) & ", " & _
                             "UpdateDate=" & pc_StrToSQL(lcDT.Rows(0).Item("UpdateDate"))
                End If

                ' Every statement for this invoice is keyed on the header's PInvNo, including the
                ' resets and deletes that follow.
                strSQL = strSQL & " WHERE PInvNo=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo"))

                ' Clears StsPInv on every goods receipt currently linked to this invoice, found
                ' through T_PInvGR. This has to run before the link rows are deleted, because the
                ' subquery reads those rows. Example: links A and B are replaced by A and C; this
                ' sets A and B to 0, and the inserts later set A and C to 1, so B ends at 0.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "T_GR" & " SET " & "StsPInv" & "= 0 FROM ( SELECT " & "GRNo" & " FROM " & "T_PInvGR" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo")) & ") AS a" & " WHERE " & "T_GR" & "." & "GRNo" & "=a." & "GRNo"
                ' Same reset for purchase returns, through T_PInvReturn, and likewise placed
                ' before that table's rows are deleted.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "T_PurchaseReturn" & " SET " & "StsPInv" & "= 0 FROM ( SELECT " & "PRetNo" & " FROM " & "T_PInvReturn" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo")) & ") AS a" & " WHERE " & "T_PurchaseReturn" & "." & "PRetNo" & "=a." & "PRetNo"

                ' Removes the old receipt link rows so the inserts below rebuild the full set
                ' rather than adding to it.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PInvGR" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo"))
                ' Receipt detail rows for the invoice are removed as a whole and rebuilt from
                ' pi_dsDataGRDet.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PInvGRDetail" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo"))
                ' Old return link rows are cleared the same way as the receipt links.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PInvReturn" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo"))
                ' Return detail rows are cleared last; after this, nothing for this PInvNo is left
                ' in the four link tables within the batch.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PInvReturnDetail" & " WHERE " & "PInvNo" & "=" & pc_StrToSQL(lcDT.Rows(0).Item("PInvNo"))
            End If
            lcDT = Nothing

            'insert GR
            lcDT = pi_dsDataGR.Tables(0)
            ' An empty receipt table queues nothing here, so the invoice ends with no receipt
            ' links and no receipt re-flagged.
            If lcDT.Rows.Count > 0 Then
                For lnRow = 0 To lcDT.Rows.Count - 1
                    ' Each row's own PInvNo is written, not the header's. The column list and the
                    ' value list must stay in the same order, with eighteen entries each.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PInvGR" & "(" & _
                             "PInvNo" & ", " & _
                             "GRNo" & ", " & _
                             "GRDate" & ", " & _
                             "BranchID" & ", " & _
                             "BranchName" & ", " & _
                             "RefNo" & ", " & _
                             "DeliveryBy" & ", " & _
                             "VehicleNo" & ", " & _
                             "ReceiveBy" & ", " & _
                             "Remark" & ", " & _
                             "StsTaxInclude" & ", " & _
                             "TotalTransaction" & ", " & _
                             "DiscRate" & ", " & _
                             "DiscAmount" & ", " & _
                             "DiscAmount1" & ", " & _
                             "TaxRate" & ", " & _
                             "TaxAmount" & ", " & _
                             "FinalTotal" & _
                         ") VALUES (" & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PInvNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("GRNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("GRDate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("BranchID")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("BranchName")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("RefNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DeliveryBy")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("VehicleNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("ReceiveBy")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Remark")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("StsTaxInclude")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("TotalTransaction")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscRate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscAmount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscAmount1")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("TaxRate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("TaxAmount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("FinalTotal")) & ")"

                    ' Marks the receipt as invoiced again right after its link row, so every
                    ' receipt linked in this batch ends with StsPInv = 1.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "T_GR" & " SET " & "StsPInv" & "= 1 WHERE " & "GRNo" & "=" & pc_StrToSQL(lcDT.Rows(lnRow).Item("GRNo"))
                Next
            End If
            lcDT = Nothing

            'insert GR Detail
            lcDT = pi_dsDataGRDet.Tables(0)
            ' Detail rows are inserted as given. They do not change any flag and are not checked
            ' against the receipt rows above.
            If lcDT.Rows.Count > 0 Then
                For lnRow = 0 To lcDT.Rows.Count - 1
                    ' Eleven columns, matched by position to the eleven values.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PInvGRDetail" & "(" & _
                             "PInvNo" & ", " & _
                             "GRNo" & ", " & _
                             "ItemID" & ", " & _
                             "ItemName" & ", " & _
                             "UOM" & ", " & _
                             "Qty" & ", " & _
                             "Price" & ", " & _
                             "DiscRate1" & ", " & _
                             "DiscRate2" & ", " & _
                             "DiscAmount" & ", " & _
                             "Total" & _
                         ") VALUES (" & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PInvNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("GRNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("ItemID")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("ItemName")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("UOM")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Qty")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Price")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscRate1")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscRate2")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscAmount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Total")) & ")"
                Next
            End If
            lcDT = Nothing

            'insert PRet
            lcDT = pi_dsDataPRet.Tables(0)
            ' Returns follow the same pattern as receipts: a link row per return, then a flag
            ' update.
            If lcDT.Rows.Count > 0 Then
                For lnRow = 0 To lcDT.Rows.Count - 1
                    ' Fifteen columns, matched by position to the fifteen values. GRNo and GRDate
                    ' are copied from the return row itself.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PInvReturn" & "(" & _
                             "PInvNo" & ", " & _
                             "PRetNo" & ", " & _
                             "PRetDate" & ", " & _
                             "BranchID" & ", " & _
                             "BranchName" & ", " & _
                             "GRNo" & ", " & _
                             "GRDate" & ", " & _
                             "Remark" & ", " & _
                             "Amount" & ", " & _
                             "DiscRate" & ", " & _
                             "DiscAmount" & ", " & _
                             "DiscAmount1" & ", " & _
                             "TaxRate" & ", " & _
                             "TaxAmount" & ", " & _
                             "FinalTotal" & _
                         ") VALUES (" & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PInvNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PRetNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PRetDate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("BranchID")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("BranchName")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("GRNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("GRDate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Remark")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Amount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscRate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscAmount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscAmount1")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("TaxRate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("TaxAmount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("FinalTotal")) & ")"

                    ' Sets StsPInv back to 1 for each return linked by this batch, reversing the
                    ' earlier reset for returns that stay on the invoice.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " UPDATE " & "T_PurchaseReturn" & " SET " & "StsPInv" & "= 1 WHERE " & "PRetNo" & "=" & pc_StrToSQL(lcDT.Rows(lnRow).Item("PRetNo"))
                Next
            End If
            lcDT = Nothing

            'insert PRet Detail
            lcDT = pi_dsDataPRetDet.Tables(0)
            ' Return details, like receipt details, are inserted without touching any flag.
            If lcDT.Rows.Count > 0 Then
                For lnRow = 0 To lcDT.Rows.Count - 1
                    ' Ten columns in the same order as the ten values. DiscRate here is a single
                    ' rate, unlike the two rates on receipt details.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PInvReturnDetail" & "(" & _
                             "PInvNo" & ", " & _
                             "PRetNo" & ", " & _
                             "ItemID" & ", " & _
                             "ItemName" & ", " & _
                             "UOM" & ", " & _
                             "Qty" & ", " & _
                             "Price" & ", " & _
                             "DiscRate" & ", " & _
                             "DiscAmount" & ", " & _
                             "Total" & _
                         ") VALUES (" & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PInvNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("PRetNo")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("ItemID")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("ItemName")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("UOM")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Qty")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Price")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscRate")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("DiscAmount")) & ", " & _
                             pc_StrToSQL(lcDT.Rows(lnRow).Item("Total")) & ")"
                Next
            End If
            lcDT = Nothing

            ' Nothing reaches the database before this call. An exception while the text is being
            ' built therefore leaves every table untouched, and the function's result is whatever
            ' da_ExecSQL reports for the combined batch.
            UPDATE_PINV = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors are shown to the user here and not rethrown, so callers only see the False
            ' result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_PINV = False
        End Try
    End Function

End Class
