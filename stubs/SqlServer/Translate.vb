' Stands in for: SQL Server's T-SQL language front end. Splits T-SQL text into tokens and rewrites the
' dialect that the program sends (TOP, [names], N'..', CONVERT/CAST types, ISNULL, IIF, DATEADD/DATEDIFF,
' UPDATE/DELETE ... FROM joins, #temp tables, WITH (NOLOCK), dbo., CREATE TABLE types, ...) into PostgreSQL.
Imports System.Text
Imports System.Text.RegularExpressions

Public Enum TK
    Word
    QId
    Str
    Num
    Var
    Sym
    Raw
End Enum

Public Class Tok
    Public Kind As TK
    Public Text As String
    Public Pos As Integer
    Public Sub New(k As TK, s As String, Optional p As Integer = 0)
        Kind = k : Text = s : Pos = p
    End Sub
    Public ReadOnly Property L As String
        Get
            Return Text.ToLowerInvariant()
        End Get
    End Property
    Public Function IsW(ParamArray ws() As String) As Boolean
        If Kind <> TK.Word Then Return False
        Dim l = Me.L
        For Each w In ws
            If l = w Then Return True
        Next
        Return False
    End Function
    Public Function IsS(s As String) As Boolean
        Return Kind = TK.Sym AndAlso Text = s
    End Function
    Public ReadOnly Property IsName As Boolean
        Get
            Return Kind = TK.Word OrElse Kind = TK.QId
        End Get
    End Property
End Class

