' Loads the program's setup from small encrypted text files under G_strMyPath and runs SQL Server
' queries and commands against the connection string in G_strConn. The da_Check functions read
' line-ordered files, decoding each line with pc_Decryption, and fall back to a .bak copy that
' they keep refreshed. da_CheckRegisterFile also moves values between My.Settings, Register.dat
' and the global G_ variables. da_GetConnString builds the string that da_TestConnection checks.
' Every query helper opens its own connection, except the trio da_BeginSqlCmd, then da_ExecSQLCmd
' per statement, then da_CommitSqlCmd or da_RollbackSqlCmd, which must be called in that order to
' share one transaction.
Imports System.Data.SqlClient
Imports System.IO
Module modDataAccess

    ''' <summary>
    ''' Reads FilUp.dat as three trimmed lines into the from-location, to-location and file-name
    ''' arguments, which are cleared first. A file with fewer lines still returns True with empty
    ''' strings, because Trim turns the Nothing that ReadLine gives at end of file into "". False
    ''' means the file is absent or could not be opened or read.
    ''' </summary>
    Public Function da_CheckUpdateFile(ByRef pi_strFromFileLoc As String, ByRef pi_strToFileLoc As String, ByRef pi_strFile As String) As Boolean
        Try
            pi_strFromFileLoc = ""
            pi_strToFileLoc = ""
            pi_strFile = ""
            ' G_strMyPath is joined with no separator, so it must already end with one.
            If File.Exists(G_strMyPath & "FilUp.dat") Then
                Dim sr As StreamReader = File.OpenText(G_strMyPath & "FilUp.dat")
                pi_strFromFileLoc = Trim(sr.ReadLine)
                pi_strToFileLoc = Trim(sr.ReadLine)
                pi_strFile = Trim(sr.ReadLine)
                sr.Close()
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Fills the five ByRef arguments from Connection.dat: server, user name, password, database
    ''' and the WA flag, one encrypted line each in that order, ready for da_GetConnString. Returns
    ''' False when neither the file nor its backup exists, or when any step outside the inner retry
    ''' throws, the retry itself included.
    ''' </summary>
    Public Function da_CheckConnFile(ByRef pi_strServer As String, ByRef pi_strUserNm As String, _
                                     ByRef pi_strPassword As String, ByRef pi_strDatabase As String, ByRef pi_intWA As Integer) As Boolean
        Dim sr As StreamReader = Nothing
        Try
            pi_strServer = ""
            pi_strUserNm = ""
            pi_strPassword = ""
            pi_strDatabase = ""
            pi_intWA = 0

            ' A missing file is first restored from its backup, so the read below can still
            ' succeed.
            If Not File.Exists(G_strMyPath & "Connection.dat") Then
                If File.Exists(G_strMyPath & "Connection.dat.bak") Then File.Copy(G_strMyPath & "Connection.dat.bak", G_strMyPath & "Connection.dat", True)
            End If
            If File.Exists(G_strMyPath & "Connection.dat") Then
                Try
                    sr = File.OpenText(G_strMyPath & "Connection.dat")
                    pi_strServer = pc_Decryption(sr.ReadLine)
                    pi_strUserNm = pc_Decryption(sr.ReadLine)
                    pi_strPassword = pc_Decryption(sr.ReadLine)
                    pi_strDatabase = pc_Decryption(sr.ReadLine)
                    ' A decoded value that is not numeric makes CInt throw, which sends control to
                    ' the backup retry below.
                    pi_intWA = CInt(pc_Decryption(sr.ReadLine))
                Catch ex As Exception
                    ' Any read or decode failure treats the file as damaged: close it, overwrite
                    ' it from the backup if one exists, and read once more. A second failure
                    ' escapes to the outer handler and returns False.
                    If Not IsNothing(sr) Then sr.Close()
                    If File.Exists(G_strMyPath & "Connection.dat.bak") Then File.Copy(G_strMyPath & "Connection.dat.bak", G_strMyPath & "Connection.dat", True)
                    sr = File.OpenText(G_strMyPath & "Connection.dat")
                    pi_strServer = pc_Decryption(sr.ReadLine)
                    pi_strUserNm = pc_Decryption(sr.ReadLine)
                    pi_strPassword = pc_Decryption(sr.ReadLine)
                    pi_strDatabase = pc_Decryption(sr.ReadLine)
                    pi_intWA = CInt(pc_Decryption(sr.ReadLine))
                End Try
                ' Closes whichever reader succeeded, the first or the retry.
                sr.Close()
                Try
                    ' After a good read the backup is overwritten, so it holds the last file that
                    ' decoded. A copy failure is ignored because the values are already loaded.
                    File.Copy(G_strMyPath & "Connection.dat", G_strMyPath & "Connection.dat.bak", True)
                Catch ex As Exception
                End Try
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            If Not IsNothing(sr) Then sr.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Seeds the G_ registration globals from My.Settings, restores or rewrites Register.dat, reads
    ''' its ten encrypted lines back into the globals, and saves them to My.Settings. With
    ''' pi_blnRewrite True the file and its backup are rebuilt from the current settings, so those
    ''' replace whatever the file held. Returns False when the branch or cashier ID is empty, or on
    ''' any error.
    ''' </summary>
    Public Function da_CheckRegisterFile(ByVal pi_blnRewrite As Boolean) As Boolean
        Dim sr As StreamReader = Nothing
        Try
            G_strBranchID = My.Settings.BranchID
            G_strCashierNo = My.Settings.CashierID
            G_strPathLogoPOS = My.Settings.LogoPOS
            G_strPathLogoReceipt = My.Settings.LogoReceipt
            G_strPathBackupDB = My.Settings.PathDBBackup
            G_strPrinterCashier = My.Settings.PrinterCashier
            G_strReceiptRowAfter = CStr(My.Settings.ReceiptRowBefore)
            G_strReceiptRowBefore = CStr(My.Settings.ReceiptRowAfter)
            G_strPortBCA = My.Settings.PortBCA
            G_strPortMandiri = My.Settings.PortMandiri

            If Not File.Exists(G_strMyPath & "Register.dat") Then
                If File.Exists(G_strMyPath & "Register.dat.bak") Then File.Copy(G_strMyPath & "Register.dat.bak", G_strMyPath & "Register.dat", True)
            End If
            ' On a rewrite the file is deleted, even one just restored from backup, so the block
            ' below writes it fresh from the settings-seeded globals.
            If pi_blnRewrite And File.Exists(G_strMyPath & "Register.dat") Then File.Delete(G_strMyPath & "Register.dat")
            If Not File.Exists(G_strMyPath & "Register.dat") Then
                ' Ten lines, each passed through pc_Encryption, in exactly the order both read
                ' blocks below expect; changing the order or count here must be matched in both.
                Dim sw As New StreamWriter(File.Open(G_strMyPath & "Register.dat", FileMode.OpenOrCreate))
                sw.WriteLine(pc_Encryption(G_strBranchID))
                sw.WriteLine(pc_Encryption(G_strCashierNo))
                sw.WriteLine(pc_Encryption(G_strPathLogoPOS))
                sw.WriteLine(pc_Encryption(G_strPathLogoReceipt))
                sw.WriteLine(pc_Encryption(G_strPathBackupDB))
                sw.WriteLine(pc_Encryption(G_strPrinterCashier))
                sw.WriteLine(pc_Encryption(G_strReceiptRowAfter))
                sw.WriteLine(pc_Encryption(G_strReceiptRowBefore))
                sw.WriteLine(pc_Encryption(G_strPortBCA))
                sw.WriteLine(pc_Encryption(G_strPortMandiri))
                sw.Close()
            End If
            ' The backup is overwritten on a rewrite or created when absent; otherwise an existing
            ' backup is left as it is. Copy failures are ignored.
            If pi_blnRewrite Or Not File.Exists(G_strMyPath & "Register.dat.bak") Then
                Try
                    File.Copy(G_strMyPath & "Register.dat", G_strMyPath & "Register.dat.bak", True)
                Catch ex As Exception
                End Try
            End If
            If File.Exists(G_strMyPath & "Register.dat") Then
                Try
                    sr = File.OpenText(G_strMyPath & "Register.dat")
                    G_strBranchID = pc_Decryption(sr.ReadLine)
                    G_strCashierNo = pc_Decryption(sr.ReadLine)
                    G_strPathLogoPOS = pc_Decryption(sr.ReadLine)
                    G_strPathLogoReceipt = pc_Decryption(sr.ReadLine)
                    G_strPathBackupDB = pc_Decryption(sr.ReadLine)
                    G_strPrinterCashier = pc_Decryption(sr.ReadLine)
                    G_strReceiptRowAfter = pc_Decryption(sr.ReadLine)
                    G_strReceiptRowBefore = pc_Decryption(sr.ReadLine)
                    G_strPortBCA = pc_Decryption(sr.ReadLine)
                    G_strPortMandiri = pc_Decryption(sr.ReadLine)
                Catch ex As Exception
                    ' Same recovery as the connection file: restore from the backup and read once
                    ' more, letting a second failure fall to the outer handler.
                    If Not IsNothing(sr) Then sr.Close()
                    If File.Exists(G_strMyPath & "Register.dat.bak") Then File.Copy(G_strMyPath & "Register.dat.bak", G_strMyPath & "Register.dat", True)
                    sr = File.OpenText(G_strMyPath & "Register.dat")
                    G_strBranchID = pc_Decryption(sr.ReadLine)
                    G_strCashierNo = pc_Decryption(sr.ReadLine)
                    G_strPathLogoPOS = pc_Decryption(sr.ReadLine)
                    G_strPathLogoReceipt = pc_Decryption(sr.ReadLine)
                    G_strPathBackupDB = pc_Decryption(sr.ReadLine)
                    G_strPrinterCashier = pc_Decryption(sr.ReadLine)
                    G_strReceiptRowAfter = pc_Decryption(sr.ReadLine)
                    G_strReceiptRowBefore = pc_Decryption(sr.ReadLine)
                    G_strPortBCA = pc_Decryption(sr.ReadLine)
                    G_strPortMandiri = pc_Decryption(sr.ReadLine)
                End Try
                sr.Close()
            End If
            ' An empty branch or cashier ID counts as unregistered: the function returns False
            ' without touching My.Settings, though the globals keep what was read.
            If G_strBranchID = "" Or G_strCashierNo = "" Then
                Return False
            Else
                My.Settings.BranchID = G_strBranchID
                My.Settings.CashierID = G_strCashierNo
                My.Settings.LogoPOS = G_strPathLogoPOS
                My.Settings.LogoReceipt = G_strPathLogoReceipt
                My.Settings.PathDBBackup = G_strPathBackupDB
                My.Settings.PrinterCashier = G_strPrinterCashier
                ' A non-numeric row count throws here and the function returns False. The settings
                ' assigned just above stay changed in memory but are not saved.
                My.Settings.ReceiptRowBefore = CInt(G_strReceiptRowAfter)
                My.Settings.ReceiptRowAfter = CInt(G_strReceiptRowBefore)
                My.Settings.PortBCA = G_strPortBCA
                My.Settings.PortMandiri = G_strPortMandiri
                My.Settings.Save()
                Return True
            End If
        Catch ex As Exception
            If Not IsNothing(sr) Then sr.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With pi_intWA 0, uses a SQL login; any other value uses Windows integrated security and
    ''' ignores the user and password. Example: ("srv","sa","pw","db") gives "Persist Security
    ''' Info=True;Data Source=srv;Initial Catalog=db;User ID=sa;Password=pw". Values are inserted
    ''' unquoted, so none may contain a semicolon.
    ''' </summary>
    Public Function da_GetConnString(pi_strServer As String, pi_strUserNm As String, _
                                     pi_strPassword As String, pi_strDatabase As String, Optional ByVal pi_intWA As Integer = 0) As String
        Dim strConn As String = ""
        If pi_intWA = 0 Then
            strConn = "Persist Security Info=True;Data Source=" & pi_strServer & ";Initial Catalog=" & pi_strDatabase & ";User ID=" & pi_strUserNm & ";Password=" & pi_strPassword
        Else
            strConn = "Integrated Security=SSPI;Persist Security Info=False;Data Source=" & pi_strServer & ";Initial Catalog=" & pi_strDatabase
        End If
        Return strConn
    End Function

    ''' <summary>
    ''' A failure to open returns False, after showing its message in a dialog when pi_blnMSG is
    ''' True, the default.
    ''' </summary>
    Public Function da_TestConnection(pi_strConn As String, Optional ByVal pi_blnMSG As Boolean = True) As Boolean
        Dim conn As New SqlConnection(pi_strConn)
        Try
            conn.Open()
            conn.Close()
            Return True
        Catch ex As Exception
            conn.Close()
            If pi_blnMSG Then MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs a query over a new connection from G_strConn and returns the filled DataSet, or Nothing
    ''' after an error dialog. FillSchema first takes column types from the source. Constraints and
    ''' the first table's primary key are then dropped, so rows with duplicate or null key values
    ''' still load. The one-hour timeout is set after FillSchema, so only the data fill gets it.
    ''' </summary>
    Public Function da_GetDS(ByVal pi_strQuery As String) As DataSet
        Dim dts As New DataSet
        Dim Cn As New SqlConnection(G_strConn)
        Dim dta As New SqlDataAdapter(pi_strQuery, Cn)

        Try
            dta.FillSchema(dts, SchemaType.Source)
            dta.SelectCommand.CommandTimeout = 3600
            dts.EnforceConstraints = False
            dts.Tables(0).PrimaryKey = Nothing
            dta.Fill(dts)
            Cn.Close()
            Return dts
        Catch ex As Exception
            Cn.Close()
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same as da_GetDS, but shows no dialog and passes the exception on to the caller.
    ''' </summary>
    Public Function da_GetDS2(ByVal pi_strQuery As String) As DataSet
        Dim dts As New DataSet
        Dim Cn As New SqlConnection(G_strConn)
        Dim dta As New SqlDataAdapter(pi_strQuery, Cn)

        Try
            dta.FillSchema(dts, SchemaType.Source)
            dta.SelectCommand.CommandTimeout = 3600
            dts.EnforceConstraints = False
            dts.Tables(0).PrimaryKey = Nothing
            dta.Fill(dts)
            Cn.Close()
            Return dts
        Catch ex As Exception
            Cn.Close()
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Like da_GetDS2 but without FillSchema. Fill alone adds the columns but no primary keys, so
    ''' no key needs clearing and no table has to exist beforehand.
    ''' </summary>
    Public Function da_GetDS3(ByVal pi_strQuery As String) As DataSet
        Dim dts As New DataSet
        Dim Cn As New SqlConnection(G_strConn)
        Dim dta As New SqlDataAdapter(pi_strQuery, Cn)
        Try
            dta.SelectCommand.CommandTimeout = 3600
            dts.EnforceConstraints = False
            dta.Fill(dts)
            Cn.Close()
            Return dts
        Catch ex As Exception
            Cn.Close()
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Opens a new connection, begins a transaction and returns a command bound to both. The caller
    ''' then owns the connection and must end with da_CommitSqlCmd or da_RollbackSqlCmd, which close
    ''' it. Nothing here is caught, so a failed Open throws to the caller.
    ''' </summary>
    Public Function da_BeginSqlCmd() As SqlCommand
        Dim cn As New SqlConnection(G_strConn)
        Dim sqlTran As SqlTransaction = Nothing
        Dim cmd As New SqlCommand

        cn.Open()
        sqlTran = cn.BeginTransaction
        cmd.Connection = cn
        cmd.Transaction = sqlTran
        Return cmd
    End Function

    ''' <summary>
    ''' Reuses the command from da_BeginSqlCmd for one statement inside its transaction. It returns
    ''' True or throws, so the caller must catch and call da_RollbackSqlCmd.
    ''' </summary>
    Public Function da_ExecSQLCmd(ByVal sqlCmd As SqlCommand, ByVal pi_strQuery As String) As Boolean
        sqlCmd.CommandType = CommandType.Text
        sqlCmd.CommandTimeout = 300
        sqlCmd.CommandText = pi_strQuery
        sqlCmd.ExecuteNonQuery()
        Return True
    End Function

    ''' <summary>
    ''' Closing the connection here means the same command cannot run further statements.
    ''' </summary>
    Public Function da_CommitSqlCmd(ByVal sqlCmd As SqlCommand) As Boolean
        sqlCmd.Transaction.Commit()
        sqlCmd.Connection.Close()
        Return True
    End Function

    Public Function da_RollbackSqlCmd(ByVal sqlCmd As SqlCommand) As Boolean
        sqlCmd.Transaction.Rollback()
        sqlCmd.Connection.Close()
        Return True
    End Function

    ''' <summary>
    ''' Runs one statement or batch in its own connection and transaction, committing on success. On
    ''' failure it rolls back, shows the message and returns False.
    ''' </summary>
    Public Function da_ExecSQL(ByVal pi_strQuery As String) As Boolean
        Dim cn As New SqlConnection(G_strConn)
        Dim sqlTran As SqlTransaction = Nothing
        Dim cmd As New SqlCommand

        ' An empty query counts as done and never opens a connection.
        If pi_strQuery = "" Then Return True
        Try
            cn.Open()
            sqlTran = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = sqlTran
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 300
            cmd.CommandText = pi_strQuery
            cmd.ExecuteNonQuery()
            sqlTran.Commit()
            ' Clearing sqlTran after the commit keeps the handler from rolling back a committed
            ' transaction if Close throws.
            sqlTran = Nothing
            cn.Close()
            Return True
        Catch ex As Exception
            ' sqlTran is still Nothing when Open or BeginTransaction failed, so there is nothing
            ' to roll back.
            If sqlTran IsNot Nothing Then sqlTran.Rollback()
            sqlTran = Nothing
            cn.Close()
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same as da_ExecSQL but silent on failure, and an empty query is not skipped: the command
    ''' rejects it and the result is False.
    ''' </summary>
    Public Function da_ExecSQL2(ByVal pi_strQuery As String) As Boolean
        Dim cn As New SqlConnection(G_strConn)
        Dim sqlTran As SqlTransaction = Nothing
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            sqlTran = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = sqlTran
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 300
            cmd.CommandText = pi_strQuery
            cmd.ExecuteNonQuery()
            sqlTran.Commit()
            sqlTran = Nothing
            cn.Close()
            Return True
        Catch ex As Exception
            If sqlTran IsNot Nothing Then sqlTran.Rollback()
            sqlTran = Nothing
            cn.Close()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs the strings in array order inside one transaction, so all commit together or none do.
    ''' Example: {"INSERT …", "", "UPDATE …"} runs two statements; if the UPDATE fails, the INSERT
    ''' is rolled back, a dialog shows the error and the result is False.
    ''' </summary>
    Public Function da_ExecSQLArr(ByVal pi_strQuery() As String) As Boolean
        Dim cn As New SqlConnection(G_strConn)
        Dim sqlTran As SqlTransaction = Nothing
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            sqlTran = cn.BeginTransaction
            cmd.Connection = cn
            cmd.Transaction = sqlTran
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 300
            For i As Integer = 0 To pi_strQuery.Length - 1
                cmd.CommandText = pi_strQuery(i)
                ' Empty entries are skipped, so an array of only empty strings commits an empty
                ' transaction and returns True.
                If Not cmd.CommandText = "" Then cmd.ExecuteNonQuery()
            Next
            sqlTran.Commit()
            sqlTran = Nothing
            cn.Close()
            Return True
        Catch ex As Exception
            If sqlTran IsNot Nothing Then sqlTran.Rollback()
            sqlTran = Nothing
            cn.Close()
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs one statement with no explicit transaction and a one-hour timeout instead of 300
    ''' seconds. Statements of a batch that succeed before a failure stay applied. Failures show a
    ''' dialog and return False.
    ''' </summary>
    Public Function da_ExecSQLNoTrans(ByVal pi_strQuery As String) As Boolean
        Dim cn As New SqlConnection(G_strConn)
        Dim cmd As New SqlCommand

        Try
            cn.Open()
            cmd.Connection = cn
            cmd.CommandType = CommandType.Text
            cmd.CommandTimeout = 3600
            cmd.CommandText = pi_strQuery
            cmd.ExecuteNonQuery()
            cn.Close()
            Return True
        Catch ex As Exception
            cn.Close()
            MsgBox(ex.Message, vbCritical, "ERROR")
            Return False
        End Try
    End Function
End Module
