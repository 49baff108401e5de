''' <summary>Attendance: a user of this branch clocks in or out with user ID and password.</summary>
Public Class frm_Attendance

    ''' <summary>
    ''' Clears the fields and shows the server time. The time label is refreshed only here, which
    ''' runs after each saved record.
    ''' </summary>
    Public Sub Init()
        txtUserID.Text = ""
        txtPassword.Text = ""
        lblDateTime.Text = Format(pc_GetServerDateTime(), "dddd, dd/MMM/yyyy HH:mm")
    End Sub

    Private Sub SaveAttendance(ByVal pi_strType As String)
        Try
            ' The same branch-limited user and password check as the login form.
            Dim dsUser As DataSet = New clsSystem().GET_USERLOGIN(G_strBranchID, Trim(txtUserID.Text), "")
            If Trim(txtUserID.Text) = "" OrElse dsUser Is Nothing OrElse dsUser.Tables(0).Rows.Count = 0 OrElse _
               Trim(dsUser.Tables(0).Rows(0)("Password") & "") <> pc_Encryption(Trim(txtPassword.Text)) Then
                MsgBox("Wrong User ID or Password", MsgBoxStyle.Exclamation, "QuadeTo")
                Exit Sub
            End If
            ' Builds a one-row table whose table and column names come from M_UserAttendance, for
            ' INSERT_USERATT. Only AttendanceDateTime is typed, and the other columns default to
            ' String.
            Dim dsData As New DataSet
            dsData.Tables.Add(M_UserAttendance.TableName)
            With dsData.Tables(0)
                .Columns.Add(M_UserAttendance.BranchId)
                .Columns.Add(M_UserAttendance.UserId)
                .Columns.Add(M_UserAttendance.AttendanceType)
                .Columns.Add(M_UserAttendance.AttendanceDateTime, GetType(DateTime))
                ' The values go in column order. The user ID is the trimmed typed text, and the
                ' time comes from the server rather than the local clock.
                .Rows.Add(G_strBranchID, Trim(txtUserID.Text), pi_strType, pc_GetServerDateTime())
            End With
            ' When the insert returns False, no message is shown and the typed fields are kept.
            If New clsSystem().INSERT_USERATT(dsData) Then
                MsgBox("Attendance " & pi_strType & " saved", MsgBoxStyle.Information, "QuadeTo")
                Init()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub btnIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIn.Click
        ' "IN" or "OUT" is stored as AttendanceType and shown in the saved message.
        SaveAttendance("IN")
    End Sub

    Private Sub btnOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOut.Click
        SaveAttendance("OUT")
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
