' Closes a branch shift through the DoShiftClosing procedure, then confirms the close by finding a
' T_Shift row stamped with the closing user.
Partial Public Class clsTransaction

    Public Function EXEC_SHIFT_CLOSING(ByVal branchId As String, ByVal shiftDate As Date, ByVal shiftID As String, ByVal closingBy As String)
        Dim lsSQL As String
        Dim loDs As DataSet
        lsSQL = ""
        lsSQL = " EXEC DoShiftClosing @BranchId=" & pc_StrToSQL(branchId) & _
        ", @ShiftDate=" & pc_StrToSQL(shiftDate) & _
        ", @ShiftID=" & pc_StrToSQL(shiftID) & _
        ", @ClosingBy=" & pc_StrToSQL(closingBy)

        ' A failed procedure call returns False without running the check query.
        If da_ExecSQL(lsSQL) Then
            lsSQL = "SELECT ClosingBy FROM T_Shift " & _
            "WHERE BranchID = " & pc_StrToSQL(branchId) & _
            " AND ShiftDate = " & pc_StrToSQL(shiftDate) & _
            " AND ShiftID = " & pc_StrToSQL(shiftID) & _
            " AND ClosingBy = " & pc_StrToSQL(closingBy)
            loDs = da_GetDS(lsSQL)
            ' A successful call still yields False when no row records this user as closer.
            If loDs.Tables(0).Rows.Count = 0 Then
                Return False
            End If
            Return True
        Else
            Return False
        End If

    End Function


End Class
