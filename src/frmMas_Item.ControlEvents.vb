' Drives the item form's keyboard flow, input filtering and list refresh. Enter in each input
' moves focus along a fixed chain: ID, name, struct name, point, category, the checked type radio
' button, three barcodes, base UOM, order multiple and finally cboUOM. The two numeric boxes
' filter keystrokes through pc_InputNumeric and are rewritten as whole numbers when they lose
' focus. Picking a row in dg1 puts its key into txtID and calls InsertData(False), while the
' search button, Enter in the search box and the active-only checkbox all rebuild the list through
' InsertGrid.
Imports System.Data.SqlClient

Partial Public Class frmMas_Item
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' With On Error Resume Next, a failed read (for example, no current row) skips only that line,
    ''' so InsertData(False) still runs with whatever txtID then holds.
    ''' </summary>
    Private Sub dg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg1.CurrentCellChanged
        On Error Resume Next
        ' Clearing first means a failed read on the next line leaves txtID empty instead of
        ' keeping the previous row's key.
        Me.txtID.Text = ""
        ' Column index 2 of dg1 holds the item key; surrounding spaces are trimmed before it
        ' reaches the text box.
        Me.txtID.Text = Trim(dg1.Item(2, dg1.CurrentRow.Index).Value)
        Me.InsertData(False)
    End Sub

    ''' <summary>
    ''' dg2 keeps its key in column index 1 and only fills txtIDUnit; unlike dg1, nothing is loaded
    ''' here.
    ''' </summary>
    Private Sub dg2_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dg2.CurrentCellChanged
        On Error Resume Next
        Me.txtIDUnit.Text = ""
        Me.txtIDUnit.Text = Trim(dg2.Item(1, dg2.CurrentRow.Index).Value)
    End Sub
  
    Private Sub txtID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtID.KeyPress
        Try
            ' Asc gives the character code of the pressed key; a carriage return is 13, the same
            ' value as Keys.Enter, so only Enter moves focus.
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtStructName.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtStructName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStructName.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtPoint.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtPoint_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPoint.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                Me.cboCategory.Focus()
            Else
                ' Setting e.Handled to True swallows the keystroke, so the boolean that
                ' pc_InputNumeric returns decides which characters reach the box.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' The text is rewritten on leaving the box: text that is not numeric, or empty, leaves val at
    ''' its default of 0 and shows "0", and "#0" rounds to a whole number, so "12.6" becomes "13".
    ''' </summary>
    Private Sub txtPoint_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoint.LostFocus
        Dim val As Double
        Try
            If IsNumeric(sender.Text) Then
                ' sender is typed Object, so Text is read late-bound and converted to Double by
                ' the runtime.
                val = sender.Text
            End If
            sender.Text = Format(val, "#0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboCategory_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboCategory.KeyPress
        Try
            ' Focus goes to the checked type radio button (the first one when none is checked);
            ' Enter on any of those buttons moves on to the first barcode.
            If Asc(e.KeyChar) = Keys.Enter Then
                If Me.rboBrgSndr.Checked Then
                    Me.rboBrgSndr.Focus()
                ElseIf Me.rboJoinBisnis.Checked Then
                    Me.rboJoinBisnis.Focus()
                Else
                    Me.rboKonsinyasi.Focus()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub rboKonsinyasi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rboKonsinyasi.KeyPress
        Try
            ' Each of the three type radio buttons passes Enter on to the first barcode box, so
            ' the chain continues whichever type is selected.
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtBarcode1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub rboBrgSndr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rboBrgSndr.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtBarcode1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub rboJoinBisnis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rboJoinBisnis.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtBarcode1.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBarcode1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtBarcode2.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBarcode2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtBarcode3.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtBarcode3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBarcode3.KeyPress
        Try
            ' After the third barcode, focus leaves the barcode group for the base unit combo box.
            If Asc(e.KeyChar) = Keys.Enter Then Me.cboBaseUOM.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Try
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        Try
            ' Enter reuses the button's click handler, so searching by keyboard and by button
            ' takes the same path through InsertGrid; the handler reads neither argument, so
            ' passing Nothing is harmless.
            If Asc(e.KeyChar) = Keys.Enter Then btnSearch_Click(btnSearch, Nothing)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_Item_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If m_FormMode = FormModeEnum.Enum_Add Then
            Else

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmMas_Item_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Moves pnlSave up to pnlBtn's vertical position, so the two panels sit at the same
            ' height.
            pnlSave.Top = pnlBtn.Top
            lblMode.Text = ""
            ' The form is blanked first, then the combo boxes are filled, and the object mode is
            ' set last.
            Me.InsertBlank()
            Me.InsertCbo()
            Me.SetObjectMode(True)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        Try
            ' Column 0 shows a 1-based row number: the row at index 4 shows 5. The value is
            ' written only when it differs, because assigning a cell value invalidates the row and
            ' would queue another paint; the RowIndex check skips negative indexes.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg2_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg2.RowPrePaint
        Try
            ' Same 1-based numbering in column 0 as in dg1.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg2.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg2.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub dg3_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg3.RowPrePaint
        Try
            ' Same 1-based numbering in column 0 as in dg1.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg3.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg3.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub dg4_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg4.RowPrePaint
        Try
            ' Same 1-based numbering in column 0 as in dg1.
            If e.RowIndex >= 0 AndAlso Convert.ToString(dg4.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg4.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
  
    Private Sub cboBaseUOM_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboBaseUOM.KeyPress
        Try
            ' From the base unit, focus moves to the order multiple quantity.
            If Asc(e.KeyChar) = Keys.Enter Then Me.txtQtyMultiplyOrder.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
    Private Sub txtQtyMultiplyOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyMultiplyOrder.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                ' cboUOM is the end of the Enter chain; no handler here moves focus past it.
                Me.cboUOM.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same whole-number rewrite as txtPoint: non-numeric text becomes "0" and fractions are
    ''' rounded.
    ''' </summary>
    Private Sub txtQtyMultiplyOrder_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtyMultiplyOrder.LostFocus
        Dim val As Double
        Try
            If IsNumeric(sender.Text) Then
                val = sender.Text
            End If
            sender.Text = Format(val, "#0")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub chkActiveOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkActiveOnly.CheckedChanged
        ' The Visible check skips the reload while the form is not yet shown, for example if
        ' Checked is set during initialization, so InsertGrid runs only on a change the user can
        ' see.
        If Me.Visible = True Then Me.InsertGrid()
    End Sub

End Class
