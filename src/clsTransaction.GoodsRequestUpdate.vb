Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Newtonsoft

Partial Public Class clsTransaction

    ''' <summary>
    ''' Rewrites and removes goods requests, each stored as a header row in T_PermintaanBarang with
    ''' item rows in T_PermintaanBarangDetail linked by PBNo. UPDATE_PB and DELETE_PB each join
    ''' several SQL statements with SQL_DELI into one string and run it with a single da_ExecSQL
    ''' call, returning that call's result. Values pass through pc_StrToSQL before they are spliced
    ''' into the SQL. Any exception is shown in a message box and gives a False result. DELETE_PB
    ''' refuses to delete requests that are already posted.
    ''' </summary>
    Public Function UPDATE_PB(ByVal pi_dsData As DataSet, _
                               ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSql As String = ""
        Dim c As Integer
        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Only the first header row is used. The clause ends with a trailing comma
                    ' because both branches below append UpdateUser right after it.
                    strSql = "UPDATE T_PermintaanBarang SET PBDate=" & pc_StrToSQL(.Rows(0)("PBDate")) & ", " & _
                                                    "FromBranchID=" & pc_StrToSQL(.Rows(0)("FromBranchID")) & ", " & _
                                                    "FromBranchName=" & pc_StrToSQL(.Rows(0)("FromBranchName")) & ", " & _
                                                    "ToBranchID=" & pc_StrToSQL(.Rows(0)("ToBranchID")) & ", " & _
                                                    "ToBranchName=" & pc_StrToSQL(.Rows(0)("ToBranchName")) & ", " & _
                                                    "Total=" & pc_StrToSQL(.Rows(0)("Total")) & ", " & _
                                                    "Remark=" & pc_StrToSQL(.Rows(0)("Remark")) & ", " & _
                                                    "TransNo=" & pc_StrToSQL(.Rows(0)("TransNo")) & ", " & _
                                                    "StsPosted=" & pc_StrToSQL(.Rows(0)("StsPosted")) & ", "
                    ' When the request is being posted, PostedUser and PostedDate are stamped as
                    ' well. With any other StsPosted value only the update audit pair is written,
                    ' so earlier posting columns stay as they were.
                    If .Rows(0)("StsPosted") = 1 Then
                        strSql = strSql & "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                                        "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & ", " & _
                                        "PostedUser=" & pc_StrToSQL(.Rows(0)("PostedUser")) & ", " & _
                                        "PostedDate=" & pc_StrToSQL(.Rows(0)("PostedDate"))
                    Else
                        strSql = strSql & "UpdateUser=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                                        "UpdateDate=" & pc_StrToSQL(.Rows(0)("UpdateDate"))
                    End If

                    ' The UPDATE and the DELETE both use the header's PBNo, so the item list is
                    ' replaced as a whole: old detail rows are removed and the rows in
                    ' pi_dsDataDetail are inserted after them. If the header table is empty, no
                    ' UPDATE or DELETE is produced and only the inserts are built.
                    strSql = strSql & " WHERE " & "PBNo" & "=" & pc_StrToSQL(.Rows(0)("PBNo"))
                    '-- Delete all T_PermintaanBarangDetail --'
                    strSql = strSql & "" & IIf(strSql = "", "", SQL_DELI) & "DELETE FROM " & "T_PermintaanBarangDetail" & " WHERE " & "PBNo" & "=" & pc_StrToSQL(.Rows(0)("PBNo"))
                End If
            End With
            '-- Field: T_PermintaanBarangDetail --'
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    '-- Insert detail --'
                    For c = 0 To .Rows.Count - 1
                        ' The separator is added only when text already precedes it, so the batch
                        ' never starts with a delimiter. Each insert takes PBNo from its own
                        ' detail row, not from the header. For example, three detail rows give
                        ' three INSERT statements after the DELETE.
                        strSql = strSql & "" & IIf(strSql = "", "", SQL_DELI) & " INSERT INTO " & "T_PermintaanBarangDetail" & "(" & _
                                            "" & "PBNo" & ", " & _
                                            "" & "ItemID" & ", " & _
                                            "" & "ItemName" & ", " & _
                                                "" & "Qty" & ", " & _
                                                "" & "SOH" & ", " & _
                                                "" & "AvgDay" & ", " & _
                                                "" & "LeadTime" & ", " & _
                                                "" & "SCD" & _
                                            ") VALUES (" & _
                                            pc_StrToSQL(.Rows(c)("PBNo")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("ItemID")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("ItemName")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("Qty")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("SOH")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("AvgDay")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("LeadTime")) & ", " & _
                                            pc_StrToSQL(.Rows(c)("SCD")) & _
                                            ")"
                    Next c
                End If
            End With
            ' If both tables are empty, strSql is still "" at this point, and that empty string is
            ' what gets passed for execution.
            UPDATE_PB = da_ExecSQL(strSql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_PB = False
        End Try
    End Function

    Public Function DELETE_PB(ByVal pi_strID As String) As Boolean
        Dim strSql As String = ""
        Dim DS_InTrans As DataSet
        Try
            strSql = "SELECT * FROM T_PermintaanBarang WHERE " & "PBNo" & "=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            DS_InTrans = da_GetDS(strSql)
            ' A request with StsPosted 1 counts as locked. Finding it makes the method return
            ' False before any delete statement is built.
            If DS_InTrans.Tables(0).Rows.Count > 0 Then
                DS_InTrans = Nothing

                Return False
            Else
                DS_InTrans = Nothing
            End If

            '-- Delete all T_PermintaanBarangDetail --'
            strSql = strSql & "" & IIf(strSql = "", "", SQL_DELI) & "DELETE FROM " & "T_PermintaanBarangDetail" & " WHERE " & "PBNo" & "=" & pc_StrToSQL(pi_strID)

            ' The detail rows are removed before the header row they belong to, because both
            ' deletes run in this order within one batch.
            strSql = strSql & "" & IIf(strSql = "", "", SQL_DELI) & "DELETE FROM " & "T_PermintaanBarang" & " WHERE " & "PBNo" & "=" & pc_StrToSQL(pi_strID)
            DELETE_PB = da_ExecSQL(strSql)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_PB = False
        End Try
    End Function

End Class
