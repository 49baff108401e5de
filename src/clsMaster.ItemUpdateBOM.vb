' Writes an item and its unit, zone and region detail rows back to the database, and reads
' bill-of-materials rows with optional filters. UPDATE_ITEM concatenates every statement into one
' string joined by SQL_DELI and hands it to da_ExecSQL in a single call, so the header update and
' detail deletes must come before the detail inserts in that string. GET_BOM builds an AND-joined
' WHERE clause from whichever of its four filters are non-blank and returns the DataSet from
' da_GetDS. Both methods show any exception in a message box and return a failure value (False or
' Nothing) instead of rethrowing.
Partial Public Class clsMaster

    '================ ITEM UNIT ( I_ITEMUNIT ) =====================
    Public Function UPDATE_ITEM(ByVal pi_dsData As DataSet, ByVal pi_dsDataUnit As DataSet, ByVal pi_dsDataZone As DataSet, ByVal pi_dsDataRegion As DataSet) As Boolean
        ' Accumulates the whole batch; every later step appends to it, and while it is still empty
        ' the IIf guards add no SQL_DELI, so the batch never starts with a separator even when the
        ' header table has no row.
        Dim strSQL As String = ""
        Dim i, j, k As Integer
        Try
            'Update Data Item
            With pi_dsData.Tables(0)
                ' Only row 0 of the header table is used: it yields one UPDATE of I_Item followed
                ' by deletes of all I_ItemUnit, I_ItemZone and I_ItemRegion rows for that ItemId,
                ' so the detail tables are replaced wholesale by the inserts that follow. If the
                ' header table is empty, none of these statements are added, but the detail
                ' inserts below still are.
                If .Rows.Count > 0 Then
                    'Update Data
                    strSQL = "UPDATE I_Item " & _
                             "SET ItemName=" & pc_StrToSQL(.Rows(0).Item("ItemName")) & ", " & _
                                "ItemStructName=" & pc_StrToSQL(.Rows(0).Item("ItemStructName")) & ", " & _
                                "Barcode1=" & pc_StrToSQL(.Rows(0).Item("Barcode1")) & ", " & _
                                "Barcode2=" & pc_StrToSQL(.Rows(0).Item("Barcode2")) & ", " & _
                                "Barcode3=" & pc_StrToSQL(.Rows(0).Item("Barcode3")) & ", " & _
                                "CategoryId=" & pc_StrToSQL(.Rows(0).Item("CategoryId")) & ", " & _
                                "ItemType=" & pc_StrToSQL(.Rows(0).Item("ItemType")) & ", " & _
                                "BaseUOM=" & pc_StrToSQL(.Rows(0).Item("BaseUOM")) & ", " & _
                                "QtyMultiplyOrder=" & pc_StrToSQL(.Rows(0).Item("QtyMultiplyOrder")) & ", " & _
                                "UOMOrder=" & pc_StrToSQL(.Rows(0).Item("UOMOrder")) & ", " & _
                                "Active=" & pc_StrToSQL(.Rows(0).Item("Active")) & ", " & _
                                "OpenPrice=" & pc_StrToSQL(.Rows(0).Item("OpenPrice")) & ", " & _
                                "Konversi=" & pc_StrToSQL(.Rows(0).Item("Konversi")) & ", " & _
                                "PPN=" & pc_StrToSQL(.Rows(0).Item("PPN")) & ", " & _
                                "BOM=" & pc_StrToSQL(.Rows(0).Item("BOM")) & ", " & _
                                "StatusItem=" & pc_StrToSQL(.Rows(0).Item("StatusItem")) & ", " & _
                                "Point=" & pc_StrToSQL(.Rows(0).Item("Point")) & ", " & _
                                "StsPO=" & pc_StrToSQL(.Rows(0).Item("StsPO")) & ", " & _
                                "StsSO=" & pc_StrToSQL(.Rows(0).Item("StsSO")) & ", " & _
                                "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " & _
                                "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & " " & _
                             "WHERE ItemId=" & pc_StrToSQL(.Rows(0).Item("ItemId"))
                    'Delete Detail
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "I_ItemUnit" & " WHERE " & "ItemId" & "=" & pc_StrToSQL(.Rows(0).Item("ItemId"))
                    ' The zone and region deletes follow the unit delete, and all three precede
                    ' the inserts, so rows inserted later in the same batch are not removed.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "I_ItemZone" & " WHERE " & "ItemId" & "=" & pc_StrToSQL(.Rows(0).Item("ItemId"))
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " DELETE FROM " & "I_ItemRegion" & " WHERE " & "ItemId" & "=" & pc_StrToSQL(.Rows(0).Item("ItemId"))
                End If
            End With
            'Update Detail (Item Unit)
            With pi_dsDataUnit.Tables(0)
                ' Adds one INSERT per unit row. Each row supplies its own ItemId instead of taking
                ' it from the header, so the caller must fill in the same value for the
                ' delete-then-insert to line up. For example, one header row, two unit rows, one
                ' zone row and no region rows give seven statements: one update, three deletes and
                ' three inserts.
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        'Insert Data
                        strSQL = strSQL & _
                                IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "I_ItemUnit" & "(" & _
                                    "ItemId" & ", " & _
                                    "UOM" & ", " & _
                                    "Factor" & ", " & _
                                    "Length" & ", " & _
                                    "Width" & ", " & _
                                    "Height" & ", " & _
                                    "SizeUnit" & ", " & _
                                    "Netto" & ", " & _
                                    "Bruto" & ", " & _
                                    "WeightUnit" & ", " & _
                                    "UpdateUser" & ", " & _
                                    "UpdateDate" & _
                                ") VALUES (" & _
                                    pc_StrToSQL(.Rows(i).Item("ItemId")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("UOM")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("Factor")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("Length")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("Width")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("Height")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("SizeUnit")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("Netto")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("Bruto")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("WeightUnit")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("UpdateUser")) & ", " & _
                                    pc_StrToSQL(.Rows(i).Item("UpdateDate")) & _
                                ")"
                    Next
                End If
            End With

            ' Zone rows are appended the same way after all unit rows; unlike unit and region
            ' rows, they carry EntryUser and EntryDate as well as the update fields.
            With pi_dsDataZone.Tables(0)
                'Update Detail (Item Zone)
                If .Rows.Count > 0 Then
                    For j = 0 To .Rows.Count - 1
                        'Insert Data
                        strSQL = strSQL & _
                                IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "I_ItemZone" & "(" & _
                                    "ItemId" & ", " & _
                                    "ZoneID" & ", " & _
                                    "SellingPrice" & ", " & _
                                    "StsPO" & ", " & _
                                    "StsSO" & ", " & _
                                    "EntryUser" & ", " & _
                                    "EntryDate" & ", " & _
                                    "UpdateUser" & ", " & _
                                    "UpdateDate" & _
                                ") VALUES (" & _
                                    pc_StrToSQL(.Rows(j).Item("ItemId")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("ZoneID")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("SellingPrice")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("StsPO")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("StsSO")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("EntryUser")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("EntryDate")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("UpdateUser")) & ", " & _
                                    pc_StrToSQL(.Rows(j).Item("UpdateDate")) & _
                                ")"
                    Next
                End If
            End With

            ' Region rows come last; when the header had a row but this table is empty, the item
            ' ends up with no region rows after the earlier delete.
            With pi_dsDataRegion.Tables(0)
                'Update Detail (Item Region)
                If .Rows.Count > 0 Then
                    For k = 0 To .Rows.Count - 1
                        'Insert Data
                        strSQL = strSQL & _
                                IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "I_ItemRegion" & "(" & _
                                    "ItemId" & ", " & _
                                    "RegionID" & ", " & _
                                    "UpdateUser" & ", " & _
                                    "UpdateDate" & _
                                ") VALUES (" & _
                                    pc_StrToSQL(.Rows(k).Item("ItemId")) & ", " & _
                                    pc_StrToSQL(.Rows(k).Item("RegionID")) & ", " & _
                                    pc_StrToSQL(.Rows(k).Item("UpdateUser")) & ", " & _
                                    pc_StrToSQL(.Rows(k).Item("UpdateDate")) & _
                                ")"
                    Next
                End If
            End With
            ' Runs the whole batch in one call and returns its Boolean result; if all four tables
            ' were empty, the string passed is empty.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Any exception, including a missing column name or a missing Tables(0) while the
            ' string is being built, is shown to the user here, and the method reports False
            ' instead of throwing.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function


    '================ Master (I_BOM) ================================
    Public Function GET_BOM(Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strItemSourceID As String = "", Optional ByVal pi_strCariItemID As String = "", Optional ByVal pi_strCariItemSourceID As String = "") As DataSet
        ' strKriteria collects the conditions; each filter that is not blank after Trim adds one,
        ' joined to the earlier ones with AND.
        Dim strSQL, strKriteria As String
        strSQL = ""
        strKriteria = ""
        Try
            ' Exact-match filters on ItemID and ItemIDSrc. The value itself is passed untrimmed;
            ' Trim only decides whether the filter applies.
            If Trim(pi_strItemID) <> "" Then
                strKriteria = strKriteria & IIf(strKriteria = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            If Trim(pi_strItemSourceID) <> "" Then
                strKriteria = strKriteria & IIf(strKriteria = "", "", " AND ") & " a." & "ItemIDSrc" & "=" & pc_StrToSQL(pi_strItemSourceID)
            End If
            ' Search filters wrap the text in % on both sides before pc_StrToSQL, giving a
            ' contains match. For example, pi_strItemID = "A1" and pi_strCariItemSourceID = "X"
            ' yield a.ItemID matched to A1 AND a.ItemIDSrc LIKE %X%. An exact filter and a search
            ' filter on the same column can both apply at once.
            If Trim(pi_strCariItemID) <> "" Then
                strKriteria = strKriteria & IIf(strKriteria = "", "", " AND ") & " a." & "ItemID" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemID & "%")
            End If
            If Trim(pi_strCariItemSourceID) <> "" Then
                strKriteria = strKriteria & IIf(strKriteria = "", "", " AND ") & " a." & "ItemIDSrc" & " LIKE " & pc_StrToSQL("%" & pi_strCariItemSourceID & "%")
            End If

            ' The LEFT JOIN on ItemIDSrc keeps BOM rows whose source item has no I_Item row, and
            ' their ItemName and StatusItem are then null. With no filters the WHERE is omitted
            ' and every BOM row is returned.
            strSQL = "SELECT a.*, b.ItemName, b.StatusItem FROM I_BOM a LEFT JOIN I_Item b ON a.ItemIDSrc= b.ItemId" & IIf(strKriteria = "", "", " WHERE " & strKriteria)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            ' On failure the user sees the message and the caller gets Nothing, so callers must
            ' check the result before reading its Tables.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
