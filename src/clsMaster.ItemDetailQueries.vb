' Builds read-only SELECT queries over the item, item-detail, price-list and grouping tables, runs
' them through da_GetDS and returns the resulting DataSet. Each method starts with an empty WHERE
' string and appends one condition for each filter argument that is not blank after Trim. IIf
' inserts " AND " only once the string already has text, and the WHERE keyword is added only if
' some condition exists. Every method catches any exception, shows it in a message box and returns
' Nothing, so callers must check for Nothing before use. GET_ITEM_SALES also depends on the shared
' G_strBranchID being set beforehand.
Partial Public Class clsMaster

#Region "Item"

    ''' <summary>
    ''' Item columns come from the detail table a, while the Active and StatusItem filters are
    ''' tested on the item master c. Passing ItemID "A1" and BranchID "B1" yields WHERE a.ItemId=…
    ''' AND a.BranchID=….
    ''' </summary>
    Public Function GET_ITEMDETAIL(Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strCariItemID As String = "", Optional ByVal pi_strStsAtv As String = "", Optional ByVal pi_strStsItem As String = "", Optional ByVal pi_blnExpanse As Boolean = False) As DataSet
        Dim v_strSQL As String = ""
        Dim v_strwhere As String = ""

        Try
            If Trim(pi_strItemID) <> "" Then
                ' On the first appended condition v_strwhere is still empty, so no leading AND is
                ' produced.
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            ' This partial match is ANDed with any exact ItemID filter above, so supplying both
            ' narrows rather than widens the result.
            If Trim(pi_strCariItemID) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "ItemId" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemID & "%")
            End If

            If Trim(pi_strStsAtv) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "c." & "Active" & "=" & pc_StrToSQL(pi_strStsAtv)
            End If

            If Trim(pi_strStsItem) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "c." & "StatusItem" & "=" & pc_StrToSQL(pi_strStsItem)
            End If

            ' Removes every item listed under the 'OWNUSE' group in I_ItemGrouping.
            If pi_blnExpanse Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "ItemId" & " NOT IN (SELECT " & "ItemId" & " FROM " & "I_ItemGrouping" & " WHERE " & "ItemGroupID" & " = 'OWNUSE')"
            End If

            v_strSQL = "SELECT a.*, b.BranchName, c.ItemName, c.BaseUOM, c.Barcode1, c.Barcode2, c.Barcode3, d.CategoryName FROM " & "I_ItemDetail" & " a " & _
            "JOIN M_Branch b ON a.BranchID=b.BranchId " & _
            "JOIN I_Item c ON a.ItemId=c.ItemId " & _
            "JOIN I_ItemCategory d ON c.CategoryId=d.CategoryID" & _
            IIf(v_strwhere = "", "", " WHERE " & v_strwhere) & _
            " ORDER BY " & "BranchID"

            GET_ITEMDETAIL = da_GetDS(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_ITEMDETAIL = Nothing
        End Try
    End Function

    ''' <summary>
    ''' LEFT JOINs keep price-list rows that have no matching supplier or sub-region, leaving those
    ''' columns NULL.
    ''' </summary>
    Public Function GET_ITEM_SUPP(Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strSuppID As String = "") As DataSet
        Dim v_strSQL As String = ""
        Dim v_strwhere As String = ""

        Try
            If Trim(pi_strItemID) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            If Trim(pi_strSuppID) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "SupplierID" & "=" & pc_StrToSQL(pi_strSuppID)
            End If

            v_strSQL = "SELECT a.*, b.SupplierName, b.SubRegionID, c.SubRegionName, b.Address, b.Phone1, b.Phone2 FROM M_PriceList a LEFT JOIN M_Supplier b ON a.SupplierID=b.SupplierId LEFT JOIN M_SubRegion c ON b.SubRegionID=c.SubRegionID" & _
            IIf(v_strwhere = "", "", " WHERE " & v_strwhere) & _
            " ORDER BY a." & "SupplierID"

            GET_ITEM_SUPP = da_GetDS(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_ITEM_SUPP = Nothing
        End Try
    End Function

    Public Function GET_ITEMGRPING(Optional ByVal pi_strIDItemGrp As String = "", Optional ByVal pi_blnViewHasItemGrpOnly As Boolean = False) As DataSet
        Dim v_strSQL As String = ""
        Dim v_strwhere As String = ""

        Try
            If Trim(pi_strIDItemGrp) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "b." & "ItemGroupID" & "=" & pc_StrToSQL(pi_strIDItemGrp)
            End If

            ' Unless only grouped items are requested, ungrouped items (NULL or '' group) are ORed
            ' in. With group "G1" this gives (b.ItemGroupID='G1' OR (… IS NULL OR …= '')); with no
            ' group it gives just the NULL/'' test. Requesting grouped-only with no group ID
            ' leaves only the Active filter, returning all active items.
            If Not pi_blnViewHasItemGrpOnly Then
                v_strwhere = IIf(v_strwhere = "", "", "(" & v_strwhere & " OR ") & "(" & "b." & "ItemGroupID" & " IS NULL OR b." & "ItemGroupID" & "= '')" & IIf(v_strwhere = "", "", ")")
            End If

            ' The Active condition is always appended, so this query always has a WHERE clause.
            v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & "a." & "Active" & "= 1"

            ' STS is 1 only for a non-empty group ID; a NULL group fails the comparison and falls
            ' to 0, so ordering by STS DESC lists grouped items first.
            v_strSQL = "SELECT a.*, b.ItemGroupID, CASE WHEN b.ItemGroupID <> '' THEN 1 ELSE 0 END AS STS FROM I_Item a LEFT JOIN I_ItemGrouping b ON a.ItemId=b.ItemId" & _
                       IIf(v_strwhere = "", "", " WHERE " & v_strwhere) & _
            " ORDER BY STS DESC, a." & "ItemId"

            GET_ITEMGRPING = da_GetDS(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_ITEMGRPING = Nothing
        End Try
    End Function

    Public Function GET_ITEM_SALES(Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBarcodeNo As String = "", Optional ByVal pi_strCariItemID As String = "",
                                   Optional ByVal pi_strCariItemName As String = "", Optional ByVal pi_strTopUpNo As String = "") As DataSet
        Dim v_strSQL As String = ""
        Dim v_strwhere As String = ""

        Try
            ' Seeding the clause with the session branch and Active=1 means it is never empty
            ' here, so every later IIf adds AND. Testing b.BranchID in WHERE also drops items with
            ' no detail row for that branch, despite the LEFT JOIN.
            v_strwhere = " b.BranchID=" & pc_StrToSQL(G_strBranchID)
            v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & " a." & "Active" & "=1"

            ' When both an ID and a barcode are given, an item matching either one is returned;
            ' when only one is given, it must match on its own.
            If (Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "") Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & " (a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID) & " OR a." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) _
                             & " OR a." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) _
                             & " OR a." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            Else
                If Trim(pi_strItemID) <> "" Then
                    v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & " a." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
                End If
                If Trim(pi_strBarcodeNo) <> "" Then
                    v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & " (a." & "Barcode1" & "=" & pc_StrToSQL(pi_strBarcodeNo) _
                                & " OR a." & "Barcode2" & "=" & pc_StrToSQL(pi_strBarcodeNo) _
                                & " OR a." & "Barcode3" & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                End If
            End If

            If Trim(pi_strCariItemID) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & " a." & "ItemId" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemID & "%")
            End If

            If Trim(pi_strCariItemName) <> "" Then
                v_strwhere = v_strwhere & IIf(v_strwhere = "", "", " AND ") & " a." & "ItemName" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemName & "%")
            End If

            ' Items with BOM = 0 use the branch's own COGS, and other items use COGSBOM built from
            ' their components in the same branch. For example, components costing 2 and 3 with
            ' QtySrc 4 and 1 and Qty 2 give (8+3)/2 = 5.5. Grouping also by o.Qty makes differing
            ' Qty values for one item produce separate rows.
            v_strSQL = "SELECT a.*, b.BranchID, CASE WHEN a.BOM = 0 THEN b.COGS ELSE o.COGSBOM END COGS, b.SellingPrice, m.Product FROM I_Item a " &
                       "LEFT JOIN I_ItemDetail b ON a.ItemId= b.ItemId " &
                       "LEFT JOIN M_IsmartItem m ON a.ItemId= m.ItemID " &
                       "LEFT JOIN ( SELECT o.ItemID, d.BranchID, (SUM(d.COGS * o.QtySrc) / o.Qty) COGSBOM " &
                       "FROM I_BOM o JOIN I_ItemDetail d ON d.ItemId = o.ItemIDSrc GROUP BY o.ItemID, d.BranchID, o.Qty ) o ON a.ItemId = o.ItemID AND b.BranchID = o.BranchID" &
                       IIf(v_strwhere = "", "", " WHERE " & v_strwhere) &
                       " ORDER BY " & "a." & "ItemId"
            GET_ITEM_SALES = da_GetDS(v_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_ITEM_SALES = Nothing
        End Try
    End Function

#End Region

End Class
