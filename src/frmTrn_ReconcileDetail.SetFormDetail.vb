' Prepares the reconcile detail form for add, edit or view. SetFormDetail stores the mode and
' options in form fields and applies the BLIND_SYSTEM setting to grid columns, labels and the save
' button. It then fills the storage location list and rebuilds the in-memory item table
' dsItemGrid. In add mode it can prefill rows from all stock items (InsertGrid) or from
' fast-moving items (InsertGridFastMoving). Both fill methods write to dsItemGrid's columns by
' name, so the table must exist with all fourteen columns before either runs. Each method shows
' its own errors in a message box, and SetFormDetail returns False when a step threw.
Imports System.Data.SqlClient
Partial Public Class frmTrn_ReconcileDetail
    Inherits System.Windows.Forms.Form

#Region "Function"
    ''' <summary>
    ''' Returns True when every setup step finished. pi_dblMaxItem replaces m_dblMaxItem only when
    ''' positive, so passing 0 keeps whatever value the field already held.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
    Optional ByVal pi_strReconcileNo As String = "", _
    Optional ByVal pi_strFormName As String = "", _
    Optional ByVal pi_blnAllItem As Boolean = False, _
    Optional ByVal pi_blnFastMoving As Boolean = False, _
    Optional ByVal pi_blnFastMoving2 As Boolean = False, _
    Optional ByVal pi_dblMaxItem As Double = 0 _
    ) As Boolean


        Dim I As Integer
        Dim dsTemp As DataSet
        Dim objMaster As clsMaster

        Dim dt As DataTable
        Try
            m_FormMode = pi_FormMode
            m_strReconcileNo = pi_strReconcileNo
            m_strFormName = pi_strFormName
            m_blnAllItem = pi_blnAllItem
            m_blnFastMoving = pi_blnFastMoving
            m_blnUpdate = False
            m_blnFastMoving2 = pi_blnFastMoving2
            If pi_dblMaxItem > 0 Then
                m_dblMaxItem = pi_dblMaxItem
            End If

            ' The second fast-moving variant locks the date to the day before the server date,
            ' with the time dropped. For example, a server time of the 15th at 14:30 gives the
            ' 14th at midnight. InsertBlank skips its date reset while this flag is set, so this
            ' value survives.
            If m_blnFastMoving2 = True Then
                dtpReconcileDate.Enabled = False
                dtpReconcileDate.Value = pc_GetServerDateTime.Date.AddDays(-1)
            Else
                dtpReconcileDate.Enabled = True
            End If

            ' Default caption; the Select below replaces it for edit and view modes.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            objMaster = New clsMaster

            ' An empty setting skips both branches, leaving the designer layout as it is.
            ' Otherwise the string is compared numerically with 1, so a non-numeric value raises
            ' and is reported by the Catch.
            If Not objMaster.GET_CONFIG_STR("BLIND_SYSTEM") = "" Then
                m_strBlindSys = Trim(objMaster.GET_CONFIG_STR("BLIND_SYSTEM"))
                ' Blind mode hides grid columns 5, 8 and 9 and all quantity, COGS, difference and
                ' total captions, relabels columns 6 and 7, and turns Save into Posting. The
                ' columns are addressed by position, so reordering dg1's columns changes what gets
                ' hidden.
                If objMaster.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                    dg1.Columns(5).Visible = False
                    dg1.Columns(6).HeaderText = "Qty"
                    dg1.Columns(7).HeaderText = "COGS"
                    dg1.Columns(8).Visible = False
                    dg1.Columns(9).Visible = False

                    lblQtyDiff.Visible = False
                    txtQtyDiff.Visible = False
                    lblUOMAft.Visible = False
                    lblCOGS.Visible = False
                    txtCOGS.Visible = False
                    lblQty.Visible = False
                    txtQty.Visible = False
                    lblTotalDif.Visible = False
                    lblCapDiff.Visible = False
                    lblTotal.Visible = False
                    lblCapSubTotal.Visible = False
                    btnSave.Text = "&Posting"
                Else
                    dg1.Columns(5).Visible = True
                    dg1.Columns(6).HeaderText = "Qty Aft"
                    dg1.Columns(7).HeaderText = "COGS Aft"
                    dg1.Columns(8).Visible = True
                    dg1.Columns(9).Visible = True

                    lblQtyDiff.Visible = True
                    txtQtyDiff.Visible = True
                    lblUOMAft.Visible = True
                    lblCOGS.Visible = True
                    txtCOGS.Visible = True
                    lblQty.Visible = True
                    txtQty.Visible = True
                    lblTotalDif.Visible = True
                    lblCapDiff.Visible = True
                    lblTotal.Visible = True
                    lblCapSubTotal.Visible = True
                    btnSave.Text = "&Save"
                End If
            End If

            ' Lists trimmed SlocName values from GET_SLOC called with empty arguments, and selects
            ' the first entry when there is one.
            cboSloc.Items.Clear()
            dsTemp = objMaster.GET_SLOC("", "")
            dt = dsTemp.Tables(0)
            If dt.Rows.Count > 0 Then
                For I = 0 To dt.Rows.Count - 1
                    cboSloc.Items.Add(Trim(dt.Rows(I).Item("SlocName")))
                Next I
            End If
            dt = Nothing

            If cboSloc.Items.Count > 0 Then
                cboSloc.Text = cboSloc.Items(0)
            End If

            ' A new DataSet on each call drops rows from any earlier call. Quantity and money
            ' columns are typed Double so the fill methods can subtract and multiply them
            ' directly.
            dsItemGrid = Nothing
            dsItemGrid = New DataSet
            dsItemGrid.Tables.Add(CStr(0))
            With dsItemGrid.Tables(0)
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("Barcode1", GetType(String))
                .Columns.Add("Barcode2", GetType(String))
                .Columns.Add("Barcode3", GetType(String))
                .Columns.Add("UOM", GetType(String))
                .Columns.Add("Qty", GetType(Double))
                .Columns.Add("COGS", GetType(Double))
                .Columns.Add("QtyAft", GetType(Double))
                .Columns.Add("COGSAft", GetType(Double))
                .Columns.Add("QtyDiff", GetType(Double))
                .Columns.Add("SubTotal", GetType(Double))
                .Columns.Add("ExpireDate", GetType(DateTime))
                .Columns.Add("Category", GetType(String))
            End With

            ' Clears the header fields and dg1's rows before any prefill adds new ones.
            Call InsertBlank()

            ''get item ALL
            If m_blnAllItem = True Then
                ' All-item mode hides Add and shows Delete only when the stored blind setting is
                ' 1. If BLIND_SYSTEM was empty above, m_strBlindSys keeps its earlier value.
                ' Import moves into Add's position.
                btnAdd.Visible = False
                If m_strBlindSys = 1 Then
                    btnDel.Visible = True
                Else
                    btnDel.Visible = False
                End If

                btnImport.Left = btnAdd.Left
                ' Rows are prefilled only for a new document; edit and view load their saved rows
                ' through InsertData below.
                If m_FormMode = FormModeEnum.Enum_Add Then
                    Call InsertGrid()
                End If
            End If

            If pi_blnFastMoving = True Then
                btnAdd.Visible = False
                btnImport.Left = btnAdd.Left
                If m_FormMode = FormModeEnum.Enum_Add Then
                    Call InsertGridFastMoving()
                End If
            End If

            ' SetEditMode(False) re-enables pnlData, txtRemark and the buttons. The view branch
            ' must therefore run after it so that its disabling and hiding are not undone.
            Call SetEditMode(False)
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    Call InsertData()

                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    pnlData.Enabled = False
                    txtRemark.Enabled = False
                    btnAdd.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnImport.Visible = False
                    btnSave.Visible = False
                    btnImpPDT.Visible = False
                    btnPdt.Visible = False

                    Call InsertData()

            End Select

            ' Assigning to the function name sets the return value without leaving early.
            SetFormDetail = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormDetail = False
        End Try
    End Function

    ''' <summary>
    ''' True locks the header, grid, search box and every button; False unlocks them. chkPosted
    ''' shows the blind setting. It can be changed only in edit mode, by a user who passes the
    ''' approve check, and only while unlocked.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        Dim objMaster As New clsMaster
        Try
            chkPosted.Enabled = False
            If Not objMaster.GET_CONFIG_STR("BLIND_SYSTEM") = "" Then
                If objMaster.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                    chkPosted.Checked = True
                Else
                    chkPosted.Checked = False
                End If
            End If

            If m_FormMode = FormModeEnum.Enum_Edit Then
                ' The approval check decides whether chkPosted can be toggled; other users see it
                ' disabled.
                If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) = True Then
                    chkPosted.Enabled = Not (pi_blnEdit)
                End If
            End If
            pnlData.Enabled = Not (pi_blnEdit)
            dg1.Enabled = Not (pi_blnEdit)
            txtRemark.Enabled = Not (pi_blnEdit)
            btnSearchItem.Enabled = Not (pi_blnEdit)
            txtSearchItem.Enabled = Not (pi_blnEdit)
            btnAdd.Enabled = Not (pi_blnEdit)
            btnEdit.Enabled = Not (pi_blnEdit)
            btnDel.Enabled = Not (pi_blnEdit)
            btnImport.Enabled = Not (pi_blnEdit)
            btnSave.Enabled = Not (pi_blnEdit)
            btnImpPDT.Enabled = Not (pi_blnEdit)
            btnCancel.Enabled = Not (pi_blnEdit)
            btnPdt.Enabled = Not (pi_blnEdit)

            ' The Escape key is bound to Cancel only when unlocking; locking leaves CancelButton
            ' as it was.
            If pi_blnEdit = False Then
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the header to a new-document state. The number shows a placeholder until saving
    ''' assigns one, and the total label becomes "0".
    ''' </summary>
    Private Sub InsertBlank()
        Try
            chkPosted.Checked = False
            txtReconcileNo.Text = "<< AUTO NUMBER >>"
            txtRemark.Text = ""
            lblCapSubTotal.Text = Format(0, "#,##0")

            ' Skips the date reset so the previous-day date set for the second fast-moving variant
            ' is kept.
            If m_blnFastMoving2 = False Then
                dtpReconcileDate.Value = pc_GetServerDateTime
            End If

            dg1.Rows.Clear()
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the single-item entry fields. Format(0, "#0") and Format(0, "#,##0") both give "0".
    ''' The expiry date defaults to the server's current time.
    ''' </summary>
    Private Sub InsertBlankDetail()
        Try

            txtItemName.Text = ""
            lblUOM.Text = ""
            lblUOMAft.Text = ""
            lblUOMDiff.Text = ""
            txtQty.Text = Format(0, "#0")
            txtCOGS.Text = Format(0, "#,##0")
            txtQtyAft.Text = Format(0, "#0")
            txtCOGSAft.Text = Format(0, "#,##0")
            txtQtyDiff.Text = Format(0, "#0")
            txtSubTotal.Text = Format(0, "#,##0")
            dtExp.Value = pc_GetServerDateTime()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Fills dsItemGrid with one row per stock item of the current branch returned by
    ''' GET_ITEMDETAIL. Each item triggers two more queries, for its last stock movement and its
    ''' expiry, so the number of calls grows with the item count.
    ''' </summary>
    Private Sub InsertGrid()
        Dim dsTemp, dsExp, dsQty As DataSet
        Dim I As Integer
        Dim objMaster As New clsMaster
        Dim objSystem As New clsSystem
        Dim objTrans As New clsTransaction

        Try
            dsTemp = objMaster.GET_ITEMDETAIL("", G_strBranchID, "", 1, "STOCK", True)
            Dim dt As DataTable
            dt = dsTemp.Tables(0)
            If dt.Rows.Count > 0 Then
                For I = 0 To dt.Rows.Count - 1
                    ' Rows.Add appends an empty row, and the writes below address it as row I.
                    ' This relies on dsItemGrid being empty on entry, as SetFormDetail leaves it.
                    dsItemGrid.Tables(0).Rows.Add()
                    dsItemGrid.Tables(0).Rows(I).Item("ItemID") = Trim(dt.Rows(I).Item("ItemId"))
                    dsItemGrid.Tables(0).Rows(I).Item("ItemName") = Trim(dt.Rows(I).Item("ItemName"))
                    dsItemGrid.Tables(0).Rows(I).Item("Barcode1") = Trim(pc_FixNull(dt.Rows(I).Item("Barcode1"), ""))
                    dsItemGrid.Tables(0).Rows(I).Item("Barcode2") = Trim(pc_FixNull(dt.Rows(I).Item("Barcode2"), ""))
                    dsItemGrid.Tables(0).Rows(I).Item("Barcode3") = Trim(pc_FixNull(dt.Rows(I).Item("Barcode3"), ""))
                    dsItemGrid.Tables(0).Rows(I).Item("UOM") = Trim(dt.Rows(I).Item("BaseUOM"))
                    dsItemGrid.Tables(0).Rows(I).Item("Qty") = 0
                    dsItemGrid.Tables(0).Rows(I).Item("COGS") = 0
                    ' The last stock movement supplies the system quantity and cost. Without a
                    ' movement both stay at zero.
                    dsQty = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(dsItemGrid.Tables(0).Rows(I).Item("ItemID")), False)
                    If dsQty.Tables(0).Rows.Count > 0 Then
                        dsItemGrid.Tables(0).Rows(I).Item("Qty") = dsQty.Tables(0).Rows(0).Item("QtyAvailable")
                        dsItemGrid.Tables(0).Rows(I).Item("COGS") = dsQty.Tables(0).Rows(0).Item("COGSAfter")
                    End If

                    ' The counted quantity starts at zero, so the difference is minus the system
                    ' quantity and the subtotal is zero. For example, Qty 12 and COGS 5000 give
                    ' QtyAft 0, COGSAft 5000, QtyDiff -12 and SubTotal 0.
                    dsItemGrid.Tables(0).Rows(I).Item("QtyAft") = 0
                    dsItemGrid.Tables(0).Rows(I).Item("COGSAft") = dsItemGrid.Tables(0).Rows(I).Item("COGS")
                    dsItemGrid.Tables(0).Rows(I).Item("QtyDiff") = dsItemGrid.Tables(0).Rows(I).Item("QtyAft") - dsItemGrid.Tables(0).Rows(I).Item("Qty")
                    dsItemGrid.Tables(0).Rows(I).Item("SubTotal") = dsItemGrid.Tables(0).Rows(I).Item("QtyAft") * dsItemGrid.Tables(0).Rows(I).Item("COGS")
                    ' The expiry defaults to the server's current time and is replaced by the
                    ' first row GET_ITEMEXPIRED returns for the item.
                    dsItemGrid.Tables(0).Rows(I).Item("ExpireDate") = pc_GetServerDateTime()
                    dsItemGrid.Tables(0).Rows(I).Item("Category") = Trim(pc_FixNull(dt.Rows(I).Item("CategoryName"), "-"))
                    dsExp = objMaster.GET_ITEMEXPIRED(dsItemGrid.Tables(0).Rows(I).Item("ItemID"), "")
                    If dsExp.Tables(0).Rows.Count > 0 Then
                        dsItemGrid.Tables(0).Rows(I).Item("ExpireDate") = dsExp.Tables(0).Rows(0).Item("ExpireDate")
                    End If
                Next I
            End If
            dt = Nothing
            ' Passes the completed table, with an empty second argument, to the grid loader, then
            ' recomputes totals. Both steps run after the loop so they see every row.
            Call InsertItemGrid(dsItemGrid, "")
            Call InsertTotal()
            objMaster = Nothing
            objSystem = Nothing
            dsTemp = Nothing
            dsQty = Nothing
        Catch ex As Exception
            objMaster = Nothing
            objSystem = Nothing
            dsTemp = Nothing
            dsQty = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Fills dsItemGrid from fast-moving items of the last month. The second variant asks for 10
    ''' items; otherwise the request uses m_dblMaxItem. Unlike InsertGrid, barcodes are left empty.
    ''' Stock figures are fetched only when BLIND_SYSTEM is set and is not 1, so blind rows keep Qty
    ''' and COGS at zero.
    ''' </summary>
    Private Sub InsertGridFastMoving()
        Dim dsTemp, dsExp, dsQty As DataSet
        Dim dtStart As DateTime
        Dim dtEnd As DateTime
        Dim I As Integer
        Dim objMaster As clsMaster
        Dim objSystem As clsSystem
        Dim objTrans As New clsTransaction
        objSystem = New clsSystem
        objMaster = New clsMaster

        Try
            ' DateAdd moves back one calendar month and clamps to the month's last day. For
            ' example, 31 March becomes 28 or 29 February. The server time is read twice, so the
            ' start and end can differ slightly.
            dtStart = DateAdd(DateInterval.Month, -1, pc_GetServerDateTime)
            dtEnd = pc_GetServerDateTime()
            Dim dt As DataTable
            If m_blnFastMoving2 = True Then
                dsTemp = objTrans.GET_ITEMFASTMOVING(G_strBranchID, dtStart, dtEnd, "", 10)
            Else
                dsTemp = objTrans.GET_ITEMFASTMOVING(G_strBranchID, dtStart, dtEnd, "", m_dblMaxItem)
            End If

            dt = dsTemp.Tables(0)
            If dt.Rows.Count > 0 Then
                For I = 0 To dt.Rows.Count - 1
                    dsItemGrid.Tables(0).Rows.Add()
                    dsItemGrid.Tables(0).Rows(I).Item("ItemID") = Trim(dt.Rows(I).Item("ItemId"))
                    dsItemGrid.Tables(0).Rows(I).Item("ItemName") = Trim(dt.Rows(I).Item("ItemName"))
                    dsItemGrid.Tables(0).Rows(I).Item("UOM") = Trim(dt.Rows(I).Item("BaseUOM"))
                    dsItemGrid.Tables(0).Rows(I).Item("Qty") = 0
                    dsItemGrid.Tables(0).Rows(I).Item("COGS") = 0
                    dsItemGrid.Tables(0).Rows(I).Item("Category") = Trim(pc_FixNull(dt.Rows(I).Item("CategoryName"), "-"))

                    ' The setting is read again for every row, not once before the loop.
                    If Not objMaster.GET_CONFIG_STR("BLIND_SYSTEM") = "" Then
                        If Not objMaster.GET_CONFIG_STR("BLIND_SYSTEM") = 1 Then
                            dsQty = objSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(dsItemGrid.Tables(0).Rows(I).Item("ItemID")), False)
                            If dsQty.Tables(0).Rows.Count > 0 Then
                                dsItemGrid.Tables(0).Rows(I).Item("Qty") = dsQty.Tables(0).Rows(0).Item("QtyAvailable")
                                dsItemGrid.Tables(0).Rows(I).Item("COGS") = dsQty.Tables(0).Rows(0).Item("COGSAfter")
                            End If
                        End If
                    End If
                    dsItemGrid.Tables(0).Rows(I).Item("ExpireDate") = pc_GetServerDateTime()
                    dsExp = objMaster.GET_ITEMEXPIRED(dsItemGrid.Tables(0).Rows(I).Item("ItemID"), "")
                    If dsExp.Tables(0).Rows.Count > 0 Then
                        dsItemGrid.Tables(0).Rows(I).Item("ExpireDate") = dsExp.Tables(0).Rows(0).Item("ExpireDate")
                    End If


                    ' Derived values are set after the stock lookup, so they use the fetched COGS.
                    ' A blind row gets COGSAft 0 and QtyDiff 0, since its Qty stays 0.
                    dsItemGrid.Tables(0).Rows(I).Item("QtyAft") = 0
                    dsItemGrid.Tables(0).Rows(I).Item("COGSAft") = dsItemGrid.Tables(0).Rows(I).Item("COGS")
                    dsItemGrid.Tables(0).Rows(I).Item("QtyDiff") = dsItemGrid.Tables(0).Rows(I).Item("QtyAft") - dsItemGrid.Tables(0).Rows(I).Item("Qty")
                    dsItemGrid.Tables(0).Rows(I).Item("SubTotal") = dsItemGrid.Tables(0).Rows(I).Item("QtyAft") * dsItemGrid.Tables(0).Rows(I).Item("COGS")
                Next I
            End If
            dt = Nothing
            ' Loads the grid and totals the same way as InsertGrid, once every row is filled.
            Call InsertItemGrid(dsItemGrid, "")
            Call InsertTotal()
            objTrans = Nothing
            objSystem = Nothing
            dsTemp = Nothing
            dsQty = Nothing
        Catch ex As Exception
            objTrans = Nothing
            objSystem = Nothing
            dsTemp = Nothing
            dsQty = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class
