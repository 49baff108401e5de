' Turns a POS sale into stock-movement rows: one header row in the movement table of dsPost and
' one detail row per sold line and per component line in dsPost2. Sold lines from dsData2 take
' stock out in base units and recompute a weighted-average cost starting from the last stored
' movement for that branch and item. A sold item flagged as BOM gets a second "POS BOM" row that
' puts the same quantity back, and component rows from dsData3 then take the components out.
' Detail and component rows share one running index into the same table, so both target tables
' must be empty when the method is called.
Imports ADODB
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Math

Partial Public Class frmTrn_POSPayment
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' dsData holds the POS header (only row 0 is read), dsData2 the sold lines and dsData3 the
    ''' component lines; the results are written into the first table of dsPost and dsPost2, whose
    ''' columns must already exist.
    ''' </summary>
    Private Function ProcessPosted(ByVal dsData As DataSet, ByVal dsData2 As DataSet, ByVal dsData3 As DataSet, _
                                   ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim clsSys As New clsSystem
        Dim clsMst As New clsMaster
        Dim dsTmp As DataSet
        Dim dsTmp2 As DataSet
        Dim U_strBranchName As String = ""
        Dim IsValid As Boolean = False
        Dim IsBOM As Boolean = False
        Dim IsTrans As Boolean = False
        ' Base units per document unit for the current line; it is reset to 1 before each lookup,
        ' so a unit with no conversion row counts one to one.
        Dim pQty2Base As Double
        Dim dtM As DataTable
        Dim dtD As DataTable
        Dim dtDSource As DataTable

        ' With no header row nothing is added to either target table, but the method still returns
        ' True.
        If dsData.Tables(0).Rows.Count > 0 Then
            dtM = dsPost.Tables(0)
            ' If the branch lookup finds nothing, BranchName stays blank on every row rather than
            ' failing.
            dsTmp = clsMst.GET_BRANCH1(dsData.Tables(0).Rows(0).Item("BranchID"), "", "", "", "", "", "", "", False)
            If dsTmp.Tables(0).Rows.Count > 0 Then U_strBranchName = dsTmp.Tables(0).Rows(0).Item("BranchName")
            '=== Insert to table Movement
            dtM.Rows.Add()
            dtM.Rows(0).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
            ' TransactionDate is the shift date worked out from server time, so it can differ from
            ' the calendar date stored in TransactionDateTime.
            dtM.Rows(0).Item("TransactionDate") = clsSys.GET_DATESHIFT(pc_GetServerDateTime)
            dtM.Rows(0).Item("TransactionDateTime") = pc_GetServerDateTime()
            dtM.Rows(0).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
            dtM.Rows(0).Item("TransactionType") = "POS"
            dtM.Rows(0).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
            dtM.Rows(0).Item("BranchName") = U_strBranchName
            dtM.Rows(0).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
            dtM.Rows(0).Item("ApproveUser") = G_strUserID
            dtM.Rows(0).Item("ApproveDate") = pc_GetServerDateTime()
            '========================================================================

            dtD = dsPost2.Tables(0)
            ' pRow indexes the detail table and is advanced only when a row is actually added, so
            ' skipped lines leave no gaps; it carries on into the component loop below.
            Dim pRow As Integer = 0
            If dsData2.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To dsData2.Tables(0).Rows.Count - 1
                    ' A line whose ItemID is not found in the item master is skipped completely
                    ' and does not make the posting valid.
                    dsTmp = clsMst.GET_ITEM(dsData2.Tables(0).Rows(i).Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")
                    If dsTmp.Tables(0).Rows.Count > 0 Then
                        IsValid = True
                        ' Only a BOM value of exactly 1 marks the item as a BOM; any other value
                        ' is treated as a normal item.
                        IsBOM = IIf(dsTmp.Tables(0).Rows(0).Item("BOM") = 1, True, False)

                        dtD.Rows.Add()
                        dtD.Rows(pRow).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                        dtD.Rows(pRow).Item("TransactionDate") = clsSys.GET_DATESHIFT(pc_GetServerDateTime)
                        dtD.Rows(pRow).Item("TransactionDateTime") = pc_GetServerDateTime()
                        dtD.Rows(pRow).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                        dtD.Rows(pRow).Item("TransactionType") = "POS"
                        dtD.Rows(pRow).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                        dtD.Rows(pRow).Item("BranchName") = U_strBranchName
                        dtD.Rows(pRow).Item("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                        dtD.Rows(pRow).Item("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                        dtD.Rows(pRow).Item("SalesPrice") = dsData2.Tables(0).Rows(i).Item("Price")
                        dtD.Rows(pRow).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                        dtD.Rows(pRow).Item("Posted") = 1
                        dtD.Rows(pRow).Item("PostedUser") = G_strUserID
                        dtD.Rows(pRow).Item("PostedDateTime") = pc_GetServerDateTime()

                        ' The sold item's own row is always flagged 0, even for BOM items; only
                        ' component rows get 1.
                        dtD.Rows(pRow).Item("BOM") = 0 '= Normal Item
                        dtD.Rows(pRow).Item("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")
                        dtD.Rows(pRow).Item("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")
                        '=== Get UomFactor
                        pQty2Base = 1
                        ' The factor turns the document quantity into base units. For example, 2
                        ' boxes with a factor of 12 give a stock change of -24.
                        dsTmp = clsMst.GET_ITEMUNIT(dtD.Rows(pRow).Item("ItemID"), dtD.Rows(pRow).Item("UOMDoc"), "")
                        If dsTmp.Tables(0).Rows.Count > 0 Then
                            pQty2Base = dsTmp.Tables(0).Rows(0).Item("Factor")
                        End If
                        '==============================
                        dtD.Rows(pRow).Item("COGSDoc") = dsData2.Tables(0).Rows(i).Item("COGS")
                        dtD.Rows(pRow).Item("QtyLock") = 0
                        dtD.Rows(pRow).Item("QtyBefore") = 0
                        dtD.Rows(pRow).Item("COGSBefore") = 0
                        ' Starting stock, locked quantity and cost come from the last stored
                        ' movement of this branch and item; with no history they stay at 0.
                        dsTmp2 = clsSys.GET_LASTSTOCKMOVEMENT(dtD.Rows(pRow).Item("BranchID"), dtD.Rows(pRow).Item("ItemID"), False)
                        If dsTmp2.Tables(0).Rows.Count > 0 Then
                            dtD.Rows(pRow).Item("QtyLock") = dsTmp2.Tables(0).Rows(0).Item("QtyLock")
                            dtD.Rows(pRow).Item("QtyBefore") = dsTmp2.Tables(0).Rows(0).Item("QtyAfter")
                            dtD.Rows(pRow).Item("COGSBefore") = dsTmp2.Tables(0).Rows(0).Item("COGSAfter")
                        End If
                        ' An earlier row of this batch for the same item and branch carries on from its result.
                        pc_CarryStockFromBatch(dtD, pRow)
                        ' The quantity is negative because a sale takes stock out.
                        dtD.Rows(pRow).Item("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * pQty2Base * -1
                        dtD.Rows(pRow).Item("COGS") = dsData2.Tables(0).Rows(i).Item("COGS")
                        dtD.Rows(pRow).Item("QtyAfter") = dtD.Rows(pRow).Item("QtyBefore") + dtD.Rows(pRow).Item("Qty")
                        dtD.Rows(pRow).Item("COGSAfter") = dtD.Rows(pRow).Item("COGSBefore")
                        If dtD.Rows(pRow).Item("QtyAfter") <> 0 Then
                            ' Weighted average cost rounded to a whole number (Math.Round, halves
                            ' to even). For example: before 10 at 100, sale -2 at 90 gives (1000 -
                            ' 180) / 8 = 102.5, which rounds to 102. When QtyAfter is 0 the
                            ' division is skipped and the previous cost is kept.
                            dtD.Rows(pRow).Item("COGSAfter") = Round(((dtD.Rows(pRow).Item("QtyBefore") * dtD.Rows(pRow).Item("COGSBefore")) + (dtD.Rows(pRow).Item("Qty") * dtD.Rows(pRow).Item("COGS"))) / dtD.Rows(pRow).Item("QtyAfter"))
                        End If
                        ' Available stock is what remains after the new balance minus the quantity
                        ' already locked.
                        dtD.Rows(pRow).Item("QtyAvailable") = dtD.Rows(pRow).Item("QtyAfter") - dtD.Rows(pRow).Item("QtyLock")
                        pRow += 1

                        ' For a BOM item the sale row is matched by a row that adds the same base
                        ' quantity back, so the net stock of the finished item does not change;
                        ' the components are deducted from dsData3 instead.
                        If IsBOM Then
                            dtD.Rows.Add()
                            dtD.Rows(pRow).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                            dtD.Rows(pRow).Item("TransactionDate") = clsSys.GET_DATESHIFT(pc_GetServerDateTime)
                            dtD.Rows(pRow).Item("TransactionDateTime") = pc_GetServerDateTime()
                            dtD.Rows(pRow).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                            dtD.Rows(pRow).Item("TransactionType") = "POS BOM"
                            dtD.Rows(pRow).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                            dtD.Rows(pRow).Item("BranchName") = U_strBranchName
                            dtD.Rows(pRow).Item("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                            dtD.Rows(pRow).Item("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                            dtD.Rows(pRow).Item("SalesPrice") = dsData2.Tables(0).Rows(i).Item("Price")
                            dtD.Rows(pRow).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                            dtD.Rows(pRow).Item("Posted") = 1
                            dtD.Rows(pRow).Item("PostedUser") = G_strUserID
                            dtD.Rows(pRow).Item("PostedDateTime") = pc_GetServerDateTime()

                            dtD.Rows(pRow).Item("BOM") = 0 '= Normal Item
                            dtD.Rows(pRow).Item("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")
                            dtD.Rows(pRow).Item("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")
                            '=== Get UomFactor
                            pQty2Base = 1
                            dsTmp = clsMst.GET_ITEMUNIT(dtD.Rows(pRow).Item("ItemID"), dtD.Rows(pRow).Item("UOMDoc"), "")
                            If dsTmp.Tables(0).Rows.Count > 0 Then
                                pQty2Base = dsTmp.Tables(0).Rows(0).Item("Factor")
                            End If
                            '==============================
                            dtD.Rows(pRow).Item("COGSDoc") = dsData2.Tables(0).Rows(i).Item("COGS")
                            dtD.Rows(pRow).Item("QtyLock") = 0
                            ' The starting stock already includes the sale just written. For
                            ' example, stored QtyAfter 5 and 2 sold give QtyBefore 3, Qty +2 and
                            ' QtyAfter 5. This value comes from the stored movement plus the sale
                            ' quantity, not from the batch carry used for the sale row.
                            dtD.Rows(pRow).Item("QtyBefore") = 0 + (dsData2.Tables(0).Rows(i).Item("Qty") * pQty2Base * -1)
                            dtD.Rows(pRow).Item("COGSBefore") = 0
                            dsTmp2 = clsSys.GET_LASTSTOCKMOVEMENT(dtD.Rows(pRow).Item("BranchID"), dtD.Rows(pRow).Item("ItemID"), False)
                            If dsTmp2.Tables(0).Rows.Count > 0 Then
                                dtD.Rows(pRow).Item("QtyLock") = dsTmp2.Tables(0).Rows(0).Item("QtyLock")
                                dtD.Rows(pRow).Item("QtyBefore") = dsTmp2.Tables(0).Rows(0).Item("QtyAfter") + (dsData2.Tables(0).Rows(i).Item("Qty") * pQty2Base * -1)
                                ' COGSBefore is the stored last cost, not the COGSAfter of the
                                ' sale row above.
                                dtD.Rows(pRow).Item("COGSBefore") = dsTmp2.Tables(0).Rows(0).Item("COGSAfter")
                            End If
                            dtD.Rows(pRow).Item("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * pQty2Base
                            dtD.Rows(pRow).Item("COGS") = dsData2.Tables(0).Rows(i).Item("COGS")
                            dtD.Rows(pRow).Item("QtyAfter") = dtD.Rows(pRow).Item("QtyBefore") + dtD.Rows(pRow).Item("Qty")
                            dtD.Rows(pRow).Item("COGSAfter") = dtD.Rows(pRow).Item("COGSBefore")
                            If dtD.Rows(pRow).Item("QtyAfter") <> 0 Then
                                ' Same weighted average as the sale row, here with a positive
                                ' quantity. With QtyBefore 3 at 100 and +2 at 90, the result is
                                ' (300 + 180) / 5 = 96.
                                dtD.Rows(pRow).Item("COGSAfter") = Round(((dtD.Rows(pRow).Item("QtyBefore") * dtD.Rows(pRow).Item("COGSBefore")) + (dtD.Rows(pRow).Item("Qty") * dtD.Rows(pRow).Item("COGS"))) / dtD.Rows(pRow).Item("QtyAfter"))
                            End If
                            dtD.Rows(pRow).Item("QtyAvailable") = dtD.Rows(pRow).Item("QtyAfter") - dtD.Rows(pRow).Item("QtyLock")
                            pRow += 1
                        End If
                    End If

                Next
            End If
            ' Component rows are appended to the same detail table as the sold lines, continuing
            ' from the current pRow.
            If dsData3.Tables(0).Rows.Count > 0 Then
                dtDSource = dsPost2.Tables(0)
                For i As Integer = 0 To dsData3.Tables(0).Rows.Count - 1
                    ' As with sold lines, a component whose item is not found is skipped.
                    dsTmp = clsMst.GET_ITEM(dsData3.Tables(0).Rows(i).Item("ItemIDSource"), "", "", "", "", "", "", "", "", "", "", "")
                    If dsTmp.Tables(0).Rows.Count > 0 Then
                        IsValid = True
                        dtDSource.Rows.Add()
                        dtDSource.Rows(pRow).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                        dtDSource.Rows(pRow).Item("TransactionDate") = clsSys.GET_DATESHIFT(pc_GetServerDateTime)
                        dtDSource.Rows(pRow).Item("TransactionDateTime") = pc_GetServerDateTime()
                        dtDSource.Rows(pRow).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                        dtDSource.Rows(pRow).Item("TransactionType") = "POS BOM"
                        dtDSource.Rows(pRow).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                        dtDSource.Rows(pRow).Item("BranchName") = U_strBranchName
                        dtDSource.Rows(pRow).Item("ItemID") = dsData3.Tables(0).Rows(i).Item("ItemIDSource")
                        dtDSource.Rows(pRow).Item("ItemName") = dsData3.Tables(0).Rows(i).Item("ItemNameSource")
                        ' Components carry no sales price; their value is only the cost set below.
                        dtDSource.Rows(pRow).Item("SalesPrice") = 0
                        dtDSource.Rows(pRow).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                        dtDSource.Rows(pRow).Item("Posted") = 1
                        dtDSource.Rows(pRow).Item("PostedUser") = G_strUserID
                        dtDSource.Rows(pRow).Item("PostedDateTime") = pc_GetServerDateTime()

                        dtDSource.Rows(pRow).Item("BOM") = 1 '= BOM Item
                        dtDSource.Rows(pRow).Item("QtyDoc") = dsData3.Tables(0).Rows(i).Item("Qty")
                        dtDSource.Rows(pRow).Item("UOMDoc") = dsData3.Tables(0).Rows(i).Item("UOM")
                        '=== Get UomFactor
                        pQty2Base = 1
                        dsTmp = clsMst.GET_ITEMUNIT(dtDSource.Rows(pRow).Item("ItemID"), dtDSource.Rows(pRow).Item("UOMDoc"), "")
                        If dsTmp.Tables(0).Rows.Count > 0 Then
                            pQty2Base = dsTmp.Tables(0).Rows(0).Item("Factor")
                        End If
                        '==============================
                        Dim U_dblCOGS As Double = 0
                        ' The component's cost is looked up for G_strBranchID, while the row's
                        ' BranchID comes from the POS header. A missing row or a null cost gives
                        ' 0.
                        dsTmp = clsMst.GET_ITEMDETAIL(dtDSource.Rows(pRow).Item("ItemID"), G_strBranchID, "", "", "", False)
                        If dsTmp.Tables(0).Rows.Count > 0 Then U_dblCOGS = pc_FixNull(dsTmp.Tables(0).Rows(0).Item("COGS"), 0)
                        dtDSource.Rows(pRow).Item("COGSDoc") = U_dblCOGS
                        dtDSource.Rows(pRow).Item("QtyLock") = 0
                        dtDSource.Rows(pRow).Item("QtyBefore") = 0
                        dtDSource.Rows(pRow).Item("COGSBefore") = 0
                        dsTmp2 = clsSys.GET_LASTSTOCKMOVEMENT(dtDSource.Rows(pRow).Item("BranchID"), dtDSource.Rows(pRow).Item("ItemID"), False)
                        If dsTmp2.Tables(0).Rows.Count > 0 Then
                            dtDSource.Rows(pRow).Item("QtyLock") = dsTmp2.Tables(0).Rows(0).Item("QtyLock")
                            dtDSource.Rows(pRow).Item("QtyBefore") = dsTmp2.Tables(0).Rows(0).Item("QtyAfter")
                            dtDSource.Rows(pRow).Item("COGSBefore") = dsTmp2.Tables(0).Rows(0).Item("COGSAfter")
                        End If
                        ' An earlier row of this batch for the same item and branch carries on from its result.
                        pc_CarryStockFromBatch(dtDSource, pRow)
                        ' Components leave stock in their own base units, scaled by their own unit
                        ' factor.
                        dtDSource.Rows(pRow).Item("Qty") = dsData3.Tables(0).Rows(i).Item("Qty") * pQty2Base * -1
                        dtDSource.Rows(pRow).Item("COGS") = U_dblCOGS
                        dtDSource.Rows(pRow).Item("QtyAfter") = dtDSource.Rows(pRow).Item("QtyBefore") + dtDSource.Rows(pRow).Item("Qty")
                        dtDSource.Rows(pRow).Item("COGSAfter") = dtDSource.Rows(pRow).Item("COGSBefore")
                        If dtDSource.Rows(pRow).Item("QtyAfter") <> 0 Then
                            ' Unlike the sold-line rows, this average is not rounded, so component
                            ' costs keep their fractions.
                            dtDSource.Rows(pRow).Item("COGSAfter") = ((dtDSource.Rows(pRow).Item("QtyBefore") * dtDSource.Rows(pRow).Item("COGSBefore")) + (dtDSource.Rows(pRow).Item("Qty") * dtDSource.Rows(pRow).Item("COGS"))) / dtDSource.Rows(pRow).Item("QtyAfter")
                        End If
                        dtDSource.Rows(pRow).Item("QtyAvailable") = dtDSource.Rows(pRow).Item("QtyAfter") - dtDSource.Rows(pRow).Item("QtyLock")
                        pRow += 1
                    End If
                Next
            End If
            '===================================================================================

            If Not IsValid Then dsPost.Tables(0).Clear()
        End If
        ' The return value is set to True on every path, whether or not any line was posted.
        IsTrans = True
        ' Local references are released before returning; the filled tables stay reachable through
        ' dsPost and dsPost2.
        clsMst = Nothing
        dsTmp = Nothing
        dsTmp2 = Nothing
        Return IsTrans
    End Function
#End Region

End Class
