' Builds and runs read-only SELECT queries over purchase invoice headers and the tables that link
' invoices to goods receipts and purchase returns, each returning a DataSet. Every method builds a
' WHERE clause by appending one condition per non-blank filter argument, joined with AND, then
' hands the finished SQL to da_GetDS and returns its DataSet. Arguments that are empty or only
' whitespace add no condition, so a call with no arguments selects every row of the table. On any
' exception the method shows a message box and returns Nothing, so callers must check for Nothing.
' The methods share no state, and each call stands alone.
Imports QuadeTo.modProcess
Imports QuadeTo.modGlobal
Imports QuadeTo.modDataAccess

Partial Public Class clsTransaction

    ''' <summary>
    ''' The date parameters are typed Object so that the default empty string fails IsDate and adds
    ''' no date filter, while a real date or a parsable date string does.
    ''' </summary>
    Public Function GET_PINV1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strPINVNo As String = "", _
                                 Optional ByVal pi_strSupplierID As String = "", Optional ByVal pi_strBranchID As String = "", _
                                 Optional ByVal pi_strCari As String = "", Optional ByVal pi_strHasDebitNote As String = "", _
                                 Optional ByVal pi_strStsPosted As String = "") As DataSet
        Const lc_strSProcName As String = ""

        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""

        Try
            ' When both dates are valid and differ, the filter is an inclusive range, for example
            ' 1 to 31 of a month gives PInvDate>=first AND PInvDate<=last. When only one date is
            ' valid, it becomes an exact-day match.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    lc_strWhere = "a.PInvDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    lc_strWhere = "a.PInvDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.PInvDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                lc_strWhere = "a.PInvDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strWhere = "a.PInvDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' The IIf inserts " AND " only when a condition already exists, so PInvNo "A" with
            ' SupplierID "S" gives "a.PInvNo=... AND a.SupplierID=..." with no leading AND.
            If Trim(pi_strPINVNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "PInvNo" & "=" & pc_StrToSQL(pi_strPINVNo)
            If Trim(pi_strSupplierID) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "SupplierID" & "=" & pc_StrToSQL(pi_strSupplierID)
            If Trim(pi_strBranchID) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            ' The free-text search matches the text as a substring in any of seven columns. It can
            ' reach GRNo and PRetNo only because the query joins tables b and c. The outer
            ' parentheses keep the ORs grouped as one term of the AND chain.
            If Trim(pi_strCari) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "(" & "a." & "PInvNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                                                  " OR " & "b." & "GRNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                                                  " OR " & "c." & "PRetNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                                                  " OR " & "a." & "NoInvSupplier1" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                                                  " OR " & "a." & "NoInvTax" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                                                  " OR " & "a." & "SupplierName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                                                                  " OR " & "a." & "BranchName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            ' Only "1" (some debit note amount) and "0" (none) add a filter. Any other non-blank
            ' value is ignored.
            If Trim(pi_strHasDebitNote) <> "" Then
                If Trim(pi_strHasDebitNote) = "1" Then
                    lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "FinalAmountDN" & ">0"
                ElseIf Trim(pi_strHasDebitNote) = "0" Then
                    lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "FinalAmountDN" & "= 0"
                End If
            End If
            If Trim(pi_strStsPosted) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "a." & "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)

            ' The LEFT JOINs keep invoices that have no receipt, no return or no bank. DISTINCT
            ' folds together the repeated header rows that the joins create: an invoice linked to
            ' 2 receipts and 3 returns joins into 6 rows, but only a.* and BankName are selected,
            ' so it comes back as one row.
            lc_strSQL = "SELECT DISTINCT a.*,d.BankName FROM T_PInv a LEFT JOIN T_PInvGR b ON a.PInvNo=b.PInvNo LEFT JOIN T_PInvReturn c ON a.PInvNo=c.PInvNo LEFT JOIN M_Bank d ON a.BankID=d.BankID" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere)

            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            ' Errors are shown to the user here instead of being rethrown, so the caller sees only
            ' a Nothing result.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads the rows that link invoices to goods receipts. It can filter by invoice, by receipt,
    ''' or by both, so it can list the receipts on one invoice or find which invoice holds a given
    ''' receipt.
    ''' </summary>
    Public Function GET_PINV_GR(Optional ByVal pi_strPINVNo As String = "", Optional ByVal pi_strGRNo As String = "") As DataSet
        Const lc_strSProcName As String = ""

        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""

        Try
            If Trim(pi_strPINVNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "PInvNo" & "=" & pc_StrToSQL(pi_strPINVNo)
            If Trim(pi_strGRNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)

            lc_strSQL = "SELECT * FROM T_PInvGR" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere)

            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as GET_PINV_GR, but for the link rows between invoices and purchase returns.
    ''' </summary>
    Public Function GET_PINV_PRET(Optional ByVal pi_strPINVNo As String = "", _
                                  Optional ByVal pi_strPRetNo As String = "") As DataSet
        Const lc_strSProcName As String = ""

        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""

        Try
            If Trim(pi_strPINVNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "PInvNo" & "=" & pc_StrToSQL(pi_strPINVNo)
            If Trim(pi_strPRetNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "PRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)

            lc_strSQL = "SELECT * FROM T_PInvReturn" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere)

            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Reads receipt line items attached to invoices. Giving all three keys narrows the result to a
    ''' single item of one receipt on one invoice.
    ''' </summary>
    Public Function GET_PINV_GRDET(Optional ByVal pi_strPINVNo As String = "", Optional ByVal pi_strGRNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Const lc_strSProcName As String = ""

        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""

        Try
            If Trim(pi_strPINVNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "PInvNo" & "=" & pc_StrToSQL(pi_strPINVNo)
            If Trim(pi_strGRNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            If Trim(pi_strItemID) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)

            lc_strSQL = "SELECT * FROM T_PInvGRDetail" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere)

            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Mirrors GET_PINV_GRDET for return line items, filtered by invoice, return number and item.
    ''' </summary>
    Public Function GET_PINV_PRETDET(Optional ByVal pi_strPINVNo As String = "", Optional ByVal pi_strPRetNo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Const lc_strSProcName As String = ""

        Dim lc_strSQL As String = ""
        Dim lc_strWhere As String = ""

        Try
            If Trim(pi_strPINVNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "PInvNo" & "=" & pc_StrToSQL(pi_strPINVNo)
            If Trim(pi_strPRetNo) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "PRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)
            If Trim(pi_strItemID) <> "" Then lc_strWhere = lc_strWhere & IIf(lc_strWhere = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)

            lc_strSQL = "SELECT * FROM T_PInvReturnDetail" & IIf(lc_strWhere = "", "", " WHERE " & lc_strWhere)

            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
