Partial Public Class clsTransaction

    ''' <summary>
    ''' Builds one WHERE string from the filter arguments and runs a query that also reports usage
    ''' limits. If that query throws, it runs a simpler query with the same filters. pi_dtDate and
    ''' pi_dtTime are Objects that default to "", so by default they add no filter. The rows come
    ''' back ordered by ItemID, then by Qty from highest to lowest.
    ''' </summary>
    Public Function GET_PROMOMLP_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_dtTime As Object = "", Optional ByVal pi_intTanggal As Integer = 0, Optional ByVal pi_strGrpMemberID As String = "", Optional ByVal pi_strMemberID As String = "", Optional ByVal pi_strGrpCouponID As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim lDS_Data As DataSet
        Dim ls_criteria As String = ""
        Dim ls_OrderBy As String = ""
        Try
            ' Blank or whitespace-only arguments add no filter, and each filter that is added is
            ' joined with AND.
            If Trim(pi_strPromoNo) <> "" Then
                ' Aliases: a is the price detail row, c is the T_Promo header and d is
                ' T_PromoBranch. For example, PromoNo P1 with BranchID B1 gives " a.PromoNo=<P1>
                ' AND  d.BranchID=<B1>", where each value is formatted by pc_StrToSQL.
                ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            If Trim(pi_strBranchID) <> "" Then
                ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " d." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            ' Both ends of the date range are inclusive. An argument that is not a valid date adds
            ' no date filter.
            If IsDate(pi_dtDate) = True Then
                ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " (c." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & " AND c." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            End If
            If IsDate(pi_dtTime) = True Then
                ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " (c." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & " AND c." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & ")"
            End If
            ' 1 is Monday through 7 is Sunday. Any other value adds no weekday filter.
            If pi_intTanggal <> 0 Then
                ' The seven tests are exclusive, so at most one day column is checked. For
                ' example, 3 adds " c.Wednesday= 1" to the criteria.
                If pi_intTanggal = 1 Then
                    'if 1 then "Monday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Monday" & "= 1"
                End If
                If pi_intTanggal = 2 Then
                    'if 2 then "Tuesday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Tuesday" & "= 1"
                End If
                If pi_intTanggal = 3 Then
                    'if 3 then "Wednesday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Wednesday" & "= 1"
                End If
                If pi_intTanggal = 4 Then
                    'if 4 then "Thursday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Thursday" & "= 1"
                End If
                If pi_intTanggal = 5 Then
                    'if 5 then "Friday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Friday" & "= 1"
                End If
                If pi_intTanggal = 6 Then
                    'if 6 then "Saturday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Saturday" & "= 1"
                End If
                If pi_intTanggal = 7 Then
                    'if 7 then "Sunday"
                    ls_criteria = ls_criteria & IIf(ls_criteria = "", "", " AND ") & " c." & "Sunday" & "= 1"
                End If
            End If

            ' If this query with the usage-limit checks throws, the error is swallowed and the
            ' simpler query below runs instead, with OverLimit always 0.
            Try
                ' ls_OrderBy holds extra filter conditions that are appended after ls_criteria,
                ' not an ORDER BY. It starts with WHERE only when ls_criteria is empty.
                If Trim(pi_strGrpMemberID) <> "" Then
                    ' Promotions with an empty GroupMemberID are kept for any member group.
                    ls_OrderBy = IIf(ls_criteria = "", " WHERE ", " AND ") & " (c." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                End If
                ' Both strings are checked so that whichever condition comes first in the query
                ' gets WHERE. For example, with no criteria and no group member, a coupon group C1
                ' gives " WHERE  z.CouponGroupID=<C1>". Because z is a LEFT JOIN matched on that
                ' same ID, this keeps only promotions linked to the coupon group.
                If Trim(pi_strGrpCouponID) <> "" Then
                    ls_OrderBy = ls_OrderBy & IIf(ls_criteria = "" And ls_OrderBy = "", " WHERE ", " AND ") & " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)
                End If

                ' OverLimit is 0 only when both limit checks pass. A check passes when the
                ' promotion has no row in the view or its count is still below its limit. For
                ' example, PromoCount 5 with PromoLimit 5 fails 5 < 5, so OverLimit becomes 1.
                ' Such rows are still returned, flagged, and not filtered out.
                ' T_PromoMultiLevelPrice b only has to exist; none of its columns are selected.
                ls_sql = "SELECT a.*, c." & "PromoName" & ", c." & "Sunday" & ", c." & "Monday" & ", c." & "Tuesday" & ", c." & "Wednesday" _
                & ", c." & "Thursday" & ", c." & "Friday" & ", c." & "Saturday" & ", c." & "MaksimalKelipatan" & ", c." & "Remark" & ", " _
                & "CASE WHEN (l." & "PromoNo" & " IS NULL OR l." & "PromoCount" & " < l." & "PromoLimit" & ") " _
                & " AND (m." & "PromoNo" & " IS NULL OR m." & "PromoMemberCount" & " < m." & "PromoMemberLimit" & ") " _
                & " THEN 0 ELSE 1 END OverLimit " _
                & " FROM T_PromoMultiLevelPriceDet a" _
                & " JOIN T_PromoMultiLevelPrice b ON a." & "PromoNo" & "=b." & "PromoNo" & " AND a." & "ItemID" & "=b." & "ItemID" _
                & " JOIN T_Promo c ON a." & "PromoNo" & "=c." & "PromoNo" _
                & " JOIN T_PromoBranch d ON a." & "PromoNo" & "=d." & "PromoNo" _
                & " LEFT JOIN T_PromoGroupMemberLimit g ON a." & "PromoNo" & "=g." & "PromoNo" & " AND g." & "GroupMemberID = " & pc_StrToSQL(pi_strGrpMemberID) _
                & " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" _
                & " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) _
                & " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) _
                & IIf(ls_criteria = "", "", " WHERE " & ls_criteria) _
                & IIf(ls_OrderBy = "", "", ls_OrderBy) _
                & " ORDER BY a." & "ItemID" & ", a." & "Qty" & " DESC"

                ' On success the method returns here, so the code below runs only after the empty
                ' Catch swallows an error. This query goes through da_GetDS2, while the fallback
                ' uses da_GetDS.
                lDS_Data = da_GetDS2(ls_sql)
                Return lDS_Data
            Catch ex As Exception

            End Try

            ' This query has no join to the group-member limit table, so the group is matched
            ' against the promotion itself.
            ls_OrderBy = ""
            ' The fallback query has no member or coupon-group join. pi_strMemberID and
            ' pi_strGrpCouponID are therefore unused here, and a coupon-group filter is not
            ' applied.
            If Trim(pi_strGrpMemberID) <> "" Then
                ls_OrderBy = IIf(ls_criteria = "", " WHERE ", " AND ") & " (c." & "GroupMemberID" & "= '' OR c." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
            End If

            ' T_PromoBranch is joined on PromoNo alone. Without a branch filter, a promotion set
            ' up for three branches yields each detail row three times. The same holds for the
            ' first query.
            ls_sql = "SELECT a.*, c." & "PromoName" & ", c." & "Sunday" & ", c." & "Monday" & ", c." & "Tuesday" & ", c." & "Wednesday" _
            & ", c." & "Thursday" & ", c." & "Friday" & ", c." & "Saturday" & ", c." & "MaksimalKelipatan" & ", c." & "Remark" & ", " _
            & "0 OverLimit " _
            & " FROM T_PromoMultiLevelPriceDet a" _
            & " JOIN T_PromoMultiLevelPrice b ON a." & "PromoNo" & "=b." & "PromoNo" & " AND a." & "ItemID" & "=b." & "ItemID" _
            & " JOIN T_Promo c ON a." & "PromoNo" & "=c." & "PromoNo" _
            & " JOIN T_PromoBranch d ON a." & "PromoNo" & "=d." & "PromoNo" _
            & IIf(ls_criteria = "", "", " WHERE " & ls_criteria) _
            & IIf(ls_OrderBy = "", "", ls_OrderBy) _
            & " ORDER BY a." & "ItemID" & ", a." & "Qty" & " DESC"
            ' The result is kept in lDS_Data and returned after the Try, at the end of the method.
            lDS_Data = da_GetDS(ls_sql)
        Catch ex As Exception
            ' If the simpler query also fails, the error is shown and Nothing is returned, so
            ' callers must handle Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

        Return lDS_Data
    End Function

End Class
