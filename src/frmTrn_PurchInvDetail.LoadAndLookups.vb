' Fills a purchase invoice detail form from the database and looks up supplier and branch details
' for it. InsertData reads the invoice header into the form controls. It then adds goods-receipt
' rows to dg1 and their item lines to dsDataItemGR, and purchase-return rows to dg3 and their item
' lines to dsDataItemPRet. After that it runs the grid cell-change handlers and InsertTotal on the
' loaded data. The browse routines open a shared search form and, when an ID is picked, call the
' matching Get...Info function, which clears dependent fields, queries clsMaster and refills them.
' Errors are shown in a message box instead of being rethrown.
Imports System.Data.SqlClient

Partial Public Class frmTrn_PurchInvDetail
    Inherits System.Windows.Forms.Form

#Region "Data"
    ''' <summary>
    ''' Loads the invoice named by m_strPInvNo. Each grid loop writes to row index i, so the values
    ''' land on the row just added only when dg1 and dg3 start empty.
    ''' </summary>
    Private Sub InsertData()
        Dim clsMst As New clsTransaction
        Dim dsList As DataSet
        Dim dtTable As DataTable
        Dim i As Integer, j As Integer

        Try
            ' A blank invoice number exits before any query, leaving every control as it was.
            If m_strPInvNo = "" Then Exit Sub
            ' Only the invoice number is passed as a filter, and only the first returned row is
            ' read.
            dsList = clsMst.GET_PINV1("", "", m_strPInvNo, "", "", "", "", "")

            dtTable = dsList.Tables(0)
            If dtTable.Rows.Count > 0 Then
                ' Any StsPosted value other than 1 leaves the box unchecked.
                chkPosted.Checked = IIf(dtTable.Rows(0)("StsPosted") = 1, True, False)
                ' Appending an empty string turns a DBNull value into text, so Trim never sees a
                ' null.
                txtPInvNo.Text = Trim(dtTable.Rows(0)("PInvNo") & "")
                dtpPInvDate.Value = dtTable.Rows(0)("PInvDate")
                txtSuppID.Text = Trim(dtTable.Rows(0)("SupplierID") & "")
                txtSuppName.Text = Trim(dtTable.Rows(0)("SupplierName") & "")
                txtNoInvSupp.Text = Trim(dtTable.Rows(0)("NoInvSupplier1") & "")
                txtNoInvTax.Text = Trim(dtTable.Rows(0)("NoInvTax") & "")
                txtToP.Text = Trim(dtTable.Rows(0)("TermOfPayment") & "")
                txtRemark.Text = Trim(dtTable.Rows(0)("Remark") & "")
                txtRefNo.Text = Trim(dtTable.Rows(0)("MailerRefNo") & "")
                txtBillNo.Text = Trim(dtTable.Rows(0)("MailerBillNo") & "")
                cboBank.SelectedValue = dtTable.Rows(0)("BankID")
                ' Rates show two decimals and amounts also group thousands: a rate of 10 shows as
                ' 10.00 and an amount of 1234.5 as 1,234.50.
                txtDiscRate.Text = Format(pc_FixNull(dtTable.Rows(0)("DiscRate"), 0), "0.00")
                txtDiscAmount.Text = Format(pc_FixNull(dtTable.Rows(0)("DiscAmount"), 0), "#,##0.00")
                txtTaxRate.Text = Format(pc_FixNull(dtTable.Rows(0)("TaxRate"), 0), "0.00")
                txtTaxAmount.Text = Format(pc_FixNull(dtTable.Rows(0)("TaxAmount"), 0), "#,##0.00")
                txtPPHRate.Text = Format(pc_FixNull(dtTable.Rows(0)("PPHRate"), 0), "0.00")
                txtPPHAmount.Text = Format(pc_FixNull(dtTable.Rows(0)("PPHAmount"), 0), "#,##0.00")
                ' Unlike the amounts above, these two charges are formatted straight from the row
                ' without going through pc_FixNull.
                txtMailerCharge.Text = Format(dtTable.Rows(0)("MailerCharge"), "#,##0.00")
                txtBankCharge.Text = Format(dtTable.Rows(0)("BankCharge"), "#,##0.00")
                ' The audit labels are set only when the user column holds non-blank text;
                ' otherwise they keep their earlier text.
                If Trim(pc_FixNull(dtTable.Rows(0)("EntryUser"), "")) <> "" Then lblEntry.Text = "Entry By : " & Trim(dtTable.Rows(0)("EntryUser")) & ", " & Format(dtTable.Rows(0)("EntryDate"), "dd-MMM-yyyy HH:mm")
                If Trim(pc_FixNull(dtTable.Rows(0)("UpdateUser"), "")) <> "" Then lblUpdate.Text = "Update By : " & Trim(dtTable.Rows(0)("UpdateUser")) & ", " & Format(dtTable.Rows(0)("UpdateDate"), "dd-MMM-yyyy HH:mm")
            End If
            dtTable = Nothing

            'Get GR
            dsList = clsMst.GET_PINV_GR(m_strPInvNo, "")
            ' Grid column 0 is never written here; columns 1 to 17 come from the query.
            dtTable = dsList.Tables(0)
            If dtTable.Rows.Count > 0 Then
                For i = 0 To dtTable.Rows.Count - 1
                    dg1.Rows.Add()
                    dg1.Item(1, i).Value = Trim(dtTable.Rows(i)("GRNo"))
                    dg1.Item(2, i).Value = Format(dtTable.Rows(i)("GRDate"), "dd-MMM-yyyy")
                    dg1.Item(3, i).Value = Trim(dtTable.Rows(i)("BranchID"))
                    dg1.Item(4, i).Value = Trim(dtTable.Rows(i)("BranchName"))
                    dg1.Item(5, i).Value = Trim(dtTable.Rows(i)("RefNo"))
                    dg1.Item(6, i).Value = Trim(dtTable.Rows(i)("DeliveryBy"))
                    dg1.Item(7, i).Value = Trim(dtTable.Rows(i)("VehicleNo"))
                    dg1.Item(8, i).Value = Trim(dtTable.Rows(i)("ReceiveBy"))
                    dg1.Item(9, i).Value = Trim(dtTable.Rows(i)("Remark"))
                    dg1.Item(10, i).Value = Format(dtTable.Rows(i)("TotalTransaction"), "#,##0.00")
                    dg1.Item(11, i).Value = Format(dtTable.Rows(i)("DiscRate"), "0.00")
                    dg1.Item(12, i).Value = Format(dtTable.Rows(i)("DiscAmount"), "#,##0.00")
                    dg1.Item(13, i).Value = Format(dtTable.Rows(i)("DiscAmount1"), "#,##0.00")
                    dg1.Item(14, i).Value = Format(dtTable.Rows(i)("TaxRate"), "0.00")
                    dg1.Item(15, i).Value = Format(dtTable.Rows(i)("TaxAmount"), "#,##0.00")
                    dg1.Item(16, i).Value = Format(dtTable.Rows(i)("FinalTotal"), "#,##0.00")
                    ' StsTaxInclude is stored as the raw column value, not as formatted text.
                    dg1.Item(17, i).Value = dtTable.Rows(i)("StsTaxInclude")
                Next i
            End If
            dtTable = Nothing

            'Get Item Detail GR
            dsList = clsMst.GET_PINV_GRDET(m_strPInvNo, "", "")
            dtTable = dsList.Tables(0)
            If dtTable.Rows.Count > 0 Then
                ' j starts at the table's current row count, so the new item lines are appended
                ' after any rows already held. Each blank row added is then filled through index
                ' j.
                j = dsDataItemGR.Tables(0).Rows.Count
                For i = 0 To dtTable.Rows.Count - 1
                    dsDataItemGR.Tables(0).Rows.Add()
                    dsDataItemGR.Tables(0).Rows(j)("GRNo") = Trim(dtTable.Rows(i)("GRNo"))
                    dsDataItemGR.Tables(0).Rows(j)("ItemID") = Trim(dtTable.Rows(i)("ItemID"))
                    dsDataItemGR.Tables(0).Rows(j)("ItemName") = Trim(dtTable.Rows(i)("ItemName"))
                    ' Numbers are stored as formatted strings, for example a Qty of 1500 becomes
                    ' "1,500".
                    dsDataItemGR.Tables(0).Rows(j)("Qty") = Format(dtTable.Rows(i)("Qty"), "#,##0")
                    dsDataItemGR.Tables(0).Rows(j)("UOM") = Trim(dtTable.Rows(i)("UOM"))
                    dsDataItemGR.Tables(0).Rows(j)("Price") = Format(dtTable.Rows(i)("Price"), "#,##0.00")
                    dsDataItemGR.Tables(0).Rows(j)("DiscRate1") = Format(dtTable.Rows(i)("DiscRate1"), "0.00")
                    dsDataItemGR.Tables(0).Rows(j)("DiscRate2") = Format(dtTable.Rows(i)("DiscRate2"), "0.00")
                    dsDataItemGR.Tables(0).Rows(j)("DiscAmount") = Format(dtTable.Rows(i)("DiscAmount"), "#,##0.00")
                    ' The source column Total is stored under TotalAmount.
                    dsDataItemGR.Tables(0).Rows(j)("TotalAmount") = Format(dtTable.Rows(i)("Total"), "#,##0.00")
                    j = j + 1
                Next i
            End If
            dtTable = Nothing

            'Purchase Return
            dsList = clsMst.GET_PINV_PRET(m_strPInvNo, "")
            dtTable = dsList.Tables(0)
            If dtTable.Rows.Count > 0 Then
                For i = 0 To dtTable.Rows.Count - 1
                    dg3.Rows.Add()
                    dg3.Item(1, i).Value = Trim(dtTable.Rows(i)("PRetNo"))
                    dg3.Item(2, i).Value = Format(dtTable.Rows(i)("PRetDate"), "dd-MMM-yyyy")
                    dg3.Item(3, i).Value = Trim(dtTable.Rows(i)("BranchID"))
                    dg3.Item(4, i).Value = Trim(dtTable.Rows(i)("BranchName"))
                    ' A return may have no linked goods receipt, so a null GRNo or GRDate is shown
                    ' as blank text instead of being trimmed or formatted.
                    If IsDBNull(dtTable.Rows(i)("GRNo")) Then
                        dg3.Item(5, i).Value = ""
                    Else
                        dg3.Item(5, i).Value = Trim(dtTable.Rows(i)("GRNo"))
                    End If
                    If IsDBNull(dtTable.Rows(i)("GRDate")) Then
                        dg3.Item(6, i).Value = ""
                    Else
                        dg3.Item(6, i).Value = Format(dtTable.Rows(i)("GRDate"), "dd-MMM-yyyy")
                    End If
                    dg3.Item(7, i).Value = Trim(dtTable.Rows(i)("Remark"))
                    dg3.Item(8, i).Value = Format(dtTable.Rows(i)("Amount"), "#,##0.00")
                    dg3.Item(9, i).Value = Format(dtTable.Rows(i)("DiscRate"), "0.00")
                    dg3.Item(10, i).Value = Format(dtTable.Rows(i)("DiscAmount"), "#,##0.00")
                    dg3.Item(11, i).Value = Format(dtTable.Rows(i)("DiscAmount1"), "#,##0.00")
                    dg3.Item(12, i).Value = Format(dtTable.Rows(i)("TaxRate"), "0.00")
                    dg3.Item(13, i).Value = Format(dtTable.Rows(i)("TaxAmount"), "#,##0.00")
                    dg3.Item(14, i).Value = Format(dtTable.Rows(i)("FinalTotal"), "#,##0.00")
                Next i
            End If
            dtTable = Nothing

            'Get Item Detail Purchase Return
            dsList = clsMst.GET_PINV_PRETDET(m_strPInvNo, "", "")
            dtTable = dsList.Tables(0)

            If dtTable.Rows.Count > 0 Then
                ' Same append pattern as the goods-receipt items: j begins after the rows already
                ' in dsDataItemPRet.
                j = dsDataItemPRet.Tables(0).Rows.Count
                For i = 0 To dtTable.Rows.Count - 1
                    dsDataItemPRet.Tables(0).Rows.Add()
                    dsDataItemPRet.Tables(0).Rows(j)("PRetNo") = Trim(dtTable.Rows(i)("PRetNo"))
                    dsDataItemPRet.Tables(0).Rows(j)("ItemID") = Trim(dtTable.Rows(i)("ItemID"))
                    dsDataItemPRet.Tables(0).Rows(j)("ItemName") = Trim(dtTable.Rows(i)("ItemName"))
                    dsDataItemPRet.Tables(0).Rows(j)("Qty") = Format(dtTable.Rows(i)("Qty"), "#,##0")
                    dsDataItemPRet.Tables(0).Rows(j)("UOM") = Trim(dtTable.Rows(i)("UOM"))
                    dsDataItemPRet.Tables(0).Rows(j)("Price") = Format(dtTable.Rows(i)("Price"), "#,##0.00")
                    dsDataItemPRet.Tables(0).Rows(j)("DiscRate") = Format(dtTable.Rows(i)("DiscRate"), "0.00")
                    dsDataItemPRet.Tables(0).Rows(j)("DiscAmount") = Format(dtTable.Rows(i)("DiscAmount"), "#,##0.00")
                    dsDataItemPRet.Tables(0).Rows(j)("TotalAmount") = Format(dtTable.Rows(i)("Total"), "#,##0.00")
                    j = j + 1
                Next i
            End If
            dtTable = Nothing

            ' Both handlers are called directly, with no event arguments, so whatever they derive
            ' from the current row runs once on the loaded data. InsertTotal is then called with
            ' three zeros.
            dg1_CurrentCellChanged(dg1, Nothing)
            dg3_CurrentCellChanged(dg3, Nothing)
            InsertTotal(0, 0, 0)

            clsMst = Nothing
            dsList = Nothing
        Catch ex As Exception
            ' A failure at any step stops loading there; controls and rows already filled keep
            ' their values.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
            clsMst = Nothing
            dsList = Nothing
        End Try

    End Sub


