Partial Public Class frmTrn_PurchReturnDetail

#Region "Set Form Property"

    ''' <summary>
    ''' Called by the Purchase Return list. Clears the form, then loads the return for Edit and
    ''' View. Returns False only when an exception was shown.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strPRetNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            ' The mode, number and form name are stored before anything else because SetEditMode
            ' reads m_FormMode and m_strFormName for the approve check, and InsertData reads
            ' m_strPRetNo.
            m_FormMode = pi_FormMode
            m_strPRetNo = pi_strPRetNo
            m_strFormName = pi_strFormName

            ' The Add label and the blank form are the default; only Edit and View change them
            ' below, so any other mode value leaves an empty Add form.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' InsertBlank runs in every mode, so Edit and View start from a cleared grid, zero
            ' rates and a reloaded location list before InsertData fills them.
            InsertBlank()
            SetEditMode(False)

            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    ' The supplier and goods receipt of a saved return stay as they are.
                    txtSuppID.Enabled = False
                    txtGRNo.Enabled = False
                    SetEditMode(False)

                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    ' View both hides and disables the buttons. Disabling matters because the grid
                    ' double-click calls btnEdit_Click directly, and that handler exits only when
                    ' btnEdit is not enabled.
                    pnlData.Enabled = False
                    pnlAmount.Enabled = False
                    txtRemark.Enabled = False
                    btnAddItem.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnSave.Visible = False
                    btnAddItem.Enabled = False
                    btnEdit.Enabled = False
                    btnDel.Enabled = False
                    btnSave.Enabled = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True locks the header, grid and buttons while the edit or add panel is open (the caller
    ''' shows the panel); False unlocks them, hides the panels and gives Escape back to Cancel.
    ''' Posted can be ticked only in Edit mode by users with the approve right.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        Try
            ' chkPosted starts disabled on every call and is re-enabled only by the check below,
            ' so opening the edit panel always locks it.
            chkPosted.Enabled = False
            If m_FormMode = FormModeEnum.Enum_Edit Then
                If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = Not pi_blnEdit
            End If

            pnlData.Enabled = Not pi_blnEdit
            dg1.Enabled = Not pi_blnEdit
            pnlAmount.Enabled = Not pi_blnEdit
            txtRemark.Enabled = Not pi_blnEdit

            btnAddItem.Enabled = Not pi_blnEdit
            btnEdit.Enabled = Not pi_blnEdit
            btnDel.Enabled = Not pi_blnEdit
            btnSave.Enabled = Not pi_blnEdit
            ' Cancel is locked too, so while a panel is open the panel's own buttons and the
            ' CancelButton set by the caller are the only ways out.
            btnCancel.Enabled = Not pi_blnEdit

            If Not pi_blnEdit Then
                pnlEdit.Visible = False
                pnlAdd.Visible = False
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Function"

    Private Sub InsertBlank()
        Dim objMaster As New clsMaster
        Dim dsSloc As DataSet
        Try
            chkPosted.Checked = False
            txtPRetNo.Text = "<< AUTO NUMBER >>"
            dtpPRetDate.Value = pc_GetServerDateTime()
            txtSuppID.Text = ""
            txtSuppName.Text = ""
            txtGRNo.Text = ""
            txtGRDate.Text = ""
            txtRemark.Text = ""
            txtID.Text = ""
            ' Rates and amounts start as formatted zeros so the CDbl calls in SaveData can parse
            ' them before the user types anything.
            txtDiscRate.Text = Format(0, "0.##")
            txtDiscAmount.Text = Format(0, "#,##0.##")
            txtTaxRate.Text = Format(0, "0.##")
            dg1.Rows.Clear()
            ' Totals are recomputed after the grid is emptied so the total labels match a return
            ' with no lines.
            InsertTotal()

            ' The combo holds location names only. SaveData maps the chosen name back to SlocID
            ' with GET_SLOC, and InsertData selects an entry by name.
            cboSloc.Items.Clear()
            dsSloc = objMaster.GET_SLOC("", "")
            ' With no dataset the list stays empty and no location is selected.
            If dsSloc IsNot Nothing Then
                For i As Integer = 0 To dsSloc.Tables(0).Rows.Count - 1
                    cboSloc.Items.Add(Trim(dsSloc.Tables(0).Rows(i)("SlocName") & ""))
                Next
            End If
            ' The first location is preselected, so a new return carries a location unless the
            ' list is empty.
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved return and its lines. With a goods receipt, column 3 is the received
    ''' quantity of the line (GET_PRET2).
    ''' </summary>
    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim ds As DataSet
        Dim i As Integer
        Try
            ' With no return number nothing is loaded, and the blank form from InsertBlank stays.
            If Trim(m_strPRetNo) = "" Then Exit Sub

            ds = objTrans.GET_PRET1("", "", m_strPRetNo, "", "", "", "", "", "", "", False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    chkPosted.Checked = IIf(pc_FixNull(.Rows(0)("StsPosted"), 0) = 1, True, False)
                    txtPRetNo.Text = Trim(.Rows(0)("PRetNo") & "")
                    dtpPRetDate.Value = .Rows(0)("PRetDate")
                    txtSuppID.Text = Trim(.Rows(0)("SupplierID") & "")
                    txtSuppName.Text = Trim(.Rows(0)("SupplierName") & "")
                    txtGRNo.Text = Trim(.Rows(0)("GRNo") & "")
                    ' The GR date is shown as dd-MMM-yyyy text; SaveData turns it back into a Date
                    ' with CDate, and only when a GR number is present.
                    If txtGRNo.Text <> "" And Not IsDBNull(.Rows(0)("GRDate")) Then txtGRDate.Text = Format(.Rows(0)("GRDate"), "dd-MMM-yyyy")
                    txtRemark.Text = Trim(.Rows(0)("Remark") & "")
                    txtDiscRate.Text = Format(pc_FixNull(.Rows(0)("DiscRate"), 0), "0.##")
                    txtDiscAmount.Text = Format(pc_FixNull(.Rows(0)("DiscAmount1"), 0), "#,##0.##")
                    txtTaxRate.Text = Format(pc_FixNull(.Rows(0)("TaxRate"), 0), "0.##")

                    ' The stored SlocID is turned into its name for the combo. If no row matches,
                    ' the combo keeps the location InsertBlank selected.
                    If Trim(.Rows(0)("SlocID") & "") <> "" Then
                        Dim dsSloc As DataSet = objMaster.GET_SLOC(Trim(.Rows(0)("SlocID")), "")
                        If dsSloc.Tables(0).Rows.Count > 0 Then cboSloc.Text = Trim(dsSloc.Tables(0).Rows(0)("SlocName") & "")
                    End If

                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            ' The lines are read with the GR number just loaded into txtGRNo, so the header must
            ' be filled before this call.
            ds = objTrans.GET_PRET2(m_strPRetNo, Trim(txtGRNo.Text), "", False)
            dg1.Rows.Clear()
            With ds.Tables(0)
                For i = 0 To .Rows.Count - 1
                    ' Each new grid row has index i, matching table row i. Column 0 is left empty
                    ' because RowPrePaint writes the row number.
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                    dg1.Item(3, i).Value = Format(pc_FixNull(.Rows(i)("QTYSISA"), 0), "#,##0.##")
                    ' Loaded quantities and prices keep up to two decimals, while btnEdit_Click
                    ' and btnProcess_Click show and write them back rounded to whole numbers.
                    dg1.Item(4, i).Value = Format(.Rows(i)("Qty"), "#,##0.##")
                    dg1.Item(5, i).Value = Trim(.Rows(i)("UOM") & "")
                    dg1.Item(6, i).Value = Format(.Rows(i)("Price"), "#,##0.##")
                    dg1.Item(7, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate"), 0), "#,##0.##")
                    dg1.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("DiscAmount"), 0), "#,##0.##")
                    dg1.Item(9, i).Value = Format(.Rows(i)("DetailAmount"), "#,##0.##")
                Next
            End With
            ' Totals come from the loaded lines, and txtID is set from the current row so Edit and
            ' Delete work at once.
            InsertTotal()
            dg1_CurrentCellChanged(dg1, Nothing)

            objTrans = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''--Master Supplier
    Private Sub BrowseSupplier()
        Try
            With frmSearch_Supplier
                ' The dialog is shown only when SetFormSearchSupplier returns True; otherwise
                ' nothing changes.
                If .SetFormSearchSupplier() = True Then
                    .ShowDialog()
                    ' An empty p_strID means the search closed without a selection.
                    If .p_strID <> "" Then
                        txtSuppID.Text = .p_strID
                        ' GetSupplierInfo fills the name, which the key handlers check to decide
                        ' whether focus moves on to the GR number.
                        GetSupplierInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The name is cleared first, so an unknown ID leaves it empty; the other steps treat an empty
    ''' name as "no supplier". Returns True even when no supplier row matches.
    ''' </summary>
    Private Function GetSupplierInfo() As Boolean
        Dim objMaster As New clsMaster
        Dim ds As DataSet
        ' The name is cleared before the empty-ID check, so an empty ID also leaves the name
        ' blank.
        txtSuppName.Text = ""
        If Trim(txtSuppID.Text) = "" Then Return False
        Try
            ds = objMaster.GET_SUPPLIER(Trim(txtSuppID.Text), 1, "", "", "", "", False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' The ID is rewritten from the returned row, so the text box ends up holding
                    ' the trimmed value as stored.
                    txtSuppID.Text = Trim(.Rows(0).Item("SupplierId"))
                    txtSuppName.Text = Trim(.Rows(0).Item("SupplierName"))
                End If
            End With
            Return True
        Catch ex As Exception
            ' A lookup error returns False without a message, unlike the other handlers, so focus
            ' simply stays where it is.
            Return False
        End Try
    End Function

    ''--Goods Receive
    ''' <summary>
    ''' Lists the supplier's posted receipts of this branch that have no return yet, within the
    ''' return window for branches (frmSearch_GR).
    ''' </summary>
    Private Sub BrowseGR()
        Try
            ' Without a supplier name the receipt search does not open, so the supplier must be
            ' resolved first.
            If Trim(txtSuppName.Text) = "" Then Exit Sub
            With frmSearch_GR
                ' The search is limited to the current supplier and the user's branch; the dialog
                ' opens only when setup returns True.
                If .SetFormSearchGR(Trim(txtSuppID.Text), Trim(G_strBranchID), "0", "", False, True) = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtGRNo.Text = .p_strID
                        ' GetGRInfo loads the receipt details, including the date that the key
                        ' handlers check before moving focus to Add Item.
                        GetGRInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class
