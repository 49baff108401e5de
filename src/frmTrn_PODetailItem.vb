''' <summary>
''' Dialog for adding or editing one purchase-order line for a supplier, branch and date. The caller
''' runs SetFormPODetailItem before showing the form. The item code is typed or picked from a search
''' dialog, and GetItemInfo then loads the supplier price-list defaults. Each LostFocus on qty,
''' price or a rate reformats the box and reruns InsertTotal, so the three amount labels stay
''' current. On OK, IsValid checks the line and SaveData packs it into a one-row DataSet for
''' MyParForm. The saved amounts are read from those labels.
''' </summary>
Public Class frmTrn_PODetailItem

    ''' <summary>
    ''' Add or Edit mode. It decides whether the item code can change, which grid method SaveData
    ''' calls, and whether OK keeps the form open.
    ''' </summary>
    Private m_FormMode As modPublic.FormModeEnum
    ''' <summary>
    ''' Sequence number of the line. It is shown in lblMode, written as NoSeq, and raised by one
    ''' after each successful add, so the next entry gets the next number.
    ''' </summary>
    Private m_intNoUrut As Integer
    ''' <summary>
    ''' Supplier, branch and date keys set by SetFormPODetailItem. They are passed to every
    ''' price-list lookup and to the item search.
    ''' </summary>
    Private m_strSuppID As String
    Private m_strBranchID As String
    Private m_dtDate As Date

    ''' <summary>
    ''' Owning PO form that receives the saved line. It must be set before OK is pressed, because
    ''' SaveData calls its grid methods directly.
    ''' </summary>
    Public MyParForm As frmTrn_PODetail


    ''' <summary>
    ''' Prepares the form for a new line or loads an existing one, and returns False only after an
    ''' exception has been shown. The optional values are used only in Edit mode. There, name and
    ''' base UOM come from GET_ITEM, the factor comes from GET_ITEMUNIT for the given UOM, and
    ''' totals are recomputed from the passed qty, price and rates.
    ''' </summary>
    Public Function SetFormPODetailItem(ByVal pi_FormMode As Integer, ByVal pi_strSuppID As String, ByVal pi_strBranchID As String, ByVal pi_dtDate As Date, ByVal pi_intNoUrut As Integer, Optional ByVal pi_strItemID As String = "", Optional ByVal pi_dblQty As Double = 0, Optional ByVal pi_strUOM As String = "", Optional ByVal pi_dblPrice As Double = 0, Optional ByVal pi_dblDiscRate1 As Double = 0, Optional ByVal pi_dblDiscRate2 As Double = 0) As Boolean
        Dim ds As DataSet
        Dim dsItemUnit As DataSet
        Dim clsM As New clsMaster
        Try
            m_FormMode = pi_FormMode
            m_strSuppID = pi_strSuppID
            m_strBranchID = pi_strBranchID
            m_dtDate = pi_dtDate

            m_intNoUrut = pi_intNoUrut
            lblMode.Text = "Add Item No." & m_intNoUrut


            ' Clears every field first, so an edit never shows leftovers from an earlier use of
            ' the form. When GET_ITEM or GET_ITEMUNIT find no row, those fields stay blank and the
            ' factor stays 0.
            InsertBlank()
            If m_FormMode = FormModeEnum.Enum_Edit Then

                lblMode.Text = "Edit Item No." & m_intNoUrut
                txtItemID.Text = Trim(pi_strItemID)
                ' The item cannot change in Edit mode. This also keeps its LostFocus handler from
                ' reloading price-list defaults over the passed values.
                txtItemID.Enabled = False
                ds = clsM.GET_ITEM(Trim(txtItemID.Text), "", "", "", "", "", "", "", "", "", "", "")
                If ds.Tables(0).Rows.Count > 0 Then
                    txtItemName.Text = Trim(ds.Tables(0).Rows(0)("ItemName"))
                    txtBaseUOM.Text = Trim(ds.Tables(0).Rows(0)("BaseUOM"))
                End If

                dsItemUnit = clsM.GET_ITEMUNIT(Trim(txtItemID.Text), pi_strUOM, "")
                If dsItemUnit.Tables(0).Rows.Count > 0 Then
                    txtFactor.Text = Trim(dsItemUnit.Tables(0).Rows(0)("Factor"))
                End If
                lblUOM.Text = Trim(pi_strUOM)

                txtQty.Text = Format(pi_dblQty, "#,##0.##")
                txtPrice.Text = Format(pi_dblPrice, "#,##0.##")
                txtDiscRate1.Text = Format(pi_dblDiscRate1, "0.##")
                txtDiscRate2.Text = Format(pi_dblDiscRate2, "0.##")

                InsertTotal()
            End If


            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets inputs and totals to empty or zero. It runs on load and after each added line, so the
    ''' next entry starts clean.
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
    ''' Opens the item search filtered by this supplier, date and branch. An empty p_strID after the
    ''' dialog closes counts as cancel and leaves the current code untouched.
    ''' </summary>
    Private Sub BrowseItem()
        Try
            With frmSearch_ItemPO
                If .SetFormSearchItem("", "", "", m_strSuppID, m_dtDate, m_strBranchID) Then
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
    ''' Fills the line from the first supplier price-list row for the typed code, with qty
    ''' defaulting to the order multiple. Name, UOM, qty, price and rates are cleared before the
    ''' lookup. Base UOM and factor are not cleared and keep earlier values when no row matches.
    ''' Returns False for a blank code or an error, and True otherwise, even when nothing was found.
    ''' </summary>
    Private Function GetItemInfo()
        Dim ds As DataSet
        Dim clsM As New clsMaster
        Dim dt As DataTable

        txtItemName.Text = ""
        lblUOM.Text = ""

        txtQty.Text = Format(0, "#,##0.##")
        txtPrice.Text = Format(0, "#,##0.##")
        txtDiscRate1.Text = Format(0, "0.##")
        txtDiscRate2.Text = Format(0, "0.##")

        If Trim(txtItemID.Text) = "" Then
            Return False
        End If

        Try

            ds = clsM.GET_SUPPLIER_PRICELIST2(Trim(m_strSuppID), Trim(txtItemID.Text), m_dtDate, m_strBranchID, 1)
            dt = ds.Tables(0)
            If dt.Rows.Count > 0 Then
                ' Replaces the typed code with the stored one, trimmed.
                txtItemID.Text = Trim(dt.Rows(0)("ItemId"))
                txtItemName.Text = Trim(dt.Rows(0)("ItemName"))
                txtBaseUOM.Text = Trim(dt.Rows(0)("BaseUOM"))
                lblUOM.Text = Trim(dt.Rows(0)("UOMOrder"))
                txtFactor.Text = Format(dt.Rows(0)("Factor"), "#,##0.##")

                txtQty.Text = Format(dt.Rows(0)("QtyMultiplyOrder"), "#,##0.##")
                txtPrice.Text = Format(dt.Rows(0)("Price"), "#,##0.##")
                txtDiscRate1.Text = Format(dt.Rows(0)("Discount"), "0.##")
                txtDiscRate2.Text = Format(dt.Rows(0)("DiscountRate"), "0.##")
                InsertTotal()
            End If
            dt = Nothing
            Return True

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Derives the three amount labels from qty, price and the two rates, applying the second rate
    ''' to what is left after the first. Example: qty 10 at price 1,000 gives amount 10,000. Rate1
    ''' 10 gives discount 1,000, leaving 9,000. Rate2 5 adds 450, so the discount is 1,450 and the
    ''' total 8,550. Non-numeric text makes CDbl throw, which is reported and leaves the labels
    ''' unchanged.
    ''' </summary>
    Private Sub InsertTotal()
        Try

            Dim dblTotal As Double = 0
            Dim dblAmount As Double = 0
            Dim dblDisc As Double = 0
            Dim dblGrandTotal As Double = 0

            dblAmount = CDbl(txtQty.Text) * CDbl(txtPrice.Text)
            dblTotal = CDbl(txtQty.Text) * CDbl(txtPrice.Text)

            ' With rate1 at 0, dblTotal stays equal to the amount, so rate2 then applies to the
            ' full amount.
            If CDbl(txtDiscRate1.Text) > 0 Then
                dblDisc = dblTotal * (CDbl(txtDiscRate1.Text) / 100)
                dblTotal = dblAmount - dblDisc
            End If

            If CDbl(txtDiscRate2.Text) > 0 Then
                dblDisc = dblDisc + (dblTotal * (CDbl(txtDiscRate2.Text) / 100))
            End If

            dblGrandTotal = dblAmount - dblDisc

            lblCapAmount.Text = Format(dblAmount, "#,##0.##")
            lblCapDiscAmount.Text = Format(dblDisc, "#,##0.##")
            lblCapTotAmount.Text = Format(dblGrandTotal, "#,##0.##")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' F1 opens the search. The main form and then this form are brought to the front in that
    ''' order, so this dialog ends up on top after the search closes.
    ''' </summary>
    Private Sub txtItemID_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemID.KeyDown
        Try

            If e.KeyCode = Keys.F1 Then
                BrowseItem()
                If Trim(txtItemName.Text) <> "" Then
                    txtQty.Focus()
                End If
                MainForm.BringToFront()
                Me.BringToFront()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtItemID.KeyPress
        Try
            ' Enter with a code looks it up directly, and Enter on an empty box falls back to the
            ' search dialog.
            If Asc(e.KeyChar) = Keys.Enter Then

                If Trim(txtItemID.Text) <> "" Then
                    ' Moving focus to qty also fires txtItemID LostFocus, so GetItemInfo runs a
                    ' second time here.
                    If GetItemInfo() Then
                        txtQty.Focus()
                    Else
                    End If
                Else
                    BrowseItem()

                    If Trim(txtItemName.Text) <> "" Then
                        txtQty.Focus()
                    End If
                    MainForm.BringToFront()
                    Me.BringToFront()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtItemID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItemID.LostFocus
        Try
            ' Reloads defaults whenever the code box loses focus. This keeps name, qty and price
            ' in step with a typed code, but it overwrites any values already entered for the
            ' line.
            GetItemInfo()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnOK.Focus()
            Else
                ' The result of pc_InputNumeric becomes Handled, so a True result drops the
                ' keystroke. Qty passes False as the second flag, while price and rates pass True.
                e.Handled = pc_InputNumeric(e.KeyChar, False, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtQty_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQty.LostFocus
        Try
            Dim dblQty As Double
            ' Non-numeric text becomes 0 before reformatting, so InsertTotal gets parsable qty
            ' text from this path.
            If IsNumeric(txtQty.Text) Then dblQty = CDbl(txtQty.Text)
            txtQty.Text = Format(dblQty, "#,##0.##")

            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Checks that the code resolved to a name, that qty is above zero, and that qty is a whole
    ''' multiple of the price list's QtyMultiplyOrder. Each failure shows a message, focuses the
    ''' offending box and returns False. Example: a multiple of 6 accepts 12 but rejects 14, since
    ''' 14 Mod 6 is 2. With no price-list row, the multiple check is skipped.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim ds As DataSet
        Dim clsM As New clsMaster

        Dim strTitle As String = "Input PO Detail Item"
        Try
            ' GetItemInfo clears the name before its lookup, so a typed code that found no row is
            ' rejected here.
            If Trim(txtItemID.Text) = "" Or Trim(txtItemName.Text) = "" Then
                MsgBox("Item must be filled", MsgBoxStyle.Information, strTitle)
                txtItemID.Focus()
                Return False
            End If

            If CDbl(txtQty.Text) <= 0 Then
                MsgBox("Qty must not be lower than 0", MsgBoxStyle.Information, strTitle)
                txtQty.Focus()
                Return False
            End If

            ds = clsM.GET_SUPPLIER_PRICELIST(Trim(m_strSuppID), Trim(txtItemID.Text), m_dtDate, m_strBranchID, 1, "")
            If ds.Tables(0).Rows.Count > 0 Then
                If (CDbl(txtQty.Text) Mod ds.Tables(0).Rows(0)("QtyMultiplyOrder")) <> 0 Then
                    MsgBox("Qty must be multiplier from order qty" & Chr(13) & "Qty Multiplier : " & ds.Tables(0).Rows(0)("QtyMultiplyOrder"), MsgBoxStyle.Information, strTitle)
                    txtQty.Focus()
                    Return False
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            clsM = Nothing
            ds = Nothing
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Packs the line into a one-row DataSet with fixed column names and types, then hands it to
    ''' Grid_Add or Grid_Edit by mode. It returns their result and restores the cursor on both the
    ''' success and the error path.
    ''' </summary>
    Private Function SaveData() As Boolean
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim bolRet As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            ds.Tables.Add(0)

            dt = ds.Tables(0)
            dt.Columns.Add("NoSeq", GetType(System.Int32))
            dt.Columns.Add("ItemID", GetType(System.String))
            dt.Columns.Add("ItemName", GetType(System.String))
            dt.Columns.Add("Qty", GetType(System.Double))
            dt.Columns.Add("UOM", GetType(System.String))
            dt.Columns.Add("Price", GetType(System.Double))
            dt.Columns.Add("Amount", GetType(System.Double))
            dt.Columns.Add("DiscRate1", GetType(System.Double))
            dt.Columns.Add("DiscRate2", GetType(System.Double))
            dt.Columns.Add("DiscAmount", GetType(System.Double))
            dt.Columns.Add("TotalAmount", GetType(System.Double))
            dt.Columns.Add("BaseQty", GetType(System.Double))
            dt.Columns.Add("BaseUOM", GetType(System.String))
            dt.Columns.Add("Factor", GetType(System.Double))

            dt.Rows.Add()
            dt.Rows(0)("NoSeq") = m_intNoUrut
            dt.Rows(0)("ItemID") = Trim(txtItemID.Text)
            dt.Rows(0)("ItemName") = Trim(txtItemName.Text)
            dt.Rows(0)("Qty") = CDbl(txtQty.Text)
            dt.Rows(0)("UOM") = Trim(lblUOM.Text)
            dt.Rows(0)("Price") = CDbl(txtPrice.Text)
            ' Amounts come from the formatted labels, so they carry the two-decimal rounding of
            ' the #,##0.## format rather than the unrounded InsertTotal values.
            dt.Rows(0)("Amount") = CDbl(lblCapAmount.Text)
            dt.Rows(0)("DiscRate1") = CDbl(txtDiscRate1.Text)
            dt.Rows(0)("DiscRate2") = CDbl(txtDiscRate2.Text)
            dt.Rows(0)("DiscAmount") = CDbl(lblCapDiscAmount.Text)
            dt.Rows(0)("TotalAmount") = CDbl(lblCapTotAmount.Text)

            ' Qty converted to base units, for example 3 at factor 12 gives 36.
            dt.Rows(0)("BaseQty") = CDbl(txtQty.Text) * CDbl(txtFactor.Text)
            dt.Rows(0)("BaseUOM") = Trim(txtBaseUOM.Text)
            dt.Rows(0)("Factor") = CDbl(txtFactor.Text)
            dt = Nothing

            ' A mode other than Add or Edit leaves bolRet False, so nothing is passed on.
            Select Case m_FormMode
                Case FormModeEnum.Enum_Add
                    bolRet = MyParForm.Grid_Add(ds)
                Case FormModeEnum.Enum_Edit
                    bolRet = MyParForm.Grid_Edit(ds)
            End Select

            ds = Nothing
            Me.Cursor = Cursors.Default
            Return bolRet
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            ds = Nothing
            Me.Cursor = Cursors.Default
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Validates and saves. In Add mode it then raises the sequence number and clears the form for
    ''' another line. In Edit mode it closes the dialog. A failed save keeps the form as it is.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Try
            If Not IsValid() Then
                Exit Sub
            End If

            If SaveData() Then
                If m_FormMode = FormModeEnum.Enum_Add Then
                    m_intNoUrut = m_intNoUrut + 1
                    lblMode.Text = "Add Item No." & m_intNoUrut
                    InsertBlank()
                    txtItemID.Focus()
                Else
                    Me.Close()
                    Me.Dispose()
                End If
            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving the current entry. Lines already passed to the parent by earlier OK
    ''' presses are not withdrawn.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Enter moves through the fields in order: price, rate1, rate2, then OK.
    ''' </summary>
    Private Sub txtPrice_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPrice.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRate1.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Same normalise-then-recalculate step as qty, applied to the price.
    ''' </summary>
    Private Sub txtPrice_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.LostFocus
        Try
            Dim dblPrice As Double
            If IsNumeric(txtPrice.Text) Then dblPrice = CDbl(txtPrice.Text)
            txtPrice.Text = Format(dblPrice, "#,##0.##")

            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub txtDiscRate1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate1.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                txtDiscRate2.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Normalises rate1 to a number and recalculates totals. The rate is a percentage applied in
    ''' InsertTotal.
    ''' </summary>
    Private Sub txtDiscRate1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate1.LostFocus
        Try
            Dim dblDiscRate As Double
            If IsNumeric(txtDiscRate1.Text) Then dblDiscRate = CDbl(txtDiscRate1.Text)
            txtDiscRate1.Text = Format(dblDiscRate, "0.##.##")

            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Enter on rate2 goes to OK, ending the field sequence.
    ''' </summary>
    Private Sub txtDiscRate2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiscRate2.KeyPress
        Try
            If Asc(e.KeyChar) = Keys.Enter Then
                btnOK.Focus()
            Else
                e.Handled = pc_InputNumeric(e.KeyChar, True, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' Rate2 gets the same treatment and is applied after rate1, as traced in InsertTotal.
    ''' </summary>
    Private Sub txtDiscRate2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDiscRate2.LostFocus
        Try
            Dim dblDiscRate As Double
            If IsNumeric(txtDiscRate2.Text) Then dblDiscRate = CDbl(txtDiscRate2.Text)
            txtDiscRate2.Text = Format(dblDiscRate, "0.##.##")

            InsertTotal()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
