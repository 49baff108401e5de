' Turns a pending sale selected in grid dg1 into a refund record, and runs the approved
' sales-return flow with receipt printing. InsertReturnBPP reads the selected row's number, status
' and date. It loads the original header, detail lines and payments through clsTransaction, copies
' them into empty S_BPP templates with the amounts sign-flipped, and saves the three sets together
' under a new number. It reads dg1.CurrentRow outside its Try block, so dg1 needs a current row
' before the call. btnReturn_Click needs an approving user with the ReturnPOS right before it
' calls returnSales and, on success, prints pdReceipt.
Imports QuadeTo.clsProcess_POS
Imports QuadeTo.modProcess
Imports QuadeTo.modPublic
Imports CrystalDecisions.CrystalReports.Engine
Imports QuadeTo.clsReportLocal
Partial Public Class frmTrn_POSTodaySales
    Inherits System.Windows.Forms.Form

    Public Function InsertReturnBPP() As Boolean


        Dim ds1, ds2, ds3, ds4, ds5, ds6 As DataSet
        Dim c As New clsTransaction
        Dim g As New clsMaster

        Dim Tr = dg1.Item(10, dg1.CurrentRow.Index).Value
        Dim hd As Date = Today
        ' Column 18 of the selected row holds the original sale date. Column 2 holds its status,
        ' which stays in p_Status_BPP until a successful insert clears it.
        Dim tg As Date = dg1.Item(18, dg1.CurrentRow.Index).Value
        p_Status_BPP = dg1.Item(2, dg1.CurrentRow.Index).Value
        Dim day As TimeSpan

        ' Today has no time of day. A sale dated yesterday at 15:00 gives 0.375 days and is
        ' accepted below, so whole days are counted only when column 18 holds no time.
        day = hd - tg

        Dim BPPNo As String
        ' The refund number is built before the status check, so it is generated even for rows
        ' that are refused. With a branch ID of B01 and a server date in March 2024, the prefix is
        ' "B01-PP-2403". The value from pc_GetTableAutoNo for S_BPP.BPPNo under that prefix is
        ' then appended.
        Dim dtCreate As String = G_strBranchID & "-PP-" & Format(pc_GetServerDateTime(), "yyMM")
        BPPNo = dtCreate & pc_GetTableAutoNo("S_BPP", "BPPNo", 5, dtCreate)


        If dg1.Item(2, dg1.CurrentRow.Index).Value = "PENDING" Then
            Try

                ' Column 1 holds the original document number. Its header, detail lines and
                ' payment lines are fetched separately, and the two template sets below receive
                ' their sign-flipped copies.
                ds4 = c.GET_BPP1(dg1.Item(1, dg1.CurrentRow.Index).Value, "")
                ds5 = c.GET_BPP2(dg1.Item(1, dg1.CurrentRow.Index).Value, "")
                ds6 = c.GET_BPP_PAYMENT(dg1.Item(1, dg1.CurrentRow.Index).Value)

                ds1 = pc_GetDSTemplate("S_BPP") 'hanya satu yang dapat digunakan
                ds2 = pc_GetDSTemplate("S_BPPDetail") 'dapat lebih dari satu sesuai perulangan yang terjadi
                ds3 = pc_GetDSTemplate("S_BPPPaymentMethod")

                ' This runs before any row is filled, because m_dtPOSDate and m_strShiftID are
                ' written into the header, detail and payment rows.
                pc_GetPOSDateShift(m_dtPOSDate, m_strShiftID)

                ' A date exactly one day back gives 1.0 and is refused, and so does any older
                ' date. A sale dated later today gives a negative span and is accepted.
                If day.TotalDays < 1 Then


                    'Tabel p.Header 
                    If dg1.RowCount > 0 Then
                        With ds1.Tables(0)
                            .Rows.Add()
                            .Rows(0)("BPPNo") = Trim(BPPNo)
                            .Rows(0)("Sts") = "C"
                            .Rows(0)("BranchId") = Trim(G_strBranchID)
                            .Rows(0)("BPPDate") = m_dtPOSDate
                            .Rows(0)("BPPDateTime") = pc_GetServerDateTime()
                            .Rows(0)("CashierID") = Trim(G_strCashierNo)
                            .Rows(0)("ShiftID") = m_strShiftID
                            .Rows(0)("UserID") = Trim(G_strUserID)
                            .Rows(0)("Remark") = "REFUND dari " + dg1.Item(1, dg1.CurrentRow.Index).Value
                            ' Every money total is negated, so a header with TotalTransaction
                            ' 150000 produces a refund header of -150000. Only the first row of
                            ' the original header is read; an empty result throws and ends in the
                            ' Catch below.
                            .Rows(0)("TotalDiscountAmount") = ds4.Tables(0).Rows(0)("TotalDiscountAmount") * -1
                            .Rows(0)("TotalTaxAmount") = ds4.Tables(0).Rows(0)("TotalTaxAmount") * -1
                            .Rows(0)("TotalTransaction") = ds4.Tables(0).Rows(0)("TotalTransaction") * -1
                            .Rows(0)("TotalStruct") = ds4.Tables(0).Rows(0)("TotalStruct") * -1
                            .Rows(0)("Payment") = ds4.Tables(0).Rows(0)("Payment") * -1
                            .Rows(0)("Change") = ds4.Tables(0).Rows(0)("Change") * -1
                            .Rows(0)("ExtraCharge") = ds4.Tables(0).Rows(0)("ExtraCharge") * -1
                            .Rows(0)("TransactionCount") = 1

                        End With
                    End If


                    'Tabel p.Detail
                    If dg2.RowCount > 0 Then
                        Dim nRow As Integer = 0
                        ' dg2.RowCount only gates this loop; the number of lines comes from ds5.
                        ' Rows(nRow) refers to the row just added only while the template table
                        ' starts with no rows.
                        For nRow = 0 To ds5.Tables(0).Rows.Count - 1
                            With ds2.Tables(0)
                                .Rows.Add()
                                .Rows(nRow)("BPPNo") = Trim(BPPNo)
                                .Rows(nRow)("BPPDate") = m_dtPOSDate
                                .Rows(nRow)("BPPProduct") = ds5.Tables(0).Rows(nRow)("BPPProduct")
                                .Rows(nRow)("BPPDescription") = ds5.Tables(0).Rows(nRow)("BPPDescription")
                                .Rows(nRow)("Qty") = ds5.Tables(0).Rows(nRow)("Qty") * -1
                                .Rows(nRow)("Price") = ds5.Tables(0).Rows(nRow)("Price") * -1
                                .Rows(nRow)("TaxRate") = ds5.Tables(0).Rows(nRow)("TaxRate") * -1
                                .Rows(nRow)("TaxAmount") = ds5.Tables(0).Rows(nRow)("TaxAmount") * -1
                                .Rows(nRow)("Discount") = ds5.Tables(0).Rows(nRow)("Discount") * -1
                                .Rows(nRow)("Subtotal") = ds5.Tables(0).Rows(nRow)("Subtotal") * -1
                            End With
                        Next
                    End If

                    If dg3.RowCount > 0 Then
                        With ds3.Tables(0)
                            Dim nRow As Integer = 0
                            ' Payment lines follow the same indexing rule. Card, EDC and reference
                            ' fields are copied unchanged, while the amounts and the extra-charge
                            ' rate are negated.
                            For nRow = 0 To ds6.Tables(0).Rows.Count - 1
                                .Rows.Add()
                                .Rows(nRow)("BPPNo") = Trim(BPPNo)
                                .Rows(nRow)("BPPDate") = m_dtPOSDate
                                .Rows(nRow)("PaymentMethod") = ds6.Tables(0).Rows(nRow)("PaymentMethod")
                                .Rows(nRow)("RefNo") = ds6.Tables(0).Rows(nRow)("RefNo")
                                .Rows(nRow)("EDCId") = ds6.Tables(0).Rows(nRow)("EDCId")
                                .Rows(nRow)("CardNo") = ds6.Tables(0).Rows(nRow)("CardNo")
                                .Rows(nRow)("CardType") = ds6.Tables(0).Rows(nRow)("CardType")
                                .Rows(nRow)("VerifyNo") = ds6.Tables(0).Rows(nRow)("VerifyNo")
                                .Rows(nRow)("Amount") = ds6.Tables(0).Rows(nRow)("Amount") * -1
                                .Rows(nRow)("ExtraChargeRate") = ds6.Tables(0).Rows(nRow)("ExtraChargeRate") * -1
                                .Rows(nRow)("ExtraChargeAmount") = ds6.Tables(0).Rows(nRow)("ExtraChargeAmount") * -1
                                .Rows(nRow)("TotalAmount") = ds6.Tables(0).Rows(nRow)("TotalAmount") * -1
                            Next
                        End With
                    End If
                    ' The original header set ds4 is passed along with the three new sets. On
                    ' failure, txtID and p_Status_BPP are left untouched.
                    If c.INSERT_BPP1(ds1, ds2, ds3, ds4) = False Then Return False
                    txtID.Text = BPPNo
                    p_Status_BPP = ""
                    Return True
                Else
                    ' Reached when the one-day window has passed; the message shows the original
                    ' sale date.
                    MsgBox("Tanggal Refund Sudah Lewat = " & tg)
                    Return False
                End If
            Catch ex As Exception
                ' Any error while loading, building or saving lands here, so the caller only sees
                ' False.
                MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR BPP")
                Return False
            End Try
        Else
            ' Any status other than PENDING is refused.
            MsgBox("STATUS HARUS PENDING", MsgBoxStyle.Critical)
            Return False
        End If

    End Function
    Private Sub btnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        Dim strPrinter As String
        With frm_Approval
            ' The dialog opens only when SetFormApprove accepts the title. The return continues
            ' only if a user signed in through it.
            If .SetFormApprove("Sales Return Approval") = True Then
                .ShowDialog()
                If .p_blnUserMasuk = True Then
                    ' The rights check uses the approver's ID taken from the approval form.
                    If pc_IsUserValid(.P_strUserId, "ReturnPOS", ProcessEnum.Enum_Special, True) = False Then Exit Sub
                    Dim sukses As Boolean = returnSales()
                    If sukses = True Then
                        ' An empty PrinterCashier setting skips printing but keeps the completed
                        ' return.
                        strPrinter = My.Settings.PrinterCashier
                        If strPrinter <> "" Then
                            pdReceipt.PrinterSettings.PrinterName = strPrinter
                            pdReceipt.Print()
                            pdReceipt.Dispose()
                        Else
                            MsgBox("Receipt can not be printed" & vbCr & "Printer device not found", MsgBoxStyle.Exclamation, "QuadeTo")
                        End If
                    End If
                End If
            End If
        End With
    End Sub
End Class
