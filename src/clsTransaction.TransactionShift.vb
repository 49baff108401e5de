' Builds SQL text for lookups on BPP payments, per-day BPP users and cashiers, shift rows, and
' per-item POS sales totals, and runs it through da_GetDS, or da_ExecSQL for the one insert. Each
' method builds its WHERE clause by appending conditions joined with " AND " and puts values into
' the text through pc_StrToSQL, so quoting depends wholly on that helper. Most shift methods
' filter on the shared G_strBranchID rather than on a parameter. On any exception a message box is
' shown and functions return Nothing, so callers must test for Nothing before using the result.
Option Strict Off
Option Explicit On

Imports ADODB
Imports Newtonsoft.Json


Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns T_BPPPayment rows ordered by RequestDate. A blank or whitespace-only POS number adds
    ''' no WHERE clause, so every row in the table comes back.
    ''' </summary>
    Public Function GET_BPPPAYMENT_BYPOSNO(Optional ByVal pi_strBPPNo As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            If Trim$(pi_strBPPNo) <> "" Then
                ' The IIf adds " AND " only when strWhere already holds a condition, so the first
                ' condition never starts with a dangling AND.
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_strBPPNo)
            End If

            strSQL = "SELECT * FROM T_BPPPayment" & IIf(strWhere = "", "", " WHERE " & strWhere) & " ORDER BY " & "RequestDate"
            GET_BPPPAYMENT_BYPOSNO = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            ' Failure is reported to the user here and the caller only sees Nothing, not the
            ' exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' The dates are typed Object with a default of "" so that IsDate can tell an omitted date from
    ''' a given one. The query returns each distinct UserID in S_BPP that matches the filters.
    ''' </summary>
    Public Function GET_BPP_TODAYSALES_USERID(Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "", _
                                    Optional ByVal pi_strBranchID As String = "", _
                                    Optional ByVal pi_strUserID As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            ' Both dates given and equal, or only one given, produces an exact BPPDate match. Two
            ' different dates produce an inclusive range, so day one to day five keeps rows dated
            ' on both end days.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strWhere = "BPPDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strWhere = "BPPDate" & ">=" & pc_StrToSQL(pi_dtDate1) & _
                               " AND " & "BPPDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strWhere = "BPPDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strWhere = "BPPDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            If Trim$(pi_strBranchID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim$(pi_strUserID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            strSQL = "SELECT DISTINCT " & "UserID" & _
                    " FROM S_BPP" & IIf(strWhere = "", "", " WHERE " & strWhere) & _
                    " ORDER BY " & "UserID"

            GET_BPP_TODAYSALES_USERID = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Works like GET_BPP_TODAYSALES_USERID but lists distinct CashierID values and has no user
    ''' filter.
    ''' </summary>
    Public Function GET_BPP_TODAYSALES_CASHIERID(Optional ByVal pi_dtDate1 As Object = "", _
                                    Optional ByVal pi_dtDate2 As Object = "", _
                                    Optional ByVal pi_strBranchID As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strWhere = "BPPDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strWhere = "BPPDate" & ">=" & pc_StrToSQL(pi_dtDate1) & _
                               " AND " & "BPPDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strWhere = "BPPDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strWhere = "BPPDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            If Trim$(pi_strBranchID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            strSQL = "SELECT DISTINCT " & "CashierID" & _
                    " FROM S_BPP" & IIf(strWhere = "", "", " WHERE " & strWhere) & _
                    " ORDER BY " & "CashierID"

            GET_BPP_TODAYSALES_CASHIERID = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Finds T_Shift rows for a POS date whose ShiftTimeOut is at or after the given moment, in the
    ''' current branch. If pi_dtDateTimeLookFor is a date, the filter instead becomes the shifts
    ''' whose time-in to time-out window contains that moment.
    ''' </summary>
    Public Function GET_TRANS_SHIFT(Optional ByVal pi_dtDatePOS As Object = "", Optional ByVal pi_dtDateTimePOS As Object = "", _
                           Optional ByVal pi_dtDateTimeLookFor As Object = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            strWhere = "ShiftDate" & "=" & pc_StrToSQL(pi_dtDatePOS) & " AND " & "ShiftTimeOut" & ">=" & pc_StrToSQL(pi_dtDateTimePOS)

            ' strWhere is never empty at this point, so " AND " is always added.
            strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "BranchID" & "=" & pc_StrToSQL(G_strBranchID)

            If IsDate(pi_dtDateTimeLookFor) Then
                ' This assigns rather than appends. Once it runs, the date, time-out and branch
                ' conditions built above are dropped from the query.
                strWhere = "ShiftTimeIn" & "<=" & pc_StrToSQL(pi_dtDateTimeLookFor) & " AND " & "ShiftTimeOut" & ">=" & pc_StrToSQL(pi_dtDateTimeLookFor)
            End If

            strSQL = "SELECT *" _
                     & " FROM T_Shift" & IIf(strWhere = "", "", " WHERE " & strWhere)

            GET_TRANS_SHIFT = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the shifts of one date in the current branch, optionally narrowed to one ShiftID.
    ''' </summary>
    Public Function GET_TRANS_SHIFT2(Optional ByVal pi_dtDatePOS As Object = "", _
                                Optional ByVal pi_strShiftID As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            strWhere = "ShiftDate" & "=" & pc_StrToSQL(pi_dtDatePOS)

            strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "BranchID" & "=" & pc_StrToSQL(G_strBranchID)

            ' This test does not trim, so an ID made only of spaces is still used as a filter.
            If pi_strShiftID <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftID)
            End If

            strSQL = "SELECT *" _
                     & " FROM T_Shift" & IIf(strWhere = "", "", " WHERE " & strWhere)

            GET_TRANS_SHIFT2 = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Picks the earliest shift in the current branch that has no ClosingBy, ordered by ShiftDate
    ''' and then ShiftID. TOP 1 limits the result to at most one row.
    ''' </summary>
    Public Function GET_FIRST_OPEN_SHIFT() As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            strSQL = "SELECT TOP 1 * FROM T_Shift WHERE BranchID = " & pc_StrToSQL(G_strBranchID) & " AND ClosingBy IS NULL  ORDER BY ShiftDate, ShiftID"

            GET_FIRST_OPEN_SHIFT = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Copies every M_Shift row into T_Shift for the current branch and the given date in a single
    ''' INSERT ... SELECT. Shift times are computed in SQL by adding each template's TimeFrom and
    ''' TimeTo to the date literal, so a date at midnight plus a TimeFrom of eight hours gives eight
    ''' o'clock that day. A time part in pi_dtDate would shift every time by the same amount.
    ''' Nothing here checks whether that day's shifts already exist.
    ''' </summary>
    Public Sub INSERT_TRANS_SHIFT(ByVal pi_dtDate As Date)

        Dim strSQL As String = ""

        Try

            strSQL = " INSERT INTO T_Shift(BranchID, ShiftDate, ShiftID, ShiftTimeIn, ShiftTimeOut) SELECT " & pc_StrToSQL(G_strBranchID) & ", " & pc_StrToSQL(pi_dtDate) & ", ShiftID, " & pc_StrToSQL(pi_dtDate) & "+TimeFrom, " & pc_StrToSQL(pi_dtDate) & "+TimeTo FROM M_Shift"

            da_ExecSQL(strSQL)

        Catch ex As Exception
            ' Errors only show a message, so the caller cannot tell whether the insert succeeded.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub
    ''' <summary>
    ''' Returns the given branch's shifts that ended at or before pi_dtDateTime and have no
    ''' ClosingDate. Openness here is tested on ClosingDate, while GET_FIRST_OPEN_SHIFT tests
    ''' ClosingBy, so the two can disagree when only one of those columns is set.
    ''' </summary>
    Public Function GET_TRANS_SHIFTNONCLOSE(ByVal pi_strBranchID As String, _
                            ByVal pi_dtDateTime As Object) As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            strWhere = "BranchID=" & pc_StrToSQL(pi_strBranchID) & " AND " & _
                       "ShiftTimeOut" & "<=" & pc_StrToSQL(pi_dtDateTime) & _
                       " AND ClosingDate IS NULL"

            strSQL = "SELECT *" _
                     & " FROM T_Shift" & IIf(strWhere = "", "", " WHERE " & strWhere)

            GET_TRANS_SHIFTNONCLOSE = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Totals POS detail lines per branch, POS date, shift and item. Each supplied filter only
    ''' narrows the rows, and grouping always uses all four columns, so omitting the item gives one
    ''' row per item sold.
    ''' </summary>
    Public Function GET_POS_ITEMQTYSALES(Optional pi_strBranchID As String = "", Optional pi_strDate As String = "", _
                                Optional pi_strShift As String = "", Optional pi_strItemID As String = "") As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try

            ' The status condition is always present, so every later filter is joined with AND.
            strWhere = "b.Sts IN (" & _
                            pc_StrToSQL("C") & ", " & _
                            pc_StrToSQL("R") & ") "

            If Trim$(pi_strBranchID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "b" & "." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim$(pi_strDate) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "b" & "." & "POSDate" & "=" & pc_StrToSQL(pi_strDate)
            End If

            If Trim$(pi_strShift) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "b" & "." & "ShiftID" & "=" & pc_StrToSQL(pi_strShift)
            End If

            If Trim$(pi_strItemID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & "a" & "." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' COALESCE turns a NULL sum into 0. Cost and sales multiply Qty per line before
            ' summing, so lines of 2 at 5 and 3 at 4 give 22. TRANSCOUNT counts distinct POSNo
            ' values, so a receipt listing the same item twice counts once.
            strSQL = "SELECT b.BranchId, b.POSDate, b.ShiftID, a.ItemID, " & _
                        "COALESCE(SUM(a.Qty), 0) AS QTYSALES , " & _
                        "COALESCE(SUM(a.Qty * a.COGS), 0) AS TOTCOGS , " & _
                        "COALESCE(SUM(a.Qty * a.Price), 0) AS TOTSALES , " & _
                        "COALESCE(SUM(a.TaxAmount), 0) AS TOTTAX , " & _
                        "COALESCE(SUM(a.Discount), 0) AS TOTDISC , " & _
                        "COALESCE(SUM(a.Subtotal), 0) AS TOTDET , " & _
                        "COUNT(DISTINCT a.POSNo) AS TRANSCOUNT " & _
                        "FROM S_POSDetail a " & _
                        "JOIN S_POS b ON a.POSNo=b.POSNo" & IIf(strWhere = "", "", " WHERE " & strWhere) & _
                        " GROUP BY b" & "." & "BranchId" & _
                        ", b" & "." & "POSDate" & _
                        ", b" & "." & "ShiftID" & _
                        ", a" & "." & "ItemID"

            GET_POS_ITEMQTYSALES = da_GetDS(strSQL)
            Exit Function

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function


End Class
