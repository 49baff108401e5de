Partial Public Class clsTransaction

    ''' <summary>
    ''' Header, detail and receiving-branch rows are turned into INSERT statements in that order and
    ''' joined into one string, so nothing reaches the database until all three tables have been
    ''' read. Each dataset is read from its first table only, and every value passes through
    ''' pc_StrToSQL before it enters the text.
    ''' </summary>
    Public Function INSERT_CANVASLOAD(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, ByVal pi_dsDataBranch As DataSet) As Boolean
        Dim SQL As String = ""

        Try
            Dim dtData As DataTable
            dtData = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                For i As Integer = 0 To dtData.Rows.Count - 1
                    ' SQL_DELI goes only between statements, never before the first. For example,
                    ' two header rows and one detail row give three INSERTs separated by two
                    ' delimiters.
                    SQL = SQL & IIf(SQL = "", "", SQL_DELI) &
                        " INSERT INTO " & "T_CanvassingLoad" & "(" &
                        "CanvassingLoadNo" & ", " &
                        "CanvassingLoadDate" & ", " &
                        "BranchIDKirim" & ", " &
                        "BranchNameKirim" & ", " &
                        "DeliveryBy" & ", " &
                        "VehicleNo" & ", " &
                        "Amount" & ", " &
                        "Remark" & ", " &
                        "StsPosted" & ", " &
                        "EntryUser" & ", " &
                        "EntryDate" & ", " &
                        "UpdateUser" & ", " &
                        "UpdateDate" & ", " &
                        "PostedUser" & ", " &
                        "PostedDate" & ", " &
                        "SlocID" & ") VALUES (" &
                            pc_StrToSQL(dtData.Rows(i)("CanvassingLoadNo")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("CanvassingLoadDate")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("BranchIDKirim")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("BranchNameKirim")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("DeliveryBy")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("VehicleNo")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("Amount")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("Remark")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("StsPosted")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("EntryUser")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("EntryDate")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("UpdateUser")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("UpdateDate")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("PostedUser")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("PostedDate")) & ", " &
                            pc_StrToSQL(dtData.Rows(i)("SlocID")) & ")"

                Next
            End If
            dtData = Nothing

            Dim dtGrid As DataTable
            ' Detail rows are appended after all header rows in the same string, so each load's
            ' header insert comes before the lines that carry its CanvassingLoadNo.
            dtGrid = pi_dsDataDetail.Tables(0)
            If dtGrid.Rows.Count > 0 Then
                For i As Integer = 0 To dtGrid.Rows.Count - 1
                    SQL = SQL & IIf(SQL = "", "", SQL_DELI) &
                        " INSERT INTO " & "T_CanvassingLoadDetail" & "(" &
                        "CanvassingLoadNo" & ", " &
                        "ItemID" & ", " &
                        "ItemName" & ", " &
                        "UOM" & ", " &
                        "Qty" & ", " &
                        "COGS" & ", " &
                        "SubTotal" & ") VALUES (" &
                            pc_StrToSQL(dtGrid.Rows(i)("CanvassingLoadNo")) & ", " &
                            pc_StrToSQL(dtGrid.Rows(i)("ItemID")) & ", " &
                            pc_StrToSQL(dtGrid.Rows(i)("ItemName")) & ", " &
                            pc_StrToSQL(dtGrid.Rows(i)("UOM")) & ", " &
                            pc_StrToSQL(dtGrid.Rows(i)("Qty")) & ", " &
                            pc_StrToSQL(dtGrid.Rows(i)("COGS")) & ", " &
                            pc_StrToSQL(dtGrid.Rows(i)("SubTotal")) & ")"
                Next
            End If
            dtGrid = Nothing

            Dim dtBranchTo As DataTable
            ' Each row links the load number to one receiving branch, so a load sent to three
            ' branches adds three INSERTs here.
            dtBranchTo = pi_dsDataBranch.Tables(0)
            If dtBranchTo.Rows.Count > 0 Then
                For i As Integer = 0 To dtBranchTo.Rows.Count - 1
                    SQL = SQL & IIf(SQL = "", "", SQL_DELI) &
                        " INSERT INTO " & "T_CanvassingLoadBranch" & "(" &
                        "CanvassingLoadNo" & ", " &
                        "BranchIDReceive" & ") VALUES (" &
                            pc_StrToSQL(dtBranchTo.Rows(i)("CanvassingLoadNo")) & ", " &
                            pc_StrToSQL(dtBranchTo.Rows(i)("BranchIDReceive")) & ")"
                Next
            End If
            dtBranchTo = Nothing

            ' The result is da_ExecSQL's result for the whole combined string. If all three tables
            ' are empty, SQL is still an empty string when it is passed here.
            INSERT_CANVASLOAD = da_ExecSQL(SQL)
        Catch ex As Exception
            ' A failure while building the text, such as a missing column in any row, lands here
            ' before da_ExecSQL is called, so no statement from this call is sent.
            MsgBox(ex.Message, vbCritical, "ERROR")
            INSERT_CANVASLOAD = False
        End Try
    End Function
    ''' <summary>
    ''' Only the first row of the first table is used. It stamps a closing period onto T_Shift rows
    ''' whose ShiftDate lies between ShiftDateFrom and ShiftDateTo inclusive, and the IS NULL test
    ''' leaves shifts that already have a period unchanged.
    ''' </summary>
    Public Function UPDATE_CLOSINGPERIOD(ByVal pi_dsData As DataSet) As Boolean
        Dim SQL As String = ""
        Try
            Dim dtMaster As DataTable
            dtMaster = pi_dsData.Tables(0)
            If dtMaster.Rows.Count > 0 Then
                ' Any value other than the exact text "ShiftDate" is written as a value through
                ' pc_StrToSQL. The text "ShiftDate" is instead placed in the statement unquoted,
                ' so it reads as a column and each shift's period is set from its own ShiftDate.
                If dtMaster.Rows(0)("ClosingPeriod") <> "ShiftDate" Then
                    SQL = " UPDATE T_Shift SET ClosingPeriod=" & pc_StrToSQL(dtMaster.Rows(0)("ClosingPeriod")) &
                          " WHERE ShiftDate BETWEEN " & pc_StrToSQL(dtMaster.Rows(0)("ShiftDateFrom")) & " AND " & pc_StrToSQL(dtMaster.Rows(0)("ShiftDateTo")) &
                          " AND ClosingPeriod IS NULL"
                Else
                    SQL = " UPDATE T_Shift SET ClosingPeriod=" & Trim(dtMaster.Rows(0)("ClosingPeriod")) &
                      " WHERE ShiftDate BETWEEN " & pc_StrToSQL(dtMaster.Rows(0)("ShiftDateFrom")) & " AND " & pc_StrToSQL(dtMaster.Rows(0)("ShiftDateTo")) &
                      " AND ClosingPeriod IS NULL"
                End If

            End If
            dtMaster = Nothing
            ' With no rows in the table, SQL is still empty here and is passed on as it is.
            Return da_ExecSQL(SQL)
        Catch ex As Exception
            ' Errors, such as a missing ShiftDateFrom column, show a message box and return False
            ' without running any update.
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function
End Class
