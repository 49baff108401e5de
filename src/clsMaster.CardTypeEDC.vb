' Builds SQL text for the M_EDC, M_CardType and M_IsmartItem tables, passing writes to da_ExecSQL
' and reads to da_GetDS. Insert and update methods read their column values by name from the first
' table of a DataSet. Every value is passed through pc_StrToSQL before being joined into the
' statement. Query methods add one WHERE condition for each non-blank argument and join the
' conditions with AND. Every method catches any exception, shows its message in a critical message
' box and returns False or Nothing, so callers learn of failure only through the return value.
Partial Public Class clsMaster

#Region "EDC"
    ''' <summary>
    ''' Builds one INSERT for each row of the first table and joins them with SQL_DELI into one
    ''' string, so a single da_ExecSQL call carries the whole batch. Each row must have EDCId,
    ''' EDCName, Active, EntryUser and EntryDate columns, or the Item lookup throws and the catch
    ''' returns False.
    ''' </summary>
    Public Function INSERT_EDC(ByVal pi_dsData As DataSet) As Boolean
        Dim i_strSQL As String = ""
        Dim i_intCount As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i_intCount = 0 To .Rows.Count - 1
                        ' The separator goes only before the second and later statements. With two
                        ' rows the text is ' INSERT ...', then SQL_DELI, then ' INSERT ...'.
                        i_strSQL &= Iif(i_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_EDC" & _
                                    "(" & _
                                    "EDCId" & ", " & _
                                    "EDCName" & ", " & _
                                    "Active" & ", " & _
                                    "EntryUser" & ", " & _
                                    "EntryDate" & _
                                    ") VALUES (" & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("EDCId")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("EDCName")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("Active")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("EntryUser")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("EntryDate")) & _
                                    ")"
                    Next
                End If
            End With
            ' The result of da_ExecSQL is returned as is. For a table with no rows the loop never
            ' runs and the text passed is empty.
            Return da_ExecSQL(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only row 0 of the first table is read, and any further rows are ignored. EDCId selects the
    ''' row to change and is not itself updated, while UpdateUser and UpdateDate take the place of
    ''' the Entry columns written by INSERT_EDC.
    ''' </summary>
    Public Function UPDATE_EDC(ByVal pi_dsData As DataSet) As Boolean
        Dim i_strSQL As String = ""

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    i_strSQL = "UPDATE M_EDC SET " & _
                               "EDCName=" & pc_StrToSQL(.Rows(0).Item("EDCName")) & ", " & _
                               "Active=" & pc_StrToSQL(.Rows(0).Item("Active")) & ", " & _
                               "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                               "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & _
                               " WHERE EDCId=" & pc_StrToSQL(.Rows(0).Item("EDCId"))
                End If
            End With
            Return da_ExecSQL(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the M_EDC row whose EDCId matches the given id.
    ''' </summary>
    Public Function DELETE_EDC(ByVal pi_strID As String) As Boolean
        Dim i_strSQL As String = ""

        Try
            i_strSQL = "DELETE FROM M_EDC WHERE EDCId=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "Cardtype"
    ''' <summary>
    ''' A blank argument is one that is empty after Trim, and it adds no condition. Passing both
    ''' pi_strCardTypeID and pi_strCariCardTypeID requires both the exact match and the substring
    ''' match. With every argument blank there is no WHERE clause and the whole table comes back.
    ''' </summary>
    Public Function GET_CARDTYPE(Optional ByVal pi_strCardTypeID As String = "", Optional ByVal pi_strSpecialCode As String = "", Optional ByVal pi_strCariCardTypeID As String = "", Optional ByVal pi_strCariCardTypeIDAndCode As String = "") As DataSet
        Dim i_strSQL As String = ""
        Dim i_strWhere As String = ""

        Try
            If Trim(pi_strCardTypeID) <> "" Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & "CardType" & "=" & pc_StrToSQL(pi_strCardTypeID)
            End If
            If Trim(pi_strSpecialCode) <> "" Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & "SpecialCode" & "=" & pc_StrToSQL(pi_strSpecialCode)
            End If
            If Trim(pi_strCariCardTypeID) <> "" Then
                ' The % signs are added before pc_StrToSQL. A search text of VI becomes the
                ' pattern %VI%, which matches any CardType containing VI.
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & "CardType" & " LIKE " & pc_StrToSQL("%" & pi_strCariCardTypeID & "%")
            End If
            If Trim(pi_strCariCardTypeIDAndCode) <> "" Then
                ' The parentheses keep the OR inside one condition, so it narrows earlier filters
                ' through AND instead of widening them.
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & _
                              "(" & "CardType" & " LIKE " & pc_StrToSQL("%" & pi_strCariCardTypeIDAndCode & "%") & _
                              " OR " & "SpecialCode" & " LIKE " & pc_StrToSQL("%" & pi_strCariCardTypeIDAndCode & "%") & _
                              ")"
            End If
            i_strSQL = "SELECT * FROM M_CardType" & Iif(i_strWhere = "", "", " WHERE " & i_strWhere)
            Return da_GetDS(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Nothing is returned rather than an empty DataSet, so callers must check for Nothing
            ' before reading Tables.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same batching as INSERT_EDC: one INSERT per row, joined by SQL_DELI. CardType is
    ''' the value that UPDATE_CARDTYPE and DELETE_CARDTYPE later match on.
    ''' </summary>
    Public Function INSERT_CARDTYPE(ByVal pi_dsData As DataSet) As Boolean
        Dim i_strSQL As String = ""
        Dim i_intCount As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i_intCount = 0 To .Rows.Count - 1
                        i_strSQL &= Iif(i_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_CardType" & _
                                    "(" & _
                                    "CardType" & ", " & _
                                    "SpecialCode" & ", " & _
                                    "Remark" & ", " & _
                                    "EntryUser" & ", " & _
                                    "EntryDate" & _
                                    ") VALUES (" & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("CardType")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("SpecialCode")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("Remark")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("EntryUser")) & ", " & _
                                    pc_StrToSQL(.Rows(i_intCount).Item("EntryDate")) & _
                                    ")"
                    Next
                End If
            End With
            Return da_ExecSQL(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only row 0 is read. CardType selects the row, and SpecialCode, Remark, UpdateUser and
    ''' UpdateDate are overwritten.
    ''' </summary>
    Public Function UPDATE_CARDTYPE(ByVal pi_dsData As DataSet) As Boolean
        Dim i_strSQL As String = ""

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    i_strSQL = "UPDATE M_CardType SET " & _
                               "SpecialCode=" & pc_StrToSQL(.Rows(0).Item("SpecialCode")) & ", " & _
                               "Remark=" & pc_StrToSQL(.Rows(0).Item("Remark")) & ", " & _
                               "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                               "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & _
                               " WHERE CardType=" & pc_StrToSQL(.Rows(0).Item("CardType"))
                End If
            End With
            Return da_ExecSQL(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Removes the M_CardType row whose CardType equals pi_strID.
    ''' </summary>
    Public Function DELETE_CARDTYPE(ByVal pi_strID As String) As Boolean
        Dim i_strSQL As String = ""

        Try
            i_strSQL = "DELETE FROM M_CardType WHERE CardType=" & pc_StrToSQL(pi_strID)
            Return da_ExecSQL(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#End Region

#Region "IsmartItem"
    ''' <summary>
    ''' Default values turn a filter off: blank strings, an Amount of 0 and a StsActive of -1.
    ''' Because of this, a caller cannot filter here for an Amount of exactly 0 or a StsActive of
    ''' -1.
    ''' </summary>
    Public Function GET_ISMARTITEM(Optional ByVal pi_strIsmartProduct As String = "", _
                                   Optional ByVal pi_strIsmartType As String = "", _
                                   Optional ByVal pi_strIsmartVType As String = "", _
                                   Optional ByVal pi_dblAmount As Double = 0, _
                                   Optional ByVal pi_strItemID As String = "", _
                                   Optional ByVal pi_strCariIsmart As String = "", _
                                   Optional ByVal pi_intStsActive As Integer = -1) As DataSet
        Dim i_strSQL As String = ""
        Dim i_strWhere As String = ""

        Try
            If Trim(pi_strIsmartProduct) <> "" Then
                ' Columns carry the a. prefix because the query joins M_IsmartItem as a with
                ' I_Item as b, and ItemID appears on both sides of the join.
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & " a." & "Product" & "=" & pc_StrToSQL(pi_strIsmartProduct)
            End If
            If Trim(pi_strIsmartType) <> "" Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & " a." & "Type" & "=" & pc_StrToSQL(pi_strIsmartType)
            End If
            If Trim(pi_strIsmartVType) <> "" Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & " a." & "VoucherType" & "=" & pc_StrToSQL(pi_strIsmartVType)
            End If
            If Trim(pi_strItemID) <> "" Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            ' The test is an exact comparison against zero, so any nonzero amount, fractional ones
            ' included, adds an equality filter on a.Amount.
            If pi_dblAmount <> 0 Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & " a." & "Amount" & "=" & pc_StrToSQL(pi_dblAmount)
            End If
            If Trim(pi_strCariIsmart) <> "" Then
                ' One search text is matched as a substring against five M_IsmartItem columns and
                ' against the joined b.ItemName. A row is kept if any one of them contains the
                ' text, and the whole group still combines with the other filters through AND.
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & _
                              "(a." & "Product" & " LIKE " & pc_StrToSQL("%" & pi_strCariIsmart & "%") & _
                              " OR a." & "Type" & " LIKE " & pc_StrToSQL("%" & pi_strCariIsmart & "%") & _
                              " OR a." & "VoucherType" & " LIKE " & pc_StrToSQL("%" & pi_strCariIsmart & "%") & _
                              " OR a." & "VoucherTypeDesc" & " LIKE " & pc_StrToSQL("%" & pi_strCariIsmart & "%") & _
                              " OR a." & "ItemID" & " LIKE " & pc_StrToSQL("%" & pi_strCariIsmart & "%") & _
                              " OR b." & "ItemName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIsmart & "%") & _
                              ")"
            End If
            ' Any value other than -1, such as 0 or 1, filters on that exact StsActive value.
            If pi_intStsActive <> -1 Then
                i_strWhere &= Iif(i_strWhere = "", "", " AND ") & " a." & "StsActive" & "=" & pc_StrToSQL(pi_intStsActive)
            End If
            ' The LEFT JOIN keeps M_IsmartItem rows whose ItemID has no match in I_Item, and for
            ' those rows ItemName comes back NULL. Results are always sorted by Product, then
            ' VoucherType, then Amount.
            i_strSQL = "SELECT a.*, b.ItemName FROM M_IsmartItem a LEFT JOIN I_Item b ON a.ItemID= b.ItemId" & Iif(i_strWhere = "", "", " WHERE " & i_strWhere) & " ORDER BY a." & "Product" & ", a." & "VoucherType" & ", a." & "Amount"
            Return da_GetDS(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns one row for each distinct Product among rows with StsActive = 1, sorted by Product.
    ''' Inactive rows are excluded, so a Product that appears only on inactive rows does not appear.
    ''' </summary>
    Public Function GET_ISMARTOPERATOR() As DataSet
        Dim i_strSQL As String = ""

        Try
            i_strSQL = "SELECT DISTINCT Product FROM M_IsmartItem WHERE StsActive= 1 ORDER BY Product"
            Return da_GetDS(i_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
#End Region

End Class
