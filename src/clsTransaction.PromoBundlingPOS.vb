' Builds and runs SQL SELECT statements that the point-of-sale side uses to read promotions:
' special-price purchase promos, bundling promo headers, bundling detail lines and the I_PromoType
' table. Each lookup joins its promo rows to T_Promo for the name, weekday flags,
' MaksimalKelipatan and Remark, and to T_PromoBranch so that results can be filtered by branch.
' Optional filters are added to the WHERE clause only when the argument is non-blank, and each
' value is passed through pc_StrToSQL. Results come back as a DataSet from da_GetDS or da_GetDS2.
' On an error the user sees a message box and the function returns Nothing, so callers must check
' for Nothing before reading tables.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Management
Imports System.Security.Cryptography
Imports System.Data.Sql
Imports System.Data.OleDb

Partial Public Class clsTransaction
    ''' <summary>
    ''' Because both joins are inner joins, a special-price row appears only if its promo has a
    ''' T_Promo row and at least one T_PromoBranch row. Without a branch filter, a promo linked to
    ''' three branches returns each of its item rows three times.
    ''' </summary>
    Public Function GET_PROMOSPECPRICE_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "") As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strCriteria As String = ""

        Try
            ' The IIf puts " AND " before a condition only when one is already present. For
            ' example, PromoNo P1 plus ItemID I1 gives "a.PromoNo=… AND a.ItemID=…", and with no
            ' arguments there is no WHERE clause at all.
            If Trim(pi_strPromoNo) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            If Trim(pi_strItemID) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strBranchID) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)

            ls_strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, " & _
                    "b.Saturday, b.MaksimalKelipatan, b.Remark " & _
                    "FROM T_PromoPurchaseSpecPrice a " & _
                    "JOIN T_Promo b ON a.PromoNo=b.PromoNo " & _
                    "JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                    IIf(ls_strCriteria = "", "", " WHERE " & ls_strCriteria) & _
                    " ORDER BY a." & "ItemID"


            GET_PROMOSPECPRICE_POS = da_GetDS(ls_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            GET_PROMOSPECPRICE_POS = Nothing
        End Try

    End Function
    ''' <summary>
    ''' This function tries a full query first, with promo-wide limits, per-member limits,
    ''' group-member limits and coupon groups. If that query throws for any reason, it runs a
    ''' reduced query instead. The default "" for the date and time objects fails IsDate, so no date
    ''' or time filter is applied unless a date-like value is passed.
    ''' </summary>
    Public Function GET_PROMOBUNDLING_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_dtDate As Object = "", Optional ByVal pi_dtTime As Object = "", Optional ByVal pi_intTanggal As Integer = 0, Optional ByVal pi_strGrpMemberID As String = "", Optional ByVal pi_strMemberID As String = "", Optional ByVal pi_strGrpCouponID As String = "") As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strCriteria As String = ""
        Dim ls_strMember As String = ""

        Try
            If Trim(pi_strPromoNo) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            If Trim(pi_strBranchID) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            ' Both bounds are inclusive, so a promo whose EffectiveDateTo equals the given date
            ' still matches.
            If IsDate(pi_dtDate) Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " (b." & "EffectiveDateFrom" & "<=" & pc_StrToSQL(pi_dtDate) & " AND b." & "EffectiveDateTo" & ">=" & pc_StrToSQL(pi_dtDate) & ")"
            If IsDate(pi_dtTime) Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " (b." & "EffectiveTimeFrom" & "<=" & pc_StrToSQL(pi_dtTime) & " AND b." & "EffectiveTimeTo" & ">=" & pc_StrToSQL(pi_dtTime) & ")"
            ' 1 maps to Monday and 7 to Sunday. Any value outside 0–7 adds no weekday condition,
            ' so it behaves like 0.
            If pi_intTanggal <> 0 Then
                If pi_intTanggal = 1 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Monday" & "= 1"
                If pi_intTanggal = 2 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Tuesday" & "= 1"
                If pi_intTanggal = 3 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Wednesday" & "= 1"
                If pi_intTanggal = 4 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Thursday" & "= 1"
                If pi_intTanggal = 5 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Friday" & "= 1"
                If pi_intTanggal = 6 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Saturday" & "= 1"
                If pi_intTanggal = 7 Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " b." & "Sunday" & "= 1"
            End If

            ' This inner Try swallows every exception from building or running the full query, so
            ' control falls through to the reduced query below.
            Try
                ' g is left-joined only on rows for the given group, so this condition passes for
                ' a promo open to all groups (empty b.GroupMemberID) or for one that has a
                ' T_PromoGroupMemberLimit row for that group.
                If Trim(pi_strGrpMemberID) <> "" Then ls_strMember = IIf(ls_strCriteria = "", "", " AND ") & " (b." & "GroupMemberID" & "= '' OR g." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
                ' Testing z.CouponGroupID in the WHERE clause turns the left join into a required
                ' match: the promo must have a T_PromoCouponGroup row for the given coupon group.
                If Trim(pi_strGrpCouponID) <> "" Then ls_strMember = ls_strMember & IIf(ls_strCriteria & ls_strMember = "", "", " AND ") & " z." & "CouponGroupID" & "=" & pc_StrToSQL(pi_strGrpCouponID)
                ' OverLimit is 0 only when the promo-wide limit and the member limit are both
                ' absent or not yet reached. For example, PromoCount 5 with PromoLimit 5 fails 5 <
                ' 5 and yields 1. The first, unnamed column counts bundling detail rows, and ORDER
                ' BY 1 DESC lists promos with more detail lines first, so a 3-line bundle comes
                ' before a 2-line one.
                ls_strSQL = "SELECT (SELECT COUNT(*) FROM T_PromoBundlingDetail d WHERE a." & "PromoNo" & "=d." & "PromoNo" & "), a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, " & _
                            "b.Saturday, b.MaksimalKelipatan, b.Remark, " & _
                            "CASE WHEN (l.PromoNo IS NULL OR l.PromoCount < l.PromoLimit) " & _
                            " AND (m.PromoNo IS NULL OR m.PromoMemberCount < m.PromoMemberLimit) " & _
                            " THEN 0 ELSE 1 END OverLimit " & _
                            " FROM T_PromoBundling a " & _
                            "JOIN T_Promo b ON a.PromoNo=b.PromoNo " & _
                            "JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                            " LEFT JOIN T_PromoGroupMemberLimit g ON a.PromoNo=g.PromoNo AND g.GroupMemberID = " & pc_StrToSQL(pi_strGrpMemberID) & _
                            " LEFT JOIN " & "vPromoLimit" & " l ON a." & "PromoNo" & "=l." & "PromoNo" & _
                            " LEFT JOIN " & "vPromoMemberLimit" & " m ON a." & "PromoNo" & "=m." & "PromoNo" & " AND m." & "MemberID" & " = " & pc_StrToSQL(pi_strMemberID) & _
                            " LEFT JOIN " & "T_PromoCouponGroup" & " z ON a." & "PromoNo" & "=z." & "PromoNo" & " AND z." & "CouponGroupID" & " = " & pc_StrToSQL(pi_strGrpCouponID) & _
                            IIf(ls_strCriteria & ls_strMember = "", "", " WHERE " & ls_strCriteria & ls_strMember) & _
                            " ORDER BY 1 DESC, a." & "PromoNo"

                ' Exit Function returns the full result and skips the reduced query.
                GET_PROMOBUNDLING_POS = da_GetDS2(ls_strSQL)
                Exit Function
            Catch ex As Exception
            End Try
            ' The fallback has no join to T_PromoGroupMemberLimit, so the member group is matched
            ' on b.GroupMemberID. An empty GroupMemberID still means the promo is open to every
            ' group. The coupon condition is dropped, as z is not joined here.
            ls_strMember = ""
            If Trim(pi_strGrpMemberID) <> "" Then ls_strMember = IIf(ls_strCriteria = "", "", " AND ") & " (b." & "GroupMemberID" & "= '' OR b." & "GroupMemberID" & "=" & pc_StrToSQL(pi_strGrpMemberID) & ")"
            ' OverLimit is the constant 0, so callers still find the column but no limits are
            ' checked on this path.
            ls_strSQL = "SELECT (SELECT COUNT(*) FROM T_PromoBundlingDetail d WHERE a." & "PromoNo" & "=d." & "PromoNo" & "), a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, " & _
                        "b.Saturday, b.MaksimalKelipatan, b.Remark, 0 OverLimit " & _
                        " FROM T_PromoBundling a " & _
                        "JOIN T_Promo b ON a.PromoNo=b.PromoNo " & _
                        "JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                        IIf(ls_strCriteria & ls_strMember = "", "", " WHERE " & ls_strCriteria & ls_strMember) & _
                        " ORDER BY 1 DESC, a." & "PromoNo"

            ' An error here is not caught by the inner handler, so it reaches the outer Catch,
            ' which shows the message and returns Nothing.
            GET_PROMOBUNDLING_POS = da_GetDS(ls_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            GET_PROMOBUNDLING_POS = Nothing
        End Try

    End Function
    ''' <summary>
    ''' With left joins, detail rows whose promo has no T_Promo or T_PromoBranch row are still
    ''' returned, with null promo columns. When a branch filter is given, the c.BranchID test in the
    ''' WHERE clause drops those rows again.
    ''' </summary>
    Public Function GET_PROMOBUNDLINGDET_POS(Optional ByVal pi_strPromoNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBranchID As String = "") As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strCriteria As String = ""

        Try
            If Trim(pi_strPromoNo) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " a." & "PromoNo" & "=" & pc_StrToSQL(pi_strPromoNo)
            If Trim(pi_strItemID) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            If Trim(pi_strBranchID) <> "" Then ls_strCriteria = ls_strCriteria & IIf(ls_strCriteria = "", "", " AND ") & " c." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)


            ls_strSQL = "SELECT a.*, b.PromoName, b.Sunday, b.Monday, b.Tuesday, b.Wednesday, b.Thursday, b.Friday, " & _
                    "b.Saturday, b.MaksimalKelipatan, b.Remark " & _
                    "FROM T_PromoBundlingDetail a " & _
                    "LEFT JOIN T_Promo b ON a.PromoNo=b.PromoNo " & _
                    "LEFT JOIN T_PromoBranch c ON a.PromoNo=c.PromoNo" & _
                    IIf(ls_strCriteria = "", "", " WHERE " & ls_strCriteria) & _
                    " ORDER BY a." & "ItemID"


            GET_PROMOBUNDLINGDET_POS = da_GetDS(ls_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            GET_PROMOBUNDLINGDET_POS = Nothing
        End Try

    End Function
    ''' <summary>
    ''' ls_strCriteria is never assigned a condition, so the query always returns every row of
    ''' I_PromoType.
    ''' </summary>
    Public Function GET_PROMOPRIORITY() As DataSet
        Dim ls_strSQL As String = ""
        Dim ls_strCriteria As String = ""

        Try

            ls_strSQL = "SELECT * FROM I_PromoType" & _
                    IIf(ls_strCriteria = "", "", " WHERE " & ls_strCriteria)


            GET_PROMOPRIORITY = da_GetDS(ls_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            GET_PROMOPRIORITY = Nothing
        End Try

    End Function
End Class
