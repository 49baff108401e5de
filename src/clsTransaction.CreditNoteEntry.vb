' Deletes sales invoices and reads and inserts credit notes by building SQL text, using da_GetDS
' for reads and da_ExecSQL for writes. Values are quoted through pc_StrToSQL, and statements are
' joined with SQL_DELI so that one call runs a whole batch. Deleting an invoice first checks its
' posted flag. It then clears the invoiced flags on the linked delivery orders and sales returns
' before it removes the link rows and the header row. Credit notes are read through an optional
' filter built from dates, identifiers and a search term, and are written from the rows of a
' DataSet's first table; each method turns an exception into a message box and a False or Nothing
' result.
Partial Public Class clsTransaction
    Public Function DELETE_SINV(ByVal pi_strID As String) As Boolean
        Dim ds As DataSet
        Dim strSQL As String = ""

        Try
            ' Posted invoices are locked: if any row matches this number with StsPosted 1, the
            ' method returns False and changes no data.
            strSQL = "SELECT * FROM " + "T_SInv" + " WHERE " + "SInvNo" + "=" + pc_StrToSQL(pi_strID) + " AND " + "StsPosted" + "= 1"
            ds = da_GetDS(strSQL)
            If ds.Tables(0).Rows.Count > 0 Then
                ds = Nothing
                Return False
            End If

            ds = Nothing

            ' These two updates come before the link rows are deleted because their subqueries
            ' read T_SInvDO and T_SInvReturn to find which delivery orders and returns to un-flag;
            ' in the reverse order nothing would be reset.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     " UPDATE " & "T_DO" & _
                     " SET " & "StsSInv" & "= 0" & _
                     " FROM (SELECT " & "DONo" & _
                           " FROM " & "T_SInvDO" & _
                           " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID) & ") AS a" & _
                     " WHERE " & "T_DO" & "." & "DONo" & "= a." & "DONo"

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     " UPDATE " & "T_SalesReturn" & _
                     " SET " & "StsSInv" & "= 0" & _
                     " FROM (SELECT " & "SRetNo" & _
                           " FROM " & "T_SInvReturn" & _
                           " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID) & ") AS a" & _
                     " WHERE " & "T_SalesReturn" & "." & "SRetNo" & "= a." & "SRetNo"

            ' The link and detail tables are cleared before the T_SInv header row is deleted.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_SInvDO" & _
                     " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_SInvDODetail" & _
                     " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_SInvReturn" & _
                     " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_SInvReturnDetail" & _
                     " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_SInv" & _
                     " WHERE " & "SInvNo" & "=" & pc_StrToSQL(pi_strID)
            ' The whole batch goes to da_ExecSQL in one call, and its Boolean becomes the method's
            ' result.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            ' An exception also yields False, so a caller cannot tell a failure from a posted
            ' invoice by the return value alone.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function GET_CN1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strCNNo As String = "", Optional ByVal pi_strSInvNo As String = "", Optional ByVal pi_strCustomerID As String = "", Optional ByVal pi_strCari As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Try
            ' When both values are valid dates they form an inclusive range, for example CNDate >=
            ' the first AND <= the second. Equal dates, or only one valid date, give an equality
            ' match. Non-date values, including the default "", add no date condition.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strWhere = "CNDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strWhere = "CNDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " & "CNDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strWhere = "CNDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strWhere = "CNDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If
            ' Each identifier that is not blank after Trim adds an exact-match condition joined
            ' with AND; blank ones are skipped.
            If Not Trim(pi_strCNNo) = "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "CNNo" & "=" & pc_StrToSQL(pi_strCNNo)
            End If
            If Not Trim(pi_strSInvNo) = "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "SInvNo" & "=" & pc_StrToSQL(pi_strSInvNo)
            End If
            If Not Trim(pi_strCustomerID) = "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "CustomerID" & "=" & pc_StrToSQL(pi_strCustomerID)
            End If
            If Not Trim(pi_strCari) = "" Then
                ' The search term is wrapped in % so it matches anywhere in CNNo, SInvNo or
                ' CustomerName, and the ORs are bracketed so they stay one condition under the
                ' surrounding ANDs.
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "(" & "CNNo" & " LIKE " & pc_StrToSQL("%" + pi_strCari + "%") & _
                                                                     " OR " & "SInvNo" & " LIKE " & pc_StrToSQL("%" + pi_strCari + "%") & _
                                                                     " OR " & "CustomerName" & " LIKE " & pc_StrToSQL("%" + pi_strCari + "%") & ")"
            End If
            ' With no filters the WHERE clause is left out and every credit note is returned.
            strSQL = "SELECT * FROM " + "T_CN" & IIf(strWhere = "", "", " WHERE " + strWhere)
            GET_CN1 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Callers get Nothing on failure and must check for it before reading Tables.
            GET_CN1 = Nothing
        End Try
    End Function
    Public Function INSERT_CN(ByVal pi_dsData As DataSet) As Boolean
        Dim strSQL As String = ""
        Try
            ' Only the first table is read, and each row must carry all eleven named columns; a
            ' missing one makes Item throw, and the method returns False.
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        ' The method builds one INSERT per row and joins them with SQL_DELI, so
                        ' all rows reach da_ExecSQL as a single batch.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                                 " INSERT INTO " & "T_CN" & _
                                 "(" & "CNNo" & _
                                 ", " & "CNDate" & _
                                 ", " & "CustomerID" & _
                                 ", " & "CustomerName" & _
                                 ", " & "SInvNo" & _
                                 ", " & "SInvDate" & _
                                 ", " & "Amount" & _
                                 ", " & "Remark" & _
                                 ", " & "StsPosted" & _
                                 ", " & "EntryUser" & _
                                 ", " & "EntryDate" & _
                                 ") VALUES (" & pc_StrToSQL(.Rows(i).Item("CNNo")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("CNDate")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("CustomerID")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("CustomerName")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("SInvNo")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("SInvDate")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("Amount")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("Remark")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("StsPosted")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("EntryUser")) & _
                                 ", " & pc_StrToSQL(.Rows(i).Item("EntryDate")) & _
                                 ")"
                    Next i
                End If
            End With
            ' With zero rows no INSERT is built, and the unchanged empty text is still passed to
            ' da_ExecSQL.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
End Class
