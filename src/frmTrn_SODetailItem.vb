''' <summary>
''' A dialog for entering or editing one order line (item, quantity, unit, price and two cascading
''' discount rates) that computes the line amounts and hands a one-row DataSet to the parent form.
''' SetFormSODetailItem must run before the form is shown; it stores the mode and line number,
''' clears the fields, and in edit mode refills them from the passed values plus item and unit
''' lookups. The item ID is resolved on Enter, on F1 browse or on leaving the box, and each numeric
''' box reformats itself on leaving and recalculates totals through InsertTotal. OK validates,
''' builds the row and calls the parent's Grid_Add or Grid_Edit; in add mode the form stays open and
''' moves on to the next line number.
''' </summary>
Public Class frmTrn_SODetailItem
    ''' <summary>
    ''' Set in SetFormSODetailItem; decides whether SaveData calls Grid_Add or Grid_Edit and whether
    ''' OK closes the form or prepares the next line.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Line number of the row being entered, written to the NoSeq column and incremented after each
    ''' successful add.
    ''' </summary>
    Private m_intNoUrut As Integer
    ''' <summary>
    ''' Receives the saved row; the caller must set it before OK is pressed, since SaveData calls
    ''' its methods directly.
    ''' </summary>
    Public MyParForm As frmTrn_SODetail

    ''' <summary>
    ''' Returns True when setup succeeds and False after showing the message of any exception; the
    ''' optional values are read only in edit mode, where they restore an existing line.
    ''' </summary>
    Function SetFormSODetailItem(ByVal pi_FormMode As Integer, _
                                ByVal pi_intNoUrut As Integer, _
                                Optional ByVal pi_strItemID As String = "", _
                                Optional ByVal pi_dblQty As Double = 0, _
                                Optional ByVal pi_strUOM As String = "", _
                                Optional ByVal pi_dblPrice As Double = 0, _
                                Optional ByVal pi_dblDiscRate1 As Double = 0, _
                                Optional ByVal pi_dblDiscRate2 As Double = 0) As Boolean
        Dim objClass As New clsMaster
        Dim ds_Item As DataSet
        Dim ds_ItemUnit As DataSet
        Try
            m_FormMode = pi_FormMode
            m_intNoUrut = pi_intNoUrut
            lblMode.Text = "Add Item No." & m_intNoUrut
            ' Clearing first means add mode starts blank and edit mode only overwrites what it
            ' restores.
            Call InsertBlank()
            If m_FormMode = FormModeEnum.Enum_Edit Then
                lblMode.Text = "Edit Item No." & m_intNoUrut
                txtItemID.Text = Trim(pi_strItemID)
                ' The item box is disabled in edit mode, so an existing line can change its
                ' quantity, price and discounts but not its item.
                txtItemID.Enabled = False
                ' Used only to refill name and base unit; if no row comes back those stay blank.
                ds_Item = objClass.GET_ITEM(Trim(txtItemID.Text), "", "", "", "", "", "", "", "", "", "", "")
                If ds_Item.Tables(0).Rows.Count > 0 Then
                    txtItemName.Text = Trim(ds_Item.Tables(0).Rows(0)("ItemName"))
                    txtBaseUOM.Text = Trim(ds_Item.Tables(0).Rows(0)("BaseUOM"))
                End If
                ' The factor is looked up for the line's stored unit, not the item's default order
                ' unit; if none is found it stays "0" from InsertBlank, which makes BaseQty 0 on
                ' save.
                ds_ItemUnit = objClass.GET_ITEMUNIT(Trim(txtItemID.Text), pi_strUOM, "")
                If ds_ItemUnit.Tables(0).Rows.Count > 0 Then
                    txtFactor.Text = Trim(ds_ItemUnit.Tables(0).Rows(0)("Factor"))
                End If
                ' Edit keeps the unit stored on the line rather than the order unit GetItemInfo
                ' would choose.
                lblUOM.Text = Trim(pi_strUOM)
                txtQty.Text = Format(pi_dblQty, "#,##0.##")
                txtPrice.Text = Format(pi_dblPrice, "#,##0.##")
                txtDiscRate1.Text = Format(pi_dblDiscRate1, "0.##")
                txtDiscRate2.Text = Format(pi_dblDiscRate2, "0.##")
                ' InsertBlank zeroed the amount labels, so they are recomputed from the restored
                ' values.
                Call InsertTotal()
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resets every input and amount label; Format(0, "#,##0.##") yields "0", and the factor is set
    ''' to "0" so an unresolved unit gives zero base quantity.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtItemID.Text = ""
            txtItemName.Text = ""
            lblUOM.Text = ""
            txtBaseUOM.Text = ""
            txtFactor.Text = "0"
            txtQty.Text = Format(0, "#,##0.##")
            txtPrice.Text = Format(0, "#,##0.##")
            txtDiscRate1.Text = Format(0, "0.##")
            txtDiscRate2.Text = Format(0, "0.##")
            lblCapAmount.Text = Format(0, "#,##0.##")
            lblCapDiscAmount.Text = Format(0, "#,##0.##")
            lblCapTotAmount.Text = Format(0, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the item search dialog only if its setup returns True, and loads item info only when
    ''' the user comes back with a non-empty ID.
    ''' </summary>
    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                If .SetFormSearchItem("", "STOCK", "SERVICE", "", "", "", "1", "", "", False, "") = True Then
                    .ShowDialog()

                    If Not .p_strID = "" Then
                        txtItemID.Text = .p_strID
                        Call GetItemInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Clears the item-derived fields before the lookup, so an unknown or failed item leaves the
    ''' name blank, which IsValid rejects. Returns False for a blank ID or an exception, and True
    ''' otherwise even when no item row is found; it has no declared return type, and callers treat
    ''' the result as Boolean.
    ''' </summary>
    Private Function GetItemInfo()
        Dim objClass As New clsMaster
        Dim ds_Item As DataSet
        Dim ds_ItemDetail As DataSet
        Dim ds_ItemUnit As DataSet
        Dim dtbItem As DataTable

        txtItemName.Text = ""
        lblUOM.Text = ""
        txtBaseUOM.Text = ""
        txtFactor.Text = "0"

        If Trim(txtItemID.Text) = "" Then Return False
        Try
            ' The item row supplies name, order unit and base unit; the item detail for the
            ' current branch (G_strBranchID) supplies the selling price.
            ds_Item = objClass.GET_ITEM(Trim(txtItemID.Text), 1, "", "", "", "", "", "", "", "", "", "NON STOCK")
            ds_ItemDetail = objClass.GET_ITEMDETAIL(Trim(txtItemID.Text), G_strBranchID, "", "", "", False)

            dtbItem = ds_Item.Tables(0)
            If dtbItem.Rows.Count > 0 Then
                txtItemName.Text = Trim(dtbItem.Rows(0).Item("ItemName"))
                ' The item's order unit becomes the line's unit, and the factor below is fetched
                ' for that same unit.
                lblUOM.Text = Trim(dtbItem.Rows(0).Item("UOMOrder"))
                txtBaseUOM.Text = Trim(dtbItem.Rows(0).Item("BaseUOM"))
                ds_ItemUnit = objClass.GET_ITEMUNIT(Trim(txtItemID.Text), Trim(dtbItem.Rows(0).Item("UOMOrder")), "")
                If ds_ItemUnit.Tables(0).Rows.Count > 0 Then
                    txtFactor.Text = Trim(ds_ItemUnit.Tables(0).Rows(0)("Factor"))
                End If
                ' Price is replaced only when a branch detail row exists, otherwise the previous
                ' price stays; CStr(CDbl(...)) gives plain text such as "1500" until txtPrice's
                ' LostFocus reformats it.
                If ds_ItemDetail.Tables(0).Rows.Count > 0 Then Me.txtPrice.Text = CStr(CDbl(ds_ItemDetail.Tables(0).Rows(0)("SellingPrice")))
                ' Totals are recomputed with the new price while keeping the quantity already
                ' typed.
                Call InsertTotal()
            End If
            dtbItem = Nothing
            Return True
        Catch ex As Exception
            ' Exceptions are swallowed here without a message, leaving the cleared fields as they
            ' are.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' An item counts as resolved only when its name is filled, which GetItemInfo does just for a
    ''' found item; quantity must be above zero.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim Ci_strSource As String = "Input PO Detail Item"
        Dim objClass As New clsMaster
        Dim ds As DataSet

        Try
            If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, Ci_strSource)
                txtItemID.Focus()
                Return False
            End If
            ' CDbl accepts the formatted text, e.g. "1,234.5"; a quantity of exactly 0 is rejected
            ' as well.
            If CDbl(txtQty.Text) <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, Ci_strSource)
                txtQty.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            objClass = Nothing
            ds = Nothing
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Amounts are read back from the labels, so they reflect the last InsertTotal run, which every
    ''' numeric LostFocus handler triggers; column names are what the parent's grid methods receive.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As New DataSet

        Try
            Me.Cursor = Cursors.WaitCursor
            ds.Tables.Add(0)
            With ds.Tables(0)
                .Columns.Add("NoSeq", GetType(Integer))
                .Columns.Add("ItemID", GetType(String))
                .Columns.Add("ItemName", GetType(String))
                .Columns.Add("Qty", GetType(Double))
                .Columns.Add("UOM", GetType(String))
                .Columns.Add("Price", GetType(Double))
                .Columns.Add("Amount", GetType(Double))
                .Columns.Add("DiscRate1", GetType(Double))
                .Columns.Add("DiscRate2", GetType(Double))
                .Columns.Add("DiscAmount", GetType(Double))
                .Columns.Add("TotalAmount", GetType(Double))
                .Columns.Add("BaseQty", GetType(Double))
                .Columns.Add("BaseUOM", GetType(String))
                .Columns.Add("Factor", GetType(Double))
                .Rows.Add()
                .Rows(0)("NoSeq") = m_intNoUrut
                .Rows(0)("ItemID") = Trim(txtItemID.Text)
                .Rows(0)("ItemName") = Trim(txtItemName.Text)
                .Rows(0)("Qty") = CDbl(txtQty.Text)
                .Rows(0)("UOM") = Trim(lblUOM.Text)
                .Rows(0)("Price") = CDbl(txtPrice.Text)
                .Rows(0)("Amount") = CDbl(lblCapAmount.Text)
                .Rows(0)("DiscRate1") = CDbl(txtDiscRate1.Text)
                .Rows(0)("DiscRate2") = CDbl(txtDiscRate2.Text)
                .Rows(0)("DiscAmount") = CDbl(lblCapDiscAmount.Text)
                .Rows(0)("TotalAmount") = CDbl(lblCapTotAmount.Text)
                ' Quantity converted to the base unit, e.g. 3 boxes with factor 12 gives BaseQty
                ' 36.
                .Rows(0)("BaseQty") = CDbl(txtQty.Text) * CDbl(txtFactor.Text)
                .Rows(0)("BaseUOM") = Trim(txtBaseUOM.Text)
                .Rows(0)("Factor") = CDbl(txtFactor.Text)
            End With
            ' The result is whatever the parent's grid method returns; any other mode leaves
            ' SaveData at its default False.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = MyParForm.Grid_Add(ds)
                Case FormModeEnum.Enum_Edit
                    SaveData = MyParForm.Grid_Edit(ds)
            End Select
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' A failed validation or save leaves the dialog open with its values so the user can correct
    ''' them.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    If m_FormMode = FormModeEnum.Enum_Add Then
                        m_intNoUrut = m_intNoUrut + 1
                        lblMode.Text = "Add Item No." & m_intNoUrut
                        Call InsertBlank()
                        txtItemID.Focus()
                    Else
                        Me.Close()
                        Me.Dispose()
                    End If
                Else
                    'Do Nothing
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Applies the second discount to the amount remaining after the first. Example: qty 2, price
    ''' 100 gives amount 200; rate1 10 takes 20, leaving 180; rate2 5 takes 9 more, so discount 29
    ''' and total 171. With rate1 at 0, rate2 applies to the full 200. Non-numeric text makes CDbl
    ''' throw, showing a message and leaving the labels unchanged.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dblAmountLine As Double
        Dim dblDiscLine As Double
        Dim dblTotalLine As Double
        Dim dblDiscTemp As Double
        Try
            dblDiscTemp = 0
            dblAmountLine = 0
            dblDiscLine = 0
            dblTotalLine = 0
            dblAmountLine = CDbl(txtQty.Text) * CDbl(txtPrice.Text)
            dblDiscTemp = CDbl(txtQty.Text) * CDbl(txtPrice.Text)


            If CDbl(txtDiscRate1.Text) > 0 Then
                dblDiscLine = dblDiscTemp * (CDbl(txtDiscRate1.Text) / 100)
                ' The remainder after the first discount becomes the base for the second.
                dblDiscTemp = dblAmountLine - dblDiscLine
            End If

            If CDbl(txtDiscRate2.Text) > 0 Then
                dblDiscLine = dblDiscLine + (dblDiscTemp * (CDbl(txtDiscRate2.Text) / 100))
            End If

            dblTotalLine = dblAmountLine - dblDiscLine
            ' Labels show at most two decimals, and SaveData parses these texts back, so stored
            ' amounts carry that rounding.
            lblCapAmount.Text = Format(dblAmountLine, "#,##0.##")
            lblCapDiscAmount.Text = Format(dblDiscLine, "#,##0.##")
            lblCapTotAmount.Text = Format(dblTotalLine, "#,##0.##")

        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the browser, and focus moves on to quantity only if an item was resolved.
    ''' </summary>
    Private Sub txtItemID_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Call BrowseItem()
                If Not (Trim(txtItemName.Text) = "") Then
                    txtQty.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter resolves a typed ID directly, or opens the browser when the box is empty; Keys.Enter
    ''' equals the carriage-return character code 13.
    ''' </summary>
    Private Sub txtItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                If Not Trim(txtItemID.Text) = "" Then
                    If GetItemInfo() Then
                        txtQty.Focus()
                    End If
                Else
                    Call BrowseItem()
                    If Not (Trim(txtItemName.Text) = "") Then
                        txtQty.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs the lookup every time the box loses focus, even right after Enter already did, which
    ''' clears and reloads the item fields and may reset the price to the branch selling price.
    ''' </summary>
    Private Sub txtItemID_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        Try
            Call GetItemInfo()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus along quantity, price, discount 1, discount 2, OK; other keys go through
    ''' pc_InputNumeric, and a True result sets Handled, which suppresses the character.
    ''' </summary>
    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtPrice.Focus()
            Else
                e.Handled = pc_InputNumeric(CStr(e.KeyChar), False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text becomes 0 because dblTemp starts at 0, e.g. "abc" shows "0" and
    ''' "1234.5" shows "1,234.5"; totals are then recomputed.
    ''' </summary>
    Private Sub txtQty_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim dblTemp As Double
        Try
            If IsNumeric(txtQty.Text) Then dblTemp = CDbl(txtQty.Text)
            txtQty.Text = Format(dblTemp, "#,##0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub


    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRate1.Focus()
            Else
                e.Handled = pc_InputNumeric(CStr(e.KeyChar), True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same normalisation as quantity, so price text is always numeric when InsertTotal and
    ''' SaveData parse it.
    ''' </summary>
    Private Sub txtPrice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.LostFocus
        Dim dblTemp As Double
        Try
            If IsNumeric(txtPrice.Text) Then dblTemp = CDbl(txtPrice.Text)
            txtPrice.Text = Format(dblTemp, "#,##0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRate2.Focus()
            Else
                e.Handled = pc_InputNumeric(CStr(e.KeyChar), True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Discount rates use "0.##", so no thousands separator appears, e.g. 12.345 shows "12.35".
    ''' </summary>
    Private Sub txtDiscRate1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscRate1.LostFocus
        Dim dblTemp As Double
        Try
            If IsNumeric(txtDiscRate1.Text) Then dblTemp = CDbl(txtDiscRate1.Text)
            txtDiscRate1.Text = Format(dblTemp, "0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.btnOK.Focus()
            Else
                e.Handled = pc_InputNumeric(CStr(e.KeyChar), True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Last box in the Enter chain; leaving it normalises the rate and refreshes the totals before
    ''' OK reads the labels.
    ''' </summary>
    Private Sub txtDiscRate2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDiscRate2.LostFocus
        Dim dblTemp As Double
        Try
            If IsNumeric(txtDiscRate2.Text) Then dblTemp = CDbl(txtDiscRate2.Text)
            txtDiscRate2.Text = Format(dblTemp, "0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "ERROR")
        End Try
    End Sub

End Class
