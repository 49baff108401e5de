''' <summary>
''' Shows one transfer with its lines. Opened by frmTrn_TransferView through SetFormDetail; in
''' edit mode ("Respond") a user with the approve right approves the transfer or cancels it.
''' </summary>
Public Class frmTrn_TransferViewDetail

    ''' <summary>
    ''' Mode passed in by the list form; only Enum_Edit can make the approve and cancel buttons
    ''' appear.
    ''' </summary>
    Dim m_FormMode As FormModeEnum
    ''' <summary>
    ''' Transfer number that InsertData loads and SaveRespond writes back.
    ''' </summary>
    Dim m_strTransNo As String
    ''' <summary>
    ''' Form name used for the approve-right check in Respond; an empty argument makes it the list
    ''' form's name.
    ''' </summary>
    Dim m_strFormName As String

    ''' <summary>
    ''' Returns True once the transfer is loaded and the buttons are set; any exception, including
    ''' one thrown inside InsertData, is shown and gives False.
    ''' </summary>
    Public Function SetFormDetail(ByVal pi_FormMode As Integer, _
                                  Optional ByVal pi_strTransNo As String = "", _
                                  Optional ByVal pi_strFormName As String = "") As Boolean
        Try
            m_FormMode = pi_FormMode
            m_strTransNo = pi_strTransNo
            m_strFormName = IIf(Trim(pi_strFormName) = "", "frmTrn_TransferView", pi_strFormName)

            ' The data panel is read-only in every mode; only the two respond buttons change the
            ' transfer.
            pnlData.Enabled = False
            ' Must run before blnRespond is computed, because the status text it writes decides
            ' the mode; e.g. a transfer with StsApprove = 1 opened in edit mode shows the view
            ' label with both buttons hidden.
            InsertData()
            ' Only an unresponded transfer opened to respond can be approved or cancelled.
            Dim blnRespond As Boolean = (m_FormMode = FormModeEnum.Enum_Edit) And (Trim(txtStatus.Text) = "UNRESPONDED")
            lblMode.Text = IIf(blnRespond, "FORM MODE RESPOND DATA", "FORM MODE VIEW DATA")
            btnApprove.Visible = blnRespond
            btnReject.Visible = blnRespond
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertData()
        Dim objTrans As New clsTransaction
        Dim ds As DataSet
        Dim dblTotal As Double = 0
        ' Only the transfer-number filter is set. If no header row comes back, the header boxes
        ' keep their current text, and txtStatus then decides respond mode from that text.
        ds = objTrans.GET_TRANSFER1("", "", "", "", m_strTransNo, "", "", "", "", "", False, False, "", False, False)
        With ds.Tables(0)
            If .Rows.Count > 0 Then
                txtTransNo.Text = Trim(.Rows(0).Item("TransNo"))
                txtTransDate.Text = Format(.Rows(0).Item("TransDate"), "dd-MMM-yyyy")
                txtPBNo.Text = Trim(pc_FixNull(.Rows(0).Item("PBNo"), ""))
                ' Branch is shown as ID, "- ", then name; the & "" turns a null part into an empty
                ' string before Trim.
                txtBranchKirim.Text = Trim(.Rows(0).Item("BranchIDKirim") & "") & "- " & Trim(.Rows(0).Item("BranchNameKirim") & "")
                txtBranchTerima.Text = Trim(.Rows(0).Item("BranchIDTerima") & "") & "- " & Trim(.Rows(0).Item("BranchNameTerima") & "")
                txtDeliveryBy.Text = Trim(pc_FixNull(.Rows(0).Item("DeliveryBy"), ""))
                txtVehicleNo.Text = Trim(pc_FixNull(.Rows(0).Item("VehicleNo"), ""))
                txtRemark.Text = Trim(pc_FixNull(.Rows(0).Item("Remark"), ""))
                ' Cancel is tested first, so a row with both flags set shows CANCELLED.
                If pc_FixNull(.Rows(0).Item("StsCancel"), 0) = 1 Then
                    txtStatus.Text = "CANCELLED"
                ElseIf pc_FixNull(.Rows(0).Item("StsApprove"), 0) = 1 Then
                    txtStatus.Text = "APPROVED"
                Else
                    txtStatus.Text = "UNRESPONDED"
                End If
                If Trim(pc_FixNull(.Rows(0).Item("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(.Rows(0).Item("EntryUser")) & ", " & Format(.Rows(0).Item("EntryDate"), "dd-MMM-yyyy HH:mm")
                If Trim(pc_FixNull(.Rows(0).Item("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(.Rows(0).Item("UpdateUser")) & ", " & Format(.Rows(0).Item("UpdateDate"), "dd-MMM-yyyy HH:mm")
            End If
        End With

        ' The grid is cleared first so that grid row i always matches result row i.
        dg1.Rows.Clear()
        ds = objTrans.GET_TRANSFER2(m_strTransNo, "")
        With ds.Tables(0)
            For i As Integer = 0 To .Rows.Count - 1
                dg1.Rows.Add()
                dg1.Item(1, i).Value = Trim(.Rows(i).Item("ItemID"))
                dg1.Item(2, i).Value = Trim(.Rows(i).Item("ItemName"))
                dg1.Item(3, i).Value = Format(.Rows(i).Item("Qty"), "#,##0")
                dg1.Item(4, i).Value = Trim(.Rows(i).Item("UOM"))
                dg1.Item(5, i).Value = Format(pc_FixNull(.Rows(i).Item("COGS"), 0), "#,##0")
                dg1.Item(6, i).Value = Format(pc_FixNull(.Rows(i).Item("SubTotal"), 0), "#,##0")
                ' The total adds the raw SubTotal values, not the rounded grid text; e.g. 1234.6
                ' and 10.6 show as 1,235 and 11 but total 1,245.
                dblTotal += pc_FixNull(.Rows(i).Item("SubTotal"), 0)
            Next
        End With
        lblCapTotal.Text = Format(dblTotal, "#,##0")
    End Sub

    ''' <summary>
    ''' Writes the response: True approves the transfer, False cancels it.
    ''' </summary>
    Private Function SaveRespond(ByVal pi_blnApprove As Boolean) As Boolean
        Dim objTrans As New clsTransaction
        Dim dt As New DataTable
        Dim ds As New DataSet
        If pi_blnApprove Then
            ' Each branch builds four columns in the same order, so the single row added below
            ' fills either the approve fields or the cancel fields.
            dt.Columns.Add("TransNo") : dt.Columns.Add("StsApprove") : dt.Columns.Add("ApproveUser") : dt.Columns.Add("ApproveDate", GetType(DateTime))
        Else
            dt.Columns.Add("TransNo") : dt.Columns.Add("StsCancel") : dt.Columns.Add("CancelUser") : dt.Columns.Add("CancelDate", GetType(DateTime))
        End If
        ' Values follow column order: number, flag 1, current user, server time.
        dt.Rows.Add(m_strTransNo, 1, G_strUserID, pc_GetServerDateTime())
        ds.Tables.Add(dt)
        If pi_blnApprove Then Return objTrans.UPDATE_TRANSFER_APPROVE(ds)
        Return objTrans.UPDATE_TRANSFER_CANCEL(ds)
    End Function

    Private Sub Respond(ByVal pi_blnApprove As Boolean)
        Try
            ' Exits without a message of its own when the user lacks the approve right on
            ' m_strFormName.
            If Not pc_IsUserValid(G_strUserID, m_strFormName, ProcessEnum.Enum_Approve, True) Then Exit Sub
            If MsgBox("Are you sure to " & IIf(pi_blnApprove, "Approve", "Cancel") & " This Transfer Transaction : " & m_strTransNo & " ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Transfer View") <> MsgBoxResult.Yes Then Exit Sub
            If SaveRespond(pi_blnApprove) Then
                MsgBox("Save Success", MsgBoxStyle.Information)
                ' On success this form closes and the list form's grid is refilled; on failure the
                ' form stays open for another try.
                Me.Dispose()
                frmTrn_TransferView.InsertGrid()
            Else
                MsgBox("Save Fail", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnApprove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApprove.Click
        Respond(True)
    End Sub

    Private Sub btnReject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReject.Click
        Respond(False)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub dg1_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dg1.RowPrePaint
        ' Column 0 holds the 1-based row number, written only when it differs, so repeated paints
        ' do not keep reassigning it; after rows are removed, the numbers close up.
        If e.RowIndex >= 0 AndAlso Convert.ToString(dg1.Rows(e.RowIndex).Cells(0).Value) <> Convert.ToString(e.RowIndex + 1) Then dg1.Rows(e.RowIndex).Cells(0).Value = e.RowIndex + 1
    End Sub

End Class
