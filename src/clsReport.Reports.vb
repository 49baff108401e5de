Partial Public Class clsReport

    ''' <summary>Days of sales and outbound movement that the stock cover figures average over.</summary>
    Friend Const RPT_AVG_DAYS As Integer = 30

    ''' <summary>
    ''' Stock on hand per branch and item at pi_dtDate (the last posted movement on or before that
    ''' day), with the average daily sales of the RPT_AVG_DAYS days up to that day and the stock cover
    ''' days (SCD) they give. Empty branch/item ids mean every branch/item; pi_strOrderBy is the
    ''' ORDER BY list over the result's columns and pi_intTop (above 0) limits the rows.
    ''' </summary>
    Public Function GET_STOCKONHAND(ByVal pi_dtDate As Date, Optional ByVal pi_strBranchID As String = "", _
                                    Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strOrderBy As String = "", _
                                    Optional ByVal pi_intTop As Integer = 0) As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Dim dtDate As Date = pi_dtDate.Date
        Dim b As New clsSqlBatch
        Try
            If Trim(pi_strBranchID) <> "" Then strCriteria = strCriteria & " AND m.BranchID=" & b.P(Trim(pi_strBranchID))
            If Trim(pi_strItemID) <> "" Then strCriteria = strCriteria & " AND m.ItemID=" & b.P(Trim(pi_strItemID))

            strSQL = "SELECT " & IIf(pi_intTop > 0, "TOP " & pi_intTop & " ", "") & _
                     "a.BranchId, a.BranchName, a.ItemId, a.ItemName, a.QtyAvailable, a.AvgSales," & _
                     " CASE WHEN a.AvgSales = 0 THEN 0 ELSE a.QtyAvailable / a.AvgSales END AS SCD" & _
                     " FROM (SELECT m.BranchID AS BranchId, d.BranchName, m.ItemID AS ItemId, b.ItemName, m.QtyAvailable," & _
                     " COALESCE(s.QtySales, 0) / " & RPT_AVG_DAYS & ".0 AS AvgSales" & _
                     " FROM R_StockMovement m" & _
                     " JOIN M_Branch d ON m.BranchID = d.BranchId" & _
                     " JOIN I_Item b ON m.ItemID = b.ItemId" & _
                     " LEFT JOIN (SELECT x.BranchId, x.ItemID, SUM(x.Qty) AS QtySales FROM vRptSalesPerItem x" & _
                     " WHERE x.POSDate>=" & b.P(dtDate.AddDays(1 - RPT_AVG_DAYS)) & " AND x.POSDate<=" & b.P(dtDate) & _
                     " GROUP BY x.BranchId, x.ItemID) s ON s.BranchId = m.BranchID AND s.ItemID = m.ItemID" & _
                     " WHERE m.StockMovementID = (SELECT MAX(y.StockMovementID) FROM R_StockMovement y" & _
                     " WHERE y.BranchID = m.BranchID AND y.ItemID = m.ItemID AND y.Posted = 1 AND y.TransactionDate<=" & b.P(dtDate) & ")" & _
                     " AND b.StatusItem='STOCK'" & strCriteria & ") a" & _
                     IIf(Trim(pi_strOrderBy) = "", " ORDER BY a.BranchId, a.ItemId", " ORDER BY " & pi_strOrderBy)

            b.Add(strSQL)
            Return b.GetDS()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Stock on hand against the order parameters (Stock On Hand vs PB): per branch and stock item,
    ''' the stock at pi_dtDate, the outbound quantity of the RPT_AVG_DAYS days up to that day
    ''' (CountDay), the item's order multiple, the branch's lead time and the quantity still open on
    ''' posted POs. An empty branch set means every branch.
    ''' </summary>
    Public Function GET_RPT_STOCKONHAND_PB(ByVal pi_dtDate As Date, ByVal pi_dsBranch As DataSet) As DataSet
        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Dim dtDate As Date = pi_dtDate.Date
        Dim intCou As Integer
        Dim b As New clsSqlBatch
        Try
            If pi_dsBranch IsNot Nothing AndAlso pi_dsBranch.Tables.Count > 0 Then
                With pi_dsBranch.Tables(0)
                    If .Rows.Count > 0 Then
                        strCriteria = " AND m.BranchID IN("
                        For intCou = 0 To .Rows.Count - 1
                            strCriteria = strCriteria & b.P(.Rows(intCou).Item("BranchID")) & IIf(intCou = .Rows.Count - 1, "", ", ")
                        Next
                        strCriteria = strCriteria & ")"
                    End If
                End With
            End If

            strSQL = "SELECT m.BranchID, d.BranchName, m.ItemID, b.ItemName, z.CategoryName, b.BaseUOM, m.QtyAvailable," & _
                     " COALESCE(o.Outbound, 0) AS Outbound, " & RPT_AVG_DAYS & " AS CountDay, b.QtyMultiplyOrder, d.LeadTime, p.OutsPO" & _
                     " FROM R_StockMovement m" & _
                     " JOIN M_Branch d ON m.BranchID = d.BranchId" & _
                     " JOIN I_Item b ON m.ItemID = b.ItemId" & _
                     " JOIN I_ItemCategory z ON b.CategoryId = z.CategoryID" & _
                     " LEFT JOIN (SELECT x.BranchID, x.ItemID, SUM(0 - x.Qty) AS Outbound FROM R_StockMovement x" & _
                     " WHERE x.Posted = 1 AND x.Qty < 0 AND x.TransactionDate>=" & b.P(dtDate.AddDays(1 - RPT_AVG_DAYS)) & _
                     " AND x.TransactionDate<=" & b.P(dtDate) & _
                     " GROUP BY x.BranchID, x.ItemID) o ON o.BranchID = m.BranchID AND o.ItemID = m.ItemID" & _
                     " LEFT JOIN (SELECT h.BranchID, q.ItemID, SUM(q.Qty - COALESCE((SELECT SUM(gd.Qty) FROM T_GRDetail gd" & _
                     " JOIN T_GR g ON gd.GRNo = g.GRNo WHERE g.PONo = h.PONo AND gd.ItemID = q.ItemID), 0)) AS OutsPO" & _
                     " FROM T_PO h JOIN T_PODetail q ON h.PONo = q.PONo WHERE h.StsPosted = 1" & _
                     " GROUP BY h.BranchID, q.ItemID) p ON p.BranchID = m.BranchID AND p.ItemID = m.ItemID" & _
                     " WHERE m.StockMovementID = (SELECT MAX(y.StockMovementID) FROM R_StockMovement y" & _
                     " WHERE y.BranchID = m.BranchID AND y.ItemID = m.ItemID AND y.Posted = 1 AND y.TransactionDate<=" & b.P(dtDate) & ")" & _
                     " AND b.StatusItem='STOCK'" & strCriteria & _
                     " ORDER BY m.BranchID, m.ItemID"

            b.Add(strSQL)
            Return b.GetDS()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

End Class
