Imports System.Data.SqlClient

Partial Public Class clsTransaction

    ''' <summary>
    ''' Builds one SQL batch that rewrites a canvassing record and hands it to da_ExecSQL in a
    ''' single call. The batch updates the header, deletes the old detail lines, inserts each new
    ''' detail line and, for a posted record, runs the posting procedure. Statements are joined with
    ''' SQL_DELI. The result of da_ExecSQL is returned, and nothing runs if building the text fails.
    ''' </summary>
    Public Function UPDATE_CANVAS(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim lsSQL As String = ""

        Try

            Dim dtHeader As DataTable = pi_dsData.Tables(0)
            With dtHeader
                If .Rows.Count > 0 Then
                    ' Only row 0 of the header table is used, and any further rows are ignored.
                    ' Every value, the key included, is passed through pc_StrToSQL before it is
                    ' concatenated.
                    lsSQL = "UPDATE T_Canvassing SET " _
                           & "CanvassingDate=" & pc_StrToSQL(.Rows(0).Item("CanvassingDate")) & ", " _
                           & "BranchIDSend=" & pc_StrToSQL(.Rows(0).Item("BranchIDSend")) & ", " _
                           & "BranchNameSend=" & pc_StrToSQL(.Rows(0).Item("BranchNameSend")) & ", " _
                           & "DeliveryBy=" & pc_StrToSQL(.Rows(0).Item("DeliveryBy")) & ", " _
                           & "VehicleNo=" & pc_StrToSQL(.Rows(0).Item("VehicleNo")) & ", " _
                           & "Amount=" & pc_StrToSQL(.Rows(0).Item("Amount")) & ", " _
                           & "Remark=" & pc_StrToSQL(.Rows(0).Item("Remark")) & ", " _
                           & "BranchIDReceive=" & pc_StrToSQL(.Rows(0).Item("BranchIDReceive")) & ", " _
                           & "BranchNameReceive=" & pc_StrToSQL(.Rows(0).Item("BranchNameReceive")) & ", " _
                           & "ReceiveBy=" & pc_StrToSQL(.Rows(0).Item("ReceiveBy")) & ", " _
                           & "StsPosted=" & pc_StrToSQL(.Rows(0).Item("StsPosted")) & ", " _
                           & "CanvassingSendDate=" & pc_StrToSQL(.Rows(0).Item("CanvassingSendDate")) & ", " _
                           & "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " _
                           & "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & ", " _
                           & "PostedUser=" & pc_StrToSQL(.Rows(0).Item("PostedUser")) & ", " _
                           & "PostedDate=" & pc_StrToSQL(.Rows(0).Item("PostedDate")) & ", " _
                           & "SlocID=" & pc_StrToSQL(.Rows(0).Item("SlocID")) & " " _
                           & "WHERE CanvassingNo=" & pc_StrToSQL(.Rows(0).Item("CanvassingNo"))

                    ' The old detail lines are deleted and then re-inserted from pi_dsDataDetail,
                    ' so the detail set is replaced whole rather than merged. The DELETE must come
                    ' before the INSERTs or it would remove the new rows too.
                    lsSQL = lsSQL _
                       & IIf(lsSQL = "", "", SQL_DELI) _
                       & "DELETE FROM " & "T_CanvassingDetail" & " WHERE " _
                       & "CanvassingNo" & "=" & pc_StrToSQL(.Rows(0).Item("CanvassingNo"))
                End If
            End With

            dtHeader = Nothing

            Dim dtDetail As DataTable = pi_dsDataDetail.Tables(0)
            With dtDetail
                If .Rows.Count > 0 Then
                    ' Each detail row supplies its own CanvassingNo, not the header's. Rows whose
                    ' number differs from the header's are inserted under that other number.
                    For i As Integer = 0 To .Rows.Count - 1
                        lsSQL = lsSQL _
                        & IIf(lsSQL = "", "", SQL_DELI) _
                        & " INSERT INTO " & "T_CanvassingDetail" _
                        & "(" & "CanvassingNo" _
                        & ", " & "ItemID" _
                        & ", " & "ItemName" _
                        & ", " & "UOM" _
                        & ", " & "Qty" _
                        & ", " & "COGS" _
                        & ", " & "SubTotal" _
                        & ") VALUES (" _
                        & "" & pc_StrToSQL(.Rows(i).Item("CanvassingNo")) _
                        & ", " & pc_StrToSQL(.Rows(i).Item("ItemID")) _
                        & ", " & pc_StrToSQL(.Rows(i).Item("ItemName")) _
                        & ", " & pc_StrToSQL(.Rows(i).Item("UOM")) _
                        & ", " & pc_StrToSQL(.Rows(i).Item("Qty")) _
                        & ", " & pc_StrToSQL(.Rows(i).Item("COGS")) _
                        & ", " & pc_StrToSQL(.Rows(i).Item("SubTotal")) _
                        & ")"
                    Next
                End If
            End With

            dtDetail = Nothing

            ' This is the same table as dtHeader, read again to decide whether posting is needed.
            Dim dtRpt As DataTable = pi_dsData.Tables(0)
            With dtRpt
                ' When StsPosted is 1, the EXEC is appended after the inserts, so within the batch
                ' it runs after the new detail lines are written. For example, StsPosted 0 gives
                ' just UPDATE, DELETE and the INSERTs.
                If .Rows(0).Item("StsPosted") = 1 Then
                    lsSQL = lsSQL _
                   & IIf(lsSQL = "", "", SQL_DELI) _
                   & " EXEC PostCanvassingReceive1 " & pc_StrToSQL(.Rows(0).Item("CanvassingNo")) & ", " & pc_StrToSQL(.Rows(0).Item("PostedUser")) & SQL_DELI
                End If
            End With
            dtRpt = Nothing

            'Eksekusi
            UPDATE_CANVAS = da_ExecSQL(lsSQL)

        Catch ex As Exception
            ' Any exception while building the text or inside da_ExecSQL is reported to the user
            ' here, and the caller gets False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Updates a canvassing-load header and appends stock-movement statements from
    ''' INSERT_STOCKMOVEMENT2(dsPost, dsPost2). It all runs as one batch through da_ExecSQL. Item
    ''' lines and receiving-branch lines are replaced only while the record is unposted (StsPosted
    ''' 0). A posted load keeps its existing lines and only has its header updated.
    ''' </summary>
    Public Function UPDATE_CANVASLOAD(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, ByVal dsPost As DataSet, ByVal dsPost2 As DataSet, ByVal pi_dsBranch As DataSet) As Boolean
        Dim lsSQL As String = ""

        Try

            Dim dtHeader As DataTable = pi_dsData.Tables(0)
            With dtHeader
                If .Rows.Count > 0 Then
                    lsSQL = "UPDATE T_CanvassingLoad SET " _
                           & "CanvassingLoadDate=" & pc_StrToSQL(.Rows(0).Item("CanvassingLoadDate")) & ", " _
                           & "BranchIDKirim=" & pc_StrToSQL(.Rows(0).Item("BranchIDKirim")) & ", " _
                           & "BranchNameKirim=" & pc_StrToSQL(.Rows(0).Item("BranchNameKirim")) & ", " _
                           & "DeliveryBy=" & pc_StrToSQL(.Rows(0).Item("DeliveryBy")) & ", " _
                           & "VehicleNo=" & pc_StrToSQL(.Rows(0).Item("VehicleNo")) & ", " _
                           & "Amount=" & pc_StrToSQL(.Rows(0).Item("Amount")) & ", " _
                           & "Remark=" & pc_StrToSQL(.Rows(0).Item("Remark")) & ", " _
                           & "StsPosted=" & pc_StrToSQL(.Rows(0).Item("StsPosted")) & ", " _
                           & "UpdateUser=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " _
                           & "UpdateDate=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) & ", " _
                           & "PostedUser=" & pc_StrToSQL(.Rows(0).Item("PostedUser")) & ", " _
                           & "PostedDate=" & pc_StrToSQL(.Rows(0).Item("PostedDate")) & ", " _
                           & "SlocID=" & pc_StrToSQL(.Rows(0).Item("SlocID")) & " " _
                           & "WHERE CanvassingLoadNo=" & pc_StrToSQL(.Rows(0).Item("CanvassingLoadNo"))
                End If
            End With

            dtHeader = Nothing

            ' This reads Rows(0) without a count check, so the header table must hold a row. CDbl
            ' makes the test numeric, so any value other than 0, such as 1, skips the replacement.
            If CDbl(pi_dsData.Tables(0).Rows(0).Item("StsPosted")) = 0 Then
                ' Both child tables are cleared for this load number before the inserts below, so
                ' re-saving an unposted load never duplicates its lines.
                lsSQL = lsSQL & IIf(lsSQL = "", "", SQL_DELI) & "DELETE FROM T_CanvassingLoadDetail WHERE CanvassingLoadNo=" & pc_StrToSQL(pi_dsData.Tables(0).Rows(0).Item("CanvassingLoadNo")) _
                        & SQL_DELI & "DELETE FROM T_CanvassingLoadBranch WHERE CanvassingLoadNo=" & pc_StrToSQL(pi_dsData.Tables(0).Rows(0).Item("CanvassingLoadNo"))

                ' dtBranch holds the item lines from pi_dsDataDetail, and they go into
                ' T_CanvassingLoadDetail. The branch list comes from pi_dsBranch further down.
                Dim dtBranch As DataTable = pi_dsDataDetail.Tables(0)
                If dtBranch.Rows.Count > 0 Then
                    For i As Integer = 0 To dtBranch.Rows.Count - 1
                        lsSQL = lsSQL _
                        & IIf(lsSQL = "", "", SQL_DELI) _
                        & " INSERT INTO " & "T_CanvassingLoadDetail" _
                        & "(" & "CanvassingLoadNo" _
                        & ", " & "ItemID" _
                        & ", " & "ItemName" _
                        & ", " & "UOM" _
                        & ", " & "Qty" _
                        & ", " & "COGS" _
                        & ", " & "SubTotal" _
                        & ") VALUES (" _
                        & "" & pc_StrToSQL(dtBranch.Rows(i).Item("CanvassingLoadNo")) _
                        & ", " & pc_StrToSQL(dtBranch.Rows(i).Item("ItemID")) _
                        & ", " & pc_StrToSQL(dtBranch.Rows(i).Item("ItemName")) _
                        & ", " & pc_StrToSQL(dtBranch.Rows(i).Item("UOM")) _
                        & ", " & pc_StrToSQL(dtBranch.Rows(i).Item("Qty")) _
                        & ", " & pc_StrToSQL(dtBranch.Rows(i).Item("COGS")) _
                        & ", " & pc_StrToSQL(dtBranch.Rows(i).Item("SubTotal")) _
                        & ")"
                    Next
                End If
                dtBranch = Nothing

            End If

            If CDbl(pi_dsData.Tables(0).Rows(0).Item("StsPosted")) = 0 Then
                Dim dtDetail As DataTable = pi_dsBranch.Tables(0)
                With dtDetail
                    If .Rows.Count > 0 Then
                        ' Each row of pi_dsBranch becomes one T_CanvassingLoadBranch row, linking
                        ' the load number to one receiving branch.
                        For i As Integer = 0 To .Rows.Count - 1
                            lsSQL = lsSQL _
                            & IIf(lsSQL = "", "", SQL_DELI) _
                            & " INSERT INTO " & "T_CanvassingLoadBranch" _
                            & "(" & "CanvassingLoadNo" _
                            & ", " & "BranchIDReceive" _
                            & ") VALUES (" _
                            & "" & pc_StrToSQL(.Rows(i).Item("CanvassingLoadNo")) _
                            & ", " & pc_StrToSQL(.Rows(i).Item("BranchIDReceive")) _
                            & ")"
                        Next
                    End If
                End With
                dtDetail = Nothing
            End If

            ' The stock-movement text is appended whatever the posting status. It goes after all
            ' header and line statements, so it runs last in the batch.
            lsSQL = lsSQL & IIf(lsSQL = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)


            'Eksekusi
            UPDATE_CANVASLOAD = da_ExecSQL(lsSQL)

        Catch ex As Exception
            ' On any exception the user sees the message, False is returned and da_ExecSQL is not
            ' reached.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Writes POS and user fields onto coupons, with one UPDATE per row of pi_dsData, all sent as a
    ''' single batch. An empty table leaves lsSQL empty, and that empty string is still passed to
    ''' da_ExecSQL, whose result is returned.
    ''' </summary>
    Public Function UPDATE_COUPON(ByVal pi_dsData As DataSet) As Boolean
        Dim lsSQL As String = ""
        Try
            Dim lDtTrans As DataTable = pi_dsData.Tables(0)
            If lDtTrans.Rows.Count > 0 Then
                For i As Integer = 0 To lDtTrans.Rows.Count - 1
                    ' Each UPDATE matches on both CouponNo and CouponGroupID, so the same coupon
                    ' number in another group is not touched. If two rows name the same coupon,
                    ' both updates run in row order and the later row's values remain.
                    lsSQL = lsSQL & IIf(lsSQL = "", "", SQL_DELI) _
                    & " UPDATE M_Coupon SET " _
                    & "POSNo = " & pc_StrToSQL(lDtTrans.Rows(i).Item("POSNo")) _
                    & ", POSDate = " & pc_StrToSQL(lDtTrans.Rows(i).Item("POSDate")) _
                    & ", BranchID = " & pc_StrToSQL(lDtTrans.Rows(i).Item("BranchID")) _
                    & ", UpdateUser = " & pc_StrToSQL(lDtTrans.Rows(i).Item("UpdateUser")) _
                    & ", UpdateDate = " & pc_StrToSQL(lDtTrans.Rows(i).Item("UpdateDate")) _
                    & ", EntryUser = " & pc_StrToSQL(lDtTrans.Rows(i).Item("EntryUser")) _
                    & ", EntryDate = " & pc_StrToSQL(lDtTrans.Rows(i).Item("EntryDate")) _
                    & " WHERE CouponNo = " & pc_StrToSQL(lDtTrans.Rows(i).Item("CouponNo")) _
                    & " AND CouponGroupID = " & pc_StrToSQL(lDtTrans.Rows(i).Item("CouponGroupID"))
                Next
            End If
            lDtTrans = Nothing

            'Eksekusi
            Return da_ExecSQL(lsSQL)
        Catch ex As Exception
            ' Errors are shown to the user and reported as False, so the caller cannot tell a
            ' build failure from a failed execution.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

End Class
