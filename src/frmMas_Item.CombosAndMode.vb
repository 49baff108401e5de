' Fills the item master form's combo boxes and its zone and region check grids from clsMaster
' queries, clears every entry control, and switches the form between browsing and editing.
' InsertCbo binds the category and the two unit combos to the first table of each query result.
' The two grid fillers add one row per returned row and turn STS = 1 into a ticked check cell.
' They write to rows by index starting at 0, so the grids need to be empty first, which
' InsertBlank ensures by clearing them. SetObjectMode then sets which of these controls can be
' used.
Partial Public Class frmMas_Item
    Inherits System.Windows.Forms.Form

    Private Sub InsertCbo()
        Dim ds As DataSet
        Dim oMaster As New clsMaster()
        ds = New DataSet()
        Try

            ds = oMaster.GET_ITEMCATEGORY("", "", "", "", "")
            cboCategory.DataSource = ds.Tables(0)
            cboCategory.DisplayMember = "CategoryName"
            cboCategory.ValueMember = "CategoryID"

            ' Running the query again, instead of reusing the category-style pattern with one
            ' shared table, means the two unit combos are not bound to the same table. If they
            ' were, WinForms would give them one binding position, and picking a base unit would
            ' also change the unit.
            ds = oMaster.GET_UOM("", "")
            cboBaseUOM.DataSource = ds.Tables(0)
            cboBaseUOM.DisplayMember = "UOM"
            cboBaseUOM.ValueMember = "UOM"


            ds = oMaster.GET_UOM("", "")
            cboUOM.DataSource = ds.Tables(0)
            cboUOM.DisplayMember = "UOM"
            cboUOM.ValueMember = "UOM"

            oMaster = Nothing
            ds = Nothing
        Catch ex As Exception
            oMaster = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Differs from InsertChkGrid only in the region source. Here regions come from GET_REGION02
    ''' with no item ID, so their ticks do not depend on strID.
    ''' </summary>
    Private Sub insertChkGridAdd(ByVal strID As String, ByVal editable As Boolean)
        Dim ds As DataSet, dtIdxZone As DataTable, dtIdxRegion As DataTable
        Dim i As Integer
        Dim oMaster As New clsMaster()

        ds = oMaster.GET_ZONE_ITEM("", True, strID, editable)
        dtIdxZone = ds.Tables(0)
        If dtIdxZone.Rows.Count > 0 Then
            For i = 0 To dtIdxZone.Rows.Count - 1
                dgZone.Rows.Add()
                ' A null STS becomes 0, so only a value equal to 1 ticks the box. For example,
                ' null gives False and 1 gives True.
                dgZone.Item(0, i).Value = pc_FixNull(dtIdxZone.Rows(i)("STS"), 0) = 1
                ' Row i is the row just added only when the grid started empty. Leftover rows
                ' would be overwritten and the new rows would be left blank.
                dgZone.Item(1, i).Value = Trim(pc_FixNull(dtIdxZone.Rows(i)("ZoneID"), ""))
                dgZone.Item(2, i).Value = Trim(pc_FixNull(dtIdxZone.Rows(i)("ZoneName"), ""))
                ' The price is stored as text with thousands separators and no decimals, so 12500
                ' shows as "12,500" and a null shows as "0".
                dgZone.Item(3, i).Value = Format(pc_FixNull(dtIdxZone.Rows(i)("SellingPrice"), 0), "#,##0")
            Next
        End If
        dtIdxZone = Nothing


        ds = oMaster.GET_REGION02()
        dtIdxRegion = ds.Tables(0)
        If dtIdxRegion.Rows.Count > 0 Then
            For i = 0 To dtIdxRegion.Rows.Count - 1
                dgRegion.Rows.Add()
                dgRegion.Item(0, i).Value = pc_FixNull(dtIdxRegion.Rows(i)("STS"), 0) = 1
                dgRegion.Item(1, i).Value = Trim(pc_FixNull(dtIdxRegion.Rows(i)("RegionID"), ""))
                dgRegion.Item(2, i).Value = Trim(pc_FixNull(dtIdxRegion.Rows(i)("RegionName"), ""))
            Next
        End If

        dtIdxRegion = Nothing

    End Sub
    Private Sub InsertChkGrid(ByVal strID As String, ByVal editable As Boolean)
        Dim ds As DataSet, dtIdxZone As DataTable, dtIdxRegion As DataTable
        Dim i As Integer
        Dim oMaster As New clsMaster()

        ds = oMaster.GET_ZONE_ITEM("", True, strID, editable)
        dtIdxZone = ds.Tables(0)
        If dtIdxZone.Rows.Count > 0 Then
            For i = 0 To dtIdxZone.Rows.Count - 1
                dgZone.Rows.Add()
                dgZone.Item(0, i).Value = pc_FixNull(dtIdxZone.Rows(i)("STS"), 0) = 1
                dgZone.Item(1, i).Value = Trim(pc_FixNull(dtIdxZone.Rows(i)("ZoneID"), ""))
                dgZone.Item(2, i).Value = Trim(pc_FixNull(dtIdxZone.Rows(i)("ZoneName"), ""))
                dgZone.Item(3, i).Value = Format(pc_FixNull(dtIdxZone.Rows(i)("SellingPrice"), 0), "#,##0")
            Next
        End If
        dtIdxZone = Nothing


        ' The zone query gets editable as it is, but this region query gets its negation.
        ds = oMaster.GET_ITEMREGION(strID, Not editable)
        dtIdxRegion = ds.Tables(0)
        If dtIdxRegion.Rows.Count > 0 Then
            For i = 0 To dtIdxRegion.Rows.Count - 1
                dgRegion.Rows.Add()
                dgRegion.Item(0, i).Value = pc_FixNull(dtIdxRegion.Rows(i)("STS"), 0) = 1
                dgRegion.Item(1, i).Value = Trim(pc_FixNull(dtIdxRegion.Rows(i)("RegionID"), ""))
                dgRegion.Item(2, i).Value = Trim(pc_FixNull(dtIdxRegion.Rows(i)("RegionName"), ""))
            Next
        End If

        dtIdxRegion = Nothing


    End Sub
    Private Sub InsertBlank()
        Try
            txtID.Text = "" : txtName.Text = "" : txtStructName.Text = ""
            txtBarcode1.Text = "" : txtBarcode2.Text = "" : txtBarcode3.Text = ""
            ' A new item starts with an order multiple of 1 and 0 points. All status ticks and
            ' item-type options start unselected.
            txtQtyMultiplyOrder.Text = Format(1, "#0")
            txtPoint.Text = Format(0, "#0")
            chkBOM.Checked = False
            chkKonversi.Checked = False : chkOpenPrice.Checked = False
            chkStsActive.Checked = False : chkPPN.Checked = False
            chkPO.Checked = False : chkSO.Checked = False
            rboKonsinyasi.Checked = False : rboBrgSndr.Checked = False : rboJoinBisnis.Checked = False
            rboStock.Checked = False : rboNonStock.Checked = False : rboService.Checked = False
            dg2.Rows.Clear() : dg3.Rows.Clear() : dg4.Rows.Clear() : dgZone.Rows.Clear() : dgRegion.Rows.Clear()
            lblEntry.Text = "" : lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub


    ''' <summary>
    ''' When True, the form is in browse mode. The list grid and search work, the fields are
    ''' read-only, the save and unit panels are hidden, and Esc triggers btnExit. When False, the
    ''' form is in edit mode and Esc triggers btnCancel.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        dg1.Enabled = pi_blnActive
        pnlBtn.Visible = pi_blnActive
        txtSearch.Enabled = pi_blnActive
        btnSearch.Enabled = pi_blnActive
        If pi_blnActive = True Then
            Me.CancelButton = btnExit
        Else
            Me.CancelButton = btnCancel
        End If
        txtID.ReadOnly = pi_blnActive : txtName.ReadOnly = pi_blnActive : txtStructName.ReadOnly = pi_blnActive
        txtBarcode1.ReadOnly = pi_blnActive : txtBarcode2.ReadOnly = pi_blnActive : txtBarcode3.ReadOnly = pi_blnActive
        txtQtyMultiplyOrder.ReadOnly = pi_blnActive
        txtPoint.ReadOnly = pi_blnActive
        pnlType.Enabled = Not pi_blnActive
        grpStatus.Enabled = Not pi_blnActive
        cboCategory.Enabled = Not pi_blnActive : cboBaseUOM.Enabled = Not pi_blnActive : cboUOM.Enabled = Not pi_blnActive
        ' In edit mode the search box is both disabled and read-only.
        txtSearch.ReadOnly = Not pi_blnActive
        pnlCmdUnit.Enabled = Not pi_blnActive
        pnlCmdUnit.Visible = Not pi_blnActive
        pnlSave.Visible = Not pi_blnActive
        ' The zone and region check columns can only be seen and edited in edit mode. In browse
        ' mode they are hidden.
        dgZone_Check.ReadOnly = pi_blnActive
        dgZone_Check.Visible = Not pi_blnActive
        dgRegion_Check.ReadOnly = pi_blnActive
        dgRegion_Check.Visible = Not pi_blnActive
    End Sub

End Class
