Imports System.Data.Sql
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports System.Security
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.Strings
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Newtonsoft.Json

Partial Public Class clsReport
    ''' <summary>
    ''' Builds a per-item, per-region report of daily sales cost and stock on hand for items whose
    ''' StatusItem is 'STOCK', with stock split between store and warehouse branches. The date
    ''' arguments produce two filters: one on the S_POS sale date and one limiting stock movements
    ''' to the report's end date. One subquery sums Qty times COGS per item and region and always
    ''' divides by 30, whatever the range length, so 3 units at a COGS of 10 give 1. A second
    ''' subquery takes each branch's latest posted movement per item and sums its QtyAfter by region
    ''' and branch type. Both are joined onto every item and region pair, and the result comes from
    ''' da_GetDS, or Nothing after an error message.
    ''' </summary>
    Function GET_RPT_SCD_BYITEM(Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "") As DataSet
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""
        Dim strCriteria1 As String = ""
        Dim strCriteria2 As String = ""
        Try
            ' With two dates, sales run from the first to the second inclusive and stock is taken
            ' as of the second; equal dates narrow sales to that one day. With one valid date both
            ' filters use it, and with none, sales are unfiltered and stock uses the newest
            ' movement overall.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strCriteria1 = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                    strCriteria2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strCriteria1 = "b.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND b.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                    strCriteria2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strCriteria1 = "b.POSDate=" & pc_StrToSQL(pi_dtDate1)
                    strCriteria2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then strCriteria1 = "b.POSDate=" & pc_StrToSQL(pi_dtDate2)
                    ' With only the second date given, it takes the place of the first in both
                    ' filters.
                    If IsDate(pi_dtDate2) Then strCriteria2 = "a.TransactionDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            '1 STR v terjual dalam 30hari terakhir
            'qty*cogs/30
            strSQL1 = "SELECT a.ItemID, a.ItemName, e.RegionID, e.RegionName, (SUM(a.Qty * a.COGS)/30) AS VALUE " & _
                        "FROM S_POSDetail a " & _
                        "LEFT JOIN S_POS b ON a.POSNo= b.POSNo " & _
                        "LEFT JOIN M_Branch c ON b.BranchId= c.BranchId " & _
                        "LEFT JOIN M_SubRegion d ON c.SubRegionID= d.SubRegionID " & _
                        "LEFT JOIN M_Region e ON d.RegionID= e.RegionID " & _
                        "LEFT JOIN I_Item f ON a.ItemID= f.ItemId" & IIf(strCriteria1 = "", "", " WHERE " & strCriteria1) & _
                        " GROUP BY a." & "ItemID" & ", a." & "ItemName" & ", e." & "RegionID" & ", e." & "RegionName"

            'soh dan moving stock movement
            strSQL2 = "SELECT a.ItemID, a.ItemName, e.RegionID, f.RegionName, SUM(CASE WHEN d.BranchType = 'STORE' THEN QtyAfter ELSE 0 END) AS SOHSTR, " & _
                    "SUM(CASE WHEN d.BranchType = 'WAREHOUSE' THEN QtyAfter ELSE 0 END) AS SOHDC " & _
                    "FROM R_StockMovement a " & _
                    "LEFT JOIN I_Item b ON a.ItemID= b.ItemId " & _
                    "LEFT JOIN ( " & _
                                    "SELECT x.BranchID, x.ItemID, (" & _
                                                    "SELECT TOP 1 a.StockMovementID AS StockMovementID " & _
                                                    "FROM " & "R_StockMovement" & " a" & IIf(strCriteria2 = "", " WHERE ", " WHERE " & strCriteria2 & " AND ") & _
                                                    " a." & "Posted" & "= 1 AND a." & "BranchID" & "=x." & "BranchID" & _
                                                    " AND a." & "ItemID" & " = x." & "ItemID" & _
                                                    " ORDER BY a." & "StockMovementID" & " DESC) AS " & "StockMovementID" & _
                                    " FROM " & "R_StockMovement" & " x" & _
                                    " GROUP BY x." & "BranchID" & ", x." & "ItemID" & ") c ON a." & "StockMovementID" & "= c." & "StockMovementID" & _
                    " LEFT JOIN " & "M_Branch" & " d ON a." & "BranchID" & " = d." & "BranchId" & _
                    " LEFT JOIN " & "M_SubRegion" & " e ON d." & "SubRegionID" & " = e." & "SubRegionID" & _
                    " LEFT JOIN " & "M_Region" & " f ON e." & "RegionID" & " = f." & "RegionID" & _
                    " WHERE c." & "StockMovementID" & " IS NOT NULL AND a." & "Posted" & "= 1 AND b." & "StatusItem" & "= 'STOCK'" & _
                    " GROUP BY a." & "ItemID" & ", a." & "ItemName" & ", e." & "RegionID" & ", f." & "RegionName"

            ' M_Region is joined on 1=1, so each stock item appears once per region even without
            ' sales or stock; 2 items and 3 regions give 6 rows, and missing values show as 0. In
            ' the stock subquery, the latest movement is the highest StockMovementID among posted
            ' rows up to the end date. Branch and item pairs with no such movement drop out,
            ' because of the IS NOT NULL test.
            strSQL = "SELECT a.ItemId, a.ItemName, " & _
                    " b.RegionID, b.RegionName, " & _
                    "COALESCE(c.VALUE, 0) AS VALUE, COALESCE(d.SOHSTR, 0) AS SOHSTR, COALESCE(d.SOHDC,0) AS SOHDC " & _
                    "FROM I_Item a " & _
                    "LEFT JOIN M_Region b ON 1=1 " & _
                    "LEFT JOIN (" & strSQL1 & ") c ON a.ItemId= c.ItemID AND b.RegionID= c.RegionID " & _
                    "LEFT JOIN (" & strSQL2 & ") d ON a.ItemId= d.ItemID AND b.RegionID= d.RegionID " & _
                    "WHERE a.StatusItem= 'STOCK' " & _
                    "ORDER BY a.ItemId, RegionID"

            GET_RPT_SCD_BYITEM = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' Callers must test for Nothing, since the error has already been shown to the user.
            GET_RPT_SCD_BYITEM = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns every column of the named view, filtered by sale date, by closing period at head
    ''' office and by the branches in pi_dsBranch, then sorted by branch and date. The view must
    ''' expose POSDate and BranchId, and also ClosingPeriod at head office.
    ''' </summary>
    Function GET_RPT_BYVIEW1(ByVal pi_strView As String, ByVal pi_dsBranch As DataSet, Optional ByVal pi_dtDate1 As Object = "", Optional ByVal pi_dtDate2 As Object = "", Optional ByVal pi_clsPrd1 As String = "", Optional ByVal pi_clsPrd2 As String = "") As DataSet
        Dim strSQL As String = ""
        Dim strCriteria1 As String = ""
        Dim ctr1 As Integer
        Dim dtTmp1 As DataTable
        Try
            ' Dates follow the same rule as the sales summary: both dates give an inclusive range,
            ' a single date gives that day, and no valid date gives no date filter.
            If IsDate(pi_dtDate1) And IsDate(pi_dtDate2) Then
                If pi_dtDate1 = pi_dtDate2 Then
                    strCriteria1 = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    strCriteria1 = "a.POSDate>=" & pc_StrToSQL(pi_dtDate1) & " AND a.POSDate<=" & pc_StrToSQL(pi_dtDate2)
                End If
            Else
                If IsDate(pi_dtDate1) Then
                    strCriteria1 = "a.POSDate=" & pc_StrToSQL(pi_dtDate1)
                Else
                    If IsDate(pi_dtDate2) Then strCriteria1 = "a.POSDate=" & pc_StrToSQL(pi_dtDate2)
                End If
            End If
            ' Closing periods are filtered only at head office, using the same one-or-both rule,
            ' and are joined with AND after any date filter.
            If G_isHeadOffice Then
                If IsDate(pi_clsPrd1) And IsDate(pi_clsPrd2) Then
                    If pi_clsPrd1 = pi_clsPrd2 Then
                        strCriteria1 = strCriteria1 & IIf(strCriteria1 = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        strCriteria1 = strCriteria1 & IIf(strCriteria1 = "", "", " AND ") & "a." & "ClosingPeriod" & ">=" & pc_StrToSQL(pi_clsPrd1) & " AND a." & "ClosingPeriod" & "<=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                Else
                    If IsDate(pi_clsPrd1) Then
                        strCriteria1 = strCriteria1 & IIf(strCriteria1 = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd1)
                    Else
                        If IsDate(pi_clsPrd2) Then strCriteria1 = strCriteria1 & IIf(strCriteria1 = "", "", " AND ") & "a." & "ClosingPeriod" & "=" & pc_StrToSQL(pi_clsPrd2)
                    End If
                End If
            End If

            dtTmp1 = pi_dsBranch.Tables(0)
            ' An empty branch table adds no filter, so every branch is included. Each row must
            ' have a BranchID column, and the last entry gets no trailing comma so the IN list
            ' stays valid.
            If dtTmp1.Rows.Count > 0 Then
                strCriteria1 = strCriteria1 & IIf(strCriteria1 = "", "", " AND ") & "a." & "BranchId" & " IN ("
                For ctr1 = 0 To dtTmp1.Rows.Count - 1
                    strCriteria1 = strCriteria1 & pc_StrToSQL(dtTmp1.Rows(ctr1)("BranchID")) & IIf(ctr1 = dtTmp1.Rows.Count - 1, "", ", ")
                Next
                strCriteria1 = strCriteria1 & ")"
            End If
            dtTmp1 = Nothing

            strSQL = "SELECT * FROM " & pi_strView & " a" & IIf(strCriteria1 = "", "", " WHERE " & strCriteria1) & _
                    " ORDER BY a." & "BranchId" & ", a." & "POSDate"

            GET_RPT_BYVIEW1 = da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ' As above, Nothing is returned once the error message has been shown.
            GET_RPT_BYVIEW1 = Nothing
        End Try
    End Function

End Class
