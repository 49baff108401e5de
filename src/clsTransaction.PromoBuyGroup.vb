Imports System.Drawing.Printing
Imports System.Math
Imports System.Data.SqlTypes
Imports QuadeTo.byt

Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns buy-group promotion rows, or Nothing after an error, and a blank argument adds no
    ''' filter for that field. T_PromoItemGroupBuy is joined to I_ItemGrouping, so an item filter
    ''' matches a promotion when the item belongs to one of its item groups.
    ''' </summary>
    Public Function GET_PROMOBUYGRP_POS(Optional ByVal pi_strPromoNo As String = "", _
                                   Optional ByVal pi_strItemID As String = "", _
                                  Optional ByVal pi_strBranchID As String = "", _
                                  Optional ByVal pi_dtDate As Object = "", _
                                  Optional ByVal pi_dtTime As Object = "", _
                                  Optional ByVal pi_intTanggal As Integer = 0, _
                                  Optional ByVal pi_strGrpMemberID As String = "", _
                                  Optional ByVal pi_strMemberID As String = "", _
                             Optional ByVal pi_strGrpCouponID As String = "") As DataSet
        Dim strSQL As String = ""
        ' strWhere holds the shared conditions without the WHERE keyword. strWhereM carries its
        ' own leading " WHERE " or " AND " because it is appended straight after strWhere.
        Dim strWhere As String = ""
        Dim strWhereM As String = ""

        Try

            If Trim(pi_strPromoNo) <> "" Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            ' The item is tested on x, the grouping row, not on the promotion row. A promotion
            ' matches through any item in its group.
            If Trim(pi_strItemID) <> "" Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " x." & "ItemId" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strBranchID) <> "" Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)



            ' The default "" fails IsDate, so no date filter is added. The range is inclusive at
            ' both ends, and the time filter below works the same way.
            If IsDate(pi_dtDate) Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " (b." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & _
                                        " AND b." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            End If

            If IsDate(pi_dtTime) Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " (b." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & _
                                        " AND b." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & ")"
            End If

            ' 1 is Monday through 7 is Sunday. Zero skips the weekday filter, and any value
            ' outside 1 to 7 adds no condition.
            If pi_intTanggal <> 0 Then
                If pi_intTanggal = 1 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Monday" & "= 1"
                If pi_intTanggal = 2 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Tuesday" & "= 1"
                If pi_intTanggal = 3 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Wednesday" & "= 1"
                If pi_intTanggal = 4 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Thursday" & "= 1"
                If pi_intTanggal = 5 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Friday" & "= 1"
                If pi_intTanggal = 6 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Saturday" & "= 1"
                If pi_intTanggal = 7 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Sunday" & "= 1"
            End If

            ' If the query with the limit views throws, the Catch builds and runs a simpler query
            ' without showing a message.
            Try
                If Trim(pi_strGrpMemberID) <> "" Then
                    ' A promotion with an empty GroupMemberID applies to every member group.
                    ' Otherwise the member group must match through the g join. The prefix depends
                    ' on strWhere, since strWhereM follows it directly.
                    strWhereM = IIf(strWhere = "", " WHERE ", " AND ") & " (b." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                End If

                If Trim(pi_strGrpCouponID) <> "" Then
                    ' With only a coupon group given, both strings are empty and the prefix is "
                    ' WHERE ". If a member group or any other filter is also present, the prefix
                    ' is " AND ".
                    strWhereM = strWhereM & IIf(strWhere = "" And strWhereM = "", " WHERE ", " AND ") & " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)
                End If

                ' Without a promo or item, one row per promotion is returned, ordered by PromoNo.
                ' Otherwise buy-group rows are returned, ordered by ItemGroupID.
                If Trim(pi_strPromoNo) = "" And Trim(pi_strItemID) = "" Then
                    ' OverLimit is 1 once either count reaches its limit. For example, PromoCount
                    ' 5 with PromoLimit 5 fails 5 < 5 and gives 1. With no limit row, or with both
                    ' counts below their limits, it is 0. DISTINCT folds the repeats that come
                    ' from the grouping and branch joins.
                    strSQL = "SELECT DISTINCT a.PromoNo, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, " & _
                                    "b.MaksimalKelipatan, b.Remark, " & _
                                    "CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit)  " & _
                                    "AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit)  " & _
                                    "THEN 0 ELSE 1 END OverLimit  " & _
                                    "FROM T_PromoItemGroupBuy a JOIN I_ItemGrouping x ON a.ItemGroupID=x.ItemGroupID JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo " & _
                                    "LEFT JOIN T_PromoGroupMemberLimit g ON a.PromoNo=g.PromoNo AND g.GroupMemberID = " & pc_StrToSQL(pi_strGrpMemberID) & _
                                   " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                                   " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                                   " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                                    IIf(strWhere = "", "", " WHERE " & strWhere) & IIf(strWhereM = "", "", strWhereM) & " ORDER BY a." & "PromoNo"
                Else
                    ' DISTINCT a.* collapses the copies of each buy-group row that the
                    ' I_ItemGrouping and T_PromoBranch joins produce.
                    strSQL = "SELECT DISTINCT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, " & _
                                    "CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit)  " & _
                                    "AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit)  " & _
                                    "THEN 0 ELSE 1 END OverLimit  " & _
                                    "FROM T_PromoItemGroupBuy a JOIN I_ItemGrouping x ON a.ItemGroupID=x.ItemGroupID JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo " & _
                                    "LEFT JOIN T_PromoGroupMemberLimit g ON a.PromoNo=g.PromoNo AND g.GroupMemberID = " & pc_StrToSQL(pi_strGrpMemberID) & _
                                   " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                                   " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                                   " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                                   IIf(strWhere = "", "", " WHERE " & strWhere) & IIf(strWhereM = "", "", strWhereM) & " ORDER BY a." & "ItemGroupID"
                End If

                ' Returning here keeps the fallback from running unless the query above threw.
                Return da_GetDS2(strSQL)

            Catch ex As Exception
                ' strWhereM is rebuilt because the fallback has no g join, so the member group is
                ' matched on b.GroupMemberID. The coupon condition is dropped, as z is not joined
                ' here.
                strWhereM = ""
                If Trim(pi_strGrpMemberID) <> "" Then
                    strWhereM = IIf(strWhere = "", " WHERE ", " AND ") & " (b." & "GroupMemberID" & "= '' OR b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                End If

                ' Without the limit views, OverLimit is fixed at 0, so no promotion is flagged as
                ' over its limit.
                If Trim(pi_strPromoNo) = "" And Trim(pi_strItemID) = "" Then
                    strSQL = "SELECT DISTINCT a.PromoNo, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, " & _
                               "0 OverLimit  " & _
                               "FROM T_PromoItemGroupBuy a JOIN I_ItemGrouping x ON a.ItemGroupID=x.ItemGroupID JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                               IIf(strWhere = "", "", " WHERE " & strWhere) & IIf(strWhereM = "", "", strWhereM) & " ORDER BY a." & "PromoNo"
                Else
                    ' This query has no DISTINCT. Each buy-group row appears once for every
                    ' matching grouping row and branch, ordered by ItemId.
                    strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, " & _
                               "0 OverLimit  " & _
                               "FROM T_PromoItemGroupBuy a JOIN I_ItemGrouping x ON a.ItemGroupID=x.ItemGroupID JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                               IIf(strWhere = "", "", " WHERE " & strWhere) & IIf(strWhereM = "", "", strWhereM) & " ORDER BY a." & "ItemId"
                End If

                Return da_GetDS(strSQL)
            End Try
        Catch ex As Exception
            ' A failure outside the inner Try, including a failure of the fallback query, shows a
            ' message and returns Nothing. Callers must check for Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the free-item rows of T_PromoItemGet with the promotion header columns, or Nothing
    ''' after an error. Only promo, item and branch can filter the rows. There is no date, weekday,
    ''' member or limit check. A promotion linked to several branches appears once per branch unless
    ''' a branch is given.
    ''' </summary>
    Public Function GET_PROMOGET_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", _
                                  Optional ByVal pi_strBranchID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try
            If Trim(pi_strPromoNo) <> "" Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            If Trim(pi_strItemID) <> "" Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strBranchID) <> "" Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)

            strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark" & _
                     " FROM T_PromoItemGet a JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                     IIf(strWhere = "", "", " WHERE " & strWhere) & " ORDER BY a." & "ItemID"

            ' The rows are ordered by ItemID. A promo filter alone returns all of that promotion's
            ' free items.
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

End Class
