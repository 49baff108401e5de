' Stands in for: Microsoft SQL Server (the database server the program connects to with
' System.Data.SqlClient). Listens for TDS on 127.0.0.1 (default port 14330) and hands every statement to
' PostgreSQL through Npgsql. "SqlServer --load file.sql" runs a T-SQL script (GO-separated batches) instead.
' PostgreSQL connection: environment variable QT_PG (Npgsql connection string).
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Module Program
    Function Main(args As String()) As Integer
        Dim port = 14330
        Dim load As String = Nothing
        Dim i = 0
        While i < args.Length
            Select Case args(i)
                Case "--port" : port = CInt(args(i + 1)) : i += 1
                Case "--load" : load = args(i + 1) : i += 1
                Case Else
                    If IsNumeric(args(i)) Then port = CInt(args(i))
            End Select
            i += 1
        End While
        If Environment.GetEnvironmentVariable("QT_PORT") IsNot Nothing AndAlso Not args.Contains("--port") Then port = CInt(Environment.GetEnvironmentVariable("QT_PORT"))
        Session.PgConnString = If(Environment.GetEnvironmentVariable("QT_PG"), "Host=127.0.0.1;Port=54329;Username=postgres;Database=quadeto;Pooling=false")
        Bootstrap()
        If load IsNot Nothing Then Return LoadScript(load)

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & port)
        While True
            Dim client = listener.AcceptTcpClient()
            Dim th As New Threading.Thread(Sub() Serve(client)) With {.IsBackground = True}
            th.Start()
        End While
        Return 0
    End Function

    ''' <summary>Runs each GO batch of a T-SQL script; prints failures. Returns the number of failed batches (0 = ok).</summary>
    Function LoadScript(path As String) As Integer
        Dim ch As New TdsChannel(IO.Stream.Null)
        Dim s As New Session(ch)
        Dim failed = 0, batchNo = 0
        Dim current = ""
        s.OnLoadError = Sub(m) Console.Error.WriteLine("batch " & batchNo & ": " & m & vbLf & "   " & current.Trim().Replace(vbLf, " ").Substring(0, Math.Min(200, current.Trim().Length)))
        Dim batches = Regex.Split(IO.File.ReadAllText(path), "^[ \t]*GO[ \t]*\r?$", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        For Each b In batches
            batchNo += 1
            If b.Trim() = "" Then Continue For
            current = b
            If Not s.RunBatch(b, New Ctx) Then failed += 1
            ch.Flush()
        Next
        Try : s.ResyncIdentity() : Catch ex As Exception : Console.Error.WriteLine(ex.Message) : End Try
        Console.WriteLine("loaded " & path & ": " & batchNo & " batches, " & failed & " failed")
        Return If(failed > 0, 1, 0)
    End Function

    Sub Serve(client As TcpClient)
        client.NoDelay = True
        Dim ch As New TdsChannel(client.GetStream())
        Dim sess As Session = Nothing
        Try
            Do
                Dim type = 0
                Dim payload = ch.ReadMessage(type)
                If payload Is Nothing Then Exit Do
                If sess IsNot Nothing AndAlso (ch.LastStatus And &H18) <> 0 Then sess.OnReset((ch.LastStatus And &H10) <> 0)
                Select Case type
                    Case &H12
                        ch.PreLoginReply() : Continue Do
                    Case &H10
                        sess = Login(ch, payload)
                        If sess Is Nothing Then ch.Flush() : Exit Do
                    Case &H1
                        Dim r As New TdsReader(payload)
                        r.SkipAllHeaders()
                        sess.SqlBatch(Encoding.Unicode.GetString(payload, r.Pos, payload.Length - r.Pos))
                    Case &H3 : sess.Rpc(payload)
                    Case &HE : sess.TransMgr(payload)
                    Case &H6 : ch.Done(&HFD, TdsChannel.DONE_ATTN, 0, 0)
                    Case Else
                        ch.ErrorToken(50000, 16, "Unsupported TDS message type " & type)
                        ch.Done(&HFD, TdsChannel.DONE_ERROR, 0, 0)
                End Select
                ch.Flush()
            Loop
        Catch ex As IO.IOException
        Catch ex As Exception
            Console.Error.WriteLine("session error: " & ex.ToString())
        Finally
            If sess IsNot Nothing Then Try : sess.Pg.Dispose() : Catch : End Try
            client.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Login never looks at the login name or password, and it opens a session whatever database is
    ''' named; the name is only echoed back in the database change token. SQL Server checks the
    ''' credentials and fails with error 4060 for a database it cannot open.
    ''' </summary>
    Function Login(ch As TdsChannel, p() As Byte) As Session
        Dim ver = CUInt(p(7)) << 24 Or CUInt(p(6)) << 16 Or CUInt(p(5)) << 8 Or p(4)
        Dim pkt = BitConverter.ToInt32(p, 8)
        Dim dbOff = BitConverter.ToUInt16(p, 68), dbLen = BitConverter.ToUInt16(p, 70)
        Dim db = Encoding.Unicode.GetString(p, dbOff, dbLen * 2)
        If db = "" Then db = "QuadeTo"
        Dim s As Session
        Try
            s = New Session(ch)
        Catch ex As Exception
            ch.ErrorToken(4060, 11, "Cannot open database """ & db & """ requested by the login. " & ex.Message)
            ch.Done(&HFD, TdsChannel.DONE_ERROR, 0, 0)
            Return Nothing
        End Try
        If ver < &H72000000UI Then ver = &H74000004UI
        ch.EnvChange(1, db, "master")
        ch.EnvChangeBytes(7, TdsChannel.Collation, New Byte() {})
        ch.EnvChange(2, "us_english", "")
        ch.LoginAck(If(ver > &H74000004UI, &H74000004UI, ver))
        If pkt < 512 OrElse pkt > 32767 Then pkt = ch.PacketSize
        ch.EnvChange(4, pkt.ToString(), ch.PacketSize.ToString())
        ch.Done(&HFD, 0, 0, 0)
        ch.Flush()
        ch.PacketSize = pkt
        Return s
    End Function

    ''' <summary>Creates the catalog tables and the T-SQL built-in functions/operators in PostgreSQL.</summary>
    Sub Bootstrap()
        ' Some of these functions differ from SQL Server. getdate cuts the time to whole
        ' milliseconds, where a SQL Server datetime rounds to steps of about 3 ms. datepart
        ' weekday always counts Sunday as 1 and never reads SET DATEFIRST. scope_identity returns
        ' lastval, the session's latest sequence value from any scope, where SQL Server gives only
        ' the last identity value of the current scope. str cuts a number too wide for its field
        ' with lpad, where SQL Server fills the field with asterisks.
        Dim sql = "
CREATE TABLE IF NOT EXISTS __tsql_columns (tbl text, col text, declname text, typ text, isident boolean DEFAULT false, PRIMARY KEY (tbl, col));
CREATE TABLE IF NOT EXISTS __tsql_procs (name text PRIMARY KEY, params text, body text);
CREATE TABLE IF NOT EXISTS __tsql_types (name text PRIMARY KEY, cols text);
CREATE OR REPLACE FUNCTION getdate() RETURNS timestamp LANGUAGE sql VOLATILE AS $$SELECT date_trunc('milliseconds', clock_timestamp())::timestamp$$;
CREATE OR REPLACE FUNCTION getutcdate() RETURNS timestamp LANGUAGE sql VOLATILE AS $$SELECT date_trunc('milliseconds', clock_timestamp() AT TIME ZONE 'UTC')::timestamp$$;
CREATE OR REPLACE FUNCTION len(text) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT length(rtrim($1))$$;
CREATE OR REPLACE FUNCTION charindex(text, text) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT strpos($2, $1)$$;
CREATE OR REPLACE FUNCTION charindex(text, text, integer) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT CASE WHEN strpos(substr($2, greatest($3,1)), $1) = 0 THEN 0 ELSE strpos(substr($2, greatest($3,1)), $1) + greatest($3,1) - 1 END$$;
CREATE OR REPLACE FUNCTION year(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT extract(year from $1)::int$$;
CREATE OR REPLACE FUNCTION month(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT extract(month from $1)::int$$;
CREATE OR REPLACE FUNCTION day(timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT extract(day from $1)::int$$;
CREATE OR REPLACE FUNCTION tsql_part(text) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT CASE lower($1) WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter' WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'dy' THEN 'doy' WHEN 'y' THEN 'doy' WHEN 'dayofyear' THEN 'doy' WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week' WHEN 'dw' THEN 'dow' WHEN 'weekday' THEN 'dow' WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second' WHEN 'ms' THEN 'millisecond' ELSE lower($1) END$$;
CREATE OR REPLACE FUNCTION dateadd(text, double precision, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT CASE tsql_part($1) WHEN 'year' THEN $3 + make_interval(years => trunc($2)::int) WHEN 'quarter' THEN $3 + make_interval(months => 3 * trunc($2)::int) WHEN 'month' THEN $3 + make_interval(months => trunc($2)::int) WHEN 'week' THEN $3 + make_interval(days => 7 * trunc($2)::int) WHEN 'hour' THEN $3 + trunc($2) * interval '1 hour' WHEN 'minute' THEN $3 + trunc($2) * interval '1 minute' WHEN 'second' THEN $3 + trunc($2) * interval '1 second' WHEN 'millisecond' THEN $3 + trunc($2) * interval '1 millisecond' ELSE $3 + trunc($2) * interval '1 day' END$$;
CREATE OR REPLACE FUNCTION datediff(text, timestamp, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT CASE tsql_part($1)
  WHEN 'year' THEN extract(year from $3)::int - extract(year from $2)::int
  WHEN 'quarter' THEN (extract(year from $3)::int * 4 + extract(quarter from $3)::int) - (extract(year from $2)::int * 4 + extract(quarter from $2)::int)
  WHEN 'month' THEN (extract(year from $3)::int * 12 + extract(month from $3)::int) - (extract(year from $2)::int * 12 + extract(month from $2)::int)
  WHEN 'week' THEN (($3::date - extract(dow from $3)::int) - ($2::date - extract(dow from $2)::int)) / 7
  WHEN 'hour' THEN floor(extract(epoch from date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600)::int
  WHEN 'minute' THEN floor(extract(epoch from date_trunc('minute', $3) - date_trunc('minute', $2)) / 60)::int
  WHEN 'second' THEN floor(extract(epoch from date_trunc('second', $3) - date_trunc('second', $2)))::int
  WHEN 'millisecond' THEN floor(extract(epoch from $3 - $2) * 1000)::int
  ELSE $3::date - $2::date END$$;
CREATE OR REPLACE FUNCTION datepart(text, timestamp) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT CASE tsql_part($1) WHEN 'dow' THEN extract(dow from $2)::int + 1 WHEN 'millisecond' THEN (extract(milliseconds from $2)::int % 1000) ELSE date_part(tsql_part($1), $2)::int END$$;
CREATE OR REPLACE FUNCTION datename(text, timestamp) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT CASE tsql_part($1) WHEN 'month' THEN to_char($2, 'FMMonth') WHEN 'dow' THEN to_char($2, 'FMDay') ELSE datepart($1, $2)::text END$$;
CREATE OR REPLACE FUNCTION eomonth(timestamp) RETURNS date LANGUAGE sql IMMUTABLE AS $$SELECT (date_trunc('month', $1) + interval '1 month - 1 day')::date$$;
CREATE OR REPLACE FUNCTION isnumeric(text) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT CASE WHEN $1 ~ '^\s*[-+]?([0-9]+\.?[0-9]*|\.[0-9]+)([eE][-+]?[0-9]+)?\s*$' THEN 1 ELSE 0 END$$;
CREATE OR REPLACE FUNCTION isnumeric(numeric) RETURNS integer LANGUAGE sql IMMUTABLE AS $$SELECT CASE WHEN $1 IS NULL THEN 0 ELSE 1 END$$;
CREATE OR REPLACE FUNCTION isdate(text) RETURNS integer LANGUAGE plpgsql IMMUTABLE AS $$BEGIN PERFORM $1::timestamp; RETURN 1; EXCEPTION WHEN others THEN RETURN 0; END$$;
CREATE OR REPLACE FUNCTION space(integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT repeat(' ', $1)$$;
CREATE OR REPLACE FUNCTION replicate(text, integer) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT repeat($1, $2)$$;
CREATE OR REPLACE FUNCTION str(double precision, integer DEFAULT 10, integer DEFAULT 0) RETURNS text LANGUAGE sql IMMUTABLE AS $$SELECT lpad(round($1::numeric, $3)::text, $2)$$;
CREATE OR REPLACE FUNCTION round(double precision, integer) RETURNS double precision LANGUAGE sql IMMUTABLE AS $$SELECT round($1::numeric, $2)::double precision$$;
CREATE OR REPLACE FUNCTION scope_identity() RETURNS numeric LANGUAGE plpgsql VOLATILE AS $$BEGIN RETURN lastval(); EXCEPTION WHEN others THEN RETURN NULL; END$$;
CREATE OR REPLACE FUNCTION error_message() RETURNS text LANGUAGE sql STABLE AS $$SELECT current_setting('tsql.error_message', true)$$;
CREATE OR REPLACE FUNCTION tsql_object_id(text) RETURNS integer LANGUAGE sql STABLE AS $$
  SELECT coalesce(to_regclass(x)::oid::int, (SELECT 1 FROM __tsql_procs WHERE name = x))
  FROM (SELECT regexp_replace(regexp_replace(replace(replace(lower($1), '[', ''), ']', ''), '^([a-z_0-9]*\.\.|[a-z_0-9]*\.dbo\.|dbo\.)', ''), '^#+', 'tmp_') AS x) s$$;
CREATE OR REPLACE FUNCTION tsql_ts_add(timestamp, double precision) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 + $2 * interval '1 day'$$;
CREATE OR REPLACE FUNCTION tsql_ts_sub(timestamp, double precision) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 - $2 * interval '1 day'$$;
DO $$BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
  END IF;
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'timestamp'::regtype AND oprright = 'double precision'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = double precision, FUNCTION = tsql_ts_add);
    CREATE OPERATOR - (LEFTARG = timestamp, RIGHTARG = double precision, FUNCTION = tsql_ts_sub);
  END IF;
END$$;
-- SQL Server adds two datetimes by adding their offsets from 1900-01-01 (so '2026-12-15' + TimeFrom, with TimeFrom
-- on 1900-01-01, is that date at that time of day); datetime - datetime is a datetime too, which PostgreSQL gives
-- as an interval: an interval compared with or stored into a datetime counts from 1900-01-01.
CREATE OR REPLACE FUNCTION tsql_ts_add_ts(timestamp, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT $1 + ($2 - timestamp '1900-01-01')$$;
CREATE OR REPLACE FUNCTION tsql_iv_ts(interval) RETURNS timestamp LANGUAGE sql IMMUTABLE AS $$SELECT timestamp '1900-01-01' + $1$$;
DO $$DECLARE op text; fn text; BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'timestamp'::regtype AND oprright = 'timestamp'::regtype) THEN
    CREATE OPERATOR + (LEFTARG = timestamp, RIGHTARG = timestamp, FUNCTION = tsql_ts_add_ts, COMMUTATOR = +);
  END IF;
  IF NOT EXISTS (SELECT 1 FROM pg_cast WHERE castsource = 'interval'::regtype AND casttarget = 'timestamp'::regtype) THEN
    CREATE CAST (interval AS timestamp) WITH FUNCTION tsql_iv_ts(interval) AS ASSIGNMENT;
  END IF;
  FOREACH op IN ARRAY ARRAY['=', '<>', '<', '>', '<=', '>='] LOOP
    fn := 'tsql_ts_' || CASE op WHEN '=' THEN 'eq' WHEN '<>' THEN 'ne' WHEN '<' THEN 'lt' WHEN '>' THEN 'gt' WHEN '<=' THEN 'le' ELSE 'ge' END;
    EXECUTE format('CREATE OR REPLACE FUNCTION %s(timestamp, interval) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$SELECT $1 %s timestamp ''1900-01-01'' + $2$f$', fn, op);
    EXECUTE format('CREATE OR REPLACE FUNCTION %s(interval, timestamp) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$SELECT timestamp ''1900-01-01'' + $1 %s $2$f$', fn, op);
    IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = op AND oprleft = 'timestamp'::regtype AND oprright = 'interval'::regtype) THEN
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = timestamp, RIGHTARG = interval, FUNCTION = %s)', op, fn);
      EXECUTE format('CREATE OPERATOR %s (LEFTARG = interval, RIGHTARG = timestamp, FUNCTION = %s)', op, fn);
    END IF;
  END LOOP;
END$$;
-- SQL Server compares a string with a number as numbers: varchar = 5
DO $$DECLARE op text; fn text; t text; BEGIN
  FOREACH t IN ARRAY ARRAY['integer', 'bigint', 'numeric'] LOOP
    FOREACH op IN ARRAY ARRAY['=', '<>', '<', '>', '<=', '>='] LOOP
      fn := 'tsql_' || CASE op WHEN '=' THEN 'eq' WHEN '<>' THEN 'ne' WHEN '<' THEN 'lt' WHEN '>' THEN 'gt' WHEN '<=' THEN 'le' ELSE 'ge' END;
      EXECUTE format('CREATE OR REPLACE FUNCTION %s(text, %s) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$SELECT $1::numeric %s $2$f$', fn, t, op);
      EXECUTE format('CREATE OR REPLACE FUNCTION %s(%s, text) RETURNS boolean LANGUAGE sql IMMUTABLE AS $f$SELECT $1 %s $2::numeric$f$', fn, t, op);
      IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = op AND oprleft = 'text'::regtype AND oprright = t::regtype) THEN
        EXECUTE format('CREATE OPERATOR %s (LEFTARG = text, RIGHTARG = %s, FUNCTION = %s)', op, t, fn);
        EXECUTE format('CREATE OPERATOR %s (LEFTARG = %s, RIGHTARG = text, FUNCTION = %s)', op, t, fn);
      END IF;
    END LOOP;
  END LOOP;
END$$;
"
        Using c As New NpgsqlConnection(Session.PgConnString)
            c.Open()
            Using cmd As New NpgsqlCommand(sql, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub
End Module
