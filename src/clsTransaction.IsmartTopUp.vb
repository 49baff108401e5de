' Reads and writes iSmart top-up records, deletes reconcile batches and logs iSmart responses, all
' through the shared da_GetDS and da_ExecSQL helpers. Each writer turns every row of the first
' table in the given DataSet into one SQL statement, joins the statements with SQL_DELI, and sends
' the whole batch in a single da_ExecSQL call. Every value goes through pc_StrToSQL before it is
' put into the SQL text. Each method catches its own exceptions, shows the message in a critical
' message box, and returns False or Nothing instead of rethrowing.
Imports ADODB

Partial Public Class clsTransaction


    ''' <summary>
    ''' Deletion is refused when any T_Reconcile row with this number has StsPosted = 1. That
    ''' refusal returns False, the same value an error returns, so callers cannot tell the two cases
    ''' apart from the result alone.
    ''' </summary>
    Public Function DELETE_RECONCILE(ByVal pi_strID As String) As Boolean
        Dim ls_sql As String = ""
        Try
            ls_sql = "SELECT * FROM T_Reconcile" & _
                        " WHERE ReconcileNo=" & pc_StrToSQL(pi_strID) & _
                        " AND StsPosted= 1"
            Dim myDS As DataSet = da_GetDS(ls_sql)
            ' A posted match ends the function here, before any delete statement is built.
            If myDS.Tables(0).Rows.Count > 0 Then
                myDS = Nothing
                DELETE_RECONCILE = False
                Exit Function

            End If
            myDS = Nothing

            ls_sql = ""

            ' The IIf puts SQL_DELI only between statements, so the batch never starts with a
            ' separator. Detail rows are deleted ahead of the header row.
            ls_sql &= IIf(ls_sql = "", "", SQL_DELI) & "DELETE FROM " & TBL.T_ReconcileDetail & " WHERE " & FLD.ReconcileNo & "=" & pc_StrToSQL(pi_strID)

            ls_sql &= IIf(ls_sql = "", "", SQL_DELI) & "DELETE FROM " & TBL.T_Reconcile & " WHERE " & FLD.ReconcileNo & "=" & pc_StrToSQL(pi_strID)


            ' Both deletes travel in one da_ExecSQL call, and its result is returned as it stands.
            DELETE_RECONCILE = da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            DELETE_RECONCILE = False
        End Try
    End Function

    ''' <summary>
    ''' Adds one O_IsmartLog row per source row. Source columns are read by literal name, and
    ''' DataRow.Item throws ArgumentException for a missing column. That exception is caught before
    ''' da_ExecSQL runs, so nothing is written.
    ''' </summary>
    Public Function INSERT_ISMARTLOG(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Dim i As Integer
        Try
            Dim ldt As DataTable = pi_dsData.Tables(0)
            If ldt.Rows.Count > 0 Then
                For i = 0 To ldt.Rows.Count - 1
                    ' With two rows the batch becomes " INSERT ... VALUES (...)" & SQL_DELI & "
                    ' INSERT ... VALUES (...)". Dates are passed through pc_StrToSQL like every
                    ' other value.
                    ls_sql &= IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & _
                                "O_IsmartLog" & "(" & _
                                "ActionType" & ", " & _
                                "ResponseCode" & ", " & _
                                "ResponseMessage" & ", " & _
                                "CashierNo" & ", " & _
                                "RequestUser" & ", " & _
                                "RequestDate" & ", " & _
                                "VoucherSN" & ", " & _
                                "VoucherDate" & ")" & _
                            " VALUES (" & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("ActionType")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("ResponseCode")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("ResponseMessage")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("CashierNo")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("RequestUser")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("RequestDate")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("VoucherSN")) & ", " & _
                                "" & pc_StrToSQL(ldt.Rows(i).Item("VoucherDate")) & ")"

                Next i
            End If
            ldt = Nothing

            ' With no rows the loop is skipped and ls_sql is still empty when it reaches
            ' da_ExecSQL.
            INSERT_ISMARTLOG = da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            INSERT_ISMARTLOG = False
        End Try
    End Function

    ''' <summary>
    ''' A blank or whitespace-only number returns every top-up. Rows are sorted by TopUpNo, highest
    ''' first. The result is Nothing on error.
    ''' </summary>
    Public Function GET_ISMARTTOPUP(Optional ByVal pi_strTopUpNo As String = "") As DataSet
        Dim ls_sql As String = ""
        Dim ls_where As String = ""
        Try
            ' ls_where gathers conditions joined with AND, so another filter can be appended in
            ' the same way.
            If Trim(pi_strTopUpNo) <> "" Then ls_where &= IIf(ls_where = "", "", " AND ") & "a." & FLD.TopUpNo & "=" & pc_StrToSQL(pi_strTopUpNo)
            ' For "T001" the query reads SELECT * FROM <table> a WHERE a.<TopUpNo> = <quoted T001>
            ' ORDER BY a.<TopUpNo> DESC.
            ls_sql = "SELECT * FROM " & TBL.T_TopUpIsmart & " a" & _
                    IIf(ls_where = "", "", " WHERE " & ls_where) & _
                    " ORDER BY a." & FLD.TopUpNo & " DESC"
            GET_ISMARTTOPUP = da_GetDS(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_ISMARTTOPUP = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Values come from source columns with literal names, while target columns come from the TBL
    ''' and FLD constants.
    ''' </summary>
    Public Function INSERT_ISMARTTOPUP(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Dim i As Integer
        Try
            Dim ldt As DataTable = pi_dsData.Tables(0)
            If ldt.Rows.Count > 0 Then
                For i = 0 To ldt.Rows.Count - 1
                    ' The eleven columns and the eleven values are in matching order, so any
                    ' column added or removed must change both lists at the same place.
                    ls_sql &= IIf(ls_sql = "", "", SQL_DELI) & " INSERT INTO " & _
                                TBL.T_TopUpIsmart & "(" & _
                                FLD.TopUpNo & ", " & _
                                FLD.TopUpDate & ", " & _
                                FLD.BranchID & ", " & _
                                FLD.CashierID & ", " & _
                                FLD.UserID & ", " & _
                                FLD.Operator & ", " & _
                                FLD.VType & ", " & _
                                FLD.Amount & ", " & _
                                FLD.HPNo & ", " & _
                                FLD.VoucherSN & ", " & _
                                FLD.VoucherDate & ")" & _
                            " VALUES (" & _
                                pc_StrToSQL(ldt.Rows(i).Item("TopUpNo")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("TopUpDate")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("BranchID")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("CashierID")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("UserID")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("Operator")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("VType")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("Amount")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("HPNo")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("VoucherSN")) & ", " & _
                                pc_StrToSQL(ldt.Rows(i).Item("VoucherDate")) & ")"
                Next i
            End If
            ldt = Nothing

            INSERT_ISMARTTOPUP = da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            INSERT_ISMARTTOPUP = False
        End Try
    End Function

    ''' <summary>
    ''' Each row updates the record whose TopUpNo matches it, and TopUpNo itself is never changed. A
    ''' number that matches no record changes nothing.
    ''' </summary>
    Public Function UPDATE_ISMARTTOPUP(ByVal pi_dsData As DataSet) As Boolean
        Dim ls_sql As String = ""
        Dim i As Integer
        Try
            Dim ldt As DataTable = pi_dsData.Tables(0)
            If ldt.Rows.Count > 0 Then
                For i = 0 To ldt.Rows.Count - 1

                    ' The key is read with FLD.TopUpNo as the column name, unlike the other
                    ' values, so the source column for the key must carry exactly that constant's
                    ' value.
                    ls_sql &= IIf(ls_sql = "", "", SQL_DELI) & " UPDATE " & _
                                TBL.T_TopUpIsmart & " SET " & _
                                FLD.TopUpDate & " = " & pc_StrToSQL(ldt.Rows(i).Item("TopUpDate")) & ", " & _
                                FLD.BranchID & " = " & pc_StrToSQL(ldt.Rows(i).Item("BranchID")) & ", " & _
                                FLD.CashierID & " = " & pc_StrToSQL(ldt.Rows(i).Item("CashierID")) & ", " & _
                                FLD.UserID & " = " & pc_StrToSQL(ldt.Rows(i).Item("UserID")) & ", " & _
                                FLD.Operator & " = " & pc_StrToSQL(ldt.Rows(i).Item("Operator")) & ", " & _
                                FLD.VType & " = " & pc_StrToSQL(ldt.Rows(i).Item("VType")) & ", " & _
                                FLD.Amount & " = " & pc_StrToSQL(ldt.Rows(i).Item("Amount")) & ", " & _
                                FLD.HPNo & " = " & pc_StrToSQL(ldt.Rows(i).Item("HPNo")) & ", " & _
                                FLD.VoucherSN & " = " & pc_StrToSQL(ldt.Rows(i).Item("VoucherSN")) & ", " & _
                                FLD.VoucherDate & " = " & pc_StrToSQL(ldt.Rows(i).Item("VoucherDate")) & _
                            " WHERE " & FLD.TopUpNo & " = " & pc_StrToSQL(ldt.Rows(i).Item(FLD.TopUpNo))
                Next i
            End If
            ldt = Nothing

            ' All UPDATE statements are sent together, and da_ExecSQL's result becomes the return
            ' value.
            UPDATE_ISMARTTOPUP = da_ExecSQL(ls_sql)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            UPDATE_ISMARTTOPUP = False
        End Try
    End Function

End Class
