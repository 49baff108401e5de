' Builds SELECT statements over the S_POS, S_POSDetail and S_BPP tables from optional filter
' arguments, runs them through da_GetDS and returns the resulting DataSet. Each function assembles
' a WHERE clause piece by piece, adding a condition only when its argument is non-blank and
' joining conditions with AND. Every value is passed through pc_StrToSQL before it is spliced into
' the SQL text. On any exception the function shows a message box and returns Nothing, so callers
' must test the result for Nothing before using it.
Imports Microsoft.Office.Interop


Partial Public Class clsTransaction


    ''' <summary>
    ''' Returns S_POS rows filtered by date, POS number, status, branch, shift, cashier and user.
    ''' The dates are typed Object, so the default "" fails IsDate and adds no date condition.
    ''' </summary>
    Public Function GET_POS1_TODAYSALES(Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "", _
                                        Optional ByVal pi_strPOSNo As String = "", Optional ByVal pi_strBranchID As String = "", _
                                        Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", _
                                        Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
        Dim lo_RetRS As DataSet
        Dim lo_str1 As String = ""
        Dim lo_where As String = ""
        Try
            ' Date rules: if both arguments are dates and are equal, it tests POSDate for
            ' equality; if they differ, it builds an inclusive range from the first to the second.
            ' If only one is a date, it tests equality against that one. If neither is a date,
            ' there is no date condition. The range is not swapped, so a first date later than the
            ' second matches no rows.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_where = "POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            If Trim(pi_strPOSNo) <> "" Then
                ' The IIf adds " AND " only when a condition is already present, so the first
                ' condition never starts with a dangling AND.
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If
            If Trim(pi_strSts) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            Else
                ' With no status given, results are limited to the statuses C, Ca, R, P and Pe, so
                ' rows with any other status never appear by default. This branch always adds a
                ' condition, so lo_where is never empty after it.
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "(" & "Sts" & "= 'C' OR " & "Sts" & "= 'Ca' OR " & "Sts" & "= 'R' OR " & "Sts" & "= 'P' OR " & "Sts" & "= 'Pe')"
            End If
            If Trim(pi_strBranchID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                ' The shift argument is compared with the ShiftID column.
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' Because the status step always adds a condition, this query always gets a WHERE
            ' clause here.
            lo_str1 = "SELECT * FROM S_POS" & IIf(lo_where = "", "", " WHERE " & lo_where)
            lo_RetRS = da_GetDS(lo_str1)


        Catch ex As Exception
            ' Failures are reported to the user in a dialog rather than rethrown; Nothing is
            ' returned in their place.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_RetRS = Nothing
        End Try


        Return lo_RetRS
    End Function

    ''' <summary>
    ''' With a blank or whitespace-only POS number, no WHERE is added and every S_POSDetail row is
    ''' returned.
    ''' </summary>
    Public Function GET_POS_DETAIL(Optional ByVal pi_posNo As String = "") As DataSet
        Dim lo_RetRS As DataSet
        Dim lo_str1 As String = ""
        Dim lo_where As String = ""

        Try

            If Trim(pi_posNo) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_posNo)
            End If

            lo_str1 = "SELECT * FROM S_POSDetail" & IIf(lo_where = "", "", " WHERE " & lo_where)
            lo_RetRS = da_GetDS(lo_str1)


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_RetRS = Nothing
        End Try


        Return lo_RetRS
    End Function

    ''' <summary>
    ''' Returns the distinct UserID values in S_POS for the given dates, branch and user. Unlike
    ''' GET_POS1_TODAYSALES, it has no status filter, so users from rows with any status are listed.
    ''' </summary>
    Public Function GET_POS_TODAYSALES_USERID(Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "", _
                                        Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strUserID As String = "") As DataSet
        Dim lo_RetRS As DataSet
        Dim lo_str1 As String = ""
        Dim lo_where As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_where = "POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            If Trim(pi_strBranchID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strUserID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' DISTINCT collapses repeated users into one row, and ORDER BY sorts the list. With
            ' every filter blank, no WHERE is added and the query lists all users in the table.
            lo_str1 = "SELECT DISTINCT UserID" & " FROM S_POS" & IIf(lo_where = "", "", " WHERE " & lo_where) & " ORDER BY " & "UserID"
            lo_RetRS = da_GetDS(lo_str1)


        Catch ex As Exception
            ' A failure yields Nothing, not an empty DataSet.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_RetRS = Nothing
        End Try

        Return lo_RetRS
    End Function

    ''' <summary>
    ''' Returns the distinct CashierID values in S_POS for the given dates and branch. The date
    ''' rules are the same as in GET_POS1_TODAYSALES, and there is no status filter.
    ''' </summary>
    Public Function GET_POS_TODAYSALES_CASHIERID(Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "", _
                                       Optional ByVal pi_strBranchID As String = "") As DataSet
        Dim lo_RetRS As DataSet
        Dim lo_str1 As String = ""
        Dim lo_where As String = ""
        Try
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_where = "POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lo_where = "POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            If Trim(pi_strBranchID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            ' With no date and no branch, this lists every cashier in S_POS, sorted.
            lo_str1 = "SELECT DISTINCT CashierID" & " FROM S_POS" & IIf(lo_where = "", "", " WHERE " & lo_where) & " ORDER BY " & "CashierID"
            lo_RetRS = da_GetDS(lo_str1)


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_RetRS = Nothing
        End Try

        Return lo_RetRS
    End Function

    ''' <summary>
    ''' Works the same way as GET_POS1_TODAYSALES but reads S_BPP, filtering on BPPDate and BPPNo in
    ''' place of POSDate and POSNo.
    ''' </summary>
    Public Function GET_BPP1_TODAYSALES(Optional pi_dtDate1 As Object = "", Optional pi_dtDate2 As Object = "", _
                                        Optional ByVal pi_strBPPNo As String = "", Optional ByVal pi_strBranchID As String = "", _
                                        Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", _
                                        Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
        Dim lo_RetRS As DataSet
        Dim lo_str1 As String = ""
        Dim lo_where As String = ""
        Try
            ' Same date rules as the POS query: equal dates give an equality test, different dates
            ' give an inclusive range, and one valid date gives an equality test on that date.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lo_where = "BPPDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lo_where = "BPPDate>=" & pc_StrToSQL(pi_dtDate1) & " AND BPPDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    lo_where = "BPPDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    lo_where = "BPPDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            If Trim(pi_strBPPNo) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "BPPNo" & "=" & pc_StrToSQL(pi_strBPPNo)
            End If

            If Trim(pi_strSts) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            Else

                ' With no status given, this uses the same five-status default as the POS query,
                ' so the BPP query also always has a WHERE clause.
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "(" & "Sts" & "= 'C' OR " & "Sts" & "= 'Ca' OR " & "Sts" & "= 'R' OR " & "Sts" & "= 'P' OR " & "Sts" & "= 'Pe')"
            End If
            If Trim(pi_strBranchID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                lo_where = lo_where & IIf(lo_where = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' The final SQL is the S_BPP select plus the accumulated conditions.
            lo_str1 = "SELECT * FROM S_BPP" & IIf(lo_where = "", "", " WHERE " & lo_where)
            lo_RetRS = da_GetDS(lo_str1)


        Catch ex As Exception
            ' On error the user sees the message and the caller receives Nothing.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            lo_RetRS = Nothing
        End Try


        Return lo_RetRS
    End Function


End Class
