' Dialog for entering or editing one unit-of-measure row of an item: its unit, conversion factor,
' length/width/height with a size unit, and net/gross weight with a weight unit. The caller first
' runs SetFormItemDetailUnit, which fills the three unit combos, zeroes the text boxes and,
' outside Add mode, loads the passed values. On save, IsValid checks the input, then SaveData
' packs the fields into a one-row DataSet and hands it to frmMas_Item's Grid_Add or Grid_Edit. In
' Add mode the form stays open and moves on to the next sequence number; in any other mode it
' closes after one save.
Imports System.Data.SqlClient

Public Class frmMas_ItemDetailUnit

#Region "Public Function/Sub"
    ''' <summary>
    ''' Prepares the form and returns False only if an exception was shown. Combos and blanks are
    ''' reset first so that Edit mode can then overwrite them. Any mode other than Enum_Add is
    ''' labelled and filled as an edit.
    ''' </summary>
    Public Function SetFormItemDetailUnit(ByVal pi_FormMode As Integer, _
                                         ByVal pi_intNoUrut As Integer, _
                                         Optional ByVal pi_strUOM As String = "", _
                                         Optional ByVal pi_dblFactor As Double = 0, _
                                         Optional ByVal pi_dbllength As Double = 0, _
                                         Optional ByVal pi_dblWidth As Double = 0, _
                                         Optional ByVal pi_dblHeight As Double = 0, _
                                         Optional ByVal pi_strUOMSizeUnit As String = "", _
                                         Optional ByVal pi_dblNetto As Double = 0, _
                                         Optional ByVal pi_dblBruto As Double = 0, _
                                         Optional ByVal pi_strUOMWeightUnit As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_intNoUrut = pi_intNoUrut

            lblMode.Text = "Add Item No." & m_intNoUrut
            InsertCbo()
            InsertBlank()

            If m_FormMode <> FormModeEnum.Enum_Add Then
                lblMode.Text = "Edit Item No." & m_intNoUrut
                'UOM
                For _i_int As Integer = 0 To cboUOM.Items.Count - 1
                    cboUOM.SelectedIndex = _i_int
                    If cboUOM.SelectedValue = pi_strUOM Then Exit For
                Next
                'Factor
                txtFactor.Text = Format(pi_dblFactor, "#,##0")
                txtLength.Text = Format(pi_dbllength, "#,##0")
                txtWidth.Text = Format(pi_dblWidth, "#,##0")
                txtHeight.Text = Format(pi_dblHeight, "#,##0")
                txtNetto.Text = Format(pi_dblNetto, "#,##0")
                txtBruto.Text = Format(pi_dblBruto, "#,##0")

                'UOM Factor
                For _i_int As Integer = 0 To cboSizeUnit.Items.Count - 1
                    cboSizeUnit.SelectedIndex = _i_int
                    If cboSizeUnit.SelectedValue = pi_strUOMSizeUnit Then Exit For
                Next
                For _i_int As Integer = 0 To cboWeightUnit.Items.Count - 1
                    cboWeightUnit.SelectedIndex = _i_int
                    If cboWeightUnit.SelectedValue = pi_strUOMWeightUnit Then Exit For
                Next
            End If
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Binds the three unit combos, each with UOM as both display text and value. GET_UOM is called
    ''' once per combo so each gets its own table. Combos bound to one shared table through the same
    ''' binding context would share a current row, and picking a unit in one would change the
    ''' others.
    ''' </summary>
    Private Sub InsertCbo()
        Dim _clsMst As New clsMaster
        Dim _Ds As New DataSet

        Try
            _Ds = _clsMst.GET_UOM("", "")
            cboUOM.DataSource = _Ds.Tables(0)
            cboUOM.DisplayMember = "UOM"
            cboUOM.ValueMember = "UOM"

            _Ds = _clsMst.GET_UOM("", "")
            cboSizeUnit.DataSource = _Ds.Tables(0)
            cboSizeUnit.DisplayMember = "UOM"
            cboSizeUnit.ValueMember = "UOM"

            _Ds = _clsMst.GET_UOM("", "")
            cboWeightUnit.DataSource = _Ds.Tables(0)
            cboWeightUnit.DisplayMember = "UOM"
            cboWeightUnit.ValueMember = "UOM"

            _clsMst = Nothing
            _Ds = Nothing
        Catch ex As Exception
            _clsMst = Nothing
            _Ds = Nothing
            ' A failure part-way leaves the earlier combos bound and the later ones unchanged.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Sets every TextBox placed directly on the form to "0". Boxes inside a container control are
    ''' not reached by this loop.
    ''' </summary>
    Private Sub InsertBlank()
        Try
            For Each ctrl As Control In Me.Controls
                If TypeOf (ctrl) Is TextBox Then
                    CType(ctrl, TextBox).Text = 0
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Requires a selected unit and a factor that is not negative. Messages use the on-screen label
    ''' captions, so renaming a label changes the message text.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim mc_clsMaster As New clsMaster
        Dim ds As DataSet
        Dim strCaption As String = "Input Item Detail Unit"

        Try
            If cboUOM.SelectedIndex < 0 Then
                MsgBox(lblUOM.Text & " must be Choose", vbOKOnly + vbInformation, strCaption)
                cboUOM.Focus()
                Return False
            End If

            ' The text is compared as a number, for example "1,000" against 0.
            If txtFactor.Text < 0 Then
                MsgBox(lblFactor.Text & " must not be lower than 0", vbOKOnly + vbInformation, strCaption)
                txtFactor.Focus()
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            mc_clsMaster = Nothing
            ds = Nothing
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Builds a single-row DataSet whose column names are what frmMas_Item's grid methods receive.
    ''' Text from the boxes and combo values is stored straight into typed columns, so the column
    ''' conversion turns the formatted text into numbers.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim _ds As New DataSet
        Try
            ' Adds the one table that the following lines reach as Tables(0).
            _ds.Tables.Add(0)
            With _ds.Tables(0)
                .Columns.Add("NoSeq", GetType(System.Int32))
                .Columns.Add("UOM", GetType(System.String))
                .Columns.Add("Factor", GetType(System.Double))
                .Columns.Add("Length", GetType(System.Double))
                .Columns.Add("Width", GetType(System.Double))
                .Columns.Add("Height", GetType(System.Double))
                .Columns.Add("SizeUnit", GetType(System.String))
                .Columns.Add("Netto", GetType(System.Double))
                .Columns.Add("Bruto", GetType(System.Double))
                .Columns.Add("WeightUnit", GetType(System.String))

                .Rows.Add()
                .Rows(0).Item("NoSeq") = m_intNoUrut
                .Rows(0).Item("UOM") = Trim(cboUOM.SelectedValue)
                .Rows(0).Item("Factor") = txtFactor.Text

                .Rows(0).Item("Length") = txtLength.Text
                .Rows(0).Item("Width") = txtWidth.Text
                .Rows(0).Item("Height") = txtHeight.Text
                .Rows(0).Item("SizeUnit") = Trim(cboSizeUnit.SelectedValue)
                .Rows(0).Item("Netto") = Trim(txtNetto.Text)
                .Rows(0).Item("Bruto") = Trim(txtBruto.Text)
                .Rows(0).Item("WeightUnit") = Trim(cboWeightUnit.SelectedValue)
            End With

            ' Defaults to True, so a mode that is neither Add nor Edit reports success without
            ' passing the row anywhere.
            SaveData = True
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    ' Grid_Add and Grid_Edit are reached through frmMas_Item's default instance.
                    ' Their return value decides whether the form goes on to reset or close.
                    SaveData = frmMas_Item.Grid_Add(_ds)

                Case FormModeEnum.Enum_Edit
                    SaveData = frmMas_Item.Grid_Edit(_ds)
            End Select

            _ds = Nothing

            Return SaveData
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            _ds = Nothing
            Return False
        End Try
    End Function
