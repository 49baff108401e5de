Partial Public Class frmTrn_SalesReturnDetail
    Inherits System.Windows.Forms.Form

#Region "Set Form Property"

    ''' <summary>
    ''' Called by the Sales Return list. Returns False only when an exception was shown.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, Optional ByVal pi_strSRetNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        ' The order matters: InsertBlank first resets every field, so Add mode shows an empty
        ' return and Edit or View mode loads the saved record over a clean form. The Posted box
        ' starts disabled and is enabled only further down, for Edit mode.
        Try
            m_FormMode = pi_FormMode
            m_strSRetNo = pi_strSRetNo
            m_strFormName = pi_strFormName

            lblMode.Text = "FORM MODE ADD NEW DATA"
            InsertBlank()
            chkPosted.Enabled = False

            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    lblMode.Text = "FORM MODE EDIT DATA"
                    InsertData()
                    ' The customer and DO of a saved return stay as they are.
                    txtCustID.Enabled = False
                    txtDONo.Enabled = False
                    ' Only a user who holds the approve right on this form name can tick Posted.
                    ' The last argument is passed as False.
                    If pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, False) = True Then
                        chkPosted.Enabled = True
                    End If
                    ' A return that is already posted opens read-only even in Edit mode. Because
                    ' the mode is not View, SetViewOnly leaves btnSave visible in that case.
                    If chkPosted.Checked Then
                        chkPosted.Enabled = False
                        SetViewOnly()
                    End If
                Case FormModeEnum.Enum_View
                    lblMode.Text = "FORM MODE VIEW DATA"
                    InsertData()
                    SetViewOnly()
            End Select
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

