' Builds SQL text for BPP payment, iSmart top-up, item reconciliation and closing-sales queries,
' runs it through da_GetDS or da_ExecSQL, and returns the resulting DataSet or Boolean. Most
' readers start with an empty WHERE fragment and add one condition per non-blank argument, putting
' AND in front only once the fragment already holds something, so leaving an argument out widens
' the query. INSERTUPDATE_BPPPAYMENT first reads T_BPPPayment by GUID, then either updates that
' row in part or inserts a new one. Apart from reading the shared G_strBranchID, no method keeps
' state between calls. Each method catches its own exceptions, shows them in a critical message
' box and returns Nothing or False.
Partial Public Class clsTransaction

#Region "BPP Payment"

    ''' <summary>
    ''' A blank or whitespace-only BPPNo adds no condition, so every payment-method row is returned.
    ''' The LEFT JOIN keeps rows whose EDCId has no M_EDC match, and EDCName is null for them.
    ''' </summary>
    Public Function GET_BPP_PAYMENT(Optional ByVal pi_strBPPNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""

        Try
            'membuat WHERE statement--------------------------------------------------
            If Trim(pi_strBPPNo) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "BPPNo" & "=" & pc_StrToSQL(pi_strBPPNo)
            'end of membuat WHERE statement-------------------------------------------
            strSQL = "SELECT a.*, b.EDCName FROM S_BPPPaymentMethod a LEFT JOIN M_EDC b ON a.EDCId=b.EDCId" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            ' Errors are shown to the user here rather than raised, so callers must check for
            ' Nothing before reading Tables(0).
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern as GET_BPP_PAYMENT over T_TopUpIsmart: a blank TopUpNo returns the
    ''' whole table.
    ''' </summary>
    Public Function GET_ISMART_TOPUP(Optional ByVal pi_strTopUpNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""

        Try
            'membuat WHERE statement--------------------------------------------------
            If Trim(pi_strTopUpNo) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & " a." & "TopUpNo" & "=" & pc_StrToSQL(pi_strTopUpNo)
            'end of membuat WHERE statement-------------------------------------------
            strSQL = "SELECT a.* FROM T_TopUpIsmart a" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The parameter has no declared type and is compared to "" without Trim, so a string of spaces
    ''' still adds a StatusItem filter.
    ''' </summary>
    Public Function GET_ALLRECONCILE(Optional ByVal pi_strStatusItem = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""

        Try

            If pi_strStatusItem <> "" Then
                strSQLWhere = " AND c.StatusItem=" & pc_StrToSQL(pi_strStatusItem)
            Else
                strSQLWhere = ""
            End If

            ' The inner join to R_StockMovement keeps only items that have at least one movement
            ' row, and it repeats an item once per movement. No d column is selected, so DISTINCT
            ' collapses those repeats. Rows are always limited to the global G_strBranchID and to
            ' active items.
            strSQL = "SELECT DISTINCT a.*, b.BranchName, c.ItemName, c.BaseUOM, c.Barcode1, c.Barcode2, c.Barcode3 " & _
                     " FROM I_ItemDetail a JOIN M_Branch b ON a.BranchID=b.BranchId JOIN I_Item c ON a.ItemId=c.ItemId JOIN R_StockMovement d ON a.ItemID = d.ItemId AND c.ItemId = d.ItemID " & _
                     " WHERE " & _
                     "a.BranchID=" & pc_StrToSQL(G_strBranchID) & _
                     " AND c.Active= 1" & strSQLWhere & " ORDER BY BranchID, itemId"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Acts as an upsert keyed by bppID. An existing row gets only the non-default arguments
    ''' written back, while a new row takes every argument, defaults included.
    ''' </summary>
    Public Function INSERTUPDATE_BPPPAYMENT(ByVal bppID As String, Optional ByVal bppType As String = "", Optional ByVal bppRef As String = "", Optional bppRef2 As String = "", Optional ByVal bppAmount As Double = 0, Optional ByVal bppStatus As String = "", Optional bppBranchID As String = "", Optional ByVal bppUserID As String = "", Optional ByVal bppPOSNo As String = "", Optional ByVal bppPOSDate As Object = "", Optional bppPass As String = "") As Boolean
        Dim strSQL As String = ""
        Dim ds As DataSet
        Dim lngID As Integer
        Dim strSetupPage As String = ""

        Try
            ' Whether this lookup finds a row decides between UPDATE and INSERT.
            strSQL = "SELECT *  FROM T_BPPPayment WHERE GUID = " & pc_StrToSQL(bppID)
            ds = da_GetDS(strSQL)
            If ds.Tables(0).Rows.Count > 0 Then
                ' Only the first matching row's ID is used as the update key.
                lngID = ds.Tables(0).Rows(0)("ID")
                ' Each optional value is added to the SET list only when it differs from its
                ' default. Because of this, an update can never clear Ref2, set Amount to 0, or
                ' change Type, Ref, BranchID, UserID or Passenger.
                If Not bppRef2 = "" Then
                    If Not strSetupPage = "" Then strSetupPage &= ", "
                    strSetupPage &= "Ref2 = " & pc_StrToSQL(bppRef2)
                End If
                If Not bppAmount = 0 Then
                    If Not strSetupPage = "" Then strSetupPage &= ", "
                    strSetupPage &= "Amount = " & pc_StrToSQL(bppAmount)
                End If
                ' Status is tested through Val, so "2" gives 2 and is written, while "0" or a
                ' non-numeric value such as "A" gives 0 and is skipped.
                If Not Val(bppStatus) = 0 Then
                    If Not strSetupPage = "" Then strSetupPage &= ", "
                    strSetupPage &= "Status = " & pc_StrToSQL(bppStatus)
                End If
                If Not bppPOSNo = "" Then
                    If Not strSetupPage = "" Then strSetupPage &= ", "
                    ' POSDate is written together with POSNo, and it becomes NULL when bppPOSDate
                    ' is not a valid date.
                    strSetupPage &= "POSNo" & " = " & pc_StrToSQL(bppPOSNo) &
                                     ", " &
                                     "POSDate" & " = " & IIf(IsDate(bppPOSDate), pc_StrToSQL(bppPOSDate), "NULL")
                End If

                ' If nothing was collected, no SQL runs and control falls through to Return False.
                If Not strSetupPage = "" Then
                    strSQL = " UPDATE T_BPPPayment SET " & strSetupPage & " WHERE ID = " & pc_StrToSQL(lngID)
                    Return da_ExecSQL(strSQL)
                End If
            Else
                ' RequestDate takes the database server's GETDATE() instead of a client value.
                strSQL = " INSERT INTO T_BPPPayment(GUID, BPPType, Ref, Ref2, Amount, BranchID, RequestDate, UserID, POSNo, POSDate, Passenger, Status)" & _
                         " VALUES " &
                         "(" & pc_StrToSQL(bppID) & ", " &
                         pc_StrToSQL(bppType) & ", " &
                         pc_StrToSQL(bppRef) & ", " &
                         pc_StrToSQL(bppRef2) & ", " &
                         pc_StrToSQL(bppAmount) & ", " &
                         pc_StrToSQL(bppBranchID) & ", " &
                         "GETDATE(), " &
                         pc_StrToSQL(bppUserID) & ", " &
                         pc_StrToSQL(bppPOSNo) & ", " &
                         IIf(IsDate(bppPOSDate), pc_StrToSQL(bppPOSDate), "NULL") & ", " &
                         pc_StrToSQL(bppPass) & ", " &
                         pc_StrToSQL(bppStatus) & ")"
                Return da_ExecSQL(strSQL)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
        ' Reached after an exception, or when an update had no fields to set.
        Return False
    End Function

#End Region

#Region "Closing Sales"

    ''' <summary>
    ''' Returns S_POS headers filtered by date, status, branch, shift, cashier and user. Any blank
    ''' argument is ignored.
    ''' </summary>
    Public Function GET_CLOSINGSALES1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""

        Try
            'membuat WHERE statement--------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strSQLWhere = strSQLWhere & "POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ' The two dates are not swapped, so a first date later than the second matches
                    ' no rows.
                    strSQLWhere = strSQLWhere & "POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strSQLWhere = strSQLWhere & "POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strSQLWhere = strSQLWhere & "POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            ' The date condition, if any, is already in the fragment, so these conditions add "
            ' AND " only when it is non-empty.
            If Trim(pi_strSts) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            If Trim(pi_strBranchID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strShiftNo) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            If Trim(pi_strCashierID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            If Trim(pi_strUserID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            'end of membuat WHERE statement-------------------------------------------
            strSQL = "SELECT * FROM S_POS" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) & " ORDER BY " & "POSNo"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same filters as GET_CLOSINGSALES1, but applied to the joined S_POS header b, and
    ''' returns one total Amount per PaymentMethod.
    ''' </summary>
    Public Function GET_CLOSINGSALES_PAYMENT(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strShiftNo As String = "", Optional ByVal pi_strCashierID As String = "", Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strSts As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQLWhere As String = ""

        Try
            'membuat WHERE statement--------------------------------------------------
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strSQLWhere = strSQLWhere & "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strSQLWhere = strSQLWhere & "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strSQLWhere = strSQLWhere & "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strSQLWhere = strSQLWhere & "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            If Trim(pi_strSts) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "b" & "." & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            If Trim(pi_strBranchID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "b" & "." & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strShiftNo) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "b" & "." & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            If Trim(pi_strCashierID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "b" & "." & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            If Trim(pi_strUserID) <> "" Then strSQLWhere = strSQLWhere & IIf(strSQLWhere = "", "", " AND ") & "b" & "." & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            'end of membuat WHERE statement-------------------------------------------
            strSQL = "SELECT a.PaymentMethod, SUM(a.Amount) AS Amount FROM S_POSPaymentMethod a LEFT JOIN S_POS b ON a.POSNo=b.POSNo" & IIf(strSQLWhere = "", "", " WHERE " & strSQLWhere) &
                      " GROUP BY a." & "PaymentMethod"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

End Class
