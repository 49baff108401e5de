' Stands in for: a SQL Server client session - runs T-SQL batches, RPC calls (sp_executesql and stored
' procedures) and transaction requests against PostgreSQL through Npgsql, with a small interpreter for the
' procedural part of T-SQL (DECLARE/SET/IF/WHILE/BEGIN..END/TRY..CATCH/cursors/EXEC/RETURN).
Imports System.Text
Imports Npgsql

Public Class Stmt
    Public Kind As String
    Public T As List(Of Tok)
    Public Body As Stmt, ElseBody As Stmt
    Public Items As New List(Of Stmt)
    Public Src As String
End Class

Public Class VarSlot
    Public Type As String
    Public Value As Object = DBNull.Value
End Class

Public Class TableRef
    Public Name As String
End Class

Public Class Ctx
    Public Vars As New Dictionary(Of String, VarSlot)(StringComparer.OrdinalIgnoreCase)
    Public InProc As Boolean
    Public NoCount As Boolean
    Public ReturnValue As Integer
    Public Returned, BreakLoop, ContinueLoop As Boolean
    Public Cursors As New Dictionary(Of String, Queue(Of Object()))(StringComparer.OrdinalIgnoreCase)
    Public CursorSql As New Dictionary(Of String, List(Of Tok))(StringComparer.OrdinalIgnoreCase)
    Public Names As New Dictionary(Of String, String)
End Class

Public Class ProcDef
    Public Params As New List(Of (Name As String, Type As String, Def As List(Of Tok), IsOut As Boolean))
    Public Body As List(Of Stmt)
    Public Names As New Dictionary(Of String, String)
End Class