Public Module Translate
    ' Words that PostgreSQL reserves but T-SQL lets the program use as bare column names.
    Private ReadOnly PgReserved As New HashSet(Of String)({"limit", "offset", "analyze", "analyse", "window", "returning", "lateral", "only", "array", "do", "placing", "symmetric", "variadic", "verbose", "asymmetric", "collation", "concurrently", "freeze", "ilike", "isnull", "notnull", "similar", "leading", "trailing", "both", "user", "end", "order", "group", "table", "select", "from", "where", "check", "default", "desc", "asc", "to", "column", "constraint", "current_user", "session_user", "primary", "references", "unique", "union", "all", "and", "or", "not", "in", "is", "as", "on", "case", "when", "then", "else", "for", "into", "having", "distinct", "create", "grant", "foreign", "fetch", "false", "true", "null", "initially", "deferrable", "except", "intersect", "cast", "localtime", "localtimestamp", "current_date", "current_time", "current_timestamp", "current_role", "current_catalog", "current_schema", "natural", "join", "inner", "left", "right", "full", "outer", "cross", "using", "over", "tablesample", "some", "any", "authorization", "binary", "like", "between", "overlaps", "with", "value"})

    ' Reserved in PostgreSQL but plain names in T-SQL: always quoted when used as names.
    Private ReadOnly AlwaysQuote As New HashSet(Of String)({"limit", "offset", "window", "returning", "lateral", "only", "array", "do", "placing", "variadic", "verbose", "analyze", "analyse", "freeze", "concurrently", "similar", "isnull", "notnull", "ilike", "symmetric", "asymmetric", "collation", "user", "value", "leading", "trailing", "both", "current_role", "authorization", "binary", "tablesample", "initially", "deferrable", "localtime", "localtimestamp", "current_catalog", "current_schema", "overlaps"})

    Public ReadOnly Starters As New HashSet(Of String)({"select", "insert", "update", "delete", "merge", "declare", "set", "if", "else", "while", "begin", "end", "return", "exec", "execute", "print", "create", "drop", "alter", "truncate", "commit", "rollback", "backup", "raiserror", "throw", "break", "continue", "use", "go", "open", "close", "fetch", "deallocate", "with", "save"})

    ' ---- tokenizer -------------------------------------------------------------------------------
    Public Function Tokenize(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0, n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2)
                i = If(e < 0, n, e + 2)
                Continue While
            End If
            Dim st = i
            ' The N prefix is dropped, so N'..' and '..' become the same token, whereas SQL Server
            ' treats the first as Unicode text and the second as non-Unicode text.
            If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c Then i += 1 : c = "'"c
            If c = "'"c Then
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TK.Str, sb.ToString(), st))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                Dim sb As New StringBuilder
                i += 1
                While i < n
                    If s(i) = close Then
                        If i + 1 < n AndAlso s(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                r.Add(New Tok(TK.QId, sb.ToString(), st))
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                r.Add(New Tok(TK.Raw, "'\x" & s.Substring(st + 2, i - st - 2) & "'::bytea", st))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(s(i + 1)) OrElse s(i + 1) = "-"c OrElse s(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                r.Add(New Tok(TK.Num, s.Substring(st, i - st), st))
            ElseIf c = "@"c OrElse c = "#"c OrElse Char.IsLetter(c) OrElse c = "_"c Then
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "#"c OrElse s(i) = "$"c) : i += 1 : End While
                Dim w = s.Substring(st, i - st)
                r.Add(New Tok(If(c = "@"c, TK.Var, TK.Word), w, st))
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "+=" OrElse two = "-=" OrElse two = "*=" OrElse two = "/=" OrElse two = "::" OrElse two = "!<" OrElse two = "!>" OrElse two = "||" Then
                    r.Add(New Tok(TK.Sym, two, st)) : i += 2
                Else
                    r.Add(New Tok(TK.Sym, c.ToString(), st)) : i += 1
                End If
            End If
        End While
        Return r
    End Function

    ''' <summary>Index of the parenthesis that closes the one at i (or n).</summary>
    Public Function Match(t As List(Of Tok), i As Integer, Optional n As Integer = -1) As Integer
        If n < 0 Then n = t.Count
        Dim d = 0
        For j = i To n - 1
            If t(j).IsS("(") Then d += 1
            If t(j).IsS(")") Then
                d -= 1
                If d = 0 Then Return j
            End If
        Next
        Return n
    End Function

    ''' <summary>Top-level comma separated ranges within [a,b).</summary>
    Public Function SplitTop(t As List(Of Tok), a As Integer, b As Integer, Optional sep As String = ",") As List(Of (Integer, Integer))
        Dim r As New List(Of (Integer, Integer))
        Dim st = a, i = a
        While i < b
            If t(i).IsS("(") Then i = Match(t, i, b) + 1 : Continue While
            If t(i).IsS(sep) Then r.Add((st, i)) : st = i + 1
            i += 1
        End While
        If b > st OrElse r.Count > 0 Then r.Add((st, b))
        Return r
    End Function

    Public Function FindTop(t As List(Of Tok), a As Integer, b As Integer, ParamArray words() As String) As Integer
        Dim i = a
        While i < b
            If t(i).IsS("(") Then i = Match(t, i, b) + 1 : Continue While
            If t(i).IsW(words) Then Return i
            i += 1
        End While
        Return -1
    End Function

    Public Function Lit(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' SQL Server ignores trailing blanks when it compares strings, PostgreSQL's varchar does not: a
    ''' literal that is compared (after a comparison operator, or in an IN list) loses them.
    ''' </summary>
    Private Function Compared(t As List(Of Tok), i As Integer) As Boolean
        If i = 0 OrElse t(i).Text.Trim() = "" Then Return False
        Dim p = t(i - 1)
        ' Only =, <>, != and IN lists trim the literal; after <, >, <= or >= the trailing blanks
        ' stay, although SQL Server ignores them in those comparisons as well.
        If p.Kind = TK.Sym AndAlso (p.Text = "=" OrElse p.Text = "<>" OrElse p.Text = "!=") Then Return True
        If Not (p.IsS("(") OrElse p.IsS(",")) Then Return False
        Dim depth = 0
        For j = i - 1 To 1 Step -1
            If t(j).IsS(")") Then depth += 1
            If t(j).IsS("(") Then
                If depth = 0 Then Return t(j - 1).IsW("in")
                depth -= 1
            End If
        Next
        Return False
    End Function

    ''' <summary>PostgreSQL spelling of an identifier (lower case, quoted where needed).</summary>
    Public Function Ident(name As String) As String
        Dim l = name.ToLowerInvariant()
        If l.StartsWith("#") Then l = "tmp_" & l.TrimStart("#"c)
        If Regex.IsMatch(l, "^[a-z_][a-z0-9_$]*$") AndAlso Not PgReserved.Contains(l) Then Return l
        Return """" & l.Replace("""", """""") & """"
    End Function

    ''' <summary>T-SQL type text (e.g. "nvarchar(50)", "bit", "decimal(18,2)") to a PostgreSQL type.</summary>
    Public Function PgType(tsql As String) As String
        Dim m = Regex.Match(tsql.Trim().ToLowerInvariant(), "^(\w+(?: \w+)?)\s*(?:\((.*)\))?$")
        If Not m.Success Then Return tsql
        Dim b = m.Groups(1).Value, a = m.Groups(2).Value.Replace(" ", "")
        Select Case b
            Case "varchar", "nvarchar", "sysname", "national varchar", "character varying"
                Return If(a = "" OrElse a = "max" OrElse Val(a) > 10485760, If(a = "", "varchar", "text"), "varchar(" & a & ")")
            Case "char", "nchar", "character" : Return If(a = "" OrElse a = "max", "char", "char(" & a & ")")
            Case "text", "ntext", "xml" : Return "text"
            Case "int", "integer" : Return "integer"
            Case "bigint" : Return "bigint"
            ' bit becomes smallint, so a stored 2 or -1 stays as it is, whereas SQL Server turns
            ' any nonzero value into 1 for a bit column.
            Case "smallint", "tinyint", "bit" : Return "smallint"
            Case "decimal", "numeric", "dec" : Return If(a = "", "numeric(18,0)", "numeric(" & a & ")")
            Case "money" : Return "numeric(19,4)"
            Case "smallmoney" : Return "numeric(10,4)"
            Case "float", "double precision" : Return "double precision"
            Case "real" : Return "real"
            ' These all become timestamp with microsecond precision, so values are not rounded to
            ' 1/300 second the way SQL Server's datetime rounds them, nor kept to 100 ns as
            ' datetime2 keeps them.
            Case "datetime", "smalldatetime", "datetime2", "timestamp without" : Return "timestamp"
            Case "datetimeoffset" : Return "timestamptz"
            Case "date" : Return "date"
            Case "time" : Return "time"
            Case "image", "varbinary", "binary", "rowversion", "timestamp" : Return "bytea"
            Case "uniqueidentifier" : Return "uuid"
            Case Else : Return tsql
        End Select
    End Function

    Public Function TypeText(t As List(Of Tok), a As Integer, b As Integer) As String
        Dim sb As New StringBuilder
        For i = a To b - 1
            If t(i).IsS("(") Then sb.Append("(") : Continue For
            If sb.Length > 0 AndAlso t(i).Kind = TK.Word AndAlso Not sb.ToString().EndsWith("(") Then sb.Append(" ")
            sb.Append(t(i).Text.ToLowerInvariant())
        Next
        Return sb.ToString().Replace(" )", ")").Replace("( ", "(")
    End Function

    ' ---- expression / query rewriting -----------------------------------------------------------
    Private ReadOnly ClauseEnd As String() = {"from", "into", "where", "group", "order", "having", "union", "except", "intersect", "option"}

    ''' <summary>Translates tokens [a,b) to PostgreSQL text.</summary>
    Public Function Tr(t As List(Of Tok), a As Integer, b As Integer) As String
        Dim o As New StringBuilder
        Dim limit As String = Nothing
        Dim inSelect = False, itemStart = False
        ' After a UNION, SQL Server lets ORDER BY name a column as alias.column; PostgreSQL wants the bare name.
        Dim sawUnion = False, unionOrder = False
        Dim i = a
        While i < b
            Dim k = t(i)
            Dim nx = If(i + 1 < b, t(i + 1), Nothing)
            Dim startedItem = itemStart
            itemStart = False
            Select Case k.Kind
                Case TK.Sym
                    If k.Text = "(" Then
                        Dim j = Match(t, i, b)
                        ' Locking hints in parentheses are dropped, so none of the locking or
                        ' isolation they ask SQL Server for takes place.
                        If j - i = 2 AndAlso t(i + 1).IsW("nolock", "readuncommitted", "rowlock", "updlock", "holdlock", "tablock", "readpast") Then i = j + 1 : Continue While
                        Emit(o, "(" & Tr(t, i + 1, j) & ")")
                        i = j + 1 : Continue While
                    ElseIf k.Text = ";" Then
                    ElseIf k.Text = "," AndAlso inSelect Then
                        Emit(o, ",") : itemStart = True
                    ElseIf k.Text = "!<" Then
                        Emit(o, ">=")
                    ElseIf k.Text = "!>" Then
                        Emit(o, "<=")
                    Else
                        Emit(o, k.Text)
                    End If
                Case TK.Str
                    Emit(o, Lit(If(Compared(t, i), k.Text.TrimEnd(" "c), k.Text)))
                Case TK.Num, TK.Raw
                    Emit(o, k.Text)
                Case TK.Var
                    Select Case k.L
                        Case "@@identity" : Emit(o, "scope_identity()")
                        ' These globals always read as 0, whereas SQL Server gives the rows
                        ' affected, the last error number, the open transaction count and the last
                        ' fetch status.
                        Case "@@rowcount", "@@error", "@@trancount", "@@fetch_status" : Emit(o, "0")
                        Case "@@spid" : Emit(o, "pg_backend_pid()")
                        Case "@@version" : Emit(o, "version()")
                        ' The server name is a fixed literal, not the name of the server that is
                        ' actually running.
                        Case "@@servername" : Emit(o, "'QUADETO'")
                        Case Else : Throw New TsqlException("Must declare the scalar variable """ & k.Text & """.", 137)
                    End Select
                Case TK.QId
                    If startedItem AndAlso nx IsNot Nothing AndAlso nx.IsS("=") AndAlso inSelect Then
                        i = AliasItem(t, i, b, o) : itemStart = False : Continue While
                    End If
                    If k.L = "dbo" AndAlso nx IsNot Nothing AndAlso nx.IsS(".") Then i += 2 : Continue While
                    Emit(o, Ident(k.Text))
                Case TK.Word
                    Dim w = k.L
                    If w = "union" Then sawUnion = True
                    If w = "order" AndAlso sawUnion AndAlso nx IsNot Nothing AndAlso nx.IsW("by") Then unionOrder = True
                    If unionOrder AndAlso nx IsNot Nothing AndAlso nx.IsS(".") AndAlso i + 2 < b AndAlso t(i + 2).IsName Then i += 2 : Continue While
                    If startedItem AndAlso inSelect AndAlso nx IsNot Nothing AndAlso nx.IsS("=") Then
                        i = AliasItem(t, i, b, o) : Continue While
                    End If
                    If nx IsNot Nothing AndAlso nx.IsS("(") AndAlso Not {"in", "exists", "as", "and", "or", "not", "on", "values", "over", "from", "into", "then", "else", "when", "select", "where", "is", "like", "between", "union", "all", "any", "some", "join", "table", "case", "with", "by", "set", "using", "returns", "default", "check", "key", "identity", "references", "unique", "precision", "cross", "apply"}.Contains(w) Then
                        Dim j = Match(t, i + 1, b)
                        If w = "count" AndAlso Not (j + 1 < b AndAlso t(j + 1).IsW("over")) Then
                            Emit(o, "CAST(" & Func(t, w, i + 2, j) & " AS integer)")
                        Else
                            Emit(o, Func(t, w, i + 2, j))
                        End If
                        i = j + 1 : Continue While
                    End If
                    Select Case w
                        Case "select"
                            Emit(o, "SELECT")
                            i += 1
                            If i < b AndAlso t(i).IsW("distinct", "all") Then Emit(o, t(i).Text) : i += 1
                            If i < b AndAlso t(i).IsW("top") Then
                                i += 1
                                If t(i).IsS("(") Then
                                    Dim j = Match(t, i, b)
                                    limit = Tr(t, i + 1, j) : i = j + 1
                                Else
                                    limit = Tr(t, i, i + 1) : i += 1
                                End If
                                ' With PERCENT the limit is thrown away and every row comes back,
                                ' whereas SQL Server returns only that percentage of the rows.
                                If i < b AndAlso t(i).IsW("percent") Then limit = Nothing : i += 1
                                ' WITH TIES is skipped, so rows that tie with the last row are not
                                ' added as SQL Server would add them.
                                If i + 1 < b AndAlso t(i).IsW("with") AndAlso t(i + 1).IsW("ties") Then i += 2
                            End If
                            inSelect = True : itemStart = True
                            Continue While
                        Case "into"
                            If inSelect AndAlso nx IsNot Nothing AndAlso nx.Text.StartsWith("#") Then
                                Emit(o, "INTO TEMP")
                            Else
                                Emit(o, "INTO")
                            End If
                            inSelect = False
                        Case "dbo"
                            If nx IsNot Nothing AndAlso nx.IsS(".") Then i += 2 : Continue While
                            Emit(o, "dbo")
                        Case "like"
                            ' LIKE always becomes the case-insensitive ILIKE, whereas in SQL
                            ' Server case sensitivity follows the collation in effect.
                            Emit(o, "ILIKE")
                        Case "with"
                            If nx IsNot Nothing AndAlso nx.IsS("(") Then
                                Dim j = Match(t, i + 1, b)
                                If j > i + 2 AndAlso t(i + 2).IsW("nolock", "readuncommitted", "rowlock", "updlock", "holdlock", "tablock", "readpast", "index", "forceseek") Then i = j + 1 : Continue While
                            End If
                            Emit(o, "WITH")
                        Case "collate"
                            ' COLLATE and the collation name after it are dropped, so the
                            ' database's default comparison applies instead of the collation that
                            ' was asked for.
                            i += 2 : Continue While
                        Case "option"
                            ' Query hints in OPTION (...) are discarded.
                            If nx IsNot Nothing AndAlso nx.IsS("(") Then i = Match(t, i + 1, b) + 1 : Continue While
                            Emit(o, "option")
                        Case "current_timestamp"
                            Emit(o, "getdate()")
                        Case "getdate"
                            Emit(o, "getdate")
                        Case Else
                            If inSelect AndAlso ClauseEnd.Contains(w) Then inSelect = False
                            ' three-part names: db.dbo.table / db..table
                            If nx IsNot Nothing AndAlso nx.IsS(".") AndAlso i + 2 < b AndAlso (t(i + 2).IsS(".") OrElse t(i + 2).IsW("dbo")) AndAlso i + 3 < b AndAlso t(i + 3).IsS(".") Then
                                i += 4 : Continue While
                            End If
                            If nx IsNot Nothing AndAlso nx.IsS(".") AndAlso i + 2 < b AndAlso t(i + 2).IsS(".") Then i += 3 : Continue While
                            If w.StartsWith("#") OrElse (PgReserved.Contains(w) AndAlso ((i > a AndAlso t(i - 1).IsS(".")) OrElse (nx IsNot Nothing AndAlso nx.IsS(".")))) Then
                                Emit(o, Ident(k.Text))
                            ElseIf AlwaysQuote.Contains(w) Then
                                Emit(o, Ident(k.Text))
                            Else
                                Emit(o, k.Text)
                            End If
                    End Select
            End Select
            i += 1
        End While
        If limit IsNot Nothing Then Emit(o, "LIMIT " & limit)
        Return o.ToString()
    End Function

    Private Function AliasItem(t As List(Of Tok), i As Integer, b As Integer, o As StringBuilder) As Integer
        Dim e = i + 2
        While e < b
            If t(e).IsS("(") Then e = Match(t, e, b) + 1 : Continue While
            If t(e).IsS(",") OrElse t(e).IsW(ClauseEnd) Then Exit While
            e += 1
        End While
        Emit(o, Tr(t, i + 2, e) & " AS " & Ident(t(i).Text))
        Return e
    End Function

    Private Sub Emit(o As StringBuilder, s As String)
        If o.Length > 0 Then
            Dim last = o(o.Length - 1)
            If Not (last = "."c OrElse last = "("c OrElse s = "." OrElse s = ")" OrElse s = ",") Then o.Append(" "c)
        End If
        o.Append(s)
    End Sub

    Private ReadOnly DateFormats As New Dictionary(Of Integer, String) From {
        {1, "MM/DD/YY"}, {101, "MM/DD/YYYY"}, {2, "YY.MM.DD"}, {102, "YYYY.MM.DD"}, {3, "DD/MM/YY"}, {103, "DD/MM/YYYY"},
        {4, "DD.MM.YY"}, {104, "DD.MM.YYYY"}, {5, "DD-MM-YY"}, {105, "DD-MM-YYYY"}, {6, "DD Mon YY"}, {106, "DD Mon YYYY"},
        {7, "Mon DD, YY"}, {107, "Mon DD, YYYY"}, {8, "HH24:MI:SS"}, {108, "HH24:MI:SS"}, {10, "MM-DD-YY"}, {110, "MM-DD-YYYY"},
        {11, "YY/MM/DD"}, {111, "YYYY/MM/DD"}, {12, "YYMMDD"}, {112, "YYYYMMDD"}, {20, "YYYY-MM-DD HH24:MI:SS"},
        {120, "YYYY-MM-DD HH24:MI:SS"}, {21, "YYYY-MM-DD HH24:MI:SS.MS"}, {121, "YYYY-MM-DD HH24:MI:SS.MS"}, {23, "YYYY-MM-DD"},
        {126, "YYYY-MM-DD""T""HH24:MI:SS.MS"}, {100, "Mon DD YYYY HH12:MIAM"}, {0, "Mon DD YYYY HH12:MIAM"}, {9, "Mon DD YYYY HH12:MI:SS.MSAM"}, {109, "Mon DD YYYY HH12:MI:SS.MSAM"}, {13, "DD Mon YYYY HH24:MI:SS.MS"}, {113, "DD Mon YYYY HH24:MI:SS.MS"}, {14, "HH24:MI:SS.MS"}, {114, "HH24:MI:SS.MS"}}

    ''' <summary>Function call name(args) with args tokens [a,b).</summary>
    Private Function Func(t As List(Of Tok), w As String, a As Integer, b As Integer) As String
        Dim args = SplitTop(t, a, b)
        Dim A_ = Function(k As Integer) Tr(t, args(k).Item1, args(k).Item2)
        Select Case w
            ' ISNULL becomes coalesce, whose result type is worked out from all its arguments,
            ' whereas SQL Server's ISNULL takes the type of its first argument and may cut the
            ' replacement to fit.
            Case "isnull" : Return "coalesce(" & Tr(t, a, b) & ")"
            Case "iif" : Return "(CASE WHEN " & A_(0) & " THEN " & A_(1) & " ELSE " & A_(2) & " END)"
            Case "cast", "try_cast"
                Dim p = -1, i = a
                While i < b
                    If t(i).IsS("(") Then i = Match(t, i, b) + 1 : Continue While
                    If t(i).IsW("as") Then p = i
                    i += 1
                End While
                If p < 0 Then Return "CAST(" & Tr(t, a, b) & ")"
                Return "CAST(" & Tr(t, a, p) & " AS " & PgType(TypeText(t, p + 1, b)) & ")"
            Case "convert", "try_convert"
                Dim ty = TypeText(t, args(0).Item1, args(0).Item2)
                Dim pg = PgType(ty)
                Dim expr = A_(1)
                Dim style = If(args.Count > 2, CInt(Val(t(args(2).Item1).Text)), -1)
                If (pg.StartsWith("varchar") OrElse pg.StartsWith("char") OrElse pg = "text") AndAlso style >= 0 AndAlso DateFormats.ContainsKey(style) Then
                    Dim s = "to_char((" & expr & ")::timestamp, " & Lit(DateFormats(style)) & ")"
                    Dim m = Regex.Match(pg, "\((\d+)\)")
                    Return If(m.Success, "left(" & s & ", " & m.Groups(1).Value & ")", s)
                End If
                If (pg = "date" OrElse pg = "timestamp") AndAlso style >= 0 AndAlso DateFormats.ContainsKey(style) AndAlso t(args(1).Item1).Kind = TK.Str Then
                    Return "to_timestamp(" & expr & ", " & Lit(DateFormats(style)) & ")::" & pg
                End If
                Return "CAST(" & expr & " AS " & pg & ")"
            Case "dateadd", "datediff", "datepart", "datename", "datetrunc"
                Dim part = t(args(0).Item1).Text.ToLowerInvariant().Trim("'"c)
                Dim rest = String.Join(", ", args.Skip(1).Select(Function(r) Tr(t, r.Item1, r.Item2)))
                Return w & "(" & Lit(part) & ", " & rest & ")"
            Case "object_id"
                Return "tsql_object_id(" & A_(0) & ")"
            Case "newid" : Return "gen_random_uuid()"
            Case "getdate", "sysdatetime", "current_timestamp" : Return "getdate()"
            Case "getutcdate", "sysutcdatetime" : Return "getutcdate()"
            Case "datalength" : Return "octet_length(" & Tr(t, a, b) & ")"
            Case "count_big" : Return "count(" & Tr(t, a, b) & ")"
            Case "ceiling" : Return "ceiling(" & Tr(t, a, b) & ")"
            Case "round"
                ' Any third argument makes this truncate, including ROUND(x, 2, 0), which SQL
                ' Server rounds; SQL Server truncates only when that argument is nonzero.
                If args.Count = 3 Then Return "trunc((" & A_(0) & ")::numeric, " & A_(1) & ")"
                Return "round(" & Tr(t, a, b) & ")"
            Case "substring"
                Return "substring(" & A_(0) & ", " & A_(1) & ", " & A_(2) & ")"
            Case "error_message" : Return "error_message()"
            ' CONTAINS and FREETEXT become a case-insensitive pattern match of the search text
            ' against the column, with no full-text parsing of words, prefixes or operators.
            Case "contains", "freetext" : Return "(" & A_(1) & " ILIKE " & A_(0) & ")"
            Case Else
                Dim name = If(AlwaysQuote.Contains(w), Ident(w), w)
                If w.StartsWith("#") Then name = Ident(w)
                Return name & "(" & Tr(t, a, b) & ")"
        End Select
    End Function

    ' ---- statement-level rewriting ----------------------------------------------------------------
    ''' <summary>Translates one data statement (SELECT/INSERT/UPDATE/DELETE/MERGE/TRUNCATE/DROP...).</summary>
    Public Function TrStatement(t As List(Of Tok)) As String
        If t.Count = 0 Then Return ""
        Dim n = t.Count
        Dim f = t(0).L
        If f = "insert" Then
            If n > 1 AndAlso Not t(1).IsW("into") Then t.Insert(1, New Tok(TK.Word, "INTO")) : n += 1
            EmptyStrings(t)
            Return Tr(t, 0, n)
        End If
        If f = "update" Then Return TrUpdate(t)
        If f = "delete" Then Return TrDelete(t)
        If f = "merge" Then
            If n > 1 AndAlso Not t(1).IsW("into") Then t.Insert(1, New Tok(TK.Word, "INTO"))
            Return TrMerge(t)
        End If
        Return Tr(t, 0, n)
    End Function

    ''' <summary>Declared T-SQL type of table.column (set by the session from its catalog).</summary>
    Public ColumnType As Func(Of String, String, String) = Function(a, b) Nothing

    ''' <summary>SQL Server turns '' into 0 for int/bit columns and 1900-01-01 for datetime: INSERT ... VALUES does the same here.</summary>
    Private Sub EmptyStrings(t As List(Of Tok))
        Dim i = 2
        While i + 2 < t.Count AndAlso t(i + 1).IsS(".") : i += 2 : End While
        Dim tbl = t(i).Text
        ' Only literals in INSERT ... VALUES with an explicit column list are changed, so the same
        ' '' in an UPDATE, an INSERT ... SELECT or a parameter reaches the database unchanged.
        If i + 1 >= t.Count OrElse Not t(i + 1).IsS("(") Then Return
        Dim ce = Match(t, i + 1)
        Dim cols = SplitTop(t, i + 2, ce).Select(Function(r) t(r.Item2 - 1).Text).ToList()
        Dim v = ce + 1
        If v >= t.Count OrElse Not t(v).IsW("values") Then Return
        v += 1
        While v < t.Count AndAlso t(v).IsS("(")
            Dim ve = Match(t, v)
            Dim k = 0
            For Each r In SplitTop(t, v + 1, ve)
                If r.Item2 - r.Item1 = 1 AndAlso t(r.Item1).Kind = TK.Str AndAlso t(r.Item1).Text.Trim() = "" AndAlso k < cols.Count Then
                    Dim ty = If(ColumnType(tbl, cols(k)), "")
                    If {"int", "bigint", "smallint", "tinyint", "bit", "float", "real"}.Contains(ty) Then t(r.Item1) = New Tok(TK.Num, "0")
                    If ty.StartsWith("datetime") OrElse ty = "date" OrElse ty = "smalldatetime" Then t(r.Item1) = New Tok(TK.Str, "1900-01-01")
                End If
                k += 1
            Next
            v = ve + 1
            If v < t.Count AndAlso t(v).IsS(",") Then v += 1
        End While
    End Sub

    ''' <summary>Strips "alias." from SET targets of the list [a,b).</summary>
    Private Function SetList(t As List(Of Tok), a As Integer, b As Integer) As String
        Dim parts As New List(Of String)
        For Each r In SplitTop(t, a, b)
            Dim s = r.Item1
            If s + 2 < r.Item2 AndAlso t(s + 1).IsS(".") Then s += 2
            If s + 1 < r.Item2 AndAlso {"+=", "-=", "*=", "/="}.Contains(t(s + 1).Text) Then
                parts.Add(Ident(t(s).Text) & " = " & Ident(t(s).Text) & " " & t(s + 1).Text.Substring(0, 1) & " (" & Tr(t, s + 2, r.Item2) & ")")
            Else
                parts.Add(Ident(t(s).Text) & " = " & Tr(t, s + 2, r.Item2))
            End If
        Next
        Return String.Join(", ", parts)
    End Function

    ''' <summary>
    ''' Finds which table of FROM [a,b) (top level only) the UPDATE/DELETE target x refers to: the item whose
    ''' alias, or unaliased name, is x; failing that, as SQL Server does, the one item that is table x under
    ''' an alias. tbl gets the table name, ref the name to qualify its columns with (alias or name).
    ''' </summary>
    Private Function FindSource(t As List(Of Tok), a As Integer, b As Integer, x As String, ByRef tbl As String, ByRef ref As String) As Boolean
        For pass = 1 To 2
            Dim i = a
            While i < b
                If t(i).IsS("(") Then i = Match(t, i, b) + 1 : Continue While
                If Not t(i).IsName OrElse (i > a AndAlso (t(i - 1).IsS(".") OrElse Not (t(i - 1).IsS(",") OrElse t(i - 1).IsW("from", "join")))) Then i += 1 : Continue While
                ' table name possibly qualified with dbo.
                Dim j = i
                While j + 2 < b AndAlso t(j + 1).IsS(".") : j += 2 : End While
                Dim name = t(j).Text
                Dim al As String = Nothing
                Dim k = j + 1
                If k < b AndAlso t(k).IsW("as") Then k += 1
                If k < b AndAlso t(k).IsName AndAlso Not t(k).IsW("inner", "left", "right", "full", "join", "on", "where", "cross", "outer", "with", "group", "order") Then al = t(k).Text
                If String.Equals(If(al, name), x, StringComparison.OrdinalIgnoreCase) OrElse (pass = 2 AndAlso String.Equals(name, x, StringComparison.OrdinalIgnoreCase)) Then
                    tbl = name : ref = If(al, name) : Return True
                End If
                i = j + 1
            End While
        Next
        Return False
    End Function

    Private Function TrUpdate(t As List(Of Tok)) As String
        Dim n = t.Count
        Dim i = 1
        If t(i).IsW("top") Then i += If(t(i + 1).IsS("("), Match(t, i + 1) - i + 1, 2)
        Dim ts = i
        While i + 2 < n AndAlso t(i + 1).IsS(".") : i += 2 : End While
        Dim target = t(i).Text
        Dim te = i + 1
        ' table hints after target
        If te < n AndAlso t(te).IsW("with") AndAlso te + 1 < n AndAlso t(te + 1).IsS("(") Then te = Match(t, te + 1) + 1
        If Not t(te).IsW("set") Then Throw New TsqlException("Incorrect syntax near 'UPDATE'.", 102)
        Dim fromAt = FindTop(t, te + 1, n, "from")
        Dim whereAt = FindTop(t, te + 1, n, "where")
        If fromAt < 0 Then
            Dim e = If(whereAt < 0, n, whereAt)
            Return "UPDATE " & Ident(target) & " SET " & SetList(t, te + 1, e) & If(whereAt < 0, "", " WHERE " & Tr(t, whereAt + 1, n))
        End If
        Dim fe = If(whereAt < 0, n, whereAt)
        Dim tbl As String = Nothing, ref As String = Nothing
        Dim sets = SetList(t, te + 1, fromAt)
        Dim fromSql = Tr(t, fromAt + 1, fe)
        Dim whereSql = If(whereAt < 0, "", Tr(t, whereAt + 1, n))
        If FindSource(t, fromAt + 1, fe, target, tbl, ref) Then
            Return "UPDATE " & Ident(tbl) & " AS __u SET " & sets & " FROM " & fromSql & " WHERE __u.ctid = " & Ident(ref) & ".ctid" & If(whereSql = "", "", " AND (" & whereSql & ")")
        End If
        Return "UPDATE " & Ident(target) & " SET " & sets & " FROM " & fromSql & If(whereSql = "", "", " WHERE " & whereSql)
    End Function

    Private Function TrDelete(t As List(Of Tok)) As String
        Dim n = t.Count
        Dim i = 1
        If i < n AndAlso t(i).IsW("top") Then i += If(t(i + 1).IsS("("), Match(t, i + 1) - i + 1, 2)
        If i < n AndAlso t(i).IsW("from") Then i += 1
        While i + 2 < n AndAlso t(i + 1).IsS(".") : i += 2 : End While
        Dim target = t(i).Text
        Dim k = i + 1
        Dim fromAt = FindTop(t, k, n, "from")
        Dim whereAt = FindTop(t, k, n, "where")
        If fromAt < 0 Then
            ' DELETE [FROM] t [alias] [WHERE ...]
            Return "DELETE FROM " & Tr(t, i, n)
        End If
        Dim fe = If(whereAt < 0, n, whereAt)
        Dim tbl As String = Nothing, ref As String = Nothing
        Dim whereSql = If(whereAt < 0, "", Tr(t, whereAt + 1, n))
        If Not FindSource(t, fromAt + 1, fe, target, tbl, ref) Then tbl = target : ref = target
        Return "DELETE FROM " & Ident(tbl) & " AS __d USING " & Tr(t, fromAt + 1, fe) & " WHERE __d.ctid = " & Ident(ref) & ".ctid" & If(whereSql = "", "", " AND (" & whereSql & ")")
    End Function

    Private Function TrMerge(t As List(Of Tok)) As String
        ' WHEN NOT MATCHED BY TARGET -> WHEN NOT MATCHED; UPDATE SET a.x = -> SET x =
        Dim o As New StringBuilder
        Dim i = 0, n = t.Count
        Dim segStart = 0
        Dim parts As New List(Of String)
        While i < n
            If t(i).IsW("by") AndAlso i + 1 < n AndAlso t(i + 1).IsW("target") Then t.RemoveRange(i, 2) : n -= 2 : Continue While
            If t(i).IsW("set") AndAlso i > 0 AndAlso t(i - 1).IsW("update") Then
                Dim e = i + 1
                While e < n AndAlso Not t(e).IsW("when") AndAlso Not t(e).IsS(";")
                    If t(e).IsS("(") Then e = Match(t, e, n)
                    e += 1
                End While
                parts.Add(Tr(t, segStart, i + 1))
                parts.Add(SetList(t, i + 1, e))
                segStart = e : i = e : Continue While
            End If
            i += 1
        End While
        parts.Add(Tr(t, segStart, n))
        Return String.Join(" ", parts)
    End Function

    ' ---- DDL ----------------------------------------------------------------------------------------
    Public Class ColDecl
        Public Name As String
        Public TsqlType As String
        Public Identity As Boolean
    End Class

    ''' <summary>CREATE TABLE name (...) -> PostgreSQL; fills cols with the declared columns.</summary>
    Public Function TrCreateTable(t As List(Of Tok), ByRef tableName As String, cols As List(Of ColDecl), Optional forceName As String = Nothing) As String
        Dim i = 2
        While i + 2 < t.Count AndAlso t(i + 1).IsS(".") : i += 2 : End While
        tableName = t(i).Text
        Dim temp = tableName.StartsWith("#")
        Dim p = i + 1
        While p < t.Count AndAlso Not t(p).IsS("(") : p += 1 : End While
        Dim e = Match(t, p)
        Dim body = ColumnDefs(t, p + 1, e, cols)
        Return "CREATE " & If(temp, "TEMP ", "") & "TABLE " & If(forceName, Ident(tableName)) & " (" & body & ")"
    End Function

    Public Function ColumnDefs(t As List(Of Tok), a As Integer, b As Integer, cols As List(Of ColDecl)) As String
        Dim items As New List(Of String)
        For Each r In SplitTop(t, a, b)
            Dim s = r.Item1, e = r.Item2
            If s >= e Then Continue For
            If t(s).IsW("constraint", "primary", "unique", "foreign", "check") Then
                items.Add(CleanConstraint(t, s, e))
                Continue For
            End If
            ' An inline INDEX item is dropped, so the table gets no index for it, whereas SQL
            ' Server creates one.
            If t(s).IsW("index") Then Continue For
            Dim c As New ColDecl With {.Name = t(s).Text}
            Dim ty = s + 1
            If ty < e AndAlso t(ty).IsW("as") Then Continue For ' computed column: not supported
            Dim te = ty + 1
            If te < e AndAlso t(ty).IsW("double", "national", "character") AndAlso t(te).Kind = TK.Word Then te += 1
            If te < e AndAlso t(te).IsS("(") Then te = Match(t, te, e) + 1
            c.TsqlType = TypeText(t, ty, te)
            Dim rest As New StringBuilder
            Dim j = te
            While j < e
                If t(j).IsW("identity") Then
                    c.Identity = True
                    Dim st = "1", inc = "1"
                    If j + 1 < e AndAlso t(j + 1).IsS("(") Then
                        Dim m = Match(t, j + 1, e)
                        Dim ar = SplitTop(t, j + 2, m)
                        If ar.Count = 2 Then st = Tr(t, ar(0).Item1, ar(0).Item2) : inc = Tr(t, ar(1).Item1, ar(1).Item2)
                        j = m
                    End If
                    rest.Append(" GENERATED BY DEFAULT AS IDENTITY (START WITH " & st & " INCREMENT BY " & inc & ")")
                ElseIf t(j).IsW("rowguidcol", "clustered", "nonclustered", "sparse", "filestream") Then
                ElseIf t(j).IsW("collate") Then
                    j += 1
                ElseIf t(j).IsW("primary", "unique") Then
                    rest.Append(" " & t(j).Text)
                    If j + 1 < e AndAlso t(j + 1).IsW("key") Then rest.Append(" KEY") : j += 1
                    While j + 1 < e AndAlso t(j + 1).IsW("clustered", "nonclustered") : j += 1 : End While
                ElseIf t(j).IsW("default") Then
                    Dim k = j + 1
                    Dim d = k
                    If d < e AndAlso t(d).IsS("(") Then
                        d = Match(t, d, e) + 1
                    Else
                        While d < e AndAlso Not t(d).IsW("not", "null", "constraint", "primary", "unique", "references", "check", "identity") : d += 1 : End While
                    End If
                    rest.Append(" DEFAULT " & Tr(t, k, d))
                    j = d - 1
                Else
                    Dim k = j + 1
                    rest.Append(" " & Tr(t, j, k))
                End If
                j += 1
            End While
            cols.Add(c)
            items.Add(Ident(c.Name) & " " & PgType(c.TsqlType) & rest.ToString())
        Next
        Return String.Join(", ", items)
    End Function

    Private Function CleanConstraint(t As List(Of Tok), s As Integer, e As Integer) As String
        Dim keep As New List(Of Tok)
        Dim j = s
        While j < e
            If t(j).IsW("clustered", "nonclustered", "asc", "desc") Then j += 1 : Continue While
            If t(j).IsW("with") AndAlso j + 1 < e AndAlso t(j + 1).IsS("(") Then j = Match(t, j + 1, e) + 1 : Continue While
            If t(j).IsW("on") AndAlso j + 1 < e AndAlso (t(j + 1).IsW("primary") OrElse (t(j + 1).Kind = TK.QId AndAlso t(j + 1).L = "primary")) Then j += 2 : Continue While
            keep.Add(t(j)) : j += 1
        End While
        Return Tr(keep, 0, keep.Count)
    End Function

    ''' <summary>CREATE [UNIQUE] [CLUSTERED|NONCLUSTERED] INDEX name ON table (cols) ...</summary>
    Public Function TrCreateIndex(t As List(Of Tok)) As String
        Dim uniq = FindTop(t, 0, t.Count, "unique") >= 0
        Dim onAt = FindTop(t, 0, t.Count, "on")
        Dim p = onAt + 1
        While p < t.Count AndAlso Not t(p).IsS("(") : p += 1 : End While
        Dim e = Match(t, p)
        Dim tbl = Tr(t, onAt + 1, p)
        Dim colsSql = Tr(t, p + 1, e)
        Dim incl = ""
        If e + 1 < t.Count AndAlso t(e + 1).IsW("include") Then
            Dim m = Match(t, e + 2)
            incl = " INCLUDE (" & Tr(t, e + 3, m) & ")"
        End If
        ' The index name is not carried over, and anything after the column list or INCLUDE, such
        ' as a WHERE filter or WITH options, is dropped, so a filtered index ends up covering
        ' every row.
        Return "CREATE " & If(uniq, "UNIQUE ", "") & "INDEX ON " & tbl & " (" & colsSql & ")" & incl
    End Function
End Module

Public Class TsqlException
    Inherits Exception
    Public Number As Integer
    Public Sub New(msg As String, Optional num As Integer = 50000)
        MyBase.New(msg)
        Number = num
    End Sub
End Class
