' Looks up buy-side promotion rows for the point of sale, building SQL text from whichever
' optional filters are supplied. A shared WHERE clause is assembled first from promo, item,
' branch, date, time and weekday filters, then a separate group-member and coupon-group fragment
' is appended after it. The first query joins limit views to compute an OverLimit flag and runs
' through da_GetDS2. If anything in that attempt throws, a simpler query without those joins, with
' OverLimit fixed at 0, runs through da_GetDS instead. Any other failure is shown in a message box
' and the result is Nothing.
Imports System
Imports System.Data
Imports Microsoft.VisualBasic
Imports QuadeTo.modDataAccess
Imports QuadeTo.modProcess
Imports Newtonsoft.Json
Imports ADODB

Partial Public Class clsTransaction

#Region "Promo"

    ''' <summary>
    ''' A string filter applies only when it is non-blank, and the date and time filters only when
    ''' IsDate accepts them, so the defaults add no condition. Leaving both PromoNo and ItemID blank
    ''' changes the result from item rows to one row per promotion.
    ''' </summary>
    Public Function GET_PROMOBUY_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_dtTime As Object = "", Optional ByVal pi_intTanggal As Integer = 0, Optional ByVal pi_strGrpMemberID As String = "", Optional ByVal pi_strMemberID As String = "", _
            Optional ByVal pi_strGrpCouponID As String = "") As DataSet

        Dim l_dsData As DataSet
        Dim l_strSQL As String = ""
        Dim l_strWHERE As String = ""
        ' Holds the group-member and coupon-group conditions, which carry their own leading "
        ' WHERE " or " AND " because they are appended after the main clause.
        Dim l_strGrpMemberID As String = ""
        Try
            ' Each filter adds " AND " only once the clause already holds a condition. With
            ' PromoNo "P1" and BranchID "B1", the clause becomes the PromoNo test, then " AND ",
            ' then the BranchID test.
            If Trim(pi_strPromoNo) <> "" Then
                l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If
            If Trim(pi_strBranchID) <> "" Then
                l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If IsDate(pi_dtDate) Then
                l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " (b." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & " AND b." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            End If
            If IsDate(pi_dtTime) Then
                l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " (b." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & " AND b." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & ")"
            End If
            ' Maps 1 to Monday through 7 to Sunday and requires that weekday's flag to be 1. For
            ' example, 3 adds b.Wednesday= 1, while values outside 1 to 7 add no condition.
            If pi_intTanggal <> 0 Then
                If pi_intTanggal = 1 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Monday" & "= 1"
                End If
                If pi_intTanggal = 2 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Tuesday" & "= 1"
                End If
                If pi_intTanggal = 3 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Wednesday" & "= 1"
                End If
                If pi_intTanggal = 4 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Thursday" & "= 1"
                End If
                If pi_intTanggal = 5 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Friday" & "= 1"
                End If
                If pi_intTanggal = 6 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Saturday" & "= 1"
                End If
                If pi_intTanggal = 7 Then
                    l_strWHERE += IIf(l_strWHERE = "", "", " AND ") + " b." & "Sunday" & "= 1"
                End If
            End If
            Try
                ' NOTE :
                ' 27/01/2023 LEFT JOIN vPromoLimit ini dimunculin lagi. kalo berat, masing2 toko balik komen

                If Trim(pi_strGrpMemberID) <> "" Then
                    ' A promotion with an empty GroupMemberID applies to everyone; otherwise the
                    ' left-joined group limit row for the given group must exist.
                    l_strGrpMemberID = IIf(l_strWHERE = "", " WHERE ", " AND ") + " (b." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) + ")"
                End If

                If Trim(pi_strGrpCouponID) <> "" Then
                    ' Uses WHERE only when neither the main clause nor the group condition exists.
                    ' Because z is left-joined on this same coupon group, this test drops
                    ' promotions that lack it.
                    l_strGrpMemberID += IIf(l_strWHERE = "" And l_strGrpMemberID = "", " WHERE ", " AND ") + " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)
                End If

                If Trim(pi_strPromoNo) = "" And Trim(pi_strItemID) = "" Then
                    ' OverLimit is 0 when the promotion has no overall limit row or its count is
                    ' below the limit, and also has no member limit row or a member count below
                    ' its limit; otherwise it is 1.
                    l_strSQL = "SELECT DISTINCT a.PromoNo, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit)  AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit)  THEN 0 ELSE 1 END OverLimit  FROM T_PromoItemBuy a " + "JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo LEFT JOIN T_PromoGroupMemberLimit g ON a.PromoNo=g.PromoNo AND g.GroupMemberID = " + pc_StrToSQL(pi_strGrpMemberID) + " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " + pc_StrToSQL(pi_strMemberID) + " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " + pc_StrToSQL(pi_strGrpCouponID) + IIf(l_strWHERE = "", "", " WHERE " & l_strWHERE) + IIf(l_strGrpMemberID = "", "", l_strGrpMemberID) + " ORDER BY a." & "PromoNo"
                Else
                    ' With a promo or item given, returns the full item rows ordered by ItemID
                    ' instead of distinct promotion headers.
                    l_strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit)  AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit)  THEN 0 ELSE 1 END OverLimit  FROM T_PromoItemBuy a " + "JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo LEFT JOIN T_PromoGroupMemberLimit g ON a.PromoNo=g.PromoNo AND g.GroupMemberID = " + pc_StrToSQL(pi_strGrpMemberID) + " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " + pc_StrToSQL(pi_strMemberID) + " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " + pc_StrToSQL(pi_strGrpCouponID) + IIf(l_strWHERE = "", "", " WHERE " & l_strWHERE) + IIf(l_strGrpMemberID = "", "", l_strGrpMemberID) + " ORDER BY a." & "ItemID"
                End If

                l_dsData = da_GetDS2(l_strSQL)

            Catch ex As Exception
                ' Resets the fragment because the first attempt's conditions refer to aliases g
                ' and z, which the fallback query does not join.
                l_strGrpMemberID = ""
                If Trim(pi_strGrpMemberID) <> "" Then
                    ' Without the group limit join, matching falls back to the promotion's own
                    ' GroupMemberID.
                    l_strGrpMemberID = IIf(l_strWHERE = "", " WHERE ", " AND ") + " (b." & "GroupMemberID" & "= '' OR b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                End If

                If Trim(pi_strGrpCouponID) <> "" Then
                    ' Without the z join, coupon-group membership is tested with a correlated
                    ' EXISTS.
                    l_strGrpMemberID += IIf(l_strWHERE = "" And l_strGrpMemberID = "", " WHERE ", " AND ") + " EXISTS (SELECT 1 FROM T_PromoCouponGroup z WHERE z.PromoNo = a.PromoNo AND z.CouponGroupID = " & pc_StrToSQL(pi_strGrpCouponID) & ")"
                End If

                If Trim(pi_strPromoNo) = "" And Trim(pi_strItemID) = "" Then
                    ' OverLimit is fixed at 0 here, so callers receive the same columns but no
                    ' limit check.
                    l_strSQL = "SELECT DISTINCT a.PromoNo, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, 0 OverLimit " + " FROM T_PromoItemBuy a " + "JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" + IIf(l_strWHERE = "", "", " WHERE " & l_strWHERE) + IIf(l_strGrpMemberID = "", "", l_strGrpMemberID) + " ORDER BY a." & "PromoNo"
                Else
                    l_strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, 0 OverLimit " + " FROM T_PromoItemBuy a " + "JOIN T_Promo b ON a.PromoNo=b.PromoNo JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" + IIf(l_strWHERE = "", "", " WHERE " & l_strWHERE) + IIf(l_strGrpMemberID = "", "", l_strGrpMemberID) + " ORDER BY a." & "ItemID"
                End If
                l_dsData = da_GetDS(l_strSQL)
            End Try

        Catch ex As Exception
            ' Errors from the filter building or from the fallback query end here, and the caller
            ' receives Nothing and must check for it.
            MsgBox(ex.Message, vbCritical, "ERROR")
            l_dsData = Nothing
        End Try
        Return l_dsData

    End Function

#End Region

End Class
