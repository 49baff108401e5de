''' <summary>
''' A modal entry form that captures one detail line (item, quantity, cost) and hands it back to a
''' parent document form as a one-row DataSet. The caller must first run one of the three SetForm…
''' methods. That call fixes m_type, the stock filter and the item category, and those values later
''' choose the search filter, the cost lookup and which parent form's Grid_Add or Grid_Edit receives
''' the row. Item ID entry (typed, Enter, F1 or leaving the field) flows through GetItemInfo into
''' InsertTotal, and btnOK runs IsValid then SaveData. In Add mode the form stays open and advances
''' to the next line number after each save; in Edit mode it closes after one save.
''' </summary>
Public Class frmTrn_TransferSendDetailItem

    Private m_FormMode As FormModeEnum
    Private m_intNoUrut As Integer
    Public MyParForm As frmTrn_TransferSendDetail
    Public MyCanvasForm As FrmTrn_CanvasSendDetail
    Public myCanvasLoadForm As FrmTrn_CanvasLoadDetail

    Private m_type As String
    Private m_strStock As String
    Private m_strRefBranchId As String
    Private m_strTargetBranchId As String
    Private m_blnLockTargetItem As Boolean

    Private m_itemCatName As String

    ''' <summary>
    ''' Prepares the form for a transfer line; MyParForm must already be assigned, because SaveData
    ''' sends the row there. pi_FormMode is compared against FormModeEnum. In Edit mode the item ID
    ''' is locked and the name is looked up again, while UOM, quantity and cost come from the
    ''' caller. Quantity and cost are shown through "#,##0", so 12.6 displays as "13". InsertTotal
    ''' then reads those rounded texts back to compute the amount.
    ''' </summary>
    Public Function SetFormTransferSendDetailItem( _
                ByVal pi_FormMode As Integer, _
                ByVal pi_intNoUrut As Integer, _
                Optional ByVal pi_strItemID As String = "", _
                Optional ByVal pi_dblQty As Double = 0, _
                Optional ByVal pi_strUOM As String = "", _
                Optional ByVal pi_dblCOGS As Double = 0, _
                Optional ByVal pi_strRefBranchId As String = "", _
                Optional ByVal pi_strTargetBranchId As String = "", _
                Optional ByVal pi_blnLockTargetItem As Boolean = False) As Boolean
        Dim objclsMaster As New clsMaster
        Dim dtsTemp As DataSet

        m_type = "Transfer"
        m_strStock = "STOCK"
        m_itemCatName = ""
        m_strRefBranchId = pi_strRefBranchId
        m_strTargetBranchId = pi_strTargetBranchId
        ' The branch IDs and lock flag are kept only for the item search in BrowseItem; cost
        ' lookups use G_strBranchID instead.
        m_blnLockTargetItem = pi_blnLockTargetItem
        Me.Text = "Transfer Send Detail Item Transaction"
        Try
            m_FormMode = pi_FormMode
            m_intNoUrut = pi_intNoUrut

            lblMode.Text = "Add Item No." & m_intNoUrut

            InsertBlank()

            If m_FormMode = FormModeEnum.Enum_Edit Then
                lblMode.Text = "Edit Item No." & m_intNoUrut

                txtItemID.Text = Trim(pi_strItemID)
                txtItemID.Enabled = False

                dtsTemp = objclsMaster.GET_ITEM(Trim(txtItemID.Text))
                ' The UOM is filled only when the item still exists; otherwise name and UOM stay
                ' blank, and IsValid will reject the line.
                If dtsTemp.Tables(0).Rows.Count > 0 Then
                    txtItemName.Text = Trim(dtsTemp.Tables(0).Rows(0).Item("ItemName"))
                    lblUOM.Text = Trim(pi_strUOM)
                End If

                txtQty.Text = Format(pi_dblQty, "#,##0")
                lblCapCOGS.Text = Format(pi_dblCOGS, "#,##0")

                InsertTotal()
            End If

            SetFormTransferSendDetailItem = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormTransferSendDetailItem = False
        End Try
    End Function

    ''' <summary>
    ''' The same setup as the transfer variant, but for lines sent to MyCanvasForm. It uses no stock
    ''' filter and restricts the search to category "LPG". The branch fields and lock flag are not
    ''' touched here, so they keep whatever values this instance already holds.
    ''' </summary>
    Public Function SetFormCanvasReceiveDetailItem( _
                ByVal pi_FormMode As Integer, _
                ByVal pi_intNoUrut As Integer, _
                Optional ByVal pi_strItemID As String = "", _
                Optional ByVal pi_dblQty As Double = 0, _
                Optional ByVal pi_strUOM As String = "", _
                Optional ByVal pi_dblCOGS As Double = 0) As Boolean
        Dim objclsMaster As New clsMaster
        Dim objclsSystem As New clsSystem
        Dim dtsTemp As DataSet


        m_type = "Canvassing"
        m_strStock = ""
        m_itemCatName = "LPG"
        Me.Text = "Canvassing Receive Detail Item Transaction"
        Try
            m_FormMode = pi_FormMode
            m_intNoUrut = pi_intNoUrut

            lblMode.Text = "Add Item No." & m_intNoUrut

            InsertBlank()

            If m_FormMode = FormModeEnum.Enum_Edit Then
                lblMode.Text = "Edit Item No." & m_intNoUrut

                txtItemID.Text = Trim(pi_strItemID)
                txtItemID.Enabled = False

                dtsTemp = objclsMaster.GET_ITEM(Trim(txtItemID.Text))
                If dtsTemp.Tables(0).Rows.Count > 0 Then
                    txtItemName.Text = Trim(dtsTemp.Tables(0).Rows(0).Item("ItemName"))
                    lblUOM.Text = Trim(pi_strUOM)
                End If

                txtQty.Text = Format(pi_dblQty, "#,##0")
                lblCapCOGS.Text = Format(pi_dblCOGS, "#,##0")

                InsertTotal()
            End If

            SetFormCanvasReceiveDetailItem = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormCanvasReceiveDetailItem = False
        End Try
    End Function

    ''' <summary>
    ''' The same setup again for lines sent to myCanvasLoadForm, with the same empty stock filter
    ''' and "LPG" category as the canvassing receive variant.
    ''' </summary>
    Public Function SetFormCanvasLoadDetailItem( _
            ByVal pi_FormMode As Integer, _
            ByVal pi_intNoUrut As Integer, _
            Optional ByVal pi_strItemID As String = "", _
            Optional ByVal pi_dblQty As Double = 0, _
            Optional ByVal pi_strUOM As String = "", _
            Optional ByVal pi_dblCOGS As Double = 0) As Boolean
        Dim objclsMaster As New clsMaster
        Dim objclsSystem As New clsSystem
        Dim dtsTemp As DataSet


        m_type = "CanvassingLoad"
        m_strStock = ""
        m_itemCatName = "LPG"
        Me.Text = "Canvassing Load Detail Item Transaction"
        Try
            m_FormMode = pi_FormMode
            m_intNoUrut = pi_intNoUrut

            lblMode.Text = "Add Item No." & m_intNoUrut

            InsertBlank()

            If m_FormMode = FormModeEnum.Enum_Edit Then
                lblMode.Text = "Edit Item No." & m_intNoUrut

                txtItemID.Text = Trim(pi_strItemID)
                txtItemID.Enabled = False

                dtsTemp = objclsMaster.GET_ITEM(Trim(txtItemID.Text))
                If dtsTemp.Tables(0).Rows.Count > 0 Then
                    txtItemName.Text = Trim(dtsTemp.Tables(0).Rows(0).Item("ItemName"))
                    lblUOM.Text = Trim(pi_strUOM)
                End If

                txtQty.Text = Format(pi_dblQty, "#,##0")
                lblCapCOGS.Text = Format(pi_dblCOGS, "#,##0")

                InsertTotal()
            End If

            SetFormCanvasLoadDetailItem = True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            SetFormCanvasLoadDetailItem = False
        End Try
    End Function

    ''' <summary>
    ''' Resets every entry control so that Add mode, and each new line after a successful OK, starts
    ''' from zero values.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            txtItemID.Text = ""
            txtItemName.Text = ""
            lblUOM.Text = ""
            txtQty.Text = Format(0, "#,##0")
            lblCapCOGS.Text = Format(0, "#,##0")
            lblCapAmount.Text = Format(0, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared item search dialog, filtered by the stock flag, branches, lock flag and
    ''' category set during setup. A non-empty p_strID means the user picked an item; that ID is
    ''' written into txtItemID and resolved through GetItemInfo.
    ''' </summary>
    Private Sub BrowseItem()
        Try
            With frmSearch_Item
                If .SetFormSearchItem(0, m_strStock, "", "", "", "", "1", m_strRefBranchId, m_strTargetBranchId, m_blnLockTargetItem, m_itemCatName) = True Then
                    .ShowDialog()
                    If .p_strID <> "" Then
                        txtItemID.Text = .p_strID
                        GetItemInfo()
                    End If
                End If
            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Resolves txtItemID into name, base UOM and last known cost, then recomputes the total. It
    ''' has no declared return type, so callers get True or False as an Object. Exceptions are
    ''' swallowed and turned into False without a message. Because the LostFocus handler also calls
    ''' it, the lookup reruns every time the ID field loses focus.
    ''' </summary>
    Private Function GetItemInfo()
        Dim objclsMaster As New clsMaster
        Dim objclsSystem As New clsSystem
        Dim dtsTemp As DataSet
        Dim dtsTemp2 As DataSet
        Dim dtTable As DataTable

        ' Fields are cleared before the lookup, so an unknown ID leaves the name blank, which
        ' IsValid then rejects.
        txtItemName.Text = ""
        lblUOM.Text = ""
        lblCapCOGS.Text = Format(0, "#,##0")

        If Trim(txtItemID.Text) = "" Then
            GetItemInfo = False
            Exit Function
        End If

        Try
            dtsTemp = objclsMaster.GET_ITEM_SEARCH(Trim(txtItemID.Text), 1, 0, , , , _
                                     m_strStock, , , , , , Trim(txtItemID.Text))
            dtTable = dtsTemp.Tables(0)
            If dtTable.Rows.Count > 0 Then
                ' The ID is overwritten with the value stored in the database, trimmed, so the
                ' saved row carries the stored spelling.
                txtItemID.Text = Trim(dtTable.Rows(0).Item("ItemId"))
                txtItemName.Text = Trim(dtTable.Rows(0).Item("ItemName"))
                lblUOM.Text = Trim(dtTable.Rows(0).Item("BaseUOM"))

                ' Both known types read COGSAfter from the latest stock movement in the current
                ' branch. If no movement exists, the cost stays 0.
                If m_type = "Transfer" Then
                    dtsTemp2 = objclsSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(txtItemID.Text))
                    If dtsTemp2.Tables(0).Rows.Count > 0 Then
                        lblCapCOGS.Text = Format(dtsTemp2.Tables(0).Rows(0).Item("COGSAfter"), "#,##0")
                    End If
                ElseIf m_type = "Canvassing" Or m_type = "CanvassingLoad" Then
                    dtsTemp2 = objclsSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(txtItemID.Text))
                    If dtsTemp2.Tables(0).Rows.Count > 0 Then
                        lblCapCOGS.Text = Format(dtsTemp2.Tables(0).Rows(0).Item("COGSAfter"), "#,##0")
                    End If
                End If

                InsertTotal()
            End If
            dtTable = Nothing

            GetItemInfo = True
        Catch ex As Exception
            GetItemInfo = False
        End Try
    End Function

    ''' <summary>
    ''' Computes quantity × cost from the displayed texts, so separators must parse under the
    ''' current culture. For example, "3" and "1,250" give 3750, shown as "3,750". Non-numeric text
    ''' raises an error, which is shown in a message box.
    ''' </summary>
    Private Sub InsertTotal()
        Dim dblAmount As Double = 0
        Try
            dblAmount = CDbl(txtQty.Text) * CDbl(lblCapCOGS.Text)

            lblCapAmount.Text = Format(dblAmount, "#,##0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        Try
            ' F1 opens the search from the ID field; focus moves on to the quantity only if an
            ' item was actually resolved.
            If e.KeyCode = Keys.F1 Then
                BrowseItem()

                If Trim(txtItemName.Text) <> "" Then
                    txtQty.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        Try
            ' Enter (character 13) looks up a typed ID directly, or opens the search when the
            ' field is empty.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Trim(txtItemID.Text) <> "" Then
                    If GetItemInfo() = True Then
                        txtQty.Focus()
                    End If
                Else
                    BrowseItem()
                    If Trim(txtItemName.Text) <> "" Then
                        txtQty.Focus()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        Try
            GetItemInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter jumps to OK. Any other key is passed to pc_InputNumeric, whose result sets Handled,
    ''' and a True value suppresses the character.
    ''' </summary>
    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnOK.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Text that is not numeric falls back to 0. Otherwise the value is reformatted to a whole
    ''' number (for example "12.7" becomes "13") before the amount is recomputed.
    ''' </summary>
    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Dim dblTemp As Double
        Try
            If IsNumeric(txtQty.Text) Then
                dblTemp = CDbl(txtQty.Text)
            End If

            txtQty.Text = Format(dblTemp, "#,##0")

            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Function IsValid() As Boolean
        Dim objclsMaster As New clsMaster
        Dim dtsTemp As DataSet

        Dim strMsg As String = "Input Transfer Send Detail Item"

        Try
            ' Checking the name as well as the ID catches IDs typed in that never resolved to an
            ' item.
            If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, strMsg)
                txtItemID.Focus()
                Return False
            End If

            ' A quantity of zero is rejected along with negatives.
            If CDbl(txtQty.Text) <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, strMsg)
                txtQty.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            objclsMaster = Nothing
            dtsTemp = Nothing
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Packs the current line into a one-row table with the column layout the parent grids read:
    ''' NoSeq, ItemID, ItemName, Stock, Qty, UOM, COGS, Amount and ExpireDate. It then dispatches on
    ''' m_type and form mode, and returns the parent's Boolean result. If no branch matches, the
    ''' function keeps its default False.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim objclsSystem As New clsSystem
        Dim dtsTemp As DataSet
        Dim dtsSave As New DataSet
        Dim dtTable As DataTable
        Dim dblStock As Double
        Try
            Me.Cursor = Cursors.WaitCursor

            'create structure
            dtsSave.Tables.Add(0)
            dtTable = dtsSave.Tables(0)
            dtTable.Columns.Add("NoSeq", GetType(Integer))
            dtTable.Columns.Add("ItemID", GetType(String))
            dtTable.Columns.Add("ItemName", GetType(String))
            dtTable.Columns.Add("Stock", GetType(Double))
            dtTable.Columns.Add("Qty", GetType(Double))
            dtTable.Columns.Add("UOM", GetType(String))
            dtTable.Columns.Add("COGS", GetType(Double))
            dtTable.Columns.Add("Amount", GetType(Double))
            dtTable.Columns.Add("ExpireDate", GetType(Date))

            'insert data
            dtTable.Rows.Add()
            dtTable.Rows(0).Item("NoSeq") = m_intNoUrut
            dtTable.Rows(0).Item("ItemID") = Trim(txtItemID.Text)
            dtTable.Rows(0).Item("ItemName") = Trim(txtItemName.Text)

            ' Stock is the QtyAvailable of the latest movement for this branch and item. A missing
            ' row gives 0, and a null value is passed through pc_FixNull with default 0.
            dtsTemp = objclsSystem.GET_LASTSTOCKMOVEMENT(G_strBranchID, Trim(txtItemID.Text))
            dblStock = 0
            If dtsTemp.Tables(0).Rows.Count > 0 Then
                dblStock = pc_FixNull(dtsTemp.Tables(0).Rows(0).Item("QtyAvailable"), 0)
            End If

            dtTable.Rows(0).Item("Stock") = CDbl(dblStock)
            dtTable.Rows(0).Item("Qty") = CDbl(txtQty.Text)
            dtTable.Rows(0).Item("UOM") = Trim(lblUOM.Text)
            ' COGS and Amount are parsed from the labels, so the row carries the rounded values
            ' shown on screen, not unrounded figures.
            dtTable.Rows(0).Item("COGS") = CDbl(lblCapCOGS.Text)
            dtTable.Rows(0).Item("Amount") = CDbl(lblCapAmount.Text)
            dtTable.Rows(0).Item("ExpireDate") = dtpExpired.Value
            dtTable = Nothing

            If m_type = "Transfer" Then
                Select Case m_FormMode
                    Case FormModeEnum.Enum_Add
                        ' The parent form reference must be set by the caller for the current
                        ' type; if it is Nothing, the resulting exception is caught below and the
                        ' save returns False.
                        SaveData = MyParForm.Grid_Add(dtsSave)
                    Case FormModeEnum.Enum_Edit
                        SaveData = MyParForm.Grid_Edit(dtsSave)
                End Select
            ElseIf m_type = "Canvassing" Then
                Select Case m_FormMode
                    Case FormModeEnum.Enum_Add
                        SaveData = MyCanvasForm.Grid_Add(dtsSave)
                    Case FormModeEnum.Enum_Edit
                        SaveData = MyCanvasForm.Grid_Edit(dtsSave)
                End Select
            ElseIf m_type = "CanvassingLoad" Then
                Select Case m_FormMode
                    Case FormModeEnum.Enum_Add
                        SaveData = myCanvasLoadForm.Grid_Add(dtsSave)
                    Case FormModeEnum.Enum_Edit
                        SaveData = myCanvasLoadForm.Grid_Edit(dtsSave)
                End Select

            End If

            dtsSave = Nothing
            objclsSystem = Nothing
            dtsTemp = Nothing
            ' The cursor is restored on both the success path and the error path, so a failed save
            ' does not leave the wait cursor showing.
            Me.Cursor = Cursors.Default
            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            dtsSave = Nothing
            objclsSystem = Nothing
            dtsTemp = Nothing

            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            If IsValid() = True Then
                If SaveData() = True Then
                    ' After a successful add, the line number advances (saving item 3 relabels the
                    ' form "Add Item No.4") and the fields are cleared for the next entry.
                    If m_FormMode = FormModeEnum.Enum_Add Then
                        m_intNoUrut += 1
                        lblMode.Text = "Add Item No." & m_intNoUrut
                        InsertBlank()
                        txtItemID.Focus()
                    Else
                        ' An edit replaces exactly one line, so the form closes and disposes
                        ' itself after a successful save.
                        Me.Close()
                        Me.Dispose()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes without calling SaveData, so nothing is sent to the parent grid; lines already added
    ''' in this session remain there.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
