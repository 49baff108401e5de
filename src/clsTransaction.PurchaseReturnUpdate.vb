Imports System.Data.SqlClient
Partial Public Class clsTransaction
    ''' <summary>
    ''' Rewrites a purchase return as one SQL batch: header update, delete of all detail lines,
    ''' reinsert of each detail row, then the stock movement statements from INSERT_STOCKMOVEMENT2.
    ''' Only row 0 of the master table is read. Returns the result of da_ExecSQL, or False after
    ''' showing the error in a message box.
    ''' </summary>
    Public Function UPDATE_PRET(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
        Dim ls_Sql As String = ""
        Dim lb_STS As Boolean
        Dim nCtr As Integer
        Try
            Dim DTMaster As DataTable = pi_dsData.Tables(0)
            If DTMaster.Rows.Count > 0 Then
                ' Every header column except PRetNo is overwritten from the master row. PRetNo is
                ' used only as the key.
                ls_Sql = "UPDATE T_PurchaseReturn SET " & _
                "PRetDate=" & pc_StrToSQL(DTMaster.Rows(0)("PRetDate")) & ", " & _
                "SupplierID=" & pc_StrToSQL(DTMaster.Rows(0)("SupplierID")) & ", " & _
                "SupplierName=" & pc_StrToSQL(DTMaster.Rows(0)("SupplierName")) & ", " & _
                "BranchID=" & pc_StrToSQL(DTMaster.Rows(0)("BranchID")) & ", " & _
                "BranchName=" & pc_StrToSQL(DTMaster.Rows(0)("BranchName")) & ", " & _
                "GRNo=" & pc_StrToSQL(DTMaster.Rows(0)("GRNo")) & ", " & _
                "GRDate=" & pc_StrToSQL(DTMaster.Rows(0)("GRDate")) & ", " & _
                "Remark=" & pc_StrToSQL(DTMaster.Rows(0)("Remark")) & ", " & _
                "TotalTransaction=" & pc_StrToSQL(DTMaster.Rows(0)("TotalTransaction")) & ", " & _
                "DiscRate=" & pc_StrToSQL(DTMaster.Rows(0)("DiscRate")) & ", " & _
                "DiscAmount=" & pc_StrToSQL(DTMaster.Rows(0)("DiscAmount")) & ", " & _
                "DiscAmount1=" & pc_StrToSQL(DTMaster.Rows(0)("DiscAmount1")) & ", " & _
                "TaxRate=" & pc_StrToSQL(DTMaster.Rows(0)("TaxRate")) & ", " & _
                "TaxAmount=" & pc_StrToSQL(DTMaster.Rows(0)("TaxAmount")) & ", " & _
                "FinalAmount=" & pc_StrToSQL(DTMaster.Rows(0)("FinalAmount")) & ", " & _
                "StsActive=" & pc_StrToSQL(DTMaster.Rows(0)("StsActive")) & ", " & _
                "StsPosted=" & pc_StrToSQL(DTMaster.Rows(0)("StsPosted")) & ", " & _
                "PostedUser=" & pc_StrToSQL(DTMaster.Rows(0)("PostedUser")) & ", " & _
                "PostedDate=" & pc_StrToSQL(DTMaster.Rows(0)("PostedDate")) & ", " & _
                "UpdateUser=" & pc_StrToSQL(DTMaster.Rows(0)("UpdateUser")) & ", " & _
                "UpdateDate=" & pc_StrToSQL(DTMaster.Rows(0)("UpdateDate")) & ", " & _
                "SlocID=" & pc_StrToSQL(DTMaster.Rows(0)("SlocID"))

                ' The key comes from the same master row, so the update targets the return whose
                ' values were just read.
                ls_Sql = ls_Sql & " WHERE " & _
                "PRetNo=" & pc_StrToSQL(DTMaster.Rows(0)("PRetNo"))

                ' Detail lines are deleted and rebuilt rather than matched one by one, so the
                ' final detail set is exactly the rows in pi_dsDataDetail. If the master table is
                ' empty, this delete and the update are both skipped.
                ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & "DELETE FROM " & "T_PurchaseReturnDetail" & _
                                  " WHERE " & "PRetNo" & "=" & _
                                  pc_StrToSQL(DTMaster.Rows(0)("PRetNo"))

            End If
            DTMaster = Nothing
            ' Detail rows carry their own PRetNo, which is inserted as given and not checked
            ' against the master key.
            Dim DTDetail As DataTable = pi_dsDataDetail.Tables(0)
            If DTDetail.Rows.Count > 0 Then
                For nCtr = 0 To DTDetail.Rows.Count - 1
                    ' The IIf adds SQL_DELI only when text already precedes, so no batch starts
                    ' with a separator. Example: one master row and two detail rows give UPDATE,
                    ' DELETE, INSERT, INSERT, each joined by SQL_DELI.
                    ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & " INSERT INTO " & "T_PurchaseReturnDetail" & "(" & _
                             "PRetNo" & ", " & _
                            "ItemID" & ", " & _
                            "ItemName" & ", " & _
                            "UOM" & ", " & _
                            "Qty" & ", " & _
                            "Price" & ", " & _
                            "DiscRate" & ", " & _
                            "DiscAmount" & ", " & _
                            "DetailAmount" & _
                            ") VALUES (" & pc_StrToSQL(DTDetail.Rows(nCtr)("PRetNo")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("ItemID")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("ItemName")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("UOM")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("Qty")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("Price")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("DiscRate")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("DiscAmount")) & ", " & _
                            pc_StrToSQL(DTDetail.Rows(nCtr)("DetailAmount")) & ")"

                Next
            End If
            DTDetail = Nothing


            ' Stock movement statements go last in the same batch, after the detail rows are
            ' rebuilt, and reach da_ExecSQL in the same single call.
            ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)

            ' All statements go to the database in this one call, so nothing runs until the whole
            ' string is built.
            lb_STS = da_ExecSQL(ls_Sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lb_STS = False
        End Try
        Return lb_STS
    End Function

    ''' <summary>
    ''' Deletes an unposted purchase return with its details and clears the return flag on its goods
    ''' receipt. A posted return makes the method return False without changing anything and without
    ''' a message.
    ''' </summary>
    Public Function DELETE_PRET(ByVal pi_strID As String) As Boolean
        Dim lb_STS As Boolean
        Dim Rs As DataSet
        Dim ls_Sql As String = ""
        Try
            ls_Sql = "SELECT * FROM " & "T_PurchaseReturn" & " WHERE " & "PRetNo" & "=" & pc_StrToSQL(pi_strID) & " AND " & "StsPosted" & "= 1"
            Rs = da_GetDS(ls_Sql)
            ' Any row here means the return is posted, so the method stops before building any
            ' statements.
            If Rs.Tables(0).Rows.Count > 0 Then
                Rs = Nothing
                Return False
            End If
            Rs = Nothing

            ' ls_Sql still holds the posted-check SELECT, so the batch begins with that query plus
            ' SQL_DELI. This reset must come before the header delete, because its subquery reads
            ' GRNo from the T_PurchaseReturn row that the later statement removes.
            ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & " UPDATE " & "T_GR" & _
                            " SET " & "StsPReturn" & "= 0 FROM (SELECT " & "GRNo" & " FROM " & "T_PurchaseReturn" & _
                            " WHERE " & "PRetNo" & "=" & pc_StrToSQL(pi_strID) & _
                            ") AS a" & _
                            " WHERE " & "T_GR" & "." & "GRNo" & "= a." & "GRNo"
            ' Details are removed before the header, keeping the header-after-children order.
            ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & "DELETE FROM " & "T_PurchaseReturnDetail" & " WHERE " & "PRetNo" & "=" & pc_StrToSQL(pi_strID)

            ls_Sql = ls_Sql & IIf(ls_Sql = "", "", SQL_DELI) & "DELETE FROM " & "T_PurchaseReturn" & _
                              " WHERE " & "PRetNo" & "=" & _
                              pc_StrToSQL(pi_strID)


            ' The flag reset and both deletes are sent together in one da_ExecSQL call.
            lb_STS = da_ExecSQL(ls_Sql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lb_STS = False
        End Try
        Return lb_STS
    End Function
End Class
