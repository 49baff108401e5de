' Loads a supplier's header, price list and sub-region coverage into the form's controls, checks
' the header fields, and packs everything back into three template datasets that clsMaster inserts
' or updates. The m_FormMode field steers each step: Add lists every sub-region unticked, while
' Edit and other modes load the supplier's own area rows. insertChkBlank fills grid dg3 and the
' shared dataset dsSubRegion row for row, and SaveData later reads sub-region IDs, region IDs and
' check flags from dsSubRegion by dg3 row index, so the two must stay in step. btnAdd_Click
' switches to Add mode after a permission check and resets the controls.
Imports Microsoft.Office.Interop

Partial Public Class frmMas_Supplier
    Inherits Form

    Private Sub insertChkBlank(Optional ByVal pi_actv As Boolean = False, Optional ByVal pi_strSuppID As String = "")
        Dim intRow As Integer
        Dim clsM As New clsMaster
        Dim dsSubReg As DataSet
        Dim dt As DataTable
        Try
            ' dsSubRegion is rebuilt on every call so rows from an earlier supplier or mode never
            ' remain. It carries RegionID, which the grid has no column for, so SaveData can read
            ' it later.
            dsSubRegion = Nothing
            dsSubRegion = New DataSet()
            dsSubRegion.Tables.Add("0")
            With dsSubRegion.Tables(0)
                .Columns.Add("Check", GetType(Boolean))
                .Columns.Add("SubRegionID", GetType(String))
                .Columns.Add("SubRegionName", GetType(String))
                .Columns.Add("RegionID", GetType(String))
                .Columns.Add("RegionName", GetType(String))
            End With

            ' The source of the rows depends on the mode: Add takes the full sub-region list, Edit
            ' takes the supplier's area rows with False, and any other mode takes them with True.
            If m_FormMode = FormModeEnum.Enum_Add Then
                dsSubReg = clsM.GET_SUBREGION("", "", "", "", "")
            ElseIf m_FormMode = FormModeEnum.Enum_Edit Then
                dsSubReg = clsM.GET_SUPPLIERAREA(pi_strSuppID, False)
            Else
                dsSubReg = clsM.GET_SUPPLIERAREA(pi_strSuppID, True)
            End If

            dt = dsSubReg.Tables(0)
            ' Clearing the grid first makes grid row n and dataset row n refer to the same
            ' sub-region, because both are filled from index 0 in the same loop.
            dg3.Rows.Clear()
            If dt.Rows.Count > 0 Then
                For intRow = 0 To dt.Rows.Count - 1
                    dg3.Rows.Add()
                    If m_FormMode = FormModeEnum.Enum_Add Then
                        dg3.Item(0, intRow).Value = False
                    Else
                        ' An Active value of 0 unticks the row and any other value ticks it, so 1
                        ' shows as ticked.
                        dg3.Item(0, intRow).Value = IIf(dt.Rows(intRow).Item("Active") = 0, False, True)
                    End If

                    dg3.Item(1, intRow).Value = Trim(dt.Rows(intRow).Item("SubRegionID"))
                    dg3.Item(2, intRow).Value = Trim(dt.Rows(intRow).Item("SubRegionName"))
                    dg3.Item(3, intRow).Value = Trim(dt.Rows(intRow).Item("RegionName"))

                    ' Rows.Add followed by indexing with intRow works only because the table
                    ' starts empty, so the nth added row has index n.
                    dsSubRegion.Tables(0).Rows.Add()
                    dsSubRegion.Tables(0).Rows(intRow).Item("Check") = dg3.Item(0, intRow).Value
                    dsSubRegion.Tables(0).Rows(intRow).Item("SubRegionID") = Trim(dg3.Item(1, intRow).Value)
                    dsSubRegion.Tables(0).Rows(intRow).Item("SubRegionName") = Trim(dg3.Item(2, intRow).Value)
                    ' RegionID comes from the source row, since dg3 only holds the name in column
                    ' 3.
                    dsSubRegion.Tables(0).Rows(intRow).Item("RegionID") = Trim(dt.Rows(intRow).Item("RegionID"))
                    dsSubRegion.Tables(0).Rows(intRow).Item("RegionName") = Trim(dg3.Item(3, intRow).Value)
                Next
            Else
                ' When the supplier has no area rows, Edit and Add fall back to listing every
                ' sub-region unticked so the user can choose. Any other mode leaves the grid and
                ' dsSubRegion empty.
                If m_FormMode = FormModeEnum.Enum_Edit Or m_FormMode = FormModeEnum.Enum_Add Then
                    dsSubReg = clsM.GET_SUBREGION("", "", "", "", "")
                    If dsSubReg.Tables(0).Rows.Count > 0 Then
                        For intRow = 0 To dsSubReg.Tables(0).Rows.Count - 1
                            dg3.Rows.Add()
                            dg3.Item(0, intRow).Value = False
                            ' Grid cells take the raw values here, while the dataset copies below
                            ' are trimmed.
                            dg3.Item(1, intRow).Value = dsSubReg.Tables(0).Rows(intRow).Item("SubRegionID")
                            dg3.Item(2, intRow).Value = dsSubReg.Tables(0).Rows(intRow).Item("SubRegionName")
                            dg3.Item(3, intRow).Value = dsSubReg.Tables(0).Rows(intRow).Item("RegionName")

                            dsSubRegion.Tables(0).Rows.Add()
                            dsSubRegion.Tables(0).Rows(intRow).Item("Check") = dg3.Item(0, intRow).Value
                            dsSubRegion.Tables(0).Rows(intRow).Item("SubRegionID") = Trim(dg3.Item(1, intRow).Value)
                            dsSubRegion.Tables(0).Rows(intRow).Item("SubRegionName") = Trim(dg3.Item(2, intRow).Value)
                            dsSubRegion.Tables(0).Rows(intRow).Item("RegionID") = Trim(dsSubReg.Tables(0).Rows(intRow).Item("RegionID"))
                            dsSubRegion.Tables(0).Rows(intRow).Item("RegionName") = Trim(dg3.Item(3, intRow).Value)
                        Next
                    End If
                End If
            End If

            dt = Nothing
            clsM = Nothing
            dsSubReg = Nothing
        Catch ex As Exception
            clsM = Nothing
            dsSubReg = Nothing
            ' On an error the message is shown and dsSubRegion may hold only the rows added before
            ' the failure.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertData()
        Dim ds As DataSet
        Dim dtMas As DataTable
        Dim intRow As Integer
        Dim clsMas As New clsMaster
        Dim strCode, strSearch As String
        Dim dtPrice As DataTable
        Dim intPrice As Integer
        Try
            ' The code is read before InsertBlank and InsertCbo run, so whatever those calls do to
            ' txtID does not change which supplier is fetched. With an empty code the form is only
            ' reset.
            strCode = Trim(txtID.Text)

            InsertBlank()
            InsertCbo()

            If strCode = "" Then
                Exit Sub
            End If

            strSearch = Trim(txtSearch.Text)

            ds = clsMas.GET_SUPPLIER(strCode, "", "", "", "", "", False)

            dtMas = ds.Tables(0)
            If dtMas.Rows.Count > 0 Then
                ' Each pass overwrites the same controls, so with several rows the last row wins
                ' for fields read with intRow. The dates, sub-region, bank and audit labels always
                ' come from row 0.
                For intRow = 0 To dtMas.Rows.Count - 1
                    txtID.Text = Trim(dtMas.Rows(intRow).Item("SupplierId") & "")
                    txtName.Text = Trim(dtMas.Rows(intRow).Item("SupplierName") & "")
                    ' Only an Active value of 1 ticks the box; any other value leaves it unticked.
                    chkStsActive.Checked = IIf(dtMas.Rows(intRow).Item("Active") = 1, True, False)

                    ' The picker's current value is passed as the fallback argument to pc_FixNull.
                    dtpRegisterDate.Value = pc_FixNull(dtMas.Rows(0).Item("RegisterDate"), dtpRegisterDate.Value)
                    dtpContractDate.Value = pc_FixNull(dtMas.Rows(0).Item("ContractDate"), dtpContractDate.Value)

                    txtPICName.Text = Trim(dtMas.Rows(intRow).Item("PICName") & "")
                    txtAddress.Text = Trim(dtMas.Rows(intRow).Item("Address") & "")
                    Dim intSubRgn As Integer
                    ' The combo is matched by selecting each item in turn and comparing
                    ' SelectedValue with the stored ID, stopping at the first match. With three
                    ' items and a match at index 1 the loop exits with index 1 selected. With no
                    ' match the last item stays selected.
                    For intSubRgn = 0 To cboSubRegion.Items.Count - 1
                        cboSubRegion.SelectedIndex = intSubRgn
                        If cboSubRegion.SelectedValue = dtMas.Rows(0).Item("SubRegionID") & "" Then
                            Exit For
                        End If
                    Next

                    txtPhone1.Text = Trim(dtMas.Rows(intRow).Item("Phone1") & "")
                    txtPhone2.Text = Trim(dtMas.Rows(intRow).Item("Phone2") & "")
                    txtFax1.Text = Trim(dtMas.Rows(intRow).Item("Fax1") & "")
                    txtFax2.Text = Trim(dtMas.Rows(intRow).Item("Fax2") & "")
                    txtEmail1.Text = Trim(dtMas.Rows(intRow).Item("Email1") & "")
                    txtEmail2.Text = Trim(dtMas.Rows(intRow).Item("Email2") & "")
                    txtEmail3.Text = Trim(dtMas.Rows(intRow).Item("Email3") & "")

                    txtNPWPNo.Text = Trim(dtMas.Rows(intRow).Item("NPWPNo") & "")
                    txtNPWPName.Text = Trim(dtMas.Rows(intRow).Item("NPWPName") & "")
                    txtNPWPAddr.Text = Trim(dtMas.Rows(intRow).Item("NPWPAddress") & "")

                    cboBank.SelectedValue = dtMas.Rows(0).Item("BankId")
                    txtBankAccNo.Text = Trim(dtMas.Rows(intRow).Item("NoRekening") & "")
                    txtBankAccName.Text = Trim(dtMas.Rows(intRow).Item("NamaRekening") & "")

                    ' Term of payment uses grouping with no decimals, so 1500 shows as "1,500".
                    ' Discount and PPN show up to two decimals, so 2.5 shows as "2.5" and 10 as
                    ' "10".
                    txtTOP.Text = Format(pc_FixNull(dtMas.Rows(intRow).Item("TermOfPayment"), 0), "#,##0")
                    txtDiscRate.Text = Format(pc_FixNull(dtMas.Rows(intRow).Item("Discount"), 0), "0.##")
                    txtPPN.Text = Format(pc_FixNull(dtMas.Rows(intRow).Item("PPN"), 0), "0.##")

                    txtRemark.Text = Trim(dtMas.Rows(intRow).Item("Remark") & "")

                    ' The audit labels are written only when a user name is stored; otherwise they
                    ' keep their current text.
                    If Not Trim(pc_FixNull(dtMas.Rows(0).Item("EntryUser"), "")) = "" Then
                        lblEntry.Text = "Entry By : " & Trim(dtMas.Rows(0).Item("EntryUser")) & ", " & Format(dtMas.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Not Trim(pc_FixNull(dtMas.Rows(0).Item("UpdateUser"), "")) = "" Then
                        lblUpdate.Text = "Update By : " & Trim(dtMas.Rows(0).Item("UpdateUser")) & ", " & Format(dtMas.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                Next
            End If

            dtMas = Nothing
            ' Price rows are written by index intPrice, so they line up only when dg2 has no rows
            ' before the loop. Column 0 is not filled.
            ds = clsMas.GET_SUPPLIER_PRICELIST(strCode, "", "", "", "", "")
            dtPrice = ds.Tables(0)
            If dtPrice.Rows.Count > 0 Then

                For intPrice = 0 To dtPrice.Rows.Count - 1
                    dg2.Rows.Add()
                    dg2.Item(1, intPrice).Value = Trim(dtPrice.Rows(intPrice).Item("ItemId"))
                    dg2.Item(2, intPrice).Value = Trim(dtPrice.Rows(intPrice).Item("ItemName"))
                    ' Dates are shown as day, short month name and year. SaveData parses this text
                    ' back with CDate.
                    dg2.Item(3, intPrice).Value = Format(dtPrice.Rows(intPrice).Item("StartDate"), "dd-MMM-yyyy")
                    dg2.Item(4, intPrice).Value = Format(dtPrice.Rows(intPrice).Item("EndDate"), "dd-MMM-yyyy")

                    dg2.Item(5, intPrice).Value = Format(dtPrice.Rows(intPrice).Item("DiscountRate"), "0.##")
                    ' Price shows grouping and two decimals, and the order multiple shows as a
                    ' whole number.
                    dg2.Item(6, intPrice).Value = Format(dtPrice.Rows(intPrice).Item("Price"), "#,##0.00")
                    dg2.Item(7, intPrice).Value = Format(dtPrice.Rows(intPrice).Item("QtyMultiplyOrder"), "#0")
                    dg2.Item(8, intPrice).Value = Trim(dtPrice.Rows(intPrice).Item("UOMOrder"))
                Next
            End If

            dtPrice = Nothing

            clsMas = Nothing
            ds = Nothing
        Catch ex As Exception
            clsMas = Nothing
            ds = Nothing

            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order: ID, duplicate ID (Add only), name, then sub-region. The first
    ''' failure shows a message, focuses the control and returns False. An exception also returns
    ''' False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim clsM As New clsMaster
        Dim ds As DataSet
        Dim strTitle As String
        Try
            strTitle = "Save Member"

            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, strTitle)
                txtID.Focus()
                Return False
            End If

            ' The duplicate lookup runs only in Add mode, because in Edit the ID is expected to
            ' exist already.
            If m_FormMode = FormModeEnum.Enum_Add Then
                ds = clsM.GET_SUPPLIER(Trim(txtID.Text), "", "", "", "", "", False)
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, strTitle)
                    clsM = Nothing
                    ds = Nothing
                    txtID.Focus()
                    Return False
                End If
                clsM = Nothing
                ds = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, strTitle)
                txtName.Focus()
                Return False
            End If

            ' A SelectedIndex below 0 means no sub-region is chosen.
            If cboSubRegion.SelectedIndex < 0 Then
                MsgBox("Sub Region must be Choose", MsgBoxStyle.Information, strTitle)
                cboSubRegion.Focus()
                Return False
            End If

        Catch ex As Exception
            clsM = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds one header row, one row per dg2 line and one row per dg3 line into templates from
    ''' pc_GetDSTemplate, then calls INSERT_SUPPLIER or UPDATE_SUPPLIER by mode. It returns
    ''' clsMaster's result, or False after an error. In a mode other than Add or Edit no call is
    ''' made and the function's default False is returned.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim dsMst As DataSet
        Dim dtMst As DataTable
        Dim dsPrice As DataSet
        Dim dtPrice As DataTable
        Dim dsRgn As DataSet
        Dim dtRgn As DataTable
        Dim clsM As New clsMaster
        Dim intPrice, intRegn As Integer
        Dim intRowRegn As Integer
        Try
            Me.Cursor = Cursors.WaitCursor

            dsMst = pc_GetDSTemplate("M_Supplier")

            dtMst = dsMst.Tables(0)
            dtMst.Rows.Add()

            dtMst.Rows(0).Item("SupplierId") = Trim(txtID.Text)
            dtMst.Rows(0).Item("SupplierName") = Trim(txtName.Text)
            dtMst.Rows(0).Item("RegisterDate") = dtpRegisterDate.Value
            dtMst.Rows(0).Item("ContractDate") = dtpContractDate.Value
            dtMst.Rows(0).Item("PICName") = Trim(txtPICName.Text)
            dtMst.Rows(0).Item("Address") = Trim(txtAddress.Text)
            dtMst.Rows(0).Item("SubRegionID") = Trim(cboSubRegion.SelectedValue)
            dtMst.Rows(0).Item("Phone1") = Trim(txtPhone1.Text)
            dtMst.Rows(0).Item("Phone2") = Trim(txtPhone2.Text)
            dtMst.Rows(0).Item("Fax1") = Trim(txtFax1.Text)
            dtMst.Rows(0).Item("Fax2") = Trim(txtFax2.Text)
            dtMst.Rows(0).Item("Email1") = Trim(txtEmail1.Text)
            dtMst.Rows(0).Item("Email2") = Trim(txtEmail2.Text)
            dtMst.Rows(0).Item("Email3") = Trim(txtEmail3.Text)
            dtMst.Rows(0).Item("NPWPNo") = Trim(txtNPWPNo.Text)
            dtMst.Rows(0).Item("NPWPName") = Trim(txtNPWPName.Text)
            dtMst.Rows(0).Item("NPWPAddress") = Trim(txtNPWPAddr.Text)

            dtMst.Rows(0).Item("BankId") = Trim(cboBank.SelectedValue)
            dtMst.Rows(0).Item("NoRekening") = Trim(txtBankAccNo.Text)
            dtMst.Rows(0).Item("NamaRekening") = Trim(txtBankAccName.Text)

            ' CDbl throws on text it cannot convert, such as an empty box. The Catch then shows
            ' the message and returns False, so nothing is saved.
            dtMst.Rows(0).Item("TermOfPayment") = CDbl(txtTOP.Text)
            dtMst.Rows(0).Item("Discount") = CDbl(txtDiscRate.Text)
            dtMst.Rows(0).Item("PPN") = CDbl(txtPPN.Text)

            dtMst.Rows(0).Item("Active") = IIf(chkStsActive.Checked, 1, 0)
            dtMst.Rows(0).Item("Remark") = Trim(txtRemark.Text)

            dtMst.Rows(0).Item("EntryUser") = G_strUserID
            ' Entry and update audit fields are both stamped on every save. pc_GetServerDateTime
            ' is called separately for each field.
            dtMst.Rows(0).Item("EntryDate") = pc_GetServerDateTime()
            dtMst.Rows(0).Item("UpdateUser") = G_strUserID
            dtMst.Rows(0).Item("UpdateDate") = pc_GetServerDateTime()

            dtMst = Nothing
            dsPrice = pc_GetDSTemplate("M_PriceList")
            ' With no price lines, dsPrice is still passed on as the empty template.
            If dg2.RowCount > 0 Then
                dtPrice = dsPrice.Tables(0)

                For intPrice = 0 To dg2.RowCount - 1
                    dtPrice.Rows.Add()
                    dtPrice.Rows(intPrice).Item("SupplierID") = Trim(txtID.Text)
                    dtPrice.Rows(intPrice).Item("ItemId") = Trim(dg2.Item(1, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("StartDate") = CDate(dg2.Item(3, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("EndDate") = CDate(dg2.Item(4, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("DiscountRate") = CDbl(dg2.Item(5, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("Price") = CDbl(dg2.Item(6, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("QtyMultiplyOrder") = CDbl(dg2.Item(7, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("UOMOrder") = Trim(dg2.Item(8, intPrice).Value)
                    dtPrice.Rows(intPrice).Item("UpdateUser") = G_strUserID
                    dtPrice.Rows(intPrice).Item("UpdateDate") = pc_GetServerDateTime()
                Next

                dtPrice = Nothing
            End If

            dsRgn = pc_GetDSTemplate("M_SupplierArea")
            If dg3.RowCount > 0 Then
                dtRgn = dsRgn.Tables(0)
                ' intRowRegn advances once per pass, so it always equals intRegn here.
                intRowRegn = 0
                For intRegn = 0 To dg3.RowCount - 1
                    dtRgn.Rows.Add()
                    dtRgn.Rows(intRowRegn).Item("SupplierId") = Trim(txtID.Text)
                    ' Area rows are read from dsSubRegion by dg3 row index, which needs
                    ' dsSubRegion to hold at least dg3.RowCount rows, as insertChkBlank leaves it.
                    ' The Active flag comes from the dataset's Check column, not from the grid
                    ' cell.
                    dtRgn.Rows(intRowRegn).Item("SubRegionID") = Trim(dsSubRegion.Tables(0).Rows(intRegn).Item("SubRegionID"))
                    dtRgn.Rows(intRowRegn).Item("RegionID") = Trim(dsSubRegion.Tables(0).Rows(intRegn).Item("RegionID"))
                    dtRgn.Rows(intRowRegn).Item("Active") = IIf(dsSubRegion.Tables(0).Rows(intRegn).Item("Check"), 1, 0)
                    dtRgn.Rows(intRowRegn).Item("UpdateUser") = G_strUserID
                    dtRgn.Rows(intRowRegn).Item("UpdateDate") = pc_GetServerDateTime()

                    intRowRegn = intRowRegn + 1
                Next

                dtRgn = Nothing
            End If

            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = clsM.INSERT_SUPPLIER(dsMst, dsPrice, dsRgn)
                Case FormModeEnum.Enum_Edit
                    SaveData = clsM.UPDATE_SUPPLIER(dsMst, dsPrice, dsRgn)
            End Select


            clsM = Nothing
            dsMst = Nothing
            ' The cursor is restored on both the success and the error path.
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            clsM = Nothing
            dsMst = Nothing
            Me.Cursor = Cursors.Default
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function


    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Try
            ' Leaves Add mode unchanged when pc_IsUserValid rejects the insert right for this
            ' form.
            If Not pc_IsUserValid(G_strUserID, Me.Name, ProcessEnum.Enum_Insert, True) Then
                Exit Sub
            End If

            lblMode.Text = "FORM MODE ADD NEW DATA"
            ' The mode is set before insertChkBlank because that method picks its data source from
            ' m_FormMode. No supplier ID is passed, since the Add path does not use it.
            m_FormMode = FormModeEnum.Enum_Add
            insertChkBlank()

            InsertBlank()
            InsertCbo()

            ' txtID is enabled after SetObjectMode, so it stays editable whatever SetObjectMode
            ' does to it.
            SetObjectMode(False)
            txtID.Enabled = True

            txtID.Focus()

            ' A new supplier always starts active, and the box is locked so that cannot be changed
            ' while adding.
            chkStsActive.Checked = True
            chkStsActive.Enabled = False
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
