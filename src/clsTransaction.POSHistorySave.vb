' Writes point-of-sale history rows to S_POSHistory, changes their status, member, remark and
' queue number, and deletes a sale from its related POS tables. Each method builds SQL text from
' values passed through pc_StrToSQL and sends the whole text to da_ExecSQL in one call.
' Multi-statement batches are joined with SQL_DELI, placed only between statements. Caught errors
' are shown in a message box and not rethrown, so the Subs give callers no failure signal; only
' DELETE_POS reports an outcome, as a Boolean.
Imports System.Data.SqlClient

Partial Public Class clsTransaction
    ''' <summary>
    ''' Only the first table of the DataSet is read. Each row must hold all 26 named columns, or
    ''' Item throws and the whole batch is abandoned through the Catch.
    ''' </summary>
    Public Sub INSERT_POS_HISTORY(ByVal pi_dsData As DataSet)
        Dim strSQL As String = ""

        Try
            Dim tbData As DataTable = pi_dsData.Tables(0)

            If tbData.Rows.Count > 0 Then
                For i As Integer = 0 To tbData.Rows.Count - 1
                    ' The IIf leaves the first statement without a delimiter, so three rows give
                    ' stmt1, SQL_DELI, stmt2, SQL_DELI, stmt3. The batch then reaches the database
                    ' in a single da_ExecSQL call.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO S_POSHistory(POSNo, POSDate, POSDateTime, BranchId, CashierID, ShiftID, UserID, GroupMemberID, GroupMemberName, MemberID, MemberName, ItemID, ItemName, UOM, Qty, COGS, Price, TaxRate, TaxAmount, Subtotal, Status, POSType, CouponNo, CouponGroupID, Remark, TopUpNo) VALUES (" & pc_StrToSQL(tbData.Rows(i).Item("POSNo")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("POSDate")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("POSDateTime")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("BranchId")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("CashierID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("ShiftID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("UserID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("GroupMemberID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("GroupMemberName")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("MemberID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("MemberName")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("ItemID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("ItemName")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("UOM")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("Qty")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("COGS")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("Price")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("TaxRate")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("TaxAmount")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("Subtotal")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("Status")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("POSType")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("CouponNo")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("CouponGroupID")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("Remark")) & ", " & pc_StrToSQL(tbData.Rows(i).Item("TopUpNo")) & ")"
                Next
            End If
            tbData = Nothing

            ' With zero rows, strSQL is still empty here, yet da_ExecSQL is called with it anyway.
            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub UPDATE_POSHIS_QUEUETOOPEN(ByVal pi_strID As String)
        Dim strSQL As String = ""

        Try

            ' Puts the row back to status "O" and overwrites QueueNo with the converted empty
            ' input. This releases the number that UPDATE_POSHIS_QUEUE assigned. Every row sharing
            ' the POSNo is updated.
            strSQL = " UPDATE S_POSHistory SET Status=" & pc_StrToSQL("O") & ", QueueNo=" & pc_StrToSQL("") & " WHERE POSNo=" & pc_StrToSQL(pi_strID)

            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub UPDATE_POSHIS_CANCEL(ByVal pi_strID As String)
        Dim strSQL As String = ""

        Try

            ' Only Status changes to "Ca"; any QueueNo already assigned is left in place.
            strSQL = " UPDATE S_POSHistory SET Status=" & pc_StrToSQL("Ca") & " WHERE POSNo=" & pc_StrToSQL(pi_strID)

            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub UPDATE_POSHIS_QUEUE(ByVal pi_strID As String)
        Dim tmpStr As String
        Dim tmpQueueNo As String
        Dim strSQL As String = ""

        Try

            tmpStr = G_strBranchID & "-PQ-"
            ' The prefix is the branch ID plus "-PQ-", so branch "B1" gives "B1-PQ-" followed by
            ' the value pc_GetTableAutoNo returns for that prefix over the QueueNo column.
            tmpQueueNo = tmpStr & pc_GetTableAutoNo("S_POSHistory", "QueueNo", 4, tmpStr)
            strSQL = " UPDATE S_POSHistory SET Status=" & pc_StrToSQL("Q") & ", QueueNo=" & pc_StrToSQL(tmpQueueNo) & " WHERE POSNo=" & pc_StrToSQL(pi_strID)

            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub UPDATE_POSHIS_MEMBER(ByVal pi_strID As String, ByVal pi_strMbrGrpID As String, ByVal pi_strMbrGrpName As String, ByVal pi_strMemberID As String, ByVal pi_strMemberNameID As String)
        Dim strSQL As String = ""

        Try
            ' The parameter pi_strMemberNameID is written to the MemberName column.
            strSQL = " UPDATE S_POSHistory SET GroupMemberID=" & pc_StrToSQL(pi_strMbrGrpID) & ", GroupMemberName=" & pc_StrToSQL(pi_strMbrGrpName) & ", MemberID=" & pc_StrToSQL(pi_strMemberID) & ", MemberName=" & pc_StrToSQL(pi_strMemberNameID) & " WHERE POSNo=" & pc_StrToSQL(pi_strID)

            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub UPDATE_POSHIS_REMARK(ByVal pi_strID As String, ByVal pi_strRemark As String)
        Dim strSQL As String = ""

        Try
            strSQL = " UPDATE S_POSHistory SET Remark=" & pc_StrToSQL(pi_strRemark) & " WHERE POSNo=" & pc_StrToSQL(pi_strID)

            da_ExecSQL(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Children go before the header: payment methods, detail, promo detail and promo rows are
    ''' removed, then S_POS last. S_POSHistory rows for the same POSNo are not touched here.
    ''' </summary>
    Public Function DELETE_POS(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Try
            ' Because this first statement is assigned directly, the IIf checks on the following
            ' lines always take the SQL_DELI branch.
            strSQL = "DELETE FROM S_POSPaymentMethod WHERE POSNo=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "S_POSDetail" & " WHERE " & "POSNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "S_POSPromoDetail" & " WHERE " & "POSNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "S_POSPromo" & " WHERE " & "POSNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "S_POS" & " WHERE " & "POSNo" & "=" & pc_StrToSQL(pi_strID)

            ' The function returns whatever da_ExecSQL returns for the five-statement batch; an
            ' exception while building or sending it gives False instead.
            DELETE_POS = da_ExecSQL(strSQL)


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_POS = False
        End Try
    End Function

End Class
