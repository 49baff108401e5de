Imports QuadeTo.modProcess
Imports QuadeTo.modDataAccess
Partial Public Class clsTransaction
    ''' <summary>
    ''' Saves an edited sales return as one SQL batch and returns the result of da_ExecSQL. Only the
    ''' first header row is used; it updates that header, deletes all its detail rows, inserts one
    ''' row per detail record and finally appends the stock-movement SQL from INSERT_STOCKMOVEMENT2.
    ''' Statements are joined with SQL_DELI and sent in a single call. If the header table has no
    ''' rows, no update or delete is built, but the detail inserts and stock-movement SQL are still
    ''' appended.
    ''' </summary>
    Public Function UPDATE_SRET(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean
        Dim strSQL As String = ""
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    strSQL = "UPDATE T_SalesReturn SET " & _
                             "SRetDate=" & pc_StrToSQL(.Rows(0)("SRetDate")) & ", " & _
                             "CustomerID=" & pc_StrToSQL(.Rows(0)("CustomerID")) & ", " & _
                             "CustomerName=" & pc_StrToSQL(.Rows(0)("CustomerName")) & ", " & _
                             "BranchID=" & pc_StrToSQL(.Rows(0)("BranchID")) & ", " & _
                             "BranchName=" & pc_StrToSQL(.Rows(0)("BranchName")) & ", " & _
                             "DONo=" & pc_StrToSQL(.Rows(0)("DONo")) & ", " & _
                             "DODate=" & pc_StrToSQL(.Rows(0)("DODate")) & ", " & _
                             "Remark=" & pc_StrToSQL(.Rows(0)("Remark")) & ", " & _
                             "TotalTransaction=" & pc_StrToSQL(.Rows(0)("TotalTransaction")) & ", " & _
                             "DiscRate=" & pc_StrToSQL(.Rows(0)("DiscRate")) & ", " & _
                             "DiscAmount=" & pc_StrToSQL(.Rows(0)("DiscAmount")) & ", " & _
                             "DiscAmount1=" & pc_StrToSQL(.Rows(0)("DiscAmount1")) & ", " & _
                             "TaxRate=" & pc_StrToSQL(.Rows(0)("TaxRate")) & ", " & _
                             "TaxAmount=" & pc_StrToSQL(.Rows(0)("TaxAmount")) & ", " & _
                             "FinalAmount=" & pc_StrToSQL(.Rows(0)("FinalAmount")) & ", " & _
                             "StsActive=" & pc_StrToSQL(.Rows(0)("StsActive")) & ", " & _
                             "StsPosted=" & pc_StrToSQL(.Rows(0)("StsPosted")) & ", " & _
                             "PostedUser=" & pc_StrToSQL(.Rows(0)("PostedUser")) & ", " & _
                             "PostedDate=" & pc_StrToSQL(.Rows(0)("PostedDate")) & ", " & _
                             "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                             "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & ", " & _
                             "SlocID=" & pc_StrToSQL(.Rows(0)("SlocID"))

                    ' The header row is matched on SRetNo. SRetNo is not in the SET list, so the
                    ' key of the return never changes here.
                    strSQL = strSQL & " WHERE " & _
                             "SRetNo=" & pc_StrToSQL(.Rows(0)("SRetNo"))

                    ' The existing detail rows are deleted before the inserts below. This makes
                    ' the saved details replace the old ones instead of being added to them.
                    ' Because the UPDATE was just built, strSQL is never empty at this point and
                    ' SQL_DELI is always added.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                                     "DELETE FROM " & _
                                     "T_SalesReturnDetail" & _
                                     " WHERE " & _
                                     "SRetNo" & _
                                     "=" & _
                                     pc_StrToSQL(.Rows(0)("SRetNo"))
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    ' Each detail row gives one INSERT and carries its own SRetNo value. For
                    ' example, a header plus three detail rows builds UPDATE, DELETE and three
                    ' INSERTs, so five statements come before the stock-movement part.
                    For intRow As Integer = 0 To .Rows.Count - 1
                        ' The IIf only matters when the header block was skipped. It stops the
                        ' batch from starting with SQL_DELI.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                                 " INSERT INTO " & _
                                 "T_SalesReturnDetail" & _
                                 "(" & _
                                 "SRetNo" & _
                                 ", " & _
                                 "ItemID" & _
                                 ", " & _
                                 "ItemName" & _
                                 ", " & _
                                 "UOM" & _
                                 ", " & _
                                 "Qty" & _
                                 ", " & _
                                 "Price" & _
                                 ", " & _
                                 "DiscRate" & _
                                 ", " & _
                                 "DiscAmount" & _
                                 ", " & _
                                 "COGS" & _
                                 ", " & _
                                 "DetailAmount" & _
                                 ") VALUES (" & _
                                 pc_StrToSQL(.Rows(intRow)("SRetNo")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("ItemID")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("ItemName")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("UOM")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("Qty")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("Price")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("DiscRate")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("DiscAmount")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("COGS")) & _
                                  ", " & _
                                 pc_StrToSQL(.Rows(intRow)("DetailAmount")) & _
                                 ")"

                    Next
                End If
            End With

            ' The stock-movement statements are appended last, so they run after the detail rows
            ' have been rewritten in the same batch. Both posting DataSets are passed through
            ' unchanged, even when they are Nothing.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)

            ' The whole batch goes to the database in one da_ExecSQL call, and its Boolean result
            ' becomes the return value.
            UPDATE_SRET = da_ExecSQL(strSQL)
        Catch exp As Exception
            ' Exceptions raised while building the SQL are shown to the user and turned into a
            ' False result. One example is the DataRow indexer throwing ArgumentException for a
            ' missing column.
            MsgBox(exp.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_SRET = False
        End Try
    End Function
    ''' <summary>
    ''' Deletes a sales return unless it is posted. It also clears StsSReturn on the linked delivery
    ''' order and removes the detail rows and the header in one batch. It returns False without
    ''' changing anything when the return is posted.
    ''' </summary>
    Public Function DELETE_SRET(ByVal pi_strID As String) As Boolean
        Dim dsData As DataSet
        Dim strSQL As String = ""
        Try
            ' This query only finds the return when StsPosted is 1. An empty result means the
            ' return is unposted or does not exist.
            strSQL = "SELECT * FROM T_SalesReturn WHERE " & _
                         "SRetNo" & _
                         "=" & _
                         pc_StrToSQL(pi_strID) & " AND StsPosted= 1"


            dsData = da_GetDS(strSQL)

            With dsData.Tables(0)
                ' Any matching row means the return is posted, so the function stops before
                ' building any delete statements.
                If .Rows.Count > 0 Then
                    dsData = Nothing
                    DELETE_SRET = False
                    Exit Function
                End If
            End With

            dsData = Nothing

            ' strSQL still holds the SELECT text from above, so the executed batch starts with
            ' that SELECT and then SQL_DELI. This UPDATE reads DONo from T_SalesReturn through a
            ' derived table. It must come before the header is deleted, otherwise there would be
            ' no DONo left to match.
            strSQL = strSQL & _
                     IIf(strSQL = "", "", SQL_DELI) & _
                     " UPDATE " & _
                     "T_DO" & _
                     " SET " & _
                     "StsSReturn" & _
                     "= 0 FROM (SELECT " & _
                     "DONo" & _
                     " FROM " & _
                     "T_SalesReturn" & _
                     " WHERE " & _
                     "SRetNo" & _
                     "=" & _
                     pc_StrToSQL(pi_strID) & _
                     ") AS a" & _
                     " WHERE " & _
                     "T_DO" & _
                     "." & _
                     "DONo" & _
                     "= a." & _
                     "DONo"

            ' Detail rows are removed before their header. Any rule that stops a header from being
            ' deleted while its details exist is satisfied by this order.
            strSQL = strSQL & _
                     IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & _
                     "T_SalesReturnDetail" & _
                     " WHERE " & _
                     "SRetNo" & _
                     "=" & _
                     pc_StrToSQL(pi_strID)
            strSQL = strSQL & _
                     IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & _
                     "T_SalesReturn" & _
                     " WHERE " & _
                     "SRetNo" & _
                     "=" & _
                     pc_StrToSQL(pi_strID)
            ' All the statements run together in one da_ExecSQL call, and its result is returned.
            DELETE_SRET = da_ExecSQL(strSQL)
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_SRET = False
        End Try
    End Function
    ''' <summary>
    ''' Returns sales invoices filtered by optional criteria. Each non-blank argument adds one
    ''' condition, and the conditions are joined with AND. Delivery-order and return links are LEFT
    ''' JOINed so the free-text search can reach their numbers. It returns Nothing on error, so
    ''' callers must check for it.
    ''' </summary>
    Public Function GET_SINV1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strSINVNo As String = "", Optional ByVal pi_strCustomerID As String = "", _
                              Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strCari As String = "", _
                              Optional ByVal pi_strHasCreditNote As String = "", Optional ByVal pi_strStsPosted As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            ' The date defaults are empty strings, which fail IsDate, so no date filter is applied
            ' unless a date is supplied. Two different dates give an inclusive range; for example,
            ' 1 March and 31 March become >= 1 March AND <= 31 March. Equal dates, or a single
            ' date, give an equality test instead.
            If _
                IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then

                    strWhere = "a.SInvDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else

                    strWhere = "a.SInvDate" & ">=" & pc_StrToSQL(pi_dtDate1) & _
                               " AND " & _
                               "a.SInvDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf _
                IsDate(pi_dtDate1) Then
                strWhere = "a.SInvDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf _
                IsDate(pi_dtDate2) Then
                strWhere = "a.SInvDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If
            ' Trim makes an argument that is only whitespace count as absent, the same as an empty
            ' string.
            If Not Trim(pi_strSINVNo) = "" Then
                strWhere = strWhere & _
                    IIf(strWhere = "", "", " AND ") & _
                    "a." & _
                    "SInvNo" & "=" & _
                    pc_StrToSQL(pi_strSINVNo)
            End If
            If Not Trim(pi_strCustomerID) = "" Then
                strWhere = strWhere & _
                    IIf(strWhere = "", "", " AND ") & _
                    "a." & _
                    "CustomerID" & "=" & _
                    pc_StrToSQL(pi_strCustomerID)
            End If
            If Not Trim(pi_strBranchID) = "" Then
                strWhere = strWhere & _
                    IIf(strWhere = "", "", " AND ") & _
                    "a." & _
                    "BranchID" & "=" & _
                    pc_StrToSQL(pi_strBranchID)
            End If

            ' The search term is wrapped as %term% and matched against five columns from all three
            ' tables. For example, A12 becomes the pattern %A12%. The OR list is kept in
            ' parentheses so it combines with the other conditions as a single AND term.
            If Not Trim(pi_strCari) = "" Then

                strWhere = strWhere & _
                        IIf(strWhere = "", "", " AND ") & _
                        "(a." & _
                        "SInvNo" & " LIKE " & _
                        pc_StrToSQL("%" & pi_strCari & "%") & _
                        " OR b." & _
                        "DONo" & " LIKE " & _
                        pc_StrToSQL("%" & pi_strCari & "%") & _
                        " OR c." & _
                        "SRetNo" & " LIKE " & _
                        pc_StrToSQL("%" & pi_strCari & "%") & _
                        " OR a." & _
                        "CustomerName" & " LIKE " & _
                        pc_StrToSQL("%" & pi_strCari & "%") & _
                        " OR a." & _
                        "BranchName" & " LIKE " & _
                        pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If
            ' Only 1 (credit note amount above zero) and 0 (amount exactly zero) add a condition.
            ' Any other non-blank value leaves the result unfiltered on this column.
            If Not Trim(pi_strHasCreditNote) = "" Then
                If Trim(pi_strHasCreditNote) = "1" Then
                    strWhere = strWhere & _
                        IIf(strWhere = "", "", " AND ") & _
                        "a." & _
                        "FinalAmountCN" & ">0"
                End If
                If Trim(pi_strHasCreditNote) = "0" Then
                    strWhere = strWhere & _
                        IIf(strWhere = "", "", " AND ") & _
                        "a." & _
                        "FinalAmountCN" & "= 0"

                End If
            End If
            If Not Trim(pi_strStsPosted) = "" Then
                strWhere = strWhere & _
                    IIf(strWhere = "", "", " AND ") & _
                    "a." & _
                    "StsPosted" & "=" & _
                    pc_StrToSQL(pi_strStsPosted)
            End If

            ' An invoice linked to two delivery orders produces two joined rows. DISTINCT a.*
            ' collapses them back to one row per invoice. LEFT JOIN keeps invoices that have no
            ' delivery order or return.
            strSQL = "SELECT Distinct a.* FROM " & _
                     "T_SInv" & " a" & _
                     " LEFT JOIN " & _
                     "T_SInvDO" & " b" & _
                     " ON " & _
                     "a.SInvNo=b.SInvNo" & _
                     " LEFT JOIN " & _
                     "T_SInvReturn" & " c" & _
                     " ON " & _
                     "a.SInvNo=c.SInvNo" & _
                     IIf(strWhere = "", "", " WHERE " & strWhere)

            GET_SINV1 = da_GetDS(strSQL)
        Catch exp As Exception
            MsgBox(exp.Message, MsgBoxStyle.Critical, "ERROR")
            ' On error the message is shown and Nothing is returned instead of an empty DataSet.
            GET_SINV1 = Nothing
        End Try
    End Function

End Class
