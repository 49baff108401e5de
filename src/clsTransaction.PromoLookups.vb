' Builds filtered SELECT statements for promotions and their related branch, member-group, coupon
' and member-detail data, and returns each result as a DataSet from da_GetDS. Every lookup follows
' the same path: an empty criteria string gains one clause per supplied argument, joined by " AND
' " only once it is non-empty, and the finished text becomes a WHERE clause. Each supplied value
' passes through pc_StrToSQL before it is spliced in. On any exception a lookup shows the message
' in a critical message box and returns Nothing, so callers must test for Nothing before using the
' DataSet.
Imports ADODB
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Math
Imports System.Windows

Partial Public Class clsTransaction

#Region "Promo"

    ''' <summary>
    ''' Returns T_Promo rows matching every non-blank filter together. Example: pi_strCariPromoNo
    ''' "12" with pi_blnActiveOnly True gives "PromoNo LIKE &lt;'%12%'&gt; AND EffectiveDateTo &gt;=
    ''' &lt;today&gt;". With no arguments, every promo is returned in ascending PromoNo order.
    ''' </summary>
    Public Function GET_PROMO(Optional ByVal pi_strPromoNo As String = "" _
                              , Optional ByVal pi_strCariPromoNo As String = "" _
                              , Optional ByVal pi_strCariPromoName As String = "" _
                              , Optional ByVal pi_strCariPromoIDAndName As String = "" _
                              , Optional ByVal pi_blnActiveOnly As Boolean = False _
                              , Optional ByVal pi_blnOrderDesc As Boolean = False _
                             ) As DataSet
        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            ' The Trim tests make whitespace-only arguments count as absent, so a filter is
            ' applied only when it has visible text.
            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "PromoNo" & "=" _
                & pc_StrToSQL(pi_strPromoNo)
            End If

            If Trim(pi_strCariPromoNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "PromoNo" & " LIKE " _
                & pc_StrToSQL("%" & pi_strCariPromoNo & "%")
            End If

            If Trim(pi_strCariPromoName) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "PromoName" & " LIKE " _
                & pc_StrToSQL("%" & pi_strCariPromoName & "%")
            End If

            ' The parentheses keep the OR inside one clause, so filters added before or after
            ' still AND against both alternatives together.
            If Trim(pi_strCariPromoIDAndName) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "(" & "PromoNo" & " LIKE " _
                & pc_StrToSQL("%" & pi_strCariPromoIDAndName & "%") & " OR " & "PromoName" & " LIKE " _
                & pc_StrToSQL("%" & pi_strCariPromoIDAndName & "%") & ")"
            End If

            ' A promo counts as active while today is not yet past its EffectiveDateTo.
            ' EffectiveDateFrom is not checked, so promos that start in the future are included.
            If pi_blnActiveOnly Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "EffectiveDateTo" _
                & " >= " _
                & pc_StrToSQL(Date.Today)
            End If

            strSQL = "SELECT * FROM T_Promo" _
            & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
            & " ORDER BY " & "PromoNo"

            ' " DESC" is appended last because it must follow the ORDER BY column.
            If pi_blnOrderDesc Then
                strSQL = strSQL + " DESC"
            End If

            GET_PROMO = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMO = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reports which promotion detail tables reference each promo that has not yet expired, newest
    ''' PromoNo first.
    ''' </summary>
    Public Function GET_PROMO_CHECKTYPE() As DataSet
        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            ' The criteria string starts empty, so this clause is always the whole WHERE and the
            ' expiry filter is applied on every call.
            strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "p." & "EffectiveDateTo" _
                & " >= " _
                & pc_StrToSQL(Date.Today)

            ' Each LEFT JOIN matches only on PromoNo, so each COALESCE column holds either the
            ' promo's own number or ''. A non-empty column therefore marks that promo type as
            ' present. Repeated detail rows collapse under DISTINCT into one row per promo.
            ' Example: a promo with three T_PromoDiscount rows and no others yields one row, with
            ' only PromoDiscountNo filled.
            strSQL = "SELECT DISTINCT p.PromoNo, COALESCE(d.PromoNo, '') PromoDiscountNo" _
                & ", COALESCE(a.PromoNo, '') PromoDiscountAmountNo" _
                & ", COALESCE(e.PromoNo, '') PromoMultiLevelPriceNo" _
                & ", COALESCE(b.PromoNo, '') PromoItemBuyNo" _
                & ", COALESCE(g.PromoNo, '') PromoItemGroupBuyNo" _
                & ", COALESCE(u.PromoNo, '') PromoBundlingNo" _
                & ", COALESCE(r.PromoNo, '') T_PromoPurchaseNo" _
                & " FROM T_Promo p" _
                & " LEFT JOIN T_PromoDiscount d" _
                & " ON p.PromoNo = d.PromoNo" _
                & " LEFT JOIN T_PromoDiscountAmount a" _
                & " ON p.PromoNo = a.PromoNo" _
                & " LEFT JOIN T_PromoMultiLevelPrice e" _
                & " ON p.PromoNo = e.PromoNo" _
                & " LEFT JOIN T_PromoItemBuy b" _
                & " ON p.PromoNo = b.PromoNo" _
                & " LEFT JOIN T_PromoItemGroupBuy g" _
                & " ON p.PromoNo = g.PromoNo" _
                & " LEFT JOIN T_PromoBundling u" _
                & " ON p.PromoNo = u.PromoNo" _
                & " LEFT JOIN T_PromoPurchase r" _
                & " ON p.PromoNo = r.PromoNo" _
                & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                & " ORDER BY p." & "PromoNo" & " DESC"

            GET_PROMO_CHECKTYPE = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMO_CHECKTYPE = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists active branches joined to T_PromoBranch, with STS = 1 for rows that carry a promo
    ''' number. The join is on BranchID alone, and the promo filter sits in the WHERE clause.
    ''' </summary>
    Public Function GET_PROMOBRANCH(Optional ByVal pi_strPromoNo As String = "" _
                              , Optional ByVal pi_blnViewSelected As Boolean = False _
                              , Optional ByVal pi_strZoneID As String = "" _
                             ) As DataSet
        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "b." & "PromoNo" & "=" _
                & pc_StrToSQL(pi_strPromoNo)
            End If

            ' When pi_blnViewSelected is False, the promo clause is widened to also accept
            ' branches with no T_PromoBranch row. Example: "(b.PromoNo = <X> OR (b.BranchID IS
            ' NULL OR b.BranchID = ''))". This wrapping happens before the zone and Active clauses
            ' are added, so those later clauses AND against the whole group.
            If Not pi_blnViewSelected Then
                strCriteria = IIf(strCriteria = "", "", "(" & strCriteria & " OR ") _
                & "(b." & "BranchID" & " IS NULL OR b." & "BranchID" & "= '')" & IIf(strCriteria = "", "", ")")
            End If

            If Trim(pi_strZoneID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "ZoneID" & "=" _
                & pc_StrToSQL(pi_strZoneID)
            End If

            ' Appended unconditionally, so inactive branches never appear, whatever the other
            ' arguments are.
            strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "Active" _
                & "= 1"

            ' b.PromoNo is NULL for unmatched branches, and NULL <> '' is not true, so those rows
            ' fall to ELSE 0. Sorting by STS DESC lists linked branches first, then alphabetically
            ' by name.
            strSQL = "SELECT a.*, b.PromoNo, CASE WHEN b.PromoNo <> '' THEN 1 ELSE 0 END AS STS" _
                    & " FROM M_Branch a LEFT JOIN T_PromoBranch b ON a.BranchId=b.BranchID" _
                    & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                    & " ORDER BY STS DESC, a." & "BranchName"

            GET_PROMOBRANCH = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOBRANCH = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns M_Coupon rows by exact coupon number and/or coupon group. With both arguments blank,
    ''' no WHERE is added and the whole table is returned.
    ''' </summary>
    Public Function GET_COUPONBYNO(Optional ByVal pi_strCouponNo As String = "" _
                              , Optional ByVal pi_strCouponGroup As String = "" _
                             ) As DataSet
        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            If Trim(pi_strCouponNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "CouponNo" _
                & " = " _
                & pc_StrToSQL(pi_strCouponNo)
            End If

            If Trim(pi_strCouponGroup) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "CouponGroupID" _
                & " = " _
                & pc_StrToSQL(pi_strCouponGroup)
            End If

            strSQL = "SELECT * FROM M_Coupon" _
                    & IIf(strCriteria = "", "", " WHERE " & strCriteria)

            GET_COUPONBYNO = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_COUPONBYNO = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists every active branch, marking with STS whether it is assigned to the given promo. The
    ''' filters are zone and a partial BranchId/BranchName search.
    ''' </summary>
    Public Function GET_PROMOBRANCHANDNEW(Optional ByVal pi_strPromoNo As String = "" _
                              , Optional ByVal pi_strZoneID As String = "" _
                              , Optional ByVal pi_strFilter As String = "" _
                             ) As DataSet

        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "Active" _
                & "= 1"

            ' The COALESCE makes a branch with no M_BranchZone row compare as ''.
            If Trim(pi_strZoneID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "COALESCE(z." & "ZoneID" & ", '')" _
                & "=" _
                & pc_StrToSQL(pi_strZoneID)
            End If

            ' One search text is matched against both the branch id and the branch name, inside
            ' parentheses so the OR stays local.
            If Trim(pi_strFilter) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "(a." & "BranchId" & " LIKE " _
                    & pc_StrToSQL("%" & pi_strFilter & "%") _
                    & " OR " & "a." & "BranchName" & " LIKE " _
                    & pc_StrToSQL("%" & pi_strFilter & "%") & ")"
            End If

            ' Filtering T_PromoBranch inside the derived table, rather than in the WHERE clause,
            ' keeps branches unlinked to this promo in the result with STS = 0. pi_strPromoNo is
            ' inserted even when blank, so a blank argument matches only rows whose PromoNo equals
            ' the converted empty value. DISTINCT removes repeats caused by the zone join.
            strSQL = "SELECT DISTINCT a.*,b.PromoNo, CASE WHEN b.PromoNo <> '' THEN 1 ELSE 0 END AS STS" _
                    & " FROM M_Branch a LEFT JOIN" _
                    & " (SELECT * FROM T_PromoBranch WHERE PromoNo=" _
                    & pc_StrToSQL(pi_strPromoNo) _
                    & " ) b" _
                    & " ON a." & "BranchId" & "=b." & "BranchID" _
                    & " LEFT JOIN " & "M_BranchZone" _
                    & " z ON a." & "BranchId" & "=z." & "BranchId" _
                    & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                    & " ORDER BY STS DESC, a." & "BranchName"

            GET_PROMOBRANCHANDNEW = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOBRANCHANDNEW = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists M_GroupMember rows joined to T_PromoGroupMemberLimit, following the same
    ''' selected/unselected logic as GET_PROMOBRANCH but keyed on GroupMemberID.
    ''' </summary>
    Public Function GET_PROMOGRPMBR(Optional ByVal pi_strPromoNo As String = "" _
                              , Optional ByVal pi_blnViewSelected As Boolean = False _
                              , Optional ByVal pi_strGroupMemberID As String = "" _
                             ) As DataSet
        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "b." & "PromoNo" & "=" _
                & pc_StrToSQL(pi_strPromoNo)
            End If

            ' As in GET_PROMOBRANCH, pi_blnViewSelected False also admits members with no limit
            ' row, and the group is wrapped before the member-ID clause is ANDed on.
            If Not pi_blnViewSelected Then
                strCriteria = IIf(strCriteria = "", "", "(" & strCriteria & " OR ") _
                & "(b." & "GroupMemberID" & " IS NULL OR b." & "GroupMemberID" & "= '')" & IIf(strCriteria = "", "", ")")
            End If

            If Trim(pi_strGroupMemberID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "GroupMemberID" & "=" _
                & pc_StrToSQL(pi_strGroupMemberID)
            End If

            ' COALESCE gives unlinked members a PromoGroupMemberLimit of 0 instead of NULL. STS
            ' DESC puts members with a promo first.
            strSQL = "SELECT a.*, COALESCE(b.PromoGroupMemberLimit, 0) PromoGroupMemberLimit" _
                & ", b.PromoNo, CASE WHEN b.PromoNo <> '' THEN 1 ELSE 0 END AS STS" _
                    & " FROM M_GroupMember a LEFT JOIN T_PromoGroupMemberLimit b ON a.GroupMemberID=b.GroupMemberID" _
                    & IIf(strCriteria = "", "", " WHERE " & strCriteria) _
                    & " ORDER BY STS DESC, a." & "GroupMemberName"

            GET_PROMOGRPMBR = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOGRPMBR = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads vPromoMemberDetail with optional exact matches on promo, branch and member. With all
    ''' three blank, the whole view is returned unfiltered.
    ''' </summary>
    Public Function GET_PROMOMBRDETAIL(Optional ByVal pi_strPromoNo As String = "" _
                              , Optional ByVal pi_strBranchID As String = "" _
                              , Optional ByVal pi_strMemberID As String = "" _
                             ) As DataSet
        Dim strSQL As String
        Dim strCriteria As String
        Try
            strSQL = ""
            strCriteria = ""

            If Trim(pi_strPromoNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "PromoNo" & "=" _
                & pc_StrToSQL(pi_strPromoNo)
            End If

            If Trim(pi_strBranchID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "BranchID" & "=" _
                & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strMemberID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "a." & "MemberID" & "=" _
                & pc_StrToSQL(pi_strMemberID)
            End If

            strSQL = "SELECT a.* FROM vPromoMemberDetail a" _
                    & IIf(strCriteria = "", "", " WHERE " & strCriteria)

            GET_PROMOMBRDETAIL = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PROMOMBRDETAIL = Nothing
        End Try
    End Function


#End Region


End Class
