Partial Public Class frmTrn_GoodRcvDetail

#Region "Set Form Property"

    ''' <summary>
    ''' Called by the Goods Receive list. Clears the form, then loads the receipt for Edit and View.
    ''' Returns False only when an exception was shown.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strRcvNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            ' The three fields are stored before anything else because SetEditMode reads
            ' m_FormMode and m_strFormName, and InsertData reads m_strRcvNo.
            m_FormMode = pi_FormMode
            m_strRcvNo = pi_strRcvNo
            m_strFormName = pi_strFormName

            ' The Add label is set first and is then replaced only by the Edit or View case, so
            ' any other mode value keeps the Add layout on an empty form.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            InsertBlank()
            ' m_FormMode is already set at this point, so in Edit mode this call also applies the
            ' approve check to the Posted box.
            SetEditMode(False)

            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    ' The PO of a saved receipt stays as it is.
                    txtSuppID.Enabled = False
                    txtPONo.Enabled = False
                    ' The unlocked state is applied again after the data load, with the supplier
                    ' and PO boxes switched off just above.
                    SetEditMode(False)

                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    ' View disables the header panel and remark, and hides each action button, so
                    ' none of them can start a change. The grid itself stays enabled for reading.
                    pnlData.Enabled = False
                    txtRemark.Enabled = False
                    btnAddItem.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnImport.Visible = False
                    btnPdt.Visible = False
                    btnSave.Visible = False
                    btnAddItem.Enabled = False
                    btnEdit.Enabled = False
                    btnDel.Enabled = False
                    btnImport.Enabled = False
                    btnSave.Enabled = False
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True locks the header, grid and buttons while one of the edit, add or import panels is open
    ''' (the caller shows the panel); False unlocks them, hides the panels and gives Escape back to
    ''' Cancel. Posted can be ticked only in Edit mode by users with the approve right.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        Try
            ' Posted is disabled first on every call. Because of this, Add, View and Edit users
            ' who fail the approve check always end with it off.
            chkPosted.Enabled = False
            If m_FormMode = FormModeEnum.Enum_Edit Then
                ' The approve right is checked for the form named in m_strFormName. When
                ' pi_blnEdit is True, the box stays disabled even for approvers.
                If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = Not pi_blnEdit
            End If

            ' Every control below takes the inverse of pi_blnEdit, so True locks all of them
            ' together and False unlocks all of them.
            pnlData.Enabled = Not pi_blnEdit
            dg1.Enabled = Not pi_blnEdit
            txtRemark.Enabled = Not pi_blnEdit

            btnAddItem.Enabled = Not pi_blnEdit
            btnEdit.Enabled = Not pi_blnEdit
            btnDel.Enabled = Not pi_blnEdit
            btnImport.Enabled = Not pi_blnEdit
            btnPdt.Enabled = Not pi_blnEdit
            btnSave.Enabled = Not pi_blnEdit
            ' Cancel is disabled too while a panel is open, so leaving a panel goes through that
            ' panel's own buttons.
            btnCancel.Enabled = Not pi_blnEdit

            ' The panels are hidden and Escape is reset only on unlock. Any Escape binding made
            ' while a panel is open therefore lasts until this branch runs.
            If Not pi_blnEdit Then
                pnlEdit.Visible = False
                pnlAdd.Visible = False
                pnlImport.Visible = False
                Me.CancelButton = btnCancel
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

#Region "Function"

    ''' <summary>
    ''' Resets the header, the grid and the discount and tax fields, then refills the
    ''' storage-location list. The m_dbl fields go back to 0 so that nothing carries over from a
    ''' receipt loaded earlier.
    ''' </summary>
    Private Sub InsertBlank()
        Dim objMaster As New clsMaster
        Dim dsSloc As DataSet
        Try
            chkPosted.Checked = False
            txtRcvNo.Text = "<< AUTO NUMBER >>"
            ' The receipt date is taken from the server through pc_GetServerDateTime, not from the
            ' local clock.
            dtpRcvDate.Value = pc_GetServerDateTime()
            txtSuppID.Text = ""
            txtSuppName.Text = ""
            txtPONo.Text = ""
            txtPODate.Text = ""
            txtRefNo.Text = ""
            txtDeliverBy.Text = ""
            txtVehicleNo.Text = ""
            txtReceiveBy.Text = ""
            txtRemark.Text = ""
            txtID.Text = ""
            m_dblDiscRate = 0
            m_dblDiscAmount = 0
            m_dblTaxRate = 0
            dg1.Rows.Clear()

            ' The list is cleared before it is refilled, so repeated calls do not duplicate
            ' entries. A null SlocName becomes an empty entry through & "".
            cboSloc.Items.Clear()
            dsSloc = objMaster.GET_SLOC("", "")
            If dsSloc IsNot Nothing Then
                For i As Integer = 0 To dsSloc.Tables(0).Rows.Count - 1
                    cboSloc.Items.Add(Trim(dsSloc.Tables(0).Rows(i)("SlocName") & ""))
                Next
            End If
            ' When GET_SLOC returns Nothing or no rows, the combo stays empty with no selection.
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved receipt. Column 3 gets what the PO still has open without this receipt
    ''' (GET_GR2 with the PO number); the base-unit columns come from the PO line.
    ''' </summary>
    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim ds As DataSet
        Dim dtPO As DataTable
        Dim drPO() As DataRow
        Dim dblFactor As Double
        Dim i As Integer
        Try
            ' A blank receipt number leaves the empty form from InsertBlank as it is.
            If Trim(m_strRcvNo) = "" Then Exit Sub

            ' Only the receipt-number filter is filled in, and only the first header row is read.
            ds = objTrans.GET_GR1("", "", m_strRcvNo, "", "", "", "", "", "", "", "", "", False, False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' A null StsPosted counts as 0, so the box stays unticked.
                    chkPosted.Checked = IIf(pc_FixNull(.Rows(0)("StsPosted"), 0) = 1, True, False)
                    txtRcvNo.Text = Trim(.Rows(0)("GRNo") & "")
                    dtpRcvDate.Value = .Rows(0)("GRDate")
                    txtSuppID.Text = Trim(.Rows(0)("SupplierID") & "")
                    txtSuppName.Text = Trim(.Rows(0)("SupplierName") & "")
                    txtPONo.Text = Trim(.Rows(0)("PONo") & "")
                    ' A null PODate leaves the box empty, as InsertBlank set it.
                    If Not IsDBNull(.Rows(0)("PODate")) Then txtPODate.Text = Format(.Rows(0)("PODate"), "dd-MMM-yyyy")
                    txtRefNo.Text = Trim(.Rows(0)("RefNo") & "")
                    txtDeliverBy.Text = Trim(.Rows(0)("DeliveryBy") & "")
                    txtVehicleNo.Text = Trim(.Rows(0)("VehicleNo") & "")
                    txtReceiveBy.Text = Trim(.Rows(0)("ReceiveBy") & "")
                    txtRemark.Text = Trim(.Rows(0)("Remark") & "")
                    m_dblDiscRate = pc_FixNull(.Rows(0)("DiscRate"), 0)
                    m_dblDiscAmount = pc_FixNull(.Rows(0)("DiscAmount1"), 0)
                    m_dblTaxRate = pc_FixNull(.Rows(0)("TaxRate"), 0)

                    ' The stored SlocID is turned into its name with a second GET_SLOC call. If no
                    ' row matches, the first entry selected by InsertBlank stays in place.
                    If Trim(.Rows(0)("SlocID") & "") <> "" Then
                        Dim dsSloc As DataSet = objMaster.GET_SLOC(Trim(.Rows(0)("SlocID")), "")
                        If dsSloc.Tables(0).Rows.Count > 0 Then cboSloc.Text = Trim(dsSloc.Tables(0).Rows(0)("SlocName") & "")
                    End If

                    ' Each audit line appears only when a user is recorded, with its date shown as
                    ' dd-MMM-yyyy HH:mm.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            ' The PO lines are fetched once and then searched per grid row with Select. The PO
            ' number comes from the header just loaded, so a missing header leaves it empty.
            dtPO = objTrans.GET_PO2(Trim(txtPONo.Text), "").Tables(0)
            ds = objTrans.GET_GR2(m_strRcvNo, Trim(txtPONo.Text), "", "", False)
            dg1.Rows.Clear()
            With ds.Tables(0)
                For i = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                    ' A null remainder shows as 0. The format keeps up to two decimals, so 1234.5
                    ' shows as 1,234.5.
                    dg1.Item(3, i).Value = Format(pc_FixNull(.Rows(i)("QTYSISA"), 0), "#,##0.##")
                    dg1.Item(4, i).Value = Format(.Rows(i)("Qty"), "#,##0.##")
                    dg1.Item(5, i).Value = Trim(.Rows(i)("UOM") & "")
                    dg1.Item(6, i).Value = Format(.Rows(i)("Price"), "#,##0.##")
                    dg1.Item(7, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate1"), 0), "#,##0.##")
                    dg1.Item(8, i).Value = Format(pc_FixNull(.Rows(i)("DiscRate2"), 0), "#,##0.##")
                    dg1.Item(9, i).Value = Format(pc_FixNull(.Rows(i)("DiscAmount"), 0), "#,##0.##")
                    dg1.Item(10, i).Value = Format(.Rows(i)("SubTotal"), "#,##0.##")

                    ' The factor starts at 1 and column 12 stays empty when the item is not on the
                    ' PO. In that case column 11 equals the received quantity.
                    dblFactor = 1
                    ' Single quotes in the item ID are doubled so the filter string stays valid.
                    ' For example, AB'C becomes 'AB''C'.
                    drPO = dtPO.Select("ItemID = '" & Replace(Trim(.Rows(i)("ItemID") & ""), "'", "''") & "'")
                    If drPO.Length > 0 Then
                        dblFactor = pc_FixNull(drPO(0)("Factor"), 1)
                        dg1.Item(12, i).Value = Trim(drPO(0)("BaseUOM") & "")
                    End If
                    dg1.Item(13, i).Value = Format(dblFactor, "#,##0.####")
                    ' Column 11 is the received quantity in base units. Qty 5 with factor 12 gives
                    ' 60.
                    dg1.Item(11, i).Value = Format(CDbl(.Rows(i)("Qty")) * dblFactor, "#,##0.##")
                    ' A missing expiry date is shown as the current server date in yyyy-MM-dd.
                    If IsDBNull(.Rows(i)("ExpireDate")) Then
                        dg1.Item(14, i).Value = Format(pc_GetServerDateTime(), "yyyy-MM-dd")
                    Else
                        dg1.Item(14, i).Value = Format(.Rows(i)("ExpireDate"), "yyyy-MM-dd")
                    End If
                Next
            End With
            ' The grid's cell-change handler is called directly once all rows are in, with Nothing
            ' as its event arguments.
            dg1_CurrentCellChanged(dg1, Nothing)

            objTrans = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''--Master Supplier
    Private Sub BrowseSupplier()
        ' The search form is shown only when SetFormSearchSupplier returns True. The chosen ID is
        ' copied into txtSuppID before GetSupplierInfo is called.
        Try
            With frmSearch_Supplier
                If .SetFormSearchSupplier() = True Then
                    .ShowDialog()
                    ' An empty p_strID means the search closed without a selection.
                    If .p_strID <> "" Then
                        txtSuppID.Text = .p_strID
                        GetSupplierInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

#End Region

End Class
