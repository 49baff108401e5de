Imports System.Data
Imports System.Data.SqlClient
Imports Pro = QuadeTo.modProcess


Partial Public Class clsMaster

    ''' <summary>
    ''' Updates one coupon group from the first row of the first table, setting its name, Multiple
    ''' value and update audit columns, and matches the group on CouponGroupID. Because vl_strSQL is
    ''' still empty when the statement is appended, the SQL_DELI branch of the IIf never applies
    ''' here, and at most one UPDATE is sent. With no rows an empty string goes to da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_COUPONGROUP(ByVal pi_dsData As DataSet) As Boolean

        Dim vl_strSQL As String = ""

        Try
            Dim pl_dt As DataTable
            pl_dt = pi_dsData.Tables(0)

            If pl_dt.Rows.Count > 0 Then

                vl_strSQL &= IIf(vl_strSQL = "", "", SQL_DELI) & " UPDATE " & "M_CouponGroup" & " SET " & "CouponGroupName" & "=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("CouponGroupName")) & _
                    ", " & "UpdateUser" & "=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("UpdateUser")) & ", " & "UpdateDate" & "=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("UpdateDate")) & _
                    ", " & "Multiple" & "=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("Multiple")) & " WHERE " & "CouponGroupID" & "=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("CouponGroupID"))

            End If
            pl_dt = Nothing
            UPDATE_COUPONGROUP = da_ExecSQL(vl_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_COUPONGROUP = False
        End Try

    End Function
    ''' <summary>
    ''' Both keys are required, so a coupon number is deleted only inside the given group; the same
    ''' number in other groups is left alone.
    ''' </summary>
    Public Function DELETE_COUPON(ByVal pi_strCouponNo As String, ByVal pi_strCouponGrp As String) As Boolean
        Dim vl_strSQL As String = ""
        Try
            vl_strSQL = "DELETE FROM M_Coupon WHERE CouponNo=" & Pro.pc_StrToSQL(pi_strCouponNo) & " AND CouponGroupID=" & Pro.pc_StrToSQL(pi_strCouponGrp)
            Return da_ExecSQL(vl_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only the M_CouponGroup row is deleted here; this statement does not remove the group's
    ''' M_Coupon rows.
    ''' </summary>
    Public Function DELETE_COUPONGROUP(ByVal pi_strID As String) As Boolean
        Dim vl_strSQL As String = ""
        Try
            vl_strSQL = "DELETE FROM M_CouponGroup WHERE CouponGroupID=" & Pro.pc_StrToSQL(pi_strID)
            Return da_ExecSQL(vl_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns price change header rows only, in ascending PriceChangeNo order. When
    ''' pi_strPriceChange is non-blank, only the header with that exact number is returned.
    ''' </summary>
    Public Function GET_PRICE_1(Optional ByVal pi_strPriceChange As String = "") As DataSet
        Dim vl_strSQL As String = ""
        Dim vl_strCondition As String = ""
        Try
            If Trim(pi_strPriceChange) <> "" Then
                vl_strCondition = "a.PriceChangeNo=" & Pro.pc_StrToSQL(pi_strPriceChange)
            End If
            vl_strSQL = " SELECT * FROM T_PriceChange a" & IIf(vl_strCondition = "", "", " WHERE " & vl_strCondition) & " ORDER BY a." & "PriceChangeNo"

            Return da_GetDS(vl_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lists detail lines with item and zone names and the zone's Active flag. The joins are inner,
    ''' so a detail line whose item or zone row is missing is dropped. Example: pi_strPriceChange
    ''' "PC01" with pi_strItemId "I9" gives WHERE a.PriceChangeNo=... AND b.ItemId=..., sorted by
    ''' change number and then item name.
    ''' </summary>
    Public Function GET_PRICE(Optional ByVal pi_strPriceChange As String = "", Optional ByVal pi_strItemId As String = "") As DataSet
        Dim vl_strSQL As String = ""
        Dim vl_strCondition As String = ""
        Try
            If Trim(pi_strPriceChange) <> "" Then
                vl_strCondition = "a.PriceChangeNo=" & Pro.pc_StrToSQL(pi_strPriceChange)
            End If
            If Trim(pi_strItemId) <> "" Then
                ' The &= with the IIf prefix adds AND only if the price change condition was set
                ' first; an item id alone becomes the whole condition.
                vl_strCondition &= IIf(vl_strCondition = "", "", " AND ") & "b.ItemId=" & Pro.pc_StrToSQL(pi_strItemId)
            End If
            vl_strSQL = "SELECT a.PriceChangeNo, b.ItemId, c.ItemName, b.ZoneId, d.ZoneName, b.SellingPrice, d.Active" & _
            " FROM T_PriceChange a" & _
            " JOIN T_PriceChangeDetail b ON a.PriceChangeNo = b.PriceChangeNo" & _
            " JOIN I_Item c ON b.ItemId = c.ItemId" & _
            " JOIN M_Zone d ON b.ZoneId = d.ZoneID" & _
            (IIf(vl_strCondition = "", "", " WHERE " & vl_strCondition)) & _
            " ORDER BY a." & "PriceChangeNo" & ", c." & "ItemName"
            Return da_GetDS(vl_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Lists the zones and selling prices stored for items in I_ItemZone. Given an item id, the
    ''' result is limited to that item and to zones with Active = 1; with no id every item and every
    ''' zone, active or not, is returned. The GROUP BY covers every selected column, which removes
    ''' duplicate rows.
    ''' </summary>
    Public Function GET_ITEM_ZONE(Optional ByVal pi_strItemId = "") As DataSet
        Dim vl_strSQL As String = ""
        Dim vl_strCondition As String = ""

        Try
            ' The parameter has no declared type and is compared without Trim, so only an exactly
            ' empty value skips the filter.
            If pi_strItemId <> "" Then
                vl_strCondition = "a.ItemId=" & Pro.pc_StrToSQL(pi_strItemId) & " AND c.Active = 1"
            End If
            vl_strSQL = " SELECT a.ItemId, b.ItemName, c.ZoneID, c.ZoneName, a.SellingPrice, c.Active FROM I_ItemZone a" & _
            " JOIN I_Item b ON a.ItemId = b.ItemId" & _
            " JOIN M_Zone c ON a.ZoneID = c.ZoneID" & _
            (IIf(vl_strCondition = "", "", " WHERE " & vl_strCondition)) & _
            " GROUP BY a." & "ItemId" & ", b." & "ItemName" & ", c." & "ZoneID" & ", c." & _
            "ZoneName" & ", a." & "SellingPrice" & ", c." & "Active" & _
            " ORDER BY a." & "ItemId" & ", b." & "ItemName"
            Return da_GetDS(vl_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Writes one price change header from the first row of pi_dsPrice, including the posting
    ''' status columns, followed by one detail INSERT per row of pi_dsPriceDetail, all in a single
    ''' batch separated by SQL_DELI. The header statement precedes the details in the batch. If the
    ''' header table is empty, the batch starts with the detail inserts; if both tables are empty,
    ''' an empty string is passed to da_ExecSQL. Detail rows carry their own PriceChangeNo, which is
    ''' not checked against the header.
    ''' </summary>
    Public Function INSERT_PRICECHANGE_1(ByVal pi_dsPrice As DataSet, ByVal pi_dsPriceDetail As DataSet) As Boolean
        Dim vl_strSQL As String = ""

        Try
            Dim pl_dtPrice As DataTable
            pl_dtPrice = pi_dsPrice.Tables(0)

            If pl_dtPrice.Rows.Count > 0 Then
                vl_strSQL &= IIf(vl_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PriceChange" & " ( " & "PriceChangeNo" & ", " & _
                "PriceChangeDate" & ", " & "EffectiveDate" & ", " & "EntryUser" & ", " & _
                "EntryDate" & ", " & "UpdateUser" & ", " & "UpdateDate" & ", " & _
                "StsPosted" & ", " & "PostedUser" & ", " & "PostedDate" & ") VALUES (" & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("PriceChangeNo")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("PriceChangeDate")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("EffectiveDate")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("EntryUser")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("EntryDate")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("UpdateUser")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("UpdateDate")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("StsPosted")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("PostedUser")) & ", " & _
                Pro.pc_StrToSQL(pl_dtPrice.Rows(0).Item("PostedDate")) & ") "
            End If
            pl_dtPrice = Nothing

            Dim pl_dtPriceDetail As DataTable
            pl_dtPriceDetail = pi_dsPriceDetail.Tables(0)

            If pl_dtPriceDetail.Rows.Count > 0 Then
                For i As Integer = 0 To pl_dtPriceDetail.Rows.Count - 1
                    ' Each detail statement uses the values of its own row i, so the rows are
                    ' inserted in the table's current order.
                    vl_strSQL &= IIf(vl_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PriceChangeDetail" & " ( " & _
                    "PriceChangeNo" & ", " & "ItemId" & ", " & "ZoneId" & ", " & "SellingPrice" & ") VALUES (" & _
                    Pro.pc_StrToSQL(pl_dtPriceDetail.Rows(i).Item("PriceChangeNo")) & ", " & _
                    Pro.pc_StrToSQL(pl_dtPriceDetail.Rows(i).Item("ItemId")) & ", " & _
                    Pro.pc_StrToSQL(pl_dtPriceDetail.Rows(i).Item("ZoneId")) & ", " & _
                    Pro.pc_StrToSQL(pl_dtPriceDetail.Rows(i).Item("SellingPrice")) & ") "
                Next
            End If
            pl_dtPriceDetail = Nothing

            INSERT_PRICECHANGE_1 = da_ExecSQL(vl_strSQL)
        Catch ex As Exception
            ' Errors are reported in a message box and turned into False, so the caller sees only
            ' success or failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts a header for every row of the table, not only the first. StsPosted, PostedUser and
    ''' PostedDate are left out of the column list, so the database supplies their values. Detail
    ''' lines are not written here.
    ''' </summary>
    Public Function INSERT_PRICECHANGE(ByVal pi_ds As DataSet) As Boolean
        Dim vl_strSQL As String = ""
        Try
            Dim pl_dt As DataTable
            pl_dt = pi_ds.Tables(0)

            If pl_dt.Rows.Count > 0 Then
                For i As Integer = 0 To pl_dt.Rows.Count - 1
                    vl_strSQL &= IIf(vl_strSQL = "", "", SQL_DELI) & " INSERT INTO T_PriceChange ( PriceChangeNo, PriceChangeDate, EffectiveDate, EntryUser, EntryDate, UpdateUser, UpdateDate) VALUES (" & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("PriceChangeNo")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("PriceChangeDate")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("EffectiveDate")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("EntryUser")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("EntryDate")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("UpdateUser")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("UpdateDate")) & ") "
                Next
            End If
            pl_dt = Nothing
            INSERT_PRICECHANGE = da_ExecSQL(vl_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts every row as a T_PriceChangeDetail line in one SQL_DELI-joined batch. Each row
    ''' supplies its PriceChangeNo, ItemId, ZoneId and SellingPrice.
    ''' </summary>
    Public Function INSERT_PRICECHANGEDET(ByVal pi_ds As DataSet) As Boolean
        Dim vl_strSQL As String = ""
        Try
            Dim pl_dt As DataTable
            pl_dt = pi_ds.Tables(0)

            If pl_dt.Rows.Count > 0 Then
                For i As Integer = 0 To pl_dt.Rows.Count - 1
                    vl_strSQL &= IIf(vl_strSQL = "", "", SQL_DELI) & " INSERT INTO T_PriceChangeDetail ( PriceChangeNo, ItemId, ZoneId, SellingPrice) VALUES (" & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("PriceChangeNo")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("ItemId")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("ZoneId")) & ", " & _
                     Pro.pc_StrToSQL(pl_dt.Rows(i).Item("SellingPrice")) & ") "
                Next
            End If
            pl_dt = Nothing
            INSERT_PRICECHANGEDET = da_ExecSQL(vl_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
#Region "Category Model"
    ''' <summary>
    ''' Inserts each row as a branch category with entry audit columns. All the statements go to
    ''' da_ExecSQL together, and its result is returned.
    ''' </summary>
    Public Function INSERT_BRANCHCATEGORY(ByVal pi_dsData As DataSet) As Boolean
        Dim vl_strSQL As String = ""
        Try
            Dim pl_dt As DataTable
            pl_dt = pi_dsData.Tables(0)
            If pl_dt.Rows.Count > 0 Then
                For i As Integer = 0 To pl_dt.Rows.Count - 1
                    vl_strSQL &= IIf(vl_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_BranchCategory" & _
                    "(" & "CategoryId" & ", " & "CategoryName" & ", " & _
                    "EntryUser" & ", " & "EntryDate" & ") VALUES (" & _
                    Pro.pc_StrToSQL(pl_dt.Rows(i).Item("CategoryId")) & ", " & _
                    Pro.pc_StrToSQL(pl_dt.Rows(i).Item("CategoryName")) & ", " & _
                    Pro.pc_StrToSQL(pl_dt.Rows(i).Item("EntryUser")) & ", " & _
                    Pro.pc_StrToSQL(pl_dt.Rows(i).Item("EntryDate")) & ")"
                Next
            End If
            pl_dt = Nothing
            Return da_ExecSQL(vl_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Updates the category matched by CategoryId from the first row only, writing the name and
    ''' update audit columns. Extra rows are ignored, and an empty table sends an empty string to
    ''' da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_BRANCHCATEGORY(ByVal pi_dsData As DataSet) As Boolean
        Dim vl_strSQL As String = ""
        Try
            Dim pl_dt As DataTable
            pl_dt = pi_dsData.Tables(0)
            If pl_dt.Rows.Count > 0 Then
                vl_strSQL = "UPDATE M_BranchCategory" & _
                            " SET CategoryName=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("CategoryName")) & _
                            ", UpdateUser=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("UpdateUser")) & _
                            ", UpdateDate=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("UpdateDate")) & _
                            " WHERE CategoryId=" & Pro.pc_StrToSQL(pl_dt.Rows(0).Item("CategoryId"))
            End If

            pl_dt = Nothing
            UPDATE_BRANCHCATEGORY = da_ExecSQL(vl_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

#End Region

End Class
