' Builds SQL text for deleting promotions, recording per-member promo usage counts, and writing
' and reading login records, then passes it to da_GetDS, da_ExecSQL or a clsSqlBatch to run. Each
' method catches its own exceptions, shows the message in a critical MsgBox, and returns False or
' Nothing, so callers learn of a failure only through the return value. Most values are wrapped
' with pc_StrToSQL before being concatenated into statements. INSERT_LOGIN writes T_Login rows and
' UPDATE_LOGIN_LOGOUT closes them, while GET_LOGIN and GET_LOGINDET read them back joined to
' M_User.
Partial Public Class clsTransaction

    ''' <summary>
    ''' Removes a promotion by its number from the promo header and each detail table named here.
    ''' The result is whatever lo_batch.Exec reports, or False after an exception.
    ''' </summary>
    Public Function DELETE_PROMO(pi_strID As String) As Boolean
        Dim lo_strSQL As String = ""
        Try
            ' All deletes go into one batch separated by SQL_DELI and are sent in one transaction
            ' with the deletes of the other tabs below. The IIf leaves out the separator before the
            ' first statement.
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoBranch" & _
                                    " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoDiscount" & _
                                    " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoMultiLevelPrice" & _
                                    " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoMultiLevelPriceDet" & _
                                    " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoItemBuy" & _
                                   " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoItemGet" & _
                                   " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)

            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoBundling" & _
                        " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoBundlingDetail" & _
                    " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)

            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoPurchase" & _
                                   " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " DELETE FROM " & "T_PromoPurchaseSpecPrice" & _
                                  " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            ' The promo form saves these tabs too, so their lines go with the promo; otherwise a
            ' new promo that reuses the number would find them.
            Dim lo_batch As New clsSqlBatch
            ' The six tables in this array are queued first, each as its own batch entry. The
            ' concatenated string is added afterwards as a single entry, so these deletes come
            ' before the T_Promo delete in the batch.
            For Each lo_strTable As String In {"T_PromoDiscountAmount", "T_PromoItemGroupBuy", "T_PromoItemGroupGet", "T_PromoCouponGroup", "T_PromoGroupMemberLimit", "T_PromoLimit"}
                lo_batch.Add("DELETE FROM " & lo_strTable & " WHERE PromoNo=" & lo_batch.P(pi_strID))
            Next
            ' T_Promo is appended last, so the header row is deleted only after all of its detail
            ' rows in the same string.
            lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_Promo" & _
                                    " WHERE " & "PromoNo" & "=" & pc_StrToSQL(pi_strID)
            lo_batch.Add(lo_strSQL)
            Return lo_batch.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Stores how many times a member has used a promo, taken from the PromoNo, MemberID and
    ''' PromoMemberCount columns of the first row. It returns False without writing anything when
    ''' neither T_PromoMemberLimit nor vPromoMemberLimit has a row for the pair. An empty first
    ''' table makes Rows(0) throw, which lands in the Catch and also yields False.
    ''' </summary>
    Public Function INSERTUPDATE_PROMOMEMBERCOUNT(ByRef pi_dsUpdPromo As DataSet) As Boolean
        Dim lo_ds As DataSet
        Dim rs As DataSet
        Dim lo_strSQL As String = ""
        Dim lo_strPromoNo As String = ""

        Try
            With pi_dsUpdPromo.Tables(0)

                ' Only the first row of the first table is read. A stored row for the promo and
                ' member takes the new count; only without one is a row inserted.
                lo_strSQL = "SELECT *  FROM T_PromoMemberLimit WHERE PromoNo = " & pc_StrToSQL(.Rows(0).Item("PromoNo")) & _
                            " AND MemberID = " & pc_StrToSQL(.Rows(0).Item("MemberID"))
                lo_ds = da_GetDS(lo_strSQL)
                If lo_ds.Tables(0).Rows.Count > 0 Then
                    ' Only the count is changed; the stored PromoMemberLimit is left as it is.
                    lo_strSQL = "UPDATE T_PromoMemberLimit SET " & "PromoMemberCount = " & pc_StrToSQL(.Rows(0).Item("PromoMemberCount")) & _
                               " WHERE PromoNo = " & pc_StrToSQL(.Rows(0).Item("PromoNo")) & _
                                " AND MemberID = " & pc_StrToSQL(.Rows(0).Item("MemberID"))
                    Return da_ExecSQL(lo_strSQL)
                Else
                    ' With no stored row, the limit must come from the view. If the view has no
                    ' row for this promo and member either, nothing is inserted and the function
                    ' falls through to Return False.
                    lo_strSQL = "SELECT *  FROM vPromoMemberLimit WHERE PromoNo = " & pc_StrToSQL(.Rows(0).Item("PromoNo")) & _
                                " AND MemberID = " & pc_StrToSQL(.Rows(0).Item("MemberID"))
                    rs = da_GetDS(lo_strSQL)
                    If rs.Tables(0).Rows.Count > 0 Then
                        ' PromoMemberLimit is copied from the first view row, while the count
                        ' comes from the caller's row. UpdateDate is set by the database's
                        ' GETDATE() rather than by the client.
                        lo_strSQL = " INSERT INTO T_PromoMemberLimit(PromoNo, MemberID, PromoMemberLimit, PromoMemberCount, UpdateUser, UpdateDate)" & _
                                                                                " VALUES (" & _
                                      pc_StrToSQL(.Rows(0).Item("PromoNo")) & ", " & pc_StrToSQL(.Rows(0).Item("MemberID")) & ", " & _
                                       pc_StrToSQL(rs.Tables(0).Rows(0).Item("PromoMemberLimit")) & ", " & pc_StrToSQL(.Rows(0).Item("PromoMemberCount")) & ", " & _
                                       pc_StrToSQL(G_strUserID) & ", GETDATE())"

                        Return da_ExecSQL(lo_strSQL)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        ' Reached after an exception, or when the view lookup found no row.
        Return False
    End Function

    ''' <summary>
    ''' Returns T_Login rows together with the user's name. A blank or all-space login number adds
    ''' no filter, so every login is returned. The LEFT JOIN keeps logins whose UserID has no M_User
    ''' match, leaving Username null.
    ''' </summary>
    Public Function GET_LOGIN(Optional ByVal pi_strLoginNo As String = "") As DataSet
        Dim lo_strSQL As String = ""
        Dim lo_strWHERE As String = ""

        Try

            If Trim(pi_strLoginNo) <> "" Then lo_strWHERE = lo_strWHERE & IIf(lo_strWHERE = "", "", " AND ") & "a.LoginNo" & "=" & pc_StrToSQL(pi_strLoginNo)

            lo_strSQL = "SELECT a.*, b.Username FROM T_Login a " & _
                        "LEFT JOIN M_User b ON a.UserID= b.UserId" & IIf(lo_strWHERE = "", "", " WHERE " & lo_strWHERE)

            Return da_GetDS(lo_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Inserts one T_Login row for each DataRow in the first table. All inserts are joined with
    ''' SQL_DELI into one string and run by a single da_ExecSQL call. With zero rows the string
    ''' stays empty, and da_ExecSQL is still called with it.
    ''' </summary>
    Public Function INSERT_LOGIN(pi_dsData As DataSet) As Boolean
        Dim lo_strSQL As String = ""

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For n As Integer = 0 To .Rows.Count - 1
                        lo_strSQL = lo_strSQL & IIf(lo_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_Login" & "(" & "LoginNo" & ", " & "BranchId" & ", " & _
                                    "LoginDate" & ", " & "ShiftID" & ", " & "UserID" & ", " & "CashierID" & ") VALUES (" & _
                                    pc_StrToSQL(.Rows(n).Item("LoginNo")) & ", " & pc_StrToSQL(.Rows(n).Item("BranchId")) & ", " & _
                                    pc_StrToSQL(.Rows(n).Item("LoginDate")) & ", " & pc_StrToSQL(.Rows(n).Item("ShiftID")) & ", " & _
                                    pc_StrToSQL(.Rows(n).Item("UserID")) & ", " & pc_StrToSQL(.Rows(n).Item("CashierID")) & ")"
                    Next
                End If
            End With

            Return da_ExecSQL(lo_strSQL)
        Catch ex As Exception
            ' Unlike the other methods here, this shows the inner exception's message when there
            ' is one.
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message), MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function UPDATE_LOGIN_LOGOUT(pi_strLoginNo As String) As Boolean
        Dim lo_strSQL As String = ""

        Try
            ' LogoutDate is taken from pc_GetServerDateTime and is overwritten on every call. A
            ' login number with no matching row updates nothing, but the statement still goes to
            ' da_ExecSQL.
            lo_strSQL = "UPDATE T_Login SET " & "LogoutDate" & "=" & pc_StrToSQL(pc_GetServerDateTime) & _
                        " WHERE " & "LoginNo" & "=" & pc_StrToSQL(pi_strLoginNo)
            Return da_ExecSQL(lo_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns T_LoginDetail rows along with the owning login's user, shift and cashier. Each
    ''' non-blank argument adds one AND condition, so with none given every detail row comes back.
    ''' </summary>
    Public Function GET_LOGINDET(Optional ByVal pi_strID As String = "", Optional pi_strLoginNo As String = "", Optional ByVal pi_strUserID As String = "", _
                                 Optional pi_blnHaventPickedUp As Boolean = False) As DataSet
        Dim lo_strSQL As String = ""
        Dim lo_strWHERE As String = ""

        Try
            If Trim(pi_strID) <> "" Then lo_strWHERE = lo_strWHERE & IIf(lo_strWHERE = "", "", " AND ") & "a.ID" & "=" & pc_StrToSQL(pi_strID)
            If Trim(pi_strLoginNo) <> "" Then lo_strWHERE = lo_strWHERE & IIf(lo_strWHERE = "", "", " AND ") & "a.LoginNo" & "=" & pc_StrToSQL(pi_strLoginNo)
            ' This filter is on the joined T_Login row, so details whose LoginNo has no T_Login
            ' match are dropped whenever a user is given.
            If Trim(pi_strUserID) <> "" Then lo_strWHERE = lo_strWHERE & IIf(lo_strWHERE = "", "", " AND ") & "b.UserID" & "=" & pc_StrToSQL(pi_strUserID)
            ' A detail counts as not picked up when PickUpID is either NULL or an empty string.
            ' For example, with a login number and this flag both given, the WHERE becomes
            ' a.LoginNo= followed by the pc_StrToSQL value, then AND (a.PickUpID IS NULL OR
            ' a.PickUpID= '').
            If pi_blnHaventPickedUp Then lo_strWHERE = lo_strWHERE & IIf(lo_strWHERE = "", "", " AND ") & "(a.PickUpID IS NULL OR a.PickUpID" & "= '')"

            lo_strSQL = "SELECT a.*, b.UserID, c.Username, b.ShiftID, b.CashierID FROM T_LoginDetail a " & _
                        "LEFT JOIN T_Login b ON a.LoginNo= b.LoginNo " & _
                        "LEFT JOIN M_User c ON b.UserID= c.UserId" & IIf(lo_strWHERE = "", "", " WHERE " & lo_strWHERE)
            Return da_GetDS(lo_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
