''' <summary>
''' Asks for the user and password of the till's branch. On success it fills the user and branch
''' globals, records the login in T_Login under My.Settings.LoginNo and sets p_blnOK.
''' </summary>
Public Class frm_Login
    ''' <summary>
    ''' Set True only after the password check passes; the caller reads it once the form has closed.
    ''' </summary>
    Public p_blnOK As Boolean

    Private Sub frm_Login_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        p_blnOK = False
        txtUserID.Text = ""
        txtPassword.Text = ""
        lblBranch.Text = G_strBranchID
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim objSystem As New clsSystem
        Dim objMaster As New clsMaster
        Dim objTrans As New clsTransaction
        Try
            ' Only users of G_strBranchID, the branch shown in lblBranch, can log in.
            Dim dsUser As DataSet = objSystem.GET_USERLOGIN(G_strBranchID, Trim(txtUserID.Text), "")
            If Trim(txtUserID.Text) = "" OrElse dsUser Is Nothing OrElse dsUser.Tables(0).Rows.Count = 0 OrElse _
               Trim(dsUser.Tables(0).Rows(0)("Password") & "") <> pc_Encryption(Trim(txtPassword.Text)) Then
                MsgBox("Wrong User ID or Password", MsgBoxStyle.Exclamation, "QuadeTo")
                txtPassword.Focus()
                Exit Sub
            End If
            ' These globals are set before the branch lookup and the login insert. If a later step
            ' throws, they stay set even though p_blnOK stays False.
            G_strUserID = Trim(dsUser.Tables(0).Rows(0)("UserId"))
            G_strUserNm = Trim(dsUser.Tables(0).Rows(0)("Username") & "")

            Dim dsBranch As DataSet = objMaster.GET_BRANCH3(G_strBranchID)
            ' With no branch row, the branch name and both flags keep whatever values they had
            ' before.
            If dsBranch IsNot Nothing AndAlso dsBranch.Tables(0).Rows.Count > 0 Then
                With dsBranch.Tables(0).Rows(0)
                    G_strBranchNm = Trim(.Item("BranchName") & "")
                    G_isWarehouse = (Trim(.Item("BranchType") & "") = "WAREHOUSE")
                    ' WAREHOUSE gives warehouse True and head office False. STORE gives both
                    ' False. Any other type gives head office True.
                    G_isHeadOffice = Not G_isWarehouse And Trim(.Item("BranchType") & "") <> "STORE"
                End With
            End If

            Dim dtNow As DateTime = pc_GetServerDateTime()
            ' The prefix is branch ID, cashier number and the server date as yyMMdd. The number
            ' appended after it is built from this prefix.
            Dim strPrefix As String = G_strBranchID & G_strCashierNo & Format(dtNow, "yyMMdd")
            Dim dsLogin As DataSet = pc_GetDSTemplate("T_Login")
            Dim drLogin As DataRow = dsLogin.Tables(0).NewRow
            ' pc_GetTableAutoNo is given the prefix and a length of 4, and its result is appended
            ' to form the full LoginNo.
            drLogin("LoginNo") = strPrefix & pc_GetTableAutoNo("T_Login", "LoginNo", 4, strPrefix)
            drLogin("BranchId") = G_strBranchID
            drLogin("LoginDate") = dtNow
            ' Left empty here, because no shift has been chosen yet at login.
            drLogin("ShiftID") = ""
            drLogin("UserID") = G_strUserID
            drLogin("CashierID") = G_strCashierNo
            dsLogin.Tables(0).Rows.Add(drLogin)
            ' If the insert fails, the saved LoginNo keeps its previous value, yet the login still
            ' succeeds below.
            If objTrans.INSERT_LOGIN(dsLogin) Then
                My.Settings.LoginNo = drLogin("LoginNo")
                ' Saving keeps the LoginNo across program restarts.
                My.Settings.Save()
            End If

            p_blnOK = True
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        p_blnOK = False
        Me.Close()
    End Sub
End Class
