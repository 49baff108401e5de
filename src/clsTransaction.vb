' Builds and runs one SQL query that returns promo discount rows for point-of-sale use, narrowed
' by whichever optional criteria are supplied. The method first collects plain filters into one
' clause, then a separate group-member and coupon-group clause, and joins promo, branch,
' member-limit and coupon tables to compute an OverLimit flag per row. If that query throws, a
' simpler query without the limit and coupon joins is run instead, with OverLimit fixed at 0. Any
' other failure shows a message box and returns Nothing.
Imports QuadeTo.modDataAccess
Imports QuadeTo.modProcess
Imports IsmartDev
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.Interaction

Partial Public Class clsTransaction

#Region "Promo Discount"
    ''' <summary>
    ''' Every parameter is optional; an empty string, a zero day number, or a date or time value for
    ''' which IsDate is false adds no condition.
    ''' </summary>
    Public Function GET_PROMODISC_POS(Optional pi_strPromoNo As String = "", _
                                   Optional pi_strItemID As String = "", _
                                   Optional pi_strBranchID As String = "", _
                                   Optional pi_dtDate As Object = "", _
                                   Optional pi_dtTime As Object = "", _
                                   Optional pi_intTanggal As Integer = 0, _
                                   Optional pi_strGrpMemberID As String = "", Optional pi_strMemberID As String = "", _
                                   Optional pi_strGrpCouponID As String = "") As DataSet

        ' strFilter holds bare conditions without a leading WHERE, while strSQL2 carries its own
        ' leading WHERE or AND.
        Dim strSQL As String, strFilter As String, strSQL2 As String, strOrderBy As String

        strSQL = ""
        strFilter = ""
        strSQL2 = ""
        strOrderBy = ""

        Try
            ' " AND " is inserted only once strFilter is non-empty, so the first condition has no
            ' connector; promo P1 with item I9 gives " a.PromoNo=… AND  a.ItemID=…".
            If Trim(pi_strPromoNo) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            If Trim(pi_strItemID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strBranchID) <> "" Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            ' Both date bounds are inclusive, so a promo whose range ends on the given date still
            ' matches.
            If IsDate(pi_dtDate) Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " (b." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & " AND " & _
                                                                "b." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            If IsDate(pi_dtTime) Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " (b." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & " AND " & _
                                                                 "b." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & ")"
            ' Values 1 to 7 select Monday through Sunday; any other non-zero value adds no day
            ' condition.
            If pi_intTanggal <> 0 Then
                If pi_intTanggal = 1 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Monday" & "= 1"
                If pi_intTanggal = 2 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Tuesday" & "= 1"
                If pi_intTanggal = 3 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Wednesday" & "= 1"
                If pi_intTanggal = 4 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Thursday" & "= 1"
                If pi_intTanggal = 5 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Friday" & "= 1"
                If pi_intTanggal = 6 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Saturday" & "= 1"
                If pi_intTanggal = 7 Then strFilter = strFilter & IIf(strFilter = "", "", " AND ") & " b." & "Sunday" & "= 1"
            End If

            ' A failure anywhere in this inner block switches to the fallback query rather than to
            ' the error message.
            Try
                ' A promo passes if it has no group member set or a limit row for this group was
                ' joined; strSQL2 is still empty here, so it is assigned rather than appended.
                If Trim(pi_strGrpMemberID) <> "" Then strSQL2 = IIf(strFilter = "", " WHERE ", " AND ") & " (b." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                ' WHERE is used only when neither earlier clause exists; requiring z.CouponGroupID
                ' to equal the value drops rows where the left join found no coupon group.
                If Trim(pi_strGrpCouponID) <> "" Then strSQL2 = strSQL2 & IIf(strFilter = "" AndAlso strSQL2 = "", " WHERE ", " AND ") & " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)

                ''Cek Promo Discount Keterbatasan Transaksi Promo

                strSQL = "SELECT a.*, b." & "PromoName" & ", b." & "Sunday" & ", b." & "Monday" & ", b." & "Tuesday" & ", b." & "Wednesday" & ", b." & "Thursday" & ", b." & "Friday" & _
                            ", b." & "Saturday" & ", b." & "MaksimalKelipatan" & ", b." & "Remark" & ", " & _
                            "CASE WHEN (l." & "PromoNo" & " IS NULL OR l." & "PromoCount" & " < l." & "PromoLimit" & ")  AND (m." & "PromoNo" & " IS NULL OR m." & "PromoMemberCount" & " < m." & "PromoMemberLimit" & ")  " & _
                            "THEN 0 ELSE 1 END OverLimit " & _
                            " FROM " & "T_PromoDiscount" & " a JOIN " & "T_Promo" & " b ON a." & "PromoNo" & "=b." & "PromoNo" & _
                            " JOIN " & "T_PromoBranch" & " c ON a." & "PromoNo" & "=c." & "PromoNo" & _
                            " LEFT JOIN T_PromoGroupMemberLimit g ON a." & "PromoNo" & "=g." & "PromoNo" & " AND g." & "GroupMemberID" & " = " & pc_StrToSQL(pi_strGrpMemberID) & _
                            " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                            " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                            " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                            IIf(strFilter = "", "", " WHERE " & strFilter) & _
                            IIf(strSQL2 = "", "", strSQL2) & _
                            " ORDER BY " & "ItemName"


                ' OverLimit is 0 only when both the overall limit and this member's limit are
                ' absent or not yet reached; with PromoCount 5 and PromoLimit 5 it is 1. Rows are
                ' ordered by ItemName.
                GET_PROMODISC_POS = da_GetDS2(strSQL)
            Catch Ex1 As Exception
                ' The fallback rebuilds strSQL2 without the coupon condition, and it compares the
                ' group member against b instead of the limit table.
                strSQL2 = ""
                If Trim(pi_strGrpMemberID) <> "" Then strSQL2 = IIf(strFilter = "", " WHERE ", " AND ") & " (b." & "GroupMemberID" & "= '' OR b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"

                ' T_Promo and T_PromoBranch are left-joined here, so branch or date filters in
                ' strFilter still exclude rows lacking those records.
                strSQL = "SELECT a.*, b." & "PromoName" & ", b." & "Sunday" & ", b." & "Monday" & ", b." & "Tuesday" & ", b." & "Wednesday" & ", b." & "Thursday" & ", b." & "Friday" & _
                            ", b." & "Saturday" & ", b." & "MaksimalKelipatan" & ", b." & "Remark" & ", " & _
                            "0 OverLimit " & _
                            " FROM " & "T_PromoDiscount" & " a LEFT JOIN " & "T_Promo" & " b ON a." & "PromoNo" & "=b." & "PromoNo" & _
                            " LEFT JOIN " & "T_PromoBranch" & " c ON a." & "PromoNo" & "=c." & "PromoNo" & _
                            IIf(strFilter = "", "", " WHERE " & strFilter) & _
                            IIf(strSQL2 = "", "", strSQL2) & " ORDER BY " & "ItemName"
                ' An exception from this call is not retried and reaches the outer handler.
                GET_PROMODISC_POS = da_GetDS(strSQL)
            End Try
        Catch ex As Exception
            ' Callers receive Nothing after the message, so they must check the result before use.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMODISC_POS = Nothing
        End Try
    End Function

#End Region
End Class
