' Builds and runs the SQL batches that save, edit and remove a production record, made of one
' T_Production header and its T_ProductionDetail lines keyed by ProdNo. Each method joins its
' statements into one string, separating them with SQL_DELI. It then hands the whole string to
' da_ExecSQL once and returns that call's result. Row values go through pc_StrToSQL before being
' placed in the text. Any exception is shown in a message box and turned into a False return, so
' callers see only success or failure.
Imports System.Data.SqlClient
Partial Public Class clsTransaction
    ''' <summary>
    ''' Inserts every row of the first table of each dataset, headers first and then detail lines.
    ''' With two header rows and three detail rows, the batch holds five INSERTs joined by four
    ''' delimiters. An empty table adds nothing, and if both tables are empty an empty string is
    ''' still passed to da_ExecSQL.
    ''' </summary>
    Public Function INSERT_PROD(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""   'variable Utk Command String SQL        
        Try

            '============T_Production===============
            Dim dtData As DataTable = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                For i As Integer = 0 To dtData.Rows.Count - 1
                    ' The delimiter is added only once the string already holds a statement, so
                    ' the batch never starts with a separator.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO T_Production(ProdNo, ProdDate, BranchID, BranchName, ItemId, ItemName, Qty, UOM, COGS, Remark, StsPosted, EntryUser, EntryDate) VALUES (" & pc_StrToSQL(dtData.Rows(i)("ProdNo")) & ", " & pc_StrToSQL(dtData.Rows(i)("ProdDate")) & ", " & pc_StrToSQL(dtData.Rows(i)("BranchID")) & ", " & pc_StrToSQL(dtData.Rows(i)("BranchName")) & ", " & pc_StrToSQL(dtData.Rows(i)("ItemId")) & ", " & pc_StrToSQL(dtData.Rows(i)("ItemName")) & ", " & pc_StrToSQL(dtData.Rows(i)("Qty")) & ", " & pc_StrToSQL(dtData.Rows(i)("UOM")) & ", " & pc_StrToSQL(dtData.Rows(i)("COGS")) & ", " & pc_StrToSQL(dtData.Rows(i)("Remark")) & ", " & pc_StrToSQL(dtData.Rows(i)("StsPosted")) & ", " & pc_StrToSQL(dtData.Rows(i)("EntryUser")) & ", " & pc_StrToSQL(dtData.Rows(i)("EntryDate")) & ")"
                Next
            End If
            dtData = Nothing
            '============END T_Production===============

            '============T_ProductionDetail===============
            Dim dtDataDetail As DataTable = pi_dsDataDetail.Tables(0)
            If dtDataDetail.Rows.Count > 0 Then
                For i As Integer = 0 To dtDataDetail.Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO T_ProductionDetail(ProdNo, ItemIDSource, ItemNameSource, UOM, BaseQty, Qty, COGS) VALUES (" & pc_StrToSQL(dtDataDetail.Rows(i)("ProdNo")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("ItemIDSource")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("ItemNameSource")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("UOM")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("BaseQty")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("Qty")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("COGS")) & ")"
                Next
            End If
            dtDataDetail = Nothing
            '============END T_ProductionDetail===============

            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors raised while building or executing the batch end here; the user sees the
            ' message and the caller gets False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Only the first row of pi_dsData is used as the header. Detail lines are replaced, not
    ''' matched: existing lines for the ProdNo are deleted, the rows of pi_dsDataDetail are inserted
    ''' afresh, and then the text returned by INSERT_STOCKMOVEMENT2 is appended.
    ''' </summary>
    Public Function UPDATE_PROD(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, ByVal dsPost As DataSet, ByVal dsPost2 As DataSet) As Boolean
        Dim strSQL As String = ""   'variable Utk Command String SQL        
        Try
            '============T_Production===============
            Dim dtData As DataTable = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                strSQL = "UPDATE T_Production SET ProdDate=" & pc_StrToSQL(dtData.Rows(0)("ProdDate")) & ", BranchID=" & pc_StrToSQL(dtData.Rows(0)("BranchID")) & ", BranchName=" & pc_StrToSQL(dtData.Rows(0)("BranchName")) & ", ItemId=" & pc_StrToSQL(dtData.Rows(0)("ItemId")) & ", ItemName=" & pc_StrToSQL(dtData.Rows(0)("ItemName")) & ", Qty=" & pc_StrToSQL(dtData.Rows(0)("Qty")) & ", UOM=" & pc_StrToSQL(dtData.Rows(0)("UOM")) & ", COGS=" & pc_StrToSQL(dtData.Rows(0)("COGS")) & ", Remark=" & pc_StrToSQL(dtData.Rows(0)("Remark")) & ", StsPosted=" & pc_StrToSQL(dtData.Rows(0)("StsPosted")) & ", "
                ' Posted records (StsPosted = 1) also store who posted them and when; otherwise
                ' only the update user and date are written.
                If dtData.Rows(0)("StsPosted") = 1 Then
                    strSQL = strSQL & "UpdateUser=" & pc_StrToSQL(dtData.Rows(0)("UpdateUser")) & ", UpdateDate=" & pc_StrToSQL(dtData.Rows(0)("UpdateDate")) & ", PostedUser=" & pc_StrToSQL(dtData.Rows(0)("PostedUser")) & ", PostedDate=" & pc_StrToSQL(dtData.Rows(0)("PostedDate"))
                Else
                    strSQL = strSQL & "UpdateUser=" & pc_StrToSQL(dtData.Rows(0)("UpdateUser")) & ", UpdateDate=" & pc_StrToSQL(dtData.Rows(0)("UpdateDate"))
                End If
                strSQL = strSQL & " WHERE ProdNo=" & pc_StrToSQL(dtData.Rows(0)("ProdNo"))

                ' Because the UPDATE is already in strSQL, the delimiter is always added here.
                ' This delete must come before the inserts below, or the new lines would be
                ' removed as well.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM T_ProductionDetail WHERE ProdNo=" & pc_StrToSQL(dtData.Rows(0)("ProdNo"))
            End If
            dtData = Nothing
            '============END T_Production===============

            '============T_ProductionDetail===============
            Dim dtDataDetail As DataTable = pi_dsDataDetail.Tables(0)
            If dtDataDetail.Rows.Count > 0 Then
                For i As Integer = 0 To dtDataDetail.Rows.Count - 1
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & " INSERT INTO T_ProductionDetail(ProdNo, ItemIDSource, ItemNameSource, UOM, BaseQty, Qty, COGS) VALUES (" & pc_StrToSQL(dtDataDetail.Rows(i)("ProdNo")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("ItemIDSource")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("ItemNameSource")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("UOM")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("BaseQty")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("Qty")) & ", " & pc_StrToSQL(dtDataDetail.Rows(i)("COGS")) & ")"
                Next
            End If
            dtDataDetail = Nothing
            ' This text is appended even when both tables were empty, and then the batch consists
            ' of it alone.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
            '============END T_ProductionDetail===============
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refuses posted records: if a T_Production row with this ProdNo has StsPosted = 1, it returns
    ''' False without deleting anything.
    ''' </summary>
    Public Function DELETE_PROD(ByVal pi_strID As String) As Boolean
        Dim strSQL As String = "" 'variable Utk Command String SQL        
        Dim dsCek As DataSet    'variable Utk Dataset                   

        Try
            '=======================VALIDASI 1================================            
            strSQL = "SELECT * FROM T_Production WHERE ProdNo=" & pc_StrToSQL(pi_strID) & " AND StsPosted= 1"
            dsCek = da_GetDS(strSQL)
            If dsCek.Tables(0).Rows.Count > 0 Then
                dsCek = Nothing
                Return False
            End If
            dsCek = Nothing
            '=======================END VALIDASI 1================================

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM T_ProductionDetail WHERE ProdNo=" & pc_StrToSQL(pi_strID)
            ' Detail lines are deleted ahead of the header row that shares their ProdNo, and both
            ' deletes run in the same batch.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & "DELETE FROM T_Production WHERE ProdNo=" & pc_StrToSQL(pi_strID)

            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
