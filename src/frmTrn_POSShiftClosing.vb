''' <summary>
''' Closes the shifts of this branch that have ended and are not closed yet (DoShiftClosing
''' through EXEC_SHIFT_CLOSING) and prints the closing of each to the cashier printer.
''' </summary>
Public Class frmTrn_POSShiftClosing
    ''' <summary>
    ''' These two fields carry the shift being closed to pdClosingShift_PrintPage, which has no
    ''' shift argument of its own, so they must be set before each Print call.
    ''' </summary>
    Private m_dtShiftDate As Date
    Private m_strShiftID As String

    Private Sub frmTrn_POSShiftClosing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        InsertGrid()
    End Sub

    Private Sub InsertGrid()
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Dim dt As New DataTable
        Try
            dt.Columns.Add("Shift Date", GetType(Date))
            dt.Columns.Add("Shift ID")
            dt.Columns.Add("Shift Time Out")
            ' Only shifts of this branch that the query reports as not closed at the current
            ' server time are listed, showing the date, the trimmed ID and the time out.
            ds = clsTrans.GET_TRANS_SHIFTNONCLOSE(G_strBranchID, pc_GetServerDateTime())
            For Each dr As DataRow In ds.Tables(0).Rows
                dt.Rows.Add(dr.Item("ShiftDate"), Trim(dr.Item("ShiftID")), Format(dr.Item("ShiftTimeOut"), "dd MMM yyyy HH:mm"))
            Next
            dg1.DataSource = dt
            ' Closing can be started only when at least one shift is listed.
            btnClosing.Enabled = dt.Rows.Count > 0
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnClosing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClosing.Click
        Dim clsTrans As New clsTransaction
        Dim strPrinter As String
        Try
            If MsgBox("Are you sure to close the listed shift(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Shift Closing") <> MsgBoxResult.Yes Then Exit Sub
            ' Rows are closed in grid order, and the first failed close stops the loop. Shifts
            ' before it are already closed and printed, and later ones stay open.
            For Each dr As DataGridViewRow In dg1.Rows
                m_dtShiftDate = CDate(dr.Cells(0).Value)
                m_strShiftID = CStr(dr.Cells(1).Value)
                If clsTrans.EXEC_SHIFT_CLOSING(G_strBranchID, m_dtShiftDate, m_strShiftID, G_strUserID) = False Then
                    MsgBox("Shift " & m_strShiftID & " of " & Format(m_dtShiftDate, "dd MMM yyyy") & " could not be closed", MsgBoxStyle.Exclamation, "Shift Closing")
                    Exit For
                End If
                ' An empty printer setting skips printing for this shift, but closing continues.
                strPrinter = My.Settings.PrinterCashier
                If strPrinter <> "" Then
                    pdClosingShift.PrinterSettings.PrinterName = strPrinter
                    ' Print raises PrintPage, which reads the shift date and ID set just above.
                    pdClosingShift.Print()
                End If
            Next
            ' The list is reloaded after a failure as well, so the shifts that were closed drop
            ' out.
            InsertGrid()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub pdClosingShift_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdClosingShift.PrintPage
        Try
            PS_PrintClosing(m_dtShiftDate, G_strUserID, e, m_strShiftID, G_strCashierNo)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
