''' <summary>
''' Shows the canvassing documents of one canvassing load and, on save, approves them and posts
''' their stock movements. A caller passes the load number and date through setFormDetail. Setting
''' the load number fires txtCanvasLoadNo_TextChanged, which fills dg1 with the load's canvassing
''' documents and dg3 with the load rows, and the current dg1 row drives the item lines shown in
''' dg2. On save, IsValid checks each document date against the chosen approval date. SaveData then
''' builds the update rows from the grids, ProcessPosted adds a transaction row and stock movement
''' rows for each document, and all four datasets go to UPDATE_CANVASAPPRV together.
''' </summary>
Public Class FrmTrn_CanvasApprovalDtl
    Private Sub InsertBlank()
        Try
            ' Defaults the approval date to the server's date rather than the local clock; IsValid
            ' compares every document date against this picker.
            dtpTrfRcvDate.Value = pc_GetServerDateTime().Date
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Both boxes are locked so the load cannot be changed here. Assigning txtCanvasLoadNo.Text
    ''' fires its TextChanged handler, so this call is what loads dg1 and dg3. Returns False only if
    ''' an assignment throws.
    ''' </summary>
    Public Function setFormDetail(ByVal pi_str As String, ByVal pi_dt As String) As Boolean
        Try
            txtCanvasLoadNo.Enabled = False
            txtCanvasLoadNo.Text = pi_str
            txtLoadDate.Enabled = False
            txtLoadDate.Text = pi_dt
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    Private Sub InsertGrid()
        Dim clsTrn As New clsTransaction
        Dim Ds As DataSet
        Dim i As Integer
        Try
            dg1.Rows.Clear()
            ' Every filter is left empty except the last argument, which carries the trimmed load
            ' number, so dg1 lists the documents of this load.
            Ds = clsTrn.GET_CANVAS1("", "", "", "", "", "", "", "", "", "", False, False, "", False, Trim(txtCanvasLoadNo.Text))
            Dim x = Ds.Tables(0)
            If x.Rows.Count > 0 Then
                For i = 0 To x.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(0, i).Value = False
                    dg1.Item(1, i).Value = Trim(x.Rows(i).Item("CanvassingNo"))
                    ' IsValid later parses this text back with CDate, so the column must keep a
                    ' date format CDate can read.
                    dg1.Item(2, i).Value = Format(x.Rows(i).Item("CanvassingDate"), "dd-MMM-yyyy")
                    dg1.Item(3, i).Value = Trim(x.Rows(i).Item("BranchIDSend")) & "- " & Trim(x.Rows(i).Item("BranchNameSend"))
                    dg1.Item(4, i).Value = Trim(x.Rows(i).Item("DeliveryBy"))
                    dg1.Item(5, i).Value = Trim(x.Rows(i).Item("VehicleNo"))
                    ' The amount is stored as display text, for example 1234567.6 shows as
                    ' "1,234,568", so it is not summed or compared anywhere.
                    dg1.Item(6, i).Value = Format(x.Rows(i).Item("Amount"), "#,##0")
                    dg1.Item(7, i).Value = Trim(x.Rows(i).Item("Remark"))

                Next
            End If
            x = Nothing
            'Pilih Detail
            dg1_CurrentCellChanged(dg1, Nothing)

            clsTrn = Nothing
            Ds = Nothing
        Catch ex As Exception
            MsgBox("Data Kosong")
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            Ds = Nothing
        End Try
    End Sub
    Private Sub InsertGridLoad()
        Dim clsTrn As New clsTransaction
        Dim Ds As DataSet
        Dim i As Integer
        Try
            dg3.Rows.Clear()
            ' Filters the load rows by the load number and the signed-in branch, so rows of other
            ' branches do not appear in dg3.
            Ds = clsTrn.GET_CANVASLOAD1(Trim(txtCanvasLoadNo.Text), "", "", G_strBranchID, False)
            Dim x = Ds.Tables(0)
            If x.Rows.Count > 0 Then
                For i = 0 To x.Rows.Count - 1
                    dg3.Rows.Add()
                    ' Column 0 holds the zero-based row index. Unlike dg1, the amount in column 5
                    ' stays a Double.
                    dg3.Item(0, i).Value = i
                    dg3.Item(1, i).Value = Format(x.Rows(i).Item("CanvassingLoadDate"), "dd-MMM-yyyy")
                    dg3.Item(2, i).Value = Trim(x.Rows(i).Item("BranchNameKirim"))
                    dg3.Item(3, i).Value = Trim(x.Rows(i).Item("DeliveryBy"))
                    dg3.Item(4, i).Value = Trim(x.Rows(i).Item("VehicleNo"))
                    dg3.Item(5, i).Value = CDbl(x.Rows(i).Item("Amount"))
                    dg3.Item(6, i).Value = Trim(x.Rows(i).Item("Remark"))
                Next
            End If
            x = Nothing
            'Pilih Detail
            dg3_CurrentCellChanged(dg3, Nothing)

            clsTrn = Nothing
            Ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            Ds = Nothing
        End Try
    End Sub
    Private Sub InsertGridDetail()
        Dim clsTrn As New clsTransaction
        Dim Ds As DataSet
        Dim StrID As String
        Dim i As Integer
        Try
            StrID = Trim(txtID.Text)
            dg2.Rows.Clear()
            ' With no document selected, dg2 is already cleared, so the grid shows empty rather
            ' than the previous document's items.
            If StrID = "" Then Exit Sub
            Ds = clsTrn.GET_CANVAS2(StrID, "")
            Dim x = Ds.Tables(0)
            If x.Rows.Count > 0 Then
                For i = 0 To x.Rows.Count - 1
                    dg2.Rows.Add()
                    ' Column 0 is left for the row number that dg2_RowPrePaint writes.
                    dg2.Item(1, i).Value = Trim(x.Rows(i).Item("ItemID"))
                    dg2.Item(2, i).Value = Trim(x.Rows(i).Item("ItemName"))
                    dg2.Item(3, i).Value = Format(x.Rows(i).Item("Qty"), "#,##0")
                    dg2.Item(4, i).Value = Trim(x.Rows(i).Item("UOM"))
                    dg2.Item(5, i).Value = Format(x.Rows(i).Item("COGS"), "#,##0")
                    dg2.Item(6, i).Value = Format(x.Rows(i).Item("SubTotal"), "#,##0")
                Next
            End If
            x = Nothing
            clsTrn = Nothing
            Ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            Ds = Nothing
        End Try
    End Sub
    Private Function IsValid() As Boolean
        Dim FuncNm As String = "Save Canvas Approval Transaction"
        Try
            Dim bolPosted As Boolean = False
            Dim bolValid As Boolean = True
            Dim i As Integer
            ' Every row is compared, because SaveData posts every row. Exit For leaves i on the first
            ' row dated after the approval date, so the message below names that row.
            For i = 0 To dg1.Rows.Count - 1
                    bolPosted = True
                    ' Only the date part of the picker is compared, so a document dated the same
                    ' day passes and one dated a day later fails.
                    If CDate(dg1.Item(2, i).Value) > dtpTrfRcvDate.Value.Date Then
                        bolValid = False
                        Exit For
                    End If

            Next
            If bolValid = False Then
                MsgBox("Receive Date is not Valid with Canvas Date in Canvas No : " & Trim(dg1.Item(1, i).Value), MsgBoxStyle.Information, FuncNm)
                dtpTrfRcvDate.Focus()
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        ' The function returns True when no row fails.
        Return True
    End Function

    ''' <summary>
    ''' dsPost and dsPost2 must arrive as empty templates whose first table has the columns written
    ''' here; SaveData supplies R_Transaction and R_StockMovement. Each incoming row adds one
    ''' transaction row, plus one stock movement row per item line with non-zero quantity.
    ''' </summary>
    Public Function ProcessPosted(ByVal pi_dsData As DataSet, ByRef dsPost As DataSet, ByRef dsPost2 As DataSet) As Boolean
        Dim clsTrn As New clsTransaction
        Dim clsSys As New clsSystem
        Dim clsimport As New clsMaster
        Dim dsPurchase As DataSet
        Dim dsCanvas As DataSet
        Dim dsItem As DataSet
        Dim dsLastStock As DataSet
        Dim Factor As Double
        Dim bolResult As Boolean = False

        ' An empty input adds nothing and still returns True.
        If pi_dsData.Tables(0).Rows.Count > 0 Then
            Dim i, j As Integer
            i = 0
            j = 0
            Dim k, l As Integer
            For k = 0 To pi_dsData.Tables(0).Rows.Count - 1
                ' Ambil Data Canvas Approval Detail 1
                dsPurchase = clsTrn.GET_CANVAS1("", "", "", "", pi_dsData.Tables(0).Rows(k)("CanvassingNo"), "", "", "", "", "", False, False, "", False, "")

                With dsPost.Tables(0)
                    .Rows.Add()
                    ' Rows are written by index i, which matches the row just added only because
                    ' the template starts empty. Only the first row returned for the canvassing
                    ' number is used; if none comes back, the exception reaches SaveData's handler
                    ' and nothing is saved.
                    .Rows(i)("TransactionNo") = dsPurchase.Tables(0).Rows(0)("CanvassingNo")
                    ' TransactionDate comes from GET_DATESHIFT applied to the server time, while
                    ' TransactionDateTime keeps the raw server time.
                    .Rows(i)("TransactionDate") = clsSys.GET_DATESHIFT(pc_GetServerDateTime)
                    .Rows(i)("TransactionDateTime") = pc_GetServerDateTime()
                    .Rows(i)("DocumentDate") = dsPurchase.Tables(0).Rows(0)("CanvassingDate")
                    .Rows(i)("TransactionType") = "CANVASAPPRV"
                    .Rows(i)("BranchID") = dsPurchase.Tables(0).Rows(0)("BranchIDSend")
                    .Rows(i)("BranchName") = dsPurchase.Tables(0).Rows(0)("BranchNameSend")

                    .Rows(i)("Remark") = dsPurchase.Tables(0).Rows(0)("Remark")
                    .Rows(i)("ApproveUser") = G_strUserID
                    .Rows(i)("ApproveDate") = pc_GetServerDateTime()
                    'Approve Date penerimaan canvas
                    i = i + 1

                End With
                ' Ambil Data Canvas Approval Detail 2
                dsCanvas = clsTrn.GET_CANVAS2(dsPurchase.Tables(0).Rows(0)("CanvassingNo"), "")
                If dsCanvas.Tables(0).Rows.Count > 0 Then
                    For l = 0 To dsCanvas.Tables(0).Rows.Count - 1
                        With dsPost2.Tables(0)
                            ' Zero-quantity lines are skipped, which also keeps the divisions by
                            ' Qty below from dividing by zero.
                            If dsCanvas.Tables(0).Rows(l)("Qty") <> 0 Then
                                .Rows.Add()
                                .Rows(j)("TransactionNo") = dsPurchase.Tables(0).Rows(0)("CanvassingNo")
                                .Rows(j)("TransactionDate") = clsSys.GET_DATESHIFT(pc_GetServerDateTime)
                                .Rows(j)("TransactionDateTime") = pc_GetServerDateTime()
                                .Rows(j)("DocumentDate") = dsPurchase.Tables(0).Rows(0)("CanvassingDate")
                                .Rows(j)("TransactionType") = "CANVASAPPRV"
                                .Rows(j)("BranchID") = dsPurchase.Tables(0).Rows(0)("BranchIDSend")
                                .Rows(j)("BranchName") = dsPurchase.Tables(0).Rows(0)("BranchNameSend")

                                .Rows(j)("ItemID") = dsCanvas.Tables(0).Rows(l)("ItemID")
                                .Rows(j)("ItemName") = dsCanvas.Tables(0).Rows(l)("ItemName")
                                'Find Selling Price (Publish)
                                .Rows(j)("SalesPrice") = 0
                                ' SalesPrice stays 0 when the item has no detail row for this
                                ' branch.
                                dsItem = clsimport.GET_ITEMDETAIL(.Rows(j)("ItemID"), .Rows(j)("BranchID"), "", "", "", False)
                                If dsItem.Tables(0).Rows.Count > 0 Then
                                    .Rows(j)("SalesPrice") = dsItem.Tables(0).Rows(0)("SellingPrice")
                                End If

                                .Rows(j)("Remark") = dsPurchase.Tables(0).Rows(0)("Remark")
                                .Rows(j)("Posted") = 1
                                .Rows(j)("PostedUser") = G_strUserID
                                .Rows(j)("PostedDateTime") = pc_GetServerDateTime()
                                'End Selling Price
                                .Rows(j)("BOM") = 0
                                .Rows(j)("QtyDoc") = dsCanvas.Tables(0).Rows(l)("Qty")
                                .Rows(j)("UOMDoc") = dsCanvas.Tables(0).Rows(l)("UOM")
                                'Find Factor
                                Factor = 1
                                ' The factor converts the document unit to the base unit and stays
                                ' 1 when no unit row matches.
                                dsItem = clsimport.GET_ITEMUNIT(.Rows(j)("ItemID"), .Rows(j)("UOMDoc"), "")
                                If dsItem.Tables(0).Rows.Count > 0 Then
                                    Factor = dsItem.Tables(0).Rows(0)("Factor")
                                End If
                                ' COGSDoc is the cost per document unit, SubTotal divided by Qty.
                                ' Math.Round defaults to round-half-to-even, so 2.5 becomes 2.
                                .Rows(j)("COGSDoc") = Math.Round(dsCanvas.Tables(0).Rows(l)("SubTotal") / dsCanvas.Tables(0).Rows(l)("Qty"))
                                ' End Find  Factor
                                .Rows(j)("QtyLock") = 0 : .Rows(j)("QtyBefore") = 0 : .Rows(j)("COGSBefore") = 0
                                ' With no earlier movement for this branch and item, the before
                                ' values stay at the zeros set just above.
                                dsLastStock = clsSys.GET_LASTSTOCKMOVEMENT(.Rows(j)("BranchID"), .Rows(j)("ItemID"), False)
                                If dsLastStock.Tables(0).Rows.Count > 0 Then
                                    .Rows(j)("QtyLock") = dsLastStock.Tables(0).Rows(0)("QtyLock")
                                    .Rows(j)("QtyBefore") = dsLastStock.Tables(0).Rows(0)("QtyAfter")
                                    .Rows(j)("COGSBefore") = dsLastStock.Tables(0).Rows(0)("COGSAfter")
                                End If
                                ' A row already built in this save for the same branch and item
                                ' carries the newer balance.
                                pc_CarryStockFromBatch(dsPost2.Tables(0), j)
                                ' Stock leaves the branch, so the quantity is negative and in base
                                ' units: 3 document units at factor 12 gives -36.
                                .Rows(j)("Qty") = -dsCanvas.Tables(0).Rows(l)("Qty") * Factor
                                .Rows(j)("COGS") = Math.Round((dsCanvas.Tables(0).Rows(l)("SubTotal") / dsCanvas.Tables(0).Rows(l)("Qty")) / Factor)
                                .Rows(j)("QtyAfter") = .Rows(j)("QtyBefore") + .Rows(j)("Qty")
                                .Rows(j)("COGSAfter") = .Rows(j)("COGSBefore")
                                ' Weighted average cost. With QtyBefore 10 at 100 and Qty -4 at
                                ' 125, QtyAfter is 6 and COGSAfter is (1000 - 500) / 6 = 83.33.
                                ' When QtyAfter is 0, COGSAfter keeps COGSBefore instead of
                                ' dividing by zero.
                                If .Rows(j)("QtyAfter") <> 0 Then .Rows(j)("COGSAfter") = ((.Rows(j)("QtyBefore") * .Rows(j)("COGSBefore")) + (.Rows(j)("Qty") * .Rows(j)("COGS"))) / .Rows(j)("QtyAfter")
                                .Rows(j)("QtyAvailable") = .Rows(j)("QtyAfter") - .Rows(j)("QtyLock")

                                ' j advances only for lines that were added, so it always points
                                ' one past the last stock row.
                                j = j + 1
                            End If
                        End With
                    Next
                End If

            Next
        End If
        ' The result is True whenever the loops finish; any failure surfaces as an exception to
        ' the caller instead.
        bolResult = True
        clsimport = Nothing
        dsItem = Nothing
        dsLastStock = Nothing
        Return bolResult
    End Function

    Private Function SaveData() As Boolean
        Dim clsTrn As New clsTransaction
        Dim dsData As DataSet
        Dim dsDataLoad As DataSet
        Dim dsPost As DataSet

        Dim g, i As Integer
        Dim dsPost2 As DataSet
        g = 0
        Dim bolResult As Boolean = False
        Try
            Me.Cursor = Cursors.WaitCursor

            dsData = pc_GetDSTemplate("T_Canvassing")
            dsDataLoad = pc_GetDSTemplate("T_CanvassingLoad")

            With dsData.Tables(0)
                ' g and i advance together, one header row per dg1 row, all stamped with the
                ' picked approval date and StsPosted 1.
                For i = 0 To dg1.Rows.Count - 1
                    .Rows.Add()
                    .Rows(g)("CanvassingNo") = Trim(dg1.Item(1, i).Value)
                    .Rows(g)("UpdateDate") = dtpTrfRcvDate.Value.Date
                    .Rows(g)("UpdateUser") = G_strUserNm
                    .Rows(g)("StsPosted") = 1
                    .Rows(g)("PostedUser") = G_strUserID
                    .Rows(g)("PostedDate") = pc_GetServerDateTime()
                    'Check Canvas Receive Detail
                    Dim DsReceiveDtl As DataSet = clsTrn.GET_CANVAS2(Trim(dg1.Item(1, i).Value), "")

                    With DsReceiveDtl.Tables(0)
                        If .Rows.Count = 0 Then
                            ' Stops the whole save before anything is sent when a document has no
                            ' item lines, because ProcessPosted would post no stock for it.
                            Throw New Exception("Incomplete data, please wait for data synchronization")
                        End If
                    End With
                    Dim pi_dsData1 As DataSet
                    'Get Slocd ID
                    Dim clsSloc As New clsMaster
                    ' The combo holds names, so the ID is looked up by name. If no sloc matches,
                    ' SlocID is left unset on that row.
                    pi_dsData1 = clsSloc.GET_SLOC("", cboSloc.Text)
                    If pi_dsData1.Tables(0).Rows.Count > 0 Then
                        .Rows(g)("SlocID") = pi_dsData1.Tables(0).Rows(0)("SlocID")
                    End If
                    g = g + 1
                Next
            End With
            With dsDataLoad.Tables(0)
                ' i is used directly as the row index here, which again relies on the template
                ' table starting empty.
                For i = 0 To dg3.RowCount - 1
                    .Rows.Add()
                    .Rows(i)("CanvassingLoadNo") = Trim(txtCanvasLoadNo.Text)
                    ' The row remark and the form remark are joined with a space and trimmed, so
                    ' "late" and "ok" give "late ok", and an empty row remark gives just "ok".
                    .Rows(i)("Remark") = Trim(Trim(dg3.Item(6, i).Value) & " " & Trim(txtRemark.Text))
                    .Rows(i)("PostedUser") = G_strUserID
                    .Rows(i)("PostedDate") = pc_GetServerDateTime()
                    .Rows(i)("UpdateUser") = G_strUserID
                    .Rows(i)("UpdateDate") = pc_GetServerDateTime()
                    ' Load rows get StsPosted 2, while the canvassing rows above get 1.
                    .Rows(i)("StsPosted") = 2
                Next

            End With

            dsPost = pc_GetDSTemplate("R_Transaction")
            dsPost2 = pc_GetDSTemplate("R_StockMovement")
            ' Must run after dsData is complete, because it reads each CanvassingNo from it to
            ' build the posting rows.
            ProcessPosted(dsData, dsPost, dsPost2)
            ' The outcome of this single call decides whether the save is reported as a success.
            bolResult = clsTrn.UPDATE_CANVASAPPRV(dsData, dsPost, dsPost2, dsDataLoad)

            clsTrn = Nothing
            dsData = Nothing


            ' The cursor is restored on both the normal path and the error path, so a failed save
            ' does not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsTrn = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
            bolResult = False
        End Try
        Return bolResult
    End Function
    Private Sub FrmTrn_CanvasApprovalDtl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsTrn As New clsTransaction

        Dim StrFormData As String = ""
        Try
            Me.lblMode.Text = "FORM MODE ADD NEW DATA"
            'FIll ComboBoxSloc
            Dim clsSloc As New clsMaster
            Dim dsData1 As DataSet
            ' Fills cboSloc with sloc names; SaveData looks the chosen name up again to get its
            ' SlocID.
            dsData1 = clsSloc.GET_SLOC("", "")
            With dsData1.Tables(0)
                If .Rows.Count > 0 Then
                    For i As Integer = 0 To .Rows.Count - 1
                        cboSloc.Items.Add(Trim(.Rows(i).Item("SlocName")))
                    Next
                End If
            End With
            ' Preselects the first sloc so SaveData always has a name to look up when at least one
            ' sloc exists.
            If cboSloc.Items.Count > 0 Then cboSloc.Text = cboSloc.Items.Item(0)
            InsertBlank()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            'Check Validasi Sebelum Save
            If IsValid() = True Then
                ' The form closes only after a successful save; on failure it stays open with its
                ' data so the user can retry.
                If SaveData() = True Then
                    MsgBox("Save Success", MsgBoxStyle.Information)
                    Me.Close()
                    Me.Dispose()
                Else
                    MsgBox("Save Fail", MsgBoxStyle.Information)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub dg1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        txtID.Text = ""
        ' On Error Resume Next means a failed read, such as having no current row, leaves txtID
        ' empty, and InsertGridDetail then just clears dg2.
        txtID.Text = Trim(CType(sender, DataGridView)("dg1_TransferNo", sender.CurrentRow.Index).Value)
        InsertGridDetail()
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Numbers rows from 1 in column 0 and writes the value only when it differs, so
            ' ordinary repaints do not keep setting the cell.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dtpTrfRcvDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpTrfRcvDate.KeyPress
    End Sub

    Private Sub txtReceiveBy_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' Character code 13 is the Enter key, which moves focus to dg1.
            If Asc(e.KeyChar) = 13 Then
                dg1.Focus()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtCanvasLoadNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCanvasLoadNo.TextChanged
        ' Runs on every change of the load number, including the assignment made in setFormDetail,
        ' and reloads both dg1 and dg3.
        InsertGrid()
        InsertGridLoad()
    End Sub

    Private Sub dg3_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles dg3.CurrentCellChanged
        On Error Resume Next
    End Sub
End Class
