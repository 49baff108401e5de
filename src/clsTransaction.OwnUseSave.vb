' Builds SQL text that saves, updates and deletes own-use records, made of a header in T_OwnUse
' and item lines in T_OwnUseDetail, from DataSets the caller supplies. Each function joins its
' statements into one string with SQL_DELI between them. It passes that batch to da_ExecSQL in a
' single call and returns that call's result. Values are written into the text through
' pc_StrToSQL. Updates replace detail lines by deleting and reinserting them, and a record whose
' StsPosted is 1 is not deleted.
Option Strict Off
Option Explicit On

Partial Public Class clsTransaction

#Region "OWN USE"

    ''' <summary>
    ''' Inserts every row of the first table of pi_dsData as a T_OwnUse header and every row of the
    ''' first table of pi_dsDataDetail as a T_OwnUseDetail line, with the headers first in the
    ''' batch. For example, one header row and three detail rows give four INSERT statements joined
    ''' by three SQL_DELI separators. Detail rows carry their own OwnUseNo, so the caller must fill
    ''' it to match the header.
    ''' </summary>
    Function INSERT_OWNUSE(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim i As Integer, j As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' IIf leaves out the delimiter only before the first statement, so
                        ' statements are separated but the batch neither starts nor ends with
                        ' SQL_DELI.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_OwnUse" & "(" & _
                            "OwnUseNo" & ", " & _
                            "OwnUseDate" & ", " & _
                            "BranchID" & ", " & _
                            "BranchName" & ", " & _
                            "Remark" & ", " & _
                            "Total" & ", " & _
                            "StsPosted" & ", " & _
                            "EntryUser" & ", " & _
                            "EntryDate" & ", " & _
                            "SlocID" & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(i)("OwnUseNo")) & ", " & _
                            pc_StrToSQL(.Rows(i)("OwnUseDate")) & ", " & _
                            pc_StrToSQL(.Rows(i)("BranchID")) & ", " & _
                            pc_StrToSQL(.Rows(i)("BranchName")) & ", " & _
                            pc_StrToSQL(.Rows(i)("Remark")) & ", " & _
                            pc_StrToSQL(.Rows(i)("Total")) & ", " & _
                            pc_StrToSQL(.Rows(i)("StsPosted")) & ", " & _
                            pc_StrToSQL(.Rows(i)("EntryUser")) & ", " & _
                            pc_StrToSQL(.Rows(i)("EntryDate")) & ", " & _
                            pc_StrToSQL(.Rows(i)("SlocID")) & _
                            ")"
                    Next
                End If
            End With

            ' If both tables are empty, strSQL stays empty and that empty text is what reaches
            ' da_ExecSQL.
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For j = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_OwnUseDetail" & "(" & _
                            "OwnUseNo" & ", " & _
                            "ItemID" & ", " & _
                            "ItemName" & ", " & _
                            "UOM" & ", " & _
                            "Qty" & ", " & _
                            "COGS" & ", " & _
                            "SubTotal" & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(j)("OwnUseNo")) & ", " & _
                            pc_StrToSQL(.Rows(j)("ItemID")) & ", " & _
                            pc_StrToSQL(.Rows(j)("ItemName")) & ", " & _
                            pc_StrToSQL(.Rows(j)("UOM")) & ", " & _
                            pc_StrToSQL(.Rows(j)("Qty")) & ", " & _
                            pc_StrToSQL(.Rows(j)("COGS")) & ", " & _
                            pc_StrToSQL(.Rows(j)("SubTotal")) & _
                            ")"
                    Next
                End If
            End With

            ' The Boolean result comes straight from da_ExecSQL, and nothing here checks how many
            ' rows were written.
            INSERT_OWNUSE = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors raised while the text is built, such as a column name missing from a row,
            ' also land here. So a False result can mean the batch was never sent.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_OWNUSE = False
        End Try
    End Function
    ''' <summary>
    ''' Rewrites one own-use record, reading only row 0 of the header table and matching it on
    ''' OwnUseNo. Unlike the insert, it sets PostedUser, PostedDate, UpdateUser and UpdateDate
    ''' rather than EntryUser and EntryDate. dsPost and dsPost2 are only handed on to
    ''' INSERT_STOCKMOVEMENT2.
    ''' </summary>
    Function UPDATE_OWNUSE(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, Optional dsPost As DataSet = Nothing, Optional dsPost2 As DataSet = Nothing) As Boolean
        Dim strSQL As String = ""
        Dim i As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' OwnUseNo appears only in the WHERE clause, so this statement never changes a
                    ' record's number.
                    strSQL = "UPDATE " & "T_OwnUse" & " SET " & _
                           "OwnUseDate" & "=" & pc_StrToSQL(.Rows(0)("OwnUseDate")) & ", " & _
                            "BranchID" & "=" & pc_StrToSQL(.Rows(0)("BranchID")) & ", " & _
                            "BranchName" & "=" & pc_StrToSQL(.Rows(0)("BranchName")) & ", " & _
                            "Remark" & "=" & pc_StrToSQL(.Rows(0)("Remark")) & ", " & _
                            "Total" & "=" & pc_StrToSQL(.Rows(0)("Total")) & ", " & _
                            "StsPosted" & "=" & pc_StrToSQL(.Rows(0)("StsPosted")) & ", " & _
                            "PostedUser" & "=" & pc_StrToSQL(.Rows(0)("PostedUser")) & ", " & _
                            "PostedDate" & "=" & pc_StrToSQL(.Rows(0)("PostedDate")) & ", " & _
                            "UpdateUser" & "=" & pc_StrToSQL(.Rows(0)("UpdateUser")) & ", " & _
                            "UpdateDate" & "=" & pc_StrToSQL(.Rows(0)("UpdateDate")) & ", " & _
                            "SlocID" & "=" & pc_StrToSQL(.Rows(0)("SlocID")) & _
                        " WHERE " & "OwnUseNo" & "=" & pc_StrToSQL(.Rows(0)("OwnUseNo"))

                    ' All existing detail lines are deleted before the new ones are appended, so
                    ' the detail table ends up holding exactly the rows passed in. An empty detail
                    ' table leaves the record with no lines. When the header table is empty this
                    ' DELETE is skipped, yet the detail inserts below still run.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_OwnUseDetail" & _
                             " WHERE " & "OwnUseNo" & "=" & pc_StrToSQL(.Rows(0)("OwnUseNo"))
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_OwnUseDetail" & "(" & _
                            "OwnUseNo" & ", " & _
                            "ItemID" & ", " & _
                            "ItemName" & ", " & _
                            "UOM" & ", " & _
                            "Qty" & ", " & _
                            "COGS" & ", " & _
                            "SubTotal" & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(i)("OwnUseNo")) & ", " & _
                            pc_StrToSQL(.Rows(i)("ItemID")) & ", " & _
                            pc_StrToSQL(.Rows(i)("ItemName")) & ", " & _
                            pc_StrToSQL(.Rows(i)("UOM")) & ", " & _
                            pc_StrToSQL(.Rows(i)("Qty")) & ", " & _
                            pc_StrToSQL(.Rows(i)("COGS")) & ", " & _
                            pc_StrToSQL(.Rows(i)("SubTotal")) & _
                            ")"
                    Next
                End If
            End With

            ' Text from INSERT_STOCKMOVEMENT2 is appended even when the optional post DataSets
            ' were not supplied, and it follows a SQL_DELI whenever strSQL already holds
            ' statements.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)

            ' The header update, the detail rewrite and the stock movement text all go to
            ' da_ExecSQL in one call.
            UPDATE_OWNUSE = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_OWNUSE = False
        End Try
    End Function
    ''' <summary>
    ''' Returns False without deleting anything when the record is posted.
    ''' </summary>
    Function DELETE_OWNUSE(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = ""
        Dim dsTemp As DataSet

        Try
            ' StsPosted is compared with 1 only, so a record whose flag holds any other value
            ' passes this check, as does an OwnUseNo that does not exist.
            strSQL = "SELECT * FROM " & "T_OwnUse" & " WHERE " & "OwnUseNo" & "=" & pc_StrToSQL(pi_strID) & " AND " & "StsPosted" & "= 1"
            dsTemp = da_GetDS(strSQL)
            ' A posted record gets False, the same result as a failure, so callers cannot tell a
            ' refusal from an error by the return value alone.
            If dsTemp.Tables(0).Rows.Count > 0 Then
                dsTemp = Nothing
                DELETE_OWNUSE = False
                Exit Function
            End If
            dsTemp = Nothing

            ' The detail rows are deleted ahead of the header within the batch, so no
            ' T_OwnUseDetail line is left pointing at a header that is gone.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_OwnUseDetail" & _
                               " WHERE " & "OwnUseNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM " & "T_OwnUse" & _
                               " WHERE " & "OwnUseNo" & "=" & pc_StrToSQL(pi_strID)

            DELETE_OWNUSE = da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            DELETE_OWNUSE = False
        End Try
    End Function

#End Region

End Class
