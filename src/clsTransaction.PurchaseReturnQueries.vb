' Builds and runs SQL text for the purchase-return screens: one method removes an unposted goods
' receipt with its detail rows, one lists return headers with any linked invoice, and one lists
' return lines. Each method turns its optional arguments into WHERE conditions, quotes each value
' through pc_StrToSQL and joins them with AND, then hands the text to da_GetDS or da_ExecSQL.
' Failures are shown in a message box and returned as False or Nothing rather than rethrown, so
' callers must check the result.
Imports System.Data.SqlClient
Imports ADODB

Partial Public Class clsTransaction

#Region "PURCHASE RETURN"

    ''' <summary>
    ''' Returns False without deleting anything when the receipt is posted (StsPosted 1). Otherwise
    ''' it sends every statement as one batch, joined with SQL_DELI, and returns what da_ExecSQL
    ''' reports.
    ''' </summary>
    Public Function DELETE_GR(ByVal pi_strID As String) As Boolean

        Dim dsRetVal As DataSet
        Dim strSQL As String = ""

        Try
            strSQL = "SELECT * FROM " & "T_GR WHERE GRNo=" & pc_StrToSQL(pi_strID) & _
                     " AND StsPosted= 1"
            dsRetVal = da_GetDS(strSQL)

            ' Any matching row means the receipt is posted, so the method leaves through keluar
            ' with False.
            If dsRetVal.Tables(0).Rows.Count > 0 Then
                dsRetVal = Nothing

                DELETE_GR = False
                GoTo keluar
            End If

            dsRetVal = Nothing

            ' Consumable detail rows and detail rows are deleted before the T_GR header, so no
            ' detail row is left pointing at a removed header. strSQL still holds the
            ' posted-status query at this point, so the IIf puts SQL_DELI before the first DELETE.
            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_GRDetailCons" & _
                     " WHERE " & "GRNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_GRDetail" & _
                     " WHERE " & "GRNo" & "=" & pc_StrToSQL(pi_strID)

            strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) & _
                     "DELETE FROM " & "T_GR" & _
                     " WHERE " & "GRNo" & "=" & pc_StrToSQL(pi_strID)

            DELETE_GR = da_ExecSQL(strSQL)
        Catch ex As Exception
            ' Errors from either the lookup or the batch are shown to the user and turned into
            ' False.
            MsgBox(ex.Message, vbCritical, "ERROR")
            DELETE_GR = False
        End Try

keluar:

    End Function

    ''' <summary>
    ''' Returns return headers with the number and date of any purchase invoice linked through
    ''' T_PInvReturn. A return without an invoice has null PInvNo and PInvDate. A return linked to
    ''' two invoices comes back as two rows, because DISTINCT removes only identical rows. Blank
    ''' arguments add no condition.
    ''' </summary>
    Public Function GET_PRET1(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_strPRetNo As String = "", Optional ByVal pi_strGRNo As String = "", Optional ByVal pi_strSupplierID As String = "", Optional ByVal pi_strBranchID As String = "", Optional ByVal pi_strCari As String = "", Optional ByVal pi_strStsActive As String = "", Optional ByVal pi_strStsPInv As String = "", Optional ByVal pi_strStsPosted As String = "", Optional ByVal pi_blPInv As Boolean = False) As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""

        Try
            ' When both dates are valid and different, they form an inclusive range. When both are
            ' equal or only one is valid, the result is an exact match. For example, if only the
            ' second date is set, the query matches that day alone, not everything up to it.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strWhere = "a." & "PRetDate" & "=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strWhere = "a." & "PRetDate" & ">=" & pc_StrToSQL(pi_dtDate1) & _
                               " AND " & "a" & "." & "PRetDate" & "<=" & pc_StrToSQL(pi_dtDate2)
                End If
            ElseIf IsDate(pi_dtDate1) Then
                strWhere = "a." & "PRetDate" & "=" & pc_StrToSQL(pi_dtDate1)
            ElseIf IsDate(pi_dtDate2) Then
                strWhere = "a." & "PRetDate" & "=" & pc_StrToSQL(pi_dtDate2)
            End If

            If Trim(pi_strPRetNo) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "PRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)
            End If

            If Trim(pi_strGRNo) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "GRNo" & "=" & pc_StrToSQL(pi_strGRNo)
            End If

            If Trim(pi_strSupplierID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "SupplierID" & "=" & pc_StrToSQL(pi_strSupplierID)
            End If

            If Trim(pi_strBranchID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "BranchID" & "=" & pc_StrToSQL(pi_strBranchID)
            End If

            ' The search text is matched anywhere in the return number, receipt number or supplier
            ' name. The parentheses keep the ORs from escaping the AND chain.
            If Trim(pi_strCari) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "(" & _
                           "a." & "PRetNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                           " OR " & _
                           "a." & "GRNo" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                           " OR " & _
                           "a." & "SupplierName" & " LIKE " & pc_StrToSQL("%" & pi_strCari & "%") & _
                           ")"
            End If

            If Trim(pi_strStsActive) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "StsActive" & "=" & pc_StrToSQL(pi_strStsActive)
            End If

            If Trim(pi_strStsPInv) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "StsPInv" & "=" & pc_StrToSQL(pi_strStsPInv)
            End If

            ' Trim turns the Boolean into the text True or False, and If converts that text back
            ' to a Boolean. This condition refers to alias x, which exists only because the same
            ' test adds its join below, so both tests must stay in step. The condition keeps
            ' returns that are not yet invoiced (StsPInv '0') or that still have quantity left to
            ' invoice.
            If Trim(pi_blPInv) Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "(a." & "StsPInv" & "= '0' OR x." & "PRetNo" & " IS NOT NULL)"
            End If

            If Trim(pi_strStsPosted) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "StsPosted" & "=" & pc_StrToSQL(pi_strStsPosted)
            End If

            strSQL = "SELECT DISTINCT a.*, v.PInvNo, v.PInvDate FROM " & "T_PurchaseReturn a" & _
                         " LEFT JOIN " & "T_PInvReturn g ON g.PRetNo = a.PRetNo" & _
                         " LEFT JOIN " & "T_PInv v ON v.PInvNo = g.PInvNo"

            If Trim(pi_blPInv) Then
                ' x lists returns where some line's returned quantity exceeds the quantity
                ' invoiced for it across all invoices (none counts as 0). For example, 10
                ' returned and 4 invoiced leaves 6, so the return qualifies.
                strSQL += " LEFT OUTER JOIN ( SELECT DISTINCT d.PRetNo FROM " & "T_PurchaseReturnDetail d" & _
                         " LEFT JOIN ( SELECT PRetNo, ItemID, SUM(Qty) Qty FROM T_PInvReturnDetail GROUP BY PRetNo, ItemID ) g ON g.PRetNo = d.PRetNo AND g.ItemID = d.ItemID" & _
                         " WHERE d.Qty - COALESCE(g.Qty, 0) > 0 ) x ON x.PRetNo = a.PRetNo"
            End If

            ' The conditions come after every join, so the filters on x and v apply to the joined
            ' rows.
            strSQL = strSQL & IIf(strWhere = "", "", " WHERE " & strWhere)

            GET_PRET1 = da_GetDS(strSQL)
        Catch ex As Exception
            ' On error the caller gets Nothing, not an empty DataSet.
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_PRET1 = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns return lines in one of three shapes chosen by the arguments. When a receipt number
    ''' is given, that form takes precedence over pi_blPInv.
    ''' </summary>
    Public Function GET_PRET2(Optional ByVal pi_strPRetNo As String = "", Optional ByVal pi_strGRNo As String = "", Optional ByVal pi_strItemID As String = "", Optional ByVal pi_blPInv As Boolean = False) As DataSet

        Dim strSQL As String = ""
        Dim strWhere As String = ""
        Dim strWhere2 As String = ""

        Try
            ' strWhere and strWhere2 receive the same PRetNo and ItemID conditions. strWhere2
            ' serves the receipt form, and strWhere serves the other two, where the pi_blPInv form
            ' appends one more condition.
            If Trim(pi_strPRetNo) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "PRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)

                strWhere2 = strWhere2 & IIf(strWhere2 = "", "", " AND ") & _
                           "a." & "PRetNo" & "=" & pc_StrToSQL(pi_strPRetNo)
            End If

            If Trim(pi_strItemID) <> "" Then
                strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                           "a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)

                strWhere2 = strWhere2 & IIf(strWhere2 = "", "", " AND ") & _
                           "a." & "ItemID" & "=" & pc_StrToSQL(pi_strItemID)
            End If

            ' The receipt number only selects this form and does not filter the rows; the receipt
            ' comes from the return header b. QTYSISA is the quantity of the same item on that
            ' receipt's detail, or null when the item is not on it.
            If Trim(pi_strGRNo) <> "" Then
                strSQL = "SELECT a.*, c.Qty AS QTYSISA" & _
                    " FROM " & "T_PurchaseReturnDetail a" & _
                    " LEFT JOIN " & "T_PurchaseReturn b ON a.PRetNo= b.PRetNo" & _
                    " LEFT JOIN " & "T_GRDetail c ON b.GRNo= c.GRNo AND a.ItemID= c.ItemID" & _
                    IIf(strWhere2 = "", "", " WHERE " & strWhere2)
            Else
                ' Remaining quantity is the returned quantity minus the sum invoiced for that
                ' return and item across all invoices. For example, 10 returned with invoices of 3
                ' and 4 leaves 3; at Price 2.5, DetailAmount is 7.5. A line drops out once its
                ' remainder reaches 0. DiscRate and DiscAmount are passed through but not applied
                ' to DetailAmount.
                If pi_blPInv Then
                    strWhere = strWhere & IIf(strWhere = "", "", " AND ") & _
                                " (a." & "Qty" & " - COALESCE(g." & "Qty" & ", 0)) > 0"

                    strSQL = "SELECT a.ID, a.PRetNo, a.ItemID, a.ItemName, a.UOM, (a.Qty - COALESCE(g.Qty, 0)) Qty, a.Price, a.DiscRate, a.DiscAmount, ((a.Qty - COALESCE(g.Qty, 0)) * a.Price) DetailAmount" & _
                        " FROM " & "T_PurchaseReturnDetail a" & _
                        " LEFT JOIN " & "I_Item b ON a.ItemID= b.ItemId" & _
                        " LEFT JOIN ( SELECT PRetNo, ItemID, SUM(Qty) Qty FROM T_PInvReturnDetail GROUP BY PRetNo, ItemID ) g ON g.PRetNo = a.PRetNo AND g.ItemID = a.ItemID" & _
                        IIf(strWhere = "", "", " WHERE " & strWhere)
                Else
                    ' QTYSISA is fixed at 0 so the result carries the same extra column as the
                    ' receipt form.
                    strSQL = "SELECT a.*, 0 AS QTYSISA" & _
                        " FROM " & "T_PurchaseReturnDetail a" & _
                        IIf(strWhere = "", "", " WHERE " & strWhere)
                End If
            End If

            GET_PRET2 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            GET_PRET2 = Nothing
        End Try

    End Function

#End Region

End Class
