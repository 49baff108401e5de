Imports Microsoft.Office.Interop
Imports System.Data
Imports System.Runtime.InteropServices
Imports System.Environment
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json

Partial Public Class clsTransaction

    ''' <summary>
    ''' Rewrites a saved sales invoice from five DataSets: the header in pi_dsData, the linked
    ''' delivery orders and their item lines, and the linked sales returns and their item lines.
    ''' Only the first table of each DataSet is read. Every statement is gathered into one string
    ''' and run with a single da_ExecSQL call at the end, and the function returns that call's
    ''' result.
    ''' </summary>
    Public Function UPDATE_SINV(ByVal pi_dsData As DataSet, ByVal pi_dsDataDO As DataSet, ByVal pi_dsDataDODet As DataSet, ByVal pi_dsDataPRet As DataSet, ByVal pi_dsDataPRetDet As DataSet) As Boolean
        ' Accumulates the whole batch. Each later statement is appended after SQL_DELI only when
        ' the string is not empty, so the pieces stay separate when they run together.
        Dim v_sql As String = ""
        Try
            With pi_dsData.Tables(0)
                ' Only row 0 of the header table is used, and any extra rows are ignored. With no
                ' rows, no header update, flag reset or delete is built, and the batch holds only
                ' the statements from the tables below.
                If .Rows.Count > 0 Then
                    ' Each value passes through pc_StrToSQL before being concatenated. The column
                    ' list ends with a comma because the audit columns appended next complete the
                    ' SET clause.
                    v_sql = "UPDATE T_SInv SET " & _
                            "SInvDate=" & pc_StrToSQL(.Rows(0).Item("SInvDate")) & ", " & _
                            "DueDate=" & pc_StrToSQL(.Rows(0).Item("DueDate")) & ", " & _
                            "CustomerID=" & pc_StrToSQL(.Rows(0).Item("CustomerID")) & ", " & _
                            "CustomerName=" & pc_StrToSQL(.Rows(0).Item("CustomerName")) & ", " & _
                            "BranchID=" & pc_StrToSQL(.Rows(0).Item("BranchID")) & ", " & _
                            "BranchName=" & pc_StrToSQL(.Rows(0).Item("BranchName")) & ", " & _
                            "TotalTransactionDO=" & pc_StrToSQL(.Rows(0).Item("TotalTransactionDO")) & ", " & _
                            "TotalTransactionSRet=" & pc_StrToSQL(.Rows(0).Item("TotalTransactionSRet")) & ", " & _
                            "DeliveryFee=" & pc_StrToSQL(.Rows(0).Item("DeliveryFee")) & ", " & _
                            "FinalAmountSInv=" & pc_StrToSQL(.Rows(0).Item("FinalAmountSInv")) & ", " & _
                            "FinalAmountCN=" & pc_StrToSQL(.Rows(0).Item("FinalAmountCN")) & ", " & _
                            "FinalAmount=" & pc_StrToSQL(.Rows(0).Item("FinalAmount")) & ", " & _
                            "Remark=" & pc_StrToSQL(.Rows(0).Item("Remark")) & ", " & _
                            "TaxRate=" & pc_StrToSQL(.Rows(0).Item("TaxRate")) & ", " & _
                            "TaxAmount=" & pc_StrToSQL(.Rows(0).Item("TaxAmount")) & ", " & _
                            "StsPosted=" & pc_StrToSQL(.Rows(0).Item("StsPosted")) & ", "
                    ' Item returns Object, so this comparison is resolved at run time. A posted
                    ' invoice (StsPosted = 1) also writes PostedUser and PostedDate. Any other
                    ' value leaves the stored posting columns unchanged.
                    If .Rows(0).Item("StsPosted") = 1 Then
                        v_sql = v_sql & _
                                "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & ", " & _
                                "PostedUser=" & pc_StrToSQL(.Rows(0).Item("PostedUser")) & ", " & _
                                "PostedDate=" & pc_StrToSQL(.Rows(0).Item("PostedDate"))
                    Else
                        v_sql = v_sql & _
                                "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate"))
                    End If
                    ' Every statement keyed on the invoice uses this header SInvNo, so the header
                    ' must carry the number of an existing invoice or nothing is matched.
                    v_sql = v_sql & " WHERE SInvNo=" & pc_StrToSQL(.Rows(0).Item("SInvNo"))

                    ' This must run before the deletes of the link tables. Its subquery reads the
                    ' old links in T_SInvDO to clear StsSInv on each delivery order this invoice
                    ' held, and after the delete there would be nothing left to find. Example: the
                    ' old links are A and B and the new list is B and C. This step sets A and B to
                    ' 0, and the inserts below set B and C to 1, so A ends unmarked and B stays
                    ' marked.
                    v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " UPDATE " & "T_DO" & " SET " & "StsSInv" & "= 0 FROM ( SELECT " & "DONo" & " FROM " & "T_SInvDO" & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(.Rows(0).Item("SInvNo")) & ") AS a" & " WHERE " & "T_DO" & "." & "DONo" & "=a." & "DONo"
                    ' Applies the same reset to sales returns, read from the old links in
                    ' T_SInvReturn, so a return dropped from the invoice ends with StsSInv 0.
                    v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " UPDATE " & "T_SalesReturn" & " SET " & "StsSInv" & "= 0 FROM ( SELECT " & "SRetNo" & " FROM " & "T_SInvReturn" & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(.Rows(0).Item("SInvNo")) & ") AS a" & " WHERE " & "T_SalesReturn" & "." & "SRetNo" & "=a." & "SRetNo"


                    ' The four deletes clear the old links and their detail lines. The inserts
                    ' below then rebuild the invoice's contents from the passed tables instead of
                    ' merging with what was stored.
                    v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " DELETE FROM " & "T_SInvDO" & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(.Rows(0).Item("SInvNo"))
                    v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " DELETE FROM " & "T_SInvDODetail" & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(.Rows(0).Item("SInvNo"))
                    v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " DELETE FROM " & "T_SInvReturn" & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(.Rows(0).Item("SInvNo"))
                    v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " DELETE FROM " & "T_SInvReturnDetail" & " WHERE " & "SInvNo" & "=" & pc_StrToSQL(.Rows(0).Item("SInvNo"))

                End If
            End With

            'INVOICE DO
            With pi_dsDataDO.Tables(0)
                ' An empty delivery-order table leaves the invoice with no linked orders, since
                ' the deletes above have already removed the old ones.
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To .Rows.Count - 1
                        ' Each link row takes SInvNo from its own row, not from the header, so the
                        ' caller must fill it with the header's number for the row to belong to
                        ' this invoice.
                        v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " INSERT INTO " & "T_SInvDO" & "(" & "SInvNo" & ", " & "DONo" & ", " & "DODate" & ", " & "RefNo" & ", " & "DeliveryBy" & ", " & "VehicleNo" & ", " & "Remark" & ", " & "TotalTransaction" & ", " & "DiscRate" & ", " & "DiscAmount" & ", " & "DiscAmount1" & ", " & "TaxRate" & ", " & "TaxAmount" & ", " & "FinalTotal" & ") VALUES (" & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("SInvNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DONo")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DODate")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("RefNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DeliveryBy")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("VehicleNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("Remark")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("TotalTransaction")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DiscRate")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DiscAmount")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DiscAmount1")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("TaxRate")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("TaxAmount")) & ", " & _
                                pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("FinalTotal")) & ")"
                        ' Marks the order as invoiced. Because this follows the earlier reset in
                        ' the same batch, the final flag matches the new link list.
                        v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " UPDATE " & "T_DO" & " SET " & "StsSInv" & "= 1 WHERE " & "DONo" & "=" & pc_StrToSQL(pi_dsDataDO.Tables(0).Rows(i).Item("DONo"))
                    Next

                End If
            End With

            ' Detail lines are inserted after all order links in the batch, and each takes SInvNo
            ' and DONo from its own row.
            With pi_dsDataDODet.Tables(0)
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    ' Detail lines only copy item data and touch no status flag. Their DONo is not
                    ' checked here against the orders inserted above.
                    For i = 0 To .Rows.Count - 1
                        v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " INSERT INTO " & "T_SInvDODetail" & "(" & "SInvNo" & ", " & "DONo" & ", " & "ItemID" & ", " & "ItemName" & ", " & "UOM" & ", " & "Qty" & ", " & "Price" & ", " & "DiscRate1" & ", " & "DiscRate2" & ", " & "DiscAmount" & ", " & "Total" & ") VALUES (" & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("SInvNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("DONo")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("ItemID")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("ItemName")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("UOM")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("Qty")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("Price")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("DiscRate1")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("DiscRate2")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("DiscAmount")) & ", " & _
                                pc_StrToSQL(pi_dsDataDODet.Tables(0).Rows(i).Item("Total")) & ")"
                    Next

                End If
            End With

            'INVOICE RETURN

            With pi_dsDataPRet.Tables(0)
                ' This block mirrors the delivery-order block: it inserts the link row, then flags
                ' the return. An empty table leaves the invoice with no returns.
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To .Rows.Count - 1
                        v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " INSERT INTO " & "T_SInvReturn" & "(" & "SInvNo" & ", " & "SRetNo" & ", " & "SRetDate" & ", " & "DONo" & ", " & "DODate" & ", " & "Remark" & ", " & "Amount" & ", " & "DiscRate" & ", " & "DiscAmount" & ", " & "DiscAmount1" & ", " & "TaxRate" & ", " & "TaxAmount" & ", " & "FinalTotal" & ") VALUES (" & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("SInvNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("SRetNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("SRetDate")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("DONo")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("DODate")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("Remark")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("Amount")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("DiscRate")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("DiscAmount")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("DiscAmount1")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("TaxRate")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("TaxAmount")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("FinalTotal")) & ")"
                        ' Sets StsSInv to 1 for each return kept or added, undoing the earlier
                        ' reset for that return.
                        v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " UPDATE " & "T_SalesReturn" & " SET " & "StsSInv" & "= 1 WHERE " & "SRetNo" & "=" & pc_StrToSQL(pi_dsDataPRet.Tables(0).Rows(i).Item("SRetNo"))
                    Next
                End If
            End With

            ' Return item lines are appended last and, like the other detail rows, take their keys
            ' from their own row.
            With pi_dsDataPRetDet.Tables(0)
                If .Rows.Count > 0 Then
                    Dim i As Integer
                    For i = 0 To .Rows.Count - 1
                        ' Return item lines carry a single DiscRate column, while delivery-order
                        ' lines carry DiscRate1 and DiscRate2.
                        v_sql = v_sql & IIf(v_sql = "", "", SQL_DELI) & " INSERT INTO " & "T_SInvReturnDetail" & "(" & "SInvNo" & ", " & "SRetNo" & ", " & "ItemID" & ", " & "ItemName" & ", " & "UOM" & ", " & "Qty" & ", " & "Price" & ", " & "DiscRate" & ", " & "DiscAmount" & ", " & "Total" & ") VALUES (" & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("SInvNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("SRetNo")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("ItemID")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("ItemName")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("UOM")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("Qty")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("Price")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("DiscRate")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("DiscAmount")) & ", " & _
                                pc_StrToSQL(pi_dsDataPRetDet.Tables(0).Rows(i).Item("Total")) & ")"
                    Next

                End If
            End With

            ' Nothing reaches the database until this call. An exception while the string is being
            ' built skips it entirely.
            UPDATE_SINV = da_ExecSQL(v_sql)

        Catch ex As Exception
            ' Errors are shown to the user here and not rethrown, so callers only see False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_SINV = False
        End Try
    End Function

End Class
