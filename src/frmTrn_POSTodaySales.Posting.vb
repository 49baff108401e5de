' Turns one POS sales document into posting rows: a single header row in dsPost and one
' stock-movement row per sold item, BOM line or component in dsPost2. ProcessPosted reads the
' document header from dsData, its sold lines from dsData2 and its component lines from dsData3.
' It looks up branch, item, unit and cost data through clsMaster and clsSystem. For each row it
' converts the document quantity to the smallest unit, loads the item's last stored balance, then
' derives QtyAfter, an average COGSAfter and QtyAvailable. Both output tables are filled by
' position, so they are expected to be empty when the method is called.
Partial Public Class frmTrn_POSTodaySales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True once the document is processed. A document with no header row leaves both
    ''' output tables untouched and still returns True. Only the first table of dsPost and of
    ''' dsPost2 is filled, in place. Rows are addressed by index, Rows(0) and Rows(intRow), so each
    ''' table must start empty or existing rows would be overwritten.
    ''' </summary>
    Private Function ProcessPosted(ByVal dsData As DataSet, ByVal dsData2 As DataSet, ByVal dsData3 As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim clsSystem As New clsSystem
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Dim ds2 As DataSet                      'Stock Move
        Dim strBranchName As String = ""
        Dim i As Integer
        Dim intRow As Integer
        ' dblFactor and dblUnitCost are reset before each use, so a value from one line never
        ' carries into the next.
        Dim dblFactor As Double
        Dim blnHaveBOM As Boolean
        ' blnMain turns True once any line of dsData2 or dsData3 matches an item in the master. It
        ' decides at the end whether the header row is kept.
        Dim blnMain As Boolean
        Dim dblUnitCost As Double

        ProcessPosted = False

        blnHaveBOM = False
        blnMain = False

        'Get Sales Header

        If dsData.Tables(0).Rows.Count > 0 Then

            With dsPost.Tables(0)

                ' The branch name is looked up from the header's BranchID. If no branch row comes
                ' back, BranchName stays blank.
                ds = clsM.GET_BRANCH1(dsData.Tables(0).Rows(0).Item("BranchID"), "", "", "", "", "", "", "", False)
                If ds.Tables(0).Rows.Count > 0 Then
                    strBranchName = ds.Tables(0).Rows(0).Item("BranchName")
                End If

                .Rows.Add()
                .Rows(0).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                ' TransactionDate is GET_DATESHIFT applied to the server time, while
                ' TransactionDateTime keeps the raw server time. Each pc_GetServerDateTime call is
                ' separate, so the stored times can differ slightly between columns and rows.
                .Rows(0).Item("TransactionDate") = clsSystem.GET_DATESHIFT(pc_GetServerDateTime)
                .Rows(0).Item("TransactionDateTime") = pc_GetServerDateTime()
                .Rows(0).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                .Rows(0).Item("TransactionType") = "POS"
                .Rows(0).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                .Rows(0).Item("BranchName") = strBranchName
                .Rows(0).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                ' ApproveUser and ApproveDate record the user in G_strUserID and the server time
                ' at posting.
                .Rows(0).Item("ApproveUser") = G_strUserID
                .Rows(0).Item("ApproveDate") = pc_GetServerDateTime()

            End With

            'Sales Document Item

            intRow = 0

            ' Each sold line yields one stock row, plus a second row when its item is flagged BOM.
            ' intRow is the index of the next row to fill and equals the number of rows added so
            ' far.
            If dsData2.Tables(0).Rows.Count > 0 Then

                For i = 0 To dsData2.Tables(0).Rows.Count - 1

                    With dsPost2.Tables(0)

                        ' Lines whose ItemID is not in the item master are skipped: no row is
                        ' added and intRow does not move.
                        ds = clsM.GET_ITEM(dsData2.Tables(0).Rows(i).Item("ItemID"), "", "", "", "", "", "", "", "", "", "", "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            blnMain = True
                            ' BOM = 1 in the item master selects the extra "POS BOM" row below.
                            ' blnHaveBOM is reassigned for every matched line, so the flag from
                            ' one line never applies to the next.
                            blnHaveBOM = IIf(ds.Tables(0).Rows(0).Item("BOM") = 1, True, False)

                            'Main Item Stock
                            .Rows.Add()
                            .Rows(intRow).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                            .Rows(intRow).Item("TransactionDate") = clsSystem.GET_DATESHIFT(pc_GetServerDateTime)
                            .Rows(intRow).Item("TransactionDateTime") = pc_GetServerDateTime()
                            .Rows(intRow).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                            .Rows(intRow).Item("TransactionType") = "POS"
                            .Rows(intRow).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                            .Rows(intRow).Item("BranchName") = strBranchName
                            .Rows(intRow).Item("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                            .Rows(intRow).Item("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                            .Rows(intRow).Item("SalesPrice") = dsData2.Tables(0).Rows(i).Item("Price")
                            .Rows(intRow).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                            .Rows(intRow).Item("Posted") = 1
                            .Rows(intRow).Item("PostedUser") = G_strUserID
                            .Rows(intRow).Item("PostedDateTime") = pc_GetServerDateTime()
                            .Rows(intRow).Item("BOM") = 0

                            'Document Qty
                            .Rows(intRow).Item("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")

                            'Document UOM
                            .Rows(intRow).Item("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")

                            'Convert Document UOM to Smallest Unit
                            dblFactor = 1
                            ' The factor converts the document UOM to the smallest unit. With no
                            ' matching unit row it stays 1, so the quantity is posted as entered.
                            ' For example, 2 of a UOM with factor 12 gives Qty -24.
                            ds = clsM.GET_ITEMUNIT(.Rows(intRow).Item("ItemID"), .Rows(intRow).Item("UOMDoc"), "")
                            If ds.Tables(0).Rows.Count > 0 Then
                                dblFactor = ds.Tables(0).Rows(0).Item("Factor")
                            End If

                            .Rows(intRow).Item("COGSDoc") = dsData2.Tables(0).Rows(i).Item("COGS")

                            'Get Qty before transaction
                            '***************************************************************************************
                            .Rows(intRow).Item("QtyLock") = 0
                            ' These zero defaults stand when the branch has no earlier movement
                            ' for the item, so the sale starts from an empty balance.
                            .Rows(intRow).Item("QtyBefore") = 0
                            .Rows(intRow).Item("COGSBefore") = 0

                            ' The last stored movement for this branch and item supplies the
                            ' opening balance: its QtyAfter and COGSAfter become this row's
                            ' QtyBefore and COGSBefore.
                            ds2 = clsSystem.GET_LASTSTOCKMOVEMENT(.Rows(intRow).Item("BranchID"), .Rows(intRow).Item("ItemID"), False)
                            If ds2.Tables(0).Rows.Count > 0 Then
                                .Rows(intRow).Item("QtyLock") = ds2.Tables(0).Rows(0).Item("QtyLock")
                                .Rows(intRow).Item("QtyBefore") = ds2.Tables(0).Rows(0).Item("QtyAfter")
                                .Rows(intRow).Item("COGSBefore") = ds2.Tables(0).Rows(0).Item("COGSAfter")
                            End If
                            ' This runs after the stored balance is loaded and before Qty and
                            ' QtyAfter are derived, and it gets the table and this row's index.
                            ' Whatever it sets on the row therefore feeds the arithmetic below.
                            pc_CarryStockFromBatch(dsPost2.Tables(0), intRow)
                            '***************************************************************************************

                            .Rows(intRow).Item("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * dblFactor * (-1)
                            .Rows(intRow).Item("COGS") = dsData2.Tables(0).Rows(i).Item("COGS")
                            ' Qty is negative for a sale, so QtyAfter falls below QtyBefore.
                            .Rows(intRow).Item("QtyAfter") = .Rows(intRow).Item("QtyBefore") + .Rows(intRow).Item("Qty")
                            .Rows(intRow).Item("COGSAfter") = .Rows(intRow).Item("COGSBefore")

                            ' COGSAfter is the weighted average (QtyBefore*COGSBefore + Qty*COGS)
                            ' / QtyAfter, rounded by Math.Round to a whole number, with ties going
                            ' to the even value. For example, 10 units at 5000 with a sale of -2
                            ' at 4800 gives (50000 - 9600) / 8 = 5050. The QtyAfter <> 0 test
                            ' avoids dividing by zero; when stock reaches exactly zero, COGSAfter
                            ' keeps COGSBefore.
                            If .Rows(intRow).Item("QtyAfter") <> 0 Then
                                .Rows(intRow).Item("COGSAfter") = Math.Round(((.Rows(intRow).Item("QtyBefore") * .Rows(intRow).Item("COGSBefore")) + (.Rows(intRow).Item("Qty") * .Rows(intRow).Item("COGS"))) / .Rows(intRow).Item("QtyAfter"))
                            End If

                            ' QtyAvailable is the closing balance less the quantity locked on the
                            ' last stored movement.
                            .Rows(intRow).Item("QtyAvailable") = .Rows(intRow).Item("QtyAfter") - .Rows(intRow).Item("QtyLock")
                            ' intRow advances only after a row is filled, ready for the BOM row or
                            ' the next line.
                            intRow = intRow + 1
                            If blnHaveBOM = True Then

                                'BOM Sub Items Stock
                                .Rows.Add()
                                ' The BOM row repeats the sold line's ItemID, name and price but
                                ' is typed "POS BOM", and its BOM column is still set to 0.
                                .Rows(intRow).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                                ' TransactionDate here uses GET_DATESHIFT as on the main row, so
                                ' the two rows of one item carry the same date.
                                .Rows(intRow).Item("TransactionDate") = clsSystem.GET_DATESHIFT(pc_GetServerDateTime)
                                .Rows(intRow).Item("TransactionDateTime") = pc_GetServerDateTime()
                                .Rows(intRow).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                                .Rows(intRow).Item("TransactionType") = "POS BOM"
                                .Rows(intRow).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                                .Rows(intRow).Item("BranchName") = strBranchName
                                .Rows(intRow).Item("ItemID") = dsData2.Tables(0).Rows(i).Item("ItemID")
                                .Rows(intRow).Item("ItemName") = dsData2.Tables(0).Rows(i).Item("ItemName")
                                .Rows(intRow).Item("SalesPrice") = dsData2.Tables(0).Rows(i).Item("Price")
                                .Rows(intRow).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                                .Rows(intRow).Item("Posted") = 1
                                .Rows(intRow).Item("PostedUser") = G_strUserID
                                .Rows(intRow).Item("PostedDateTime") = pc_GetServerDateTime()
                                .Rows(intRow).Item("BOM") = 0

                                'Document Qty
                                .Rows(intRow).Item("QtyDoc") = dsData2.Tables(0).Rows(i).Item("Qty")

                                'Document UOM
                                .Rows(intRow).Item("UOMDoc") = dsData2.Tables(0).Rows(i).Item("UOM")

                                'Convert Document UOM to Smallest Unit
                                dblFactor = 1
                                ds = clsM.GET_ITEMUNIT(.Rows(intRow).Item("ItemID"), .Rows(intRow).Item("UOMDoc"), "")
                                If ds.Tables(0).Rows.Count > 0 Then
                                    dblFactor = ds.Tables(0).Rows(0).Item("Factor")
                                End If

                                .Rows(intRow).Item("COGSDoc") = dsData2.Tables(0).Rows(i).Item("COGS")

                                'Get Qty before transaction
                                '***************************************************************************************
                                .Rows(intRow).Item("QtyLock") = 0
                                ' QtyBefore here is the opening balance minus the converted sold
                                ' quantity, and Qty below adds the same amount back, so QtyAfter
                                ' ends equal to the opening balance. For example, with a last
                                ' QtyAfter of 50 and 2 units at factor 12: QtyBefore is 26, Qty is
                                ' +24 and QtyAfter is 50.
                                .Rows(intRow).Item("QtyBefore") = 0 + (dsData2.Tables(0).Rows(i).Item("Qty") * dblFactor * (-1))
                                .Rows(intRow).Item("COGSBefore") = 0

                                ' The stored balance for the same branch and item is read again.
                                ' With no earlier movement, QtyBefore keeps the negative sold
                                ' quantity set above.
                                ds2 = clsSystem.GET_LASTSTOCKMOVEMENT(.Rows(intRow).Item("BranchID"), .Rows(intRow).Item("ItemID"), False)
                                If ds2.Tables(0).Rows.Count > 0 Then
                                    .Rows(intRow).Item("QtyLock") = ds2.Tables(0).Rows(0).Item("QtyLock")
                                    .Rows(intRow).Item("QtyBefore") = ds2.Tables(0).Rows(0).Item("QtyAfter") + (dsData2.Tables(0).Rows(i).Item("Qty") * dblFactor * (-1))
                                    .Rows(intRow).Item("COGSBefore") = ds2.Tables(0).Rows(0).Item("COGSAfter")
                                End If
                                '***************************************************************************************

                                .Rows(intRow).Item("Qty") = dsData2.Tables(0).Rows(i).Item("Qty") * dblFactor
                                .Rows(intRow).Item("COGS") = dsData2.Tables(0).Rows(i).Item("COGS")
                                .Rows(intRow).Item("QtyAfter") = .Rows(intRow).Item("QtyBefore") + .Rows(intRow).Item("Qty")
                                .Rows(intRow).Item("COGSAfter") = .Rows(intRow).Item("COGSBefore")

                                If .Rows(intRow).Item("QtyAfter") <> 0 Then
                                    ' This applies the same rounded weighted average as the main
                                    ' row to this row's QtyBefore, Qty and COGS.
                                    .Rows(intRow).Item("COGSAfter") = Math.Round(((.Rows(intRow).Item("QtyBefore") * .Rows(intRow).Item("COGSBefore")) + (.Rows(intRow).Item("Qty") * .Rows(intRow).Item("COGS"))) / .Rows(intRow).Item("QtyAfter"))
                                End If

                                .Rows(intRow).Item("QtyAvailable") = .Rows(intRow).Item("QtyAfter") - .Rows(intRow).Item("QtyLock")
                                intRow = intRow + 1

                            End If

                        End If

                    End With

                Next

            End If

            ' Component lines from dsData3 are appended after all sold-line rows and continue the
            ' same intRow. Each matched component adds one row that takes its stock out, typed
            ' "POS BOM" with BOM = 1.
            If dsData3.Tables(0).Rows.Count > 0 Then

                For i = 0 To dsData3.Tables(0).Rows.Count - 1

                    With dsPost2.Tables(0)

                        ' Components are matched on ItemIDSource. An unknown component is skipped
                        ' without adding a row, and any matched one also sets blnMain.
                        ds = clsM.GET_ITEM(dsData3.Tables(0).Rows(i).Item("ItemIDSource"), "", "", "", "", "", "", "", "", "", "", "")
                        If ds.Tables(0).Rows.Count > 0 Then
                            blnMain = True

                            .Rows.Add()
                            .Rows(intRow).Item("TransactionNo") = dsData.Tables(0).Rows(0).Item("POSNo")
                            .Rows(intRow).Item("TransactionDate") = clsSystem.GET_DATESHIFT(pc_GetServerDateTime)
                            .Rows(intRow).Item("TransactionDateTime") = pc_GetServerDateTime()
                            .Rows(intRow).Item("DocumentDate") = dsData.Tables(0).Rows(0).Item("POSDate")
                            .Rows(intRow).Item("TransactionType") = "POS BOM"
                            .Rows(intRow).Item("BranchID") = dsData.Tables(0).Rows(0).Item("BranchId")
                            .Rows(intRow).Item("BranchName") = strBranchName
                            .Rows(intRow).Item("ItemID") = dsData3.Tables(0).Rows(i).Item("ItemIDSource")
                            .Rows(intRow).Item("ItemName") = dsData3.Tables(0).Rows(i).Item("ItemNameSource")
                            ' Components carry no sales price, and BOM = 1 marks them as component
                            ' movements.
                            .Rows(intRow).Item("SalesPrice") = 0
                            .Rows(intRow).Item("Remark") = dsData.Tables(0).Rows(0).Item("Remark")
                            .Rows(intRow).Item("Posted") = 1
                            .Rows(intRow).Item("PostedUser") = G_strUserID
                            .Rows(intRow).Item("PostedDateTime") = pc_GetServerDateTime()
                            .Rows(intRow).Item("BOM") = 1

                            'Document Qty
                            .Rows(intRow).Item("QtyDoc") = dsData3.Tables(0).Rows(i).Item("Qty")

                            'Document UOM
                            .Rows(intRow).Item("UOMDoc") = dsData3.Tables(0).Rows(i).Item("UOM")

                            'Convert Document UOM to Smallest Unit
                            dblFactor = 1
                            ds = clsM.GET_ITEMUNIT(.Rows(intRow).Item("ItemID"), .Rows(intRow).Item("UOMDoc"), "")
                            If ds.Tables(0).Rows.Count > 0 Then
                                dblFactor = ds.Tables(0).Rows(0).Item("Factor")
                            End If

                            dblUnitCost = 0
                            ' Unit cost comes from the item detail for G_strBranchID, while the
                            ' stock balance below is read for the document's BranchID. A missing
                            ' detail row or a null COGS gives a cost of 0.
                            ds = clsM.GET_ITEMDETAIL(.Rows(intRow).Item("ItemID"), G_strBranchID, "", "", "", False)
                            If ds.Tables(0).Rows.Count > 0 Then
                                dblUnitCost = pc_FixNull(ds.Tables(0).Rows(0).Item("COGS"), 0)
                            End If

                            'Get Qty before transaction
                            '***************************************************************************************
                            .Rows(intRow).Item("COGSDoc") = dblUnitCost
                            .Rows(intRow).Item("QtyLock") = 0
                            .Rows(intRow).Item("QtyBefore") = 0
                            .Rows(intRow).Item("COGSBefore") = 0

                            ds2 = clsSystem.GET_LASTSTOCKMOVEMENT(.Rows(intRow).Item("BranchID"), .Rows(intRow).Item("ItemID"), False)
                            If ds2.Tables(0).Rows.Count > 0 Then
                                .Rows(intRow).Item("QtyLock") = ds2.Tables(0).Rows(0).Item("QtyLock")
                                .Rows(intRow).Item("QtyBefore") = ds2.Tables(0).Rows(0).Item("QtyAfter")
                                .Rows(intRow).Item("COGSBefore") = ds2.Tables(0).Rows(0).Item("COGSAfter")
                            End If
                            pc_CarryStockFromBatch(dsPost2.Tables(0), intRow)
                            '***************************************************************************************

                            .Rows(intRow).Item("Qty") = dsData3.Tables(0).Rows(i).Item("Qty") * dblFactor * (-1)
                            ' COGS and COGSDoc both use the looked-up unit cost rather than a
                            ' value from the document line.
                            .Rows(intRow).Item("COGS") = dblUnitCost
                            .Rows(intRow).Item("QtyAfter") = .Rows(intRow).Item("QtyBefore") + .Rows(intRow).Item("Qty")
                            .Rows(intRow).Item("COGSAfter") = .Rows(intRow).Item("COGSBefore")

                            If .Rows(intRow).Item("QtyAfter") <> 0 Then
                                ' This average is left unrounded, unlike the rows above, so
                                ' COGSAfter may keep a fractional cost. When QtyAfter is 0 the
                                ' division is skipped, as in the other rows.
                                .Rows(intRow).Item("COGSAfter") = ((.Rows(intRow).Item("QtyBefore") * .Rows(intRow).Item("COGSBefore")) + (.Rows(intRow).Item("Qty") * .Rows(intRow).Item("COGS"))) / .Rows(intRow).Item("QtyAfter")
                            End If

                            .Rows(intRow).Item("QtyAvailable") = .Rows(intRow).Item("QtyAfter") - .Rows(intRow).Item("QtyLock")

                            intRow = intRow + 1

                        End If

                    End With

                Next

            End If

            If blnMain = False Then

                ' When no line in either list matched an item, the header row built above is
                ' removed, so nothing is posted for the document.
                dsPost.Tables(0).Clear()

            End If

        End If

        ' True is returned whenever execution reaches this point, whether or not any rows were
        ' produced. Exceptions raised by the lookups are not caught here and pass to the caller.
        ProcessPosted = True

        ' This drops the local references; ds and ds2 still point at whatever the last lookups
        ' returned.
        clsM = Nothing
        ds = Nothing
        ds2 = Nothing

    End Function

End Class
