' Reads and writes coupon-related master tables and device records. It builds SQL text and passes
' it to da_GetDS for reads or da_ExecSQL for writes. The GET_ functions turn optional search
' arguments into a WHERE clause of AND-joined conditions. The INSERT_ functions turn every row of
' a DataSet's first table into one batch of INSERT statements. Values enter the SQL through
' pc_StrToSQL. Every function catches its own exceptions, shows them in a message box and returns
' Nothing or False, so callers must check the result instead of expecting an exception.
Partial Public Class clsMaster


    ''' <summary>
    ''' Each non-blank argument adds one condition, and blank ones are skipped, so a call with no
    ''' arguments returns the whole table. Trim only decides whether a condition is added; the
    ''' untrimmed value is what goes into the SQL. For example, pi_strID "A1" with pi_strCariName
    ''' "North" gives WHERE CategoryId=A1 AND CategoryName LIKE %North%, with each value as
    ''' pc_StrToSQL formats it.
    ''' </summary>
    Function GET_BRANCHCATEGORY(Optional ByVal pi_strID As String = "",
    Optional ByVal pi_strCariID As String = "",
    Optional ByVal pi_strCariName As String = "",
    Optional ByVal pi_strCariIDAndName As String = "") As DataSet

        Dim strSQL As String = ""
        Dim lc_strFilter As String = ""

        Try
            If Trim(pi_strID) <> "" Then
                ' The IIf adds " AND " only when a condition already exists, so the first
                ' condition has no leading connector.
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND ") & "CategoryId" & "=" & pc_StrToSQL(pi_strID)
            End If
            If Trim(pi_strCariID) <> "" Then
                ' Wrapping in % makes a contains-search: "ab" matches any ID holding "ab"
                ' anywhere.
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND ") & "CategoryId" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If
            If Trim(pi_strCariName) <> "" Then
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND ") & "CategoryName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If
            ' The OR is wrapped in parentheses so that one search text matching either the ID or
            ' the name stays a single term when ANDed with the other conditions.
            If Trim(pi_strCariIDAndName) <> "" Then
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND ") & "(" & "CategoryId" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR " & "CategoryName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            strSQL = "SELECT * FROM M_BranchCategory" &
            IIf(lc_strFilter = "", "", " WHERE " & lc_strFilter)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Keeps one X_Device row per serial number. A lookup decides between INSERT and UPDATE, and
    ''' the chosen statement then runs through da_ExecSQL, whose Boolean is returned.
    ''' </summary>
    Public Function UPDATE_DEVICE(pi_strSerialNo As String, pi_strBranchID As String, pi_strTVID As String, pi_dtUpdateDate As Date, pi_strOSVer As String) As Boolean
        Dim lc_strSQL As String = ""
        Dim lc_strResult As String = ""
        Dim lc_dsData As DataSet

        Try

            lc_strSQL = "SELECT * FROM X_Device WHERE SerialNo=" & pc_StrToSQL(pi_strSerialNo)
            lc_dsData = da_GetDS(lc_strSQL)
            With lc_dsData.Tables(0)
                ' When no row is found, lc_strResult keeps its initial value. A non-empty serial
                ' then differs from it and is inserted. When a row is found, only the first row's
                ' SerialNo is compared, as an exact string match.
                If .Rows.Count > 0 Then
                    lc_strResult = .Rows(0).Item("SerialNo")
                End If
            End With

            If lc_strResult <> pi_strSerialNo Then
                ' UpdateDate is sent as text with a four-digit year, two-digit month and day, and
                ' 24-hour time to the second. It is written the same way in both the INSERT and
                ' the UPDATE.
                lc_strSQL = "INSERT INTO X_Device(SerialNo,BranchID,TVID,UpdateDate,WinVersion) VALUES (" & pc_StrToSQL(pi_strSerialNo) & "," & pc_StrToSQL(pi_strBranchID) & "," & pc_StrToSQL(pi_strTVID) & "," & pc_StrToSQL(pi_dtUpdateDate.ToString("yyyy-MM-dd HH:mm:ss")) & "," & pc_StrToSQL(pi_strOSVer) & ")"
            Else
                lc_strSQL = "UPDATE X_Device SET BranchID=" & pc_StrToSQL(pi_strBranchID) & " , TVID=" & pc_StrToSQL(pi_strTVID) & " , UpdateDate=" & pc_StrToSQL(pi_dtUpdateDate.ToString("yyyy-MM-dd HH:mm:ss")) & " , WinVersion=" & pc_StrToSQL(pi_strOSVer) & " WHERE SerialNo=" & pc_StrToSQL(pi_strSerialNo)
            End If

            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
    Function GET_COUPONGROUP(Optional ByVal pi_strID As String = "",
Optional ByVal pi_strCariID As String = "",
Optional ByVal pi_strCariName As String = "",
Optional ByVal pi_strCariIDAndName As String = "") As DataSet

        Dim strSQL As String = ""
        Dim lc_strFilter As String = ""

        Try
            If Trim(pi_strID) <> "" Then
                ' Conditions after the first get the "b." alias prefix and the first one does not.
                ' Both forms resolve to the same column because M_CouponGroup is the only table in
                ' the FROM.
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND b.") & "CouponGroupID" & "=" & pc_StrToSQL(pi_strID)
            End If
            If Trim(pi_strCariID) <> "" Then
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND b.") & "CouponGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strCariID & "%")
            End If
            If Trim(pi_strCariName) <> "" Then
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND b.") & "CouponGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strCariName & "%")
            End If
            If Trim(pi_strCariIDAndName) <> "" Then
                lc_strFilter = lc_strFilter & IIf(lc_strFilter = "", "", " AND ") & "(" & "b." & "CouponGroupID" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & " OR b." & "CouponGroupName" & " LIKE " & pc_StrToSQL("%" & pi_strCariIDAndName & "%") & ")"
            End If

            ' DISTINCT over b.* drops duplicate rows, and the result is ordered by CouponGroupID.
            strSQL = "SELECT DISTINCT b.* FROM M_CouponGroup b" &
            IIf(lc_strFilter = "", "", " WHERE " & lc_strFilter) & " ORDER BY b." & "CouponGroupID"

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Builds one text holding an INSERT for each row, separated by SQL_DELI, and runs the batch
    ''' with a single da_ExecSQL call. Two rows give INSERT (row 0 values) SQL_DELI INSERT (row 1
    ''' values). Each row must have all eleven named columns. A missing column makes Item throw,
    ''' which goes to the Catch and returns False before any SQL runs.
    ''' </summary>
    Public Function INSERT_COUPON(ByVal pi_dsData As DataSet) As Boolean

        Dim lc_strSQL As String = ""
        Dim lc_strInsertSQL As String = ""
        Dim lc_strInsert As String = ""

        Try
            With pi_dsData.Tables(0)
                ' With zero rows no statement is built, and the empty text is still handed to
                ' da_ExecSQL.
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        lc_strInsert = lc_strInsert &
                                    IIf(lc_strInsert = "", "", SQL_DELI) &
                                    " INSERT INTO " & "M_Coupon" & "(" &
                                        "CouponNo" & ", " &
                                        "CouponGroupID" & ", " &
                                        "CreateDate" & ", " &
                                        "ExpireDate" & ", " &
                                        "POSNo" & ", " &
                                        "POSDate" & ", " &
                                        "BranchID" & ", " &
                                        "EntryUser" & ", " &
                                        "EntryDate" & ", " &
                                        "UpdateUser" & ", " &
                                        "UpdateDate" &
                                    ") VALUES (" &
                                     pc_StrToSQL(.Rows(i).Item("CouponNo")) & ", " &
                                     pc_StrToSQL(.Rows(i).Item("CouponGroupID")) & ", " &
                                     pc_StrToSQL(.Rows(i).Item("CreateDate")) & ", " &
                                     pc_StrToSQL(.Rows(i).Item("ExpireDate")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("POSNo")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("POSDate")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("BranchID")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("EntryUser")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("EntryDate")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("UpdateUser")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("UpdateDate")) &
                               ")"

                    Next
                End If
            End With

            lc_strInsertSQL = lc_strInsert

            lc_strSQL = lc_strInsertSQL

            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Uses the same batching as INSERT_COUPON, but targets M_CouponGroup. Every row must carry the
    ''' five columns listed, including Multiple.
    ''' </summary>
    Public Function INSERT_COUPONGROUP(ByVal pi_dsData As DataSet) As Boolean

        Dim lc_strSQL As String = ""
        Dim lc_strInsertSQL As String = ""
        Dim lc_strInsert As String = ""

        Try
            With pi_dsData.Tables(0)
                ' With zero rows the empty text is still passed on to da_ExecSQL.
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        lc_strInsert = lc_strInsert &
                                    IIf(lc_strInsert = "", "", SQL_DELI) &
                                    " INSERT INTO " & "M_CouponGroup" & "(" &
                                        "CouponGroupID" & ", " &
                                        "CouponGroupName" & ", " &
                                        "EntryUser" & ", " &
                                        "EntryDate" & ", " &
                                        "Multiple" &
                                    ") VALUES (" &
                                     pc_StrToSQL(.Rows(i).Item("CouponGroupID")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("CouponGroupName")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("EntryUser")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("EntryDate")) & ", " &
                                   pc_StrToSQL(.Rows(i).Item("Multiple")) &
                               ")"

                    Next
                End If
            End With

            lc_strInsertSQL = lc_strInsert

            lc_strSQL = lc_strInsertSQL

            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Only the first row of the table is used. The WHERE matches CouponNo together with
    ''' pi_strCoupongrp, taken as the coupon's current group, while SET writes the row's
    ''' CouponGroupID. This lets a coupon move to another group. If the coupon is not under
    ''' pi_strCoupongrp, no row matches.
    ''' </summary>
    Public Function UPDATE_COUPON(ByVal pi_dsData As DataSet, ByVal pi_strCoupongrp As String) As Boolean

        Dim lc_strSQL As String = ""


        Try

            With pi_dsData.Tables(0)
                ' With no rows lc_strSQL stays empty and is still passed to da_ExecSQL.
                If .Rows.Count > 0 Then

                    lc_strSQL = " " &
                        "UPDATE " & "M_Coupon" & " SET " &
                        "CouponGroupID" & "=" & pc_StrToSQL(.Rows(0).Item("CouponGroupID")) & ", " &
                        "ExpireDate" & "=" & pc_StrToSQL(.Rows(0).Item("ExpireDate")) & ", " &
                       "UpdateUser" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateUser")) & ", " &
                       "UpdateDate" & "=" & pc_StrToSQL(.Rows(0).Item("UpdateDate")) &
                        " WHERE " &
                        "CouponNo" & "=" & pc_StrToSQL(.Rows(0).Item("CouponNo")) & " AND " &
                         "CouponGroupID" & "=" & pc_StrToSQL(pi_strCoupongrp)

                End If
            End With

            Return da_ExecSQL(lc_strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

End Class
