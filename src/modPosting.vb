''' <summary>
''' Posts stock movements that release locked stock for transfers, and builds bulk-import SQL from
''' object properties. The posting function reads pending transfer numbers and loads each transfer's
''' header and lines. It fills one stock movement template row per line from item, unit and
''' last-movement data, then inserts the filled template once per transfer. The import helpers turn
''' objects into a UNION ALL chain of SELECT rows and wrap it in an INSERT that left-joins the
''' target table to skip existing keys, executed in batches. Field names and value aliases come from
''' the same property walk with the same excluded names.
''' </summary>
Module modPosting

    ''' <summary>
    ''' Does nothing unless pi_blnLogin is True, and then returns False. Otherwise it returns the
    ''' result of the last INSERT_STOCKMOVEMENT call, so it reflects only the final pending
    ''' transfer, and it stays False when no pending transfer is found.
    ''' </summary>
    Function CheckAndProcessPostedUnLockTransfer(ByVal pi_blnLogin As Boolean) As Boolean
        Dim objTran As New clsTransaction
        Dim objSystem As New clsSystem
        Dim objMaster As New clsMaster
        CheckAndProcessPostedUnLockTransfer = False
        Dim dsTransfer As DataSet
        Dim dsTransfer2 As DataSet
        Dim dsItemDetail As DataSet
        Dim dsTransactionTemplate As DataSet
        Dim dsStockMovementTemplate As DataSet
        Dim dsLastStockMovement As DataSet
        Try
            If pi_blnLogin = True Then
                Dim dsTransferRcvNotPosted As DataSet = objTran.GET_TRANSFER_RCV_NOTPOSTED()
                If dsTransferRcvNotPosted.Tables(0).Rows.Count > 0 Then
                    For i As Integer = 0 To dsTransferRcvNotPosted.Tables(0).Rows.Count - 1
                        Dim i_strTransferNo As String = dsTransferRcvNotPosted.Tables(0).Rows(i)("TransNo")
                        'Get data transfer
                        dsTransfer = objTran.GET_TRANSFER1("", "", "", "", i_strTransferNo, "", "", "", "", "", False, False, "", False, False)
                        dsTransfer2 = objTran.GET_TRANSFER2(i_strTransferNo, "")
                        dsTransactionTemplate = modProcess.pc_GetDSTemplate("R_Transaction")
                        'NOTE : Stock movement
                        dsStockMovementTemplate = modProcess.pc_GetDSTemplate("R_StockMovement")
                        If dsTransfer.Tables(0).Rows.Count > 0 Then
                            If dsTransfer2.Tables(0).Rows.Count > 0 Then
                                For j As Integer = 0 To dsTransfer2.Tables(0).Rows.Count - 1
                                    Dim dtStockMovement As DataTable = dsStockMovementTemplate.Tables(0)
                                    ' Rows(j) addresses the row just added only while the template
                                    ' table starts with no rows, which the template fetch for each
                                    ' transfer is relied on to give.
                                    dtStockMovement.Rows.Add()
                                    dtStockMovement.Rows(j)("TransactionNo") = dsTransfer.Tables(0).Rows(0)("TransNo")
                                    dtStockMovement.Rows(j)("TransactionDate") = modProcess.pc_GetServerDateTime.Date
                                    dtStockMovement.Rows(j)("TransactionDateTime") = modProcess.pc_GetServerDateTime
                                    dtStockMovement.Rows(j)("DocumentDate") = dsTransfer.Tables(0).Rows(0)("TransDate")
                                    dtStockMovement.Rows(j)("TransactionType") = "UNLOCKTRFSEND"
                                    ' Every line is booked against the branch in the header's
                                    ' BranchIDKirim column, under the fixed type UNLOCKTRFSEND.
                                    dtStockMovement.Rows(j)("BranchID") = dsTransfer.Tables(0).Rows(0)("BranchIDKirim")
                                    dtStockMovement.Rows(j)("BranchName") = dsTransfer.Tables(0).Rows(0)("BranchNameKirim")
                                    dtStockMovement.Rows(j)("ItemID") = dsTransfer2.Tables(0).Rows(j)("ItemID")
                                    dtStockMovement.Rows(j)("ItemName") = dsTransfer2.Tables(0).Rows(j)("ItemName")
                                    dtStockMovement.Rows(j)("SalesPrice") = 0
                                    ' SalesPrice keeps the 0 set above when the item has no detail
                                    ' row for this branch.
                                    dsItemDetail = objMaster.GET_ITEMDETAIL(dtStockMovement.Rows(j)("ItemID"), dtStockMovement.Rows(j)("BranchID"), "", "", "", False)
                                    If dsItemDetail.Tables(0).Rows.Count > 0 Then
                                        dtStockMovement.Rows(j)("SalesPrice") = dsItemDetail.Tables(0).Rows(0)("SellingPrice")
                                    End If
                                    dtStockMovement.Rows(j)("Remark") = dsTransfer.Tables(0).Rows(0)("Remark")
                                    dtStockMovement.Rows(j)("Posted") = 1
                                    dtStockMovement.Rows(j)("PostedUser") = G_strUserID
                                    dtStockMovement.Rows(j)("PostedDateTime") = modProcess.pc_GetServerDateTime
                                    dtStockMovement.Rows(j)("BOM") = 0
                                    dtStockMovement.Rows(j)("QtyDoc") = dsTransfer2.Tables(0).Rows(j)("Qty")
                                    dtStockMovement.Rows(j)("UOMDoc") = dsTransfer2.Tables(0).Rows(j)("UOM")
                                    ' The factor converts document units to base units. It stays 1
                                    ' when no unit row matches, so the quantity is then taken as
                                    ' already in base units.
                                    Dim decFactorDoc As Double = 1
                                    dsItemDetail = objMaster.GET_ITEMUNIT(dtStockMovement.Rows(j)("ItemID"), dtStockMovement.Rows(j)("UOMDoc"), "")
                                    If dsItemDetail.Tables(0).Rows.Count > 0 Then
                                        decFactorDoc = dsItemDetail.Tables(0).Rows(0)("Factor")
                                    End If
                                    dtStockMovement.Rows(j)("COGSDoc") = dsTransfer2.Tables(0).Rows(j)("COGS")
                                    dtStockMovement.Rows(j)("QtyLock") = 0
                                    dtStockMovement.Rows(j)("QtyBefore") = 0
                                    dtStockMovement.Rows(j)("COGSBefore") = 0
                                    ' With no previous movement, QtyLock, QtyBefore and COGSBefore
                                    ' stay 0, so the lock is not reduced and the row starts from
                                    ' empty stock.
                                    dsLastStockMovement = objSystem.GET_LASTSTOCKMOVEMENT(dtStockMovement.Rows(j)("BranchID"), dtStockMovement.Rows(j)("ItemID"), False)
                                    If dsLastStockMovement.Tables(0).Rows.Count > 0 Then
                                        ' Subtracts the base-unit quantity from the last running
                                        ' lock, releasing what this transfer held locked at the
                                        ' sending branch.
                                        dtStockMovement.Rows(j)("QtyLock") = dsLastStockMovement.Tables(0).Rows(0)("QtyLock") - dsTransfer2.Tables(0).Rows(j)("Qty") * decFactorDoc
                                        dtStockMovement.Rows(j)("QtyBefore") = dsLastStockMovement.Tables(0).Rows(0)("QtyAfter")
                                        dtStockMovement.Rows(j)("COGSBefore") = dsLastStockMovement.Tables(0).Rows(0)("COGSAfter")
                                    End If
                                    ' A cancelled transfer (StsCancel = 1) still releases the lock
                                    ' computed above but moves no stock. Otherwise stock leaves
                                    ' the branch as a negative base-unit quantity, e.g. Qty 2 with
                                    ' factor 12 gives -24.
                                    If dsTransfer.Tables(0).Rows(0)("StsCancel") = 1 Then
                                        dtStockMovement.Rows(j)("Qty") = 0
                                    Else
                                        dtStockMovement.Rows(j)("Qty") = dsTransfer2.Tables(0).Rows(j)("Qty") * decFactorDoc * -1
                                    End If
                                    dtStockMovement.Rows(j)("COGS") = dtStockMovement.Rows(j)("COGSBefore")
                                    dtStockMovement.Rows(j)("QtyAfter") = dtStockMovement.Rows(j)("QtyBefore") + dtStockMovement.Rows(j)("Qty")
                                    dtStockMovement.Rows(j)("COGSAfter") = dtStockMovement.Rows(j)("COGSBefore")
                                    If dtStockMovement.Rows(j)("QtyAfter") <> 0 Then
                                        ' Weighted average of the old stock and this movement.
                                        ' Since COGS equals COGSBefore, the result is COGSBefore,
                                        ' e.g. 50 units at 10 minus 24 gives (500 - 240) / 26 =
                                        ' 10. The zero check avoids dividing by zero and leaves
                                        ' COGSAfter at COGSBefore.
                                        dtStockMovement.Rows(j)("COGSAfter") = (dtStockMovement.Rows(j)("QtyBefore") * dtStockMovement.Rows(j)("COGSBefore") + dtStockMovement.Rows(j)("Qty") * dtStockMovement.Rows(j)("COGS")) / dtStockMovement.Rows(j)("QtyAfter")
                                    End If
                                    ' Available stock is on-hand minus still-locked quantity, e.g.
                                    ' QtyAfter 26 with QtyLock 6 gives 20.
                                    dtStockMovement.Rows(j)("QtyAvailable") = dtStockMovement.Rows(j)("QtyAfter") - dtStockMovement.Rows(j)("QtyLock")
                                    ' Clears only the local variable; the filled row stays in the
                                    ' template table that is inserted below.
                                    dtStockMovement = Nothing
                                Next
                            End If
                        End If
                        ' Runs for every pending transfer, even when its header or lines are
                        ' empty, and overwrites the function result each time.
                        CheckAndProcessPostedUnLockTransfer = objSystem.INSERT_STOCKMOVEMENT(dsTransactionTemplate, dsStockMovementTemplate)
                    Next
                End If
            End If
            objTran = Nothing
            dsTransfer = Nothing
            dsTransfer2 = Nothing
            objSystem = Nothing
            objMaster = Nothing
            dsItemDetail = Nothing
            dsLastStockMovement = Nothing
            dsTransactionTemplate = Nothing
            dsStockMovementTemplate = Nothing
        Catch ex As Exception
            objTran = Nothing
            dsTransfer = Nothing
            dsTransfer2 = Nothing
            objSystem = Nothing
            objMaster = Nothing
            dsItemDetail = Nothing
            dsLastStockMovement = Nothing
            dsTransactionTemplate = Nothing
            dsStockMovementTemplate = Nothing
            ' On any error the message is shown, and the function returns False.
            CheckAndProcessPostedUnLockTransfer = False
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try
    End Function

    ''' <summary>
    ''' Builds an INSERT that copies only rows whose key is not yet in the table. With tableName
    ''' "Item" and pkField "Code" it ends in "LEFT JOIN Item b ON a.Code = b.Code WHERE b.Code IS
    ''' NULL". When pkField2 is given, it is added to the join to match a two-column key. The a.*
    ''' select relies on the subquery columns coming in the same order as the field list.
    ''' </summary>
    Public Function imex_InsertCheckJoin(tableName As String, obj As Object, sql1 As String, pkField As String, Optional pkField2 As String = "") As Object
        Return " INSERT INTO " & tableName & " (" & imex_SQLFields(obj) & ")" &
               " SELECT a.* FROM ( " & sql1 & " ) a" &
               " LEFT JOIN " & tableName & " b ON a." & pkField & " = b." & pkField & IIf(pkField2 = "", "", " AND a." & pkField2 & " = b." & pkField2) &
               " WHERE b." & pkField & " IS NULL "

    End Function

    ''' <summary>
    ''' Joins readable property names with commas, skipping the seven names listed below. This
    ''' exclusion list must match the one in imex_SQLValues, or the INSERT column list and the
    ''' SELECT values no longer line up.
    ''' </summary>
    Private Function imex_SQLFields(ByRef obj As Object) As String
        imex_SQLFields = ""
        For Each p As System.Reflection.PropertyInfo In obj.GetType.GetProperties
            If p.CanRead = True Then
                If p.Name <> "EntityKey" And
                    p.Name <> "ID" And
                    p.Name <> "IDDetail" And
                    p.Name <> "ExportedFileNo" And
                     p.Name <> "ExportedFileNo2" And
                    p.Name <> "ExportedRcvFileNo" And p.Name <> "UploadDateTime" Then
                    imex_SQLFields = imex_SQLFields & IIf(imex_SQLFields = "", "", ",") & p.Name
                End If
            End If
        Next
    End Function

    Public Function imex_ImportMaster(ByRef arr As Object, tableName As String, pkField As String, Optional pkField2 As String = "") As Boolean
        Dim sql1 As String = ""
        Dim sql2 As String = ""
        Dim i As Integer = 0
        For Each obj As Object In arr
            ' The check runs before an object is added, so a batch is flushed once it holds 101
            ' objects. For example, 250 objects run as 101, 101, then 48 in the final statement.
            If i > 100 Then
                ' Column names always come from arr(0), so every element is expected to expose the
                ' same properties.
                sql2 = imex_InsertCheckJoin(tableName, arr(0), sql1, pkField, pkField2)
                da_ExecSQL(sql2)
                sql1 = ""
                sql2 = ""
                i = 0
            End If
            sql1 = imex_UnionValues(sql1, obj)
            i += 1
        Next
        sql2 = imex_InsertCheckJoin(tableName, arr(0), sql1, pkField, pkField2)
        ' Errors in the final batch return False. Errors in earlier
        ' batches are not caught here.
        Try
            da_ExecSQL(sql2)
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Chains one SELECT per object. The first call on an empty sql1 gives " SELECT ...", and later
    ''' calls append " UNION ALL SELECT ...".
    ''' </summary>
    Public Function imex_UnionValues(sql1 As String, ByRef obj As Object) As Object
        Return sql1 & IIf(sql1 = "", "", " UNION ALL") &
               " SELECT " & imex_SQLValues(obj)
    End Function

    Private Function imex_SQLValues(ByRef obj As Object) As String
        imex_SQLValues = ""
        Dim sql1 As String
        For Each p As System.Reflection.PropertyInfo In obj.GetType.GetProperties
            If p.CanRead = True Then
                If p.Name <> "EntityKey" And
                    p.Name <> "ID" And
                    p.Name <> "IDDetail" And
                    p.Name <> "ExportedFileNo" And
                     p.Name <> "ExportedFileNo2" And
                    p.Name <> "ExportedRcvFileNo" And p.Name <> "UploadDateTime" Then
                    ' Each value is passed through pc_StrToSQL and followed by its property name
                    ' as the column alias. A Nothing result is written as NULL so the SELECT still
                    ' has a column in that position.
                    sql1 = pc_StrToSQL(p.GetValue(obj, Nothing))
                    If IsNothing(sql1) = True Then
                        sql1 = "NULL"
                    End If
                    imex_SQLValues = imex_SQLValues & IIf(imex_SQLValues = "", "", ",") & sql1 & " " & p.Name
                End If
            End If
        Next
    End Function

End Module
