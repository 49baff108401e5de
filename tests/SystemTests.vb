Imports System.IO

''' <summary>System jobs: log in and out, menu rights, change password, attendance, backup.</summary>
Public Class SystemTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so the connection is opened before every test
    ''' runs.
    ''' </summary>
    Public Sub New()
        Database.Connect()
    End Sub

    <Fact>
    Public Sub LogInFindsTheSeededUserAndRecordsTheLogin()
        Dim dsUser As DataSet = New clsSystem().GET_USERLOGIN(BranchID, UserID, "")
        Assert.Equal(1, dsUser.Tables(0).Rows.Count)
        ' Appending "" and trimming turns a DBNull or padded value into a plain string, so the
        ' seeded user's stored password must equal the encoded empty string.
        Assert.Equal(pc_Encryption(""), Trim(dsUser.Tables(0).Rows(0)("Password") & ""))

        ' The key comes from the time of day down to milliseconds, so runs at different moments
        ' insert different LoginNo values.
        Dim strLoginNo As String = "TL" & Format(Now, "HHmmssfff")
        ' The template supplies the T_Login columns, but it has no rows, so one is added before
        ' Rows(0) is filled.
        Dim dsLogin As DataSet = pc_GetDSTemplate("T_Login")
        dsLogin.Tables(0).Rows.Add(dsLogin.Tables(0).NewRow)
        With dsLogin.Tables(0).Rows(0)
            .Item("LoginNo") = strLoginNo
            .Item("BranchId") = BranchID
            .Item("LoginDate") = Now
            .Item("ShiftID") = ""
            .Item("UserID") = UserID
            .Item("CashierID") = "01"
        End With
        Dim objTrans As New clsTransaction
        Assert.True(objTrans.INSERT_LOGIN(dsLogin))
        ' Logout is found by LoginNo alone, so it must follow a successful insert of that number.
        ' The check below proves it sets LogoutDate.
        Assert.True(objTrans.UPDATE_LOGIN_LOGOUT(strLoginNo))
        Assert.False(IsDBNull(objTrans.GET_LOGIN(strLoginNo).Tables(0).Rows(0)("LogoutDate")))
    End Sub

    <Fact>
    Public Sub MenuRightsComeFromTheUsersAccessGroup()
        Assert.True(pc_IsUserValid(UserID, "frmMas_Region", ProcessEnum.Enum_Read, False))
        Assert.True(pc_IsUserValid(UserID, "frmSetting", ProcessEnum.Enum_Delete, False))
        ' An unknown user or form gives False rather than an error.
        Assert.False(pc_IsUserValid("NOSUCHUSER", "frmMas_Region", ProcessEnum.Enum_Read, False))
        Assert.False(pc_IsUserValid(UserID, "NoSuchForm", ProcessEnum.Enum_Read, False))
    End Sub

    <Fact>
    Public Sub ChangePasswordStoresTheEncodedPassword()
        ' Deleting first lets the insert below succeed on every run, even if an earlier run left
        ' the row behind.
        da_ExecSQL("DELETE FROM M_User WHERE UserId='PWTEST'")
        Assert.True(da_ExecSQL("INSERT INTO M_User (UserId, Username, Password, Active) VALUES ('PWTEST', 'Pw Test', '', 1)"))
        ' The table carries only UserId and Password. The password is encoded here, so the update
        ' stores exactly the value it is given.
        Dim dsData As New DataSet
        dsData.Tables.Add("M_User")
        dsData.Tables(0).Columns.Add("UserId")
        dsData.Tables(0).Columns.Add("Password")
        dsData.Tables(0).Rows.Add("PWTEST", pc_Encryption("secret"))
        Assert.True(New clsMaster().UPDATE_USER_CHANGEPASS(dsData))
        ' One row for the matching encoded password and none for another shows that the lookup
        ' filters on the password.
        Assert.Equal(1, New clsSystem().GET_USERLOGIN("", "PWTEST", pc_Encryption("secret")).Tables(0).Rows.Count)
        Assert.Equal(0, New clsSystem().GET_USERLOGIN("", "PWTEST", pc_Encryption("other")).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub AttendanceIsSavedForTheBranchAndUser()
        ' Rows from earlier runs stay in the table, so the test compares against a count taken
        ' first. The filter uses 'ADMIN' while the row uses UserID, so the check holds only when
        ' UserID is ADMIN.
        Dim intBefore As Integer = CInt(Scalar("SELECT COUNT(*) FROM M_UserAttendance WHERE UserId='ADMIN' AND AttendanceType='IN'"))
        Dim dsData As New DataSet
        dsData.Tables.Add(M_UserAttendance.TableName)
        With dsData.Tables(0)
            .Columns.Add(M_UserAttendance.BranchId)
            .Columns.Add(M_UserAttendance.UserId)
            .Columns.Add(M_UserAttendance.AttendanceType)
            ' A typed DateTime column passes Now as a date, not as text.
            .Columns.Add(M_UserAttendance.AttendanceDateTime, GetType(DateTime))
            .Rows.Add(BranchID, UserID, "IN", Now)
        End With
        Assert.True(New clsSystem().INSERT_USERATT(dsData))
        Assert.Equal(intBefore + 1, CInt(Scalar("SELECT COUNT(*) FROM M_UserAttendance WHERE UserId='ADMIN' AND AttendanceType='IN'")))
    End Sub

    <Fact>
    Public Sub BackupDatabaseWritesTheBackupFile()
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "quadeto_test_" & Format(Now, "HHmmssfff") & ".bak")
        Assert.True(New clsMaster().BACKUP_DB(strFile))
        ' A length above zero shows the backup wrote real content to the given path. The file is
        ' deleted only if both checks pass.
        Assert.True(New FileInfo(strFile).Length > 0)
        File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub ServerDateTimeComesFromTheDatabase()
        ' This allows five minutes of drift either way between the server clock and the local
        ' clock.
        Assert.InRange(pc_GetServerDateTime(), Now.AddMinutes(-5), Now.AddMinutes(5))
    End Sub
    <Fact>
    Public Sub OptionSettingConnectionFileReadsBackAndIsRestoredFromItsBackup()
        ' The global path is swapped to a fresh temp folder and is restored in Finally, even when
        ' an assertion fails.
        Dim strOldPath As String = G_strMyPath
        G_strMyPath = Path.Combine(Path.GetTempPath(), "quadeto_conn_" & Format(Now, "HHmmssfff")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(G_strMyPath)
        Try
            ' Written line by line as Option Setting writes it.
            File.WriteAllLines(G_strMyPath & "Connection.dat", {pc_Encryption("127.0.0.1,14330"), pc_Encryption("sa"), pc_Encryption("pw"), pc_Encryption("QuadeTo"), pc_Encryption("0")})
            Dim strServer As String = "", strUser As String = "", strPassword As String = "", strDatabase As String = ""
            ' Starting at -1 proves that the 0 checked below was read from the file.
            Dim intWA As Integer = -1
            Assert.True(da_CheckConnFile(strServer, strUser, strPassword, strDatabase, intWA))
            Assert.Equal({"127.0.0.1,14330", "sa", "pw", "QuadeTo"}, {strServer, strUser, strPassword, strDatabase})
            Assert.Equal(0, intWA)
            Assert.True(da_TestConnection(da_GetConnString(strServer, strUser, strPassword, strDatabase, intWA), False))

            ' The folder was new, so this second read can succeed only from a copy made by the
            ' earlier calls, the .bak file deleted below.
            File.Delete(G_strMyPath & "Connection.dat")
            Assert.True(da_CheckConnFile(strServer, strUser, strPassword, strDatabase, intWA))
            Assert.Equal("QuadeTo", strDatabase)
            File.Delete(G_strMyPath & "Connection.dat")
            File.Delete(G_strMyPath & "Connection.dat.bak")
            ' With both files gone the read fails and the outputs are reset, so strServer is empty
            ' again.
            Assert.False(da_CheckConnFile(strServer, strUser, strPassword, strDatabase, intWA))
            Assert.Equal("", strServer)
        Finally
            Directory.Delete(G_strMyPath, True)
            G_strMyPath = strOldPath
        End Try
    End Sub

    <Fact>
    Public Sub ConnectionStringUsesTheLoginOrWindowsAuthentication()
        ' A value of 0 gives a SQL login with user and password. A value of 1 gives integrated
        ' security and drops both.
        Assert.Equal("Persist Security Info=True;Data Source=srv;Initial Catalog=db;User ID=u;Password=p", da_GetConnString("srv", "u", "p", "db", 0))
        Assert.Equal("Integrated Security=SSPI;Persist Security Info=False;Data Source=srv;Initial Catalog=db", da_GetConnString("srv", "u", "p", "db", 1))
    End Sub

    <Fact>
    Public Sub ValuesWrittenIntoSqlAreQuotedAsTheDatabaseReadsThem()
        ' Embedded quotes are doubled and the whole value is wrapped in quotes. A midnight date
        ' keeps only the date part, a date with a time adds the time, and DBNull becomes unquoted
        ' NULL.
        Assert.Equal("'O''Neil''s'", pc_StrToSQL("O'Neil's"))
        Assert.Equal("'2026-12-14'", pc_StrToSQL(New DateTime(2026, 12, 14)))
        Assert.Equal("'2026-12-14 08:05:09'", pc_StrToSQL(New DateTime(2026, 12, 14, 8, 5, 9)))
        Assert.Equal("NULL", pc_StrToSQL(DBNull.Value))
        ' Sending the quoted text through the server proves it reads back as the original string.
        Assert.Equal("O'Neil's", Scalar("SELECT " & pc_StrToSQL("O'Neil's") & " AS V"))
    End Sub

    ''' <summary>
    ''' The text stays unchanged between two fixed characters, and the computed check character
    ''' follows it.
    ''' </summary>
    <Fact>
    Public Sub Code128FontTextCarriesTheCheckCharacterBeforeTheStopCharacter()
        ' Start B 104 + B 34*1 + a 65*2 + r 82*3 + C 35*4 + o 79*5 + d 68*6 + e 69*7 = 1940; 1940 mod 103 = 86, the character "v".
        Assert.Equal(Chr(162) & "BarCode" & "v" & Chr(164), New clsSystem().Format_Code128("BarCode"))
    End Sub
End Class
