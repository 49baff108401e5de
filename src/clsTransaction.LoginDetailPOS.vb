Imports QuadeTo.modProcess
Imports QuadeTo.modDataAccess
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports ADODB
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class clsTransaction

#Region "SETTING"

    '=========================== T_LoginDetail =========================='
    Public Function INSERT_LOGINDET(ByVal pi_dsData As DataSet) As Boolean
        ' The statement text grows across the loop, so it starts empty and each row's INSERT is
        ' appended to it.
        Dim lc_strSQL As String = ""
        Try
            ' Only the first table of the DataSet is read. A DataSet with no tables throws here,
            ' and the Catch below turns that into a message box and False.
            Dim ldtbData As DataTable = pi_dsData.Tables(0)
            If ldtbData.Rows.Count > 0 Then
                ' Each row needs the columns LoginNo, SaldoType, Amount and EntryDateTime, or Item
                ' throws and the whole batch is skipped. Each value passes through pc_StrToSQL
                ' before it is placed in the text.
                For lc_i As Integer = 0 To ldtbData.Rows.Count - 1
                    ' SQL_DELI goes between statements and never before the first one. With two
                    ' rows the text becomes "INSERT …(row 1)", then SQL_DELI, then " INSERT …(row
                    ' 2)", and da_ExecSQL receives the whole batch in one call.
                    lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) _
                            & " INSERT INTO " & "T_LoginDetail" _
                            & "(" _
                            & "LoginNo" & ", " _
                            & "SaldoType" & ", " _
                            & "Amount" & ", " _
                            & "EntryDateTime" _
                            & ") VALUES (" _
                            & pc_StrToSQL(ldtbData.Rows(lc_i).Item("LoginNo")) & ", " _
                            & pc_StrToSQL(ldtbData.Rows(lc_i).Item("SaldoType")) & ", " _
                            & pc_StrToSQL(ldtbData.Rows(lc_i).Item("Amount")) & ", " _
                            & pc_StrToSQL(ldtbData.Rows(lc_i).Item("EntryDateTime")) & ")"
                Next
            End If
            ldtbData = Nothing
            ' With no rows the string is still empty, and that empty text is passed to da_ExecSQL.
            ' Its result, whatever it is, becomes the return value.
            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            ' Errors are shown to the user and then swallowed, so a caller only sees False and
            ' never the exception.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds a single UPDATE that sets only Amount on one T_LoginDetail record.
    ''' </summary>
    Public Function UPDATE_LOGINDET(ByVal pi_dsData As DataSet) As Boolean
        Dim lc_strSQL As String = ""
        Try
            Dim ldtbData As DataTable = pi_dsData.Tables(0)
            If ldtbData.Rows.Count > 0 Then
                ' Only row 0 is read, and any further rows are ignored. The key comes from a
                ' column named NoID but is matched against the table's ID column.
                lc_strSQL = "UPDATE " & "T_LoginDetail" _
                            & " SET " _
                            & "Amount" & "=" & pc_StrToSQL(ldtbData.Rows(0).Item("Amount")) _
                            & " WHERE " & "ID" & "=" & pc_StrToSQL(ldtbData.Rows(0).Item("NoID"))
            End If
            ldtbData = Nothing
            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes pick-up details onto existing login-detail records, one UPDATE per row, all sent as
    ''' one batch through da_ExecSQL.
    ''' </summary>
    Public Function UPDATE_LOGINDET_PICKUPDEPOSIT(ByVal pi_dsData As DataSet) As Boolean
        Dim lc_strSQL As String = ""
        Try
            Dim ldtbData As DataTable = pi_dsData.Tables(0)
            If ldtbData.Rows.Count > 0 Then
                For lc_i As Integer = 0 To ldtbData.Rows.Count - 1
                    ' The WHERE clause needs both ID and LoginNo to match, so a row whose LoginNo
                    ' differs from the stored one updates nothing. The rows are joined with
                    ' SQL_DELI in the same way as in INSERT_LOGINDET.
                    lc_strSQL = lc_strSQL & IIf(lc_strSQL = "", "", SQL_DELI) _
                            & " UPDATE " & "T_LoginDetail" _
                            & " SET " _
                            & "PickUpID" & "=" & pc_StrToSQL(ldtbData.Rows(lc_i).Item("PickUpID")) & ", " _
                            & "AmountPickUp" & "=" & pc_StrToSQL(ldtbData.Rows(lc_i).Item("AmountPickUp")) & ", " _
                            & "PickUpDateTime" & "=" & pc_StrToSQL(ldtbData.Rows(lc_i).Item("PickUpDateTime")) & ", " _
                            & "PickUpRemark" & "=" & pc_StrToSQL(ldtbData.Rows(lc_i).Item("PickUpRemark")) _
                            & " WHERE " & "ID" & "=" & pc_StrToSQL(ldtbData.Rows(lc_i).Item("ID")) _
                            & " AND " & "LoginNo" & "=" & pc_StrToSQL(ldtbData.Rows(lc_i).Item("LoginNo"))
                Next
            End If
            ldtbData = Nothing
            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return False
        End Try
    End Function

    '=========================== S_POS =========================='
    Public Function GET_POS1(Optional ByVal pi_dtDate1 As Object = "", _
                         Optional ByVal pi_dtDate2 As Object = "", _
                         Optional ByVal pi_strPOSNo As String = "", _
                         Optional ByVal pi_strBranchID As String = "", _
                         Optional ByVal pi_strShiftNo As String = "", _
                         Optional ByVal pi_strCashierID As String = "", _
                         Optional ByVal pi_strUserID As String = "", _
                         Optional ByVal pi_strSts As String = "") As DataSet
        ' Every filter below is optional. Each one adds a condition to lc_strSQLExt only when it
        ' is given, and the conditions are joined with AND.
        Dim lc_strSQL As String = ""
        Dim lc_strSQLExt As String = ""
        Try
            ' The dates are Objects with "" as the default, so IsDate decides whether a bound was
            ' given. The = comparison on the next line relies on late binding of the two values.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If (pi_dtDate1 = pi_dtDate2) Then
                    lc_strSQLExt = "POSDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ' The range is inclusive at both ends. For example, Date1 set and Date2 set to
                    ' a later day gives POSDate >= Date1 AND POSDate <= Date2.
                    lc_strSQLExt = "POSDate" & ">=" & pc_StrToSQL(pi_dtDate1) & " AND " _
                                    & "POSDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                ' When only one date is valid, the query matches that exact day rather than an
                ' open-ended range. For example, Date1 set and Date2 left as "" gives POSDate =
                ' Date1.
                lc_strSQLExt = "POSDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                lc_strSQLExt = "POSDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' Trim turns a whitespace-only or Nothing argument into "", so such filters are
            ' skipped. The IIf adds " AND " only once a condition already exists.
            If Trim(pi_strPOSNo) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If

            If Trim(pi_strSts) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & "Sts" & "=" & pc_StrToSQL(pi_strSts)
            End If

            If Trim(pi_strBranchID) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & "BranchId" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strShiftNo) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & "ShiftID" & "=" & pc_StrToSQL(pi_strShiftNo)
            End If

            If Trim(pi_strCashierID) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & "CashierID" & "=" & pc_StrToSQL(pi_strCashierID)
            End If

            If Trim(pi_strUserID) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & "UserID" & "=" & pc_StrToSQL(pi_strUserID)
            End If

            ' With no filters at all, WHERE is left out and the whole of S_POS is returned.
            lc_strSQL = "SELECT * FROM S_POS" & _
                        IIf(lc_strSQLExt = "", "", " WHERE " & lc_strSQLExt)
            Return da_GetDS(lc_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            ' A failure gives back Nothing rather than an empty DataSet, so callers must test for
            ' Nothing before reading Tables.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns S_POSDetail lines, optionally narrowed to one POSNo and/or ItemID, together with any
    ''' matching top-up and voucher data.
    ''' </summary>
    Public Function GET_POS2(Optional ByVal pi_strPOSNo As String = "",
                              Optional ByVal pi_strItemID As String = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strSQLExt As String = ""
        Try
            If Trim(pi_strPOSNo) <> "" Then
                ' The filters are qualified with "a." so they refer to the detail table rather
                ' than to a joined table.
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & " a." & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' Both joins are LEFT JOINs, so detail lines with no top-up record are still returned,
            ' with the b and c columns set to NULL. The c row must match on Operator, VType and
            ' Amount together.
            lc_strSQL = "SELECT a.*, b.Operator, b.VType, c.VoucherTypeDesc, b.Amount, b.HPNo" & _
                        ", b.VoucherSN" & _
                        " FROM S_POSDetail a" & _
                        " LEFT JOIN T_TopUpIsmart b ON a.TopUpNo= b.TopUpNo" & _
                        " LEFT JOIN M_IsmartItem c ON b.Operator= c.Product AND b.VType = c.VoucherType" & _
                        " AND b.Amount = c.Amount" & _
                        IIf(lc_strSQLExt = "", "", " WHERE " & lc_strSQLExt)
            ' No ORDER BY is given, so the order of the rows is left to the database.
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Uses the same query and filters as GET_POS2, but sorts the rows by POSNo and then ItemID.
    ''' </summary>
    Public Function GET_POS2A(Optional ByVal pi_strPOSNo As String = "",
                              Optional ByVal pi_strItemID As String = "") As DataSet
        Dim lc_strSQL As String = ""
        Dim lc_strSQLExt As String = ""
        Try
            If Trim(pi_strPOSNo) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & " a." & "POSNo" & "=" & pc_StrToSQL(pi_strPOSNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                lc_strSQLExt = lc_strSQLExt & IIf(lc_strSQLExt = "", "", " AND ") _
                                & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' ORDER BY is added after the optional WHERE, because SQL requires it to come last.
            ' With no filters, the whole joined set is sorted.
            lc_strSQL = "SELECT a.*, b.Operator, b.VType, c.VoucherTypeDesc, b.Amount, b.HPNo" & _
                        ", b.VoucherSN" & _
                        " FROM S_POSDetail a" & _
                        " LEFT JOIN T_TopUpIsmart b ON a.TopUpNo= b.TopUpNo" & _
                        " LEFT JOIN M_IsmartItem c ON b.Operator= c.Product AND b.VType = c.VoucherType" & _
                        " AND b.Amount = c.Amount" & _
                        IIf(lc_strSQLExt = "", "", " WHERE " & lc_strSQLExt) & _
                        " ORDER BY a." & "POSNo" & ", a." & "ItemID"
            Return da_GetDS(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            ' As in the other readers, an error is reported in a message box and Nothing is
            ' returned.
            Return Nothing
        End Try
    End Function

#End Region


End Class
