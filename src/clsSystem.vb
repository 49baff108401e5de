Imports system.Data
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Math

Public Class clsSystem

    ''' <summary>
    ''' Reads every row of the option table with no filter; if the query throws, the error is shown
    ''' and Nothing is returned.
    ''' </summary>
    Public Function GET_OPTION() As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        Try
            strSQL = "SELECT * FROM " & O_Option.TableName
            GET_OPTION = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_OPTION = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Saves the option rows in the first table of pi_dsData. It first reads the option table: if
    ''' that table is empty, each incoming row becomes an INSERT; otherwise each row becomes an
    ''' UPDATE matched on CashierNo. So while the table holds any row, an incoming row whose
    ''' CashierNo is not already stored changes nothing. All statements go to da_ExecSQL as one
    ''' SQL_DELI-joined string, and its result is returned.
    ''' </summary>
    Public Function INSERT_OPTION(ByVal pi_dsData As DataSet) As Boolean
        Dim dsCheck As DataSet
        Dim blnInsert As Boolean = False
        Dim blnResult As Boolean
        Dim pi_strSql As String

        Try
            pi_strSql = "SELECT * FROM " & O_Option.TableName
            dsCheck = da_GetDS(pi_strSql)

            ' Only a completely empty table switches to insert mode; a single existing row for any
            ' cashier is enough to turn every incoming row into an update.
            If dsCheck.Tables(0).Rows.Count = 0 Then
                blnInsert = True
            End If

            ' The check query text is cleared so the statement batch starts empty; from here on,
            ' the IIf adds SQL_DELI only before the second and later statements.
            pi_strSql = ""
            If (blnInsert) Then
                'INSERT O_Option
                With pi_dsData.Tables(0)

                    ' With no incoming rows the batch stays empty, and that empty string is still
                    ' passed to da_ExecSQL below.
                    If .Rows.Count > 0 Then
                        For i As Integer = 0 To .Rows.Count - 1
                            ' With two incoming rows the batch becomes " INSERT INTO ... VALUES
                            ' (...)" followed by SQL_DELI and a second " INSERT INTO ... VALUES
                            ' (...)", one statement per row in table order.
                            pi_strSql &= IIf(pi_strSql = "", "", SQL_DELI) & " INSERT INTO " & O_Option.TableName
                            pi_strSql &= "(" & O_Option.IsmartTerminalID _
                                    & ", " & O_Option.IsmartActivationCode _
                                    & ", " & O_Option.IsmartPIN _
                                    & ", " & O_Option.CashierNo _
                                    & ", " & O_Option.WindowsUserID _
                                    & ", " & O_Option.PCMacAddress _
                                    & ")"
                            ' Values are read from each row by column name, so the incoming table
                            ' must contain every listed O_Option column; a missing column throws,
                            ' and the method shows the error and returns False.
                            pi_strSql &= " VALUES (" & pc_StrToSQL(.Rows(i)(O_Option.IsmartTerminalID)) _
                                & ", " & pc_StrToSQL(.Rows(i)(O_Option.IsmartActivationCode)) _
                                & ", " & pc_StrToSQL(.Rows(i)(O_Option.IsmartPIN)) _
                                & ", " & pc_StrToSQL(.Rows(i)(O_Option.CashierNo)) _
                                & ", " & pc_StrToSQL(.Rows(i)(O_Option.WindowsUserID)) _
                                & ", " & pc_StrToSQL(.Rows(i)(O_Option.PCMacAddress)) _
                                & ")"
                        Next
                    End If
                End With
            Else
                With pi_dsData.Tables(0)

                    'UPDATE O_Option
                    If .Rows.Count > 0 Then
                        For i As Integer = 0 To .Rows.Count - 1
                            ' CashierNo is left out of SET because it is the WHERE key; every
                            ' other option column of the matching row is overwritten with the
                            ' incoming value.
                            pi_strSql &= IIf(pi_strSql = "", "", SQL_DELI) & " UPDATE " & O_Option.TableName & " SET " _
                                & O_Option.IsmartTerminalID & " = " & pc_StrToSQL(.Rows(i)(O_Option.IsmartTerminalID)) _
                                & ", " & O_Option.IsmartActivationCode & " = " & pc_StrToSQL(.Rows(i)(O_Option.IsmartActivationCode)) _
                                & ", " & O_Option.IsmartPIN & " = " & pc_StrToSQL(.Rows(i)(O_Option.IsmartPIN)) _
                                & ", " & O_Option.WindowsUserID & " = " & pc_StrToSQL(.Rows(i)(O_Option.WindowsUserID)) _
                                & ", " & O_Option.PCMacAddress & " = " & pc_StrToSQL(.Rows(i)(O_Option.PCMacAddress)) _
                                & " WHERE " & O_Option.CashierNo & "=" & pc_StrToSQL(.Rows(i)(O_Option.CashierNo))
                        Next
                    End If
                End With
            End If

            'EXECUTE SQL STATEMENT
            blnResult = da_ExecSQL(pi_strSql)

            Return blnResult
        Catch ex As Exception
            ' Any failure, such as pi_dsData or the check result having no table, is shown to the
            ' user and reported as False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    Public Function DELETE_OPTION() As Boolean
        Dim pi_strSQL As String = ""
        Try
            ' pi_strSQL is still empty at this point, so the IIf adds no SQL_DELI, and the single
            ' DELETE with no WHERE clause removes every option row.
            pi_strSQL &= IIf(pi_strSQL = "", "", SQL_DELI) & "DELETE FROM " & O_Option.TableName
            ' Returns da_ExecSQL's result; an exception is shown and gives False.
            DELETE_OPTION = da_ExecSQL(pi_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_OPTION = False
        End Try
    End Function
    ''' <summary>
    ''' Looks up active users, optionally narrowed by branch, user ID and password. An argument that
    ''' is empty or only spaces adds no condition. Because "Active=1" is always present, the WHERE
    ''' clause is always emitted, so a call with no arguments returns every active user.
    ''' </summary>
    Public Function GET_USERLOGIN(Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strPassword As String = "") As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        Try
            pi_strCriteria = "Active=1"
            ' The branch filter tests the LEFT JOINed M_UserBranch, so when a branch is given,
            ' users with no branch row drop out because their b.BranchID is NULL. Without this
            ' filter the join repeats a user once per branch row, and SELECT DISTINCT a.*
            ' collapses those repeats back to one row.
            If Trim(pi_strBranchID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & "b.BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strUserID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & "a.UserId" & "=" & pc_StrToSQL(pi_strUserID)
            ' The password is compared for equality inside the query, so a wrong password gives an
            ' empty table rather than Nothing; callers decide success by whether a row came back.
            If Trim(pi_strPassword) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & "a.Password" & "=" & pc_StrToSQL(pi_strPassword)

            ' For example, with a branch and a user ID but no password, the text ends in WHERE
            ' Active=1 AND b.BranchID=<branch> AND a.UserId=<user>.
            strSQL = "SELECT DISTINCT a.* FROM M_User a LEFT JOIN M_UserBranch b ON a.UserId=b.UserId" & IIf(pi_strCriteria = "", "", " WHERE " & pi_strCriteria)
            GET_USERLOGIN = da_GetDS(strSQL)
        Catch ex As Exception
            ' Shows the inner exception's message when one exists, otherwise the outer exception's
            ' message.
            MsgBox(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message), MsgBoxStyle.Critical, "ERROR")
            GET_USERLOGIN = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns one row per user and form name with the user's combined permissions across all of
    ''' that user's access groups. Users join to their groups through M_UserAccessGroup, and groups
    ''' join to per-form flags through M_AksesGroupDetail. Grouping by user and form and taking MAX
    ''' of each flag means a permission granted by any one group wins.
    ''' </summary>
    Public Function GET_USERACCESS(Optional ByVal pi_strUserID As String = "", Optional ByVal pi_strFormName As String = "") As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        Try
            If Trim(pi_strUserID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & "a.UserId" & "=" & pc_StrToSQL(pi_strUserID)
            If Trim(pi_strFormName) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & "c.FormName" & "=" & pc_StrToSQL(pi_strFormName)

            ' For example, if one group has AccessDelete 0 and another has 1 for the same form,
            ' MAX returns 1. A user with no group rows still gives one row whose FormName and
            ' flags are NULL, unless a form name filter is given, which removes that row.
            strSQL = "SELECT a.UserId, a.Username, c.FormName" _
                     & ", MAX(c.AccessView) AS AccessView" _
                     & ", MAX(c.AccessInsert) AS AccessInsert" _
                     & ", MAX(c.AccessUpdate) AS AccessUpdate" _
                     & ", MAX(c.AccessDelete) AS AccessDelete" _
                     & ", MAX(c.AccessPrint) AS AccessPrint" _
                     & ", MAX(c.AccessApprove) AS AccessApprove" _
                     & ", MAX(c.AccessSpecial) AS AccessSpecial" _
                     & " FROM M_User a LEFT JOIN M_UserAccessGroup b ON a.UserId=b.UserId" _
                     & " LEFT JOIN M_AksesGroupDetail c ON b.AksesGroupCode=c.AccessGroupID" & IIf(pi_strCriteria = "", "", " WHERE " & pi_strCriteria) _
                     & " GROUP BY a." & M_User.UserId _
                     & ", a." & M_User.Username _
                     & ", c." & M_AksesGroupDetail.FormName
            GET_USERACCESS = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_USERACCESS = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns shift rows, optionally only those whose TimeFrom to TimeTo range contains pi_dtTime,
    ''' and/or only those with a given shift ID. pi_dtTime is an Object that defaults to an empty
    ''' string, so when it is omitted IsDate fails and no time condition is added.
    ''' </summary>
    Public Function GET_SHIFT(Optional ByVal pi_strShiftID As String = "", Optional ByVal pi_dtTime As Object = "") As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        Try
            ' The time goes to pc_StrToSQL as given, without the 1900-01-01 rebasing that
            ' GET_DATESHIFT applies. Both bounds are inclusive, so a time equal to one shift's
            ' TimeTo and to the next shift's TimeFrom matches both shifts.
            If IsDate(pi_dtTime) Then pi_strCriteria = M_Shift.TimeFrom & "<=" & pc_StrToSQL(pi_dtTime) & " AND " & M_Shift.TimeTo & ">=" & pc_StrToSQL(pi_dtTime)
            If Trim(pi_strShiftID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & M_Shift.ShiftID & "=" & pc_StrToSQL(pi_strShiftID)

            ' The time condition, when present, leads the WHERE clause, and the shift ID is joined
            ' to it with AND; with neither, the whole shift table is read.
            strSQL = "SELECT * FROM " & M_Shift.TableName & IIf(pi_strCriteria = "", "", " WHERE " & pi_strCriteria)
            GET_SHIFT = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_SHIFT = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads stock movement rows filtered by any non-blank combination of transaction number,
    ''' branch and item; with all three blank it returns the whole table.
    ''' </summary>
    Public Function GET_STOCKMOVEMENT(Optional ByVal pi_strTrnNo As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        Try
            If Trim(pi_strTrnNo) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.TransactionNo & "=" & pc_StrToSQL(pi_strTrnNo)
            If Trim(pi_strBranchID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.BranchID & "=" & pc_StrToSQL(pi_strBranchID)
            If Trim(pi_strItemID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.ItemID & "=" & pc_StrToSQL(pi_strItemID)

            strSQL = "SELECT * FROM " & R_StockMovement.TableName & IIf(pi_strCriteria = "", "", " WHERE " & pi_strCriteria)
            GET_STOCKMOVEMENT = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_STOCKMOVEMENT = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns at most one posted stock movement: the matching row with the highest StockMovementID
    ''' for the given branch and item. When pi_blnPL is True, only the three listed transaction
    ''' types are considered.
    ''' </summary>
    Public Function GET_LASTSTOCKMOVEMENT(Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_blnPL As Boolean = False) As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        ' pi_strCriteria is still empty here, so the IIf adds no AND, and the Posted condition
        ' always opens the WHERE clause.
        pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.Posted & " = 1"

        ' These criteria lines run before the Try, so an exception raised while building them
        ' reaches the caller instead of the message box.
        If Trim(pi_strBranchID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.BranchID & "=" & pc_StrToSQL(pi_strBranchID)
        If Trim(pi_strItemID) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.ItemID & "=" & pc_StrToSQL(pi_strItemID)
        If pi_blnPL Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockMovement.TransactionType & " IN ('GOODS RECEIVE', 'TRANSFERRCV', 'WASTE')"

        Try
            ' TOP 1 with a descending StockMovementID picks the row with the highest ID; an empty
            ' result table means no posted movement matches.
            strSQL = "SELECT TOP 1 * FROM " & R_StockMovement.TableName & IIf(pi_strCriteria = "", "", " WHERE " & pi_strCriteria) & " ORDER BY " & R_StockMovement.StockMovementID & " DESC"
            GET_LASTSTOCKMOVEMENT = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_LASTSTOCKMOVEMENT = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns at most one stock detail row with a nonzero QtyAvailable for the branch and item.
    ''' Rows with a negative QtyAvailable also pass the &lt;&gt; 0 test. Its criteria are built
    ''' before the Try, as in GET_LASTSTOCKMOVEMENT.
    ''' </summary>
    Public Function GET_LASTSTOCKDETAIL(Optional ByVal pi_strBranchId As String = "", Optional ByVal pi_strItemId As String = "") As DataSet
        Dim strSQL As String = ""
        Dim pi_strCriteria As String = ""

        pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockDetail.QtyAvailable & " <> 0"

        If Trim(pi_strBranchId) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockDetail.BranchID & "=" & pc_StrToSQL(pi_strBranchId)
        If Trim(pi_strItemId) <> "" Then pi_strCriteria &= IIf(pi_strCriteria = "", "", " AND ") & R_StockDetail.ItemID & "=" & pc_StrToSQL(pi_strItemId)

        Try
            ' The ORDER BY on ExpireDate has no DESC, so TOP 1 returns the row with the earliest
            ' expiry date.
            strSQL = "SELECT TOP 1 * FROM " & R_StockDetail.TableName & IIf(pi_strCriteria = "", "", " WHERE " & pi_strCriteria) & " ORDER BY " & R_StockDetail.ExpireDate
            GET_LASTSTOCKDETAIL = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_LASTSTOCKDETAIL = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Reads the I_ItemDetail rows for one item at one branch. Unlike the optional filters
    ''' elsewhere, both arguments are required and always placed in the WHERE clause.
    ''' </summary>
    Public Function GET_PRICE(ByVal pi_strBranchId As String, ByVal pi_strItemId As String) As DataSet
        Dim pi_strSQL As String = ""

        Try
            pi_strSQL = " SELECT * FROM I_ItemDetail WHERE ItemId=" & pc_StrToSQL(pi_strItemId) & " AND BranchId=" & pc_StrToSQL(pi_strBranchId) & " ORDER BY ItemId DESC"
            GET_PRICE = da_GetDS(pi_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_PRICE = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Writes a stock transaction in one batch. Header rows from pi_dsData go into R_Transaction.
    ''' Each row of pi_dsData2 is then inserted into R_StockMovement, followed by an UPDATE that
    ''' sets that item's COGS in I_ItemDetail to the row's COGSAfter. All statements are joined with
    ''' SQL_DELI and sent in one da_ExecSQL call, whose result is returned.
    ''' </summary>
    Public Function INSERT_STOCKMOVEMENT(ByVal pi_dsData As DataSet, ByVal pi_dsData2 As DataSet) As Boolean
        Dim blnResult As Boolean
        Dim pi_strSql As String = ""
        Dim intRowIndex As Integer = 0

        Try
            'INSERT R_Transaction
            With pi_dsData.Tables(0)

                If .Rows.Count > 0 Then
                    For intRowIndex = 0 To .Rows.Count - 1
                        ' Each header row becomes INSERT ... SELECT rather than INSERT ... VALUES
                        ' so that a WHERE clause can guard it.
                        pi_strSql &= IIf(pi_strSql = "", "", SQL_DELI) & " INSERT INTO " & R_Transaction.TableName
                        pi_strSql &= "(" & R_Transaction.TransactionNo _
                            & ", " & R_Transaction.TransactionDate _
                            & ", " & R_Transaction.TransactionDateTime _
                            & ", " & R_Transaction.DocumentDate _
                            & ", " & R_Transaction.TransactionType _
                            & ", " & R_Transaction.BranchID _
                            & ", " & R_Transaction.BranchName _
                            & ", " & R_Transaction.Remark _
                            & ", " & R_Transaction.ApproveUser _
                            & ", " & R_Transaction.ApproveDate _
                            & ")"
                        ' The trailing WHERE (SELECT COUNT(*) ...) = 0 makes the SELECT produce a
                        ' row only when no R_Transaction row already has this transaction number,
                        ' so sending the same header again adds nothing instead of a duplicate.
                        pi_strSql &= " SELECT " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.TransactionNo)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.TransactionDate)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.TransactionDateTime)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.DocumentDate)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.TransactionType)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.BranchID)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.BranchName)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.Remark)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.ApproveUser)) _
                                    & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_Transaction.ApproveDate)) _
                                    & " WHERE (SELECT COUNT(*) FROM " & R_Transaction.TableName _
                                    & " WHERE " & R_Transaction.TransactionNo & " = " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.TransactionNo)) _
                                    & ") = 0"
                    Next
                End If
            End With

            'INSERT R_StockMovement
            With pi_dsData2.Tables(0)

                ' Header inserts are already in pi_strSql, so every statement from this loop is
                ' preceded by SQL_DELI; if pi_dsData had no rows, the first movement insert starts
                ' the string.
                If .Rows.Count > 0 Then
                    For intRowIndex = 0 To .Rows.Count - 1
                        pi_strSql &= IIf(pi_strSql = "", "", SQL_DELI) & " INSERT INTO " & R_StockMovement.TableName
                        pi_strSql &= "(" & R_StockMovement.TransactionNo _
                            & ", " & R_StockMovement.TransactionDate _
                            & ", " & R_StockMovement.TransactionDateTime _
                            & ", " & R_StockMovement.DocumentDate _
                            & ", " & R_StockMovement.TransactionType _
                            & ", " & R_StockMovement.BranchID _
                            & ", " & R_StockMovement.BranchName _
                            & ", " & R_StockMovement.ItemID _
                            & ", " & R_StockMovement.ItemName _
                            & ", " & R_StockMovement.QtyBefore _
                            & ", " & R_StockMovement.Qty _
                            & ", " & R_StockMovement.QtyAfter _
                            & ", " & R_StockMovement.COGSBefore _
                            & ", " & R_StockMovement.COGS _
                            & ", " & R_StockMovement.COGSAfter _
                            & ", " & R_StockMovement.SalesPrice _
                            & ", " & R_StockMovement.Remark _
                            & ", " & R_StockMovement.Posted _
                            & ", " & R_StockMovement.PostedUser _
                            & ", " & R_StockMovement.PostedDateTime _
                            & ", " & R_StockMovement.QtyLock _
                            & ", " & R_StockMovement.QtyAvailable _
                            & ", " & R_StockMovement.BOM _
                            & ", " & R_StockMovement.QtyDoc _
                            & ", " & R_StockMovement.UOMDoc _
                            & ", " & R_StockMovement.COGSDoc _
                            & ")"
                        ' All 26 values are read from the row by the same R_StockMovement column
                        ' names used in the column list, so pi_dsData2 must contain every one of
                        ' them or the method shows the error and returns False.
                        pi_strSql &= " VALUES (" & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.TransactionNo)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.TransactionDate)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.TransactionDateTime)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.DocumentDate)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.TransactionType)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.BranchID)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.BranchName)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.ItemID)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.ItemName)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.QtyBefore)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.Qty)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.QtyAfter)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.COGSBefore)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.COGS)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.COGSAfter)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.SalesPrice)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.Remark)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.Posted)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.PostedUser)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.PostedDateTime)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.QtyLock)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.QtyAvailable)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.BOM)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.QtyDoc)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.UOMDoc)) _
                                        & ", " & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.COGSDoc)) _
                                        & ")"
                        ' Each COGS update follows its own movement insert, so when several rows
                        ' share a branch and item, I_ItemDetail ends with the COGSAfter of the
                        ' last such row in table order. pi_strSql is never empty here, so SQL_DELI
                        ' is always added.
                        pi_strSql &= IIf(pi_strSql = "", "", SQL_DELI) & " UPDATE " & I_ItemDetail.TableName _
                                        & " SET " & I_ItemDetail.COGS & "=" & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.COGSAfter)) _
                                        & " WHERE " & I_ItemDetail.BranchID & "=" & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.BranchID)) _
                                        & " AND " & I_ItemDetail.ItemId & "=" & pc_StrToSQL(.Rows(intRowIndex)(R_StockMovement.ItemID))
                    Next
                End If
            End With

            'EXECUTE SQL STATEMENT
            blnResult = da_ExecSQL(pi_strSql)

            Return blnResult
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Inserts one M_UserAttendance row for each row in the first table of pi_dsData, with branch,
    ''' user, attendance type and date-time, as a single SQL_DELI-joined batch. da_ExecSQL's result
    ''' becomes the return value, and any exception is shown and gives False.
    ''' </summary>
    Public Function INSERT_USERATT(ByVal pi_dsData As DataSet) As Boolean
        Dim strSql As String = ""
        Dim intRowIndex As Integer

        Try
            'INSERT M_UserAttendance
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For intRowIndex = 0 To .Rows.Count - 1
                        strSql &= IIf(strSql = "", "", SQL_DELI) & " INSERT INTO " & M_UserAttendance.TableName
                        strSql &= "(" & M_UserAttendance.BranchId _
                            & ", " & M_UserAttendance.UserId _
                            & ", " & M_UserAttendance.AttendanceType _
                            & ", " & M_UserAttendance.AttendanceDateTime _
                            & ")"
                        ' The four values are read from each row by column name, so the incoming
                        ' table needs all four M_UserAttendance columns.
                        strSql &= " VALUES (" & pc_StrToSQL(.Rows(intRowIndex)(M_UserAttendance.BranchId)) _
                            & ", " & pc_StrToSQL(.Rows(intRowIndex)(M_UserAttendance.UserId)) _
                            & ", " & pc_StrToSQL(.Rows(intRowIndex)(M_UserAttendance.AttendanceType)) _
                            & ", " & pc_StrToSQL(.Rows(intRowIndex)(M_UserAttendance.AttendanceDateTime)) _
                            & ")"
                    Next
                End If
            End With

            'EXECUTE SQL STATEMENT
            INSERT_USERATT = da_ExecSQL(strSql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the business date that a moment belongs to by finding the M_Shift row whose TimeFrom
    ''' to TimeTo range contains its time of day. Shift times are compared on the fixed base day
    ''' 1900-01-01. If no shift contains the time on that day, the same time on 1900-01-02 is tried,
    ''' which matches shifts whose TimeTo is stored on the following day.
    ''' </summary>
    Public Function GET_DATESHIFT(ByVal pi_dtDate As DateTime) As DateTime
        Dim dsData As DataSet
        Dim pi_strSQL As String = ""
        Dim result As DateTime = pi_dtDate
        ' tempTime keeps only the time of day, found by subtracting pi_dtDate's own midnight and
        ' adding the rest to 1900-01-01; an input on day D at 02:00 gives tempTime 1900-01-01
        ' 02:00.
        Dim tempTime As DateTime = Date.Parse("1900-01-01").Add(pi_dtDate.Subtract(pi_dtDate.Date))
        Dim timeFrom As DateTime

        Try
            pi_strSQL = "SELECT TimeFrom FROM M_Shift" & " a" _
             & " WHERE TimeFrom <= " & pc_StrToSQL(tempTime) _
             & " AND TimeTo >= " & pc_StrToSQL(tempTime)
            dsData = da_GetDS(pi_strSQL)
            ' No row on the base day means the time may fall in the after-midnight part of a shift
            ' that crosses midnight, so the search is repeated one day later.
            If dsData.Tables(0).Rows.Count = 0 Then
                tempTime = tempTime.AddDays(1)
                pi_strSQL = "SELECT TimeFrom FROM M_Shift a WHERE TimeFrom <= " & pc_StrToSQL(tempTime) & " AND TimeTo >= " & pc_StrToSQL(tempTime)
                dsData = da_GetDS(pi_strSQL)
            End If

            ' Rows(0) takes the first matching shift. If the second query also finds none, this
            ' throws, and the empty Catch leaves result as pi_dtDate, so the input's own date is
            ' returned.
            timeFrom = CDate(dsData.Tables(0).Rows(0)("TimeFrom"))
            ' The day offset is the difference between the shift's start date and the date of the
            ' matched tempTime. For day D at 02:00, tempTime becomes 1900-01-02 02:00, and a shift
            ' starting 1900-01-01 22:00 gives an offset of -1 day, so the result is D - 1. A
            ' first-query match on a shift starting on 1900-01-01 gives offset 0, so the result is
            ' D.
            result = pi_dtDate.Date.Add(timeFrom.Date.Subtract(tempTime.Date))
        Catch ex As Exception
        End Try

        ' Only the date part is returned, whichever path produced result.
        Return result.Date
    End Function
    ''' <summary>
    ''' Builds a text string for barcode font rendering. The input is wrapped between the characters
    ''' with codes 162 and 164, and one computed check character is placed just before the closing
    ''' one. The check value is the Code 128 weighted sum starting from 104, so it equals the check
    ''' that Code128 computes with code letter B.
    ''' </summary>
    Public Function Format_Code128(ByVal InString As String) As String
        Dim CheckCode As Integer
        Dim NewStr As String
        Dim StrSum As Integer
        Dim ChrCode As Integer
        Dim FirstCode As Integer
        Dim TheLen As Integer
        Dim TempStr As String
        Dim s As Integer

        Dim LenStr As Integer
        LenStr = InString.Length
        ' 104 is the Code 128 start value for code set B, which begins the weighted sum.
        StrSum = 104

        TheLen = Len(InString)
        For s = 1 To TheLen
            TempStr = Mid(InString, s, 1)
            ' Each character's value is its Asc code minus 32, weighted by its 1-based position.
            ' For the text "A": 65 - 32 = 33, so the sum is 104 + 33 * 1 = 137.
            ChrCode = Asc(TempStr) - 32
            StrSum = StrSum + (ChrCode * s)

        Next
        ' 137 Mod 103 gives CheckCode 34 for "A".
        CheckCode = StrSum Mod 103


        ' The check value becomes a character code in three ranges: 0 becomes 174, 1 to 93 add 32,
        ' and 94 to 102 add 71. For "A", 34 becomes 66, giving Chr(162) & "A" & "B" & Chr(164); a
        ' check value of 95 would give 166.
        If CheckCode = 0 Then
            FirstCode = 174
        ElseIf CheckCode < 94 Then
            FirstCode = CheckCode + 32
        Else
            FirstCode = CheckCode + 71
        End If

        NewStr = Chr(162) & InString & Chr(FirstCode) & Chr(164)
        Return NewStr
    End Function
    ''' <summary>
    ''' Draws a Code 128 barcode bitmap for TheText. CodeData is built as a string of "0" and "1"
    ''' modules: the start pattern chosen by CodeLetter, one 11-module pattern per character, a
    ''' check pattern and the 13-module stop pattern. Each module is then painted as a 1-pixel
    ''' column, and the text is printed beneath the bars.
    ''' </summary>
    Public Function Code128(ByVal TheText As String, ByVal CodeLetter As String) As Drawing.Bitmap
        Dim CheckData As Integer
        Dim CodeData As String = ""

        Dim c As Integer
        Dim bmpCode128 As Drawing.Bitmap
        Dim g As Drawing.Graphics
        Dim ii As Integer
        Dim TheCurrentStr As String
        Dim myBrush As System.Drawing.Brush
        Dim myPen As System.Drawing.Pen
        Dim PointA As Drawing.Point
        Dim PointB As Drawing.Point
        Dim myRec As Drawing.Rectangle
        Dim ua As Integer
        Dim ub As Integer

        'Set code letter
        If CodeLetter = "A" Or CodeLetter = "a" Then
            CheckData = 103
            CodeData = "00101111011"
        End If
        If CodeLetter = "B" Or CodeLetter = "b" Then
            CheckData = 104
            CodeData = "00101101111"
        End If
        If CodeLetter = "C" Or CodeLetter = "c" Then
            CheckData = 105
            CodeData = "00101100011"
        End If

        'Calculate check digit
        For c = 1 To Len(TheText)
            ' The check sum adds each character's value, Asc minus 32, times its 1-based position,
            ' and the same value picks the character's pattern; every code letter uses this same
            ' value. A value outside 0 to 106 adds to the sum but appends no pattern. With code
            ' letter B and the text "A", the sum is 104 + 33 * 1 = 137.
            CheckData = CheckData + (Asc(Mid(TheText, c, 1)) - 32) * c
            Select Case Asc(Mid(TheText, c, 1)) - 32
                Case 0
                    CodeData = CodeData + "00100110011"
                    Exit Select
                Case 1
                    CodeData = CodeData + "00110010011"
                    Exit Select
                Case 2
                    CodeData = CodeData + "00110011001"
                    Exit Select
                Case 3
                    CodeData = CodeData + "01101100111"
                    Exit Select
                Case 4
                    CodeData = CodeData + "01101110011"
                    Exit Select
                Case 5
                    CodeData = CodeData + "01110110011"
                    Exit Select
                Case 6
                    CodeData = CodeData + "01100110111"
                    Exit Select
                Case 7
                    CodeData = CodeData + "01100111011"
                    Exit Select
                Case 8
                    CodeData = CodeData + "01110011011"
                    Exit Select
                Case 9
                    CodeData = CodeData + "00110110111"
                    Exit Select
                Case 10
                    CodeData = CodeData + "00110111011"
                    Exit Select
                Case 11
                    CodeData = CodeData + "00111011011"
                    Exit Select
                Case 12
                    CodeData = CodeData + "01001100011"
                    Exit Select
                Case 13
                    CodeData = CodeData + "01100100011"
                    Exit Select
                Case 14
                    CodeData = CodeData + "01100110001"
                    Exit Select
                Case 15
                    CodeData = CodeData + "01000110011"
                    Exit Select
                Case 16
                    CodeData = CodeData + "01100010011"
                    Exit Select
                Case 17
                    CodeData = CodeData + "01100011001"
                    Exit Select
                Case 18
                    CodeData = CodeData + "00110001101"
                    Exit Select
                Case 19
                    CodeData = CodeData + "00110100011"
                    Exit Select
                Case 20
                    CodeData = CodeData + "00110110001"
                    Exit Select
                Case 21
                    CodeData = CodeData + "00100011011"
                    Exit Select
                Case 22
                    CodeData = CodeData + "00110001011"
                    Exit Select
                Case 23
                    CodeData = CodeData + "00010010001"
                    Exit Select
                Case 24
                    CodeData = CodeData + "00010110011"
                    Exit Select
                Case 25
                    CodeData = CodeData + "00011010011"
                    Exit Select
                Case 26
                    CodeData = CodeData + "00011011001"
                    Exit Select
                Case 27
                    CodeData = CodeData + "00010011011"
                    Exit Select
                Case 28
                    CodeData = CodeData + "00011001011"
                    Exit Select
                Case 29
                    CodeData = CodeData + "00011001101"
                    Exit Select
                Case 30
                    CodeData = CodeData + "00100100111"
                    Exit Select
                Case 31
                    CodeData = CodeData + "00100111001"
                    Exit Select
                Case 32
                    CodeData = CodeData + "00111001001"
                    Exit Select
                Case 33
                    CodeData = CodeData + "01011100111"
                    Exit Select
                Case 34
                    CodeData = CodeData + "01110100111"
                    Exit Select
                Case 35
                    CodeData = CodeData + "01110111001"
                    Exit Select
                Case 36
                    CodeData = CodeData + "01001110111"
                    Exit Select
                Case 37
                    CodeData = CodeData + "01110010111"
                    Exit Select
                Case 38
                    CodeData = CodeData + "01110011101"
                    Exit Select
                Case 39
                    CodeData = CodeData + "00101110111"
                    Exit Select
                Case 40
                    CodeData = CodeData + "00111010111"
                    Exit Select
                Case 41
                    CodeData = CodeData + "00111011101"
                    Exit Select
                Case 42
                    CodeData = CodeData + "01001000111"
                    Exit Select
                Case 43
                    CodeData = CodeData + "01001110001"
                    Exit Select
                Case 44
                    CodeData = CodeData + "01110010001"
                    Exit Select
                Case 45
                    CodeData = CodeData + "01000100111"
                    Exit Select
                Case 46
                    CodeData = CodeData + "01000111001"
                    Exit Select
                Case 47
                    CodeData = CodeData + "01110001001"
                    Exit Select
                Case 48
                    CodeData = CodeData + "00010001001"
                    Exit Select
                Case 49
                    CodeData = CodeData + "00101110001"
                    Exit Select
                Case 50
                    CodeData = CodeData + "00111010001"
                    Exit Select
                Case 51
                    CodeData = CodeData + "00100010111"
                    Exit Select
                Case 52
                    CodeData = CodeData + "00100011101"
                    Exit Select
                Case 53
                    CodeData = CodeData + "00100010001"
                    Exit Select
                Case 54
                    CodeData = CodeData + "00010100111"
                    Exit Select
                Case 55
                    CodeData = CodeData + "00010111001"
                    Exit Select
                Case 56
                    CodeData = CodeData + "00011101001"
                    Exit Select
                Case 57
                    CodeData = CodeData + "00010010111"
                    Exit Select
                Case 58
                    CodeData = CodeData + "00010011101"
                    Exit Select
                Case 59
                    CodeData = CodeData + "00011100101"
                    Exit Select
                Case 60
                    CodeData = CodeData + "00010000101"
                    Exit Select
                Case 61
                    CodeData = CodeData + "00110111101"
                    Exit Select
                Case 62
                    CodeData = CodeData + "00001110101"
                    Exit Select
                Case 63
                    CodeData = CodeData + "01011001111"
                    Exit Select
                Case 64
                    CodeData = CodeData + "01011110011"
                    Exit Select
                Case 65
                    CodeData = CodeData + "01101001111"
                    Exit Select
                Case 66
                    CodeData = CodeData + "01101111001"
                    Exit Select
                Case 67
                    CodeData = CodeData + "01111010011"
                    Exit Select
                Case 68
                    CodeData = CodeData + "01111011001"
                    Exit Select
                Case 69
                    CodeData = CodeData + "01001101111"
                    Exit Select
                Case 70
                    CodeData = CodeData + "01001111011"
                    Exit Select
                Case 71
                    CodeData = CodeData + "01100101111"
                    Exit Select
                Case 72
                    CodeData = CodeData + "01100111101"
                    Exit Select
                Case 73
                    CodeData = CodeData + "01111001011"
                    Exit Select
                Case 74
                    CodeData = CodeData + "01111001101"
                    Exit Select
                Case 75
                    CodeData = CodeData + "00111101101"
                    Exit Select
                Case 76
                    CodeData = CodeData + "00110101111"
                    Exit Select
                Case 77
                    CodeData = CodeData + "00001000101"
                    Exit Select
                Case 78
                    CodeData = CodeData + "00111101011"
                    Exit Select
                Case 79
                    CodeData = CodeData + "01110000101"
                    Exit Select
                Case 80
                    CodeData = CodeData + "01011000011"
                    Exit Select
                Case 81
                    CodeData = CodeData + "01101000011"
                    Exit Select
                Case 82
                    CodeData = CodeData + "01101100001"
                    Exit Select
                Case 83
                    CodeData = CodeData + "01000011011"
                    Exit Select
                Case 84
                    CodeData = CodeData + "01100001011"
                    Exit Select
                Case 85
                    CodeData = CodeData + "01100001101"
                    Exit Select
                Case 86
                    CodeData = CodeData + "00001011011"
                    Exit Select
                Case 87
                    CodeData = CodeData + "00001101011"
                    Exit Select
                Case 88
                    CodeData = CodeData + "00001101101"
                    Exit Select
                Case 89
                    CodeData = CodeData + "00100100001"
                    Exit Select
                Case 90
                    CodeData = CodeData + "00100001001"
                    Exit Select
                Case 91
                    CodeData = CodeData + "00001001001"
                    Exit Select
                Case 92
                    CodeData = CodeData + "01010000111"
                    Exit Select
                Case 93
                    CodeData = CodeData + "01011100001"
                    Exit Select
                Case 94
                    CodeData = CodeData + "01110100001"
                    Exit Select
                Case 95
                    CodeData = CodeData + "01000010111"
                    Exit Select
                Case 96
                    CodeData = CodeData + "01000011101"
                    Exit Select
                Case 97
                    CodeData = CodeData + "00001010111"
                    Exit Select
                Case 98
                    CodeData = CodeData + "00001011101"
                    Exit Select
                Case 99
                    CodeData = CodeData + "01000100001"
                    Exit Select
                Case 100
                    CodeData = CodeData + "01000010001"
                    Exit Select
                Case 101
                    CodeData = CodeData + "00010100001"
                    Exit Select
                Case 102
                    CodeData = CodeData + "00001010001"
                    Exit Select
                Case 103
                    CodeData = CodeData + "00101111011"
                    Exit Select
                Case 104
                    CodeData = CodeData + "00101101111"
                    Exit Select
                Case 105
                    CodeData = CodeData + "00101100011"
                    Exit Select
                Case 106
                    ' Value 106 appends the 13-module pattern that is also added as the final stop
                    ' after the check pattern.
                    CodeData = CodeData + "0011100010100"
                    Exit Select
            End Select
        Next c

        'Calculate check digit
        CheckData = CheckData Mod 103

        ' After Mod 103, the check value lies in 0 to 102 for non-negative sums, so this table
        ' stops at 102. In the "A" example, 137 Mod 103 = 34 selects the Case 34 pattern.
        Select Case CheckData
            Case 0
                CodeData = CodeData + "00100110011"
            Case 1
                CodeData = CodeData + "00110010011"
            Case 2
                CodeData = CodeData + "00110011001"
            Case 3
                CodeData = CodeData + "01101100111"
            Case 4
                CodeData = CodeData + "01101110011"
            Case 5
                CodeData = CodeData + "01110110011"
            Case 6
                CodeData = CodeData + "01100110111"
            Case 7
                CodeData = CodeData + "01100111011"
            Case 8
                CodeData = CodeData + "01110011011"
            Case 9
                CodeData = CodeData + "00110110111"
            Case 10
                CodeData = CodeData + "00110111011"
            Case 11
                CodeData = CodeData + "00111011011"
            Case 12
                CodeData = CodeData + "01001100011"
            Case 13
                CodeData = CodeData + "01100100011"
            Case 14
                CodeData = CodeData + "01100110001"
            Case 15
                CodeData = CodeData + "01000110011"
            Case 16
                CodeData = CodeData + "01100010011"
            Case 17
                CodeData = CodeData + "01100011001"
            Case 18
                CodeData = CodeData + "00110001101"
            Case 19
                CodeData = CodeData + "00110100011"
            Case 20
                CodeData = CodeData + "00110110001"
            Case 21
                CodeData = CodeData + "00100011011"
            Case 22
                CodeData = CodeData + "00110001011"
            Case 23
                CodeData = CodeData + "00010010001"
            Case 24
                CodeData = CodeData + "00010110011"
            Case 25
                CodeData = CodeData + "00011010011"
            Case 26
                CodeData = CodeData + "00011011001"
            Case 27
                CodeData = CodeData + "00010011011"
            Case 28
                CodeData = CodeData + "00011001011"
            Case 29
                CodeData = CodeData + "00011001101"
            Case 30
                CodeData = CodeData + "00100100111"
            Case 31
                CodeData = CodeData + "00100111001"
            Case 32
                CodeData = CodeData + "00111001001"
            Case 33
                CodeData = CodeData + "01011100111"
            Case 34
                CodeData = CodeData + "01110100111"
            Case 35
                CodeData = CodeData + "01110111001"
            Case 36
                CodeData = CodeData + "01001110111"
            Case 37
                CodeData = CodeData + "01110010111"
            Case 38
                CodeData = CodeData + "01110011101"
            Case 39
                CodeData = CodeData + "00101110111"
            Case 40
                CodeData = CodeData + "00111010111"
            Case 41
                CodeData = CodeData + "00111011101"
            Case 42
                CodeData = CodeData + "01001000111"
            Case 43
                CodeData = CodeData + "01001110001"
            Case 44
                CodeData = CodeData + "01110010001"
            Case 45
                CodeData = CodeData + "01000100111"
            Case 46
                CodeData = CodeData + "01000111001"
            Case 47
                CodeData = CodeData + "01110001001"
            Case 48
                CodeData = CodeData + "00010001001"
            Case 49
                CodeData = CodeData + "00101110001"
            Case 50
                CodeData = CodeData + "00111010001"
            Case 51
                CodeData = CodeData + "00100010111"
            Case 52
                CodeData = CodeData + "00100011101"
            Case 53
                CodeData = CodeData + "00100010001"
            Case 54
                CodeData = CodeData + "00010100111"
            Case 55
                CodeData = CodeData + "00010111001"
            Case 56
                CodeData = CodeData + "00011101001"
            Case 57
                CodeData = CodeData + "00010010111"
            Case 58
                CodeData = CodeData + "00010011101"
            Case 59
                CodeData = CodeData + "00011100101"
            Case 60
                CodeData = CodeData + "00010000101"
            Case 61
                CodeData = CodeData + "00110111101"
            Case 62
                CodeData = CodeData + "00001110101"
            Case 63
                CodeData = CodeData + "01011001111"
            Case 64
                CodeData = CodeData + "01011110011"
            Case 65
                CodeData = CodeData + "01101001111"
            Case 66
                CodeData = CodeData + "01101111001"
            Case 67
                CodeData = CodeData + "01111010011"
            Case 68
                CodeData = CodeData + "01111011001"
            Case 69
                CodeData = CodeData + "01001101111"
            Case 70
                CodeData = CodeData + "01001111011"
            Case 71
                CodeData = CodeData + "01100101111"
            Case 72
                CodeData = CodeData + "01100111101"
            Case 73
                CodeData = CodeData + "01111001011"
            Case 74
                CodeData = CodeData + "01111001101"
            Case 75
                CodeData = CodeData + "00111101101"
            Case 76
                CodeData = CodeData + "00110101111"
            Case 77
                CodeData = CodeData + "00001000101"
            Case 78
                CodeData = CodeData + "00111101011"
            Case 79
                CodeData = CodeData + "01110000101"
            Case 80
                CodeData = CodeData + "01011000011"
            Case 81
                CodeData = CodeData + "01101000011"
            Case 82
                CodeData = CodeData + "01101100001"
            Case 83
                CodeData = CodeData + "01000011011"
            Case 84
                CodeData = CodeData + "01100001011"
            Case 85
                CodeData = CodeData + "01100001101"
            Case 86
                CodeData = CodeData + "00001011011"
            Case 87
                CodeData = CodeData + "00001101011"
            Case 88
                CodeData = CodeData + "00001101101"
            Case 89
                CodeData = CodeData + "00100100001"
            Case 90
                CodeData = CodeData + "00100001001"
            Case 91
                CodeData = CodeData + "00001001001"
            Case 92
                CodeData = CodeData + "01010000111"
            Case 93
                CodeData = CodeData + "01011100001"
            Case 94
                CodeData = CodeData + "01110100001"
            Case 95
                CodeData = CodeData + "01000010111"
            Case 96
                CodeData = CodeData + "01000011101"
            Case 97
                CodeData = CodeData + "00001010111"
            Case 98
                CodeData = CodeData + "00001011101"
            Case 99
                CodeData = CodeData + "01000100001"
            Case 100
                CodeData = CodeData + "01000010001"
            Case 101
                CodeData = CodeData + "00010100001"
            Case 102
                CodeData = CodeData + "00001010001"
        End Select

        ' The stop pattern always closes the code. In the "A" example with code letter B, CodeData
        ' has 11 + 11 + 11 + 13 = 46 modules, so the bitmap is 46 pixels wide.
        CodeData = CodeData + "0011100010100"

        ' The bitmap is one pixel wide per module and 60 pixels tall; the bars take the top 40
        ' rows and the text is drawn from y = 40.
        bmpCode128 = New Bitmap(Len(CodeData), 60, Imaging.PixelFormat.Format24bppRgb)
        g = Graphics.FromImage(bmpCode128)

        myRec = New Rectangle(0, 0, bmpCode128.Width, bmpCode128.Height)
        ' The gradient blends white to white, so the whole background is plain white before any
        ' bars are drawn.
        myBrush = New Drawing2D.LinearGradientBrush(myRec, Color.White, Color.White, Drawing2D.LinearGradientMode.ForwardDiagonal)
        g.FillRectangle(myBrush, myRec)

        For ii = 1 To Len(CodeData)
            TheCurrentStr = Mid(CodeData, ii, 1)
            ' A "0" module draws a black column and a "1" module a white one, each at an x equal
            ' to the module's 1-based position in CodeData.
            If TheCurrentStr = "0" Then
                myPen = New Pen(Color.Black, 1)
                PointA = New Point(ii, 0)
                PointB = New Point(ii, 40)
                g.DrawLine(myPen, PointA, PointB)
            Else
                myPen = New Pen(Color.White, 1)
                PointA = New Point(ii, 0)
                PointB = New Point(ii, 40)
                g.DrawLine(myPen, PointA, PointB)
            End If
        Next

        ' The readable text is drawn in bold dark blue at x = 20 below the bars; any part wider
        ' than the bitmap is cut off at its right edge.
        g.DrawString(TheText, New Font("times new roman", 12, FontStyle.Bold), New SolidBrush(Color.DarkBlue), 20, 40)

        Return bmpCode128
    End Function
    ''' <summary>
    ''' Maps Environment.OSVersion's platform and its major and minor version numbers to a short
    ''' Windows name. The name reflects whatever version the runtime reports, and the 6.x labels
    ''' each name more than one system.
    ''' </summary>
    Public Function getOSVersion() As String
        Dim p As System.PlatformID

        Dim osVersion As String = ""

        Try

            Select Case System.Environment.OSVersion.Platform
                Case System.PlatformID.Win32S
                    osVersion = "Win 3.1"
                Case System.PlatformID.Win32Windows
                    '9x-based windows systems
                    Select Case System.Environment.OSVersion.Version.Minor
                        Case 0
                            osVersion = "Win95"
                        Case 10
                            osVersion = "Win98"
                        Case 90
                            osVersion = "WinME"
                        Case Else
                            osVersion = "Unknown"
                    End Select
                Case System.PlatformID.Win32NT
                    ' NT-based systems switch on the major number and, for 5 and 6, on the minor
                    ' number. A 5.x or 6.x minor number that is not listed matches no case and
                    ' leaves osVersion at its initial value rather than "Unknown".
                    Select Case System.Environment.OSVersion.Version.Major
                        Case 3
                            osVersion = "NT 3.51"
                        Case 4
                            osVersion = "NT 4.0"
                        Case 5
                            Select Case System.Environment.OSVersion.Version.Minor
                                Case 0
                                    osVersion = "Win2000"
                                Case 1
                                    osVersion = "WinXP"
                                Case 2
                                    osVersion = "Win2003"
                            End Select
                        Case 6
                            Select Case System.Environment.OSVersion.Version.Minor
                                Case 0
                                    osVersion = "Vista/Win2008Server"
                                Case 1
                                    osVersion = "Win7/Win2008Server R2"
                                Case 2
                                    osVersion = "Win8/Win2012Server/Win10"
                                Case 3
                                    osVersion = "Win8.1/Win2012Server R2"
                            End Select
                        ' Major 10 is named without looking at the minor number.
                        Case 10
                            osVersion = "Windows 10"
                        Case Else
                            osVersion = "Unknown"
                    End Select
                Case System.PlatformID.WinCE
                    osVersion = "Win CE"
                Case Else
                    osVersion = "Unknown"
            End Select


            Return osVersion
        Catch ex As Exception
            ' Any exception while reading the version gives "ERROR" instead of propagating to the
            ' caller.
            osVersion = "ERROR"
            Return osVersion
        End Try
    End Function
End Class