Public Class Session
    Public Shared PgConnString As String
    Public Shared CatalogVersion As Integer = 1
    Private Shared ReadOnly CatLock As New Object
    Private Shared CatLoaded As Integer = 0
    Private Shared DeclNames As New Dictionary(Of String, String)
    Private Shared ColTypes As New Dictionary(Of String, String)
    Private Shared TableColTypes As New Dictionary(Of String, String)
    Private ReadOnly Procs As New Dictionary(Of String, (Integer, ProcDef))

    Public Pg As NpgsqlConnection
    Public Chan As TdsChannel
    Public TranCount As Integer
    Public FmtOnly As Boolean
    Private _fmtTx As String
    Public RowCount As Long
    Public LastError As String = ""
    Public OnLoadError As Action(Of String)
    Private _tvSeq As Integer
    Private ReadOnly _identityInsert As New HashSet(Of String)

    Public Sub New(ch As TdsChannel)
        Chan = ch
        Pg = New NpgsqlConnection(PgConnString)
        Pg.Open()
    End Sub

    ' ===== PostgreSQL helpers ===================================================================
    Public Sub RunRaw(sql As String)
        Using c As New NpgsqlCommand(sql, Pg)
            c.CommandTimeout = 0
            c.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Scalar(sql As String) As Object
        Using c As New NpgsqlCommand(sql, Pg)
            c.CommandTimeout = 0
            Return c.ExecuteScalar()
        End Using
    End Function

    Private Sub LoadCatalog()
        SyncLock CatLock
            If CatLoaded = CatalogVersion Then Return
            Dim dn As New Dictionary(Of String, String), ct As New Dictionary(Of String, String)
            Dim tct As New Dictionary(Of String, String)
            Using c As New NpgsqlCommand("SELECT col, declname, typ, tbl FROM __tsql_columns ORDER BY tbl", Pg)
                Using r = c.ExecuteReader()
                    While r.Read()
                        Dim k = r.GetString(0)
                        If Not dn.ContainsKey(k) Then dn(k) = r.GetString(1)
                        Dim ty = If(r.IsDBNull(2), "", r.GetString(2))
                        If ty = "bit" OrElse ty = "tinyint" Then ct(k) = ty
                        tct(r.GetString(3) & "." & k) = ty
                    End While
                End Using
            End Using
            DeclNames = dn : ColTypes = ct : TableColTypes = tct : CatLoaded = CatalogVersion
            Translate.ColumnType = Function(tb, co)
                                       Dim ty As String = Nothing
                                       TableColTypes.TryGetValue(Ident(tb).Trim(""""c) & "." & co.ToLowerInvariant(), ty)
                                       Return ty
                                   End Function
        End SyncLock
    End Sub

    Private Shared Sub CatalogChanged()
        Threading.Interlocked.Increment(CatalogVersion)
    End Sub

    ' ===== TDS requests ==========================================================================
    Public Sub OnReset(skipTran As Boolean)
        If TranCount > 0 AndAlso Not skipTran Then
            Try : RunRaw("ROLLBACK") : Catch : End Try
            TranCount = 0
        End If
        If TranCount = 0 Then Try : RunRaw("DISCARD TEMP") : Catch : End Try
        FmtOnly = False
        Chan.EnvChangeBytes(18, New Byte() {}, New Byte() {})
    End Sub

    Public Sub SqlBatch(text As String)
        Dim ctx As New Ctx
        Chan.Done(&HFD, If(RunBatch(text, ctx), 0, TdsChannel.DONE_ERROR), 0, 0)
    End Sub

    ''' <summary>Parses and runs a batch; errors are sent as ERROR tokens. Returns False on error.</summary>
    Public Function RunBatch(text As String, ctx As Ctx) As Boolean
        Try
            Dim toks = Tokenize(text)
            For Each tk In toks
                If tk.IsName AndAlso Not ctx.Names.ContainsKey(tk.L) Then ctx.Names(tk.L) = tk.Text
            Next
            Dim i = 0
            RunList(ParseList(toks, i, toks.Count, False, text), ctx)
            Return True
        Catch ex As Exception
            SendError(ex)
            Return False
        Finally
            If FmtOnly Then EndFmt()
        End Try
    End Function

    Public Sub SendError(ex As Exception)
        Dim num = 50000, msg = ex.Message
        Dim pe = TryCast(ex, PostgresException)
        If pe IsNot Nothing Then
            msg = pe.MessageText & If(pe.Detail IsNot Nothing, " (" & pe.Detail & ")", "")
            Select Case pe.SqlState
                Case "23505" : num = 2627 : msg = "Violation of PRIMARY KEY/UNIQUE constraint '" & pe.ConstraintName & "'. Cannot insert duplicate key in object '" & pe.TableName & "'. " & msg
                Case "23502" : num = 515 : msg = "Cannot insert the value NULL into column '" & pe.ColumnName & "', table '" & pe.TableName & "'; column does not allow nulls. " & msg
                Case "23503" : num = 547
                Case "42P01" : num = 208 : msg = "Invalid object name: " & msg
                Case "42703" : num = 207 : msg = "Invalid column name: " & msg
                Case "22012" : num = 8134 : msg = "Divide by zero error encountered."
                Case "42601" : num = 102 : msg = "Incorrect syntax: " & msg
            End Select
        ElseIf TypeOf ex Is TsqlException Then
            num = CType(ex, TsqlException).Number
        End If
        LastError = msg
        If OnLoadError IsNot Nothing Then OnLoadError(msg)
        ' The severity is fixed at 16 for every error in this stub. SQL Server sends the severity
        ' the error was raised with, such as the one given to RAISERROR.
        Chan.ErrorToken(num, 16, msg)
    End Sub

    ''' <summary>RPC request: sp_executesql or a stored procedure call with named/positional parameters.</summary>
    Public Sub Rpc(payload() As Byte)
        Dim r As New TdsReader(payload)
        r.SkipAllHeaders()
        While Not r.AtEnd
            Dim nameLen = r.U16()
            Dim proc As String
            If nameLen = &HFFFF Then
                Dim id = r.U16()
                proc = If(id = 10, "sp_executesql", "sp_procid" & id)
            Else
                proc = r.UStr(nameLen)
            End If
            r.U16() ' option flags
            Dim pars As New List(Of (String, Object, String))
            While Not r.AtEnd
                If r.B(r.Pos) = &H80 OrElse r.B(r.Pos) = &HFF OrElse r.B(r.Pos) = &HFE Then Exit While
                Dim pn = r.BVarChar()
                r.U8() ' status
                Dim ty As String = Nothing
                Dim v = r.ReadTypedValue(ty)
                pars.Add((pn, v, ty))
            End While
            Dim ok = True
            Dim ctx As New Ctx With {.InProc = True}
            Try
                If proc.ToLowerInvariant() = "sp_executesql" Then
                    Dim stmt = CStr(pars(0).Item2)
                    If pars.Count > 1 AndAlso Not TypeOf pars(1).Item2 Is DBNull Then DeclareParams(CStr(pars(1).Item2), ctx)
                    For k = 2 To pars.Count - 1
                        Dim slot As VarSlot = Nothing
                        If Not ctx.Vars.TryGetValue(pars(k).Item1, slot) Then slot = New VarSlot With {.Type = pars(k).Item3} : ctx.Vars(pars(k).Item1) = slot
                        slot.Value = pars(k).Item2
                    Next
                    ok = RunBatch(stmt, ctx)
                Else
                    Dim args As New List(Of (String, Object))
                    For Each p In pars
                        args.Add((If(p.Item1 = "", Nothing, p.Item1), p.Item2))
                    Next
                    Chan.ReturnStatus(CallProc(proc, args, Nothing, ctx))
                End If
            Catch ex As Exception
                SendError(ex) : ok = False
            End Try
            If ok AndAlso proc.ToLowerInvariant() = "sp_executesql" Then Chan.ReturnStatus(0)
            Chan.Done(&HFE, If(ok, 0, TdsChannel.DONE_ERROR) Or If(r.AtEnd, 0, TdsChannel.DONE_MORE), &HE0, 0)
            If Not r.AtEnd Then r.U8()
        End While
    End Sub

    Private Sub DeclareParams(decl As String, ctx As Ctx)
        Dim t = Tokenize(decl)
        For Each rg In SplitTop(t, 0, t.Count)
            If rg.Item2 <= rg.Item1 Then Continue For
            Dim e = rg.Item2
            If t(e - 1).IsW("output", "out") Then e -= 1
            ctx.Vars(t(rg.Item1).Text) = New VarSlot With {.Type = TypeText(t, rg.Item1 + 1, e)}
        Next
    End Sub

    ''' <summary>Transaction manager request (begin / commit / rollback / save).</summary>
    Public Sub TransMgr(payload() As Byte)
        Dim r As New TdsReader(payload)
        r.SkipAllHeaders()
        Dim req = r.U16()
        Try
            Select Case req
                Case 5 : BeginTran()
                Case 7 : CommitTran(True)
                Case 8 : RollbackTran()
                Case 9 : If TranCount > 0 Then RunRaw("SAVEPOINT s_" & r.BVarChar())
            End Select
            Chan.Done(&HFD, 0, 0, 0)
        Catch ex As Exception
            SendError(ex)
            Chan.Done(&HFD, TdsChannel.DONE_ERROR, 0, 0)
        End Try
    End Sub

    Private ReadOnly TxDescriptor() As Byte = {1, 0, 0, 0, 0, 0, 0, 0}

    Private Sub BeginTran()
        If TranCount = 0 Then
            RunRaw("BEGIN")
            Chan.EnvChangeBytes(8, TxDescriptor, New Byte() {})
        End If
        TranCount += 1
    End Sub

    Private Sub CommitTran(all As Boolean)
        If TranCount = 0 Then Throw New TsqlException("The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.", 3902)
        TranCount = If(all, 0, TranCount - 1)
        If TranCount = 0 Then
            RunRaw("COMMIT")
            Chan.EnvChangeBytes(9, New Byte() {}, TxDescriptor)
        End If
    End Sub

    Private Sub RollbackTran()
        If TranCount = 0 Then Throw New TsqlException("The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.", 3903)
        TranCount = 0
        RunRaw("ROLLBACK")
        Chan.EnvChangeBytes(10, New Byte() {}, TxDescriptor)
    End Sub

    Private Sub BeginFmt()
        If FmtOnly Then Return
        FmtOnly = True
        If TranCount > 0 Then RunRaw("SAVEPOINT __fmt") : _fmtTx = "sp" Else RunRaw("BEGIN") : _fmtTx = "tx"
    End Sub

    Private Sub EndFmt()
        If Not FmtOnly Then Return
        FmtOnly = False
        Try
            If _fmtTx = "sp" Then RunRaw("ROLLBACK TO SAVEPOINT __fmt") Else RunRaw("ROLLBACK")
        Catch
        End Try
    End Sub

    ' ===== parser =================================================================================
    Private Function IsStarter(t As List(Of Tok), j As Integer, n As Integer) As Boolean
        If t(j).Kind <> TK.Word OrElse Not Starters.Contains(t(j).L) Then Return False
        Dim w = t(j).L
        If {"open", "close", "deallocate"}.Contains(w) Then Return j + 1 < n AndAlso t(j + 1).IsName AndAlso (j + 2 >= n OrElse Not t(j + 2).IsS(","))
        If w = "fetch" Then Return j + 1 < n AndAlso t(j + 1).IsW("next", "prior", "first", "last", "from")
        If w = "save" Then Return j + 1 < n AndAlso t(j + 1).IsW("tran", "transaction")
        Return True
    End Function

    ''' <summary>End index of a SQL statement starting at i.</summary>
    Private Function ScanSql(t As List(Of Tok), i As Integer, n As Integer) As Integer
        Dim k = t(i).L
        Dim caseDepth = 0, seenSet = False, seenMain = False
        Dim j = i + 1
        While j < n
            Dim x = t(j)
            If x.IsS("(") Then j = Match(t, j, n) + 1 : Continue While
            If x.IsS(";") Then Return j
            If x.Kind = TK.Word Then
                Dim w = x.L
                If w = "values" Then seenMain = True
                If w = "case" Then
                    caseDepth += 1
                ElseIf w = "end" Then
                    If caseDepth = 0 Then Return j
                    caseDepth -= 1
                ElseIf w = "else" Then
                    If caseDepth = 0 Then Return j
                ElseIf IsStarter(t, j, n) Then
                    Dim prev = t(j - 1)
                    Dim belongs = False
                    Select Case w
                        Case "select"
                            belongs = prev.IsW("union", "all", "except", "intersect") OrElse ((k = "insert" OrElse k = "with") AndAlso Not seenMain)
                            seenMain = True
                        Case "insert", "update", "delete"
                            belongs = prev.IsW("then", "on") OrElse (k = "with" AndAlso Not seenMain)
                            seenMain = True
                        Case "set"
                            belongs = (k = "update" AndAlso Not seenSet) OrElse k = "merge" OrElse (k = "with" AndAlso Not seenSet) OrElse k = "alter"
                            seenSet = True
                        Case "with"
                            belongs = True
                        Case "exec", "execute"
                            belongs = k = "insert" AndAlso Not seenMain
                    End Select
                    If Not belongs Then Return j
                End If
            End If
            j += 1
        End While
        Return n
    End Function

    Private Function Slice(t As List(Of Tok), a As Integer, b As Integer) As List(Of Tok)
        Return t.GetRange(a, Math.Max(0, b - a))
    End Function

    Private Function ParseList(t As List(Of Tok), ByRef i As Integer, n As Integer, untilEnd As Boolean, src As String) As List(Of Stmt)
        Dim r As New List(Of Stmt)
        While i < n
            If t(i).IsS(";") Then i += 1 : Continue While
            If untilEnd AndAlso t(i).IsW("end") Then Return r
            r.Add(ParseStmt(t, i, n, src))
        End While
        If untilEnd Then Throw New TsqlException("Incorrect syntax: missing END.", 102)
        Return r
    End Function

    Private Function UntilStarter(t As List(Of Tok), i As Integer, n As Integer) As Integer
        Dim j = i
        While j < n
            If t(j).IsS("(") Then j = Match(t, j, n) + 1 : Continue While
            If t(j).IsS(";") OrElse IsStarter(t, j, n) Then Return j
            j += 1
        End While
        Return n
    End Function

    Private Function ParseStmt(t As List(Of Tok), ByRef i As Integer, n As Integer, src As String) As Stmt
        Dim x = t(i)
        Dim w = If(x.Kind = TK.Word, x.L, "")
        Dim s As New Stmt With {.Src = src}
        Select Case w
            Case "begin"
                If i + 1 < n AndAlso t(i + 1).IsW("tran", "transaction", "distributed") Then
                    s.Kind = "begintran" : i += 2
                    If i < n AndAlso t(i - 1).IsW("distributed") Then i += 1
                    If i < n AndAlso (t(i).Kind = TK.Var OrElse (t(i).IsName AndAlso Not IsStarter(t, i, n))) Then i += 1
                    Return s
                End If
                If i + 1 < n AndAlso t(i + 1).IsW("try") Then
                    s.Kind = "try" : i += 2
                    s.Body = New Stmt With {.Kind = "block", .Items = ParseList(t, i, n, True, src)}
                    i += 2 ' END TRY
                    If i + 1 < n AndAlso t(i).IsW("begin") AndAlso t(i + 1).IsW("catch") Then
                        i += 2
                        s.ElseBody = New Stmt With {.Kind = "block", .Items = ParseList(t, i, n, True, src)}
                        i += 2
                    End If
                    Return s
                End If
                s.Kind = "block" : i += 1
                s.Items = ParseList(t, i, n, True, src)
                i += 1
                Return s
            Case "if", "while"
                s.Kind = w : i += 1
                Dim e = UntilStarter(t, i, n)
                ' a condition may itself start with (SELECT ...) or EXISTS: UntilStarter skips parentheses
                s.T = Slice(t, i, e) : i = e
                s.Body = ParseStmt(t, i, n, src)
                While i < n AndAlso t(i).IsS(";") : i += 1 : End While
                If w = "if" AndAlso i < n AndAlso t(i).IsW("else") Then
                    i += 1
                    s.ElseBody = ParseStmt(t, i, n, src)
                End If
                Return s
            Case "commit", "rollback", "save"
                s.Kind = w : i += 1
                If i < n AndAlso t(i).IsW("tran", "transaction", "work") Then i += 1
                If i < n AndAlso (t(i).Kind = TK.Var OrElse (t(i).IsName AndAlso Not IsStarter(t, i, n) AndAlso Not t(i).IsW("end", "else"))) Then s.T = Slice(t, i, i + 1) : i += 1
                Return s
            Case "break", "continue"
                s.Kind = w : i += 1 : Return s
            Case "return"
                s.Kind = "return" : i += 1
                Dim e = If(i < n AndAlso Not t(i).IsW("end", "else"), UntilStarter(t, i, n), i)
                s.T = Slice(t, i, e) : i = e
                Return s
            Case "create", "alter"
                Dim j = i + 1
                If j + 1 < n AndAlso t(j).IsW("or") Then j += 2
                If j < n AndAlso t(j).IsW("proc", "procedure", "view", "function", "trigger") Then
                    s.Kind = "ddlrest" : s.T = Slice(t, i, n) : i = n : Return s
                End If
        End Select
        Select Case w
            Case "declare", "print", "raiserror", "throw", "exec", "execute", "use", "open", "close", "deallocate", "fetch", "backup", "go"
                s.Kind = w : i += 1
                Dim e = UntilStarter(t, i, n)
                If w = "declare" Then
                    ' DECLARE c CURSOR FOR SELECT ... : the SELECT belongs to the declaration
                    Dim cu = FindTop(t, i, e, "cursor")
                    If cu >= 0 Then
                        Dim f = i
                        While f < n AndAlso Not t(f).IsW("for") : f += 1 : End While
                        e = ScanSql(t, f + 1, n)
                    End If
                End If
                s.T = Slice(t, i, e) : i = e
                Return s
            Case "set"
                i += 1
                If i < n AndAlso t(i).Kind = TK.Var Then
                    s.Kind = "setvar"
                    Dim e = UntilStarter(t, i, n)
                    s.T = Slice(t, i, e) : i = e
                Else
                    s.Kind = "setopt"
                    Dim st = i
                    If i < n AndAlso t(i).IsW("transaction") Then
                        i = UntilStarter(t, i, n)
                    Else
                        While i < n AndAlso Not t(i).IsS(";")
                            If t(i).IsW("on", "off") OrElse t(i).Kind = TK.Num Then i += 1 : Exit While
                            If i > st AndAlso IsStarter(t, i, n) Then Exit While
                            i += 1
                            If i - st >= 2 AndAlso t(st).IsW("dateformat", "language", "datefirst", "deadlock_priority", "lock_timeout") Then Exit While
                        End While
                    End If
                    s.T = Slice(t, st, i)
                End If
                Return s
        End Select
        s.Kind = "sql"
        Dim en = ScanSql(t, i, n)
        s.T = Slice(t, i, en) : i = en
        Return s
    End Function

    ' ===== interpreter ============================================================================
    Private Sub RunList(l As List(Of Stmt), ctx As Ctx)
        For Each s In l
            RunStmt(s, ctx)
            If ctx.Returned OrElse ctx.BreakLoop OrElse ctx.ContinueLoop Then Return
        Next
    End Sub

    Private Sub RunStmt(s As Stmt, ctx As Ctx)
        Select Case s.Kind
            Case "block" : RunList(s.Items, ctx)
            Case "if"
                If EvalCond(s.T, ctx) Then
                    RunStmt(s.Body, ctx)
                ElseIf s.ElseBody IsNot Nothing Then
                    RunStmt(s.ElseBody, ctx)
                End If
            Case "while"
                Dim guard = 0
                While EvalCond(s.T, ctx)
                    RunStmt(s.Body, ctx)
                    ctx.ContinueLoop = False
                    If ctx.BreakLoop Then ctx.BreakLoop = False : Exit While
                    If ctx.Returned Then Exit While
                    guard += 1
                    ' A WHILE loop that runs more than 10,000,000 times ends with an error in this
                    ' stub, while SQL Server puts no such cap on loop iterations.
                    If guard > 10000000 Then Throw New TsqlException("WHILE loop ran too long.")
                End While
            Case "break" : ctx.BreakLoop = True
            Case "continue" : ctx.ContinueLoop = True
            Case "return"
                If s.T.Count > 0 Then ctx.ReturnValue = CInt(ToType(Eval(s.T, ctx), "int"))
                ctx.Returned = True
            Case "try"
                Dim sp = TranCount > 0 AndAlso Not FmtOnly
                _trySeq += 1
                Dim spName = "__try" & _trySeq
                If sp Then RunRaw("SAVEPOINT " & spName)
                Try
                    RunStmt(s.Body, ctx)
                    If sp Then RunRaw("RELEASE SAVEPOINT " & spName)
                Catch ex As Exception
                    If sp AndAlso TranCount > 0 Then Try : RunRaw("ROLLBACK TO SAVEPOINT " & spName) : Catch : End Try
                    Dim pe = TryCast(ex, PostgresException)
                    LastError = If(pe IsNot Nothing, pe.MessageText, ex.Message)
                    Try : Scalar("SELECT set_config('tsql.error_message', " & Lit(LastError) & ", false)") : Catch : End Try
                    If s.ElseBody IsNot Nothing Then RunStmt(s.ElseBody, ctx)
                End Try
            Case "begintran" : BeginTran()
            Case "commit" : CommitTran(False)
            Case "rollback"
                If s.T IsNot Nothing AndAlso TranCount > 0 AndAlso Scalar("SELECT 1") IsNot Nothing AndAlso _savepoints.Contains(s.T(0).L) Then
                    RunRaw("ROLLBACK TO SAVEPOINT s_" & s.T(0).L)
                Else
                    RollbackTran()
                End If
            Case "save"
                ' SAVE TRANSACTION with no open transaction is skipped without a message here. SQL
                ' Server rejects it with an error.
                If s.T IsNot Nothing AndAlso TranCount > 0 Then RunRaw("SAVEPOINT s_" & s.T(0).L) : _savepoints.Add(s.T(0).L)
            Case "declare" : DoDeclare(s.T, ctx)
            Case "setvar" : DoSetVar(s.T, ctx)
            Case "setopt" : DoSetOpt(s.T, ctx)
            ' PRINT, USE and GO do nothing here. SQL Server sends PRINT text to the client as an
            ' informational message, and USE switches the current database.
            Case "print", "use", "go"
            Case "raiserror", "throw"
                Dim a = SplitTop(s.T, 0, s.T.Count)
                Dim first = If(s.T.Count > 0 AndAlso s.T(0).IsS("("), 1, 0)
                Dim msgIdx = If(s.Kind = "throw", 1, 0)
                If s.Kind = "raiserror" Then a = SplitTop(s.T, first, Match(s.T, 0))
                Dim msg = If(a.Count > msgIdx, ValueToString(Eval(Slice(s.T, a(msgIdx).Item1, a(msgIdx).Item2), ctx)), "error")
                ' A RAISERROR whose severity is below 11 returns silently in this stub. SQL Server
                ' still sends its message to the client as an informational message.
                If s.Kind = "raiserror" AndAlso a.Count > 1 AndAlso CInt(Val(s.T(a(1).Item1).Text)) < 11 Then Return
                ' Both RAISERROR and THROW raise number 50000 here. THROW in SQL Server reports
                ' the error number given as its first argument instead.
                Throw New TsqlException(msg, 50000)
            Case "exec", "execute" : DoExec(s.T, ctx)
            Case "open", "close", "deallocate", "fetch" : DoCursor(s.Kind, s.T, ctx)
            Case "backup" : DoBackup(s.T, ctx)
            Case "ddlrest" : DoDdlRest(s.T, s.Src, ctx)
            Case "sql" : ExecSql(s.T, ctx)
        End Select
    End Sub

    Private ReadOnly _savepoints As New HashSet(Of String)
    Private _trySeq As Integer

    ' ---- values -------------------------------------------------------------------------------
    Public Shared Function SqlLit(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
        If TypeOf v Is TableRef Then Return CType(v, TableRef).Name
        If TypeOf v Is String Then Return Lit(CStr(v))
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is DateTime Then Return "'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff") & "'::timestamp"
        If TypeOf v Is TimeSpan Then Return "'" & CType(v, TimeSpan).ToString() & "'::time"
        If TypeOf v Is Byte() Then Return "'\x" & Convert.ToHexString(CType(v, Byte())) & "'::bytea"
        If TypeOf v Is Guid Then Return Lit(v.ToString())
        Dim s = TdsChannel.ToText(v)
        If TypeOf v Is Double OrElse TypeOf v Is Single Then s = s & "::float8"
        If s.StartsWith("-") Then s = "(" & s & ")"
        Return s
    End Function

    Private Shared Function ValueToString(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
        Return TdsChannel.ToText(v)
    End Function

    Public Shared Function ToType(v As Object, ty As String) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull OrElse ty Is Nothing Then Return If(v, DBNull.Value)
        Dim b = ty.ToLowerInvariant()
        Dim p = b.IndexOf("("c)
        Dim baseT = If(p >= 0, b.Substring(0, p), b).Trim()
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Select Case baseT
            Case "int", "integer", "smallint", "tinyint" : Return Convert.ToInt32(If(TypeOf v Is String, Decimal.Parse(CStr(v), inv), v))
            Case "bigint" : Return Convert.ToInt64(If(TypeOf v Is String, Decimal.Parse(CStr(v), inv), v))
            Case "bit" : Return If(TypeOf v Is String, CStr(v) = "1" OrElse CStr(v).ToLowerInvariant() = "true", Convert.ToDecimal(v) <> 0)
            Case "decimal", "numeric", "money", "smallmoney", "dec"
                Dim d = If(TypeOf v Is String, Decimal.Parse(CStr(v), inv), Convert.ToDecimal(v))
                Dim m = Text.RegularExpressions.Regex.Match(b, ",\s*(\d+)")
                ' A decimal or numeric type without a scale keeps every digit here. SQL Server
                ' treats a bare DECIMAL as decimal(18,0) and rounds to whole numbers.
                If m.Success Then d = Math.Round(d, CInt(m.Groups(1).Value), MidpointRounding.AwayFromZero)
                If baseT.Contains("money") Then d = Math.Round(d, 4)
                Return d
            Case "float", "real" : Return Convert.ToDouble(If(TypeOf v Is String, Double.Parse(CStr(v), inv), v))
            Case "datetime", "date", "smalldatetime", "datetime2"
                Dim d = If(TypeOf v Is String, DateTime.Parse(CStr(v), inv), Convert.ToDateTime(v))
                Return If(baseT = "date", d.Date, d)
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname", "uniqueidentifier"
                Dim s = ValueToString(v)
                Dim m = Text.RegularExpressions.Regex.Match(b, "\((\d+)\)")
                ' A character type declared without a length is not truncated here. SQL Server
                ' gives DECLARE @v varchar a length of 1, so only the first character is kept.
                If m.Success AndAlso s.Length > CInt(m.Groups(1).Value) Then s = s.Substring(0, CInt(m.Groups(1).Value))
                Return s
            Case Else : Return v
        End Select
    End Function

    ''' <summary>Copies tokens with variables replaced by literals (table variables by their temp table).</summary>
    Private Function Subst(t As List(Of Tok), ctx As Ctx) As List(Of Tok)
        Dim r As New List(Of Tok)(t.Count)
        For Each k In t
            If k.Kind = TK.Var Then
                Dim l = k.L
                Dim slot As VarSlot = Nothing
                If l.StartsWith("@@") Then
                    Select Case l
                        Case "@@rowcount" : r.Add(New Tok(TK.Raw, RowCount.ToString())) : Continue For
                        Case "@@trancount" : r.Add(New Tok(TK.Raw, TranCount.ToString())) : Continue For
                        ' @@ERROR always reads 0 in this stub. In SQL Server it holds the error
                        ' number of the last statement run.
                        Case "@@error" : r.Add(New Tok(TK.Raw, "0")) : Continue For
                        Case "@@fetch_status" : r.Add(New Tok(TK.Raw, _fetchStatus.ToString())) : Continue For
                    End Select
                ElseIf ctx.Vars.TryGetValue(l, slot) Then
                    r.Add(New Tok(TK.Raw, SqlLit(slot.Value))) : Continue For
                Else
                    Throw New TsqlException("Must declare the scalar variable """ & k.Text & """.", 137)
                End If
            End If
            r.Add(k)
        Next
        Return r
    End Function

    Private Function Eval(t As List(Of Tok), ctx As Ctx) As Object
        If t.Count = 1 Then
            If t(0).Kind = TK.Str Then Return t(0).Text
            If t(0).Kind = TK.Var AndAlso ctx.Vars.ContainsKey(t(0).L) Then Return ctx.Vars(t(0).L).Value
            If t(0).IsW("null") Then Return DBNull.Value
        End If
        Dim s = Subst(t, ctx)
        s.Insert(0, New Tok(TK.Word, "SELECT"))
        Return If(Scalar(Tr(s, 0, s.Count)), DBNull.Value)
    End Function

    Private Function EvalCond(t As List(Of Tok), ctx As Ctx) As Boolean
        Dim s = Subst(t, ctx)
        Return Convert.ToInt32(Scalar("SELECT CASE WHEN " & Tr(s, 0, s.Count) & " THEN 1 ELSE 0 END")) = 1
    End Function

    ' ---- DECLARE / SET ----------------------------------------------------------------------
    Private Sub DoDeclare(t As List(Of Tok), ctx As Ctx)
        If t.Count > 1 AndAlso t(0).IsName AndAlso FindTop(t, 0, t.Count, "cursor") >= 0 Then
            Dim f = FindTop(t, 0, t.Count, "for")
            ctx.CursorSql(t(0).L) = Slice(t, f + 1, t.Count)
            Return
        End If
        For Each rg In SplitTop(t, 0, t.Count)
            Dim a = rg.Item1, b = rg.Item2
            If b <= a Then Continue For
            Dim name = t(a).Text
            Dim k = a + 1
            If k < b AndAlso t(k).IsW("as") Then k += 1
            Dim eq = k
            While eq < b AndAlso Not t(eq).IsS("=")
                If t(eq).IsS("(") Then eq = Match(t, eq, b)
                eq += 1
            End While
            Dim slot As New VarSlot With {.Type = TypeText(t, k, eq)}
            ctx.Vars(name) = slot
            If t(k).IsW("table") Then
                MakeTableVar(slot, ColumnDefs(t, k + 2, Match(t, k + 1, b), New List(Of ColDecl)))
            ElseIf eq = k + 1 AndAlso t(k).IsName Then
                Dim cols = Scalar("SELECT cols FROM __tsql_types WHERE name = " & Lit(t(k).L))
                If cols IsNot Nothing AndAlso Not TypeOf cols Is DBNull Then MakeTableVar(slot, CStr(cols))
            End If
            If eq < b Then slot.Value = ToType(Eval(Slice(t, eq + 1, b), ctx), slot.Type)
        Next
    End Sub

    Private Sub MakeTableVar(slot As VarSlot, cols As String)
        _tvSeq += 1
        Dim nm = "tv_" & _tvSeq
        RunRaw("DROP TABLE IF EXISTS " & nm & "; CREATE TEMP TABLE " & nm & " (" & cols & ")")
        slot.Value = New TableRef With {.Name = nm}
    End Sub

    Private Sub DoSetVar(t As List(Of Tok), ctx As Ctx)
        Dim slot As VarSlot = Nothing
        If Not ctx.Vars.TryGetValue(t(0).L, slot) Then Throw New TsqlException("Must declare the scalar variable """ & t(0).Text & """.", 137)
        Dim op = t(1).Text
        Dim expr = Slice(t, 2, t.Count)
        If op.Length = 2 Then
            expr.Insert(0, New Tok(TK.Sym, op.Substring(0, 1)))
            expr.Insert(0, t(0))
        End If
        slot.Value = ToType(Eval(expr, ctx), slot.Type)
    End Sub

    Private Sub DoSetOpt(t As List(Of Tok), ctx As Ctx)
        If t.Count = 0 Then Return
        Dim on_ = t(t.Count - 1).IsW("on")
        Select Case t(0).L
            Case "nocount" : ctx.NoCount = on_
            Case "fmtonly"
                If on_ Then BeginFmt() Else EndFmt()
            Case "identity_insert"
                Dim tbl = t(t.Count - 2).Text
                If on_ Then _identityInsert.Add(tbl.ToLowerInvariant()) Else ResyncIdentity(tbl) : _identityInsert.Remove(tbl.ToLowerInvariant())
            ' SET ROWCOUNT is accepted and ignored here. SQL Server stops processing a statement
            ' after that many rows.
            Case "rowcount"
        End Select
    End Sub

    ''' <summary>Moves identity sequences past the largest stored value (after explicit inserts).</summary>
    Public Sub ResyncIdentity(Optional table As String = Nothing)
        Dim q = "SELECT tbl, col FROM __tsql_columns WHERE isident" & If(table Is Nothing, "", " AND tbl = " & Lit(Ident(table).Trim(""""c)))
        Dim l As New List(Of (String, String))
        Using c As New NpgsqlCommand(q, Pg)
            Using r = c.ExecuteReader()
                While r.Read() : l.Add((r.GetString(0), r.GetString(1))) : End While
            End Using
        End Using
        For Each x In l
            Dim tq = Ident(x.Item1), cq = Ident(x.Item2)
            RunRaw("SELECT setval(pg_get_serial_sequence(" & Lit(tq) & ", " & Lit(x.Item2) & "), coalesce(max(" & cq & "), 0) + 1, false) FROM " & tq)
        Next
    End Sub

    ' ---- cursors ------------------------------------------------------------------------------
    Private _fetchStatus As Integer = -1

    Private Sub DoCursor(kind As String, t As List(Of Tok), ctx As Ctx)
        Select Case kind
            Case "open"
                Dim nm = t(0).L
                Dim q As New Queue(Of Object())
                Dim s = Subst(ctx.CursorSql(nm), ctx)
                Using c As New NpgsqlCommand(TrStatement(s), Pg)
                    Using r = c.ExecuteReader()
                        While r.Read()
                            Dim vals(r.FieldCount - 1) As Object
                            r.GetValues(vals)
                            q.Enqueue(vals)
                        End While
                    End Using
                End Using
                ctx.Cursors(nm) = q
            Case "close", "deallocate"
                ctx.Cursors.Remove(t(0).L)
            Case "fetch"
                Dim i = 0
                ' FETCH PRIOR, FIRST and LAST all take the next queued row, as FETCH NEXT does.
                ' SQL Server moves backward or to either end of a scroll cursor.
                If t(i).IsW("next", "prior", "first", "last") Then i += 1
                If t(i).IsW("from") Then i += 1
                Dim nm = t(i).L
                Dim into = FindTop(t, i, t.Count, "into")
                Dim q = ctx.Cursors(nm)
                If q.Count = 0 Then _fetchStatus = -1 : Return
                Dim row = q.Dequeue()
                _fetchStatus = 0
                Dim k = 0
                For Each rg In SplitTop(t, into + 1, t.Count)
                    Dim slot = ctx.Vars(t(rg.Item1).L)
                    slot.Value = ToType(row(k), slot.Type) : k += 1
                Next
        End Select
    End Sub

    ' ---- EXEC ---------------------------------------------------------------------------------
    Private Sub DoExec(t As List(Of Tok), ctx As Ctx)
        Dim i = 0
        Dim rcVar As String = Nothing
        If t.Count > 2 AndAlso t(0).Kind = TK.Var AndAlso t(1).IsS("=") Then rcVar = t(0).L : i = 2
        If t(i).IsS("(") Then
            ' EXEC ('dynamic sql')
            Dim e = Match(t, i)
            Dim sql = ValueToString(Eval(Slice(t, i + 1, e), ctx))
            Dim c2 As New Ctx With {.InProc = True, .NoCount = ctx.NoCount}
            If Not RunBatch(sql, c2) Then Throw New TsqlException(LastError)
            Return
        End If
        While i + 2 < t.Count AndAlso t(i + 1).IsS(".") : i += 2 : End While
        Dim name = t(i).Text
        If t(i).Kind = TK.Var Then name = ValueToString(ctx.Vars(t(i).L).Value)
        i += 1
        Dim args As New List(Of (String, Object))
        Dim outs As New Dictionary(Of String, String)
        Dim pos = 0
        For Each rg In SplitTop(t, i, t.Count)
            Dim a = rg.Item1, b = rg.Item2
            If b <= a Then Continue For
            Dim pn As String = Nothing
            If b - a > 2 AndAlso t(a).Kind = TK.Var AndAlso t(a + 1).IsS("=") Then pn = t(a).Text : a += 2
            If b - 1 > a AndAlso t(b - 1).IsW("output", "out") Then
                b -= 1
                outs(If(pn, "#" & pos).ToLowerInvariant()) = t(a).L
            End If
            Dim v As Object
            If b - a = 1 AndAlso t(a).Kind = TK.Word AndAlso Not t(a).IsW("null") Then
                v = If(t(a).IsW("default"), Nothing, t(a).Text)
            Else
                v = Eval(Slice(t, a, b), ctx)
            End If
            If v IsNot Nothing Then args.Add((pn, v)) Else args.Add((pn, "\default"))
            pos += 1
        Next
        Dim outVals As New Dictionary(Of String, Object)
        Dim rv As Integer
        If name.ToLowerInvariant() = "sp_executesql" Then
            Dim c2 As New Ctx With {.InProc = True, .NoCount = ctx.NoCount}
            If args.Count > 1 Then DeclareParams(ValueToString(args(1).Item2), c2)
            For k = 2 To args.Count - 1
                Dim slot As VarSlot = Nothing
                If args(k).Item1 IsNot Nothing AndAlso c2.Vars.TryGetValue(args(k).Item1, slot) Then slot.Value = ToType(args(k).Item2, slot.Type)
            Next
            If Not RunBatch(ValueToString(args(0).Item2), c2) Then Throw New TsqlException(LastError)
        Else
            rv = CallProc(name, args, outVals, ctx)
        End If
        For Each o In outs
            Dim key = o.Key
            If key.StartsWith("#") Then key = "#" & key.Substring(1)
            If outVals.ContainsKey(key) Then ctx.Vars(o.Value).Value = ToType(outVals(key), ctx.Vars(o.Value).Type)
        Next
        If rcVar IsNot Nothing Then ctx.Vars(rcVar).Value = rv
        If Not ctx.InProc Then
            Chan.ReturnStatus(rv)
            Chan.Done(&HFE, TdsChannel.DONE_MORE, &HE0, 0)
        End If
    End Sub

    Private Function GetProc(name As String) As ProcDef
        Dim key = name.ToLowerInvariant()
        Dim hit As (Integer, ProcDef) = Nothing
        If Procs.TryGetValue(key, hit) AndAlso hit.Item1 = CatalogVersion Then Return hit.Item2
        Dim pText As String = Nothing, bText As String = Nothing
        Using c As New NpgsqlCommand("SELECT params, body FROM __tsql_procs WHERE name = " & Lit(key), Pg)
            Using r = c.ExecuteReader()
                If r.Read() Then pText = r.GetString(0) : bText = r.GetString(1)
            End Using
        End Using
        If bText Is Nothing Then Throw New TsqlException("Could not find stored procedure '" & name & "'.", 2812)
        Dim pd As New ProcDef
        Dim pt = Tokenize(pText)
        For Each rg In SplitTop(pt, 0, pt.Count)
            Dim a = rg.Item1, b = rg.Item2
            If b <= a OrElse pt(a).Kind <> TK.Var Then Continue For
            Dim isOut = False
            While b - 1 > a AndAlso pt(b - 1).IsW("output", "out", "readonly")
                If Not pt(b - 1).IsW("readonly") Then isOut = True
                b -= 1
            End While
            Dim eq = a + 1
            While eq < b AndAlso Not pt(eq).IsS("=") : eq += 1 : End While
            Dim ts = a + 1
            If ts < eq AndAlso pt(ts).IsW("as") Then ts += 1
            pd.Params.Add((pt(a).Text, TypeText(pt, ts, eq), If(eq < b, Slice(pt, eq + 1, b), Nothing), isOut))
        Next
        Dim bt = Tokenize(bText)
        For Each tk In bt
            If tk.IsName AndAlso Not pd.Names.ContainsKey(tk.L) Then pd.Names(tk.L) = tk.Text
        Next
        Dim i = 0
        pd.Body = ParseList(bt, i, bt.Count, False, bText)
        Procs(key) = (CatalogVersion, pd)
        Return pd
    End Function

    ''' <summary>Runs a stored procedure; args are (name or Nothing, value). Returns the RETURN value.</summary>
    Public Function CallProc(name As String, args As List(Of (String, Object)), outVals As Dictionary(Of String, Object), caller As Ctx) As Integer
        Dim pd = GetProc(name)
        Dim ctx As New Ctx With {.InProc = True, .NoCount = caller.NoCount}
        For Each kv In pd.Names : ctx.Names(kv.Key) = kv.Value : Next
        Dim given As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For k = 0 To args.Count - 1
            Dim pn = args(k).Item1
            If pn Is Nothing Then
                If k >= pd.Params.Count Then Throw New TsqlException("Procedure or function " & name & " has too many arguments specified.", 8144)
                pn = pd.Params(k).Name
            End If
            ' A named argument that matches no parameter of the procedure is dropped without
            ' notice. SQL Server fails such a call with error 8145.
            If Not (TypeOf args(k).Item2 Is String AndAlso CStr(args(k).Item2) = "\default") Then given(pn) = args(k).Item2
        Next
        For Each p In pd.Params
            Dim slot As New VarSlot With {.Type = p.Type}
            If given.ContainsKey(p.Name) Then
                Dim v = given(p.Name)
                slot.Value = If(TypeOf v Is TableRef, v, ToType(v, p.Type))
            ElseIf p.Def IsNot Nothing Then
                slot.Value = ToType(Eval(p.Def, ctx), p.Type)
            ElseIf Not p.IsOut Then
                Throw New TsqlException("Procedure or function '" & name & "' expects parameter '" & p.Name & "', which was not supplied.", 201)
            End If
            ctx.Vars(p.Name) = slot
        Next
        RunList(pd.Body, ctx)
        If outVals IsNot Nothing Then
            For k = 0 To pd.Params.Count - 1
                Dim p = pd.Params(k)
                If p.IsOut Then outVals(p.Name.ToLowerInvariant()) = ctx.Vars(p.Name).Value : outVals("#" & k) = ctx.Vars(p.Name).Value
            Next
        End If
        Return ctx.ReturnValue
    End Function

    ' ---- BACKUP -------------------------------------------------------------------------------
    Private Sub DoBackup(t As List(Of Tok), ctx As Ctx)
        Dim d = FindTop(t, 0, t.Count, "disk")
        If d < 0 Then Throw New TsqlException("BACKUP: only BACKUP DATABASE ... TO DISK = 'file' is supported.", 3201)
        Dim path = ValueToString(Eval(Slice(t, d + 2, If(FindTop(t, d, t.Count, "with") < 0, t.Count, FindTop(t, d, t.Count, "with"))), ctx))
        Dim dir = IO.Path.GetDirectoryName(IO.Path.GetFullPath(path))
        If Not IO.Directory.Exists(dir) Then Throw New TsqlException("Cannot open backup device '" & path & "'. Operating system error 3(The system cannot find the path specified.).", 3201)
        Dim b As New NpgsqlConnectionStringBuilder(PgConnString)
        Dim bin = IO.Directory.GetDirectories("/usr/lib/postgresql").OrderBy(Function(x) x).LastOrDefault()
        Dim exe = If(bin Is Nothing, "pg_dump", IO.Path.Combine(bin, "bin", "pg_dump"))
        Dim psi As New Diagnostics.ProcessStartInfo(exe) With {.RedirectStandardError = True, .UseShellExecute = False}
        ' BACKUP writes a pg_dump custom-format archive to the given path, not a SQL Server backup
        ' file. No WITH option reaches pg_dump.
        For Each a In {"-h", b.Host, "-p", b.Port.ToString(), "-U", b.Username, "-F", "c", "-f", path, b.Database}
            psi.ArgumentList.Add(a)
        Next
        Using p = Diagnostics.Process.Start(psi)
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New TsqlException("BACKUP DATABASE is terminating abnormally. " & err, 3013)
        End Using
        If Not ctx.InProc Then Chan.Done(&HFD, TdsChannel.DONE_MORE, 0, 0)
    End Sub

    ' ---- DDL ----------------------------------------------------------------------------------
    Private Sub DoDdlRest(t As List(Of Tok), src As String, ctx As Ctx)
        Dim j = 1
        Dim isAlter = t(0).IsW("alter")
        If t(j).IsW("or") Then j += 2 : isAlter = True
        Dim kind = t(j).L
        Dim n = j + 1
        While n + 2 < t.Count AndAlso t(n + 1).IsS(".") : n += 2 : End While
        Dim name = t(n).Text
        Dim asAt = FindTop(t, n + 1, t.Count, "as")
        Select Case kind
            Case "proc", "procedure"
                Dim pStart = If(n + 1 < t.Count, t(n + 1).Pos, src.Length)
                Dim pText = If(asAt < 0, "", src.Substring(pStart, t(asAt).Pos - pStart))
                Dim bText = src.Substring(t(asAt).Pos + 2)
                Dim pt = pText.Trim()
                If pt.StartsWith("(") AndAlso pt.EndsWith(")") Then pt = pt.Substring(1, pt.Length - 2)
                Dim wi = Text.RegularExpressions.Regex.Match(pt, "\bWITH\s+(RECOMPILE|ENCRYPTION|EXECUTE\s+AS\s+\w+)\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)
                If wi.Success Then pt = pt.Substring(0, wi.Index)
                If Not isAlter AndAlso Scalar("SELECT 1 FROM __tsql_procs WHERE name = " & Lit(name.ToLowerInvariant())) IsNot Nothing Then
                    Throw New TsqlException("There is already an object named '" & name & "' in the database.", 2714)
                End If
                RunRaw("INSERT INTO __tsql_procs (name, params, body) VALUES (" & Lit(name.ToLowerInvariant()) & ", " & Lit(pt) & ", " & Lit(bText) & ") ON CONFLICT (name) DO UPDATE SET params = excluded.params, body = excluded.body")
                CatalogChanged()
            Case "view"
                Dim sel = Slice(t, asAt + 1, t.Count)
                While sel.Count > 0 AndAlso sel(sel.Count - 1).IsS(";") : sel.RemoveAt(sel.Count - 1) : End While
                Dim pg = TrStatement(sel)
                If isAlter Then RunRaw("DROP VIEW IF EXISTS " & Ident(name))
                RunRaw("CREATE VIEW " & Ident(name) & " AS " & pg)
                RegisterViewNames(name, ctx)
            Case Else
                ' CREATE FUNCTION and CREATE TRIGGER fail here with error 50000, while SQL Server
                ' supports both.
                Throw New TsqlException("CREATE " & kind.ToUpperInvariant() & " is not supported by this server.", 50000)
        End Select
    End Sub

    Private Sub RegisterViewNames(view As String, ctx As Ctx)
        Dim v = Ident(view).Trim(""""c)
        Dim cols As New List(Of String)
        Using c As New NpgsqlCommand("SELECT attname FROM pg_attribute WHERE attrelid = " & Lit(Ident(view)) & "::regclass AND attnum > 0", Pg)
            Using r = c.ExecuteReader()
                While r.Read() : cols.Add(r.GetString(0)) : End While
            End Using
        End Using
        RunRaw("DELETE FROM __tsql_columns WHERE tbl = " & Lit(v))
        For Each col In cols
            Dim decl As String = Nothing
            If Not ctx.Names.TryGetValue(col, decl) Then decl = col
            RunRaw("INSERT INTO __tsql_columns (tbl, col, declname, typ) VALUES (" & Lit(v) & ", " & Lit(col) & ", " & Lit(decl) & ", '') ON CONFLICT DO NOTHING")
        Next
        CatalogChanged()
    End Sub

    Private Sub RegisterColumns(table As String, cols As List(Of ColDecl), replace As Boolean)
        Dim tl = Ident(table).Trim(""""c)
        If table.StartsWith("#") Then Return
        Dim sb As New StringBuilder
        If replace Then sb.Append("DELETE FROM __tsql_columns WHERE tbl = " & Lit(tl) & ";")
        For Each c In cols
            sb.Append("INSERT INTO __tsql_columns (tbl, col, declname, typ, isident) VALUES (" & Lit(tl) & ", " & Lit(c.Name.ToLowerInvariant()) & ", " & Lit(c.Name) & ", " & Lit(c.TsqlType) & ", " & If(c.Identity, "true", "false") & ") ON CONFLICT (tbl, col) DO UPDATE SET declname = excluded.declname, typ = excluded.typ, isident = excluded.isident;")
        Next
        If sb.Length > 0 Then RunRaw(sb.ToString())
        CatalogChanged()
    End Sub

    ''' <summary>Statements handled before translation: DDL, SELECT @v = ..., then plain DML/SELECT.</summary>
    Private Sub ExecSql(t0 As List(Of Tok), ctx As Ctx)
        If t0.Count = 0 Then Return
        Dim f = t0(0).L
        LoadCatalog()
        If f = "select" AndAlso TryAssignSelect(t0, ctx) Then Return
        Dim t = Subst(t0, ctx)
        Dim pg As String
        Select Case f
            Case "create"
                Dim k = 1
                While k < t.Count AndAlso t(k).IsW("unique", "clustered", "nonclustered") : k += 1 : End While
                Select Case t(k).L
                    Case "table"
                        Dim cols As New List(Of ColDecl)
                        Dim tn As String = Nothing
                        pg = TrCreateTable(t, tn, cols)
                        RunPg(pg, ctx, 0, True)
                        RegisterColumns(tn, cols, True)
                        Return
                    Case "index" : pg = TrCreateIndex(t)
                    Case "type"
                        Dim tn = t(2).Text
                        Dim p = FindTop(t, 3, t.Count, "table") + 1
                        Dim defs = ColumnDefs(t, p + 1, Match(t, p), New List(Of ColDecl))
                        RunRaw("INSERT INTO __tsql_types (name, cols) VALUES (" & Lit(tn.ToLowerInvariant()) & ", " & Lit(defs) & ") ON CONFLICT (name) DO UPDATE SET cols = excluded.cols")
                        Return
                    ' CREATE DATABASE, SCHEMA, LOGIN, USER, ROLE and STATISTICS return without
                    ' doing anything. SQL Server creates the object.
                    Case "database", "schema", "login", "user", "role", "statistics" : Return
                    Case Else : pg = Tr(t, 0, t.Count)
                End Select
            Case "alter"
                If t(1).IsW("table") Then
                    AlterTable(t, ctx) : Return
                End If
                ' ALTER DATABASE, LOGIN, USER, ROLE and INDEX are accepted and have no effect
                ' here.
                If t(1).IsW("database", "login", "user", "role", "index") Then Return
                pg = Tr(t, 0, t.Count)
            Case "drop"
                Dim what = t(1).L
                Dim ie = If(t.Count > 3 AndAlso t(2).IsW("if") AndAlso t(3).IsW("exists"), 4, 2)
                Select Case what
                    Case "proc", "procedure"
                        For Each rg In SplitTop(t, ie, t.Count)
                            Dim nm = t(rg.Item2 - 1).L
                            Dim c = Scalar("WITH d AS (DELETE FROM __tsql_procs WHERE name = " & Lit(nm) & " RETURNING 1) SELECT count(*) FROM d")
                            If Convert.ToInt32(c) = 0 AndAlso ie = 2 Then Throw New TsqlException("Cannot drop the procedure '" & nm & "', because it does not exist or you do not have permission.", 3701)
                        Next
                        CatalogChanged() : Return
                    Case "type"
                        RunRaw("DELETE FROM __tsql_types WHERE name = " & Lit(t(t.Count - 1).L)) : Return
                    ' DROP INDEX, STATISTICS, DATABASE, LOGIN, USER, FUNCTION, TRIGGER and SCHEMA
                    ' return without dropping anything or checking that the object exists. SQL
                    ' Server drops the object or reports that it is missing.
                    Case "index", "statistics", "database", "login", "user", "function", "trigger", "schema" : Return
                    Case "table", "view"
                        pg = Tr(t, 0, t.Count)
                        RunPg(pg, ctx, 0, True)
                        For Each rg In SplitTop(t, ie, t.Count)
                            RunRaw("DELETE FROM __tsql_columns WHERE tbl = " & Lit(Ident(t(rg.Item2 - 1).Text).Trim(""""c)))
                        Next
                        CatalogChanged() : Return
                    Case Else : pg = Tr(t, 0, t.Count)
                End Select
            Case "truncate"
                pg = Tr(t, 0, t.Count) & " RESTART IDENTITY"
            Case "with", "select"
                pg = TrStatement(t)
                Dim isInto = FindTop(t, 0, t.Count, "into") >= 0
                RunPg(pg, ctx, If(isInto, 0, &HC1), isInto, schemaOnly:=FmtOnly AndAlso Not isInto AndAlso f = "select")
                Return
            Case "insert", "update", "delete", "merge"
                pg = TrStatement(t)
                RunPg(pg, ctx, If(f = "insert", &HC3, If(f = "delete", &HC4, &HC5)), False)
                Return
            Case Else
                pg = TrStatement(t)
        End Select
        RunPg(pg, ctx, 0, True)
    End Sub

    Private Sub AlterTable(t As List(Of Tok), ctx As Ctx)
        Dim n = 2
        While n + 2 < t.Count AndAlso t(n + 1).IsS(".") : n += 2 : End While
        Dim tbl = t(n).Text
        Dim a = n + 1
        Dim act = t(a).L
        If act = "add" AndAlso a + 1 < t.Count AndAlso Not t(a + 1).IsW("constraint", "primary", "unique", "foreign", "check") Then
            Dim cols As New List(Of ColDecl)
            If t(a + 1).IsW("column") Then a += 1
            Dim defs = ColumnDefs(t, a + 1, t.Count, cols)
            RunPg("ALTER TABLE " & Ident(tbl) & " " & String.Join(", ", defs.Split(", ").Select(Function(x) "ADD COLUMN " & x)), ctx, 0, True)
            RegisterColumns(tbl, cols, False)
            Return
        End If
        If act = "add" AndAlso t(a + 1).IsW("constraint") AndAlso FindTop(t, a, t.Count, "default") >= 0 AndAlso FindTop(t, a, t.Count, "for") >= 0 Then
            Dim d = FindTop(t, a, t.Count, "default"), fo = FindTop(t, a, t.Count, "for")
            RunPg("ALTER TABLE " & Ident(tbl) & " ALTER COLUMN " & Ident(t(fo + 1).Text) & " SET DEFAULT " & Tr(t, d + 1, fo), ctx, 0, True)
            Return
        End If
        If act = "alter" AndAlso t(a + 1).IsW("column") Then
            Dim cols As New List(Of ColDecl)
            Dim e = t.Count
            Dim nn = FindTop(t, a + 3, t.Count, "not", "null")
            If nn >= 0 Then e = nn
            Dim col = t(a + 2).Text
            Dim ty = TypeText(t, a + 3, e)
            RunPg("ALTER TABLE " & Ident(tbl) & " ALTER COLUMN " & Ident(col) & " TYPE " & PgType(ty) & " USING " & Ident(col) & "::" & PgType(ty), ctx, 0, True)
            If nn >= 0 Then RunPg("ALTER TABLE " & Ident(tbl) & " ALTER COLUMN " & Ident(col) & If(t(nn).IsW("not"), " SET", " DROP") & " NOT NULL", ctx, 0, True)
            RegisterColumns(tbl, New List(Of ColDecl) From {New ColDecl With {.Name = col, .TsqlType = ty}}, False)
            Return
        End If
        If act = "drop" AndAlso t(a + 1).IsW("column") Then
            RunRaw("DELETE FROM __tsql_columns WHERE tbl = " & Lit(Ident(tbl).Trim(""""c)) & " AND col = " & Lit(t(a + 2).L))
            CatalogChanged()
        End If
        Dim keep As New List(Of Tok)
        For Each k In t
            If Not k.IsW("clustered", "nonclustered") Then keep.Add(k)
        Next
        RunPg(Tr(keep, 0, keep.Count), ctx, 0, True)
    End Sub

    ''' <summary>SELECT @a = x, @b = y FROM ...: runs the query and assigns the last row.</summary>
    Private Function TryAssignSelect(t As List(Of Tok), ctx As Ctx) As Boolean
        Dim i = 1
        If i < t.Count AndAlso t(i).IsW("distinct", "all") Then i += 1
        Dim head As New List(Of Tok) From {t(0)}
        head.AddRange(Slice(t, 1, i))
        If i < t.Count AndAlso t(i).IsW("top") Then
            Dim e = If(t(i + 1).IsS("("), Match(t, i + 1) + 1, i + 2)
            head.AddRange(Slice(t, i, e)) : i = e
        End If
        If Not (i + 1 < t.Count AndAlso t(i).Kind = TK.Var AndAlso t(i + 1).IsS("=")) Then Return False
        Dim endList = i
        While endList < t.Count
            If t(endList).IsS("(") Then endList = Match(t, endList) + 1 : Continue While
            If t(endList).IsW("from", "where", "group", "order", "having", "union") Then Exit While
            endList += 1
        End While
        Dim targets As New List(Of String)
        Dim q As New List(Of Tok)(head)
        Dim first = True
        For Each rg In SplitTop(t, i, endList)
            targets.Add(t(rg.Item1).L)
            If Not first Then q.Add(New Tok(TK.Sym, ","))
            q.AddRange(Slice(t, rg.Item1 + 2, rg.Item2))
            first = False
        Next
        q.AddRange(Slice(t, endList, t.Count))
        Dim s = Subst(q, ctx)
        Dim last As Object() = Nothing
        Dim cnt = 0L
        Using c As New NpgsqlCommand(TrStatement(s), Pg)
            c.CommandTimeout = 0
            Using r = c.ExecuteReader()
                While r.Read()
                    Dim vals(r.FieldCount - 1) As Object
                    r.GetValues(vals)
                    last = vals : cnt += 1
                End While
            End Using
        End Using
        RowCount = cnt
        If last IsNot Nothing Then
            For k = 0 To targets.Count - 1
                Dim slot As VarSlot = Nothing
                If Not ctx.Vars.TryGetValue(targets(k), slot) Then Throw New TsqlException("Must declare the scalar variable """ & targets(k) & """.", 137)
                slot.Value = ToType(last(k), slot.Type)
            Next
        End If
        Return True
    End Function

    ' ---- running PostgreSQL statements and sending results ------------------------------------------
    ''' <summary>Runs one translated statement; sends its rows (COLMETADATA/ROW) and DONE.</summary>
    Private Sub RunPg(sql As String, ctx As Ctx, curCmd As Integer, noDone As Boolean, Optional schemaOnly As Boolean = False)
        LoadCatalog()
        Dim useSp = TranCount > 0 AndAlso Not FmtOnly
        Using batch As New NpgsqlBatch(Pg)
            batch.Timeout = 0
            If useSp Then batch.BatchCommands.Add(New NpgsqlBatchCommand("SAVEPOINT __st"))
            Dim main As New NpgsqlBatchCommand(sql)
            batch.BatchCommands.Add(main)
            If useSp Then batch.BatchCommands.Add(New NpgsqlBatchCommand("RELEASE SAVEPOINT __st"))
            Dim sent = False
            Try
                Using r = batch.ExecuteReader(If(schemaOnly, Data.CommandBehavior.SchemaOnly, Data.CommandBehavior.Default))
                    Do
                        If r.FieldCount > 0 Then SendRows(r, ctx, schemaOnly) : sent = True
                    Loop While r.NextResult()
                End Using
            Catch ex As PostgresException
                If useSp Then Try : RunRaw("ROLLBACK TO SAVEPOINT __st; RELEASE SAVEPOINT __st") : Catch : End Try
                Throw
            End Try
            If Not sent Then
                RowCount = Math.Max(0, main.RecordsAffected)
                If Not noDone AndAlso Not FmtOnly Then
                    Chan.Done(If(ctx.InProc, &HFF, &HFD), TdsChannel.DONE_MORE Or If(ctx.NoCount, 0, TdsChannel.DONE_COUNT), curCmd, RowCount)
                End If
            End If
        End Using
    End Sub

    Private Sub SendRows(r As NpgsqlDataReader, ctx As Ctx, schemaOnly As Boolean)
        Dim schema = r.GetColumnSchema()
        Dim cols As New List(Of TdsColumn)
        Dim unknownScale As New List(Of Integer)
        For i = 0 To r.FieldCount - 1
            Dim pgName = r.GetName(i)
            Dim c As New TdsColumn
            Dim nm As String = Nothing
            If pgName = "?column?" Then
                nm = ""
            ElseIf Not ctx.Names.TryGetValue(pgName, nm) AndAlso Not DeclNames.TryGetValue(pgName, nm) Then
                nm = pgName
            End If
            c.Name = nm
            Dim ty = r.GetDataTypeName(i).ToLowerInvariant()
            Dim p = ty.IndexOf("("c)
            Dim baseT = If(p >= 0, ty.Substring(0, p), ty)
            Dim sc = schema(i)
            Dim decl As String = Nothing
            ColTypes.TryGetValue(pgName, decl)
            Select Case baseT
                Case "smallint"
                    If decl = "bit" Then
                        c.Kind = "bit"
                    Else
                        c.Kind = "int" : c.Size = If(decl = "tinyint", 1, 2)
                    End If
                Case "integer", "oid" : c.Kind = "int" : c.Size = 4
                Case "bigint" : c.Kind = "int" : c.Size = 8
                Case "boolean" : c.Kind = "bit"
                Case "numeric"
                    c.Kind = "decimal"
                    If sc.NumericScale.HasValue AndAlso sc.NumericPrecision.HasValue AndAlso sc.NumericPrecision.Value > 0 Then
                        c.Precision = sc.NumericPrecision.Value : c.Scale = sc.NumericScale.Value
                    Else
                        c.Precision = 38 : c.Scale = If(schemaOnly, 4, 0) : unknownScale.Add(i)
                    End If
                Case "double precision", "real" : c.Kind = "float"
                Case "date", "interval" : c.Kind = "datetime"
                Case "bytea" : c.Kind = "varbinary"
                Case Else
                    If baseT.StartsWith("timestamp") Then
                        c.Kind = "datetime"
                    ElseIf baseT.StartsWith("time") Then
                        c.Kind = "time"
                    Else
                        c.Kind = "nvarchar"
                        c.Size = If(sc.ColumnSize.HasValue AndAlso sc.ColumnSize.Value > 0 AndAlso sc.ColumnSize.Value <= 4000 AndAlso (baseT.StartsWith("character") OrElse baseT = "bpchar"), sc.ColumnSize.Value, -1)
                    End If
            End Select
            cols.Add(c)
        Next
        Dim rows As New List(Of Object())
        If Not schemaOnly Then
            While r.Read()
                Dim vals(r.FieldCount - 1) As Object
                For i = 0 To r.FieldCount - 1
                    Try
                        vals(i) = r.GetValue(i)
                    Catch
                        Try : vals(i) = r.GetFieldValue(Of String)(i) : Catch : vals(i) = DBNull.Value : End Try
                    End Try
                Next
                rows.Add(vals)
            End While
            For Each i In unknownScale
                Dim mx = 0
                For Each row In rows
                    If TypeOf row(i) Is Decimal Then mx = Math.Max(mx, (Decimal.GetBits(CDec(row(i)))(3) >> 16) And &HFF)
                Next
                cols(i).Scale = Math.Min(mx, 18)
            Next
        End If
        RowCount = rows.Count
        If FmtOnly Then rows.Clear()
        Chan.ColMetadata(cols)
        For Each row In rows
            Chan.Row(cols, row)
        Next
        Chan.Done(If(ctx.InProc, &HFF, &HFD), TdsChannel.DONE_MORE Or If(ctx.NoCount OrElse FmtOnly, 0, TdsChannel.DONE_COUNT), &HC1, rows.Count)
    End Sub
End Class
