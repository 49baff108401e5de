''' <summary>
''' Edits one received-goods line (item, quantity, order unit, price, two discount rates and expiry
''' date), works out its amounts and hands the line to the parent form as a one-row DataSet. The
''' caller must run SetFormGRDetailItem before showing the form, because the supplier, branch, date
''' and sequence number it stores are the keys for every price-list lookup. Choosing an item, from
''' the search dialog or by typing a code, fills defaults from the supplier price list. InsertTotal
''' then writes the amount captions, which SaveData reads back. OK validates and saves; in add mode
''' the form stays open for the next line number, and in edit mode it closes.
''' </summary>
Public Class frmTrn_GoodRcvNoPODetailItem
    ''' <summary>
    ''' Decides whether SaveData calls Grid_Add or Grid_Edit, and whether OK keeps the form open or
    ''' closes it.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Written to NoSeq on save; it goes up by one after each successful add, so consecutive lines
    ''' get consecutive numbers.
    ''' </summary>
    Private m_intNoUrut As Integer
    ''' <summary>
    ''' Supplier, branch and date are the filters for the search dialog, GetItemInfo and the
    ''' multiple check in IsValid.
    ''' </summary>
    Private m_strSuppID As String
    Private m_strBranchID As String
    Private m_dtDate As Date
    ''' <summary>
    ''' Must be set before OK is pressed, since SaveData hands the row to its Grid_Add or Grid_Edit.
    ''' </summary>
    Public MyParForm As frmTrn_GoodRcvNoPODetail

    ''' <summary>
    ''' Always clears the fields first; in edit mode it then restores the passed values, takes name
    ''' and base UOM from the item master and the factor from the item-unit row for the passed UOM.
    ''' An exception shows a message and returns False.
    ''' </summary>
    Public Function SetFormGRDetailItem(ByVal pi_FormMode As Integer, _
                                        ByVal pi_strSuppID As String, _
                                        ByVal pi_strBranchID As String, _
                                        ByVal pi_dtDate As Date, _
                                        ByVal pi_intNoUrut As Integer, _
                                        Optional ByVal pi_strItemID As String = "", _
                                        Optional ByVal pi_dblQty As Double = 0, _
                                        Optional ByVal pi_strUOM As String = "", _
                                        Optional ByVal pi_dblPrice As Double = 0, _
                                        Optional ByVal pi_dblDiscRate1 As Double = 0, _
                                        Optional ByVal pi_dblDiscRate2 As Double = 0, _
                                        Optional ByVal pi_dtExp As Date = Nothing) As Boolean
        Dim ds As DataSet
        Dim dsItemUnit As DataSet
        Dim clsMaster As New clsMaster

        Try
            'Set Public Var
            m_FormMode = pi_FormMode
            m_strSuppID = pi_strSuppID
            m_strBranchID = pi_strBranchID
            m_dtDate = pi_dtDate
            m_intNoUrut = pi_intNoUrut
            lblMode.Text = "Add Item No." & m_intNoUrut
            Call InsertBlank()

            If m_FormMode = FormModeEnum.Enum_Edit Then
                'Show Existing Data.
                lblMode.Text = "Edit Item No." & m_intNoUrut
                txtItemID.Text = Trim(pi_strItemID)
                ' A disabled box cannot take focus, so its LostFocus lookup never runs and cannot
                ' replace the restored quantity and price with price-list defaults.
                txtItemID.Enabled = False
                ds = clsMaster.GET_ITEM(Trim(txtItemID.Text), "", "", "", "", "", "", "", "", "", "", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    txtItemName.Text = Trim(ds.Tables(0).Rows(0).Item("ItemName"))
                    txtBaseUOM.Text = Trim(ds.Tables(0).Rows(0).Item("BaseUOM"))
                End If

                ' If no unit row matches, the factor stays "0" from InsertBlank, and SaveData then
                ' stores a BaseQty of 0.
                dsItemUnit = clsMaster.GET_ITEMUNIT(Trim(txtItemID.Text), pi_strUOM, "")
                If dsItemUnit.Tables(0).Rows.Count > 0 Then
                    txtFactor.Text = Trim(dsItemUnit.Tables(0).Rows(0).Item("Factor"))
                End If
                lblUOM.Text = Trim(pi_strUOM)

                ' An omitted Date argument equals Nothing, so a line without an expiry date gets
                ' the server's current date.
                If pi_dtExp = Nothing Then
                    dtExp.Value = Format(pc_GetServerDateTime, "yyyy-MM-dd")
                Else
                    dtExp.Value = Format(pi_dtExp, "yyyy-MM-dd")
                End If

                txtQty.Text = Format(pi_dblQty, "#,##0.##")
                txtPrice.Text = Format(pi_dblPrice, "#,##0.##")
                txtDiscRate1.Text = Format(pi_dblDiscRate1, "0.##")
                txtDiscRate2.Text = Format(pi_dblDiscRate2, "0.##")

                ' The captions must match the restored values, because SaveData copies them into
                ' Amount, DiscAmount and TotalAmount.
                Call InsertTotal()
            End If

            SetFormGRDetailItem = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormGRDetailItem = False
        End Try
    End Function

    ''' <summary>
    ''' Resets every value to empty or zero; the expiry picker keeps whatever date it had.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtItemID.Text = ""
            txtItemName.Text = ""
            txtQty.Text = Format(0, "#,##0.##")
            txtPrice.Text = Format(0, "#,##0.##")
            txtDiscRate1.Text = Format(0, "0.##")
            txtDiscRate2.Text = Format(0, "0.##")
            txtBaseUOM.Text = ""
            txtFactor.Text = "0"
            lblUOM.Text = ""
            lblCapAmount.Text = Format(0, "#,##0.##")
            lblCapDiscAmount.Text = Format(0, "#,##0.##")
            lblCapTotAmount.Text = Format(0, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The search is limited by supplier, date and branch; the dialog opens only if
    ''' SetFormSearchItem succeeds, and only a non-empty pick is copied and looked up.
    ''' </summary>
    Private Sub BrowseItem()
        Try
            With frmSearch_ItemPO
                If .SetFormSearchItem("", "", "", m_strSuppID, m_dtDate, m_strBranchID) Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtItemID.Text = .p_strID
                        Call GetItemInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Clears name, UOM, quantity, price and discounts before the lookup, so an unknown code leaves
    ''' them blank while base UOM and factor keep earlier values. Returns False, with no message,
    ''' for a blank code or an exception, and True even when no price-list row is found.
    ''' </summary>
    Private Function GetItemInfo()
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim dt As DataTable

        txtItemName.Text = ""
        lblUOM.Text = ""
        txtQty.Text = Format(0, "#,##0.##")
        txtPrice.Text = Format(0, "#,##0.##")
        txtDiscRate1.Text = Format(0, "0.##")
        txtDiscRate2.Text = Format(0, "0.##")

        If Trim(txtItemID.Text) = "" Then
            GetItemInfo = False
            Exit Function
        End If

        Try
            ' Only the first row is used. Quantity defaults to QtyMultiplyOrder, so the suggested
            ' quantity is one order multiple, and the UOM comes from UOMOrder.
            ds = clsMaster.GET_SUPPLIER_PRICELIST2(Trim(m_strSuppID), Trim(txtItemID.Text), m_dtDate, m_strBranchID, 1)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then

                ' The typed code is replaced by the code stored in the price-list row.
                txtItemID.Text = Trim(dt.Rows(0).Item("ItemId"))
                txtItemName.Text = Trim(dt.Rows(0).Item("ItemName"))
                txtBaseUOM.Text = Trim(dt.Rows(0).Item("BaseUOM"))
                lblUOM.Text = Trim(dt.Rows(0).Item("UOMOrder"))
                txtFactor.Text = Format(dt.Rows(0).Item("Factor"), "#,##0.##")
                txtQty.Text = Format(dt.Rows(0).Item("QtyMultiplyOrder"), "#,##0.##")
                txtPrice.Text = Format(dt.Rows(0).Item("Price"), "#,##0.##")
                txtDiscRate1.Text = Format(dt.Rows(0).Item("Discount"), "0.##")
                txtDiscRate2.Text = Format(dt.Rows(0).Item("DiscountRate"), "0.##")

                Call InsertTotal()
            End If

            dt = Nothing
            GetItemInfo = True
        Catch ex As Exception
            GetItemInfo = False
        End Try

    End Function

    ''' <summary>
    ''' The discounts cascade: rate 2 applies to the amount left after rate 1. With quantity 10,
    ''' price 5,000, rate 1 at 10 and rate 2 at 5: amount 50,000, first discount 5,000, leaving
    ''' 45,000, second discount 2,250, total discount 7,250 and total 42,750. Text that cannot
    ''' convert raises an error, which is shown, and the captions keep their old values.
    ''' </summary>
    Private Sub InsertTotal()
        Try
            Dim dblDiscAmount As Double
            Dim dblTotAmount As Double
            Dim dblAmountAfterDisc As Double
            Dim dblAmount As Double

            dblAmountAfterDisc = 0
            dblAmount = 0
            dblDiscAmount = 0
            dblTotAmount = 0

            dblAmount = txtQty.Text * txtPrice.Text
            dblAmountAfterDisc = txtQty.Text * txtPrice.Text

            If txtDiscRate1.Text > 0 Then
                dblDiscAmount = dblAmountAfterDisc * (txtDiscRate1.Text / 100)
                ' When rate 1 is 0, this base stays equal to the full amount, so rate 2 applies to
                ' the whole amount.
                dblAmountAfterDisc = dblAmount - dblDiscAmount
            End If

            If txtDiscRate2.Text > 0 Then
                dblDiscAmount = dblDiscAmount + (dblAmountAfterDisc * (txtDiscRate2.Text / 100))
            End If

            dblTotAmount = dblAmount - dblDiscAmount

            lblCapAmount.Text = Format(dblAmount, "#,##0.##")
            lblCapDiscAmount.Text = Format(dblDiscAmount, "#,##0.##")
            lblCapTotAmount.Text = Format(dblTotAmount, "#,##0.##")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the search; focus moves to quantity only if the lookup filled a name. After the
    ''' modal dialog, the main window and then this form are raised so this form ends on top.
    ''' </summary>
    Private Sub txtItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                Call BrowseItem()
                If Trim(txtItemName.Text) <> "" Then
                    Call txtQty.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        Try
            ' Enter with a code looks it up directly; Enter on an empty box opens the search
            ' instead.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtItemID.Text) <> "" Then
                    If GetItemInfo() Then
                        txtQty.Focus()
                    End If
                Else
                    Call BrowseItem()
                    If Trim(txtItemName.Text) <> "" Then
                        Call txtQty.Focus()
                    End If
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Every exit from the box reloads the price-list defaults. After Enter has already looked the
    ''' code up, moving focus to quantity runs the lookup a second time.
    ''' </summary>
    Private Sub txtItemID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        Try
            Call GetItemInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves to OK. Other keys pass through pc_InputNumeric, and its result, stored in
    ''' Handled, decides whether the key is dropped.
    ''' </summary>
    Private Sub txtQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Call btnOK.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Text that is not numeric becomes 0; the value is then reformatted and the totals recomputed.
    ''' </summary>
    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Try
            Dim m_dblQty As Double
            If IsNumeric(txtQty.Text) Then
                m_dblQty = txtQty.Text
            End If

            txtQty.Text = Format(m_dblQty, "#,##0.##")
            Call InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks run in order and stop at the first failure, which shows a message and focuses the
    ''' field. The result is True only when every check passes; any exception gives False. A filled
    ''' name is required as proof that the lookup found the item.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim ds As DataSet
        Dim clsMaster As New clsMaster
        Dim cl_strModule As String = "Input PO Detail Item"

        Try
            If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, cl_strModule)
                txtItemID.Focus()
                Exit Function
            End If

            ' Expiry is compared with the server's date, not the local clock. A date before today
            ' is rejected, as in the Goods Receive with a PO; the time of day plays no part.
            If dtExp.Value.Date < Format(pc_GetServerDateTime, "yyyy-MM-dd") Then
                MsgBox("Exp Date not be lower then today", MsgBoxStyle.Information, cl_strModule)
                dtExp.Focus()
                Exit Function
            End If

            ' A price of zero is rejected as well as a negative one; the quantity check below
            ' works the same way.
            If txtPrice.Text <= 0 Then
                MsgBox("Price must not be lower than 0", MsgBoxStyle.Information, cl_strModule)
                txtPrice.Focus()
                Exit Function
            End If

            If txtQty.Text <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, cl_strModule)
                txtQty.Focus()
                Exit Function
            End If

            ' Quantity must be a whole multiple of the price list's QtyMultiplyOrder. With a
            ' multiple of 12, 36 passes and 30 fails (30 Mod 12 = 6). If no price-list row is
            ' found, this check is skipped.
            ds = clsMaster.GET_SUPPLIER_PRICELIST(Trim(m_strSuppID), Trim(txtItemID.Text), m_dtDate, m_strBranchID, 1, "")
            If ds.Tables(0).Rows.Count > 0 Then
                If CDbl(txtQty.Text) Mod ds.Tables(0).Rows(0).Item("QtyMultiplyOrder") <> 0 Then
                    MsgBox("Qty must be multiplier from order qty" & Chr(13) & "Qty Multiplier : " & ds.Tables(0).Rows(0).Item("QtyMultiplyOrder"), MsgBoxStyle.Information, cl_strModule)
                    txtQty.Focus()
                    Exit Function
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            ds = Nothing
            Exit Function
        End Try
        IsValid = True
    End Function

    ''' <summary>
    ''' Builds a one-row table whose column names are the contract with the parent's grid methods.
    ''' Amounts come from the caption labels, so InsertTotal must already have run.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As New DataSet
        Try
            Me.Cursor = Cursors.WaitCursor

            With ds
                .Tables.Add(0)
                With .Tables(0)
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
                    .Columns.Add("ExpireDate", GetType(Date))

                    .Rows.Add()
                    .Rows(0).Item("NoSeq") = m_intNoUrut
                    .Rows(0).Item("ItemID") = Trim(txtItemID.Text)
                    .Rows(0).Item("ItemName") = Trim(txtItemName.Text)
                    .Rows(0).Item("Qty") = CDbl(txtQty.Text)
                    .Rows(0).Item("UOM") = Trim(lblUOM.Text)
                    .Rows(0).Item("Price") = CDbl(txtPrice.Text)
                    .Rows(0).Item("Amount") = CDbl(lblCapAmount.Text)
                    .Rows(0).Item("DiscRate1") = CDbl(txtDiscRate1.Text)
                    .Rows(0).Item("DiscRate2") = CDbl(txtDiscRate2.Text)
                    .Rows(0).Item("DiscAmount") = CDbl(lblCapDiscAmount.Text)
                    .Rows(0).Item("TotalAmount") = CDbl(lblCapTotAmount.Text)
                    ' Base quantity is order quantity times factor, for example 3 × 12 = 36.
                    .Rows(0).Item("BaseQty") = txtQty.Text * txtFactor.Text
                    .Rows(0).Item("BaseUOM") = Trim(txtBaseUOM.Text)
                    .Rows(0).Item("Factor") = CDbl(txtFactor.Text)
                    ' The time of day is dropped before the value goes into the Date column.
                    .Rows(0).Item("ExpireDate") = Format(dtExp.Value, "yyyy-MM-dd")
                End With
            End With

            ' Stays True if the mode is neither add nor edit, because then no parent method is
            ' called.
            SaveData = True
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    SaveData = MyParForm.Grid_Add(ds)
                Case FormModeEnum.Enum_Edit
                    SaveData = MyParForm.Grid_Edit(ds)
            End Select

            ds = Nothing

            Me.Cursor = Cursors.Default
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ds = Nothing
            Me.Cursor = Cursors.Default
            SaveData = False
        End Try
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' On a successful add, the form is cleared for the next number so several lines can be
            ' entered in one session; an edit closes the form instead. A failed save returns focus
            ' to the item code.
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
                    Call txtItemID.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes without sending the current entry to the parent; lines already passed to Grid_Add
    ''' were handed over earlier.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Call Me.Dispose()
    End Sub
End Class
