Partial Public Class clsTransaction

    ''' <summary>
    ''' Returns item-request headers from T_PermintaanBarang, narrowed by whichever optional filters
    ''' are given. Every filter that is given is joined with AND, and a blank or whitespace-only
    ''' argument is skipped. On any error the user sees a message box and the caller gets Nothing.
    ''' </summary>
    Public Function GET_PB1(Optional ByVal pi_dtDate1 As Object = "", _
                            Optional ByVal pi_dtDate2 As Object = "", _
                            Optional ByVal pi_strPBNo As String = "", _
                            Optional ByVal pi_strBranchIDFrom As String = "", _
                            Optional ByVal pi_strBranchIDTo As String = "", _
                            Optional ByVal pi_strCari As String = "", _
                            Optional ByVal pi_strStsPosted As String = "", _
                            Optional ByVal pi_strStsTransfer As String = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strCrit As String = ""
        Try
            ' The date arguments are Objects defaulting to "", which IsDate rejects, so leaving
            ' both out adds no date condition. Two equal dates match that one day. Two different
            ' dates give an inclusive range, e.g. 1 Mar and 5 Mar gives PBDate>=1 Mar AND
            ' PBDate<=5 Mar. A single date alone matches that day exactly.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    l_strCrit = "PBDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    l_strCrit = "PBDate>=" & pc_StrToSQL(pi_dtDate1) & " AND PBDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                l_strCrit = "PBDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                l_strCrit = "PBDate=" & pc_StrToSQL(pi_dtDate2)
            End If

            ' The IIf puts " AND " in front only when a condition already exists, so the first
            ' condition has no leading separator.
            If Trim(pi_strPBNo) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & "PBNo" & "=" & pc_StrToSQL(pi_strPBNo)
            End If
            If Trim(pi_strBranchIDFrom) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & "FromBranchID" & "=" & pc_StrToSQL(pi_strBranchIDFrom)
            End If
            If Trim(pi_strBranchIDTo) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & "ToBranchID" & "=" & pc_StrToSQL(pi_strBranchIDTo)
            End If
            ' The free-text search looks only at request numbers, matching anywhere in PBNo, e.g.
            ' "12" matches any PBNo containing 12.
            If Trim(pi_strCari) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & "(" & "PBNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If
            ' COALESCE counts a NULL StsTransfer as 0, so filtering on "0" also returns requests
            ' whose StsTransfer was never set.
            If Trim(pi_strStsTransfer) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & " COALESCE(" & "StsTransfer" & ", 0) = " & pc_StrToSQL(pi_strStsTransfer)
            End If
            If Trim(pi_strStsPosted) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
            End If

            ' With no criteria the WHERE clause is left out and every request row is returned.
            l_strSQL = "SELECT * FROM T_PermintaanBarang" & IIf(l_strCrit = "", "", " WHERE " & l_strCrit)
            GET_PB1 = da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Callers must check for Nothing before reading Tables(0).
            GET_PB1 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns request detail lines, optionally limited to one request and/or one item. The LEFT
    ''' JOIN to I_Item adds BaseUOM and keeps lines whose item has no master row; their BaseUOM is
    ''' NULL. DISTINCT merges only result rows that are identical in every selected column.
    ''' </summary>
    Public Function GET_PB2(Optional ByVal pi_strPBNo As String = "", _
                            Optional ByVal pi_strItemID As String = "") As DataSet
        Dim l_strSQL As String = ""
        Dim l_strCrit As String = ""
        Try
            If Trim(pi_strPBNo) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & " a." & "PBNo" & "=" & pc_StrToSQL(pi_strPBNo)
            End If
            If Trim(pi_strItemID) <> "" Then
                l_strCrit = l_strCrit & IIf(l_strCrit = "", "", " AND ") & " a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' The a. prefix is needed because both joined tables have an ItemID column.
            l_strSQL = "SELECT DISTINCT a.PBNo, a.ItemID, a.ItemName, a.Qty, a.SOH, a.AvgDay, a.LeadTime, a.SCD, b.BaseUOM FROM T_PermintaanBarangDetail a LEFT JOIN I_Item b ON a.ItemID= b.ItemId" & IIf(l_strCrit = "", "", " WHERE " & l_strCrit)
            GET_PB2 = da_GetDS(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Returns Nothing after the message box, just as GET_PB1 does.
            GET_PB2 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Saves item requests as one SQL text for a single da_ExecSQL call. It adds one INSERT for
    ''' every header row, then one INSERT for every detail row, joined by SQL_DELI. Every row of
    ''' each table is written, not just the first. Detail rows are not checked against the headers'
    ''' PBNo. If both tables are empty, an empty string is still passed to da_ExecSQL.
    ''' </summary>
    Public Function INSERT_PB(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim l_strSQL As String = ""
        Dim j As Integer

        Try
            With pi_dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For j = 0 To .Rows.Count - 1
                        ' Each value goes through pc_StrToSQL, so the row's columns must carry
                        ' these exact names; a missing column throws and the save returns False.
                        l_strSQL = l_strSQL & IIf(l_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PermintaanBarang" & _
                            "(" & _
                                "PBNo" & ", " & _
                                "PBDate" & ", " & _
                                "FromBranchID" & ", " & _
                                "FromBranchName" & ", " & _
                                "ToBranchID" & ", " & _
                                "ToBranchName" & ", " & _
                                "Total" & ", " & _
                                "Remark" & ", " & _
                                "TransNo" & ", " & _
                                "StsPosted" & ", " & _
                                "StsTransfer" & ", " & _
                                "EntryUser" & ", " & _
                                "EntryDate" & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(j)("PBNo")) & ", " & _
                            pc_StrToSQL(.Rows(j)("PBDate")) & ", " & _
                            pc_StrToSQL(.Rows(j)("FromBranchID")) & ", " & _
                            pc_StrToSQL(.Rows(j)("FromBranchName")) & ", " & _
                            pc_StrToSQL(.Rows(j)("ToBranchID")) & ", " & _
                            pc_StrToSQL(.Rows(j)("ToBranchName")) & ", " & _
                            pc_StrToSQL(.Rows(j)("Total")) & ", " & _
                            pc_StrToSQL(.Rows(j)("Remark")) & ", " & _
                            pc_StrToSQL(.Rows(j)("TransNo")) & ", " & _
                            pc_StrToSQL(.Rows(j)("StsPosted")) & ", " & _
                            pc_StrToSQL(.Rows(j)("StsTransfer")) & ", " & _
                            pc_StrToSQL(.Rows(j)("EntryUser")) & ", " & _
                            pc_StrToSQL(.Rows(j)("EntryDate")) & _
                            ")"
                    Next j
                End If
            End With

            With pi_dsDataDetail.Tables(0)
                If .Rows.Count > 0 Then
                    For j = 0 To .Rows.Count - 1
                        ' The detail statements are added after every header statement, so each
                        ' request row comes before its lines in the batch.
                        l_strSQL = l_strSQL & IIf(l_strSQL = "", "", SQL_DELI) & " INSERT INTO " & "T_PermintaanBarangDetail" & _
                            "(" & _
                                "PBNo" & ", " & _
                                "ItemID" & ", " & _
                                "ItemName" & ", " & _
                                "Qty" & ", " & _
                                "SOH" & ", " & _
                                "AvgDay" & ", " & _
                                "LeadTime" & ", " & _
                                "SCD" & _
                            ") VALUES (" & _
                            pc_StrToSQL(.Rows(j)("PBNo")) & ", " & _
                            pc_StrToSQL(.Rows(j)("ItemID")) & ", " & _
                            pc_StrToSQL(.Rows(j)("ItemName")) & ", " & _
                            pc_StrToSQL(.Rows(j)("Qty")) & ", " & _
                            pc_StrToSQL(.Rows(j)("SOH")) & ", " & _
                            pc_StrToSQL(.Rows(j)("AvgDay")) & ", " & _
                            pc_StrToSQL(.Rows(j)("LeadTime")) & ", " & _
                            pc_StrToSQL(.Rows(j)("SCD")) & _
                            ")"
                    Next j
                End If
            End With

            ' The Boolean comes straight from da_ExecSQL; this method does no checking of its own
            ' after building the text.
            INSERT_PB = da_ExecSQL(l_strSQL)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' After the message box the caller gets False.
            INSERT_PB = False
        End Try
    End Function


End Class
