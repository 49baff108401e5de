''' <summary>
''' Records a phone top-up sold at the register: operator, voucher and amount come from the
''' active Ismart items; the top-up is stored under a new TopUpNo ("branch-TP-yyMM#####") and
''' p_strItemID / p_strTopUpNo return the item to ring up and its top-up number.
''' </summary>
Public Class frmTrn_POS_IsmartTopUp
    ''' <summary>
    ''' Set to the ItemID of the matching Ismart item only after the top-up row is inserted. An
    ''' empty value tells the caller there is nothing to ring up.
    ''' </summary>
    Public p_strItemID As String
    ''' <summary>
    ''' Holds the new TopUpNo alongside p_strItemID. Both are cleared on load and on cancel.
    ''' </summary>
    Public p_strTopUpNo As String

    Private Sub frmTrn_POS_IsmartTopUp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim clsMast As New clsMaster
        Try
            p_strItemID = ""
            p_strTopUpNo = ""
            txtHPNo.Text = ""
            ' Binding a DataSource raises SelectedIndexChanged, so setting the operator list also
            ' loads voucher types, and those in turn load amounts.
            cboOperator.DataSource = clsMast.GET_ISMARTOPERATOR().Tables(0)
            cboOperator.DisplayMember = "Product"
            cboOperator.ValueMember = "Product"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboOperator_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOperator.SelectedIndexChanged
        Dim clsMast As New clsMaster
        Try
            ' Voucher types are reloaded for the operator text on every operator change. Each
            ' entry shows VoucherTypeDesc and carries VoucherType as its value.
            cboVType.DataSource = clsMast.GET_ISMARTVTYPE(Trim(cboOperator.Text)).Tables(0)
            cboVType.DisplayMember = "VoucherTypeDesc"
            cboVType.ValueMember = "VoucherType"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub cboVType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboVType.SelectedIndexChanged
        Dim clsMast As New clsMaster
        Try
            ' While cboVType is being bound, SelectedValue can be the whole DataRowView before
            ' ValueMember is set. Those calls and empty selections are skipped, so amounts are
            ' only queried with a voucher type string.
            If cboVType.SelectedValue Is Nothing OrElse TypeOf cboVType.SelectedValue Is DataRowView Then Exit Sub
            cboAmount.DataSource = clsMast.GET_ISMARTAMOUNT(Trim(cboOperator.Text), CStr(cboVType.SelectedValue)).Tables(0)
            cboAmount.DisplayMember = "Amount"
            cboAmount.ValueMember = "Amount"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        p_strItemID = ""
        p_strTopUpNo = ""
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim clsMast As New clsMaster
        Dim clsTrans As New clsTransaction
        Dim dsItem, dsTopUp As DataSet
        Dim strPrefix, strTopUpNo As String
        Try
            ' Voucher type, amount and phone number must be chosen before any lookup or insert
            ' happens.
            If cboVType.SelectedValue Is Nothing Or cboAmount.SelectedValue Is Nothing Or Trim(txtHPNo.Text) = "" Then
                MsgBox("Operator, voucher, amount and phone number must be filled", MsgBoxStyle.Information, "Top Up")
                Exit Sub
            End If
            ' The item is found by operator, voucher type and amount. Further down, only the first
            ' returned row is used, for the ItemID passed back.
            dsItem = clsMast.GET_ISMARTITEM(Trim(cboOperator.Text), "", CStr(cboVType.SelectedValue), CDbl(cboAmount.SelectedValue), "", "", 1)
            If dsItem.Tables(0).Rows.Count = 0 Then
                MsgBox("Ismart item not found", MsgBoxStyle.Information, "Top Up")
                Exit Sub
            End If

            ' The prefix is the branch ID, "-TP-" and the server's two-digit year and month, e.g.
            ' "B01-TP-" plus yyMM. pc_GetTableAutoNo then appends the counter for that prefix,
            ' five digits wide as passed.
            strPrefix = G_strBranchID & "-TP-" & Format(pc_GetServerDateTime(), "yyMM")
            strTopUpNo = strPrefix & pc_GetTableAutoNo("T_TopUpIsmart", "TopUpNo", 5, strPrefix)
            dsTopUp = pc_GetDSTemplate("T_TopUpIsmart")
            With dsTopUp.Tables(0)
                .Rows.Add()
                .Rows(0).Item("TopUpNo") = strTopUpNo
                ' TopUpDate and VoucherDate come from the server clock, not the register's.
                .Rows(0).Item("TopUpDate") = pc_GetServerDateTime()
                .Rows(0).Item("BranchID") = G_strBranchID
                .Rows(0).Item("CashierID") = G_strCashierNo
                .Rows(0).Item("UserID") = G_strUserID
                .Rows(0).Item("Operator") = Trim(cboOperator.Text)
                .Rows(0).Item("VType") = CStr(cboVType.SelectedValue)
                .Rows(0).Item("Amount") = CDbl(cboAmount.SelectedValue)
                .Rows(0).Item("HPNo") = Trim(txtHPNo.Text)
                .Rows(0).Item("VoucherSN") = ""
                .Rows(0).Item("VoucherDate") = pc_GetServerDateTime()
            End With
            ' If the insert fails, the form stays open and both results stay empty, so nothing is
            ' rung up.
            If clsTrans.INSERT_ISMARTTOPUP(dsTopUp) = False Then Exit Sub

            p_strItemID = Trim(dsItem.Tables(0).Rows(0).Item("ItemID"))
            p_strTopUpNo = strTopUpNo
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
