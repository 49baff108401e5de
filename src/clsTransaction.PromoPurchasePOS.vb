' Builds SQL text for point-of-sale promotion lookups and returns the query results as DataSets.
' Each function adds optional filters to a WHERE fragment, passing every value through
' pc_StrToSQL, then sends the finished SQL to da_GetDS or da_GetDS2. GET_PROMOPUR_POS first tries
' a query that also joins limit, member-group and coupon data through da_GetDS2. If that attempt
' throws, it quietly runs a simpler query through da_GetDS with OverLimit fixed at 0. Errors in
' the outer blocks show a message box and return Nothing.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Xml.Serialization
Imports Excel = Microsoft.Office.Interop.Excel
Imports OfficeOpenXml

Partial Public Class clsTransaction


    ''' <summary>
    ''' Returns item-group "get" rows with their promo header fields. The item filter is applied on
    ''' I_ItemGrouping, so an item matches through any group that contains it. An empty or blank
    ''' argument drops its filter, and with all three blank there is no WHERE at all. DISTINCT
    ''' collapses duplicates that the group and branch joins can create.
    ''' </summary>
    Public Function GET_PROMOGETGRP_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "") As System.Data.DataSet
        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try
            If Trim(pi_strPromoNo) <> "" Then
                ' The IIf adds " AND " only once a condition already exists. For example, a promo
                ' and a branch with no item give "a.PromoNo=… AND c.BranchID=…".
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " a." & "PromoNo" & _
                "=" & pc_StrToSQL(pi_strPromoNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " x." & "ItemId" & _
                "=" & pc_StrToSQL(pi_strItemID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " c." & "BranchID" & _
                "=" & pc_StrToSQL(pi_strBranchID)
            End If

            strSQL = "SELECT DISTINCT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark" & _
            " FROM T_PromoItemGroupGet a" & _
            " JOIN I_ItemGrouping x ON a.ItemGroupID=x.ItemGroupID" & _
            " JOIN T_Promo b ON a.PromoNo=b.PromoNo" & _
            " JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
            IIf(strWhere = "", "", " WHERE " & strWhere) & _
            " ORDER BY a." & "ItemGroupID"

            ' Callers must handle a Nothing return, because the Catch below swallows the error
            ' after showing it.
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' pi_dtDate and pi_dtTime default to "", which IsDate rejects, so their filters are skipped
    ''' unless a real date or time is passed. pi_intTanggal selects one weekday flag. A value of 0
    ''' or anything outside 1–7 adds no day filter.
    ''' </summary>
    Public Function GET_PROMOPUR_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_dtTime As Object = "", Optional ByVal pi_intTanggal As Integer = 0, Optional ByVal pi_strGrpMemberID As String = "", Optional ByVal pi_strMemberID As String = "", Optional ByVal pi_strGrpCouponID As String = "") As System.Data.DataSet
        Dim sSQL As String = ""
        Dim strWhere As String = ""
        Dim strWhere2 As String = ""

        Try
            If Trim(pi_strPromoNo) <> "" Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " a." & "PromoNo" & _
                "=" & pc_StrToSQL(pi_strPromoNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " a." & "ItemID" & _
                "=" & pc_StrToSQL(pi_strItemID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " c." & "BranchID" & _
                "=" & pc_StrToSQL(pi_strBranchID)
            End If

            ' The date must lie within the promo's effective range, inclusive at both ends. The
            ' time check below works the same way on the time columns.
            If IsDate(pi_dtDate) Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " (b." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & _
                " AND b." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & _
                ")"
            End If

            If IsDate(pi_dtTime) Then
                strWhere = strWhere & _
                IIf(strWhere = "", "", " AND ") & _
                " (b." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & _
                " AND b." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & _
                ")"
            End If

            ' The mapping is 1=Monday through 7=Sunday. For example, 7 appends "b.Sunday= 1", so
            ' only promos enabled on Sundays remain.
            If pi_intTanggal <> 0 Then
                If pi_intTanggal = 1 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Monday" & "= 1"
                If pi_intTanggal = 2 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Tuesday" & "= 1"
                If pi_intTanggal = 3 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Wednesday" & "= 1"
                If pi_intTanggal = 4 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Thursday" & "= 1"
                If pi_intTanggal = 5 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Friday" & "= 1"
                If pi_intTanggal = 6 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Saturday" & "= 1"
                If pi_intTanggal = 7 Then strWhere = strWhere & IIf(strWhere = "", "", " AND ") & " b." & "Sunday" & "= 1"
            End If

            ' This inner Try makes the full query optional. Any exception here is discarded
            ' without a message, and execution continues to the reduced query after it.
            Try
                If Trim(pi_strGrpMemberID) <> "" Then
                    ' strWhere2 is concatenated after the WHERE clause, so it supplies its own "
                    ' WHERE " when strWhere is empty and " AND " otherwise. A promo passes if its
                    ' GroupMemberID is empty or if the left-joined g row for this group member
                    ' exists.
                    strWhere2 = strWhere2 & IIf(strWhere = "" And strWhere2 = "", " WHERE ", " AND ") & " (b." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                End If

                If Trim(pi_strGrpCouponID) <> "" Then
                    ' z is left-joined on the same coupon group ID. Filtering on z.CouponGroupID
                    ' therefore excludes promos that have no matching coupon-group row.
                    strWhere2 = strWhere2 & IIf(strWhere = "" And strWhere2 = "", " WHERE ", " AND ") & " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)
                End If

                ' With neither promo nor item given, the query returns one row per promo, ordered
                ' by PromoNo. Otherwise it returns full T_PromoPurchase rows, ordered by ItemID.
                If Trim(pi_strPromoNo) = "" And Trim(pi_strItemID) = "" Then
                    ' OverLimit is 0 when both limits still allow use. The overall limit passes if
                    ' there is no vPromoLimit row or its count is below the limit. The member
                    ' limit passes if there is no vPromoMemberLimit row for this member or its
                    ' count is below the limit. For example, PromoCount 10 with PromoLimit 10
                    ' gives 1.
                    sSQL = "SELECT DISTINCT a.PromoNo, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit) " & _
                    " AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit) " & _
                    " THEN 0 ELSE 1 END OverLimit " & _
                    " FROM T_PromoPurchase a" & _
                    " JOIN T_Promo b ON a.PromoNo=b.PromoNo" & _
                    " JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                    " LEFT JOIN T_PromoGroupMemberLimit g" & _
                    " ON a.PromoNo=g.PromoNo" & _
                    " AND g.GroupMemberID = " & pc_StrToSQL(pi_strGrpMemberID) & _
                    " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                    " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & _
                    " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                    " LEFT JOIN " & "T_PromoCouponGroup" & _
                    " z ON a." & "PromoNo" & "=z." & "PromoNo" & _
                    " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                    IIf(strWhere = "", "", " WHERE " & strWhere) & _
                    IIf(strWhere2 = "", "", strWhere2) & _
                    " ORDER BY a." & "PromoNo"
                Else
                    sSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit) " & _
                    " AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit) " & _
                    " THEN 0 ELSE 1 END OverLimit " & _
                    " FROM T_PromoPurchase a" & _
                    " JOIN T_Promo b ON a.PromoNo=b.PromoNo" & _
                    " JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                    " LEFT JOIN T_PromoGroupMemberLimit g" & _
                    " ON a.PromoNo=g.PromoNo" & _
                    " AND g.GroupMemberID = " & pc_StrToSQL(pi_strGrpMemberID) & _
                    " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                    " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & _
                    " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                    " LEFT JOIN " & "T_PromoCouponGroup" & _
                    " z ON a." & "PromoNo" & "=z." & "PromoNo" & _
                    " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                    IIf(strWhere = "", "", " WHERE " & strWhere) & _
                    IIf(strWhere2 = "", "", strWhere2) & _
                    " ORDER BY a." & "ItemID"
                End If

                ' Success here returns immediately. The reduced query below runs only when
                ' building or executing this one throws.
                Return da_GetDS2(sSQL)
            Catch ex As Exception
                'DO NOTHING
            End Try

            ' strWhere2 starts again, so the coupon condition (z is not joined here) is dropped.
            ' Group membership is then checked only against b.GroupMemberID.
            strWhere2 = ""
            If Trim(pi_strGrpMemberID) <> "" Then
                strWhere2 = IIf(strWhere = "", " WHERE ", " AND ") & " (b." & "GroupMemberID" & "= '' OR b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
            End If

            ' The reduced query joins no limit views, so OverLimit is always the constant 0.
            ' Limits are not enforced on this path, and the coupon filter is gone.
            If Trim(pi_strPromoNo) = "" And Trim(pi_strItemID) = "" Then
                sSQL = "SELECT DISTINCT a.PromoNo, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, 0 OverLimit " & _
                " FROM T_PromoPurchase a" & _
                " JOIN T_Promo b ON a.PromoNo=b.PromoNo" & _
                " JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                IIf(strWhere = "", "", " WHERE " & strWhere) & _
                IIf(strWhere2 = "", "", strWhere2) & _
                " ORDER BY a." & "PromoNo"
            Else
                sSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, 0 OverLimit " & _
                " FROM T_PromoPurchase a" & _
                " JOIN T_Promo b ON a.PromoNo=b.PromoNo" & _
                " JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                IIf(strWhere = "", "", " WHERE " & strWhere) & _
                IIf(strWhere2 = "", "", strWhere2) & _
                " ORDER BY a." & "ItemID"
            End If

            ' Unlike the first attempt, this query goes through da_GetDS. A failure here reaches
            ' the outer Catch.
            Return da_GetDS(sSQL)
        Catch ex As Exception
            ' Any error outside the inner attempt ends with a message box and a Nothing result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
