' Edits one item row of a zone's detail list in a dialog. The caller first calls
' SetFormZoneDetailItem to store the mode and sequence number and prefill the fields. Save then
' runs IsValid and SaveData, which packs the fields into a one-row DataSet and, in edit mode,
' hands it to frmMas_Zone.Grid_Edit. The dialog closes only when both steps succeed, and the
' stored mode and sequence number carry from setup to save.
Imports System.Windows.Forms
Public Class frmMas_ZoneDetailItem
    ''' <summary>
    ''' Set by SetFormZoneDetailItem; SaveData forwards the row only when it is Enum_Edit.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Sequence number of the row being edited, written out as NoSeq.
    ''' </summary>
    Private m_intNoUrut As Integer
    ''' <summary>
    ''' Resets every text box, then, outside add mode, looks up the item by ID to fill its name, UOM
    ''' and status label. If anything throws, it shows the message and returns False. The Integer
    ''' mode is stored straight into the enum field.
    ''' </summary>
    Public Function SetFormZoneDetailItem(ByVal pi_FormMode As Integer, ByVal pi_intNoUrut As Integer, _
                                        Optional ByVal pi_strItemID As String = "", Optional ByVal pi_strSendUOM As String = "", Optional ByVal pi_dblSellPrice As Double = 0) As Boolean
        Dim clsMaster As New clsMaster
        Dim dstItem As DataSet
        Dim dtbItem As DataTable
        Try
            m_FormMode = pi_FormMode
            m_intNoUrut = pi_intNoUrut
            InsertBlank()

            ' In add mode the boxes keep the "0" written by InsertBlank.
            If m_FormMode <> FormModeEnum.Enum_Add Then
                lblMode.Text = "Edit Item "
                txtItemID.Text = Trim(pi_strItemID)

                ' Only the item ID filter is supplied; all other filters are empty strings.
                dstItem = clsMaster.GET_ITEM(txtItemID.Text, "", "", "", "", "", "", "", "", "", "", "")
                txtItemName.Text = ""
                dtbItem = dstItem.Tables(0)
                If dtbItem.Rows.Count > 0 Then
                    txtItemName.Text = Trim(dtbItem.Rows(0)("ItemName"))
                    txtUOM.Text = Trim(dtbItem.Rows(0).Item("BaseUOM"))
                    lblRemark.Text = "Status Item : " & Trim(dtbItem.Rows(0)("StatusItem"))
                    If Trim(dtbItem.Rows(0)("StatusItem")) <> "STOCK" Then
                    End If
                End If
                dtbItem = Nothing
                ' The UOM passed by the caller replaces the BaseUOM read above, so the caller's
                ' value is what shows.
                txtUOM.Text = pi_strSendUOM
                ' The price is shown with grouping and no decimals, so 12500.7 shows as "12,501".
                txtSellPrice.Text = Format(pi_dblSellPrice, "#,##0")
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Walks only Me.Controls, so text boxes nested inside containers are not reset.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            For Each ctr As Object In Me.Controls
                If TypeOf ctr Is System.Windows.Forms.TextBox Then
                    CType(ctr, System.Windows.Forms.TextBox).Text = 0
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Function IsValid() As Boolean
        Dim clsMaster As New clsMaster
        Dim dstMinMaxPrice As DataSet
        Dim dtbMinMaxPrice As DataTable
        Dim strTitle As String = "Input Item Detail Unit"
        Try
            ' The text is converted implicitly, so non-numeric text throws and the catch returns
            ' False.
            If txtSellPrice.Text < 0 Then
                MsgBox(lblSellPrice.Text & " must not be lower than 0", MsgBoxStyle.Information, strTitle)
                txtSellPrice.Focus()
                Return False
            End If

            ' Only the first row's Minimum is compared. With a Minimum of 10000, a price of 9,500
            ' is rejected; with no rows there is no minimum check.
            dstMinMaxPrice = clsMaster.GET_MINMAXPRICELIST(txtItemID.Text, "")
            dtbMinMaxPrice = dstMinMaxPrice.Tables(0)
            If dtbMinMaxPrice.Rows.Count > 0 Then
                If CDbl(txtSellPrice.Text) < CDbl(dtbMinMaxPrice.Rows(0)("Minimum")) Then
                    MsgBox(lblSellPrice.Text & " must not be lower than Minimum Price from Supplier", MsgBoxStyle.Information, strTitle)
                    txtSellPrice.Focus()
                    Return False
                End If
            End If
            dtbMinMaxPrice = Nothing
            dstMinMaxPrice = Nothing
            clsMaster = Nothing
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsMaster = Nothing
            dstMinMaxPrice = Nothing
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Builds one table with one row, in the column layout that Grid_Edit receives.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim dst As New DataSet
        Try
            With dst
                'item value
                .Tables.Add(0)
                With .Tables(0)
                    .Columns.Add("NoSeq", GetType(Integer))
                    .Columns.Add("ItemID", GetType(String))
                    .Columns.Add("ItemName", GetType(String))
                    .Columns.Add("SendUOM", GetType(String))
                    .Columns.Add("SellPrice", GetType(Double))

                    .Rows.Add()
                    .Rows(0)("NoSeq") = m_intNoUrut
                    .Rows(0)("ItemID") = Trim(txtItemID.Text)
                    .Rows(0)("ItemName") = Trim(txtItemName.Text)
                    .Rows(0)("SendUOM") = Trim(txtUOM.Text)
                    ' Text such as "12,500" is converted to Double when assigned to the typed
                    ' column.
                    .Rows(0)("SellPrice") = txtSellPrice.Text
                End With
            End With
            ' Outside edit mode nothing is forwarded, yet True is still returned.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Edit
                    If Not frmMas_Zone.Grid_Edit(dst) Then Return False
                Case Else

            End Select
            dst = Nothing
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            dst = Nothing
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The dialog closes and is disposed only after both validation and save succeed; otherwise it
    ''' stays open for correction.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() Then
                If SaveData() Then
                    Close()
                    Dispose()
                Else
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Close()
        Dispose()
        Exit Sub
    End Sub
    Private Sub cboUOM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If Asc(e.KeyChar) = 13 Then
            txtSellPrice.Focus()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to Save. Other keys go through pc_InputNumeric, and its result becomes
    ''' Handled, so True suppresses the key.
    ''' </summary>
    Private Sub txtSellPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSellPrice.KeyPress
        If Asc(e.KeyChar) = 13 Then
            btnSave.Focus()
            Exit Sub
        End If
        e.Handled = pc_InputNumeric(e.KeyChar, True, False)
    End Sub
    ''' <summary>
    ''' Non-numeric text falls back to 0, since dblSellPrice starts at 0. For example, "abc" shows
    ''' "0" and "1234.6" shows "1,235".
    ''' </summary>
    Private Sub txtSellPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSellPrice.LostFocus
        Dim dblSellPrice As Double
        If IsNumeric(txtSellPrice.Text) Then dblSellPrice = txtSellPrice.Text
        txtSellPrice.Text = Format(dblSellPrice, "#,##0")
    End Sub
End Class
