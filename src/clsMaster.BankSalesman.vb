Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class clsMaster

#Region "M_Bank"
    ''' <summary>
    ''' Reads and writes the bank, salesman and EDC master tables by building SQL text, joining
    ''' column names with values that each pass through pc_StrToSQL. Writes run through da_ExecSQL
    ''' and return its Boolean result, and searches run through da_GetDS and return a DataSet.
    ''' Insert and update methods read the first table of the DataSet they are given, while delete
    ''' methods take only the key value. Every method catches any exception, shows its message in a
    ''' critical message box, and returns False or Nothing, so callers learn of a failure only from
    ''' the return value.
    ''' </summary>
    Public Function INSERT_BANK(ByVal pi_dsData As DataSet) As Boolean
        Dim l_strSQL As String = ""

        Try
            Dim DT As DataTable
            Dim intCtr As Integer
            ' Only the first table is read; a DataSet with no tables throws here and ends in the
            ' Catch below, which returns False.
            DT = pi_dsData.Tables(0)
            If DT.Rows.Count > 0 Then
                For intCtr = 0 To DT.Rows.Count - 1
                    ' Each row becomes its own INSERT, and each statement after the first is
                    ' prefixed with modPublic.SQL_DELI, so da_ExecSQL receives every row in one
                    ' text and one call. For example, two rows give "INSERT ... (row 0)" &
                    ' SQL_DELI & " INSERT ... (row 1)". Every value, EntryDate included, goes
                    ' through pc_StrToSQL, so the row must hold BankID, BankName, EntryUser and
                    ' EntryDate columns.
                    l_strSQL = l_strSQL & IIf(l_strSQL = "", "", modPublic.SQL_DELI) & " INSERT INTO " & "M_Bank" & "(" &
                                "BankID" & ", " &
                                "BankName" & ", " &
                                "EntryUser" & ", " &
                                "EntryDate" &
                                ") VALUES (" &
                                pc_StrToSQL(DT.Rows(intCtr).Item("BankID")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("BankName")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("EntryUser")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("EntryDate")) &
                                ")"
                Next
            End If
            DT = Nothing

            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            ' Errors from reading the rows and errors raised by da_ExecSQL both end here, so the
            ' caller gets the same False either way.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function UPDATE_BANK(ByVal pi_dsData As DataSet) As Boolean
        Dim l_strSQL As String = ""
        Try
            Dim DT As DataTable
            Dim intCtr As Integer
            DT = pi_dsData.Tables(0)
            If DT.Rows.Count > 0 Then
                ' Only row 0 is applied and any further rows are ignored. BankID selects the
                ' record and is not itself changed, and EntryUser and EntryDate are left
                ' untouched.
                l_strSQL = "UPDATE M_Bank SET " &
                    "BankName=" & pc_StrToSQL(DT.Rows(0).Item("BankName")) & ", " &
                    "UpdateUser=" & pc_StrToSQL(DT.Rows(0).Item("UpdateUser")) & ", " &
                    "UpdateDate=" & pc_StrToSQL(DT.Rows(0).Item("UpdateDate")) &
                    " WHERE " &
                    "BankID=" & pc_StrToSQL(DT.Rows(0).Item("BankID"))
            End If
            DT = Nothing

            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function DELETE_BANK(ByVal pi_strID As String) As Boolean
        Dim l_strSQL As String = ""
        Try
            ' Removes every M_Bank row whose BankID equals the given id. The id passes through
            ' pc_StrToSQL like the values in the other methods.
            l_strSQL = "DELETE FROM M_Bank" & " WHERE " &
                       "BankID=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


#End Region

#Region "M_Salesman"
    ''' <summary>
    ''' Every filter that is set must match, because the filters are joined with AND. Omitting all
    ''' of them returns the whole table.
    ''' </summary>
    Public Function GET_SALESMAN(Optional ByVal pi_strSalesmanID As String = "",
                            Optional ByVal pi_strCariSalesmanID As String = "",
                            Optional ByVal pi_strCariSalesmanName As String = "",
                            Optional ByVal pi_strCariSalesmanIDAndName As String = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try
            ' An empty or all-space argument trims to an empty string, which VB treats as equal to
            ' vbNullString, so that filter is skipped.
            If (Not (Trim(pi_strSalesmanID) = vbNullString)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "SalesmanId" & "=" & pc_StrToSQL(pi_strSalesmanID)
            End If
            If (Not (Trim(pi_strCariSalesmanID) = vbNullString)) Then
                ' The search text is wrapped in % before pc_StrToSQL, so it matches anywhere in
                ' the column. For example, "01" matches both S010 and A201. Only the blank check
                ' trims, so spaces around the text still take part in the match.
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "SalesmanId" & " LIKE " & pc_StrToSQL("%" & pi_strCariSalesmanID & "%")
            End If
            If (Not (Trim(pi_strCariSalesmanName) = vbNullString)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "SalesmanName" & " LIKE " & pc_StrToSQL("%" & pi_strCariSalesmanName & "%")
            End If
            If (Not (Trim(pi_strCariSalesmanIDAndName) = vbNullString)) Then
                ' The parentheses keep the OR inside this one condition. With an exact id also
                ' given, the text reads "SalesmanId=... AND (SalesmanId LIKE ... OR SalesmanName
                ' LIKE ...)".
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "(" & "SalesmanId" & " LIKE " & pc_StrToSQL("%" & pi_strCariSalesmanIDAndName & "%") & " OR " & "SalesmanName" & " LIKE " & pc_StrToSQL("%" & pi_strCariSalesmanIDAndName & "%") & ")"
            End If

            ' The WHERE keyword is added only when at least one condition was built.
            l_strSQL = "SELECT * FROM M_Salesman" & IIf(l_strWhere = "", "", " WHERE " & l_strWhere)
            Return da_GetDS(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Callers must check for Nothing before they use the result.
            Return Nothing
        End Try
    End Function
    Public Function INSERT_SALESMAN(ByVal pi_dsData As DataSet) As Boolean
        Dim l_strSQL As String = ""

        Try
            Dim DT As DataTable
            Dim intCtr As Integer
            DT = pi_dsData.Tables(0)
            If DT.Rows.Count > 0 Then
                For intCtr = 0 To DT.Rows.Count - 1
                    ' This follows the same one-statement-per-row pattern as the bank insert, so
                    ' the row must hold all nine named columns.
                    l_strSQL = l_strSQL & IIf(l_strSQL = "", "", modPublic.SQL_DELI) & " INSERT INTO " & "M_Salesman" & "(" &
                                "SalesmanId" & ", " &
                                "SalesmanName" & ", " &
                                "NoKTP" & ", " &
                                "Address" & ", " &
                                "Email" & ", " &
                                "Phone1" & ", " &
                                "Phone2" & ", " &
                                "EntryUser" & ", " &
                                "EntryDate" &
                                ") VALUES (" &
                                pc_StrToSQL(DT.Rows(intCtr).Item("SalesmanId")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("SalesmanName")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("NoKTP")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("Address")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("Email")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("Phone1")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("Phone2")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("EntryUser")) & ", " &
                                pc_StrToSQL(DT.Rows(intCtr).Item("EntryDate")) &
                                ")"
                Next
            End If
            DT = Nothing

            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function UPDATE_SALESMAN(ByVal pi_dsData As DataSet) As Boolean
        Dim l_strSQL As String = ""
        Try
            Dim DT As DataTable
            Dim intCtr As Integer
            DT = pi_dsData.Tables(0)
            If DT.Rows.Count > 0 Then
                ' Only row 0 is used, and SalesmanId selects the record to update. EntryUser and
                ' EntryDate are left unchanged.
                l_strSQL = "UPDATE M_Salesman SET " &
                    "SalesmanName=" & pc_StrToSQL(DT.Rows(0).Item("SalesmanName")) & ", " &
                    "NoKTP=" & pc_StrToSQL(DT.Rows(0).Item("NoKTP")) & ", " &
                    "Address=" & pc_StrToSQL(DT.Rows(0).Item("Address")) & ", " &
                    "Email=" & pc_StrToSQL(DT.Rows(0).Item("Email")) & ", " &
                    "Phone1=" & pc_StrToSQL(DT.Rows(0).Item("Phone1")) & ", " &
                    "Phone2=" & pc_StrToSQL(DT.Rows(0).Item("Phone2")) & ", " &
                    "UpdateUser=" & pc_StrToSQL(DT.Rows(0).Item("UpdateUser")) & ", " &
                    "UpdateDate=" & pc_StrToSQL(DT.Rows(0).Item("UpdateDate")) &
                    " WHERE " &
                    "SalesmanId=" & pc_StrToSQL(DT.Rows(0).Item("SalesmanId"))
            End If
            DT = Nothing

            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function DELETE_SALESMAN(ByVal pi_strID As String) As Boolean
        Dim l_strSQL As String = ""
        Try
            ' Deletes by exact SalesmanId. This method takes no DataSet, so a blank id is still
            ' sent to the database.
            l_strSQL = "DELETE FROM M_Salesman" & " WHERE " &
                       "SalesmanId=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


#End Region

#Region "M_EDC"
    ''' <summary>
    ''' Searches M_EDC using the same filter rules as GET_SALESMAN, plus an optional flag that keeps
    ''' only active rows.
    ''' </summary>
    Public Function GET_EDC(Optional ByVal pi_strEDCID As String = "",
                            Optional ByVal pi_strCariEDCID As String = "",
                            Optional ByVal pi_strCariEDCName As String = "",
                            Optional ByVal pi_strCariEDCIDAndName As String = "",
                            Optional ByVal pi_blnActiveOnly As Boolean = False) As DataSet
        Dim l_strSQL As String = ""
        Dim l_strWhere As String = ""

        Try
            If (Not (Trim(pi_strEDCID) = vbNullString)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "EDCId" & "=" & pc_StrToSQL(pi_strEDCID)
            End If
            If (Not (Trim(pi_strCariEDCID) = vbNullString)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "EDCId" & " LIKE " & pc_StrToSQL("%" & pi_strCariEDCID & "%")
            End If
            If (Not (Trim(pi_strCariEDCName) = vbNullString)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "EDCName" & " LIKE " & pc_StrToSQL("%" & pi_strCariEDCName & "%")
            End If
            If (Not (Trim(pi_strCariEDCIDAndName) = vbNullString)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "(" & "EDCId" & " LIKE " & pc_StrToSQL("%" & pi_strCariEDCIDAndName & "%") & " OR " & "EDCName" & " LIKE " & pc_StrToSQL("%" & pi_strCariEDCIDAndName & "%") & ")"
            End If
            ' When the flag is True, Active = 1 is ANDed with the other filters. For example,
            ' pi_strCariEDCName "x" with the flag True gives "EDCName LIKE ... AND Active = 1".
            If (Trim(pi_blnActiveOnly)) Then
                l_strWhere = l_strWhere & IIf(l_strWhere = "", "", " AND ") & "Active" & " = 1 "
            End If

            ' Without any filter or flag, all EDC rows are returned, inactive ones included.
            l_strSQL = "SELECT * FROM M_EDC" & IIf(l_strWhere = "", "", " WHERE " & l_strWhere)
            Return da_GetDS(l_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

#End Region

End Class
