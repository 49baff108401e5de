' Loads a zone master form's data into its controls: the zone list grid (dg1), the item grid (dg2)
' and the branch grid (dg3), plus a category combo. Each loader gets DataSets from clsMaster. Item
' and branch rows are first staged in the form-level tables dsItemGrid and dsBranchGrid, then
' copied into the grids by InsertItemGrid and InsertBranchGrid, which can filter the staged rows
' without another database call. SetObjectMode switches the form between browsing the zone list
' and editing one zone. InsertData fills the fields for the zone ID in txtID.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft
Partial Public Class frmMas_Zone
    Inherits System.Windows.Forms.Form

#Region "Function "
  
    ''' <summary>
    ''' Clears only the ID, name and audit labels. The grids and the Active check box are reset
    ''' separately by InsertData.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtID.Text = ""
            txtName.Text = ""
            lblEntry.Text = ""
            lblUpdate.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Binds cboCategory to all item categories, with a synthetic "ALL" row at index 0 whose
    ''' CategoryID is empty. An empty category is what InsertItemGrid treats as no category filter.
    ''' </summary>
    Private Sub InsertCbo()
        Dim Master As New clsMaster
        Dim ds As DataSet
        Dim ltyp As DataRow

        Try
            m_blnCboCategory = True
            ds = Master.GET_ITEMCATEGORY("", "", "", "", "")

            ltyp = ds.Tables(0).NewRow()
            ltyp("CategoryID") = ""
            ltyp("CategoryName") = "ALL"
            ' InsertAt puts the "ALL" row first so it is the initial selection once the table is
            ' bound.
            ds.Tables(0).Rows.InsertAt(ltyp, 0)
            cboCategory.DataSource = ds.Tables(0)
            cboCategory.DisplayMember = "CategoryName"
            cboCategory.ValueMember = "CategoryID"

            m_blnCboCategory = True
            ' Runs the selection handler once for the initial selection after binding, passing a
            ' fresh EventArgs.
            cboCategory_SelectedIndexChanged(cboCategory, New System.EventArgs)

            Master = Nothing
            ds = Nothing
        Catch ex As Exception
            Master = Nothing
            ds = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub cboCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' True gives browse mode: the zone grid, search box, search button and exit-on-Esc are active,
    ''' and the ID and name are read-only. False gives edit mode: the ID and name become editable,
    ''' and the item/branch filters, check columns, select-all, copy/import, export and save panel
    ''' appear. Every other control follows the flag or its negation.
    ''' </summary>
    Private Sub SetObjectMode(ByVal pi_blnActive As Boolean)
        dg1.Enabled = pi_blnActive
        pnlBtn.Visible = pi_blnActive
        txtSearch.Enabled = pi_blnActive
        btnSearch.Enabled = pi_blnActive
        If pi_blnActive = True Then
            ' CancelButton decides which button Esc triggers. In browse mode it is Exit; while
            ' editing it is Cancel.
            Me.CancelButton = Me.btnExit
        Else
            Me.CancelButton = Me.btnCancel
        End If

        txtID.ReadOnly = pi_blnActive
        txtName.ReadOnly = pi_blnActive

        txtSearch.ReadOnly = Not pi_blnActive
        txtSearchItem.Enabled = Not pi_blnActive
        btnSearchItem.Enabled = Not pi_blnActive
        cboCategory.Enabled = Not pi_blnActive

        txtSearchBranch.Enabled = Not pi_blnActive
        btnSearchBranch.Enabled = Not pi_blnActive

        dg2_Check.ReadOnly = pi_blnActive
        dg2_Check.Visible = Not pi_blnActive
        dg3_Check.ReadOnly = pi_blnActive
        dg3_Check.Visible = Not pi_blnActive

        pnlCmdUnit.Enabled = Not pi_blnActive
        pnlCmdUnit.Visible = Not pi_blnActive
        chkSelectAll.Enabled = Not pi_blnActive
        chkSelectAll.Visible = Not pi_blnActive
        btnCopyBranch.Enabled = Not pi_blnActive
        btnCopyBranch.Visible = Not pi_blnActive
        btnImportBranch.Enabled = Not pi_blnActive
        btnImportBranch.Visible = Not pi_blnActive

        btnExport.Visible = Not pi_blnActive
        pnlSave.Visible = Not pi_blnActive
    End Sub
    ''' <summary>
    ''' Rebuilds dg1 from GET_ZONE, filtered by the trimmed search text. Column 0 is not filled; ID
    ''' and name go to columns 1 and 2.
    ''' </summary>
    Private Sub InsertGrid()
        Dim Master As New clsMaster
        Dim dsData As DataSet
        Dim istrSearch As String
        Dim i As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            istrSearch = Trim(txtSearch.Text)
            dsData = Master.GET_ZONE("", "", "", istrSearch)
            dg1.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()
                        dg1.Item(1, i).Value = Trim(.Rows(i)("ZoneID"))
                        dg1.Item(2, i).Value = Trim(.Rows(i)("ZoneName"))
                    Next i
                End If
            End With
            ' Runs the grid's current-cell handler once after the reload, passing Nothing as the
            ' event args.
            dg1_CurrentCellChanged(dg1, Nothing)
            Master = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Master = Nothing
            dsData = Nothing
            ' The cursor is restored on both the success and the error path, so a failed load does
            ' not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies staged branch rows into dg3, optionally filtered by a prefix match on ID or name.
    ''' m_blnEditCheck is False while rows are written and is set back to True only after a
    ''' successful fill. If an exception occurs, it stays False.
    ''' </summary>
    Private Sub InsertBranchGrid(ByVal pi_dsData As DataSet, Optional ByVal pi_strSearch As String = "")
        Dim dsSearch As New DataSet
        Dim drData() As DataRow
        Dim i As Integer
        Try
            m_blnEditCheck = False
            If pi_strSearch <> "" Then
                ' Single quotes are doubled so the text stays inside the filter literal. For
                ' example, "O'Br" gives "BranchID LIKE 'O''Br%' OR BranchName LIKE 'O''Br%'". The
                ' trailing % makes it a starts-with match.
                drData = pi_dsData.Tables(0).Select("BranchID LIKE '" & Replace(Trim(pi_strSearch), "'", "''") & "%' OR BranchName LIKE '" & Replace(Trim(pi_strSearch), "'", "''") & "%'")
            Else
                ' Select with no arguments returns every row of the staged table.
                drData = pi_dsData.Tables(0).Select()
            End If
            dg3.Rows.Clear()
            If drData.Length > 0 Then
                For i = 0 To drData.Length - 1
                    dg3.Rows.Add()
                    dg3.Item(0, i).Value = drData(i)("Check")
                    dg3.Item(1, i).Value = Trim(drData(i)("BranchID"))
                    dg3.Item(2, i).Value = Trim(drData(i)("BranchName"))
                Next i
            End If

            m_blnEditCheck = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Copies staged item rows into dg2 and can combine two filters. For example, search "A1" with
    ''' category "C" gives "(ItemID LIKE 'A1%' OR ItemName LIKE 'A1%') AND CategoryID = 'C' ". The
    ''' parentheses keep the OR inside the AND.
    ''' </summary>
    Private Sub InsertItemGrid(ByVal pi_dsData As DataSet, Optional ByVal pi_strSearch As String = "", Optional ByVal pi_strCat As String = "")
        Dim dsSearch As New DataSet
        Dim strWhere As String = ""
        Dim drData() As DataRow
        Dim i As Integer
        Try
            m_blnEditCheck = False
            If pi_strSearch <> "" Then
                strWhere = strWhere & "(ItemID LIKE '" & Replace(Trim(pi_strSearch), "'", "''") & "%' OR ItemName LIKE '" & Replace(Trim(pi_strSearch), "'", "''") & "%')"
            End If
            If pi_strCat <> "" Then
                If strWhere <> "" Then strWhere = strWhere & " AND "
                strWhere = strWhere & "CategoryID = '" & Replace(Trim(pi_strCat), "'", "''") & "' "
            End If
            ' When both arguments are empty, strWhere stays "" and Select returns all rows.
            drData = pi_dsData.Tables(0).Select(strWhere)
            dg2.Rows.Clear()
            If drData.Length > 0 Then
                For i = 0 To drData.Length - 1
                    dg2.Rows.Add()
                    dg2.Item(0, i).Value = drData(i)("Check")
                    dg2.Item(1, i).Value = Trim(drData(i)("ItemID"))
                    dg2.Item(2, i).Value = Trim(drData(i)("ItemName"))
                    dg2.Item(3, i).Value = Trim(drData(i)("UOM"))
                    ' The price is shown rounded with thousands separators, so 12500.4 displays as
                    ' "12,500".
                    dg2.Item(4, i).Value = Format(drData(i)("SellingPrice"), "#,##0")
                Next i
            End If

            m_blnEditCheck = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    ''' <summary>
    ''' Stages every item and every branch as unchecked rows with a zero price, for a zone that has
    ''' no saved links yet. Each staged table is then shown through its grid loader.
    ''' </summary>
    Private Sub InsertGridItemAndBranchBlank()
        Dim Master As New clsMaster
        Dim dsData As DataSet
        Dim i, iRow As Integer

        Try
            dsData = Master.GET_ITEM("", 1, "", "", "", "", "", "", "", "", "", "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' The row index is read before Add, so new rows are appended correctly
                        ' even if the staged table already holds rows.
                        iRow = dsItemGrid.Tables(0).Rows.Count
                        dsItemGrid.Tables(0).Rows.Add()
                        dsItemGrid.Tables(0).Rows(iRow)("Check") = False
                        dsItemGrid.Tables(0).Rows(iRow)("ItemID") = Trim(.Rows(i)("ItemId"))
                        dsItemGrid.Tables(0).Rows(iRow)("ItemName") = Trim(.Rows(i)("ItemName"))
                        dsItemGrid.Tables(0).Rows(iRow)("UOM") = Trim(.Rows(i)("BaseUOM"))
                        dsItemGrid.Tables(0).Rows(iRow)("SellingPrice") = 0
                    Next

                End If
            End With
            Call InsertItemGrid(dsItemGrid, "", "")

            dsData = Master.GET_BRANCH1("", 1, "", "", "", "", "", "", False)
            dg3.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        iRow = dsBranchGrid.Tables(0).Rows.Count
                        dsBranchGrid.Tables(0).Rows.Add()
                        dsBranchGrid.Tables(0).Rows(iRow)("Check") = False
                        dsBranchGrid.Tables(0).Rows(iRow)("BranchID") = Trim(.Rows(i)("BranchId"))
                        dsBranchGrid.Tables(0).Rows(iRow)("BranchName") = Trim(.Rows(i)("BranchName"))
                    Next i
                End If
            End With
            Call InsertBranchGrid(dsBranchGrid, "")

            Master = Nothing
            dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Master = Nothing
            dsData = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Stages the items and branches returned for the zone in txtID, ticking each one whose STS is
    ''' 1, then shows them through the grid loaders.
    ''' </summary>
    Private Sub InsertGridItemAndBranch()
        Dim Master As New clsMaster
        Dim dsData As DataSet
        Dim i, iRow As Integer

        Try
            dsData = Master.GET_ZONE_ITEM(Trim(txtID.Text), False, "", False)
            dg2.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' Rows are addressed by the source index i. This lines up only when
                        ' dsItemGrid starts empty; otherwise the values would land on earlier
                        ' rows.
                        dsItemGrid.Tables(0).Rows.Add()
                        dsItemGrid.Tables(0).Rows(i)("Check") = IIf(.Rows(i)("STS") = 1, True, False)
                        dsItemGrid.Tables(0).Rows(i)("ItemID") = Trim(.Rows(i)("ItemId"))
                        dsItemGrid.Tables(0).Rows(i)("ItemName") = Trim(.Rows(i)("ItemName"))
                        dsItemGrid.Tables(0).Rows(i)("UOM") = Trim(.Rows(i)("BaseUOM"))
                        ' A null price is stored as 0, so the "#,##0" format in InsertItemGrid
                        ' always receives a number.
                        dsItemGrid.Tables(0).Rows(i)("SellingPrice") = pc_FixNull(.Rows(i)("SellingPrice"), 0)
                    Next
                End If
            End With
            Call InsertItemGrid(dsItemGrid, "", "")

            dsData = Master.GET_ZONE_BRANCH(Trim(txtID.Text), False, "")
            dg3.Rows.Clear()
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        ' The same rule holds here: dsBranchGrid must be empty beforehand for
                        ' Rows(i) to be the row just added.
                        dsBranchGrid.Tables(0).Rows.Add()
                        dsBranchGrid.Tables(0).Rows(i)("Check") = IIf(.Rows(i)("STS") = 1, True, False)
                        dsBranchGrid.Tables(0).Rows(i)("BranchID") = Trim(.Rows(i)("BranchId"))
                        dsBranchGrid.Tables(0).Rows(i)("BranchName") = Trim(.Rows(i)("BranchName"))
                    Next i
                End If
            End With
            Call InsertBranchGrid(dsBranchGrid, "")
            Master = Nothing
            dsData = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Master = Nothing
            dsData = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Fills the header, audit labels, item grid and branch grid for the zone ID in txtID. The
    ''' grids are written directly, without going through the staged tables, and every Check cell
    ''' starts as False.
    ''' </summary>
    Private Sub InsertData()
        Dim Master As New clsMaster
        Dim dsData As DataSet
        Dim i As Integer
        Dim istrID As String
        Try
            Me.Cursor = Cursors.WaitCursor
            istrID = Trim(txtID.Text)

            ' Every field is cleared before the ID test, so an empty ID leaves a blank form rather
            ' than the previous zone's data.
            txtName.Text = ""
            chkPosted.Checked = False

            dg2.Rows.Clear()
            dg3.Rows.Clear()

            lblEntry.Text = ""
            lblUpdate.Text = ""

            If istrID = "" Then
                ' The early exit skips the final cursor reset, so the cursor is restored here
                ' first.
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            dsData = Master.GET_ZONE(istrID, "", "", "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    ' Appending "" turns a null ZoneName into an empty string before Trim.
                    txtName.Text = Trim(.Rows(0)("ZoneName") & "")
                    If Trim(pc_FixNull(.Rows(0)("EntryUser"), "")) <> "" Then
                        ' The audit line appears only when the user column is non-blank. The date
                        ' is formatted as day, abbreviated month, year, and 24-hour time.
                        lblEntry.Text = "Entry By : " & Trim(.Rows(0)("EntryUser")) & ", " & Format(.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    If Trim(pc_FixNull(.Rows(0)("UpdateUser"), "")) <> "" Then
                        lblUpdate.Text = "Update By : " & Trim(.Rows(0)("UpdateUser")) & ", " & Format(.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
                    End If
                    ' A null Active value counts as 0, so the box is ticked only when Active
                    ' equals 1.
                    If Trim(pc_FixNull(.Rows(0)("Active"), 0)) = 1 Then
                        chkPosted.Checked = True
                    Else
                        chkPosted.Checked = False
                    End If
                End If
            End With

            ' The second argument here is True, whereas the staging loader passes False. The rows
            ' read afterwards are shown without any STS test.
            dsData = Master.GET_ZONE_ITEM(istrID, True, "", False)
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()
                        dg2.Item(0, i).Value = False
                        dg2.Item(1, i).Value = Trim(.Rows(i)("ItemId"))
                        dg2.Item(2, i).Value = Trim(.Rows(i)("ItemName"))
                        dg2.Item(3, i).Value = pc_FixNull(.Rows(i)("BaseUOM"), "")
                        ' The price is rounded and grouped as in InsertItemGrid, with null shown
                        ' as 0.
                        dg2.Item(4, i).Value = Format(pc_FixNull(.Rows(i)("SellingPrice"), 0), "#,##0")
                    Next i
                End If
            End With

            dsData = Master.GET_ZONE_BRANCH(istrID, True, "")
            With dsData.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg3.Rows.Add()
                        dg3.Item(0, i).Value = False
                        dg3.Item(1, i).Value = Trim(.Rows(i)("BranchId"))
                        dg3.Item(2, i).Value = Trim(.Rows(i)("BranchName"))
                    Next i
                End If
            End With

            Master = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Master = Nothing
            dsData = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
