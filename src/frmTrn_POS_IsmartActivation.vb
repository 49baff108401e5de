''' <summary>
''' Stores this register's Ismart terminal, activation code and PIN in O_Option.
''' </summary>
Public Class frmTrn_POS_IsmartActivation

    ''' <summary>
    ''' Loading fills the terminal ID and activation code from the first option row. With no row,
    ''' both fields stay as designed. The PIN is not loaded back, so it must be typed again before
    ''' each save.
    ''' </summary>
    Private Sub frmTrn_POS_IsmartActivation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim objSystem As New clsSystem
        Dim ds As DataSet
        Try
            ds = objSystem.GET_OPTION
            If ds.Tables(0).Rows.Count > 0 Then
                txtTerminalID.Text = Trim(pc_FixNull(ds.Tables(0).Rows(0).Item(O_Option.IsmartTerminalID), ""))
                txtActivationCode.Text = Trim(pc_FixNull(ds.Tables(0).Rows(0).Item(O_Option.IsmartActivationCode), ""))
            End If
            txtPIN.Text = ""
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim objSystem As New clsSystem
        Dim ds As DataSet
        Try
            ' Terminal ID and activation code are required. The PIN may be blank and is saved
            ' trimmed, as typed.
            If Trim(txtTerminalID.Text) = "" Or Trim(txtActivationCode.Text) = "" Then
                MsgBox("Terminal ID and Activation Code must be filled", MsgBoxStyle.Information, "Ismart Activation")
                Exit Sub
            End If
            ' A fresh one-row template of the option table is filled and passed to INSERT_OPTION.
            ' The cashier number, Windows user name and a MAC address are stored alongside the
            ' activation values.
            ds = pc_GetDSTemplate(O_Option.TableName)
            With ds.Tables(0)
                .Rows.Add()
                .Rows(0).Item(O_Option.IsmartTerminalID) = Trim(txtTerminalID.Text)
                .Rows(0).Item(O_Option.IsmartActivationCode) = Trim(txtActivationCode.Text)
                .Rows(0).Item(O_Option.IsmartPIN) = Trim(txtPIN.Text)
                .Rows(0).Item(O_Option.CashierNo) = G_strCashierNo
                .Rows(0).Item(O_Option.WindowsUserID) = Environment.UserName
                ' Takes the first interface that GetAllNetworkInterfaces returns;
                ' PhysicalAddress.ToString writes its address as hex digits with no separators.
                .Rows(0).Item(O_Option.PCMacAddress) = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()(0).GetPhysicalAddress.ToString()
            End With
            ' When INSERT_OPTION returns False, the form stays open with the entered values.
            If objSystem.INSERT_OPTION(ds) = True Then
                MsgBox("Activation saved", MsgBoxStyle.Information, "Ismart Activation")
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
