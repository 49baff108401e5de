' Builds the SQL for two report datasets and runs it through da_GetDS: a canvassing load with its
' detail lines and item barcodes, and a stock reconcile with its detail lines. Each function adds
' a WHERE clause only when a document number is given, quoting it with pc_StrToSQL. On any
' exception it shows a message box and returns Nothing, so callers must handle a Nothing result.
Imports System.Data
Imports System.Windows.Forms
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports CrystalDecisions.Shared
Imports System.Management
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class clsReport


    Public Function GET_REP_CVS(ByVal pi_strCanvasNo As String) As DataSet

        Dim strSQL As String = ""
        Dim strCriteria As String = ""

        Try

            ' A blank or whitespace-only number leaves strCriteria empty, so no WHERE clause is
            ' added and every canvassing load is returned.
            If Trim(pi_strCanvasNo) <> "" Then strCriteria += IIf(strCriteria = "", "", " AND ") & "a." & "CanvassingLoadNo" & "=" & pc_StrToSQL(pi_strCanvasNo)

            strSQL = " SELECT a. CanvassingLoadNo, a.CanvassingLoadDate, a.BranchIDKirim, a.BranchNameKirim, a.DeliveryBy, a.VehicleNo, " & _
                    "a.Amount, a.Remark, b.ItemID, b.ItemName, c.Barcode1, b.UOM, b.Qty, b.COGS, b.SubTotal FROM T_CanvassingLoad a " & _
                    "JOIN T_CanvassingLoadDetail b ON a.CanvassingLoadNo = b.CanvassingLoadNo " & _
                    "JOIN I_Item c ON b.ItemID = c.ItemId" & IIf(strCriteria = "", "", " WHERE " & strCriteria)

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try

    End Function


    Public Function GET_REP_RECONCILE(ByVal pi_strTransNo As String) As DataSet

        Dim strSQL As String = ""
        Dim strCriteria As String = ""
        Dim clsMaster As New clsMaster

        Try

            If Trim(pi_strTransNo) <> "" Then strCriteria += IIf(strCriteria = "", "", " AND ") & "a." & "ReconcileNo" & "=" & pc_StrToSQL(pi_strTransNo)
            ' This condition is always added, so the reconcile query always has a WHERE clause. It
            ' keeps unposted reconciles, and posted ones only for items with stock movement in the
            ' same branch. Because x comes from a LEFT JOIN, a null x.ItemID means the item has no
            ' movement there.
            strCriteria += IIf(strCriteria = "", "", " AND ") & "(a." & "StsPosted" & " <> 1 OR x." & "ItemID" & " IS NOT NULL)"

            ' When BLIND_SYSTEM is 1, the before and after quantities are masked as '##'. Rows
            ' with zero QtyDiff and items in the OWNUSE group are dropped, and the rest are sorted
            ' by QtyDiff.
            If clsMaster.GET_CONFIG_STR("BLIND_SYSTEM") <> "" AndAlso clsMaster.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                strSQL = "SELECT a.ReconcileNo, a.ReconcileDate, a.StsPosted, a.BranchID, a.BranchName, a.Remark, a.Total, b.ItemID, " & _
                    "c.Barcode1, c.Barcode2, c.Barcode3, b.ItemName, '##' AS Qty, b.UOM, b.COGS, '##' AS QtyAfter, " & _
                    "b.COGSAfter, b.QtyDiff, b.SubTotal FROM T_Reconcile a JOIN T_ReconcileDetail b ON a.ReconcileNo= b.ReconcileNo " & _
                    "LEFT JOIN (SELECT DISTINCT ItemID, BranchID FROM R_StockMovement) x ON x.ItemID= b.ItemID AND x.BranchID= a.BranchID " & _
                    "LEFT JOIN I_Item c ON b.ItemID= c.ItemId" & IIf(strCriteria = "", "", " WHERE " & strCriteria & " AND QtyDiff<> 0 AND b.ItemID NOT IN(SELECT ItemID FROM I_ItemGrouping WHERE ItemGroupID= 'OWNUSE')") & " ORDER BY b." & "QtyDiff"
            Else
                strSQL = "SELECT a.ReconcileNo, a.ReconcileDate, a.StsPosted, a.BranchID, a.BranchName, a.Remark, a.Total, b.ItemID, " & _
                    "c.Barcode1, c.Barcode2, c.Barcode3, b.ItemName, b.Qty, b.UOM, b.COGS, b.QtyAfter, " & _
                    "b.COGSAfter, b.QtyDiff, b.SubTotal FROM T_Reconcile a JOIN T_ReconcileDetail b ON a.ReconcileNo= b.ReconcileNo " & _
                    "LEFT JOIN (SELECT DISTINCT ItemID, BranchID FROM R_StockMovement) x ON x.ItemID= b.ItemID AND x.BranchID= a.BranchID " & _
                    "LEFT JOIN I_Item c ON b.ItemID= c.ItemId" & IIf(strCriteria = "", "", " WHERE " & strCriteria)
            End If

            Return da_GetDS(strSQL)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try

    End Function


End Class
