' Builds filtered SELECT queries over the point-of-sale history and payment tables and returns
' each result as a DataSet from da_GetDS. Every method uses the same pattern: each optional
' argument that is not blank after trimming adds one column condition, passed through pc_StrToSQL
' and joined to the earlier ones with AND. A WHERE clause is appended only when at least one
' condition exists. The methods keep no shared state, so they can be called in any order. On any
' exception they show a message box and return Nothing.
Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports Newtonsoft.Json

Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns one row per distinct POS header combination, for choosing among recorded
    ''' transactions, optionally narrowed by status, branch, shift, cashier and user.
    ''' </summary>
    Public Function GET_POSHISTORY_OPEN(Optional ByVal pi_strBranchID As String = "", _
                                        Optional ByVal pi_strShiftNo As String = "", _
                                        Optional ByVal pi_strCashierID As String = "", _
                                        Optional ByVal pi_strUserID As String = "", _
                                        Optional ByVal pi_strSts As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Try
            ' This condition is added unconditionally and first, so strCriteria is never empty
            ' afterwards. The WHERE clause is therefore always present, and every later filter is
            ' prefixed with " AND ".
            strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "POSNo" & "<>" & pc_StrToSQL("")
            ' Trim means an argument of only spaces counts as absent and adds no filter. For
            ' example, with pi_strSts set and pi_strBranchID set, the criteria reads as the POSNo
            ' condition, then AND Status, then AND BranchId, in this fixed order.
            If Trim(pi_strSts) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "Status" & "=" & pc_StrToSQL(pi_strSts)
            End If
            If Trim(pi_strBranchID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strShiftNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If
            If Trim(pi_strCashierID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            strSQL = "SELECT DISTINCT POSNo, POSDateTime, GroupMemberID, GroupMemberName, MemberID, MemberName FROM S_POSHistory" & _
                     IIf(strCriteria = "", "", " WHERE " & strCriteria)
            ' Callers must check for Nothing, because the Catch path returns it after showing the
            ' error.
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Unlike GET_POSHISTORY_OPEN, there is no default condition here. If every argument is blank,
    ''' the query has no WHERE clause and returns every distinct row in the table.
    ''' </summary>
    Public Function GET_POSHISTORY_QUEUE(Optional ByVal pi_strPOSNo As String = "", _
                                    Optional ByVal pi_strBranchID As String = "", _
                                    Optional ByVal pi_strCashierID As String = "", _
                                    Optional ByVal pi_strUserID As String = "", _
                                    Optional ByVal pi_strSts As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Try
            If Trim(pi_strPOSNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If
            If Trim(pi_strSts) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "Status" & "=" & pc_StrToSQL(pi_strSts)
            End If
            If Trim(pi_strBranchID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strCashierID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            If Trim(pi_strUserID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If
            ' DISPLAY joins QueueNo, a " - " separator and at most the first 20 characters of
            ' Remark. DISTINCT therefore applies to this combined text as well as to the other
            ' columns.
            strSQL = "SELECT DISTINCT POSNo, POSDateTime, QueueNo, GroupMemberID, GroupMemberName, MemberID, MemberName, QueueNo+ ' - ' + LEFT(Remark,20) AS DISPLAY FROM S_POSHistory" & _
                     IIf(strCriteria = "", "", " WHERE " & strCriteria)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns each distinct POSNo and Remark pair, filtered by POS number, branch and cashier
    ''' only.
    ''' </summary>
    Public Function GET_POSHISTORY_REMARK(Optional ByVal pi_strPOSNo As String = "", _
                                Optional ByVal pi_strBranchID As String = "", _
                                Optional ByVal pi_strCashierID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Try
            If Trim(pi_strPOSNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If
            If Trim(pi_strBranchID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            If Trim(pi_strCashierID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If
            strSQL = "SELECT DISTINCT POSNo, Remark FROM S_POSHistory" & _
                     IIf(strCriteria = "", "", " WHERE " & strCriteria)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the item lines of the history rows, optionally limited to one POS number and one
    ''' item, with quantities merged per item.
    ''' </summary>
    Public Function GET_POSHISTORY_TO_POS(Optional ByVal pi_strPOSNo As String = "", _
                                          Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Try
            If Trim(pi_strPOSNo) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' Rows that match in every grouped column collapse into one row, with Qty and Subtotal
            ' summed. For example, two rows for the same item, price and tax, with Qty 2 and 3,
            ' give one row with Qty 5. A row that differs in any grouped column, such as Price,
            ' stays separate.
            strSQL = "SELECT ItemID, ItemName, UOM, SUM(Qty) AS Qty, COGS, Price, TaxRate, TaxAmount, SUM(Subtotal) AS Subtotal, TopUpNo FROM S_POSHistory" & _
                     IIf(strCriteria = "", "", " WHERE " & strCriteria) & _
                     " GROUP BY " & "ItemID" & ", " & "ItemName" & ", " & "UOM" & ", " & "COGS" & ", " & "Price" & ", " & "TaxRate" & ", " & "TaxAmount" & ", " & "TopUpNo"
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Lists the payment method rows, optionally for one POS number, each with the name of its EDC.
    ''' </summary>
    Public Function GET_POS_PAYMENT(Optional ByVal pi_strPOSNo As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Try
            If Trim(pi_strPOSNo) <> "" Then
                ' The column is qualified with the alias a so the filter applies to the payment
                ' table in the joined query.
                strCriteria = strCriteria & IIf(strCriteria = "", "", " AND ") & " a." & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If
            ' A LEFT JOIN keeps payment rows that have no matching M_EDC record. For those rows,
            ' EDCName comes back null.
            strSQL = "SELECT a.*, b.EDCName FROM S_POSPaymentMethod a LEFT JOIN M_EDC b ON a.EDCId=b.EDCId" & _
                     IIf(strCriteria = "", "", " WHERE " & strCriteria)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function


End Class
