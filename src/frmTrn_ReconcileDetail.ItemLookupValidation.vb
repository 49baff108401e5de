' Loads one reconcile transaction into the form and lets the user add items to it. InsertData
' reads the header and detail rows and copies the detail rows into the shared dsItemGrid table.
' InsertItemGrid then copies that table, filtered or not, into grid dg1, and InsertTotal sums it
' into the footer labels. Item entry runs from BrowseItem to GetItemInfo, which fills the entry
' fields from the item's last stock movement and calls InsertTotalDetail to work out the
' difference and subtotal. IsValidItem then blocks adding the same item twice.
Partial Public Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds dg1 from the first table of pi_dsData. pi_strSearch only decides whether to filter;
    ''' the filter text itself is always read from txtSearchItem.
    ''' </summary>
    Private Sub InsertItemGrid(ByVal pi_dsData As System.Data.DataSet, Optional ByVal pi_strSearch As String = "")
        Dim ds As New System.Data.DataSet
        Dim drc() As DataRow
        Try
            If pi_strSearch <> "" Then
                ' ItemId, ItemName and Category match as prefixes, and the three barcodes must
                ' match exactly. For a search of "AB", ItemId 'AB01' matches but Barcode1 'XAB'
                ' does not. Single quotes are doubled so the text stays one string literal in the
                ' DataTable expression, so O'Neil becomes O''Neil.
                drc = pi_dsData.Tables(0).Select("ItemId LIKE '" & Replace(Trim(Me.txtSearchItem.Text), "'", "''") & "%' OR ItemName LIKE '" & _
                                                Replace(Trim(Me.txtSearchItem.Text), "'", "''") & "%' OR Barcode1 = '" & _
                                                Replace(Trim(Me.txtSearchItem.Text), "'", "''") & "' OR Barcode2 = '" & _
                                                Replace(Trim(Me.txtSearchItem.Text), "'", "''") & "' OR Barcode3 = '" & _
                                                Replace(Trim(Me.txtSearchItem.Text), "'", "''") & "' OR Category LIKE '" & _
                                                Replace(Trim(Me.txtSearchItem.Text), "'", "''") & "%'")
            Else
                ' Select with no filter returns every row of the table.
                drc = pi_dsData.Tables(0).Select
            End If
            ' After the clear, grid row C is the row added for drc(C), so the Item(col, C) writes
            ' below land on that new row. Column 0 is left unset.
            Me.dg1.Rows.Clear()
            If drc.Length > 0 Then
                For C As Integer = 0 To drc.Length - 1
                    Me.dg1.Rows.Add()
                    Me.dg1.Item(1, C).Value = Trim(drc(C).Item("ItemID"))
                    Me.dg1.Item(2, C).Value = Trim(drc(C).Item("ItemName"))
                    Me.dg1.Item(3, C).Value = Trim(drc(C).Item("UOM"))
                    ' "#,##0" rounds to a whole number with thousands separators, so 1234.6 is
                    ' shown as "1,235".
                    Me.dg1.Item(4, C).Value = Format(CDbl(drc(C).Item("Qty")), "#,##0")
                    Me.dg1.Item(5, C).Value = Format(CDbl(drc(C).Item("COGS")), "#,##0")
                    Me.dg1.Item(6, C).Value = Format(CDbl(drc(C).Item("QtyAft")), "#,##0")
                    Me.dg1.Item(7, C).Value = Format(CDbl(drc(C).Item("COGSAft")), "#,##0")
                    Me.dg1.Item(8, C).Value = Format(CDbl(drc(C).Item("QtyDiff")), "#,##0")
                    Me.dg1.Item(9, C).Value = Format(drc(C).Item("SubTotal"), "#,##0")
                    Me.dg1.Item(10, C).Value = Trim(drc(C).Item("Category"))
                Next
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing when m_strReconcileNo is empty. Otherwise it loads the header fields first,
    ''' then the detail rows, then refreshes the grid and totals.
    ''' </summary>
    Private Sub InsertData()
        Dim ds As System.Data.DataSet
        Dim dt As System.Data.DataTable
        Dim dc As DataRow
        Dim oTrn As New clsTransaction
        Dim oMaster As clsMaster
        oMaster = New clsMaster
        Try
            If m_strReconcileNo = "" Then Exit Sub
            ds = oTrn.GET_RECONCILE1("", "", m_strReconcileNo, "", "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                ' A StsPosted value of 1 marks the transaction as posted.
                Me.chkPosted.Checked = IIf(dt.Rows(0).Item("StsPosted") = 1, True, False)
                ' When BLIND_SYSTEM is set to 1, the difference and total labels are shown only
                ' for posted transactions. In any other case their visibility is not changed here.
                If oMaster.GET_CONFIG_STR("BLIND_SYSTEM") <> "" Then
                    If oMaster.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                        Me.lblTotalDif.Visible = IIf(dt.Rows(0).Item("StsPosted") = 1, True, False)
                        Me.lblCapDiff.Visible = IIf(dt.Rows(0).Item("StsPosted") = 1, True, False)
                        Me.lblTotal.Visible = IIf(dt.Rows(0).Item("StsPosted") = 1, True, False)
                        Me.lblCapSubTotal.Visible = IIf(dt.Rows(0).Item("StsPosted") = 1, True, False)
                    End If
                End If
                Me.txtReconcileNo.Text = Trim(dt.Rows(0).Item("ReconcileNo"))
                Me.dtpReconcileDate.Value = dt.Rows(0).Item("ReconcileDate")
                Me.txtRemark.Text = Trim(dt.Rows(0).Item("Remark"))
                ' The audit labels are filled only when the user column is neither null nor blank.
                ' The date is shown like "05-Jan-2020 14:30".
                If Trim(pc_FixNull(dt.Rows(0).Item("EntryUser"), "")) <> "" Then Me.lblEntry.Text = "Entry By : " & Trim(dt.Rows(0).Item("EntryUser")) & ", " & Format((dt.Rows(0).Item("EntryDate")), "dd-MMM-yyyy HH:mm")
                If Trim(pc_FixNull(dt.Rows(0).Item("UpdateUser"), "")) <> "" Then Me.lblUpdate.Text = "Update By : " & Trim(dt.Rows(0).Item("UpdateUser")) & ", " & Format((dt.Rows(0).Item("UpdateDate")), "dd-MMM-yyyy HH:mm")
            End If
            dt = Nothing

            ' Detail column names differ from dsItemGrid: QtyAfter goes into QtyAft, COGSAfter
            ' into COGSAft and CategoryName into Category.
            ds = oTrn.GET_RECONCILE2(m_strReconcileNo, "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                For C As Integer = 0 To dt.Rows.Count - 1
                    ' Writing to Rows(C) right after Rows.Add() assumes dsItemGrid starts empty.
                    ' If it already held rows, index C would point at an older row.
                    dsItemGrid.Tables(0).Rows.Add()
                    dsItemGrid.Tables(0).Rows(C).Item("ItemID") = Trim(dt.Rows(C).Item("ItemID"))
                    dsItemGrid.Tables(0).Rows(C).Item("ItemName") = Trim(dt.Rows(C).Item("ItemName"))
                    dsItemGrid.Tables(0).Rows(C).Item("Barcode1") = Trim(pc_FixNull(dt.Rows(C).Item("Barcode1"), ""))
                    dsItemGrid.Tables(0).Rows(C).Item("Barcode2") = Trim(pc_FixNull(dt.Rows(C).Item("Barcode2"), ""))
                    dsItemGrid.Tables(0).Rows(C).Item("Barcode3") = Trim(pc_FixNull(dt.Rows(C).Item("Barcode3"), ""))

                    dsItemGrid.Tables(0).Rows(C).Item("UOM") = Trim(dt.Rows(C).Item("UOM"))
                    dsItemGrid.Tables(0).Rows(C).Item("Qty") = dt.Rows(C).Item("Qty")
                    dsItemGrid.Tables(0).Rows(C).Item("COGS") = dt.Rows(C).Item("COGS")
                    dsItemGrid.Tables(0).Rows(C).Item("QtyAft") = dt.Rows(C).Item("QtyAfter")
                    dsItemGrid.Tables(0).Rows(C).Item("COGSAft") = dt.Rows(C).Item("COGSAfter")
                    dsItemGrid.Tables(0).Rows(C).Item("QtyDiff") = dt.Rows(C).Item("QtyDiff")
                    dsItemGrid.Tables(0).Rows(C).Item("SubTotal") = dt.Rows(C).Item("SubTotal")
                    ' A null expiry date is stored as "1999-01-01" and a null category as "-", so
                    ' the later Trim and filter calls get a value.
                    dsItemGrid.Tables(0).Rows(C).Item("ExpireDate") = pc_FixNull(dt.Rows(C).Item("ExpireDate"), "1999-01-01")
                    dsItemGrid.Tables(0).Rows(C).Item("Category") = pc_FixNull(dt.Rows(C).Item("CategoryName"), "-")
                Next
            End If
            dt = Nothing
            ' Called without a search string, so all rows are shown.
            InsertItemGrid(dsItemGrid)
            InsertTotal()
            oTrn = Nothing
            ds = Nothing

        Catch ex As Exception
            oTrn = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the stock item search dialog. A non-empty chosen ID is copied to txtItemID and then
    ''' resolved by GetItemInfo.
    ''' </summary>
    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                If .SetFormSearchItem(0, "STOCK", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        Me.txtItemID.Text = .p_strID
                        GetItemInfo()
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Always clears the detail entry fields first. It returns False for a blank ID or an error,
    ''' and True otherwise, even when no item is found.
    ''' </summary>
    Private Function GetItemInfo()
        Dim ds As System.Data.DataSet
        Dim dt As System.Data.DataTable
        Dim dsS As System.Data.DataSet
        Dim oMater As New clsMaster
        Dim oSystem As New clsSystem
        Try
            InsertBlankDetail()
            If Trim(Me.txtItemID.Text) = "" Then
                Return False
            End If
            ' Only the first returned row is used. The trimmed txtItemID value is passed both
            ' first and as a later argument.
            ds = oMater.GET_ITEM_SEARCH(Trim(Me.txtItemID.Text), 1, 0, "", "", "", "STOCK", "", "", "", "", "", Trim(Me.txtItemID.Text), False, "", "", False, "")
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                Me.txtItemID.Text = Trim(dt.Rows(0).Item("ItemId"))
                Me.txtItemName.Text = Trim(dt.Rows(0).Item("ItemName"))
                ' The before, after and difference labels all show the item's base UOM.
                Me.lblUOM.Text = Trim(dt.Rows(0).Item("BaseUOM"))
                Me.lblUOMAft.Text = Me.lblUOM.Text
                Me.lblUOMDiff.Text = Me.lblUOM.Text
                ' The quantity and COGS stay 0 when the item has no stock movement.
                Me.txtQty.Text = 0
                Me.txtCOGS.Text = 0

                dsS = oSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(Me.txtItemID.Text), False)
                If dsS.Tables(0).Rows.Count > 0 Then
                    ' The quantity is formatted without separators, but COGS gets thousands
                    ' separators. InsertTotalDetail later parses both back with CDbl.
                    Me.txtQty.Text = Format(dsS.Tables(0).Rows(0).Item("QtyAvailable"), "#0")
                    Me.txtCOGS.Text = Format(dsS.Tables(0).Rows(0).Item("COGSAfter"), "#,##0")
                End If
                InsertTotalDetail()
            End If
            dt = Nothing
            Return True

        Catch ex As Exception
            oMater = Nothing
            oSystem = Nothing
            ds = Nothing
            dsS = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets COGS after equal to COGS, the difference to QtyAft minus Qty, and the subtotal to
    ''' QtyAft times COGSAft. For Qty 10, QtyAft 12 and COGS 1,500, that gives a difference of 2 and
    ''' a subtotal of 18,000. A blank or non-numeric field makes CDbl throw, which is reported in
    ''' the message box.
    ''' </summary>
    Private Sub InsertTotalDetail()
        Try
            Me.txtCOGSAft.Text = Format(CDbl((Me.txtCOGS.Text)), "#,##0")
            Me.txtQtyDiff.Text = Format(CDbl(Me.txtQtyAft.Text) - CDbl(Me.txtQty.Text), "#0")
            Me.txtSubTotal.Text = Format(CDbl(Me.txtQtyAft.Text) * CDbl(Me.txtCOGSAft.Text), "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Sums from dsItemGrid, not dg1, so a search filter on the grid does not change the totals.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dbAmt1 As Double
        Dim dbAmt2 As Double
        Try
            dbAmt1 = 0
            dbAmt2 = 0
            For C As Integer = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                dbAmt1 = dbAmt1 + dsItemGrid.Tables(0).Rows(C).Item("SubTotal")
                ' For rows of (SubTotal 18,000, QtyDiff 2, COGSAft 1,500) and (SubTotal 500,
                ' QtyDiff -1, COGSAft 100), the totals are 18,500 and 2,900.
                dbAmt2 = dbAmt2 + dsItemGrid.Tables(0).Rows(C).Item("QtyDiff") * dsItemGrid.Tables(0).Rows(C).Item("COGSAft")
            Next
            Me.lblCapSubTotal.Text = Format(dbAmt1, "#,##0")
            Me.lblCapDiff.Text = Format(dbAmt2, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Requires both an item ID and an item name. While m_FormModeItem is not Enum_Add the loop
    ''' finds no match, so an ID already in dsItemGrid passes.
    ''' </summary>
    Public Function IsValidItem() As Boolean
        Dim bFlag As Boolean = False
        Dim Caption As String = "Input Item"
        Try
            If Trim(Me.txtItemID.Text) = "" Or Trim(Me.txtItemName.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, Caption)
                Me.txtItemID.Focus()
                Return False
            End If

            If dsItemGrid.Tables(0).Rows.Count > 0 Then
                For C As Integer = 0 To dsItemGrid.Tables(0).Rows.Count - 1
                    If m_FormModeItem = FormModeEnum.Enum_Add Then
                        ' The IDs are compared after trimming. The first match stops the scan.
                        If Trim(dsItemGrid.Tables(0).Rows(C).Item("ItemID")) = Trim(Me.txtItemID.Text) Then
                            bFlag = True
                            Exit For
                        End If
                    End If
                Next
            End If
            If bFlag = True Then
                MsgBox("Item : " & Trim(Me.txtItemID.Text) & " - " & Trim(Me.txtItemName.Text) & " Duplicate Inputed", MsgBoxStyle.Information, "Duplicate Inputed")
                Me.txtItemID.Focus()
                Return False
            End If
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Passes only when txtID is not blank. If it is blank, the user is told and focus moves to the
    ''' grid.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim Caption As String = "Save Reconcile Transaction"
        Try
            If Trim(Me.txtID.Text) = "" Then
                MsgBox("Detail Transaction not found", MsgBoxStyle.Information, Caption)
                Me.dg1.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
        Return True
    End Function
End Class