#End Region

#Region "Control Event"
    ''' <summary>
    ''' Validation and saving must both succeed before the form moves on. A failed save leaves the
    ''' typed values in place for another try.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If IsValid() = False Then Exit Sub
            If SaveData() = False Then Exit Sub
            ' Add mode allows several rows in one session. The sequence number advances, for
            ' example Item No. 3 becomes 4, and the form is reset for the next entry.
            If m_FormMode = FormModeEnum.Enum_Add Then
                m_intNoUrut = m_intNoUrut + 1
                lblMode.Text = "Add Item No." & m_intNoUrut

                InsertCbo()
                InsertBlank()
                cboUOM.Focus()
            Else
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Enter (code 13) moves focus along a fixed chain: UOM, Factor, Length, Width, Height, size
    ''' unit, Netto, Bruto, weight unit, then the Save button.
    ''' </summary>
    Private Sub cboUOM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboUOM.KeyPress
        If Asc(e.KeyChar) = 13 Then txtFactor.Focus()
    End Sub

    Private Sub txtFactor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFactor.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtLength.Focus()
        Else
            ' Any other key is passed to pc_InputNumeric, and a True result marks the key as
            ' handled so it is not typed.
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Normalises the text when focus leaves the box. Non-numeric or empty text becomes 0, and a
    ''' number is rounded and grouped, for example "1234.6" becomes "1,235".
    ''' </summary>
    Private Sub txtFactor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactor.LostFocus
        Dim _dbl_Quantity As Double
        If IsNumeric(txtFactor.Text) Then
            _dbl_Quantity = CType(txtFactor.Text, Double)
        End If
        txtFactor.Text = Format(_dbl_Quantity, "#,##0")
    End Sub

    Private Sub txtLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLength.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtWidth.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation as the factor box, applied to length.
    ''' </summary>
    Private Sub txtLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLength.LostFocus
        Dim _dbl_Quantity As Double
        If IsNumeric(txtLength.Text) Then
            _dbl_Quantity = CType(txtLength.Text, Double)
        End If
        txtLength.Text = Format(_dbl_Quantity, "#,##0")
    End Sub


    Private Sub txtWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWidth.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtHeight.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation, applied to width.
    ''' </summary>
    Private Sub txtWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth.LostFocus
        Dim _dbl_Quantity As Double
        If IsNumeric(txtWidth.Text) Then
            _dbl_Quantity = CType(txtWidth.Text, Double)
        End If
        txtWidth.Text = Format(_dbl_Quantity, "#,##0")
    End Sub

    Private Sub txtHeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeight.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cboSizeUnit.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation, applied to height.
    ''' </summary>
    Private Sub txtHeight_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight.LostFocus
        Dim _dbl_Quantity As Double
        If IsNumeric(txtHeight.Text) Then
            _dbl_Quantity = CType(txtHeight.Text, Double)
        End If
        txtHeight.Text = Format(_dbl_Quantity, "#,##0")
    End Sub

    Private Sub cboSizeUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboSizeUnit.KeyPress
        If Asc(e.KeyChar) = 13 Then txtNetto.Focus()
    End Sub


    ''' <summary>
    ''' Enter moves from net weight to gross weight, and other keys pass through the numeric filter.
    ''' </summary>
    Private Sub txtNetto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNetto.KeyPress
        If Asc(e.KeyChar) = 13 Then
            txtBruto.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation, applied to net weight.
    ''' </summary>
    Private Sub txtNetto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNetto.LostFocus
        Dim _dbl_Quantity As Double

        If IsNumeric(txtNetto.Text) Then
            _dbl_Quantity = CType(txtNetto.Text, Double)
        End If
        txtNetto.Text = Format(_dbl_Quantity, "#,##0")
    End Sub


    Private Sub txtBruto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBruto.KeyPress
        If Asc(e.KeyChar) = 13 Then
            cboWeightUnit.Focus()
        Else
            e.Handled = pc_InputNumeric(e.KeyChar, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Same normalisation, applied to gross weight.
    ''' </summary>
    Private Sub txtBruto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBruto.LostFocus
        Dim _dbl_Quantity As Double

        If IsNumeric(txtBruto.Text) Then
            _dbl_Quantity = CType(txtBruto.Text, Double)
        End If
        txtBruto.Text = Format(_dbl_Quantity, "#,##0")
    End Sub
    ''' <summary>
    ''' Enter on the last combo moves to Save but does not click it.
    ''' </summary>
    Private Sub cboWeightUnit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboWeightUnit.KeyPress
        If Asc(e.KeyChar) = 13 Then btnSave.Focus()
    End Sub

#Region "Public var"
    ''' <summary>
    ''' Set by SetFormItemDetailUnit. SaveData reads it to choose Grid_Add or Grid_Edit, and the
    ''' Save handler reads it to choose between resetting the form and closing it.
    ''' </summary>
    Private m_FormMode As FormModeEnum
    ''' <summary>
    ''' Sequence number shown in the caption label and written to the NoSeq column. In Add mode it
    ''' increases by one after each successful save.
    ''' </summary>
    Private m_intNoUrut As Integer
#End Region

End Class
