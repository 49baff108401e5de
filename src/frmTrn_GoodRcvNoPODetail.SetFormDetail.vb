Partial Public Class frmTrn_GoodRcvNoPODetail

#Region "Set Form Property"

    ''' <summary>
    ''' Called by the Goods Receive without PO list. Clears the form, then loads the receipt for
    ''' Edit and View. Returns False only when an exception was shown.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strRcvNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            ' These three fields must be set before anything else, because InsertBlank,
            ' SetEditMode, InsertData and RefreshStates all read them: the mode for the button and
            ' posted rules, the receipt number for loading, and the form name for the
            ' approve-right check.
            m_FormMode = pi_FormMode
            m_strRcvNo = pi_strRcvNo
            m_strFormName = pi_strFormName

            ' Add mode is the default. Any mode other than Edit or View falls through the Select
            ' and keeps this label and the blank form.
            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' Every mode starts from a cleared form and a rebuilt storage location list. Edit and
            ' View then overwrite it with the saved receipt.
            InsertBlank()
            SetEditMode(False)

            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    ' The supplier of a saved receipt stays as it is.
                    txtSuppID.Enabled = False
                    SetEditMode(False)

                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    ' View mode hides and disables the line and save buttons but leaves btnCancel
                    ' alone, so the form can still close. Hiding btnEdit also stops a grid
                    ' double-click from opening the line editor, because that handler checks
                    ' Visible.
                    pnlData.Enabled = False
                    pnlAmount.Enabled = False
                    txtRemark.Enabled = False
                    btnAdd.Visible = False
                    btnEdit.Visible = False
                    btnDel.Visible = False
                    btnImport.Visible = False
                    btnPdt.Visible = False
                    btnSave.Visible = False
                    btnAdd.Enabled = False
                    btnEdit.Enabled = False
                    btnDel.Enabled = False
                    btnImport.Enabled = False
                    btnSave.Enabled = False
            End Select
            ' Runs last so the consignment period and the edit and import buttons match the
            ' checkbox and row count as loaded.
            RefreshStates()
            ' True is returned even when InsertBlank or InsertData failed, because each of them
            ' catches and shows its own errors.
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True shows the PDT import panel and disables everything else, with Escape mapped to the
    ''' panel's Cancel. False restores the normal state. Posted can be ticked only in Edit mode by
    ''' users with the approve right.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        Try
            ' Posted starts disabled, so in Add and View modes, and for users without the approve
            ' right, it keeps whatever InsertBlank or InsertData put in it.
            chkPosted.Enabled = False
            If m_FormMode = FormModeEnum.Enum_Edit Then
                If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) Then chkPosted.Enabled = Not pi_blnEdit
            End If

            pnlData.Enabled = Not pi_blnEdit
            dg1.Enabled = Not pi_blnEdit
            pnlAmount.Enabled = Not pi_blnEdit
            txtRemark.Enabled = Not pi_blnEdit

            btnAdd.Enabled = Not pi_blnEdit
            btnEdit.Enabled = Not pi_blnEdit
            btnDel.Enabled = Not pi_blnEdit
            btnImport.Enabled = Not pi_blnEdit
            btnPdt.Enabled = Not pi_blnEdit
            btnSave.Enabled = Not pi_blnEdit
            btnCancel.Enabled = Not pi_blnEdit

            pnlImport.Visible = pi_blnEdit
            If pi_blnEdit Then Me.CancelButton = btnCancelImp Else Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Consignment receipts take their lines from the consignment detail of the period, so the
    ''' period can be changed only while the grid is empty, and their lines are not edited or
    ''' imported one by one.
    ''' </summary>
    Private Sub RefreshStates()
        Try
            ' For example, with consignment ticked and an empty grid the dates are editable. Once
            ' btnAdd has filled dg1, the next call locks them.
            dtpConsBegin.Enabled = chkConsigment.Checked And dg1.Rows.Count = 0
            dtpConsEnd.Enabled = chkConsigment.Checked And dg1.Rows.Count = 0
            If m_FormMode <> FormModeEnum.Enum_View Then
                ' In View mode the buttons keep the hidden and disabled state set by
                ' SetFormDetail. Add and Delete are never changed here.
                btnEdit.Enabled = Not chkConsigment.Checked
                btnImport.Enabled = Not chkConsigment.Checked
                btnPdt.Enabled = Not chkConsigment.Checked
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
            chkConsigment.Checked = False
            ' Only a placeholder. SaveData builds the real number in Add mode at save time.
            txtRcvNo.Text = "<< AUTO NUMBER >>"
            dtpRcvDate.Value = pc_GetServerDateTime()
            dtpConsBegin.Value = pc_GetServerDateTime()
            dtpConsEnd.Value = pc_GetServerDateTime()
            txtSuppID.Text = ""
            txtSuppName.Text = ""
            txtRefNo.Text = ""
            txtDeliverBy.Text = ""
            txtVehicleNo.Text = ""
            txtReceiveBy.Text = ""
            txtRemark.Text = ""
            txtID.Text = ""
            ' Zeroes are written as text so that SaveData's CDbl of these boxes succeeds even if
            ' the user never touches them.
            txtDiscRate.Text = Format(0, "0.##")
            txtDiscAmount.Text = Format(0, "#,##0.##")
            txtTaxRate.Text = Format(0, "0.##")
            ' Both grids are emptied before InsertTotal, so the total labels start from an empty
            ' grid.
            dg1.Rows.Clear()
            dg2.Rows.Clear()
            InsertTotal()

            ' The list is cleared first so that repeated calls do not add duplicate names.
            ' Appending "" turns a null name into an empty string before Trim.
            cboSloc.Items.Clear()
            dsSloc = objMaster.GET_SLOC("", "")
            If dsSloc IsNot Nothing Then
                For i As Integer = 0 To dsSloc.Tables(0).Rows.Count - 1
                    cboSloc.Items.Add(Trim(dsSloc.Tables(0).Rows(i)("SlocName") & ""))
                Next
            End If
            ' Preselecting the first name lets SaveData find a SlocID for a new receipt without a
            ' manual choice.
            If cboSloc.Items.Count > 0 Then cboSloc.SelectedIndex = 0

            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved receipt, its lines (with the base unit of each line's UOM) and its
    ''' consignment lines.
    ''' </summary>
    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim ds As DataSet, dsUnit As DataSet
        Dim dblFactor As Double
        Dim i As Integer
        Try
            ' With no receipt number nothing is loaded, and the form keeps its blank state.
            If Trim(m_strRcvNo) = "" Then Exit Sub

            ds = objTrans.GET_GR1("", "", m_strRcvNo, "", "", "", "", "", "", "", "", "", False, False)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' pc_FixNull maps a null flag to 0, so a null is shown as unposted or
                    ' non-consignment.
                    chkPosted.Checked = IIf(pc_FixNull(.Rows(0)("StsPosted"), 0) = 1, True, False)
                    txtRcvNo.Text = Trim(.Rows(0)("GRNo") & "")
                    dtpRcvDate.Value = .Rows(0)("GRDate")
                    txtSuppID.Text = Trim(.Rows(0)("SupplierID") & "")
                    txtSuppName.Text = Trim(.Rows(0)("SupplierName") & "")
                    txtRefNo.Text = Trim(.Rows(0)("RefNo") & "")
                    txtDeliverBy.Text = Trim(.Rows(0)("DeliveryBy") & "")
                    txtVehicleNo.Text = Trim(.Rows(0)("VehicleNo") & "")
                    txtReceiveBy.Text = Trim(.Rows(0)("ReceiveBy") & "")
                    txtRemark.Text = Trim(.Rows(0)("Remark") & "")
                    chkConsigment.Checked = IIf(pc_FixNull(.Rows(0)("Consigment"), 0) = 1, True, False)
                    ' A null consignment date keeps the server date that InsertBlank set.
                    If Not IsDBNull(.Rows(0)("ConsBeginDate")) Then dtpConsBegin.Value = .Rows(0)("ConsBeginDate")
                    If Not IsDBNull(.Rows(0)("ConsEndDate")) Then dtpConsEnd.Value = .Rows(0)("ConsEndDate")
                    txtDiscRate.Text = Format(pc_FixNull(.Rows(0)("DiscRate"), 0), "0.##")
                    txtDiscAmount.Text = Format(pc_FixNull(.Rows(0)("DiscAmount1"), 0), "#,##0.##")
                    txtTaxRate.Text = Format(pc_FixNull(.Rows(0)("TaxRate"), 0), "0.##")

                    ' The combo shows the name. SaveData later turns that name back into a SlocID,
                    ' so the value round-trips through the name.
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

            ' Columns 10 to 12 hold base quantity, base UOM and factor for display only. SaveData
            ' reads columns 1 to 9 and 13.
            ds = objTrans.GET_GR2(m_strRcvNo, "", "", "", False)
            dg1.Rows.Clear()
            With ds.Tables(0)
                For i = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                    dg1.Item(3, i).Value = .Rows(i)("Qty")
                    dg1.Item(4, i).Value = Trim(.Rows(i)("UOM") & "")
                    dg1.Item(5, i).Value = .Rows(i)("Price")
                    dg1.Item(6, i).Value = pc_FixNull(.Rows(i)("DiscRate1"), 0)
                    dg1.Item(7, i).Value = pc_FixNull(.Rows(i)("DiscRate2"), 0)
                    dg1.Item(8, i).Value = pc_FixNull(.Rows(i)("DiscAmount"), 0)
                    dg1.Item(9, i).Value = .Rows(i)("SubTotal")

                    ' If the item has no unit record for this UOM, the quantity is taken as
                    ' already in base units.
                    dblFactor = 1
                    dsUnit = objMaster.GET_ITEMUNIT(Trim(.Rows(i)("ItemID") & ""), Trim(.Rows(i)("UOM") & ""), "")
                    If dsUnit IsNot Nothing AndAlso dsUnit.Tables(0).Rows.Count > 0 Then dblFactor = pc_FixNull(dsUnit.Tables(0).Rows(0)("Factor"), 1)
                    ' For example, qty 3 in a UOM with factor 12 gives 36 in column 10 and 12 in
                    ' column 12.
                    dg1.Item(10, i).Value = CDbl(.Rows(i)("Qty")) * dblFactor
                    dg1.Item(12, i).Value = dblFactor
                    ' dsUnit is reused here for the item master row, which supplies the base UOM.
                    dsUnit = objMaster.GET_ITEM(Trim(.Rows(i)("ItemID") & ""), "", "", "", "", "", "", "", "", "", "", "")
                    If dsUnit IsNot Nothing AndAlso dsUnit.Tables(0).Rows.Count > 0 Then dg1.Item(11, i).Value = Trim(dsUnit.Tables(0).Rows(0)("BaseUOM") & "")
                    ' A missing expiry is shown as today's server date. This keeps SaveData's
                    ' CDate of column 13 from failing, and a later save stores that date.
                    If IsDBNull(.Rows(i)("ExpireDate")) Then
                        dg1.Item(13, i).Value = Format(pc_GetServerDateTime(), "yyyy-MM-dd")
                    Else
                        ' The date is kept as "yyyy-MM-dd" text. btnEdit and SaveData convert it
                        ' back to a Date.
                        dg1.Item(13, i).Value = Format(.Rows(i)("ExpireDate"), "yyyy-MM-dd")
                    End If
                Next
            End With

            dg2.Rows.Clear()
            ' Consignment lines are read only when the header flag is set. Otherwise dg2 stays
            ' empty and SaveData writes no consignment rows.
            If chkConsigment.Checked Then
                ds = objTrans.GET_GR_CONSDETAIL(m_strRcvNo)
                With ds.Tables(0)
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                        dg2.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                        dg2.Item(3, i).Value = .Rows(i)("Qty")
                        dg2.Item(4, i).Value = Trim(.Rows(i)("UOM") & "")
                        dg2.Item(5, i).Value = .Rows(i)("Price")
                        dg2.Item(6, i).Value = .Rows(i)("SubTotal")
                        dg2.Item(7, i).Value = Trim(.Rows(i)("BranchID") & "")
                        dg2.Item(8, i).Value = Trim(.Rows(i)("BranchName") & "")
                    Next
                End With
            End If

            ' Totals are recomputed from the loaded grid. The cell-changed handler then sets txtID
            ' and locks the supplier and date when the current row has an item.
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
                ' If SetFormSearchSupplier returns False, no dialog is shown and the supplier
                ' fields are left unchanged.
                If .SetFormSearchSupplier() = True Then
                    .ShowDialog()
                    ' An empty p_strID means the search closed without a selection.
                    If .p_strID <> "" Then
                        txtSuppID.Text = .p_strID
                        ' Fills the supplier name from the chosen id, the same lookup that Enter
                        ' and leaving the field use.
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
