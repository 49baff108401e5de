' Builds and runs a SQL query that returns discount-amount promo rows for the POS, filtered by
' optional promo, item, branch, date, time, weekday, member group and coupon group. Plain column
' filters collect in ls_strWhere1, and filters that need the joined member-group and coupon tables
' collect in ls_strWhere2. The first attempt joins limit views and computes an OverLimit flag for
' each row. If that attempt throws, a simpler query without those joins runs instead, with
' OverLimit fixed at 0.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlClient.SqlConnection
Imports System.Data.SqlClient.SqlException
Imports System.Data.SqlClient.SqlParameter
Imports System.Math
Imports ADODB

Partial Public Class clsTransaction

#Region "POS"

#Region "Promo Discount Amount Get Query"
    ''' <summary>
    ''' Every argument is optional. A blank string, a non-date object or a zero weekday leaves that
    ''' filter out, so a call with no arguments applies none of the WHERE filters. Values pass
    ''' through pc_StrToSQL before being spliced into the SQL text.
    ''' </summary>
    Public Function GET_PROMODISCAMOUNT_POS(Optional ByVal pi_strPromoNo As String = "", _
                                            Optional ByVal pi_strItemID As String = "", _
                                            Optional ByVal pi_strBranchID As String = "", _
                                            Optional ByVal pi_dtDate As Object = "", _
                                            Optional ByVal pi_dtTime As Object = "", _
                                            Optional ByVal pi_intTanggal As Integer = 0, _
                                            Optional ByVal pi_strGrpMemberID As String = "", _
                                            Optional ByVal pi_strMemberID As String = "", _
                                            Optional ByVal pi_strGrpCouponID As String = "") As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strWhere1 As String = ""
        Dim ls_strWhere2 As String = ""

        Try
            If Trim(pi_strPromoNo) <> "" Then
                ' " AND " is prefixed only when ls_strWhere1 already holds a condition, so the
                ' first condition starts the clause bare.
                ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            ' IsDate is needed because the parameter defaults to an empty string. A matching promo
            ' has the date between EffectiveDateFrom and EffectiveDateTo, inclusive at both ends.
            If IsDate(pi_dtDate) Then
                ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " (b." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & " AND b." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            End If

            If IsDate(pi_dtTime) Then
                ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " (b." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & " AND b." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & ")"
            End If

            ' 1 maps to Monday through 7 to Sunday, so 3 adds "b.Wednesday= 1". Any other non-zero
            ' value adds nothing.
            If pi_intTanggal <> 0 Then
                If pi_intTanggal = 1 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Monday" & "= 1"
                If pi_intTanggal = 2 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Tuesday" & "= 1"
                If pi_intTanggal = 3 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Wednesday" & "= 1"
                If pi_intTanggal = 4 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Thursday" & "= 1"
                If pi_intTanggal = 5 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Friday" & "= 1"
                If pi_intTanggal = 6 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Saturday" & "= 1"
                If pi_intTanggal = 7 Then ls_strWhere1 += IIf(ls_strWhere1 = "", "", " AND ") & " b." & "Sunday" & "= 1"
            End If

            ' Any exception in this attempt is swallowed, and control falls through to the
            ' fallback query below.
            Try
                If Trim(pi_strGrpMemberID) <> "" Then
                    ' Assigned rather than appended. A promo with an empty GroupMemberID matches
                    ' every group; otherwise the left-joined g row must carry the given group.
                    ls_strWhere2 = IIf(ls_strWhere1 = "", "", " AND ") & " (b." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                End If

                If Trim(pi_strGrpCouponID) <> "" Then
                    ' The AND is left out only when both strings are empty, since ls_strWhere2 is
                    ' placed after ls_strWhere1 in the final text.
                    ls_strWhere2 += IIf(ls_strWhere1 = "" And ls_strWhere2 = "", "", " AND ") & " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)
                End If

                ' OverLimit is 0 when the overall limit row is absent or below PromoLimit and the
                ' member limit row is absent or below PromoMemberLimit; otherwise it is 1. The g,
                ' m and z joins compare against the arguments even when they are blank.
                ls_strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, z.CouponGroupID, " & _
                            "CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit) " & _
                             " AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit) " & _
                             " THEN 0 ELSE 1 END OverLimit " & _
                            " FROM " & "T_PromoDiscountAmount" & " a" & _
                            " JOIN " & "T_Promo" & " b ON a." & "PromoNo" & "=b." & "PromoNo" & _
                            " JOIN " & "T_PromoBranch" & " c ON a." & "PromoNo" & "=c." & "PromoNo" & _
                            " LEFT JOIN " & "T_PromoGroupMemberLimit" & " g ON a." & "PromoNo" & "=g." & "PromoNo" & " AND g." & "GroupMemberID" & " = " & pc_StrToSQL(pi_strGrpMemberID) & _
                            " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                            " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                            " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                            IIf(ls_strWhere1 = "", "", " WHERE " & ls_strWhere1) & IIf(ls_strWhere2 = "", "", IIf(ls_strWhere1 = "", " WHERE ", "") & ls_strWhere2) & _
                            " ORDER BY " & "ItemName"
                ' On success the fallback below is skipped.
                Return da_GetDS2(ls_strSQL)
            Catch ex As Exception
            End Try

            ' Reset because the fallback has no g or z aliases. The coupon-group filter is
            ' dropped, and the group filter compares b.GroupMemberID with itself instead.
            ls_strWhere2 = ""
            If Trim(pi_strGrpMemberID) <> "" Then
                ls_strWhere2 = IIf(ls_strWhere1 = "", "", " AND ") & " (b." & "GroupMemberID" & "= '' OR b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
            End If

            ' The joins here are LEFT joins, so amount rows without a promo or branch row can
            ' still come back unless a filter on b or c removes them.
            ls_strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, b.Saturday, b.MaksimalKelipatan, b.Remark, 0 OverLimit " & _
                        " FROM " & "T_PromoDiscountAmount" & " a" & _
                        " LEFT JOIN " & "T_Promo" & " b ON a." & "PromoNo" & "=b." & "PromoNo" & _
                        " LEFT JOIN " & "T_PromoBranch" & " c ON a." & "PromoNo" & "=c." & "PromoNo" & _
                        IIf(ls_strWhere1 = "", "", " WHERE " & ls_strWhere1) & IIf(ls_strWhere2 = "", "", IIf(ls_strWhere1 = "", " WHERE ", "") & ls_strWhere2) & _
                        " ORDER BY " & "ItemName"
            Return da_GetDS(ls_strSQL)

        Catch ex As Exception
            ' Callers receive Nothing after the message box and must handle it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

#End Region

End Class
