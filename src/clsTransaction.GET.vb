' Builds SELECT statements for promotion tables and returns their results as DataSets. Every
' function follows the same path: it appends optional conditions into a criteria string, passes
' each value through pc_StrToSQL before splicing it into the SQL text, and hands the final text to
' da_GetDS. Several functions join a master table with a promotion link table and add an STS flag
' so linked rows can be sorted ahead of unlinked ones. On any exception each function shows a
' critical message box and returns Nothing, so callers must check for Nothing before using the
' result.
Partial Public Class clsTransaction


    Public Function GET_PROMOLIMIT(Optional ByVal pi_strPromoNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' A blank or whitespace-only promo number adds no condition, so all limit rows come
            ' back, ordered by PromoNo.
            If Trim(pi_strPromoNo) <> "" Then
                ' The IIf joiner inserts " AND " only when a condition already exists, which keeps
                ' the WHERE clause valid however many filters are supplied.
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "a." & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If

            strSQL = "SELECT a.* FROM T_PromoLimit a" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY a." & "PromoNo"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Errors are reported to the user here and never rethrown, so Nothing is the only
            ' failure signal a caller gets.
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMOGRPMBRANDNEW(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strFilter As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' For a filter "abc", the pattern becomes %abc%, matched against either the member ID
            ' or the member name; the parentheses keep that OR from mixing with other AND
            ' conditions.
            If Trim(pi_strFilter) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "(a." & "GroupMemberID" & " LIKE " & pc_StrToSQL("%" & pi_strFilter & "%") _
                            & " OR " _
                            & "a." & "GroupMemberName" & " LIKE " & pc_StrToSQL("%" & pi_strFilter & "%") & ")"
            End If

            ' Unlinked members get a limit of 0 from COALESCE. When the join finds no row,
            ' b.PromoNo is NULL, NULL <> '' is not true, and STS falls to 0. Linked members get
            ' STS 1 and sort first under STS DESC.
            strSQL = "SELECT a.*, COALESCE(b.PromoGroupMemberLimit, 0) PromoGroupMemberLimit, b.PromoNo, CASE WHEN b.PromoNo <> '' THEN 1 ELSE 0 END AS STS FROM M_GroupMember a" _
                   & " LEFT JOIN (SELECT * FROM T_PromoGroupMemberLimit WHERE PromoNo=" & pc_StrToSQL(pi_strPromoNo) & " ) b ON a." & "GroupMemberID" & "=b." & "GroupMemberID" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY STS DESC, a." & "GroupMemberName"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMOCOUPONGRP(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_blnViewSelected As Boolean = False, Optional ByVal pi_strCouponGroupID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' In the joined query a is T_PromoCouponGroup, while in the left-join query b is
            ' T_PromoCouponGroup. That is why the same promo number is tested on a or on b
            ' depending on pi_blnViewSelected.
            If Trim(pi_strPromoNo) <> "" And pi_blnViewSelected = True Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "a." & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            ElseIf Trim(pi_strPromoNo) <> "" And pi_blnViewSelected = False Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "b." & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strCouponGroupID) <> "" Then
                If pi_blnViewSelected = False Then
                    strCriteria = strCriteria _
                                & IIf(strCriteria = "", "", " OR ") _
                                & "(b." & "CouponGroupID" & " IS NULL OR b." & "CouponGroupID" & "= '')"
                End If

                ' Appended after any earlier conditions, so the resulting clause depends on both
                ' which promo and which view mode were requested before it.
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "b." & "CouponGroupID" _
                            & "=" & pc_StrToSQL(pi_strCouponGroupID)
            End If

            ' True returns only coupon groups already linked to a promotion, through an inner
            ' join. False lists every coupon group with its link, and STS is 1 when a link row
            ' exists.
            If pi_blnViewSelected = True Then
                strSQL = " SELECT * FROM T_PromoCouponGroup a JOIN M_CouponGroup b ON a." & "CouponGroupID" & "= b." & "CouponGroupID" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria)
            Else
                ' Unlike the AND NEW variant, this query has no ORDER BY, so row order is left to
                ' the database.
                strSQL = "SELECT a.*, b.PromoNo, CASE WHEN b.PromoNo <> '' THEN 1 ELSE 0 END AS STS FROM M_CouponGroup a" _
                   & " LEFT JOIN T_PromoCouponGroup b ON a." & "CouponGroupID" & "=b." & "CouponGroupID" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria)

            End If

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMOCOUPON(Optional ByVal pi_strPromoNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' The column is unqualified here because the criteria are applied to the join of
            ' T_PromoCouponGroup and M_CouponGroup.
            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If


            ' This is the same inner join as the view-selected branch of GET_PROMOCOUPONGRP,
            ' returning only coupon groups linked to a promotion.
            strSQL = " SELECT * FROM T_PromoCouponGroup a JOIN M_CouponGroup b ON a." & "CouponGroupID" & "= b." & "CouponGroupID" _
                    & IIf(strCriteria = "", "", " WHERE " & strCriteria)


            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMOCOUPONGRPANDNEW(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strFilter As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' The filter text is matched as a substring of either the coupon group ID or the
            ' coupon group name.
            If Trim(pi_strFilter) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "(a." & "CouponGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strFilter & "%") _
                            & " OR " _
                            & "a." & "CouponGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strFilter & "%") & ")"
            End If

            ' The same pattern as the group-member query: the promo is restricted inside the
            ' derived table, so all coupon groups are listed. Groups linked to this promo (STS 1)
            ' come first, then groups are ordered by name.
            strSQL = "SELECT a.*, b.PromoNo, CASE WHEN b.PromoNo <> '' THEN 1 ELSE 0 END AS STS FROM M_CouponGroup a" _
                   & " LEFT JOIN (SELECT * FROM T_PromoCouponGroup WHERE PromoNo=" & pc_StrToSQL(pi_strPromoNo) & " ) b ON a." & "CouponGroupID" & "=b." & "CouponGroupID" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY STS DESC, a." & "CouponGroupName"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMODISC(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' Both filters are optional and are combined with AND. For promo P1 and item I1, the
            ' clause is WHERE PromoNo=... AND ItemID=...; with neither, the whole table is
            ' returned.
            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "ItemID" _
                            & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' Results are ordered by ItemName, so the column must exist in T_PromoDiscount.
            strSQL = "SELECT * FROM T_PromoDiscount" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY " & "ItemName"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    Public Function GET_PROMODISCAMOUNT(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' The filtering is identical to GET_PROMODISC; only the source table
            ' T_PromoDiscountAmount differs.
            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "ItemID" _
                            & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' Results are sorted by item name, the same as the other discount lists.
            strSQL = "SELECT * FROM T_PromoDiscountAmount" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY " & "ItemName"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMOMLP(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' Selects the multi-level price header rows by the optional promo number and item ID,
            ' joined with AND.
            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "ItemID" _
                            & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' Header rows are ordered by ItemName, matching the discount lists.
            strSQL = "SELECT * FROM T_PromoMultiLevelPrice" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY " & "ItemName"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_PROMOMLPDET(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        ' GET RECORD/S
        Try
            ' The detail rows use the same optional promo and item filters as their headers, so
            ' the two calls can be paired with the same arguments.
            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "PromoNo" _
                            & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strCriteria = strCriteria _
                            & IIf(strCriteria = "", "", " AND ") _
                            & "ItemID" _
                            & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' The sort by ItemID and then Qty returns each item's price levels in ascending
            ' quantity order. For example, levels for quantities 1, 5 and 10 of one item come back
            ' together in that order.
            strSQL = "SELECT * FROM T_PromoMultiLevelPriceDet" _
                   & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                   & " ORDER BY " & "ItemID" & ", " & "Qty"

            ' The DataSet comes straight from da_GetDS, and an empty result is a DataSet with no
            ' rows, not Nothing.
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function


End Class
