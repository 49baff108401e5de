' Builds SQL text for the access group, storage location, config and menu form tables, runs it
' through da_GetDS and returns the resulting DataSet, while INSERT_ACCESSGRP chains INSERT
' statements and runs them through da_ExecSQL. Each query method adds a WHERE condition only for a
' parameter that is not blank after trimming, so calling one with no arguments reads the whole
' table. Every method catches any exception, shows its message in a critical message box and
' returns Nothing or False, so callers must check the result before using it.
Imports System.IO.Ports
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Windows.Forms.MouseButtons
Imports QuadeTo.clsMaster

Partial Public Class clsMaster
    ''' <summary>
    ''' All given filters are joined with AND. For example, pi_strCariAccGrpName = "adm" alone
    ''' yields "SELECT * FROM M_AksesGroup WHERE AccessGroupName LIKE " followed by
    ''' pc_StrToSQL("%adm%"). pi_strAccGrpID is an exact match, while the Cari parameters are
    ''' substring matches.
    ''' </summary>
    Function GET_ACCESSGRP(Optional ByVal pi_strAccGrpID As String = "", Optional ByVal pi_strCariAccGrpID As String = "", Optional ByVal pi_strCariAccGrpName As String = "", Optional ByVal pi_strCariAccGrpIDAndName As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWHERE As String = ""
        Try
            ' The IIf prefix puts " AND " in front only when an earlier condition already exists,
            ' so the clause never starts with AND.
            If Trim(pi_strAccGrpID) <> "" Then
                strWHERE &= IIf(strWHERE = "", "", " AND ") & "AccessGroupID" & "=" & pc_StrToSQL(pi_strAccGrpID)
            End If
            If Trim(pi_strCariAccGrpID) <> "" Then
                ' The search text is wrapped in % before pc_StrToSQL, so the LIKE matches the text
                ' anywhere in the column.
                strWHERE &= IIf(strWHERE = "", "", " AND ") & "AccessGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strCariAccGrpID & "%")
            End If
            If Trim(pi_strCariAccGrpName) <> "" Then
                strWHERE &= IIf(strWHERE = "", "", " AND ") & "AccessGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strCariAccGrpName & "%")
            End If
            If Trim(pi_strCariAccGrpIDAndName) <> "" Then
                ' Wrapping the two LIKE tests in parentheses keeps the OR from escaping the AND
                ' chain when other filters are also given.
                strWHERE &= IIf(strWHERE = "", "", " AND ") & "(" & "AccessGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strCariAccGrpIDAndName & "%") & " OR " & "AccessGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strCariAccGrpIDAndName & "%") & ")"
            End If
            strSQL = "SELECT * FROM M_AksesGroup" & IIf(strWHERE = "", "", " WHERE " & strWHERE)
            GET_ACCESSGRP = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ACCESSGRP = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Both filters are exact matches joined by AND. The function has no As clause, so callers
    ''' receive the DataSet typed as Object.
    ''' </summary>
    Function GET_SLOC(Optional ByVal pi_strSlocID As String = "", Optional ByVal pi_strSlocName As String = "")
        Dim strSQL As String = ""
        Dim strWHERE As String = ""
        Try
            If Trim(pi_strSlocID) <> "" Then
                strWHERE &= IIf(strWHERE = "", "", " AND ") & "SlocID" & " = " & pc_StrToSQL(pi_strSlocID)
            End If
            If Trim(pi_strSlocName) <> "" Then
                strWHERE &= IIf(strWHERE = "", "", " AND ") & "SlocName" & " = " & pc_StrToSQL(pi_strSlocName)
            End If
            strSQL = " SELECT * FROM M_Sloc" & IIf(strWHERE = "", "", " WHERE " & strWHERE)
            GET_SLOC = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_SLOC = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Each non-blank parameter is treated as a key value and selects the Config row whose Item
    ''' equals it. Because the terms are joined with OR, the result holds one row per matching key
    ''' rather than rows that match all of them.
    ''' </summary>
    Function GET_CONFIG(Optional ByRef pi_strAddr As String = "", Optional ByRef pi_strAddr2 As String = "", Optional ByRef pi_strAddr3 As String = "", Optional ByRef pi_strFax As String = "", Optional ByRef pi_strName As String = "", Optional ByRef pi_strTlpn As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWHERE As String = ""
        Try
            ' Each given parameter adds an OR term. The leading OR is dropped when the WHERE
            ' clause is built.
            If Trim(pi_strAddr) <> "" Then
                strWHERE &= " OR Item = " & pc_StrToSQL(pi_strAddr)
            End If
            If Trim(pi_strAddr2) <> "" Then
                strWHERE &= " OR Item = " & pc_StrToSQL(pi_strAddr2)
            End If
            If Trim(pi_strAddr3) <> "" Then
                strWHERE &= " OR Item = " & pc_StrToSQL(pi_strAddr3)
            End If
            If Trim(pi_strFax) <> "" Then
                strWHERE &= " OR Item = " & pc_StrToSQL(pi_strFax)
            End If
            If Trim(pi_strName) <> "" Then
                strWHERE &= " OR Item = " & pc_StrToSQL(pi_strName)
            End If
            If Trim(pi_strTlpn) <> "" Then
                strWHERE &= " OR Item = " & pc_StrToSQL(pi_strTlpn)
            End If

            ' Mid is 1-based, so starting at position 5 skips the four characters " OR ". For
            ' example, " OR Item = x OR Item = y" becomes "Item = x OR Item = y".
            strSQL = "SELECT * FROM Config" & IIf(strWHERE = "", "", " WHERE " & Mid(strWHERE, 5))
            GET_CONFIG = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_CONFIG = Nothing
        End Try

    End Function

    Function GET_ACCESSGRPDET(Optional ByVal pi_strAccGrpID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strAND As String = ""
        Dim strWHERE As String = ""

        Try
            ' The group filter goes into strAND, which is appended to the LEFT JOIN's ON clause,
            ' not to WHERE. Active menu forms with no detail row for that group still appear, with
            ' the permission columns forced to 0. Putting it in WHERE would drop those forms.
            If Trim(pi_strAccGrpID) <> "" Then
                strAND &= " AND b.AccessGroupID=" & pc_StrToSQL(pi_strAccGrpID)
            End If
            ' This Active test sits in WHERE and so filters MenuForm rows, not the joined detail
            ' rows.
            strWHERE &= IIf(strWHERE = "", "", " AND ") & "a." & "Active" & "= 1"

            ' Each CASE maps a missing permission, coming from an unmatched LEFT JOIN, to 0, so
            ' callers get 0/1 flags for every form. Rows are ordered by Module, then MenuName.
            strSQL = "SELECT a.*,b.AccessGroupID, CASE WHEN b.AccessView IS NULL THEN 0 ELSE b.AccessView END AS AccessView, CASE WHEN b.AccessInsert IS NULL THEN 0 ELSE b.AccessInsert END AS AccessInsert, CASE WHEN b.AccessUpdate IS NULL THEN 0 ELSE b.AccessUpdate END AS AccessUpdate, CASE WHEN b.AccessDelete IS NULL THEN 0 ELSE b.AccessDelete END AS AccessDelete, CASE WHEN b.AccessPrint IS NULL THEN 0 ELSE b.AccessPrint END AS AccessPrint, CASE WHEN b.AccessApprove IS NULL THEN 0 ELSE b.AccessApprove END AS AccessApprove, CASE WHEN b.AccessSpecial IS NULL THEN 0 ELSE b.AccessSpecial END AS AccessSpecial FROM MenuForm a LEFT JOIN M_AksesGroupDetail b ON a.FormName=b.FormName" & strAND & IIf(strWHERE = "", "", " WHERE " & strWHERE) & " ORDER BY a." & "Module" & ", a." & "MenuName"
            GET_ACCESSGRPDET = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ACCESSGRPDET = Nothing
        End Try
    End Function

    ''' <summary>
    ''' The group ID is applied inside the derived table b, so each active menu form appears whether
    ''' or not the group has a detail row for it. Unlike GET_ACCESSGRPDET, the ID filter is applied
    ''' even when the parameter is blank.
    ''' </summary>
    Function GET_ACCESSGRPDETANDNEW(Optional ByVal pi_strAccGrpID As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strWHERE As String = ""

        Try
            strWHERE &= IIf(strWHERE = "", "", " AND ") & "a." & "Active" & "= 1"

            strSQL = "SELECT a.*,b.AccessGroupID, CASE WHEN b.AccessView IS NULL THEN 0 ELSE b.AccessView END AS AccessView, CASE WHEN b.AccessInsert IS NULL THEN 0 ELSE b.AccessInsert END AS AccessInsert, CASE WHEN b.AccessUpdate IS NULL THEN 0 ELSE b.AccessUpdate END AS AccessUpdate, CASE WHEN b.AccessDelete IS NULL THEN 0 ELSE b.AccessDelete END AS AccessDelete, CASE WHEN b.AccessPrint IS NULL THEN 0 ELSE b.AccessPrint END AS AccessPrint, CASE WHEN b.AccessApprove IS NULL THEN 0 ELSE b.AccessApprove END AS AccessApprove, CASE WHEN b.AccessSpecial IS NULL THEN 0 ELSE b.AccessSpecial END AS AccessSpecial FROM MenuForm a LEFT JOIN (SELECT * FROM M_AksesGroupDetail WHERE AccessGroupID=" & pc_StrToSQL(pi_strAccGrpID) & " ) b ON a." & "FormName" & "=b." & "FormName" & IIf(strWHERE = "", "", " WHERE " & strWHERE) & " ORDER BY a." & "Module" & ", a." & "MenuName"
            GET_ACCESSGRPDETANDNEW = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ACCESSGRPDETANDNEW = Nothing
        End Try
    End Function

    Function GET_ACCESSGRPDET_MENU() As DataSet
        Dim strSQL As String = ""
        Dim strWHERE As String = ""

        Try
            strWHERE &= IIf(strWHERE = "", "", " AND ") & "Active" & "= 1"

            ' The statement has no WHERE, so every MenuForm row is returned, ordered by Module,
            ' then MenuName.
            strSQL = "SELECT * FROM MenuForm" & " ORDER BY " & "Module" & "," & "MenuName"
            GET_ACCESSGRPDET_MENU = da_GetDS(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_ACCESSGRPDET_MENU = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Column values are read from Tables(0) of both DataSets by the column names used below.
    ''' Header rows are emitted before detail rows, and the whole batch goes to da_ExecSQL in one
    ''' call.
    ''' </summary>
    Public Function INSERT_ACCESSGRP(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim x As Integer
        Dim y As Integer

        Try

            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For x = 0 To .Rows.Count - 1
                        ' SQL_DELI is placed only between statements, never before the first one.
                        strSQL &= IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_AksesGroup" & "(" & "AccessGroupID" & ", " & "AccessGroupName" & ", " & "EntryUser" & ", " & "EntryDate" & ") VALUES (" & pc_StrToSQL(.Rows(x)("AccessGroupID")) & ", " & pc_StrToSQL(.Rows(x)("AccessGroupName")) & ", " & pc_StrToSQL(.Rows(x)("EntryUser")) & ", " & pc_StrToSQL(.Rows(x)("EntryDate")) & ")"
                    Next
                End If
            End With
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For y = 0 To .Rows.Count - 1
                        ' Each detail row carries its own AccessGroupID, so the group IDs in the
                        ' detail rows must match the header rows given above.
                        strSQL &= IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "M_AksesGroupDetail" & "(" & "AccessGroupID" & ", " & "FormName" & ", " & "AccessView" & ", " & "AccessInsert" & ", " & "AccessUpdate" & ", " & "AccessDelete" & ", " & "AccessPrint" & ", " & "AccessApprove" & ", " & "AccessSpecial" & ", " & "UpdateUser" & ", " & "UpdateDate" & ") VALUES (" & pc_StrToSQL(.Rows(y)("AccessGroupID")) & ", " & pc_StrToSQL(.Rows(y)("FormName")) & ", " & pc_StrToSQL(.Rows(y)("AccessView")) & ", " & pc_StrToSQL(.Rows(y)("AccessInsert")) & ", " & pc_StrToSQL(.Rows(y)("AccessUpdate")) & ", " & pc_StrToSQL(.Rows(y)("AccessDelete")) & ", " & pc_StrToSQL(.Rows(y)("AccessPrint")) & ", " & pc_StrToSQL(.Rows(y)("AccessApprove")) & ", " & pc_StrToSQL(.Rows(y)("AccessSpecial")) & ", " & pc_StrToSQL(.Rows(y)("UpdateUser")) & ", " & pc_StrToSQL(.Rows(y)("UpdateDate")) & ")"
                    Next
                End If
            End With

            ' The Boolean returned is whatever da_ExecSQL reports for the combined batch. An
            ' exception while building the text skips execution entirely and returns False.
            INSERT_ACCESSGRP = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_ACCESSGRP = False
        End Try

    End Function

End Class
