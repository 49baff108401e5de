' Builds and runs one SQL query per printable sales or stock document: sales invoice details,
' sales orders, delivery orders, sales returns, waste, picking lists, goods requests, transfers
' and supplier price lists. Every method follows the same path. An optional document or supplier
' number becomes a single equality filter through pc_StrToSQL, the SELECT is concatenated around
' it, and the text goes to da_GetDS, whose DataSet is returned. A blank number drops the WHERE
' clause, so the query covers every document. Any exception is shown in a critical message box and
' the method returns Nothing, so callers must check for Nothing before binding a report.
Partial Public Class clsReport

  Public Function GET_REP_SINVDET(ByVal pi_strSInvNo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strSQLA As String = ""
    Dim l_strSQLB As String = ""
    Dim l_strFilter As String = ""

    Try
      ' The filter starts empty, so IIf adds no leading " AND " and the result is one condition.
      ' Trim turns Nothing into an empty string, so a Nothing number behaves like a blank one and
      ' the query returns all invoices.
      If Trim(pi_strSInvNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "b." & "SInvNo" & "=" & pc_StrToSQL(pi_strSInvNo)

      ' Delivered lines are grouped on item, name, UOM, price and both discount rates, and their
      ' quantities and amounts are summed. For example, two lines of the same item at the same
      ' price and rates with Qty 3 and 2 become one row with Qty 5. STS 0 marks this half of the
      ' union.
      l_strSQLA = "SELECT 0 AS STS, b." & "SInvNo" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "UOM" & ", " & _
                   "SUM(a." & "Qty" & ") AS " & "Qty" & ", a." & "Price" & ", " & _
                   "a." & "DiscRate1" & " AS " & "DiscRate1" & ", a." & "DiscRate2" & " AS " & "DiscRate2" & ", SUM(a." & "DiscAmount" & ") AS " & "DiscAmount" & ", " & _
                   "SUM(a." & "Total" & ") AS " & "Total" & " " & _
                   "FROM T_SInvDODetail a LEFT JOIN T_SInv b ON a." & "SInvNo" & "= b." & "SInvNo" & _
                   IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & _
                   " GROUP BY b." & "SInvNo" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "UOM" & ", a." & "Price" & _
                   ", a." & "DiscRate1" & ", a." & "DiscRate2"

      ' Return lines carry a single DiscRate, so it is aliased DiscRate1 and a constant 0 fills
      ' DiscRate2. This gives both halves the same column names and count, which UNION ALL needs.
      ' STS 1 marks this half.
      l_strSQLB = "SELECT 1 AS STS, b." & "SInvNo" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "UOM" & ", " & _
                  " SUM(a." & "Qty" & ") AS " & "Qty" & ", a." & "Price" & ", " & _
                  "a." & "DiscRate" & " AS " & "DiscRate1" & ", 0 AS " & "DiscRate2" & ", SUM(a." & "DiscAmount" & ") AS " & "DiscAmount" & ", " & _
                  "SUM(a." & "Total" & ") AS " & "Total" & " " & _
                  "FROM T_SInvReturnDetail a LEFT JOIN T_SInv b ON a." & "SInvNo" & "= b." & "SInvNo" & _
                   IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & _
                   " GROUP BY b." & "SInvNo" & ", a." & "ItemID" & ", a." & "ItemName" & ", a." & "UOM" & ", a." & "Price" & _
                   ", a." & "DiscRate"

      ' UNION ALL keeps duplicate rows across the two halves. Ordering on STS first puts every
      ' delivered line (0) before every return line (1), and items are sorted within each group.
      strSQL = l_strSQLA & " UNION ALL " & l_strSQLB & " ORDER BY STS, a." & "ItemID"
      Return da_GetDS(strSQL)
    Catch ex As Exception
      ' The error is reported here rather than rethrown, so the caller only sees a Nothing result.
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_SO(ByVal pi_strSONo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' Only a non-blank number adds the SONo condition. Otherwise the query spans all sales
      ' orders.
      If Trim(pi_strSONo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "SONo" & "=" & pc_StrToSQL(pi_strSONo)

      ' Each row is one detail line with the header columns repeated. The detail's DiscAmount is
      ' aliased DiscAmountItem so it does not collide with the header's a.DiscAmount in the same
      ' row. LEFT JOINs keep an order that has no detail lines, with null item columns. The
      ' M_Customer join contributes no selected column.
      strSQL = "SELECT a." & "SONo" & ", a." & "SODate" & ", a." & "ExpDate" & ", a." & "DeliveryDate" & ", a." & _
               "CustomerID" & ", a." & "CustomerName" & ", a." & "DelAddress" & ", a." & "BranchID" & ", a." & _
               "BranchName" & ", a." & "StsFreeGoods" & ", a." & "StsPartial" & ", a." & "Remark" & "," & _
               " b." & "ID" & ", b." & "ItemID" & ", d." & "Barcode1" & ", d." & "Barcode2" & ", d." & _
               "Barcode3" & ", b." & "ItemName" & ", b." & "UOM" & ", b." & "Qty" & ", b." & "Price" & ", b." & _
               "DiscRate1" & ", b." & "DiscRate2" & ", b." & "DiscAmount" & " AS " & "DiscAmountItem" & ", b." & _
               "SubTotal" & "," & _
               " a." & "TotalTransaction" & ", a." & "DiscRate" & ", a." & "DiscAmount" & ", a." & _
               "DiscAmount1" & ", a." & "TaxRate" & ", a." & "TaxAmount" & ", a." & "FinalTotal" & " " & _
               "FROM T_SO a LEFT JOIN T_SODetail b ON a." & "SONo" & "= b." & "SONo" & _
               " LEFT JOIN M_Customer c ON a." & "CustomerID" & "= c." & "CustomerId" & _
               " LEFT JOIN I_Item d ON b." & "ItemID" & "= d." & "ItemId" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter)

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_DO(ByVal pi_strDONo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' A blank or Nothing DONo leaves the filter empty and the WHERE clause is omitted.
      If Trim(pi_strDONo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "DONo" & "=" & pc_StrToSQL(pi_strDONo)

      ' The delivery address comes from the customer master (d.Address), not from the delivery
      ' order. Barcodes come from the item master matched on the detail's ItemID. No ORDER BY is
      ' applied, so row order is left to the database.
      strSQL = "SELECT a." & "DONo" & ", a." & "DODate" & ", a." & "StsPosted" & ", a." & "SONo" & ", a." & _
               "SODate" & ", a." & "CustomerID" & ", a." & "CustomerName" & ", d." & "Address" & ", a." & "BranchID" & ", a." & _
               "BranchName" & ", a." & "RefNo" & ", a." & "DeliveryBy" & ", a." & _
               "VehicleNo" & ", a." & "Remark" & "," & _
               " b." & "ItemID" & ", c." & "Barcode1" & ", c." & "Barcode2" & ", c." & _
               "Barcode3" & ", b." & "ItemName" & ", b." & "UOM" & ", b." & "Qty" & " " & _
               "FROM T_DO a LEFT JOIN T_DODetail b ON a." & "DONo" & "= b." & "DONo" & _
               " LEFT JOIN I_Item c ON b." & "ItemID" & "= c." & "ItemId" & _
               " LEFT JOIN M_Customer d ON a." & "CustomerID" & "= d." & "CustomerId" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter)

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_SRET(ByVal pi_strSRetNo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' The filter names the header alias a, so it restricts by return number whether or not
      ' detail rows exist.
      If Trim(pi_strSRetNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "SRetNo" & "=" & pc_StrToSQL(pi_strSRetNo)

      ' The header's DiscRate and DiscAmount are aliased DiscRateH and DiscAmountH so they stay
      ' distinct from the detail-level b.DiscRate and b.DiscAmount in the same row.
      strSQL = "SELECT a." & "SRetNo" & ", a." & "SRetDate" & ", a." & "StsPosted" & ", a." & "DONo" & ", a." & _
               "DODate" & ", a." & "CustomerID" & ", a." & "CustomerName" & ", a." & "BranchID" & ", a." & _
               "BranchName" & ", a." & "Remark" & "," & _
               " b." & "ItemID" & ", b." & "ItemName" & ", b." & "UOM" & ", b." & "Qty" & ", b." & "Price" & ", b." & _
               "DiscRate" & ", b." & "DiscAmount" & ", b." & "DetailAmount" & "," & _
               " a." & "DiscRate" & " AS " & "DiscRateH" & ", a." & "DiscAmount" & " AS " & "DiscAmountH" & ", a." & _
               "DiscAmount1" & ", a." & "TaxRate" & ", a." & "TaxAmount" & ", a." & "FinalAmount" & " " & _
               "FROM T_SalesReturn a LEFT JOIN T_SalesReturnDetail b ON a." & "SRetNo" & "= b." & "SRetNo" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter)

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_WASTE(ByVal pi_strWasteNo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' A non-blank WasteNo selects one waste document. Otherwise every waste header and its lines
      ' are returned.
      If Trim(pi_strWasteNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "WasteNo" & "=" & pc_StrToSQL(pi_strWasteNo)

      ' Each row pairs header fields with one detail line's COGS, Qty and SubTotal. A header with
      ' no lines still yields one row with null detail columns because of the LEFT JOIN.
      strSQL = "SELECT a." & "WasteNo" & ", a." & "WasteDate" & ", a." & "BranchID" & ", a." & _
               "BranchName" & ", a." & "Remark" & ", a." & "StsPosted" & "," & _
               " b." & "ItemID" & ", b." & "ItemName" & ", b." & "UOM" & ", b." & "COGS" & ", b." & "Qty" & ", " & _
               "b." & "SubTotal" & " " & _
               "FROM T_Waste a LEFT JOIN T_WasteDetail b ON a." & "WasteNo" & "= b." & "WasteNo" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter)

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_PL(ByVal pi_strPBNo As String, Optional ByVal pi_blnSortCat As Boolean = False) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""
    Dim strOrderBy1 As String = ""

    Try
      If Trim(pi_strPBNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "PBNo" & "=" & pc_StrToSQL(pi_strPBNo)

      ' Both branches set strOrderBy1, so it is never empty and the later IIf always appends an
      ' ORDER BY. Sorting by category first groups lines by category, with items ordered inside
      ' each group.
      If pi_blnSortCat = True Then
        strOrderBy1 = " ORDER BY d.CategoryId, a.ItemID"
      Else
        strOrderBy1 = " ORDER BY a.ItemID"
      End If

      ' All joins here are inner joins. A picking-list row appears only if its request, item,
      ' category, destination branch and a T_ListSOH row for the item all exist. T_ListSOH is
      ' matched on ItemId alone, so a picking line repeats once for each stock row its item has
      ' there.
      strSQL = "SELECT a.*, b.FromBranchID, b.FromBranchName, b.ToBranchID, b.ToBranchName, b.Total, b.Remark, b.StsPosted, " & _
       "d.CategoryID, d.CategoryName, c.Barcode1, c.Barcode2, c.Barcode3, b.PBDate, e.Address, f.QtyAvailable, c.BaseUOM " & _
       "FROM T_PickingList a " & _
       "JOIN T_PermintaanBarang b " & _
       "ON a.PBNo = b.PBNo " & _
       "JOIN I_Item c " & _
       "ON a.ItemId = c.ItemId " & _
       "JOIN I_ItemCategory d " & _
       "ON c.CategoryId = d.CategoryId " & _
       "JOIN M_Branch e " & _
       "ON e.BranchId = b.ToBranchID " & _
       "JOIN T_ListSOH f " & _
       "ON f.ItemId = a.ItemId" & _
       IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & IIf(strOrderBy1 = "", "", strOrderBy1)

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_PB(ByVal pi_strPBNo As String, Optional ByVal pi_blnSortCat As Boolean = False) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""
    Dim strOrderBy1 As String = ""

    Try
      If Trim(pi_strPBNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "PBNo" & "=" & pc_StrToSQL(pi_strPBNo)

      ' The sort columns name the detail alias b and the item alias c, because here the header is
      ' a.
      If pi_blnSortCat = True Then
        strOrderBy1 = " ORDER BY c.CategoryId, b.ItemID"
      Else
        strOrderBy1 = " ORDER BY b.ItemID"
      End If

      ' DISTINCT removes rows that are identical in every selected column, so duplicated detail
      ' lines with the same item and Qty print once. LEFT JOINs keep a request that has no detail
      ' lines or has unknown items.
      strSQL = "SELECT DISTINCT a.PBNo, a.PBDate, a.StsPosted, a.FromBranchID, a.FromBranchName, a.ToBranchID, " & _
       "a.ToBranchName, d.Address, a.Remark, a.Total, " & _
       "c.CategoryId, e.CategoryName, b.ItemID, c.Barcode1, c.Barcode2, c.Barcode3, b.ItemName, b.Qty, c.BaseUOM " & _
       "FROM T_PermintaanBarang a LEFT JOIN T_PermintaanBarangDetail b ON a.PBNo= b.PBNo " & _
       "LEFT JOIN I_Item c ON b.ItemID= c.ItemId " & _
       "LEFT JOIN M_Branch d ON a.ToBranchID= d.BranchId " & _
       "LEFT JOIN I_ItemCategory e ON c.CategoryId= e.CategoryID" & _
       IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & IIf(strOrderBy1 = "", "", strOrderBy1)

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_TRF(ByVal pi_strTransNo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' A blank TransNo leaves the query unfiltered, returning all transfers.
      If Trim(pi_strTransNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "TransNo" & "=" & pc_StrToSQL(pi_strTransNo)

      ' The address is that of the receiving branch (BranchIDTerima), not the sending one. The
      ' sort is fixed to category then item name, unlike the optional sort in the picking-list and
      ' request reports.
      strSQL = "SELECT a." & "TransNo" & ", a." & "TransDate" & ", a." & "StsPosted" & ", a." & "BranchIDKirim" & ", a." & _
               "BranchNameKirim" & ", a." & "DeliveryBy" & ", a." & "VehicleNo" & ", a." & "Remark" & ", a." & _
               "Amount" & ", a." & "BranchIDTerima" & ", a." & "BranchNameTerima" & ", d." & "Address" & ", a." & _
               "TransTerimaDate" & ", a." & "ReceiveBy" & "," & _
               " b." & "ItemID" & ", c." & "Barcode1" & ", c." & "Barcode2" & ", c." & "Barcode3" & ", b." & _
               "ItemName" & ", b." & "Qty" & ", b." & "UOM" & ", c." & "CategoryID" & " " & _
               "FROM T_Transfer a LEFT JOIN T_TransferDetail b ON a." & "TransNo" & "= b." & "TransNo" & _
               " LEFT JOIN I_Item c ON b." & "ItemID" & "= c." & "ItemId" & _
               " LEFT JOIN M_Branch d ON a." & "BranchIDTerima" & "= d." & "BranchId" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & _
               " ORDER BY c." & "CategoryID" & ", b." & "ItemName"

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_PCL(ByVal pi_strSuppNo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' The filter is by SupplierId, so one call returns every price-list entry for that supplier,
      ' or all suppliers when blank.
      If Trim(pi_strSuppNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "SupplierId" & "=" & pc_StrToSQL(pi_strSuppNo)

      ' Inner joins drop price-list rows whose supplier or item is missing from the masters.
      ' StartDate and EndDate are selected but not filtered, so expired and future prices are
      ' included.
      strSQL = " SELECT a." & "SupplierId" & ", b." & "SupplierName" & _
               ", a." & "ItemId" & ", c." & "ItemName" & _
               ", a." & "StartDate" & ", a." & "EndDate" & ", a." & "DiscountRate" & _
               ", a." & "Price" & ", a." & "QtyMultiplyOrder" & ", a." & "UOMOrder" & _
               " FROM M_PriceList a" & _
               " JOIN M_Supplier b" & _
               " ON a." & "SupplierId" & "=b." & "SupplierId" & _
               " JOIN I_Item c" & _
               " ON a." & "ItemId" & "=c." & "ItemId" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & _
             " ORDER BY a." & "ItemId"

      Return da_GetDS(strSQL)
    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

  Public Function GET_REP_PCLAUTO(ByVal pi_strSuppNo As String) As DataSet
    Dim strSQL As String = ""
    Dim l_strFilter As String = ""

    Try
      ' The filter works as in GET_REP_PCL, with a blank supplier meaning all suppliers.
      If Trim(pi_strSuppNo) <> "" Then _
        l_strFilter = l_strFilter & IIf(l_strFilter = "", "", " AND ") & "a." & "SupplierId" & "=" & pc_StrToSQL(pi_strSuppNo)

      ' The shape matches GET_REP_PCL but reads M_PriceListAuto and has no StartDate or EndDate.
      ' The same inner joins to supplier and item apply, with rows sorted by ItemId.
      strSQL = " SELECT a." & "SupplierId" & ", b." & "SupplierName" & ", a." & "ItemId" & ", c." & "ItemName" & ", a." & "DiscountRate" & _
               ", a." & "Price" & ", a." & "QtyMultiplyOrder" & ", a." & "UOMOrder" & _
               " FROM M_PriceListAuto a" & _
               " JOIN M_Supplier b" & _
               " ON a." & "SupplierId" & "=b." & "SupplierId" & _
               " JOIN I_Item c" & _
               " ON a." & "ItemId" & "=c." & "ItemId" & _
               IIf(l_strFilter = "", "", " WHERE " & l_strFilter) & _
             " ORDER BY a." & "ItemId"

      Return da_GetDS(strSQL)
    Catch ex As Exception
      ' As in the other methods, a failure yields Nothing after the message box.
      MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
      Return Nothing
    End Try
  End Function

End Class
