' Builds SQL text for purchase orders in T_PO and their lines in T_PODetail, keyed by PONo, and
' hands it to da_ExecSQL so orders can be updated, closed or deleted. Every value is passed
' through pc_StrToSQL before being concatenated into the statement text. When a call needs several
' statements, they are joined with modPublic.SQL_DELI and sent together in a single execution.
' Each method returns a Boolean for success; on an exception it shows a message box and returns
' False rather than rethrowing.
Partial Public Class clsTransaction

#Region "Purchase Order"
    ''' <summary>
    ''' Only the first row of the header table is used. Detail lines are replaced wholesale: the
    ''' existing T_PODetail rows for that PONo are deleted and every row of pi_dsDataDetail is
    ''' inserted again. Callers must therefore pass the complete set of lines, not only the changed
    ''' ones.
    ''' </summary>
    Public Function UPDATE_PO(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim intCtr As Integer

        Try
            'Update Header Information
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    strSQL = "UPDATE T_PO SET " & _
                    "PODate=" & pc_StrToSQL(.Rows(0).Item("PODate")) & ", " & _
                    "ExpDate=" & pc_StrToSQL(.Rows(0).Item("ExpDate")) & ", " & _
                    "DeliveryDate=" & pc_StrToSQL(.Rows(0).Item("DeliveryDate")) & ", " & _
                    "SupplierID=" & pc_StrToSQL(.Rows(0).Item("SupplierID")) & ", " & _
                    "SupplierName=" & pc_StrToSQL(.Rows(0).Item("SupplierName")) & ", " & _
                    "BranchID=" & pc_StrToSQL(.Rows(0).Item("BranchID")) & ", " & _
                    "BranchName=" & pc_StrToSQL(.Rows(0).Item("BranchName")) & ", " & _
                    "DelAddress=" & pc_StrToSQL(.Rows(0).Item("DelAddress")) & ", " & _
                    "StsFreeGoods=" & pc_StrToSQL(.Rows(0).Item("StsFreeGoods")) & ", " & _
                    "StsPartial=" & pc_StrToSQL(.Rows(0).Item("StsPartial")) & ", " & _
                    "Remark=" & pc_StrToSQL(.Rows(0).Item("Remark")) & ", " & _
                    "TotalTransaction=" & pc_StrToSQL(.Rows(0).Item("TotalTransaction")) & ", " & _
                    "DiscRate=" & pc_StrToSQL(.Rows(0).Item("DiscRate")) & ", " & _
                    "DiscAmount=" & pc_StrToSQL(.Rows(0).Item("DiscAmount")) & ", " & _
                    "DiscAmount1=" & pc_StrToSQL(.Rows(0).Item("DiscAmount1")) & ", " & _
                    "TaxRate=" & pc_StrToSQL(.Rows(0).Item("TaxRate")) & ", " & _
                    "TaxAmount=" & pc_StrToSQL(.Rows(0).Item("TaxAmount")) & ", " & _
                    "FinalTotal=" & pc_StrToSQL(.Rows(0).Item("FinalTotal")) & ", " & _
                    "StsPosted=" & pc_StrToSQL(.Rows(0).Item("StsPosted")) & ", " & _
                    ""

                    ' Posting fields are written only when StsPosted is 1. Otherwise only
                    ' UpdateUser and UpdateDate change, so any PostedUser or PostedDate already
                    ' stored stays as it was.
                    If .Rows(0).Item("StsPosted") = 1 Then
                        strSQL &= "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                  "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & ", " & _
                                  "PostedUser=" & pc_StrToSQL(.Rows(0).Item("PostedUser")) & ", " & _
                                  "PostedDate=" & pc_StrToSQL(.Rows(0).Item("PostedDate"))
                    Else
                        strSQL &= "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                  "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate"))
                    End If
                    ' The header UPDATE is limited to the order's own PONo. The delete of its old
                    ' lines is appended next, so the replacement inserts run after it in the same
                    ' batch.
                    strSQL &= " WHERE " & _
                        "PONo=" & pc_StrToSQL(.Rows(0).Item("PONo")) & ""
                    strSQL = strSQL & IIf(strSQL = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PODetail" & " WHERE " & _
                            "PONo" & "=" & pc_StrToSQL(.Rows(0).Item("PONo"))
                End If
            End With

            'Register Detail (1) by one
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For intCtr = 0 To .Rows.Count - 1
                        ' The IIf leaves out the delimiter when the header table had no rows, so
                        ' the batch then starts directly with the first INSERT and no old lines
                        ' are deleted. Each insert takes PONo from its own detail row, not from
                        ' the header row.
                        strSQL = strSQL & IIf(strSQL = "", "", modPublic.SQL_DELI) & " INSERT INTO " & "T_PODetail" & "(" & "PONo" & ", " & "ItemID" & ", " & "ItemName" & ", " & "UOM" & ", " & "Qty" & ", " & "Price" & ", " & "DiscRate1" & ", " & "DiscRate2" & ", " & "DiscAmount" & ", " & "SubTotal" & ") VALUES (" & _
                                pc_StrToSQL(.Rows(intCtr).Item("PONo")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("ItemID")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("ItemName")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("UOM")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("Qty")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("Price")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("DiscRate1")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("DiscRate2")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("DiscAmount")) & ", " & _
                                pc_StrToSQL(.Rows(intCtr).Item("SubTotal")) & ")"
                    Next intCtr
                End If
            End With

            ' The whole batch of update, delete and inserts goes to da_ExecSQL in one call, and
            ' its result becomes the method's return value.
            UPDATE_PO = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_PO = False
        End Try
    End Function
    ''' <summary>
    ''' Closing sets StsActive to 0 and stores the same user and date as both the last-update values
    ''' and the closing values. The date arrives as a string and is quoted by pc_StrToSQL like any
    ''' other value.
    ''' </summary>
    Public Function UPDATE_PO_CLOSE(ByVal pi_strCloseUser As String, ByVal pi_strCloseDate As String, ByVal pi_strPONo As String) As Boolean
        Dim strSQL As String = ""
        Try
            strSQL = "UPDATE T_PO SET StsActive= 0 , " & _
                                     "UpdateUser=" & pc_StrToSQL(pi_strCloseUser) & " , " & _
                                     "UpdateDate=" & pc_StrToSQL(pi_strCloseDate) & " , " & _
                                     "ClosedUser=" & pc_StrToSQL(pi_strCloseUser) & " , " & _
                                     "ClosedDate=" & pc_StrToSQL(pi_strCloseDate) & " " & _
                   "WHERE PONo=" & pc_StrToSQL(pi_strPONo)
            UPDATE_PO_CLOSE = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_PO_CLOSE = False
        End Try
    End Function
    ''' <summary>
    ''' An order whose T_PO row has StsPosted = 1 is refused: the method returns False and nothing
    ''' is deleted. Otherwise the order's detail lines and header row are removed in one execution.
    ''' </summary>
    Public Function DELETE_PO(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Dim rsData As DataSet
        Try

            strSQL = "SELECT * FROM " & "T_PO" & " WHERE " & "PONo" & "=" & pc_StrToSQL(pi_strID) & " AND " & "StsPosted" & "= 1"
            rsData = da_GetDS(strSQL)
            ' A single matching row is enough to block the delete.
            If rsData.Tables(0).Rows.Count > 0 Then
                rsData = Nothing
                'value 1 means Posted
                DELETE_PO = False
                Exit Function
            Else
                rsData = Nothing
            End If

            strSQL = strSQL & IIf(strSQL = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PODetail" & " WHERE " & "PONo" & "=" & pc_StrToSQL(pi_strID)
            ' The header row is deleted after its detail lines within the same batch.
            strSQL = strSQL & IIf(strSQL = "", "", modPublic.SQL_DELI) & "DELETE FROM " & "T_PO" & " WHERE " & "PONo" & "=" & pc_StrToSQL(pi_strID)
            DELETE_PO = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors from the lookup or the delete are reported to the user here, and the method
            ' returns False instead of rethrowing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_PO = False
        End Try
    End Function

#End Region

End Class