#End Region

#Region "Buttons"

#End Region

#Region "Texbox _Leave"
    ''' <summary>
    ''' Uses the default instance from My.Forms, so p_strID can still be read after ShowDialog
    ''' closes the search form.
    ''' </summary>
    Private Sub BrowseSupplier()
        Dim frm As frmSearch_Supplier = My.Forms.frmSearch_Supplier

        Try
            ' When SetFormSearchSupplier returns False, the dialog is skipped and nothing changes.
            If frm.SetFormSearchSupplier = True Then
                frm.ShowDialog()
            Else
                GoTo keluar
            End If

            ' An empty p_strID means no supplier was picked, so the ID box keeps its text.
            If Not frm.p_strID = "" Then
                txtSuppID.Text = frm.p_strID
                GetSupplierInfo()
            End If
keluar:
            frm = Nothing
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try

    End Sub


    ''' <summary>
    ''' Declared without a return type, so it returns an Object holding a Boolean. It returns True
    ''' whenever the query runs, even if no supplier matches, and False for a blank ID or an error.
    ''' </summary>
    Private Function GetSupplierInfo()
        Dim clsMst As New clsMaster
        Dim dsList As DataSet
        Dim dtTable As DataTable

        ' Dependent fields are cleared first so that no values from an earlier supplier remain
        ' when the ID is blank or unknown.
        txtSuppName.Text = ""
        txtBank.Text = ""
        txtBankAcc.Text = ""
        ' Because the term is reset to 0 here, the test before filling it always passes, and a
        ' found supplier's term always replaces it. For example, "30" becomes "0" here and then
        ' the supplier's 45.
        txtToP.Text = 0
        If Trim(txtSuppID.Text) = "" Then
            Return False
        Else
            Try
                ' The box is queried by its trimmed ID and then overwritten with the stored
                ' SupplierId.
                dsList = clsMst.GET_SUPPLIER(Trim(txtSuppID.Text), 1, "", "", "", "", False)
                dtTable = dsList.Tables(0)
                If dtTable.Rows.Count > 0 Then
                    txtSuppID.Text = Trim(dtTable.Rows(0)("SupplierId"))
                    txtSuppName.Text = Trim(dtTable.Rows(0)("SupplierName"))
                    If txtToP.Text = "" Or txtToP.Text = "0" Then txtToP.Text = dtTable.Rows(0)("TermOfPayment")
                    ' Bank text appears only when BankId is non-blank, as "BankId - BankName" and
                    ' "NoRekening / NamaRekening". IIf evaluates both branches, and the appended
                    ' empty strings keep nulls from failing.
                    txtBank.Text = IIf(Trim(dtTable.Rows(0)("BankId") & "") <> "", Trim(dtTable.Rows(0)("BankId") & "") & " - " & Trim(dtTable.Rows(0)("BankName") & ""), "")
                    txtBankAcc.Text = IIf(Trim(dtTable.Rows(0)("BankId") & "") <> "", Trim(dtTable.Rows(0)("NoRekening") & "") & " / " & Trim(dtTable.Rows(0)("NamaRekening") & ""), "")
                    ' The supplier's PPN value replaces the tax rate shown, including any rate
                    ' InsertData loaded; 0 is the fallback given to pc_FixNull.
                    m_dblSupplierTaxRate = pc_FixNull(dtTable.Rows(0)("PPN"), 0)
                    txtTaxRate.Text = Format(m_dblSupplierTaxRate, "0.00")
                End If
                dtTable = Nothing
                Return True
            Catch ex As Exception
                ' Failures show the error and return False. Fields set before the failure keep their
                ' new values.
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
                Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Mirrors BrowseSupplier with the branch search form, writing the picked ID to txtBranchID and
    ''' refreshing the name.
    ''' </summary>
    Private Sub BrowseBranch()
        Dim frm As frmSearch_Branch = My.Forms.frmSearch_Branch

        Try
            If frm.SetFormSearchBranch("", "", False, False) = True Then
                frm.ShowDialog()
            Else
                GoTo keluar
            End If

            If Not frm.p_strID = "" Then
                txtBranchID.Text = frm.p_strID
                GetBranchInfo()
            End If
keluar:
            frm = Nothing
            Exit Sub
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
        End Try

    End Sub

    ''' <summary>
    ''' Same return pattern as GetSupplierInfo. Only the branch name is cleared, so an unknown ID
    ''' leaves the name blank and the ID as typed.
    ''' </summary>
    Private Function GetBranchInfo()
        Dim clsMst As New clsMaster
        Dim dsList As DataSet
        Dim dtTable As DataTable

        txtBranchName.Text = ""
        If Trim(txtBranchID.Text) = "" Then
            Return False
        Else
            Try
                dsList = clsMst.GET_BRANCH1(Trim(txtBranchID.Text), 1, "", "", "", "", "", "", False)
                dtTable = dsList.Tables(0)
                If dtTable.Rows.Count > 0 Then
                    ' A match rewrites the ID box with the stored BranchId before the name is
                    ' shown.
                    txtBranchID.Text = Trim(dtTable.Rows(0)("BranchId"))
                    txtBranchName.Text = Trim(dtTable.Rows(0)("BranchName"))
                End If
                dtTable = Nothing
                Return True
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "ERROR")
                Return False
            End Try
        End If
    End Function

#End Region

End Class
