''' <summary>
''' Prints either a daily or a per-shift closing report for the chosen POS date to the cashier
''' printer. On load, the POS date and shift from pc_GetPOSDateShift preselect the date picker and
''' the shift combo. Each print button asks for confirmation and loads the transaction shift rows
''' for the date (and shift). If any row has no ClosingBy value, it stops before printing. Otherwise
''' it names the printer from settings and calls Print, whose PrintPage handler passes the report
''' options to PS_PrintClosing.
''' </summary>
Public Class frmTrn_POS_Closing
    ''' <summary>
    ''' Both fields are filled by pc_GetPOSDateShift at load and read only to preselect the shift
    ''' and date controls.
    ''' </summary>
    Dim m_strShiftID As String
    Dim m_dtPOSDate As Date

    Private Sub frmTrn_POS_Closing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim clsMaster As New clsSystem
        Dim rsList As DataSet

        Try
            pc_GetPOSDateShift(m_dtPOSDate, m_strShiftID)
            Me.lblCashierNo.Text = "Cashier No : " & G_strCashierNo
            Me.lblUser.Text = "User : " & G_strUserID & " - " & G_strUserNm

            ' DisplayMember and ValueMember are both ShiftID, so cboShiftID.Text and SelectedValue
            ' hold the same ID, and the shift handlers rely on either.
            rsList = clsMaster.GET_SHIFT("", "")
            cboShiftID.DataSource = rsList.Tables(0)
            cboShiftID.DisplayMember = "ShiftID"
            cboShiftID.ValueMember = "ShiftID"

            ' This is set after the DataSource is bound so the value can match a row in the list.
            cboShiftID.SelectedValue = m_strShiftID

            dtpDate.Value = m_dtPOSDate
            dtpDate.Focus()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnClosingDaily_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosingDaily.Click
        Dim clsTrans As New clsTransaction
        Dim rsList As DataSet
        Dim m_strPrn As String
        Dim i As Integer

        Try
            If MsgBox("Are you sure to print out closing daily for date : " & Format(dtpDate.Value, "dd MMM yyyy") & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Closing Daily") = MsgBoxResult.Yes Then
                ' An empty shift string is passed here, whereas the shift report passes the
                ' selected shift.
                rsList = clsTrans.GET_TRANS_SHIFT2(dtpDate.Value, "")
                With rsList.Tables(0)
                    ' One row with an empty or null ClosingBy aborts the whole print. If no rows
                    ' come back, the loop does nothing and printing goes ahead.
                    For i = 0 To .Rows.Count - 1
                        If pc_FixNull(.Rows(i)("ClosingBy"), "") = "" Then
                            MsgBox("Day is not closed!", vbExclamation, "QuadeTo")
                            Exit Sub
                        End If
                    Next
                End With

                m_strPrn = My.Settings.PrinterCashier
                ' An empty printer setting shows a message instead of printing.
                If m_strPrn <> "" Then
                    pdClosingDaily.PrinterSettings.PrinterName = m_strPrn
                    ' Print raises pdClosingDaily_PrintPage, which draws the page through
                    ' PS_PrintClosing.
                    pdClosingDaily.Print()
                    pdClosingDaily.Dispose()
                Else
                    MsgBox("Receipt can not be printed" & Chr(13) & "Printer device not found", vbExclamation, "QuadeTo")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdClosingDaily_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdClosingDaily.PrintPage
        Try

            ' Empty shift and cashier arguments mark this as the daily report, unlike the shift
            ' handler, which passes both.
            PS_PrintClosing(dtpDate.Value, G_strUserID, e, "", "")

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnClosingShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosingShift.Click
        Dim clsTrans As New clsTransaction
        Dim rsList As DataSet
        Dim m_strPrn As String
        Dim i As Integer

        Try
            If MsgBox("Are you sure to print out closing shift for date : " & Format(dtpDate.Value, "dd MMM yyyy") & ", shift : " & cboShiftID.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Closing Shift") = MsgBoxResult.Yes Then
                ' The same ClosingBy check as the daily report is applied, limited to the shift
                ' shown in the combo.
                rsList = clsTrans.GET_TRANS_SHIFT2(dtpDate.Value, cboShiftID.Text)
                With rsList.Tables(0)
                    For i = 0 To .Rows.Count - 1
                        If pc_FixNull(.Rows(i)("ClosingBy"), "") = "" Then
                            MsgBox("Shift is not closed!", vbExclamation, "QuadeTo")
                            Exit Sub
                        End If
                    Next
                End With

                m_strPrn = My.Settings.PrinterCashier
                If m_strPrn <> "" Then
                    pdClosingShift.PrinterSettings.PrinterName = m_strPrn
                    pdClosingShift.Print()
                    pdClosingShift.Dispose()
                Else
                    MsgBox("Receipt can not be printed" & Chr(13) & "Printer device not found", vbExclamation, "QuadeTo")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdClosingShift_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdClosingShift.PrintPage
        Try

            ' The selected shift ID and the current cashier number narrow the report to one shift.
            PS_PrintClosing(dtpDate.Value, G_strUserID, e, CStr(cboShiftID.SelectedValue), G_strCashierNo)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub
End Class
