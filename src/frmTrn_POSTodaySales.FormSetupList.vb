Partial Public Class frmTrn_POSTodaySales
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the form up for one day, user, cashier and shift. pi_blnBPP True opens it on the
    ''' bill payments instead of the sales.
    ''' </summary>
    Public Function SetFormTodaySales(ByVal pi_dtTgl As Date, ByVal pi_strUserID As String, ByVal pi_strCashierID As String, _
                                      ByVal pi_strShiftID As String, ByVal pi_blnBPP As Boolean) As Boolean
        ' m_dtTgl and m_dtPOSDate both start as the given day. InsertReturnBPP later overwrites
        ' m_dtPOSDate through pc_GetPOSDateShift.
        Try
            m_dtTgl = pi_dtTgl
            m_dtPOSDate = pi_dtTgl
            m_strUserID = pi_strUserID
            m_strCashierID = pi_strCashierID
            m_strShiftID = pi_strShiftID

            ' Both pickers get the same day, so the first query covers that single day.
            dtpDate1.Value = m_dtTgl
            dtpDate2.Value = m_dtTgl

            lblTitle.Text = "Today's Sales"
            ' Index 0 means InsertGrid passes no status filter.
            cboStatus.SelectedIndex = 0
            lblAmount.Text = Format(0, "#,##0")

            ' The radio button must be set before InsertCbo and InsertGrid, because both choose
            ' between the sales and the bill-payment queries by rboBPP. Checking rboSales can also
            ' raise rboSales_CheckedChanged, which reloads the lists itself whenever dg1 already
            ' has columns.
            If pi_blnBPP Then rboBPP.Checked = True Else rboSales.Checked = True
            btnRefund.Visible = rboBPP.Checked

            ' InsertCbo runs first because InsertGrid reads the user, cashier and shift combo
            ' selections as its filters.
            InsertCbo()
            InsertGrid()

            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub InsertCbo()
        Dim oDs As DataSet
        Dim oCls As New clsTransaction
        Dim oDt As DataTable
        Dim intRow As Integer

        Try
            If rboBPP.Checked Then
                oDs = oCls.GET_BPP_TODAYSALES_USERID(dtpDate1.Value, dtpDate2.Value, G_strBranchID, "")
            Else
                oDs = oCls.GET_POS_TODAYSALES_USERID(dtpDate1.Value, dtpDate2.Value, G_strBranchID, "")
            End If
            oDt = oDs.Tables(0)
            cboUserID.Items.Clear()
            ' "ALL" is kept at index 0, which InsertGrid treats as no filter.
            cboUserID.Items.Add("ALL")
            For intRow = 0 To oDt.Rows.Count - 1
                cboUserID.Items.Add(oDt.Rows(intRow).Item("UserID"))
            Next
            ' Each item is selected in turn until its text matches. With no match, the last item
            ' stays selected, so that item becomes the filter instead of ALL. For example, with
            ' ALL, U1 and U2 and a user ID of X, U2 is left selected.
            For intRow = 0 To cboUserID.Items.Count - 1
                cboUserID.SelectedIndex = intRow
                If cboUserID.Text = m_strUserID Then Exit For
            Next

            If rboBPP.Checked Then
                oDs = oCls.GET_BPP_TODAYSALES_CASHIERID(dtpDate1.Value, dtpDate2.Value, G_strBranchID)
            Else
                oDs = oCls.GET_POS_TODAYSALES_CASHIERID(dtpDate1.Value, dtpDate2.Value, G_strBranchID)
            End If
            oDt = oDs.Tables(0)
            cboCashierID.Items.Clear()
            cboCashierID.Items.Add("ALL")
            For intRow = 0 To oDt.Rows.Count - 1
                cboCashierID.Items.Add(oDt.Rows(intRow).Item("CashierID"))
            Next
            For intRow = 0 To cboCashierID.Items.Count - 1
                cboCashierID.SelectedIndex = intRow
                If cboCashierID.Text = m_strCashierID Then Exit For
            Next

            ' cboShiftID is not refilled here, so this search runs over whatever items the control
            ' already holds.
            For intRow = 0 To cboShiftID.Items.Count - 1
                cboShiftID.SelectedIndex = intRow
                If cboShiftID.Text = m_strShiftID Then Exit For
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    ''' <summary>
    ''' A column that the header table lacks (S_BPP has no service charge) reads as 0.
    ''' </summary>
    Private Function GetValue(ByVal pi_dr As DataRow, ByVal pi_strColumn As String) As Object
        ' When the column exists, a null in it is also turned into 0 by pc_FixNull. This keeps the
        ' formatting and the running total numeric.
        If Not pi_dr.Table.Columns.Contains(pi_strColumn) Then Return 0
        Return pc_FixNull(pi_dr.Item(pi_strColumn), 0)
    End Function

    Private Sub InsertGrid()
        Dim oDs As DataSet
        Dim oCls As New clsTransaction
        Dim intRow As Integer
        Dim strUserID, strCashierID, strShiftID, strSts As String
        Dim strNo, strDate, strDateTime As String
        Dim dblAmount As Double = 0

        Try
            ' A SelectedIndex of -1 (nothing selected) or 0 (ALL) both become an empty string,
            ' which the queries receive as no filter.
            strUserID = IIf(cboUserID.SelectedIndex <= 0, "", cboUserID.Text)
            strCashierID = IIf(cboCashierID.SelectedIndex <= 0, "", cboCashierID.Text)
            strShiftID = IIf(cboShiftID.SelectedIndex <= 0, "", cboShiftID.Text)
            ' ALL, PAID, RETURN, PAYMENT, PENDING in the designer's order.
            Select Case cboStatus.SelectedIndex
                Case 1 : strSts = "C"
                Case 2 : strSts = "R"
                Case 3 : strSts = "P"
                ' "Pe" is the same code that InsertGrid later shows as PENDING, the only status
                ' InsertReturnBPP accepts.
                Case 4 : strSts = "Pe"
                Case Else : strSts = ""
            End Select

            If rboBPP.Checked Then
                oDs = oCls.GET_BPP1_TODAYSALES(dtpDate1.Value, dtpDate2.Value, "", G_strBranchID, strShiftID, strCashierID, strUserID, strSts)
                ' The sales and bill-payment tables name their number and date columns
                ' differently. These variables let the single loop below fill dg1 from either
                ' source.
                strNo = "BPPNo" : strDate = "BPPDate" : strDateTime = "BPPDateTime"
            Else
                oDs = oCls.GET_POS1_TODAYSALES(dtpDate1.Value, dtpDate2.Value, "", G_strBranchID, strShiftID, strCashierID, strUserID, strSts)
                strNo = "POSNo" : strDate = "POSDate" : strDateTime = "POSDateTime"
            End If

            ' All three grids and txtID are emptied, so no details of the previously selected
            ' transaction remain.
            dg1.Rows.Clear()
            dg2.Rows.Clear()
            dg3.Rows.Clear()
            txtID.Text = ""
            With oDs.Tables(0)
                For intRow = 0 To .Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, intRow).Value = Trim(.Rows(intRow).Item(strNo))
                    ' A status code that matches none of the cases leaves column 2 blank, and a
                    ' null status becomes an empty string first.
                    Select Case Trim(pc_FixNull(.Rows(intRow).Item("Sts"), ""))
                        Case "C" : dg1.Item(2, intRow).Value = "PAID"
                        Case "Ca" : dg1.Item(2, intRow).Value = "CANCEL"
                        Case "R" : dg1.Item(2, intRow).Value = "RETURN"
                        Case "P" : dg1.Item(2, intRow).Value = "PAYMENT"
                        Case "Pe" : dg1.Item(2, intRow).Value = "PENDING"
                    End Select
                    dg1.Item(3, intRow).Value = Format(.Rows(intRow).Item(strDateTime), "dd-MMM-yy HH:mm")
                    dg1.Item(4, intRow).Value = Trim(.Rows(intRow).Item("ShiftID"))
                    dg1.Item(5, intRow).Value = Trim(.Rows(intRow).Item("UserID"))
                    dg1.Item(6, intRow).Value = Trim(.Rows(intRow).Item("CashierID"))
                    dg1.Item(7, intRow).Value = Format(GetValue(.Rows(intRow), "TotalTransaction"), "#,##0")
                    dg1.Item(8, intRow).Value = Format(GetValue(.Rows(intRow), "TotalDiscountAmount"), "#,##0")
                    dg1.Item(9, intRow).Value = Format(GetValue(.Rows(intRow), "TotalTaxAmount"), "#,##0")
                    ' Bill-payment headers have no service charge or PB1 columns, so through
                    ' GetValue these grid columns show 0 in that mode.
                    dg1.Item(10, intRow).Value = Format(GetValue(.Rows(intRow), "ServiceChargeRate"), "0.##")
                    dg1.Item(11, intRow).Value = Format(GetValue(.Rows(intRow), "ServiceChargeAmount"), "#,##0")
                    dg1.Item(12, intRow).Value = Format(GetValue(.Rows(intRow), "PB1Rate"), "0.##")
                    dg1.Item(13, intRow).Value = Format(GetValue(.Rows(intRow), "PB1Amount"), "#,##0")
                    dg1.Item(14, intRow).Value = Format(GetValue(.Rows(intRow), "TotalStruct"), "#,##0")
                    dg1.Item(15, intRow).Value = Format(GetValue(.Rows(intRow), "ExtraCharge"), "#,##0")
                    dg1.Item(16, intRow).Value = Format(GetValue(.Rows(intRow), "Payment"), "#,##0")
                    dg1.Item(17, intRow).Value = Format(GetValue(.Rows(intRow), "Change"), "#,##0")
                    ' Column 18 keeps the raw date rather than formatted text, because
                    ' InsertReturnBPP reads it back as a Date for its one-day refund check.
                    dg1.Item(18, intRow).Value = .Rows(intRow).Item(strDate)
                    ' The total adds TotalStruct and ExtraCharge for every listed row. For
                    ' example, rows of 100000 + 2500 and 50000 + 0 give 152500.
                    dblAmount = dblAmount + GetValue(.Rows(intRow), "TotalStruct") + GetValue(.Rows(intRow), "ExtraCharge")
                Next
            End With
            lblAmount.Text = Format(dblAmount, "#,##0")
            ' No row is left selected after the grid is filled.
            dg1.ClearSelection()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
