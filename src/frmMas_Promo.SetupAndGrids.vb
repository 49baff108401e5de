' Partial form class with the setup routines of the promo master screen. It resets every input and
' grid to defaults, fills the zone combo, and switches the form between browse and edit modes. It
' also looks up items through a search dialog and loads the promo list and the branch grid.
' InsertBlank clears the main tab and then calls the three per-tab reset routines.
' InsertGridBranch first calls syncPromoBranchDataset, then merges the server's branch rows with
' dsDataPromoBranch, so ticks made earlier survive a reload with a new filter. Each routine
' catches its own exceptions and reports them in a message box instead of rethrowing.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Drawing.Color
Imports System.Drawing.SystemColors
Imports System

Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

#Region "Procedure"
    Private Sub InsertBlank()

        Try

            ' Only controls placed directly in TabPPromo are visited. Text boxes nested inside
            ' panels or group boxes of that tab keep their text.
            For Each ctl As Control In Me.TabPPromo.Controls
                If TypeOf ctl Is TextBox Then
                    CType(ctl, TextBox).Text = ""

                End If
            Next

            For Each ctlCheck As Control In Me.pnlDays.Controls
                If TypeOf ctlCheck Is CheckBox Then
                    CType(ctlCheck, CheckBox).Checked = False
                End If
            Next

            ' Numeric defaults are implicitly converted to text: multiplier 1, member limit 9999,
            ' promo limit 99999999.
            txtMaxMultiplier.Text = 1
            txtPromoMemberLimit.Text = 9999
            txtPromoLimit.Text = 99999999

            ' Both effective dates start from the server's clock rather than the local machine's.
            dtpEffectDate1.Value = pc_GetServerDateTime()
            dtpEffectDate2.Value = pc_GetServerDateTime()
            ' The string is converted to a Date using the current culture, so the month name must
            ' parse there. The resulting time of day is midnight.
            dtpEffectTime1.Value = "01-" & MonthName(1, False) & "-2014"
            dtpEffectTime2.Value = "01-" & MonthName(1, False) & "-2014"

            dg3.Rows.Clear()
            dg4.Rows.Clear()
            dg5.Rows.Clear()
            dg6.Rows.Clear()
            dg7.Rows.Clear()
            dg8.Rows.Clear()
            dg9.Rows.Clear()
            dg10.Rows.Clear()
            dgDA.Rows.Clear()
            dgGroupM.Rows.Clear()
            dgBGB.Rows.Clear()
            dgBGG.Rows.Clear()
            dgCouponGrp.Rows.Clear()

            txtFilterBranch.Text = ""
            chkSelectAll.Checked = False
            ' Emptying the cached selection tables discards remembered ticks. The next
            ' InsertGridBranch then takes each branch's initial state from the server's STS value
            ' again.
            dsDataPromoBranch.Tables(0).Clear()

            txtFilterGroupM.Text = ""
            chkSelectAllGroupM.Checked = False
            dsDataPromoGroupM.Tables(0).Clear()
            dsDataMultiLevelPrice.Tables(0).Clear()

            txtFilterCouponGrp.Text = ""
            chkSelectAllCouponGrp.Checked = False
            dsDataPromoCouponGrp.Tables(0).Clear()

            ' Format(0, "0.##") gives "0", because the optional decimal places are dropped.
            txt4_BundlingPrice.Text = Format(0, "0.##")

            Call InsertBlankTabDisc()
            Call InsertBlankTabDiscAmount()
            Call InsertBlankTabBundling()

            lblEntry.Text = ""
            lblUpdate.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Binds cboZone to the zone list with an extra first row whose ZoneID is empty and whose name
    ''' is "ALL". InsertGridBranch passes that empty value as cboZone.SelectedValue.
    ''' </summary>
    Private Sub InsertCbo()
        Dim objClass As New clsMaster
        Dim ds As DataSet
        Dim dr As DataRow

        Try

            'ZONE
            ds = objClass.GET_ZONE("", "", "", "")
            dr = ds.Tables(0).NewRow()
            dr("ZoneID") = ""
            dr("ZoneName") = "ALL"
            ds.Tables(0).Rows.InsertAt(dr, 0)

            cboZone.DataSource = ds.Tables(0)
            cboZone.DisplayMember = "ZoneName"
            cboZone.ValueMember = "ZoneID"


            objClass = Nothing
            ds = Nothing

        Catch ex As Exception
            objClass = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'TAB 1
    Private Sub InsertBlankTabDisc()

        ' Resets the discount tab's entry fields. Qty becomes 0, and the discount becomes "0"
        ' through the "0.##" format.
        Try
            txt1_IDItem.Text = ""
            txt1_NameItem.Text = ""
            txt1_Qty.Text = 0
            lbl1_UOM.Text = ""
            txt1_Disc.Text = Format(0, "0.##")


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'TAB DISCOUNT AMOUNT
    Private Sub InsertBlankTabDiscAmount()

        Try
            txtDA_IDItem.Text = ""
            txtDA_NameItem.Text = ""
            txtDA_Qty.Text = 0
            lblDA_UOM.Text = ""
            ' "#,##0.00" always keeps two decimals, so this field shows "0.00", unlike the "0"
            ' shown on the percentage tab.
            txtDA_Disc.Text = Format(0, "#,##0.00")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    'TAB BUNDLING
    Private Sub InsertBlankTabBundling()
        ' Only the item fields are reset here. txt4_BundlingPrice is reset by InsertBlank.
        Try
            txt4_ItemID.Text = ""
            txt4_ItemName.Text = ""
            txt4_Qty.Text = 0
            lbl4_UOM.Text = ""

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' True puts the form in browse mode: the list, search and button panel are active, and header
    ''' fields are read-only. The entry panels, command panels, filters and check columns are hidden
    ''' or disabled. False reverses every setting for editing. Escape maps to btnExit when browsing
    ''' and to btnCancel when editing.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)

        Try
            dg1.Enabled = pi_blnActive
            pnlBtn.Visible = pi_blnActive

            txtSearch.Enabled = pi_blnActive
            btnSearch.Enabled = pi_blnActive

            If pi_blnActive Then
                CancelButton = btnExit
            Else
                CancelButton = btnCancel
            End If


            txtName.ReadOnly = pi_blnActive
            txtStructName.ReadOnly = pi_blnActive
            txtRemark.ReadOnly = pi_blnActive
            txtMaxMultiplier.ReadOnly = pi_blnActive
            txtPromoMemberLimit.ReadOnly = pi_blnActive
            txtPromoLimit.ReadOnly = pi_blnActive

            pnlDays.Enabled = Not pi_blnActive
            dtpEffectDate1.Enabled = Not pi_blnActive
            dtpEffectDate2.Enabled = Not pi_blnActive
            dtpEffectTime1.Enabled = Not pi_blnActive
            dtpEffectTime2.Enabled = Not pi_blnActive

            ' ReadOnly uses the opposite sense from Enabled above. When browsing, the search box
            ' is enabled and writable; when editing, it is disabled.
            txtSearch.ReadOnly = Not pi_blnActive

            pnl1_Input.Enabled = Not pi_blnActive
            pnl1_Input.Visible = Not pi_blnActive
            pnlDA_Input.Enabled = Not pi_blnActive
            pnlDA_Input.Visible = Not pi_blnActive
            pnl4_Input.Enabled = Not pi_blnActive
            pnl4_Input.Visible = Not pi_blnActive
            pnlSave.Visible = Not pi_blnActive

            pnl2_cmd.Enabled = Not pi_blnActive
            pnl2_cmd.Visible = Not pi_blnActive
            pnl3_cmd.Enabled = Not pi_blnActive
            pnl3_cmd.Visible = Not pi_blnActive
            pnlBG_cmd.Enabled = Not pi_blnActive
            pnlBG_cmd.Visible = Not pi_blnActive
            pnl5_cmd.Enabled = Not pi_blnActive
            pnl5_cmd.Visible = Not pi_blnActive

            cboZone.Enabled = Not pi_blnActive
            chkSelectAll.Enabled = Not pi_blnActive
            txtFilterBranch.Enabled = Not pi_blnActive
            btnFilterBranch.Enabled = Not pi_blnActive
            ' Check columns are hidden and read-only while browsing, so branch, member-group and
            ' coupon-group selections can change only in edit mode.
            dg2_Check.ReadOnly = pi_blnActive
            dg2_Check.Visible = Not pi_blnActive

            txtFilterGroupM.Enabled = Not pi_blnActive
            btnFilterGroupM.Enabled = Not pi_blnActive
            dgGroupM_Check.ReadOnly = pi_blnActive
            dgGroupM_Check.Visible = Not pi_blnActive

            txtFilterCouponGrp.Enabled = Not pi_blnActive
            btnFilterCouponGrp.Enabled = Not pi_blnActive
            dgCouponGrp_Check.ReadOnly = pi_blnActive
            dgCouponGrp_Check.Visible = Not pi_blnActive

            btnImportDiscount.Enabled = Not pi_blnActive
            btnImportDA.Enabled = Not pi_blnActive

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the default instance of frmSearch_Item and opens it only when SetFormSearchItem returns
    ''' True. An empty p_strID after the dialog closes leaves all three controls untouched.
    ''' Otherwise the id is written and GetItemInfo fills the name and UOM.
    ''' </summary>
    Private Sub BrowseItem(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label)

        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "", "", "", "", "", "1", "", "", False, "") Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        po_txtId.Text = .p_strID
                        Call GetItemInfo(po_txtId, po_txtName, po_lblUOM)
                    End If
                End If
            End With

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the name box and UOM label from the first matching row. It returns True only when a
    ''' row is found; a lookup with no rows leaves both controls empty and returns False.
    ''' </summary>
    Private Function GetItemInfo(ByVal po_txtId As TextBox, ByVal po_txtName As TextBox, ByVal po_lblUOM As Label) As Boolean
        Dim objClass As New clsMaster
        Dim ds As DataSet

        ' Returns False for an empty id without querying. On a failed query it clears the name and
        ' UOM, shows the error and returns False.
        GetItemInfo = True

        If Trim(po_txtId.Text) = "" Then
            GetItemInfo = False
            Exit Function
        End If

        Try
            ds = objClass.GET_ITEM_SEARCH(Trim(po_txtId.Text), 1, "", "", "", "", "", "", "", "", "", "", "", False, "", "", False, "")
            ' Both outputs are cleared before the result is read, so a stale name never stays
            ' beside a new id.
            po_txtName.Text = ""
            po_lblUOM.Text = ""

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    po_txtName.Text = Trim(.Rows(0)("ItemName"))
                    po_lblUOM.Text = Trim(.Rows(0)("BaseUOM"))
                    GetItemInfo = True
                Else
                    GetItemInfo = False
                End If
            End With

        Catch ex As Exception
            po_txtName.Text = ""
            po_lblUOM.Text = ""
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            GetItemInfo = False
        End Try
    End Function

    ''' <summary>
    ''' Reloads dg1 from GET_PROMO, filtered by the trimmed search text and the active-only box.
    ''' Column 0 is left empty; promo number goes in column 1 and name in column 2.
    ''' </summary>
    Private Sub InsertGrid()
        Dim objClass As New clsTransaction
        Dim ds As DataSet
        Dim w_strSearch As String
        Dim i As Integer

        Try
            Me.Cursor = Cursors.WaitCursor

            w_strSearch = Trim(txtSearch.Text)
            ds = objClass.GET_PROMO("", "", "", w_strSearch, chkActiveOnly.Checked, False)

            dg1.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        ' Appending "" turns a DBNull field into an empty string before Trim.
                        dg1.Item(1, i).Value = Trim(.Rows(i)("PromoNo") & "")
                        dg1.Item(2, i).Value = Trim(.Rows(i)("PromoName") & "")

                    Next
                End If

            End With

            ' Calls the current-cell handler directly, so whatever it drives follows the freshly
            ' loaded list, even when the list is empty.
            Call dg1_CurrentCellChanged(dg1, Nothing)

            objClass = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objClass = Nothing
            ds = Nothing
            ' The wait cursor is restored on both the success and error paths.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertGridBranch()
        Dim objClass As New clsTransaction
        Dim ds As DataSet
        Dim i As Integer, w As Integer
        Dim blnNew As Boolean
        Dim rowNew As Integer

        Try

            ' Runs while dg2 still holds its previous rows, before the grid is cleared below.
            Call syncPromoBranchDataset()

            'Branch
            ds = objClass.GET_PROMOBRANCHANDNEW(Trim(txtID.Text), cboZone.SelectedValue, Trim(txtFilterBranch.Text))

            dg2.Rows.Clear()
            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        ' The server's STS value sets the initial tick: 1 gives checked, and
                        ' anything else gives unchecked.
                        dg2.Item(0, i).Value = IIf(.Rows(i)("STS") = 1, True, False)
                        dg2.Item(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg2.Item(2, i).Value = Trim(.Rows(i)("BranchName"))

                        blnNew = False
                        ' Linear search of the cache for the same branch. A cached Selected value
                        ' overrides STS. For example, a branch with STS 1 but a cached Selected of
                        ' 0 shows unchecked.
                        For w = 0 To dsDataPromoBranch.Tables(0).Rows.Count - 1
                            If dsDataPromoBranch.Tables(0).Rows(w)("BranchId") = Trim(.Rows(i)("BranchId")) Then
                                dg2.Item(0, i).Value = IIf(dsDataPromoBranch.Tables(0).Rows(w)("Selected") = 1, True, False)
                                blnNew = True
                                Exit For
                            End If
                        Next

                        ' blnNew is True when the branch was found in the cache. For an unseen
                        ' branch, a new cache row is appended at index Rows.Count, seeded from STS
                        ' as 1 or 0. Later reloads then reuse it.
                        If blnNew = False Then
                            rowNew = dsDataPromoBranch.Tables(0).Rows.Count
                            dsDataPromoBranch.Tables(0).Rows.Add()
                            dsDataPromoBranch.Tables(0).Rows(rowNew)("Selected") = IIf(.Rows(i)("STS") = 1, 1, 0)
                            dsDataPromoBranch.Tables(0).Rows(rowNew)("BranchId") = Trim(.Rows(i)("BranchId"))
                            dsDataPromoBranch.Tables(0).Rows(rowNew)("BranchName") = Trim(.Rows(i)("BranchName"))
                        End If

                    Next
                End If
            End With

            objClass = Nothing
            ds = Nothing

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objClass = Nothing
            ds = Nothing
        End Try
    End Sub
#End Region

End Class
