' Saves header and detail rows held in DataSets by turning them into SQL text and running it
' through the shared array executor, so each save goes out as an ordered list of statement
' batches. INSERT_RECONCILE and UPDATE_RECONCILE build the same layout: element 0 carries the
' header statements, detail inserts follow in elements of at most 100 rows, and a last element may
' carry stock-movement SQL from INSERT_STOCKMOVEMENT2. Statements inside one element are joined
' with SQL_DELI, and every value passes through pc_StrToSQL. UPDATE_RECONCILE_DATETIME is a
' separate single-statement call that stamps ReconcileDateTime on an existing reconcile number.
' Any exception is shown in a message box and reported as False.
Partial Public Class clsTransaction

#Region "Transaction"

#Region "RECONCILE"

    ''' <summary>
    ''' Inserts every row of the first header table and every row of the first detail table. dsPost
    ''' and dsPost2 are only passed on to INSERT_STOCKMOVEMENT2 when the BLIND_SYSTEM setting is 1.
    ''' Returns the result of da_ExecSQLArr, or False after showing any error.
    ''' </summary>
    Function INSERT_RECONCILE(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, _
                              Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean

        ' strSQL holds one batch of delimited statements per element, and lngIdx points at the
        ' element currently being filled.
        Dim strSQL(0) As String : Dim lngIdx As Long = 0
        ' Used only to read the BLIND_SYSTEM configuration value below.
        Dim Master As New clsMaster

        Try

            '-->> T_Reconcile
            ReDim Preserve strSQL(lngIdx)
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For r As Integer = 0 To .Rows.Count - 1
                        ' All header rows go into element 0. An unset element compares equal to ""
                        ' in VB, so the first statement gets no leading SQL_DELI and later ones
                        ' do. Header values are read by literal column names, unlike the detail
                        ' rows below.
                        strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                            " INSERT INTO " & TBL.T_Reconcile & "(" & _
                            FLD_T_RECON.ReconcileNo & ", " & _
                            FLD_T_RECON.ReconcileDate & ", " & _
                            FLD_T_RECON.BranchID & ", " & _
                            FLD_T_RECON.BranchName & ", " & _
                            FLD_T_RECON.Remark & ", " & _
                            FLD_T_RECON.Total & ", " & _
                            FLD_T_RECON.StsPosted & ", " & _
                            FLD_T_RECON.EntryUser & ", " & _
                            FLD_T_RECON.EntryDate & ", " & _
                            FLD_T_RECON.PostedUser & ", " & _
                            FLD_T_RECON.PostedDate & ", " & _
                            FLD_T_RECON.SlocID & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(r).Item("ReconcileNo")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("ReconcileDate")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("BranchID")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("BranchName")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("Remark")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("Total")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("StsPosted")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("EntryUser")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("EntryDate")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("PostedUser")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("PostedDate")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("SlocID")) & ")"
                    Next
                End If
            End With

            '-->> T_ReconcileDetail
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For r As Integer = 0 To .Rows.Count - 1
                        ' At r = 0 the index moves from 0 to 1, so details never share the
                        ' header's element, and a new element opens every 100 rows. With 250
                        ' detail rows, elements 1, 2 and 3 hold 100, 100 and 50 inserts.
                        If r Mod 100 = 0 Then
                            lngIdx += 1
                            ReDim Preserve strSQL(lngIdx)
                        End If
                        ' Detail values are read by the FLD_T_RECON_DET names, except ExpireDate,
                        ' which is named literally both as the target column and as the source
                        ' field.
                        strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                            " INSERT INTO " & TBL.T_ReconcileDetail & "(" & _
                            FLD_T_RECON_DET.ReconcileNo & ", " & _
                            FLD_T_RECON_DET.ItemID & ", " & _
                            FLD_T_RECON_DET.ItemName & ", " & _
                            FLD_T_RECON_DET.UOM & ", " & _
                            FLD_T_RECON_DET.Qty & ", " & _
                            FLD_T_RECON_DET.COGS & ", " & _
                            FLD_T_RECON_DET.QtyAfter & ", " & _
                            FLD_T_RECON_DET.COGSAfter & ", " & _
                            FLD_T_RECON_DET.QtyDiff & ", " & _
                            "ExpireDate, " & _
                            FLD_T_RECON_DET.SubTotal & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.ReconcileNo)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.ItemID)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.ItemName)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.UOM)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.Qty)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.COGS)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.QtyAfter)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.COGSAfter)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.QtyDiff)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("ExpireDate")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.SubTotal)) & ")"
                    Next
                End If
            End With

            ' The stock-movement batch is added only when the setting is non-empty and equals 1.
            ' The empty check runs first, so the comparison with 1 is never attempted on an empty
            ' string.
            If Master.GET_CONFIG_STR("BLIND_SYSTEM") <> "" Then
                If Master.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                    lngIdx = lngIdx + 1
                    ReDim Preserve strSQL(lngIdx)
                    ' The movement SQL always gets its own last element, after every detail batch.
                    strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)
                End If
            End If

            ' The whole array is handed over in one call, and the function's result is exactly
            ' what da_ExecSQLArr returns.
            INSERT_RECONCILE = da_ExecSQLArr(strSQL)

        Catch ex As Exception
            ' Errors raised while building or executing the SQL are shown to the user and not
            ' rethrown, so callers only see False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            INSERT_RECONCILE = False
        End Try
    End Function

    ''' <summary>
    ''' Rewrites one reconcile. Only row 0 of the header table is used, its detail lines are deleted
    ''' and re-inserted from the detail table, and stock-movement SQL is appended with no
    ''' BLIND_SYSTEM check.
    ''' </summary>
    Function UPDATE_RECONCILE(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet, _
                              Optional ByVal dsPost As DataSet = Nothing, Optional ByVal dsPost2 As DataSet = Nothing) As Boolean

        Dim strSQL(0) As String : Dim lngIdx As Long = 0
        Try

            '-->> T_Reconcile
            ReDim Preserve strSQL(lngIdx)
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' The SET list leaves out EntryUser and EntryDate, so the original entry
                    ' stamps survive while UpdateUser and UpdateDate record this change.
                    ' ReconcileNo is used only as the key.
                    strSQL(lngIdx) = "UPDATE " & TBL.T_Reconcile & " SET " & _
                            FLD_T_RECON.ReconcileDate & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.ReconcileDate)) & ", " & _
                            FLD_T_RECON.BranchID & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.BranchID)) & ", " & _
                            FLD_T_RECON.BranchName & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.BranchName)) & ", " & _
                            FLD_T_RECON.Remark & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.Remark)) & ", " & _
                            FLD_T_RECON.Total & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.Total)) & ", " & _
                            FLD_T_RECON.StsPosted & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.StsPosted)) & ", " & _
                            FLD_T_RECON.PostedUser & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.PostedUser)) & ", " & _
                            FLD_T_RECON.PostedDate & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.PostedDate)) & ", " & _
                            FLD_T_RECON.UpdateUser & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.UpdateUser)) & ", " & _
                            FLD_T_RECON.UpdateDate & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.UpdateDate)) & ", " & _
                            FLD_T_RECON.SlocID & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.SlocID)) & _
                            " WHERE " & FLD_T_RECON.ReconcileNo & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.ReconcileNo))

                    ' Element 0 already holds the UPDATE here, so SQL_DELI is added before the
                    ' DELETE. Clearing the old lines in the element ahead of the detail batches
                    ' lets the inserts below replace them rather than add to them. If the header
                    ' table is empty, neither the UPDATE nor this DELETE is written, and the
                    ' detail inserts go in alongside whatever lines already exist.
                    strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & "DELETE FROM " & TBL.T_ReconcileDetail & _
                                            " WHERE " & FLD_T_RECON.ReconcileNo & "=" & pc_StrToSQL(.Rows(0).Item(FLD_T_RECON.ReconcileNo))
                End If
            End With

            '-->> T_ReconcileDetail
            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For r As Integer = 0 To .Rows.Count - 1
                        ' Uses the same batching as INSERT_RECONCILE: element 1 starts with the
                        ' first detail row, and each later 100 rows open another element.
                        If r Mod 100 = 0 Then
                            lngIdx += 1
                            ReDim Preserve strSQL(lngIdx)
                        End If
                        strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & _
                            " INSERT INTO " & TBL.T_ReconcileDetail & "(" & _
                            FLD_T_RECON_DET.ReconcileNo & ", " & _
                            FLD_T_RECON_DET.ItemID & ", " & _
                            FLD_T_RECON_DET.ItemName & ", " & _
                            FLD_T_RECON_DET.UOM & ", " & _
                            FLD_T_RECON_DET.Qty & ", " & _
                            FLD_T_RECON_DET.COGS & ", " & _
                            FLD_T_RECON_DET.QtyAfter & ", " & _
                            FLD_T_RECON_DET.COGSAfter & ", " & _
                            FLD_T_RECON_DET.QtyDiff & ", " & _
                            "ExpireDate, " & _
                            FLD_T_RECON_DET.SubTotal & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.ReconcileNo)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.ItemID)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.ItemName)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.UOM)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.Qty)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.COGS)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.QtyAfter)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.COGSAfter)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.QtyDiff)) & ", " & _
                            pc_StrToSQL(.Rows(r).Item("ExpireDate")) & ", " & _
                            pc_StrToSQL(.Rows(r).Item(FLD_T_RECON_DET.SubTotal)) & ")"
                    Next
                End If
            End With

            ' Unlike in INSERT_RECONCILE, this element is added on every call, even when dsPost
            ' and dsPost2 are left as Nothing.
            lngIdx = lngIdx + 1
            ReDim Preserve strSQL(lngIdx)
            strSQL(lngIdx) = strSQL(lngIdx) & IIf(strSQL(lngIdx) = "", "", SQL_DELI) & INSERT_STOCKMOVEMENT2(dsPost, dsPost2)

            ' The result comes straight from da_ExecSQLArr.
            UPDATE_RECONCILE = da_ExecSQLArr(strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_RECONCILE = False
        End Try
    End Function

    ''' <summary>
    ''' Sets only ReconcileDateTime for the given reconcile number. It uses literal table and column
    ''' names rather than the TBL and FLD constants, and it runs as a single statement through
    ''' da_ExecSQL.
    ''' </summary>
    Function UPDATE_RECONCILE_DATETIME(ByVal pi_strTrnNo As String, ByVal pi_dtDate As DateTime) As Boolean
        Dim strSQL As String
        Try

            strSQL = "UPDATE T_Reconcile SET " &
                "ReconcileDateTime" & "=" & pc_StrToSQL(pi_dtDate) &
                " WHERE ReconcileNo=" & pc_StrToSQL(pi_strTrnNo)

            UPDATE_RECONCILE_DATETIME = da_ExecSQL(strSQL)

        Catch ex As Exception
            ' As in the other saves, an error is shown to the user and turned into False.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            UPDATE_RECONCILE_DATETIME = False
        End Try
    End Function

#End Region

#End Region

End Class