#End Region

    ''' <summary>
    ''' Locks the header, amounts and remark, and both hides and disables the item buttons.
    ''' </summary>
    Private Sub SetViewOnly()
        pnlData.Enabled = False
        pnlAmount.Enabled = False
        txtRemark.Enabled = False
        btnAddItem.Visible = False
        btnEdit.Visible = False
        btnDel.Visible = False
        btnAddItem.Enabled = False
        btnEdit.Enabled = False
        btnDel.Enabled = False
        ' Save is removed only in View mode. A posted return opened for edit keeps it.
        If m_FormMode = FormModeEnum.Enum_View Then
            btnSave.Visible = False
            btnSave.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each field gets its add-mode default. The return number shows a placeholder until saving,
    ''' and the date comes from the server clock, not the local one.
    ''' </summary>
    Private Sub InsertBlank()
        Dim objMaster As New clsMaster
        Dim dsSloc As DataSet
        Try
            chkPosted.Checked = False
            txtSRetNo.Text = "<< AUTO NUMBER >>"
            dtpSRetDate.Value = pc_GetServerDateTime()
            txtCustID.Text = ""
            txtCustName.Text = ""
            txtDONo.Text = ""
            txtDODate.Text = ""
            txtRemark.Text = ""
            txtID.Text = ""

            ' The zero amounts use the same formats that InsertData uses for loaded values, so
            ' Format(0, "0.##") shows "0".
            txtDiscRate.Text = Format(0, "0.##")
            txtDiscAmount.Text = Format(0, "#,##0.##")
            txtTaxRate.Text = Format(0, "0.##")
            lblCapSubTotal.Text = Format(0, "#,##0.##")
            lblCapDiscRateAmount.Text = Format(0, "#,##0.##")
            lblCapPPNAmount.Text = Format(0, "#,##0.##")
            lblCapTotal.Text = Format(0, "#,##0.##")

            ' Storage locations for the returned goods; the first one is the default.
            cboSloc.Items.Clear()
            dsSloc = objMaster.GET_SLOC("", "")
            ' When GET_SLOC returns Nothing, the list stays empty and the combo text stays
            ' cleared.
            If dsSloc IsNot Nothing Then
                For i As Integer = 0 To dsSloc.Tables(0).Rows.Count - 1
                    cboSloc.Items.Add(Trim(dsSloc.Tables(0).Rows(i)("SlocName") & ""))
                Next
            End If
            If cboSloc.Items.Count > 0 Then cboSloc.Text = cboSloc.Items(0)

            dg1.Rows.Clear()
            pnlEdit.Visible = False
            pnlAdd.Visible = False
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim objMaster As New clsMaster
        Dim ds As DataSet
        Dim i As Integer
        Try
            ' With no return number there is nothing to load, and the blank values from
            ' InsertBlank remain.
            If Trim(m_strSRetNo) = "" Then Exit Sub

            ds = objTrans.GET_SRET1("", "", m_strSRetNo, "", "", "", "", "", "", "")
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' A StsPosted of 1 means posted. A null value counts as 0, which is not
                    ' posted.
                    chkPosted.Checked = IIf(pc_FixNull(.Rows(0)("StsPosted"), 0) = 1, True, False)
                    txtSRetNo.Text = Trim(.Rows(0)("SRetNo") & "")
                    dtpSRetDate.Value = .Rows(0)("SRetDate")
                    txtCustID.Text = Trim(.Rows(0)("CustomerID") & "")
                    txtCustName.Text = Trim(.Rows(0)("CustomerName") & "")
                    txtDONo.Text = Trim(.Rows(0)("DONo") & "")
                    ' A null DO date leaves the text blank, as InsertBlank set it.
                    If Not IsDBNull(.Rows(0)("DODate")) Then txtDODate.Text = Format(.Rows(0)("DODate"), "dd-MMM-yyyy")
                    txtRemark.Text = Trim(.Rows(0)("Remark") & "")
                    txtDiscRate.Text = Format(pc_FixNull(.Rows(0)("DiscRate"), 0), "0.##")
                    txtDiscAmount.Text = Format(pc_FixNull(.Rows(0)("DiscAmount1"), 0), "#,##0.##")
                    txtTaxRate.Text = Format(pc_FixNull(.Rows(0)("TaxRate"), 0), "0.##")

                    ' The stored SlocID is mapped back to its name for the combo. When the ID is
                    ' empty or unknown, the first location chosen by InsertBlank stays.
                    If Trim(.Rows(0)("SlocID") & "") <> "" Then
                        Dim dsSloc As DataSet = objMaster.GET_SLOC(Trim(.Rows(0)("SlocID")), "")
                        If dsSloc.Tables(0).Rows.Count > 0 Then cboSloc.Text = Trim(dsSloc.Tables(0).Rows(0)("SlocName") & "")
                    End If

                    ' The entry and update captions appear only when a user is recorded. Otherwise
                    ' they stay empty.
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                End If
            End With

            ' Column 3 is the DO line quantity, the most that can be returned.
            ds = objTrans.GET_SRET2(m_strSRetNo, Trim(txtDONo.Text), "")
            ' The grid is cleared again before refilling, so its rows match the rows returned by
            ' GET_SRET2 one to one, starting at index 0.
            dg1.Rows.Clear()
            With ds.Tables(0)
                For i = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(.Rows(i)("ItemID") & "")
                    dg1.Item(2, i).Value = Trim(.Rows(i)("ItemName") & "")
                    ' A null QTYSISA is shown as 0. Column 4 holds the quantity being returned.
                    dg1.Item(3, i).Value = Format(pc_FixNull(.Rows(i)("QTYSISA"), 0), "#,##0")
                    dg1.Item(4, i).Value = Format(.Rows(i)("Qty"), "#,##0")
                    dg1.Item(5, i).Value = Trim(.Rows(i)("UOM") & "")
                    dg1.Item(6, i).Value = Format(.Rows(i)("Price"), "#,##0.##")
                    dg1.Item(7, i).Value = Format(.Rows(i)("DiscRate"), "0.##")
                    dg1.Item(8, i).Value = Format(.Rows(i)("DiscAmount"), "#,##0.##")
                    dg1.Item(9, i).Value = Format(.Rows(i)("DetailAmount"), "#,##0.##")
                Next
            End With
            dg1_CurrentCellChanged(dg1, Nothing)
            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True while the edit or add panel is open: everything behind it is locked.
    ''' </summary>
    Private Sub SetEditMode(ByVal pi_blnEdit As Boolean)
        ' Passing False unlocks everything again, including Save and Cancel.
        Try
            pnlData.Enabled = Not pi_blnEdit
            dg1.Enabled = Not pi_blnEdit
            pnlAmount.Enabled = Not pi_blnEdit
            txtRemark.Enabled = Not pi_blnEdit
            btnAddItem.Enabled = Not pi_blnEdit
            btnEdit.Enabled = Not pi_blnEdit
            btnDel.Enabled = Not pi_blnEdit
            btnSave.Enabled = Not pi_blnEdit
            btnCancel.Enabled = Not pi_blnEdit
            ' Leaving edit mode makes Escape trigger btnCancel again.
            If pi_blnEdit = False Then Me.CancelButton = btnCancel
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub BrowseCustomer()
        Try
            ' The default instance of the search form is used. An empty p_strID after the dialog
            ' closes means nothing was picked.
            With frmSearch_Customer
                If .SetFormSearchCustomer(Trim(G_strBranchID)) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtCustID.Text = .p_strID
                        ' The customer is looked up again, so the name and the ID spelling come
                        ' from the stored record.
                        GetCustomerInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Function GetCustomerInfo() As Boolean
        Dim objMaster As New clsMaster
        Dim ds As DataSet

        ' Cleared first: an unknown customer leaves the name empty, which BrowseDO and GetDOInfo test.
        txtCustName.Text = ""
        ' An empty ID returns False and leaves the name blank.
        If Trim(txtCustID.Text) = "" Then Return False
        Try
            ' The lookup is limited to the current branch.
            ds = objMaster.GET_CUSTOMER_BRANCH(Trim(txtCustID.Text), Trim(G_strBranchID), 1)
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    ' The typed ID is replaced by the stored one.
                    txtCustID.Text = Trim(.Rows(0)("CustomerId"))
                    txtCustName.Text = Trim(.Rows(0)("CustomerName"))
                End If
            End With
            ' True is returned even when no row matched. In that case only the empty name shows
            ' that the customer is unknown.
            Return True
        Catch ex As Exception
            ' A failed lookup returns False without a message, and the name stays cleared.
            Return False
        End Try
    End Function

    Private Sub BrowseDO()
        Try
            ' An empty name means the typed customer ID was never confirmed by GetCustomerInfo.
            If Trim(txtCustName.Text) = "" Then
                MsgBox("Customer must be filled", MsgBoxStyle.Information, "Insert DO")
                txtCustID.Focus()
                Exit Sub
            End If
            ' The same DOs GetDOInfo accepts: this customer and branch, not yet returned.
            With frmSearch_DO
                ' The search is limited to this customer and the current branch.
                If .SetFormSearchDO(Trim(txtCustID.Text), Trim(G_strBranchID), "0", "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtDONo.Text = .p_strID
                        GetDOInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
