' Builds a goods-receipt search query and returns its rows as a DataSet. GET_GR1 turns each
' non-blank filter into a condition, joins them with AND into one WHERE string and quotes values
' through pc_StrToSQL. It then appends that string to a select over T_GR, left-joined to invoice
' detail and invoice headers. When the invoice flag is set, a derived table x is also joined, and
' the filter that refers to x works only with that join.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Partial Public Class clsTransaction


    ''' <summary>
    ''' Every parameter is optional, and a blank string or false flag adds no condition, so a call
    ''' with no arguments returns every receipt.
    ''' </summary>
    Public Function GET_GR1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strGRNo As String = "", Optional ByVal pi_strPONo As String = "" _
                               , Optional ByVal pi_strSupplierID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strCari As String = "", Optional ByVal pi_strStsActive As String = "" _
                               , Optional ByVal pi_strStsPReturn As String = "", Optional ByVal pi_strStsPInv As String = "", Optional ByVal pi_strStsPosted As String = "", Optional ByVal pi_strStsTypeGR As String = "" _
                               , Optional ByVal pi_blPInv As Boolean = False, Optional ByVal pi_blnDateRange As Boolean = False) As DataSet
        Dim strSQL As String = ""
        Dim strWH As String = ""
        Try
            ' With both dates valid, equal dates give an exact match and different dates give an
            ' inclusive range. A single valid date matches that day exactly.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strWH = "a.GRDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strWH = "a.GRDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.GRDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strWH = "a.GRDate=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strWH = "a.GRDate=" & pc_StrToSQL(pi_dtDate2)
            End If
            If Trim(pi_strGRNo) <> "" Then
                ' Each filter adds " AND " only once strWH is non-empty, so the first condition
                ' has no leading connector.
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            End If
            If Trim(pi_strPONo) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "PONo" & "=" & pc_StrToSQL(pi_strPONo)
            End If
            If Trim(pi_strSupplierID) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "SupplierID" & "=" & pc_StrToSQL(pi_strSupplierID)
            End If
            If Trim(pi_strBranchID) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If
            ' Users outside head office see only receipts on or after a lower bound. The bound is
            ' the server's date minus EOD_RETURN days, or minus 90 days when that setting is
            ' blank. For example, a setting of 30 gives today minus 30 days.
            If pi_blnDateRange Then
                If Not G_isHeadOffice Then
                    Dim mycls As New clsMaster
                    Dim dblEODReturn As Double = 0
                    If mycls.GET_CONFIG_STR("EOD_RETURN") <> "" Then
                        ' Negated so that AddDays moves backwards from today.
                        dblEODReturn = CDbl(mycls.GET_CONFIG_STR("EOD_RETURN")) * -1
                    Else
                        dblEODReturn = -90
                    End If
                    ' Formatting to a date string and converting back removes the time, so the
                    ' bound starts at midnight.
                    Dim dtToday As Date = CDate(Format(pc_GetServerDateTime(), "yyyy-MM-dd"))
                    Dim dtTomorrow As DateTime = dtToday.AddDays(dblEODReturn)

                    strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "GRDate" & ">=" & pc_StrToSQL(dtTomorrow)
                End If
            End If

            ' The search text is matched as a substring of GRNo, PONo or SupplierName. The
            ' parentheses keep these ORs inside the AND chain.
            If Trim(pi_strCari) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "(" & "a." & "GRNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") _
                    & " OR " & "a." & "PONo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") _
                    & " OR " & "a." & "SupplierName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If

            If Trim(pi_strStsActive) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "StsActive" & "=" & pc_StrToSQL(pi_strStsActive)
            End If
            If Trim(pi_strStsPReturn) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "StsPReturn" & "=" & pc_StrToSQL(pi_strStsPReturn)
            End If
            If Trim(pi_strStsPInv) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "StsPInv" & "=" & pc_StrToSQL(pi_strStsPInv)
            End If
            ' Keeps receipts not yet marked as invoiced, or those that still have uninvoiced
            ' quantity through x. This condition depends on the x join added under the same flag
            ' below.
            If Trim(pi_blPInv) Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "(a." & "StsPInv" & "= '0' OR x." & "GRNo" & " IS NOT NULL)"
            End If
            If Trim(pi_strStsPosted) <> "" Then
                strWH = strWH & IIf(strWH = "", "", " AND ") & "a." & "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
            End If
            If Trim(pi_strStsTypeGR) <> "" Then
                ' Type "0" keeps receipts with a PO number and "1" keeps those without one, with
                ' NULL counted as empty. Any other value adds nothing.
                Select Case pi_strStsTypeGR
                    Case "0"
                        strWH = strWH & IIf(strWH = "", "", " AND ") & "COALESCE(" & "a." & "PONo" & ",'') <> ''"
                    Case "1"
                        strWH = strWH & IIf(strWH = "", "", " AND ") & "COALESCE(" & "a." & "PONo" & ",'') = ''"
                End Select
            End If
            ' DISTINCT removes repeats that come from several detail lines of the same invoice. A
            ' receipt linked to different invoices still returns one row per invoice.
            strSQL = "SELECT DISTINCT a.*, v.PInvNo, v.PInvDate FROM T_GR a LEFT JOIN T_PInvGRDetail g ON g.GRNo = a.GRNo LEFT JOIN T_PInv v ON v.PInvNo = g.PInvNo"
            If Trim(pi_blPInv) Then
                ' x holds receipts with an item whose received quantity exceeds the total quantity
                ' invoiced for it across all invoices, e.g. 10 received, 6 invoiced gives 4 > 0.
                strSQL = strSQL & " LEFT OUTER JOIN ( SELECT DISTINCT d.GRNo FROM T_GRDetail d LEFT JOIN ( SELECT GRNo, ItemID, SUM(Qty) AS Qty FROM T_PInvGRDetail GROUP BY GRNo, ItemID ) g ON g.GRNo = d.GRNo AND g.ItemID = d.ItemID WHERE d.Qty - COALESCE(g.Qty, 0) > 0 ) x ON x.GRNo = a.GRNo"
            End If
            ' WHERE is added only when at least one filter produced a condition.
            strSQL = strSQL & IIf(strWH = "", "", " WHERE " & strWH)
            Return da_GetDS(strSQL)
        Catch ex As Exception
            ' Errors are shown to the user and Nothing is returned, so callers must check for it.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
