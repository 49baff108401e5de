' Builds and runs SELECT queries over canvassing headers, canvassing details and canvassing loads,
' and each query returns a DataSet. Each method builds a condition string from its optional
' parameters. It puts " AND " before every condition except the first, so blank or omitted
' parameters drop out, and a call with none of them returns the whole table. The text goes to
' da_GetDS or to a clsSqlBatch. On any exception the method shows a critical MsgBox and returns
' Nothing, so callers must check for Nothing before they read tables. GET_CANVASLOAD3 also reads
' the shared G_strBranchID, which must be set before the call.
Imports System.Data
Imports System.Data.SqlClient


Partial Public Class clsTransaction


#Region "Canvas"


    ''' <summary>
    ''' Returns T_Canvassing header rows that match every supplied filter. The date parameters are
    ''' Objects defaulting to "", and IsDate rejects that default, so an unset date adds no
    ''' condition.
    ''' </summary>
    Public Function GET_CANVAS1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "",
                                Optional ByVal pi_dtDateTerima1 As Object = "", Optional ByVal pi_dtDateTerima2 As Object = "",
                                Optional ByVal pi_strCanvasNo As String = "", Optional ByVal pi_strStsTerima As String = "",
                                Optional ByVal pi_strBranchIDKirim As String = "", Optional ByVal pi_strBranchIDTerima As String = "",
                                Optional ByVal pi_strCari As String = "", Optional ByVal pi_strStatus As String = "",
                                Optional ByVal pi_blnUnpostedOnly As Boolean = False, Optional ByVal pi_blnFixStockMovement As Boolean = False, Optional pi_strStockMovementType As String = "",
                                Optional ByVal pi_blnCheckReceived As Boolean = False, Optional ByVal pi_strCanvasLoadNo As String = "") As DataSet
        Dim subSQL As String = ""
        Dim strTmp As String = ""
        ' joinText holds the optional stock-movement join. strSQLAdd holds a condition that is
        ' appended after the WHERE clause instead of going into strTmp.
        Dim joinText As String = ""

        Dim strSQLAdd As String = ""
        Try

            ' If both dates are valid and compare equal, the filter is an equality test. Otherwise
            ' it is an inclusive range, so two different dates match either end day and everything
            ' between.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strTmp = "a.CanvassingDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strTmp = "a.CanvassingDate>=" & pc_StrToSQL(pi_dtDate1) &
                             " AND a.CanvassingDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                ' If only one date is valid, the filter matches that single day exactly. It is not
                ' an open-ended range.
                If IsDate(pi_dtDate1) Then
                    strTmp = "a.CanvassingDate=" & pc_StrToSQL(pi_dtDate1)
                ElseIf IsDate(pi_dtDate2) Then
                    strTmp = "a.CanvassingDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If

            ' CanvassingSendDate uses the same rules as CanvassingDate, and these conditions are
            ' added to whatever the CanvassingDate filter already built.
            If IsDate(pi_dtDateTerima1) And IsDate(pi_dtDateTerima2) Then
                If pi_dtDateTerima1 = pi_dtDateTerima2 Then
                    strTmp += IIf(strTmp = "", "", " AND ") & "a.CanvassingSendDate=" & pc_StrToSQL(pi_dtDateTerima1)
                Else
                    strTmp += IIf(strTmp = "", "", " AND ") & "a.CanvassingSendDate>=" & pc_StrToSQL(pi_dtDateTerima1) &
                             " AND a.CanvassingSendDate<=" & pc_StrToSQL(pi_dtDateTerima2)
                End If
            Else
                If IsDate(pi_dtDateTerima1) Then
                    strTmp += IIf(strTmp = "", "", " AND ") & "a.CanvassingSendDate=" & pc_StrToSQL(pi_dtDateTerima1)
                ElseIf IsDate(pi_dtDateTerima2) Then
                    strTmp += IIf(strTmp = "", "", " AND ") & "a.CanvassingSendDate=" & pc_StrToSQL(pi_dtDateTerima2)
                End If
            End If

            If Trim(pi_strCanvasNo) <> "" Then
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "CanvassingNo" & "=" & pc_StrToSQL(pi_strCanvasNo)
            End If

            If Trim(pi_strStsTerima) <> "" Then
                ' "0" keeps rows with no CanvassingSendDate and "1" keeps rows that have one. Any
                ' other non-blank value adds nothing.
                Select Case pi_strStsTerima
                    Case "0"        'Belum Terimaan
                        strTmp += IIf(strTmp = "", "", " AND ") & "a." & "CanvassingSendDate" & " IS NULL"
                    Case "1"        'Sudah Terimaan
                        strTmp += IIf(strTmp = "", "", " AND ") & "a." & "CanvassingSendDate" & " IS NOT NULL"
                End Select
            End If

            If Trim(pi_strBranchIDKirim) <> "" Then
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "BranchIDSend" & "=" & pc_StrToSQL(pi_strBranchIDKirim)
            End If
            If Trim(pi_strBranchIDTerima) <> "" Then
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "BranchIDReceive" & "=" & pc_StrToSQL(pi_strBranchIDTerima)
            End If

            If Trim(pi_strCanvasLoadNo) <> "" Then
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "CanvassingLoadNo" & "=" & pc_StrToSQL(pi_strCanvasLoadNo)
            End If

            If Trim(pi_strCari) <> "" Then
                ' The search text is wrapped in % on both sides and tested against five columns.
                ' The OR group is in parentheses so it stays one term inside the AND chain.
                strTmp += IIf(strTmp = "", "", " AND ") & "(" & "a." & "CanvassingNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & "BranchIDSend" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & "BranchNameReceive" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & "DeliveryBy" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & "ReceiveBy" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If
            If pi_blnUnpostedOnly Then
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "PostedDate" & " IS NULL "
            End If

            ' Keeps posted canvassings that have no matching row in R_StockMovement. The LEFT JOIN
            ' plus "m.TransactionNo IS NULL" acts as an anti-join.
            If pi_blnFixStockMovement Then
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "PostedDate" & " IS NOT NULL "

                joinText &= " LEFT JOIN R_StockMovement m ON m.TransactionNo= a.CanvassingNo"

                If Trim(pi_strStockMovementType) <> "" Then
                    ' The type test goes into the ON clause, not the WHERE. A canvassing that has
                    ' movements only of other types therefore still counts as having none.
                    joinText &= IIf(joinText = "", "", " AND ") & "m." & "TransactionType" & "=" & pc_StrToSQL(pi_strStockMovementType)
                End If
                strSQLAdd &= " AND m.TransactionNo IS NULL "
            End If

            If pi_blnCheckReceived Then
                ' Adds the same condition that pi_strStsTerima "1" adds. Passing both just repeats
                ' it.
                strTmp += IIf(strTmp = "", "", " AND ") & "a." & "CanvassingSendDate" & " IS NOT NULL "
            End If

            If Trim(pi_strStatus) <> "" Then
                ' StsPosted is compared with the literal 0 or 1. Values other than "0" and "1" are
                ' ignored.
                Select Case pi_strStatus
                    Case "0"
                        strTmp += IIf(strTmp = "", "", " AND ") & "a." & "StsPosted" & "= " & "0"
                    Case "1"
                        strTmp += IIf(strTmp = "", "", " AND ") & "a." & "StsPosted" & "= " & "1"
                End Select
            End If

            ' The parts go in order: FROM, then the JOIN, then WHERE, then strSQLAdd, because the
            ' ON clause must come before WHERE.
            subSQL = "SELECT a.* FROM T_Canvassing a " & IIf(joinText = "", "", joinText) & IIf(strTmp = "", "", " WHERE " & strTmp) & IIf(strSQLAdd = "", "", strSQLAdd)
            GET_CANVAS1 = da_GetDS(subSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_CANVAS1 = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Returns posted canvassing loads joined to their T_CanvassingLoadBranch rows whose receiving
    ''' branch is the current G_strBranchID. A load yields one row for each matching branch row.
    ''' </summary>
    Public Function GET_CANVASLOAD3(Optional ByVal pi_strCanvasLoadNo As String = "") As DataSet
        Dim subSQL As String
        Dim strTmp As String
        strTmp = ""

        If pi_strCanvasLoadNo <> "" Then
            ' Because strTmp is empty here, the IIf puts "a." before CanvassingLoadNo. That points
            ' the column at T_CanvassingLoad, since both joined tables have a column of that name.
            strTmp += IIf(strTmp = "", "a.", " AND ") & "CanvassingLoadNo" & "=" & pc_StrToSQL(pi_strCanvasLoadNo)
        End If

        Try
            subSQL = " SELECT * FROM T_CanvassingLoad a JOIN T_CanvassingLoadBranch b " &
                     "ON a.CanvassingLoadNo = b.CanvassingLoadNo " &
                     "WHERE StsPosted = 1 AND BranchIDReceive = " & pc_StrToSQL(G_strBranchID) & IIf(strTmp = "", "", " AND " & strTmp)
            GET_CANVASLOAD3 = da_GetDS(subSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_CANVASLOAD3 = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Returns T_CanvassingLoad rows, filtered by load number, load date, sending branch and posted
    ''' status.
    ''' </summary>
    Public Function GET_CANVASLOAD1(Optional ByVal pi_strCanvasLoadNo As String = "",
                                    Optional ByVal pi_strCanvasLoadDt1 As Object = "",
                                    Optional ByVal pi_strCanvasLoadDt2 As Object = "",
                                    Optional ByVal pi_strBranchId As String = "",
                                    Optional ByVal pi_stsPosted As Boolean = False) As DataSet
        Dim subSQL As String = ""
        Dim strTmp As String = ""
        Dim objSql As New clsSqlBatch

        If Trim(pi_strCanvasLoadNo) <> "" Then
            strTmp += IIf(strTmp = "", "", " AND ") & "CanvassingLoadNo" & "=" & pc_StrToSQL(pi_strCanvasLoadNo)
        End If

        ' The date filter applies only when both values are dates, so a single date is ignored.
        ' Each value is cut to its date part, and BETWEEN includes both end days.
        If IsDate(pi_strCanvasLoadDt1) And IsDate(pi_strCanvasLoadDt2) Then
            strTmp += IIf(strTmp = "", "", " AND ") & "CanvassingLoadDate BETWEEN " & objSql.P(CDate(pi_strCanvasLoadDt1).Date) & " AND " & objSql.P(CDate(pi_strCanvasLoadDt2).Date)
        End If

        If Trim(pi_strBranchId) <> "" Then
            strTmp += IIf(strTmp = "", "", " AND ") & "BranchIDKirim" & "=" & pc_StrToSQL(pi_strBranchId)
        End If

        If pi_stsPosted = True Then
            strTmp += IIf(strTmp = "", "", " AND ") & "StsPosted" & " = 1"
        End If

        Try
            subSQL = " SELECT * FROM T_CanvassingLoad" & IIf(strTmp = "", "", " WHERE " & strTmp)
            ' The finished SELECT is added to a new clsSqlBatch and run through its GetDS. This
            ' object is also the one whose P call formatted the dates.
            objSql.Add(subSQL)
            GET_CANVASLOAD1 = objSql.GetDS()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_CANVASLOAD1 = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns T_CanvassingDetail rows for a canvassing number and/or item. With no arguments it
    ''' returns every detail row.
    ''' </summary>
    Public Function GET_CANVAS2(Optional ByVal pi_strCanvasNo As String = "",
                                Optional ByVal pi_strItemID As String = "") As DataSet
        Dim subSQL As String = ""
        Dim strTmp As String = ""

        Try
            If Trim(pi_strCanvasNo) <> "" Then
                ' Both values are trimmed before they go into the condition, so padded input still
                ' matches exactly.
                strTmp += IIf(strTmp = "", "", " AND ") & "CanvassingNo" & "=" & pc_StrToSQL(Trim(pi_strCanvasNo))
            End If

            If Trim(pi_strItemID) <> "" Then
                strTmp += IIf(strTmp = "", "", " AND ") & "ItemID" & "=" & pc_StrToSQL(Trim(pi_strItemID))
            End If

            subSQL = "SELECT * FROM T_CanvassingDetail" & IIf(strTmp = "", "", " WHERE " & strTmp)
            GET_CANVAS2 = da_GetDS(subSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GET_CANVAS2 = Nothing
        End Try
    End Function

#End Region
End Class
