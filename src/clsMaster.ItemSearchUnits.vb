' Builds SQL text for item searches and item-unit lookups, runs it through da_GetDS and returns
' the resulting DataSet. GET_ITEM_SEARCH turns each non-blank optional argument into one
' AND-joined condition, so blank arguments impose no filter. It chooses between a plain
' item-and-category query and a supplier price-list query that wraps that item query as a
' subquery. Both functions catch any exception, show it in a message box and return Nothing, so
' callers must check for Nothing before using the result.
Imports QuadeTo.modDataAccess
Imports QuadeTo.modProcess

Partial Public Class clsMaster

#Region "GET DATA"
    ' ===============================================================================================================================================
    '
    '  GET DATA
    '
    ' ===============================================================================================================================================

#Region "I_ITEM"
    ''' <summary>
    ''' pi_dtDate is not read anywhere in the body. Every other argument is tested with Trim, so an
    ''' all-space value counts as not supplied.
    ''' </summary>
    Function GET_ITEM_SEARCH(Optional ByVal pi_strItemID As String = "" _
                       , Optional ByVal pi_strStsActive As String = "" _
                       , Optional ByVal pi_strStsBOM As String = "" _
                       , Optional ByVal pi_strStsOpenPrice As String = "" _
                       , Optional ByVal pi_strStsKonversi As String = "" _
                       , Optional ByVal pi_strStsPPN As String = "" _
                       , Optional ByVal pi_strStsItem1 As String = "" _
                       , Optional ByVal pi_strStsItem2 As String = "" _
                       , Optional ByVal pi_strCari As String = "" _
                       , Optional ByVal pi_strSuppID As String = "" _
                       , Optional ByVal pi_dtDate As Object = "" _
                       , Optional ByVal pi_strBranchID As String = "" _
                       , Optional ByVal pi_strBarcodeNo As String = "" _
                       , Optional ByVal pi_blnPRet As Boolean = False _
                       , Optional ByVal pi_strRefBranchId As String = "" _
                       , Optional ByVal pi_strTargetBranchId As String = "" _
                       , Optional ByVal pi_blnLockTargetItem As Boolean = False _
                       , Optional ByVal pi_itemCatName As String = "" _
                       ) As DataSet

        ' MENAMPILKAN DATA ITEM
        Dim lc_strSQL As String = ""
        ' lc_strSQL1 holds the item query only when it is nested inside the price-list query.
        Dim lc_strSQL1 As String = ""
        ' lc_strWHERE holds conditions for the outer price-list query. lc_strWHERELIST holds
        ' conditions for the item query on I_Item a joined to category b.
        Dim lc_strWHERE As String = ""
        Dim lc_strWHERELIST As String = ""
        ' lc_strJOIN stays empty unless the branch lock below applies.
        Dim lc_strJOIN As String = ""

        Try
            ' With both an ID and a barcode, the item matches if either one matches, on ItemId or
            ' any of the three barcode columns. Either one alone is handled separately below.
            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                ' Each append uses IIf to add " AND " only once the list is non-empty, so the
                ' finished list never begins with AND. For example, ItemId "A1" with Active "1"
                ' gives the ItemId condition followed by AND and the Active condition.
                lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " (a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID) &
                                                                    " OR a." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) &
                                                                    " OR a." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) &
                                                                    " OR a." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            Else
                If Trim(pi_strItemID) <> "" Then
                    lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
                End If

                If Trim(pi_strBarcodeNo) <> "" Then
                    lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " (a." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) &
                                                                        " OR a." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) &
                                                                        " OR a." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                End If
            End If
            ' These flags are exact matches on I_Item columns, and each value goes through
            ' pc_StrToSQL before it is spliced into the text.
            If Trim(pi_strStsActive) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "Active" & "=" & pc_StrToSQL(pi_strStsActive)
            If Trim(pi_strStsBOM) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "BOM" & "=" & pc_StrToSQL(pi_strStsBOM)
            If Trim(pi_strStsOpenPrice) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "OpenPrice" & "=" & pc_StrToSQL(pi_strStsOpenPrice)
            ' This filters on the joined category alias b, not on I_Item.
            If Trim(pi_itemCatName) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " b." & "CategoryName" & "=" & pc_StrToSQL(pi_itemCatName)
            If Trim(pi_strStsKonversi) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "Konversi" & "=" & pc_StrToSQL(pi_strStsKonversi)
            If Trim(pi_strStsPPN) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "PPN" & "=" & pc_StrToSQL(pi_strStsPPN)
            ' With two status values, the item may have either one. With one value, the match is
            ' exact.
            If Trim(pi_strStsItem1) <> "" And Trim(pi_strStsItem2) <> "" Then
                lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " (a." & "StatusItem" & "=" & pc_StrToSQL(pi_strStsItem1) & " OR a." & "StatusItem" & "=" & pc_StrToSQL(pi_strStsItem2) & ")"
            Else
                If Trim(pi_strStsItem1) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "StatusItem" & "=" & pc_StrToSQL(pi_strStsItem1)
                If Trim(pi_strStsItem2) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & " a." & "StatusItem" & "=" & pc_StrToSQL(pi_strStsItem2)
            End If
            ' pi_strCari gets a trailing % only, so it finds prefixes of the ID, name, category ID
            ' or category name. For example, "AB" matches "ABC" but not "XAB".
            If Trim(pi_strCari) <> "" Then lc_strWHERELIST &= IIf(lc_strWHERELIST = "", "", " AND ") & "(a." & "ItemId" & " LIKE " & pc_StrToSQL(pi_strCari + "%") &
                                                                                                         " OR a." & "ItemName" & " LIKE " & pc_StrToSQL(pi_strCari + "%") &
                                                                                                         " OR a." & "CategoryId" & " LIKE " & pc_StrToSQL(pi_strCari + "%") &
                                                                                                         " OR b." & "CategoryName" & " LIKE " & pc_StrToSQL(pi_strCari + "%") & ")"

            ' The branch lock needs both branch IDs. If either is blank, the flag is ignored and
            ' no join or condition is added.
            If pi_blnLockTargetItem Then
                If Not Trim(pi_strRefBranchId) = "" And Not Trim(pi_strTargetBranchId) = "" Then
                    ' An item survives only if it has a detail row for the reference branch and is
                    ' in a zone that maps to the target branch. DISTINCT keeps one row per item
                    ' and branch even when several zones link them.
                    lc_strJOIN += " JOIN I_ItemDetail d ON d.ItemId = a.ItemId " &
                              "JOIN ( SELECT DISTINCT i.ItemId, z.BranchId " &
                                     "FROM I_ItemZone i " &
                                     " JOIN M_BranchZone z ON i.ZoneID = z.ZoneID ) i ON a.ItemId = i.ItemId"

                    lc_strWHERELIST += IIf(lc_strWHERELIST = "", "", " AND ") & " d." & "BranchId" & " = " & pc_StrToSQL(pi_strRefBranchId) &
                                    " AND i." & "BranchId" & " = " & pc_StrToSQL(pi_strTargetBranchId)
                End If
            End If

            ' A supplier ID switches the query to the price-list form, where M_PriceList becomes
            ' alias a and the item query becomes alias b.
            If Trim(pi_strSuppID) <> "" Then
                lc_strWHERE &= IIf(lc_strWHERE = "", "", " AND ") & " a." & "SupplierID" & "=" & pc_StrToSQL(pi_strSuppID)
                ' pi_strBranchID is used only here, so without a supplier ID it has no effect.
                If Trim(pi_strBranchID) <> "" Then lc_strWHERE &= IIf(lc_strWHERE = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
                ' Because b is LEFT JOINed, the item filters inside it would not remove price-list
                ' rows on their own. This IS NOT NULL test drops price-list rows whose item failed
                ' those filters.
                lc_strWHERE &= IIf(lc_strWHERE = "", "", " AND ") & " b." & "ItemName" & " IS NOT NULL"

                ' The item conditions apply inside this subquery, before it is joined to the price
                ' list.
                lc_strSQL1 = "SELECT a.*, b.CategoryName " &
                             "FROM " & "I_Item" & " a" & lc_strJOIN &
                             " LEFT JOIN " & "I_ItemCategory" & " b ON a." & "CategoryId" & "= b." & "CategoryID" &
                             IIf(lc_strWHERELIST = "", "", " WHERE " & lc_strWHERELIST)

                ' I_ItemDetail serves only the branch filter; joined without one, it would repeat
                ' each item once per branch.
                lc_strSQL = "SELECT a.*, b.ItemName, b.ItemType, b.StatusItem, b.CategoryName " &
                             "FROM " & "M_PriceList" & " a" &
                             " LEFT JOIN (" & lc_strSQL1 & ") b ON a." & "ItemId" & "= b." & "ItemId" &
                             IIf(Trim(pi_strBranchID) = "", "", " LEFT JOIN " & "I_ItemDetail" & " c ON a." & "ItemId" & "= c." & "ItemId") &
                             IIf(lc_strWHERE = "", "", " WHERE " & lc_strWHERE) &
                             " ORDER BY a." & "ItemId"
            Else
                ' Without a supplier, the item query runs directly and is sorted by ItemId. With
                ' no filters at all, it returns every item.
                lc_strSQL = "SELECT a.*, b.CategoryName " &
                            "FROM " & "I_Item" & " a" & lc_strJOIN &
                            " LEFT JOIN " & "I_ItemCategory" & " b ON a." & "CategoryId" & "= b." & "CategoryID" &
                            IIf(lc_strWHERELIST = "", "", " WHERE " & lc_strWHERELIST) &
                            " ORDER BY a." & "ItemId"
            End If

            ' da_GetDS runs the finished SQL text and supplies the DataSet that is returned.
            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            ' The error is shown to the user here rather than rethrown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Looks up unit rows in I_ItemUnit by exact item ID, exact UOM, or partial item ID.
    ''' </summary>
    Function GET_ITEMUNIT(Optional ByVal pi_strItemID As String = "" _
                       , Optional ByVal pi_strUOM As String = "" _
                       , Optional ByVal pi_strCariItemID As String = "" _
                       ) As DataSet

        ' MENAMPILKAN SATUAN ITEM BERDASARKAN KODE ITEM / UOM
        Dim lc_strSQL As String = ""
        Dim lc_strWHERE As String = ""

        Try
            ' The exact ItemId and the partial ItemId search are ANDed together, so passing both
            ' narrows the result rather than widening it.
            If Trim(pi_strItemID) <> "" Then lc_strWHERE &= IIf(lc_strWHERE = "", "", " AND ") & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strUOM) <> "" Then lc_strWHERE &= IIf(lc_strWHERE = "", "", " AND ") & "UOM" & "=" & pc_StrToSQL(pi_strUOM)
            ' Here the search text is wrapped in % on both sides, so "12" matches any item ID that
            ' contains 12.
            If Trim(pi_strCariItemID) <> "" Then lc_strWHERE &= IIf(lc_strWHERE = "", "", " AND ") & "ItemId" & " LIKE " & pc_StrToSQL("%" + pi_strCariItemID + "%")

            ' If no argument is given, there is no WHERE clause and the whole I_ItemUnit table is
            ' returned. The rows have no ORDER BY, unlike the item search.
            lc_strSQL = "SELECT * " &
                     "FROM " & "I_ItemUnit" &
                     IIf(lc_strWHERE = "", "", " WHERE " & lc_strWHERE)

            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            ' As in the item search, any failure yields Nothing after the message box is shown.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function


#End Region


#End Region

End Class
