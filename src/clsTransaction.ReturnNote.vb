' Builds SQL text for return-note headers, return-note detail links and document numbering, then
' runs it through da_GetDS for reads or da_ExecSQL for writes. Each write method joins several
' statements with SQL_DELI into one batch, so a single da_ExecSQL call carries the whole change.
' Every method catches its own exceptions, shows them in a message box and returns Nothing or
' False, so callers must check the result. The header insert stores the note number, GET_NRID
' turns that number back into the numeric NRId, and the detail insert, update and post methods all
' take that NRId.
Partial Public Class clsTransaction

    Public Function GET_NRDETAIL(Optional ByVal ID As String = "") As DataSet
        Dim strSQL As String = ""
        Try
            ' A blank ID leaves strSQL empty, and that empty string is still passed to da_GetDS.
            If Trim(ID) <> "" Then
                ' Grouping by item and price sums quantities and totals across every listed
                ' purchase return, so the same item at two prices comes back as two rows.
                strSQL = "SELECT ItemID, ItemName AS NRItemName, SUM(Qty) AS NRQty, Price AS NRPrice, SUM(DetailAmount) AS NRTotal FROM  T_PurchaseReturnDetail " & _
                        "WHERE PRetNo in (" & ToSqlInList(ID) & ") " & _
                        "GROUP BY ItemID, ItemName, Price"
            End If
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_NRDOCNO() As DataSet
        Dim strSQL As String = ""
        Try
            ' Proposes the next number without reserving it; a stored DocNo of 41 becomes 42, is
            ' padded to '0000042', and RIGHT keeps '00042'.
            strSQL = "SELECT RIGHT('00000'  + CAST((DocNo + 1) AS nvarchar), 5) As NRDocNo FROM M_DocumentNumber WHERE DocType = 'NR'"
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function INSERT_NOTARETUR(ByVal pi_dsData As DataSet, ByVal DocNo As String) As Boolean
        Dim strSQL As String = ""
        Dim dtData As DataTable
        Try
            ' The counter update goes first, so strSQL is never empty when the loop starts and
            ' every INSERT gets a SQL_DELI in front of it. A DocNo that is not an integer throws
            ' inside ToSqlNumber, so nothing is executed and False is returned.
            strSQL = "UPDATE M_DocumentNumber SET DocNo = " & ToSqlNumber(DocNo) & " WHERE DocType = 'NR'"

            dtData = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                For i As Integer = 0 To dtData.Rows.Count - 1
                    ' Each row becomes its own INSERT, and Posted is always written as 0, which
                    ' GET_DATANR later shows as 'Save'.
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                            " INSERT INTO " & _
                            SQL_HEADER_NOTARETUR & _
                            "(" & _
                            FLD_HEADER_FakturNo & ", " & _
                            FLD_HEADER_NOTARETUR_NO & ", " & _
                            FLD_HEADER_NOTARETUR_DATE & ", " & _
                            FLD_HEADER_SupplierId & ", " & _
                            FLD_HEADER_Amount & ", " & _
                            FLD_HEADER_PPN & ", " & _
                            FLD_HEADER_CreateDate & ", " & _
                            FLD_HEADER_CreateBy & ", " & _
                            FLD_HEADER_Posted & _
                            ")" & _
                            " VALUES (" & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_FakturNo)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_NOTARETUR_NO)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_NOTARETUR_DATE)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_SupplierId)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_Amount)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_PPN)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_CreateDate)) & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_CreateBy)) & ", " & _
                            pc_StrToSQL(0) & _
                            ")"
                Next
            End If
            dtData = Nothing
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function GET_NRID(Optional ByVal ID As String = "") As DataSet
        Dim strSQL As String = ""
        Try
            If Trim(ID) <> "" Then
                strSQL = "SELECT NRId AS NRID FROM T_NotaRetur WHERE NotaReturNo = '" & Replace(ID, "'", "''") & "'"
            End If
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function INSERT_NOTARETURDETAIL(ByVal pi_dsData As DataSet, ByVal ID As String) As Boolean
        Dim strSQL As String = ""
        Dim prnos As String = ""
        Dim dtData As DataTable
        Try
            ' The id is parsed once up front, so a bad ID fails before any SQL is built.
            Dim nrId As String = ToSqlNumber(ID)
            dtData = pi_dsData.Tables(0)
            If dtData.Rows.Count > 0 Then
                ' Existing detail rows for this note are deleted before the current rows are
                ' inserted, so calling this again replaces the links instead of duplicating them.
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                " DELETE FROM " & SQL_NOTARETUR_DETAIL & _
                " WHERE " & FLD_NOTARETUR_DETAIL_NRID & " = " & nrId
                For i As Integer = 0 To dtData.Rows.Count - 1
                    ' Collects each purchase-return number, each followed by a comma, for the IN
                    ' list used in the final UPDATE.
                    prnos = prnos & pc_StrToSQL(dtData.Rows(i).Item(FLD_PRETD_PNO)) & ","
                    strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                            " INSERT INTO " & _
                            SQL_NOTARETUR_DETAIL & _
                            "(" & _
                            FLD_NOTARETUR_DETAIL_NRID & ", " & _
                            FLD_NOTARETUR_DETAIL_PRetNo & _
                            ")" & _
                            " VALUES (" & _
                            nrId & ", " & _
                            pc_StrToSQL(dtData.Rows(i).Item(FLD_PRETD_PNO)) & _
                            ")"
                Next
            End If
            dtData = Nothing
            If prnos.Length <> 0 Then
                ' Drops the trailing comma; with two rows the list holds two entries and one
                ' separating comma.
                prnos = Mid(prnos, 1, prnos.Length - 1)
            End If
            ' The order matters: first every purchase return that pointed at this note is
            ' unlinked, then only the returns now listed are linked again, so returns taken off
            ' the note lose their NRId. The two UPDATEs are joined by a space, not SQL_DELI.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                " UPDATE T_PurchaseReturn " & _
                "SET NRId = NULL " & _
                "WHERE NRId = " & nrId & _
                " UPDATE T_PurchaseReturn " & _
                "SET NRId = " & nrId & " " & _
                "WHERE PRetNo IN (" & prnos & ")"
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function GET_DATANR(Optional ByVal ID As String = "") As DataSet
        Dim strSQL As String = ""
        Try
            If Trim(ID) <> "" Then
                strSQL = "SELECT " & _
                "a.NRId AS " & FLD_NOTARETUR_ID & ", " & _
                FLD_HEADER_FakturNo & ", " & _
                FLD_HEADER_NOTARETUR_NO & ", " & _
                FLD_HEADER_NOTARETUR_DATE & ", " & _
                FLD_HEADER_SupplierId & ", " & _
                "case when " & FLD_HEADER_Posted & " = 0 then 'Save' else 'Posted' end Status " & _
                "FROM " & SQL_HEADER_NOTARETUR & " a " & _
                "WHERE " & FLD_HEADER_NOTARETUR_NO & " = '" & Replace(ID, "'", "''") & "'"
            End If
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function GET_DATANRDETAIL(Optional ByVal ID As String = "") As DataSet
        Dim strSQL As String = ""
        Try
            If Trim(ID) <> "" Then
                strSQL = "SELECT " & _
                "a.NRId AS " & FLD_NOTARETUR_ID & ", " & _
                FLD_NOTARETUR_DETAIL_PRetNo & " " & _
                "FROM " & SQL_NOTARETUR_DETAIL & " a " & _
                "WHERE " & FLD_NOTARETUR_ID & " = '" & Replace(ID, "'", "''") & "'"
            End If
            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    Public Function UPDATE_NOTARETUR(ByVal pi_dsData As DataSet, ByVal DocNo As String) As Boolean
        Dim strSQL As String = ""
        Dim dtData As DataTable
        Try
            dtData = pi_dsData.Tables(0)
                If dtData.Rows.Count > 0 Then
                    For i As Integer = 0 To dtData.Rows.Count - 1
                        ' Every row builds an UPDATE with the same WHERE on DocNo, so with several
                        ' rows the last row's values are the ones that remain. The note number and
                        ' supplier are not changed, and the update date and user come from the
                        ' row's CreateDate and CreateBy columns.
                        strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                                " UPDATE " & _
                                SQL_HEADER_NOTARETUR & _
                                " SET " & _
                                FLD_HEADER_FakturNo & " = " & pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_FakturNo)) & ", " & _
                                FLD_HEADER_NOTARETUR_DATE & " = " & pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_NOTARETUR_DATE)) & ", " & _
                                FLD_HEADER_Amount & " = " & pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_Amount)) & ", " & _
                                FLD_HEADER_PPN & " = " & pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_PPN)) & ", " & _
                                FLD_HEADER_UpdateDate & " = " & pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_CreateDate)) & ", " & _
                                FLD_HEADER_UpdateBy & " = " & pc_StrToSQL(dtData.Rows(i).Item(FLD_HEADER_CreateBy)) & _
                                " WHERE " & _
                                FLD_NOTARETUR_DETAIL_NRID & " = " & ToSqlNumber(DocNo)
                    Next
                End If
            dtData = Nothing
            ' An empty table leaves strSQL empty, and that empty string is still passed to
            ' da_ExecSQL.
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Public Function POST_NR(Optional ByVal ID As String = "") As Boolean
        Dim strSQL As String = ""
        Try
            If Trim(ID) <> "" Then
                ' Posting sets Posted to 1 and stamps Date.Now, formatted by the current culture
                ' inside quotes, along with G_strUserID with its single quotes doubled.
                strSQL = "UPDATE " & _
                "T_NotaRetur " & _
                    "SET " & _
                    FLD_HEADER_Posted & " = 1 , " & _
                    FLD_HEADER_UpdateDate & " = '" & Date.Now & "', " & _
                    FLD_HEADER_UpdateBy & " = '" & Replace(G_strUserID, "'", "''") & "' " & _
                "WHERE " & _
                FLD_NOTARETUR_ID & " = " & ToSqlNumber(ID)
            End If
            Return da_ExecSQL(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Function ToSqlNumber(ByVal value As String) As String
        ' Accepts surrounding spaces and a leading sign under the invariant culture, so " 007 "
        ' returns "7" and "-3" returns "-3". "12.5" or an empty value throws FormatException, and
        ' a value outside the Long range throws OverflowException; the calling method's Catch
        ' handles both.
        Return Long.Parse(Trim(value), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function ToSqlInList(ByVal list As String) As String
        ' Splitting on every comma means a single value that itself contains a comma turns into
        ' two entries.
        Dim parts() As String = list.Split(","c)
        For i As Integer = 0 To parts.Length - 1
            Dim item As String = Trim(parts(i))
            ' One outer pair of single quotes is removed and doubled quotes are collapsed, so
            ' "'A1', B2" gives the items A1 and B2 before each one goes through pc_StrToSQL.
            If item.Length >= 2 AndAlso item.StartsWith("'") AndAlso item.EndsWith("'") Then
                item = item.Substring(1, item.Length - 2).Replace("''", "'")
            End If
            parts(i) = pc_StrToSQL(item)
        Next
        ' The converted items are joined with ", " to fill the IN (...) clause in GET_NRDETAIL.
        Return String.Join(", ", parts)
    End Function

End Class
