' Builds one batch of SQL insert statements from two data sets and runs it in a single call. It
' first adds an M_Branch insert for each row of the first table of pi_dsData, then an
' M_BranchDetail insert for each row of the first table of pi_dsDataStore. Both loops append to
' one shared string, so the branch inserts always come before the detail inserts. The Boolean
' result is what da_ExecSQL returns, or False when any step throws.
Option Strict Off
Option Explicit On

Partial Public Class clsMaster

    ''' <summary>
    ''' Each input table must contain every column named below. A missing column throws while the
    ''' string is being built, so da_ExecSQL is never reached and the function returns False.
    ''' </summary>
    Function INSERT_BRANCH1(ByVal pi_dsData As DataSet _
                            , ByVal pi_dsDataStore As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim i As Integer, v As Integer
        Dim dt As DataTable
        Try
            dt = pi_dsData.Tables(0)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    ' SQL_DELI goes only between statements, never before the first one. With two
                    ' branch rows the string becomes "INSERT ...", then SQL_DELI, then "INSERT
                    ' ...". The column list and the value list are in the same order, and every
                    ' value passes through pc_StrToSQL.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_Branch" _
                    & "(" _
                        & "BranchId" _
                    & ", " & "BranchName" _
                    & ", " & "BranchType" _
                    & ", " & "PIC" _
                    & ", " & "SubRegionID" _
                    & ", " & "Address" _
                    & ", " & "Phone1" _
                    & ", " & "Phone2" _
                    & ", " & "Fax1" _
                    & ", " & "Fax2" _
                    & ", " & "Email" _
                    & ", " & "BranchCategory" _
                    & ", " & "Active" _
                    & ", " & "EntryUser" _
                    & ", " & "LeadTime" _
                    & ", " & "FreeTax" _
                    & ", " & "EntryDate" _
                    & ", " & "OldBranchId" _
                    & ") VALUES (" _
                        & pc_StrToSQL(dt.Rows(i)("BranchId")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("BranchName")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("BranchType")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("PIC")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("SubRegionID")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Address")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Phone1")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Phone2")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Fax1")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Fax2")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Email")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("BranchCategory")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("Active")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("EntryUser")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("LeadTime")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("FreeTax")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("EntryDate")) _
                    & ", " & pc_StrToSQL(dt.Rows(i)("OldBranchId")) _
                    & ")"
                Next
            End If
            dt = Nothing
            ' The detail inserts extend the same string, so the separator check still sees the
            ' branch inserts. If the first table was empty, the first detail insert starts the
            ' string with no separator.
            dt = pi_dsDataStore.Tables(0)
            If dt.Rows.Count > 0 Then
                For v = 0 To dt.Rows.Count - 1
                    ' Thurday is used both as the column name and as the row field. Both sides
                    ' must keep the same spelling.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_BranchDetail" _
                        & "(" _
                        & "BranchWarehouseID" _
                        & ", " & "BranchStoreID" _
                        & ", " & "UpdateUser" _
                        & ", " & "UpdateDate" _
                        & ", " & "Monday" _
                        & ", " & "Tuesday" _
                        & ", " & "Wednesday" _
                        & ", " & "Thurday" _
                        & ", " & "Friday" _
                        & ", " & "Saturday" _
                        & ", " & "Sunday" _
                        & ") VALUES (" _
                        & pc_StrToSQL(dt.Rows(v)("BranchWarehouseID")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("BranchStoreID")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("UpdateUser")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("UpdateDate")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Monday")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Tuesday")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Wednesday")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Thurday")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Friday")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Saturday")) _
                        & ", " & pc_StrToSQL(dt.Rows(v)("Sunday")) _
                        & ")"
                Next
            End If
            dt = Nothing
            ' The inserts from both tables are sent together in this one call, and its result
            ' becomes the function's result.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors are shown to the user in a message box instead of being rethrown, so callers
            ' only see False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
