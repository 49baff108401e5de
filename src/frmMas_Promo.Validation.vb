' Checks the promo form's input before a save and stops at the first failing check, which shows a
' message, moves focus or the tab page to the offending field, and returns False. In add mode it
' queries clsTransaction.GET_PROMO to reject an ID that already exists. It clears the branch,
' group and coupon-group filter boxes and refills those grids before checking them. Any exception,
' such as a numeric field that cannot be converted, is shown as an error and also yields False.
Partial Public Class frmMas_Promo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in a fixed order: ID, duplicate ID, name, dates, days, branches, the three
    ''' limits, then bundling price. Only the first failure is reported.
    ''' </summary>
    Private Function IsValid() As Boolean
        Dim scm As New clsTransaction
        Dim ds As DataSet
        Dim strCaption As String = "Save Promo"

        Try
            If Trim(txtID.Text) = "" Then
                MsgBox(lblID.Text + " must be filled", MsgBoxStyle.Information, strCaption)
                txtID.Focus()
                Return False
            End If

            If m_FormMode = FormModeEnum.Enum_Add Then
                ' This runs only in add mode, because an edit keeps its own ID. Any row returned
                ' for the trimmed ID counts as a duplicate.
                ds = scm.GET_PROMO(Trim(txtID.Text), "", "", "", False, False)
                If ds.Tables(0).Rows.Count > 0 Then
                    MsgBox(lblID.Text + " Duplicate Input", MsgBoxStyle.Information, strCaption)
                    scm = Nothing
                    ds = Nothing
                    txtID.Focus()
                    Return False
                End If
                scm = Nothing
                ds = Nothing
            End If

            If Trim(txtName.Text) = "" Then
                MsgBox(lblName.Text + " must be filled", MsgBoxStyle.Information, strCaption)
                txtName.Focus()
                Return False
            End If

            ' At least one of the two effective-date pickers must be checked; either one alone
            ' passes.
            If dtpEffectDate1.Checked = False And dtpEffectDate2.Checked = False Then
                MsgBox("Minimal 1 Effective date range must be checked", MsgBoxStyle.Information, strCaption)
                dtpEffectDate1.Focus()
                Return False
            End If

            ' At least one of the seven day checkboxes must be ticked.
            If chkMinggu.Checked = False And chkSenin.Checked = False And chkSelasa.Checked = False And chkRabu.Checked = False And chkKamis.Checked = False And chkJumat.Checked = False And chkSabtu.Checked = False Then
                MsgBox("Minimal 1 days must be selected", MsgBoxStyle.Information, strCaption)
                pnlDays.Focus()
                Return False
            End If

            Dim i As Integer
            Dim bool As Boolean

            'BRANCH
            txtFilterBranch.Text = ""
            InsertGridBranch()
            bool = False
            If dg2.RowCount > 0 Then
                ' The flag ends True only when no row has True in column 0. For rows False, True,
                ' False, the loop exits at i = 1 with the flag False, so the check passes.
                For i = 0 To dg2.RowCount - 1
                    If dg2.Item(0, i).Value = True Then
                        bool = False
                        Exit For
                    Else
                        bool = True
                    End If
                Next i
                If bool Then
                    MsgBox("No Branch selected found", MsgBoxStyle.Information, strCaption)
                    TabCData.SelectedTab = TabPBranch
                    Return False
                End If
            Else
                MsgBox("No Branch found", MsgBoxStyle.Information, strCaption)
                TabCData.SelectedTab = TabPBranch
                Return False
            End If

            txtFilterGroupM.Text = ""
            InsertGridGroupM()

            txtFilterCouponGrp.Text = ""
            InsertGridCouponGrp()

            ' If the text is empty or not numeric, CDbl throws. The Catch below then shows the
            ' conversion error instead of this message.
            If CDbl(txtMaxMultiplier.Text) <= 0 Then
                MsgBox("Max multiplier must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtMaxMultiplier.Focus()
                Return False
            End If

            If CDbl(txtPromoMemberLimit.Text) <= 0 Then
                MsgBox("Promo member limit must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtPromoMemberLimit.Focus()
                Return False
            End If

            If CDbl(txtPromoLimit.Text) <= 0 Then
                MsgBox("Promo limit must be higher than 0", MsgBoxStyle.Information, strCaption)
                txtPromoLimit.Focus()
                Return False
            End If

            'BUNDLING
            If dg8.RowCount > 0 Then
                ' The bundling price is required only when the dg8 grid has rows.
                If CDbl(txt4_BundlingPrice.Text) <= 0 Then
                    MsgBox("Bundling price must be higher than 0", MsgBoxStyle.Information, strCaption)
                    TabCData.SelectedTab = TabPBundling
                    txt4_BundlingPrice.Focus()
                    Return False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            scm = Nothing
            ds = Nothing
            Return False
        End Try

        ' This is reached only after every check above has passed.
        Return True
    End Function

End Class
