' Fills and checks the item master form: InsertGrid lists items in dg1 from a search, InsertData
' loads one item's fields and its unit, branch and supplier grids, and IsValid checks the form
' before a save. All three read through a clsMaster object, run their work inside Try, and show
' any exception in a message box. InsertData also hands its key and edit flag on to InsertChkGrid,
' and IsValid checks the order unit against the rows InsertData placed in dg2.
Imports System.Data
Imports System.Data.SqlClient
Imports QuadeTo.modProcess

Partial Public Class frmMas_Item
    Inherits System.Windows.Forms.Form

    Private Sub InsertGrid()
        Dim ds As DataSet
        Dim da As clsMaster = New clsMaster()
        Dim sSearchKey As String

        Dim i As Integer

        Try
            Me.Cursor = Cursors.WaitCursor
            sSearchKey = Trim(txtSearch.Text)

            ' The active-only checkbox picks whether the second argument is 1 or left empty; the
            ' search text goes in the ninth position.
            ds = da.GET_ITEM("", IIf(chkActiveOnly.Checked, 1, ""), "", "", "", "", "", "", sSearchKey, "", "", "")

            ' The grid is cleared first, so result row i always fills grid row i.
            dg1.Rows.Clear()

            With ds.Tables(0)
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg1.Rows.Add()

                        ' Only an Active value of 1 ticks column 1; any other value leaves it
                        ' unticked.
                        dg1.Item(1, i).Value = IIf(.Rows(i).Item("Active") = 1, True, False)
                        ' Appending "" turns a null column into a string before Trim.
                        dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemId") & "")
                        dg1.Item(3, i).Value = Trim(.Rows(i).Item("ItemName") & "")

                    Next
                End If
            End With

            ' Runs the current-cell handler directly, with Nothing as its event arguments, so
            ' whatever it updates follows the refilled list.
            dg1_CurrentCellChanged(dg1, Nothing)

            da = Nothing
            ds = Nothing
            ' The wait cursor is reset on both the normal and the error path.
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            da = Nothing
            ds = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub InsertData(ByVal editable As Boolean)
        Dim ds As DataSet
        Dim da As clsMaster = New clsMaster()
        Dim sKeyCode As String

        Dim i As Integer

        Try
            sKeyCode = Trim(txtID.Text)

            ' InsertBlank runs before the empty-key check, so an empty key still goes through it
            ' before the method leaves.
            InsertBlank()

            If sKeyCode = "" Then
                Exit Sub
            End If

            ' If no header row comes back, the fields keep whatever InsertBlank left, but the
            ' unit, branch and supplier grids are still queried with the same key.
            ds = da.GET_ITEM(sKeyCode, "", "", "", "", "", "", "", "", "", "", "")
            With (ds.Tables(0))
                If .Rows.Count > 0 Then
                    txtID.Text = Trim(.Rows(0).Item("ItemId") & "")
                    txtName.Text = Trim(.Rows(0).Item("ItemName") & "")
                    txtStructName.Text = Trim(.Rows(0).Item("ItemStructName") & "")
                    txtBarcode1.Text = Trim(.Rows(0).Item("Barcode1") & "")
                    txtBarcode2.Text = Trim(.Rows(0).Item("Barcode2") & "")
                    txtBarcode3.Text = Trim(.Rows(0).Item("Barcode3") & "")
                    ' "#0" shows a whole number, so 12.6 is shown as "13".
                    txtQtyMultiplyOrder.Text = Format(.Rows(0).Item("QtyMultiplyOrder"), "#0")
                    txtPoint.Text = Format(pc_FixNull(.Rows(0).Item("Point"), 0), "#0")
                    ' The base unit is found by stepping SelectedIndex through every entry until
                    ' SelectedValue matches. Each step raises SelectedIndexChanged, and if nothing
                    ' matches, the selection is cleared.
                    For i = 0 To cboBaseUOM.Items.Count - 1
                        cboBaseUOM.SelectedIndex = i
                        If cboBaseUOM.SelectedValue = .Rows(0).Item("BaseUOM") Then
                            Exit For
                        End If
                    Next
                    ' With three entries and no match, the loop ends with i equal to 3, which is
                    ' what this test catches.
                    If i = cboBaseUOM.Items.Count Then cboBaseUOM.SelectedIndex = -1

                    ' The order unit is set straight by value, with no search loop.
                    cboUOM.SelectedValue = .Rows(0).Item("UOMOrder")

                    cboCategory.SelectedValue = .Rows(0).Item("CategoryId")

                    chkStsActive.Checked = IIf(.Rows(0).Item("Active") = 1, True, False)
                    chkBOM.Checked = IIf(.Rows(0).Item("BOM") = 1, True, False)
                    chkKonversi.Checked = IIf(.Rows(0).Item("Konversi") = 1, True, False)
                    chkOpenPrice.Checked = IIf(.Rows(0).Item("OpenPrice") = 1, True, False)
                    chkPPN.Checked = IIf(.Rows(0).Item("PPN") = 1, True, False)
                    ' Unlike the flags above, StsPO and StsSO go through pc_FixNull with 0 as the
                    ' fallback before the comparison with 1.
                    chkPO.Checked = IIf(pc_FixNull(.Rows(0).Item("StsPO"), 0) = 1, True, False)
                    chkSO.Checked = IIf(pc_FixNull(.Rows(0).Item("StsSO"), 0) = 1, True, False)

                    ' Only an exact match ticks a button. A value that matches none of the three
                    ' leaves the whole group unticked, and IsValid then refuses to save.
                    rboKonsinyasi.Checked = IIf(.Rows(0).Item("ItemType") = "KONSINYASI", True, False)
                    rboBrgSndr.Checked = IIf(.Rows(0).Item("ItemType") = "BARANG SENDIRI", True, False)
                    rboJoinBisnis.Checked = IIf(.Rows(0).Item("ItemType") = "JOIN BISNIS", True, False)

                    rboStock.Checked = IIf(.Rows(0).Item("StatusItem") = "STOCK", True, False)
                    rboNonStock.Checked = IIf(.Rows(0).Item("StatusItem") = "NON STOCK", True, False)
                    rboService.Checked = IIf(.Rows(0).Item("StatusItem") = "SERVICE", True, False)

                    ' Each audit label is set only when its user column is non-empty after
                    ' trimming. The date shows day, short month name, four-digit year and 24-hour
                    ' time.
                    If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " + Trim(.Rows(0).Item("EntryUser")) + ", " + Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                    If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " + Trim(.Rows(0).Item("UpdateUser")) + ", " + Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")

                End If
            End With

            ' Result row i fills grid row i, so the rows line up only while dg2 starts this loop
            ' empty; column 1 holds the unit name that IsValid searches.
            ds = da.GET_ITEMUNIT(sKeyCode, "", "")
            With (ds.Tables(0))
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg2.Rows.Add()

                        dg2.Item(1, i).Value = Trim(pc_FixNull(.Rows(i).Item("UOM"), ""))
                        ' Numeric values are stored as they come, with "" given as the fallback.
                        dg2.Item(2, i).Value = pc_FixNull(.Rows(i).Item("Factor"), "")
                        dg2.Item(3, i).Value = pc_FixNull(.Rows(i).Item("Length"), "")
                        dg2.Item(4, i).Value = pc_FixNull(.Rows(i).Item("Width"), "")
                        dg2.Item(5, i).Value = pc_FixNull(.Rows(i).Item("Height"), "")
                        dg2.Item(6, i).Value = Trim(pc_FixNull(.Rows(i).Item("SizeUnit"), ""))
                        dg2.Item(7, i).Value = pc_FixNull(.Rows(i).Item("Netto"), "")
                        dg2.Item(8, i).Value = pc_FixNull(.Rows(i).Item("Bruto"), "")
                        dg2.Item(9, i).Value = Trim(pc_FixNull(.Rows(i).Item("WeightUnit"), ""))
                    Next
                End If
            End With

            ds = da.GET_ITEMDETAIL(sKeyCode, "", "", "", "", False)
            With (ds.Tables(0))
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg3.Rows.Add()

                        dg3.Item(1, i).Value = Trim(pc_FixNull(.Rows(i).Item("BranchID"), ""))
                        dg3.Item(2, i).Value = Trim(pc_FixNull(.Rows(i).Item("BranchName"), ""))

                    Next
                End If
            End With

            ds = da.GET_ITEM_SUPP(sKeyCode, "")
            With (ds.Tables(0))
                If .Rows.Count > 0 Then
                    For i = 0 To .Rows.Count - 1
                        dg4.Rows.Add()

                        dg4.Item(1, i).Value = Trim(pc_FixNull(.Rows(i).Item("SupplierID"), ""))
                        dg4.Item(2, i).Value = Trim(pc_FixNull(.Rows(i).Item("SupplierName"), ""))
                        ' Price uses "#,##0.00", so 1234.5 shows as "1,234.50"; the discount below
                        ' uses "0.##", so 3.456 shows as "3.46".
                        dg4.Item(3, i).Value = Format(pc_FixNull(.Rows(i).Item("Price"), ""), "#,##0.00")
                        dg4.Item(4, i).Value = Format(pc_FixNull(.Rows(i).Item("StartDate"), ""), "dd-MMM-yyyy")
                        dg4.Item(5, i).Value = Format(pc_FixNull(.Rows(i).Item("EndDate"), ""), "dd-MMM-yyyy")
                        dg4.Item(6, i).Value = Format(pc_FixNull(.Rows(i).Item("DiscountRate"), ""), "0.##")

                    Next
                End If
            End With

            ' This is the only use of editable; it goes, with the key, to InsertChkGrid once the
            ' four grids are loaded.
            InsertChkGrid(sKeyCode, editable)

            da = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            da = Nothing
            ds = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs its checks in a fixed order and stops at the first failure. That failure shows a
    ''' message, focuses the control at fault and returns False.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim ds As DataSet
        Dim da As clsMaster = New clsMaster()
        Dim ErrorMsg As String = "Save Master User"
        Dim f As Boolean
        Dim I As Integer
        Try

            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text & " must be filled", MsgBoxStyle.Information, ErrorMsg)
                txtID.Focus()
                Return False
            End If

            ' The duplicate-ID lookup runs only in add mode, so when editing, the record's own
            ' existing ID is not rejected.
            If m_FormMode = modPublic.FormModeEnum.Enum_Add Then
                ds = da.GET_ITEM(Trim(txtID.Text), "", "", "", "", "", "", "", "", "", "", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text & " Duplicate Input", MsgBoxStyle.Information, ErrorMsg)
                    da = Nothing
                    ds = Nothing
                    txtID.Focus()
                    Return False
                End If
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text & " must be filled", MsgBoxStyle.Information, ErrorMsg)
                txtName.Focus()
                Return False
            End If

            If cboCategory.SelectedIndex < 0 Then
                MsgBox(lblCat.Text & " must be Choose", MsgBoxStyle.Information, ErrorMsg)
                cboCategory.Focus()
                Return False
            End If

            If cboBaseUOM.SelectedIndex < 0 Then
                MsgBox(lblBaseUOM.Text & " must be Choose", MsgBoxStyle.Information, ErrorMsg)
                cboBaseUOM.Focus()
                Return False
            End If

            ' Text that CDbl cannot convert throws. The Catch then shows the exception text and
            ' returns False instead of the friendlier message here.
            If CDbl(txtQtyMultiplyOrder.Text) <= 0 Then
                MsgBox("Multiply Order Qty must be higher than 0", MsgBoxStyle.Information, ErrorMsg)
                txtQtyMultiplyOrder.Focus()
                Return False
            End If

            If cboUOM.SelectedIndex < 0 Then
                MsgBox("Order UOM must be Choose", MsgBoxStyle.Information, ErrorMsg)
                cboUOM.Focus()
                Return False
            End If

            ' When the order unit differs from the base unit, it must appear in column 1 of dg2.
            ' For example, base "PCS" with order "BOX" passes only if some dg2 row holds "BOX".
            If Trim(cboBaseUOM.Text) <> Trim(cboUOM.Text) Then
                If dg2.RowCount > 0 Then
                    f = False
                    For I = 0 To dg2.RowCount - 1
                        If Trim(dg2.Item(1, I).Value) = Trim(cboUOM.Text) Then f = True
                    Next
                    If Not f Then
                        MsgBox("Order UOM must in item unit", MsgBoxStyle.Information, ErrorMsg)
                        cboUOM.Focus()
                        Return False
                    End If
                Else
                    MsgBox("Order UOM must in item unit", MsgBoxStyle.Information, ErrorMsg)
                    cboUOM.Focus()
                    Return False
                End If
            End If

            ' One button must be ticked in the type group and one in the status group below,
            ' matching the values InsertData sets.
            If Not (rboKonsinyasi.Checked Or rboJoinBisnis.Checked Or rboBrgSndr.Checked) Then
                MsgBox("Item Category must be Choose", MsgBoxStyle.Information, ErrorMsg)
                pnlType.Focus()
                Return False
            End If

            If Not (rboStock.Checked Or rboNonStock.Checked Or rboService.Checked) Then
                MsgBox("Status Item must be Choose", MsgBoxStyle.Information, ErrorMsg)
                grpStatus.Focus()
                Return False
            End If

            da = Nothing
            ds = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            da = Nothing
            ds = Nothing
            Return False
        End Try

        ' Reached only when every check has passed without an exception.
        Return True

    End Function

    'Object Designer

End Class
