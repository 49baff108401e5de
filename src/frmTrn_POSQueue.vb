''' <summary>
''' A dialog for parking the current sale in a queue or bringing a parked one back onto the till.
''' SetFormQueue must run first: it stores the open transaction number and fills the list with queue
''' entries for the current branch and cashier. While a number is held, restoring is disabled and
''' only parking is possible. Parking passes the stored number to UPDATE_POSHIS_QUEUE, closes the
''' dialog and starts a blank sale on frmTrn_POS. Restoring hands the selected POS number to
''' frmTrn_POS.RestoreQueue and closes the dialog on success.
''' </summary>
Public Class frmTrn_POSQueue

    ''' <summary>
    ''' Empty when no sale is open, which keeps restore enabled and makes the add button refuse.
    ''' </summary>
    Private m_strPOSNoH As String

    Public Function SetFormQueue(ByVal pi_strPOSNoH As String) As Boolean
        Dim objData As clsMaster = New clsMaster
        Dim dtsPOS As DataSet

        Try
            m_strPOSNoH = pi_strPOSNoH

            btnRestoreQueue.Enabled = True
            ' For example, "" leaves restore enabled, while any POS number disables it.
            If m_strPOSNoH <> "" Then btnRestoreQueue.Enabled = False

            InsertList()

            Return True
        Catch ex As Exception
            objData = Nothing
            dtsPOS = Nothing
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertList()
        Dim objData As clsTransaction = New clsTransaction
        Dim dtsPOS As DataSet
        Dim l_strScript As String = ""

        Try
            ' Only entries for the global branch and cashier with the "Q" status code are
            ' requested.
            dtsPOS = objData.GET_POSHISTORY_QUEUE("", G_strBranchID, G_strCashierNo, "", "Q")

            'Insert List in POSQUEUE 
            lstQueue.DataSource = dtsPOS.Tables(0)
            ' Each row shows its queue number, while SelectedValue yields the POS number that
            ' restore passes on.
            lstQueue.DisplayMember = "QueueNo"
            lstQueue.ValueMember = "POSNo"

            objData = Nothing
            dtsPOS = Nothing
        Catch ex As Exception
            objData = Nothing
            dtsPOS = Nothing
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
        End Try
    End Sub

    Public Function Savedata_Queue() As Boolean
        Dim objData As clsTransaction = New clsTransaction
        Dim dtsPOS As DataSet

        Try
            ' Uses the number stored by SetFormQueue; the add button rejects an empty one before
            ' calling this.
            objData.UPDATE_POSHIS_QUEUE(m_strPOSNoH)

            Return True
        Catch ex As Exception
            objData = Nothing
            dtsPOS = Nothing
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
            Return False
        End Try
    End Function

    Private Sub btnAddQueue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddQueue.Click
        Try
            If m_strPOSNoH = "" Then
                MsgBox("Detail Transaction not found", vbInformation + vbOKOnly, "QuadeTo")
                Exit Sub
            End If

            If Savedata_Queue() Then
                ' The dialog is disposed before the blank sale starts. A failed park shows the error,
                ' returns False and leaves the current sale on the till.
                btnCancel_Click(btnCancel, Nothing)
                frmTrn_POS.InsertBlank()

            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Both add and restore reuse this handler as the shared way to close the dialog.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnRestoreQueue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreQueue.Click
        Dim l_strPOSNo As String

        Try
            ' With an empty list there is no selection to restore, so the click does nothing.
            If lstQueue.Items.Count = 0 Then
                Exit Sub
            End If

            l_strPOSNo = CStr(lstQueue.SelectedValue)

            ' On False the dialog stays open so another entry can be chosen.
            If frmTrn_POS.RestoreQueue(l_strPOSNo) Then
                btnCancel_Click(btnCancel, Nothing)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical + vbOKOnly, "ERROR")
        End Try
    End Sub


End Class
