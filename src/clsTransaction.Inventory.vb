Partial Public Class clsTransaction

#Region "INVENTORY"

    ''' <summary>
    ''' Saves a new transfer send: one header row in T_Transfer and its item lines in
    ''' T_TransferDetail, sent as one clsSqlBatch. Only row 0 of the header table is read.
    ''' </summary>
    Public Function INSERT_TRANSFER(ByVal pi_dsData As DataSet, ByVal pi_dsDataDetail As DataSet) As Boolean
        Dim strSQL As String = ""
        Dim dtTemp As DataTable
        Dim i As Integer
        Dim b As New clsSqlBatch

        Try
            dtTemp = pi_dsData.Tables(0)
            If dtTemp.Rows.Count > 0 Then
                With dtTemp.Rows(0)
                    strSQL = "INSERT INTO T_Transfer(TransNo, TransDate, BranchIDKirim, BranchNameKirim, BranchIDTerima, BranchNameTerima, " & _
                            "PBNo, DeliveryBy, VehicleNo, Amount, Remark, StsPosted, StsApprove, StsCancel, EntryUser, EntryDate, SlocID) VALUES (" & _
                            b.P(.Item("TransNo")) & ", " & b.P(.Item("TransDate")) & ", " & _
                            b.P(.Item("BranchIDKirim")) & ", " & b.P(.Item("BranchNameKirim")) & ", " & _
                            b.P(.Item("BranchIDTerima")) & ", " & b.P(.Item("BranchNameTerima")) & ", " & _
                            b.P(.Item("PBNo")) & ", " & b.P(.Item("DeliveryBy")) & ", " & _
                            b.P(.Item("VehicleNo")) & ", " & b.P(.Item("Amount")) & ", " & _
                            b.P(.Item("Remark")) & ", " & b.P(.Item("StsPosted")) & ", 0, 0, " & _
                            b.P(.Item("EntryUser")) & ", " & b.P(.Item("EntryDate")) & ", " & _
                            b.P(.Item("SlocID")) & ")"
                End With
            End If
            ' A transfer made from an item request marks that request as transferred.
            If dtTemp.Rows.Count > 0 AndAlso Trim(pc_FixNull(dtTemp.Rows(0).Item("PBNo"), "")) <> "" Then
                strSQL = strSQL & SQL_DELI & " UPDATE T_PermintaanBarang SET StsTransfer=1, TransNo=" & b.P(dtTemp.Rows(0).Item("TransNo")) & _
                        " WHERE PBNo=" & b.P(dtTemp.Rows(0).Item("PBNo"))
            End If
            dtTemp = Nothing

            dtTemp = pi_dsDataDetail.Tables(0)
            For i = 0 To dtTemp.Rows.Count - 1
                strSQL = strSQL & IIf(strSQL = "", "", SQL_DELI) _
                        & " INSERT INTO T_TransferDetail(TransNo, ItemID, ItemName, UOM, Qty, COGS, SubTotal, ExpireDate) VALUES (" _
                        & b.P(dtTemp.Rows(i).Item("TransNo")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("ItemID")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("ItemName")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("UOM")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("Qty")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("COGS")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("SubTotal")) & ", " _
                        & b.P(dtTemp.Rows(i).Item("ExpireDate")) & ")"
            Next
            dtTemp = Nothing

            b.Add(strSQL)
            Return b.Exec()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Transfers sent from the current branch that the receiving branch has received, whose
    ''' lock at the sending branch has not been released yet (no UNLOCKTRFSEND movement).
    ''' </summary>
    Public Function GET_TRANSFER_RCV_NOTPOSTED() As DataSet
        Dim strSQL As String
        Dim b As New clsSqlBatch
        Try
            strSQL = "SELECT a.TransNo FROM T_Transfer a WHERE a.BranchIDKirim=" & b.P(G_strBranchID) & _
                     " AND a.StsPosted=1 AND a.TransTerimaDate IS NOT NULL" & _
                     " AND (SELECT COUNT(*) FROM R_StockMovement m WHERE m.TransactionNo=a.TransNo AND m.TransactionType='UNLOCKTRFSEND')=0"
            b.Add(strSQL)
            Return b.GetDS()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Average quantity sold a day (POS movements, in base units) of one item at one branch over
    ''' the last pi_intDays days up to the server date.
    ''' </summary>
    Public Function GET_ITEMAVGDAY(ByVal pi_strBranchID As String, ByVal pi_strItemID As String, ByVal pi_intDays As Integer) As Double
        Dim strSQL As String
        Dim ds As DataSet
        Dim b As New clsSqlBatch
        Try
            If pi_intDays <= 0 Then Return 0
            strSQL = "SELECT SUM(Qty) AS QtySold FROM R_StockMovement WHERE BranchID=" & b.P(pi_strBranchID) & _
                     " AND ItemID=" & b.P(pi_strItemID) & " AND TransactionType IN ('POS', 'POS BOM')" & _
                     " AND TransactionDate>" & b.P(DateAdd(DateInterval.Day, -pi_intDays, pc_GetServerDateTime.Date))
            b.Add(strSQL)
            ds = b.GetDS()
            If ds.Tables(0).Rows.Count = 0 Then Return 0
            ' Sales take stock out, so their quantities are negative.
            Return -CDbl(pc_FixNull(ds.Tables(0).Rows(0).Item("QtySold"), 0)) / pi_intDays
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Fills the R_Transaction template (dsPost, must be empty) and the R_StockMovement template
    ''' (dsPost2, must be empty) for one document, one movement per line of pi_dtDetail (columns
    ''' ItemID, ItemName, Qty, UOM, COGS in the document unit). pi_intSign is 1 for stock coming in
    ''' (the line cost is used) and -1 for stock going out (the current cost is kept). With
    ''' pi_blnLockOnly the quantity is only locked (a transfer waiting to be received).
    ''' </summary>
    Public Function FILL_STOCKPOST(ByVal pi_strTrnNo As String, ByVal pi_dtDocDate As Date, ByVal pi_strTrnType As String, _
                                   ByVal pi_strBranchID As String, ByVal pi_strBranchName As String, ByVal pi_strRemark As String, _
                                   ByVal pi_dtDetail As DataTable, ByVal pi_intSign As Integer, _
                                   ByVal dsPost As DataSet, ByVal dsPost2 As DataSet, _
                                   Optional ByVal pi_blnLockOnly As Boolean = False) As Boolean
        Dim clsSys As New clsSystem
        Dim clsMast As New clsMaster
        Dim dsTmp As DataSet
        Dim dblFactor As Double
        Dim dtNow As DateTime = pc_GetServerDateTime()
        Dim i As Integer

        Try
            ' A second call for the same document (Production: components out, product in) keeps
            ' the one transaction row and adds its movements after the first call's.
            With dsPost.Tables(0)
                If .Rows.Count = 0 Then .Rows.Add()
                .Rows(0).Item("TransactionNo") = pi_strTrnNo
                .Rows(0).Item("TransactionDate") = dtNow.Date
                .Rows(0).Item("TransactionDateTime") = dtNow
                .Rows(0).Item("DocumentDate") = pi_dtDocDate
                .Rows(0).Item("TransactionType") = pi_strTrnType
                .Rows(0).Item("BranchID") = pi_strBranchID
                .Rows(0).Item("BranchName") = pi_strBranchName
                .Rows(0).Item("Remark") = pi_strRemark
                .Rows(0).Item("ApproveUser") = G_strUserID
                .Rows(0).Item("ApproveDate") = dtNow
            End With

            With dsPost2.Tables(0)
                Dim intFirst As Integer = .Rows.Count
                For j As Integer = 0 To pi_dtDetail.Rows.Count - 1
                    .Rows.Add()
                    i = intFirst + j
                    .Rows(i).Item("TransactionNo") = pi_strTrnNo
                    .Rows(i).Item("TransactionDate") = dtNow.Date
                    .Rows(i).Item("TransactionDateTime") = dtNow
                    .Rows(i).Item("DocumentDate") = pi_dtDocDate
                    .Rows(i).Item("TransactionType") = pi_strTrnType
                    .Rows(i).Item("BranchID") = pi_strBranchID
                    .Rows(i).Item("BranchName") = pi_strBranchName
                    .Rows(i).Item("ItemID") = pi_dtDetail.Rows(j).Item("ItemID")
                    .Rows(i).Item("ItemName") = pi_dtDetail.Rows(j).Item("ItemName")
                    .Rows(i).Item("SalesPrice") = 0
                    dsTmp = clsMast.GET_ITEMDETAIL(.Rows(i).Item("ItemID"), pi_strBranchID, "", "", "", False)
                    If dsTmp.Tables(0).Rows.Count > 0 Then
                        .Rows(i).Item("SalesPrice") = pc_FixNull(dsTmp.Tables(0).Rows(0).Item("SellingPrice"), 0)
                    End If
                    .Rows(i).Item("Remark") = pi_strRemark
                    .Rows(i).Item("Posted") = 1
                    .Rows(i).Item("PostedUser") = G_strUserID
                    .Rows(i).Item("PostedDateTime") = dtNow
                    .Rows(i).Item("BOM") = 0
                    .Rows(i).Item("QtyDoc") = pi_dtDetail.Rows(j).Item("Qty")
                    .Rows(i).Item("UOMDoc") = pi_dtDetail.Rows(j).Item("UOM")
                    .Rows(i).Item("COGSDoc") = pi_dtDetail.Rows(j).Item("COGS")

                    ' A document unit with no unit row counts as the base unit.
                    dblFactor = 1
                    dsTmp = clsMast.GET_ITEMUNIT(.Rows(i).Item("ItemID"), .Rows(i).Item("UOMDoc"), "")
                    If dsTmp.Tables(0).Rows.Count > 0 Then
                        dblFactor = pc_FixNull(dsTmp.Tables(0).Rows(0).Item("Factor"), 1)
                    End If
                    If dblFactor = 0 Then dblFactor = 1

                    .Rows(i).Item("QtyLock") = 0
                    .Rows(i).Item("QtyBefore") = 0
                    .Rows(i).Item("COGSBefore") = 0
                    dsTmp = clsSys.GET_LASTSTOCKMOVEMENT(pi_strBranchID, .Rows(i).Item("ItemID"), False)
                    If dsTmp.Tables(0).Rows.Count > 0 Then
                        .Rows(i).Item("QtyLock") = pc_FixNull(dsTmp.Tables(0).Rows(0).Item("QtyLock"), 0)
                        .Rows(i).Item("QtyBefore") = pc_FixNull(dsTmp.Tables(0).Rows(0).Item("QtyAfter"), 0)
                        .Rows(i).Item("COGSBefore") = pc_FixNull(dsTmp.Tables(0).Rows(0).Item("COGSAfter"), 0)
                    End If

                    If pi_blnLockOnly Then
                        .Rows(i).Item("QtyLock") = .Rows(i).Item("QtyLock") + pi_dtDetail.Rows(j).Item("Qty") * dblFactor
                        .Rows(i).Item("Qty") = 0
                    Else
                        .Rows(i).Item("Qty") = pi_dtDetail.Rows(j).Item("Qty") * dblFactor * pi_intSign
                    End If
                    If pi_intSign > 0 Then
                        .Rows(i).Item("COGS") = pi_dtDetail.Rows(j).Item("COGS") / dblFactor
                    Else
                        .Rows(i).Item("COGS") = .Rows(i).Item("COGSBefore")
                    End If
                    .Rows(i).Item("QtyAfter") = .Rows(i).Item("QtyBefore") + .Rows(i).Item("Qty")
                    .Rows(i).Item("COGSAfter") = .Rows(i).Item("COGSBefore")
                    If .Rows(i).Item("QtyAfter") <> 0 Then
                        .Rows(i).Item("COGSAfter") = ((.Rows(i).Item("QtyBefore") * .Rows(i).Item("COGSBefore")) + (.Rows(i).Item("Qty") * .Rows(i).Item("COGS"))) / .Rows(i).Item("QtyAfter")
                    End If
                    .Rows(i).Item("QtyAvailable") = .Rows(i).Item("QtyAfter") - .Rows(i).Item("QtyLock")
                Next
            End With
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

End Class

''' <summary>
''' Column names of T_Reconcile that clsTransaction reads as FLD_T_RECON.x; each constant holds
''' the name it is called by.
''' </summary>
Public Class FLD_T_RECON
    Public Const ReconcileNo As String = "ReconcileNo"
    Public Const ReconcileDate As String = "ReconcileDate"
    Public Const BranchID As String = "BranchID"
    Public Const BranchName As String = "BranchName"
    Public Const Remark As String = "Remark"
    Public Const Total As String = "Total"
    Public Const StsPosted As String = "StsPosted"
    Public Const EntryUser As String = "EntryUser"
    Public Const EntryDate As String = "EntryDate"
    Public Const UpdateUser As String = "UpdateUser"
    Public Const UpdateDate As String = "UpdateDate"
    Public Const PostedUser As String = "PostedUser"
    Public Const PostedDate As String = "PostedDate"
    Public Const SlocID As String = "SlocID"
End Class

''' <summary>
''' Column names of T_ReconcileDetail that clsTransaction reads as FLD_T_RECON_DET.x.
''' </summary>
Public Class FLD_T_RECON_DET
    Public Const ReconcileNo As String = "ReconcileNo"
    Public Const ItemID As String = "ItemID"
    Public Const ItemName As String = "ItemName"
    Public Const UOM As String = "UOM"
    Public Const Qty As String = "Qty"
    Public Const COGS As String = "COGS"
    Public Const QtyAfter As String = "QtyAfter"
    Public Const COGSAfter As String = "COGSAfter"
    Public Const QtyDiff As String = "QtyDiff"
    Public Const SubTotal As String = "SubTotal"
End Class
