' Builds SQL SELECT statements for purchase orders from optional filters, runs them through
' da_GetDS and returns the resulting DataSet. GET_PO1 reads PO headers, GET_PO2 reads PO detail
' lines, and GET_PO2_GR sets detail lines against goods-receipt totals so only quantities still
' awaiting receipt come back. Each method adds a filter only when its argument is non-blank,
' joining conditions with " AND " once the clause is non-empty. On any exception the user sees a
' message box and the method returns Nothing, so callers must check for Nothing.
Partial Public Class clsTransaction

#Region "MASTER PO"

    Public Function GET_PO1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strPONo As String = "", Optional ByVal pi_strSupplierID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strStsActive As String = "", Optional ByVal pi_strCari As String = "", Optional ByVal pi_strStsPosted As String = "", Optional ByVal pi_blnExcludeExpired As Boolean = False) As DataSet
        Dim ls_SQL As String = ""
        Dim ls_Where As String = ""

        Try

            ' If both dates parse and are equal, the filter is an exact match. If they differ, it
            ' is an inclusive range from the first to the second. If only one parses, that date
            ' alone is matched exactly.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    ls_Where = "a." & PODate & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    ls_Where = "a." & PODate & ">=" & pc_StrToSQL(pi_dtDate1) & " AND a." & PODate & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                ls_Where = "a." & PODate & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                ls_Where = "a." & PODate & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            If Trim(pi_strPONo) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & PONo & "=" & pc_StrToSQL(pi_strPONo)
            End If

            If Trim(pi_strSupplierID) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & SupplierID & "=" & pc_StrToSQL(pi_strSupplierID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & F_BranchID & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            If Trim(pi_strStsActive) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & StsActive & "=" & pc_StrToSQL(pi_strStsActive)
            End If

            If Trim(pi_strStsPosted) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & StsPosted & "=" & pc_StrToSQL(pi_strStsPosted)
            End If

            ' When enabled, this keeps POs whose expiry date is today or later. It also drops POs
            ' that already appear in a goods receipt for the given supplier on a PO whose
            ' StsPartial is 0.
            If Trim(pi_blnExcludeExpired) Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & ExpDate & ">= CONVERT(date,GETDATE())"
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & PONo & " NOT IN (SELECT x." & PONo & " FROM " & T_GR & " x JOIN " & T_PO & " y ON x." & PONo & " = y." & PONo & " WHERE x." & SupplierID & "=" & pc_StrToSQL(pi_strSupplierID) & "AND y." & StsPartial & "= 0)"
            End If

            ' The search text is matched as a substring of the PO number, supplier name or branch
            ' name. The OR terms are wrapped in parentheses so they act as a single AND condition.
            If Trim(pi_strCari) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "(" & "a." & PONo & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & SupplierName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & " OR " & "a." & BranchName & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & ")"
            End If

            ' With no filters every PO is returned. Rows are sorted by PO number descending.
            ls_SQL = "SELECT * FROM " & T_PO & " a" & IIf(ls_Where = "", "", " WHERE " & ls_Where) & " ORDER BY " & "a." & PONo & " DESC"
            GET_PO1 = da_GetDS(ls_SQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_PO1 = Nothing
        End Try
    End Function

#End Region

#Region "DETAIL PO"

    Public Function GET_PO2(Optional ByVal pi_strPONo As String = "", Optional ByVal pi_strItemID As String = "") As DataSet
        Dim ls_SQL As String = ""
        Dim ls_Where As String = ""

        Try

            ' Column names are unqualified here because the query reads from a single source,
            ' vPODetail.
            If Trim(pi_strPONo) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & PONo & "=" & pc_StrToSQL(pi_strPONo)
            End If

            If Trim(pi_strItemID) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & ItemID & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' The query has no ORDER BY, so row order is whatever the view returns.
            ls_SQL = "SELECT * FROM vPODetail" & IIf(ls_Where = "", "", " WHERE " & ls_Where)

            GET_PO2 = da_GetDS(ls_SQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_PO2 = Nothing
        End Try
    End Function

    Public Function GET_PO2_GR(Optional ByVal pi_strPONo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strBarcodeNo As String = "") As DataSet
        Dim ls_SQL As String = ""
        Dim ls_SQL2 As String = ""
        Dim ls_Where As String = ""

        Try

            If Trim(pi_strPONo) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & PONo & "=" & pc_StrToSQL(pi_strPONo)
            End If

            ' When both an item and a barcode are given, a match on either qualifies a line.
            ' Otherwise each one filters on its own, and a barcode is checked against all three
            ' barcode columns.
            If Trim(pi_strItemID) <> "" And Trim(pi_strBarcodeNo) <> "" Then
                ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & " (a." & ItemID & "=" & pc_StrToSQL(pi_strItemID) & " OR c." & F_Barcode1 & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & F_Barcode2 & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & F_Barcode3 & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
            Else
                If Trim(pi_strItemID) <> "" Then
                    ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & " a." & ItemID & "=" & pc_StrToSQL(pi_strItemID)
                End If
                If Trim(pi_strBarcodeNo) <> "" Then
                    ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & " (c." & F_Barcode1 & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & F_Barcode2 & "=" & pc_StrToSQL(pi_strBarcodeNo) & " OR c." & F_Barcode3 & "=" & pc_StrToSQL(pi_strBarcodeNo) & ")"
                End If
            End If
            ' This condition is always appended, so even an unfiltered call returns only lines
            ' with quantity left to receive. A missing receipt total counts as 0. For example,
            ' ordered 10 and received 4 leaves 6 and is kept, while ordered 10 and received 10
            ' leaves 0 and is dropped.
            ls_Where = ls_Where & IIf(ls_Where = "", "", " AND ") & "a." & Qty & " - CASE WHEN b." & QTYGR & " IS NULL THEN 0 ELSE b." & QTYGR & " END > 0"

            ' This subquery totals received quantity per item across every goods receipt linked to
            ' the given PO number.
            ls_SQL2 = "SELECT a." & ItemID & ", SUM(a." & Qty & ") AS " & QTYGR & " FROM " & T_GRDetail & " a LEFT JOIN " & T_GR & " b ON a." & GRNo & "= b." & GRNo & " WHERE b." & PONo & "=" & pc_StrToSQL(pi_strPONo) & " GROUP BY a." & ItemID

            ' Left joins keep PO lines that have no receipts and lines without a matching item
            ' record. The item join supplies the barcode columns used in the filter above.
            ls_SQL = "SELECT a.*," & "CASE WHEN b." & QTYGR & " IS NULL THEN 0 ELSE b." & QTYGR & " END AS " & QTYGR & ", a." & Qty & " - CASE WHEN b." & QTYGR & " IS NULL THEN 0 ELSE b." & QTYGR & " END AS " & QTYSISA & " FROM vPODetail a " & "LEFT JOIN (" & ls_SQL2 & ") b ON a." & ItemID & "= b." & ItemID & " LEFT JOIN " & I_Item & " c ON a." & ItemID & "= c." & F_ItemID & IIf(ls_Where = "", "", " WHERE " & ls_Where)

            GET_PO2_GR = da_GetDS(ls_SQL)

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_PO2_GR = Nothing
        End Try
    End Function

#End Region


End Class
