' Stand-in for Microsoft SQL Server: listens on 127.0.0.1:PORT, speaks TDS 7.4 (no encryption) to
' System.Data.SqlClient and runs each statement on PostgreSQL through Npgsql.
' Usage: mono SqlServer.exe PORT "NPGSQL-CONNECTION-STRING"

Module Program
    ''' <summary>What the program's T-SQL calls and PostgreSQL lacks; safe to run again.</summary>
    Const SetupSql As String = "
DO $$ BEGIN
  IF NOT EXISTS (SELECT 1 FROM pg_type WHERE typname = 'datetime' AND typnamespace = 'public'::regnamespace) THEN
    CREATE DOMAIN public.datetime AS timestamp(3);
  END IF;
  IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype) THEN
    CREATE OPERATOR public.+ (LEFTARG = text, RIGHTARG = text, FUNCTION = textcat);
  END IF;
END $$;
CREATE OR REPLACE FUNCTION public.year(timestamp) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS 'SELECT extract(year FROM $1)::int';
CREATE OR REPLACE FUNCTION public.month(timestamp) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS 'SELECT extract(month FROM $1)::int';
CREATE OR REPLACE FUNCTION public.day(timestamp) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS 'SELECT extract(day FROM $1)::int';
CREATE OR REPLACE FUNCTION public.len(text) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS 'SELECT length(rtrim($1))';
CREATE OR REPLACE FUNCTION public.isnull(anycompatible, anycompatible) RETURNS anycompatible LANGUAGE sql IMMUTABLE AS 'SELECT coalesce($1, $2)';
CREATE OR REPLACE FUNCTION public.getdate() RETURNS timestamp LANGUAGE sql STABLE AS 'SELECT statement_timestamp()::timestamp(3)';
CREATE OR REPLACE FUNCTION public.charindex(text, text) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS 'SELECT position($1 IN $2)';
CREATE OR REPLACE FUNCTION public.replicate(text, int) RETURNS text LANGUAGE sql IMMUTABLE STRICT AS 'SELECT repeat($1, $2)';
CREATE OR REPLACE FUNCTION public.tsql_part(text) RETURNS text LANGUAGE sql IMMUTABLE STRICT AS $$
  SELECT CASE lower($1) WHEN 'yy' THEN 'year' WHEN 'yyyy' THEN 'year' WHEN 'qq' THEN 'quarter' WHEN 'q' THEN 'quarter'
    WHEN 'mm' THEN 'month' WHEN 'm' THEN 'month' WHEN 'wk' THEN 'week' WHEN 'ww' THEN 'week' WHEN 'dd' THEN 'day' WHEN 'd' THEN 'day'
    WHEN 'dy' THEN 'doy' WHEN 'y' THEN 'doy' WHEN 'dayofyear' THEN 'doy' WHEN 'dw' THEN 'dow' WHEN 'weekday' THEN 'dow'
    WHEN 'hh' THEN 'hour' WHEN 'mi' THEN 'minute' WHEN 'n' THEN 'minute' WHEN 'ss' THEN 'second' WHEN 's' THEN 'second'
    WHEN 'ms' THEN 'millisecond' ELSE lower($1) END $$;
CREATE OR REPLACE FUNCTION public.dateadd(text, float8, timestamp) RETURNS timestamp LANGUAGE sql IMMUTABLE STRICT AS $$
  SELECT $3 + trunc($2) * CASE public.tsql_part($1) WHEN 'quarter' THEN interval '3 months' WHEN 'doy' THEN interval '1 day'
    WHEN 'dow' THEN interval '1 day' ELSE ('1 ' || public.tsql_part($1))::interval END $$;
CREATE OR REPLACE FUNCTION public.datediff(text, timestamp, timestamp) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS $$
  SELECT (CASE public.tsql_part($1)
    WHEN 'year' THEN extract(year FROM $3) - extract(year FROM $2)
    WHEN 'quarter' THEN (extract(year FROM $3) - extract(year FROM $2)) * 4 + extract(quarter FROM $3) - extract(quarter FROM $2)
    WHEN 'month' THEN (extract(year FROM $3) - extract(year FROM $2)) * 12 + extract(month FROM $3) - extract(month FROM $2)
    WHEN 'week' THEN (date_trunc('week', $3 + interval '1 day')::date - date_trunc('week', $2 + interval '1 day')::date) / 7
    WHEN 'hour' THEN extract(epoch FROM date_trunc('hour', $3) - date_trunc('hour', $2)) / 3600
    WHEN 'minute' THEN extract(epoch FROM date_trunc('minute', $3) - date_trunc('minute', $2)) / 60
    WHEN 'second' THEN extract(epoch FROM date_trunc('second', $3) - date_trunc('second', $2))
    WHEN 'millisecond' THEN extract(epoch FROM date_trunc('milliseconds', $3) - date_trunc('milliseconds', $2)) * 1000
    ELSE $3::date - $2::date END)::int $$;
CREATE OR REPLACE FUNCTION public.datepart(text, timestamp) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS $$
  SELECT CASE public.tsql_part($1) WHEN 'dow' THEN extract(dow FROM $2)::int + 1
    WHEN 'millisecond' THEN extract(milliseconds FROM $2)::int % 1000 ELSE date_part(public.tsql_part($1), $2)::int END $$;
CREATE OR REPLACE FUNCTION public.tsql_format(int) RETURNS text LANGUAGE sql IMMUTABLE STRICT AS $$
  SELECT CASE $1 WHEN 1 THEN 'MM/DD/YY' WHEN 101 THEN 'MM/DD/YYYY' WHEN 2 THEN 'YY.MM.DD' WHEN 102 THEN 'YYYY.MM.DD'
    WHEN 3 THEN 'DD/MM/YY' WHEN 103 THEN 'DD/MM/YYYY' WHEN 4 THEN 'DD.MM.YY' WHEN 104 THEN 'DD.MM.YYYY'
    WHEN 5 THEN 'DD-MM-YY' WHEN 105 THEN 'DD-MM-YYYY' WHEN 8 THEN 'HH24:MI:SS' WHEN 108 THEN 'HH24:MI:SS'
    WHEN 10 THEN 'MM-DD-YY' WHEN 110 THEN 'MM-DD-YYYY' WHEN 11 THEN 'YY/MM/DD' WHEN 111 THEN 'YYYY/MM/DD'
    WHEN 12 THEN 'YYMMDD' WHEN 112 THEN 'YYYYMMDD' WHEN 20 THEN 'YYYY-MM-DD HH24:MI:SS' WHEN 120 THEN 'YYYY-MM-DD HH24:MI:SS'
    WHEN 21 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 121 THEN 'YYYY-MM-DD HH24:MI:SS.MS' WHEN 23 THEN 'YYYY-MM-DD'
    WHEN 126 THEN 'YYYY-MM-DD""T""HH24:MI:SS.MS' END $$;
CREATE OR REPLACE FUNCTION public.tsql_style(timestamp, int) RETURNS text LANGUAGE sql IMMUTABLE AS
  'SELECT coalesce(to_char($1, public.tsql_format($2)), $1::text)';
CREATE OR REPLACE FUNCTION public.tsql_style(text, int) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1';
CREATE OR REPLACE FUNCTION public.tsql_style(numeric, int) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION public.tsql_style(float8, int) RETURNS text LANGUAGE sql IMMUTABLE AS 'SELECT $1::text';
CREATE OR REPLACE FUNCTION public.tsql_todate(text, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS
  'SELECT CASE WHEN public.tsql_format($2) IS NULL THEN $1::timestamp ELSE to_timestamp($1, public.tsql_format($2))::timestamp END';
CREATE OR REPLACE FUNCTION public.tsql_todate(timestamp, int) RETURNS timestamp LANGUAGE sql IMMUTABLE AS 'SELECT $1';
"

    Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: mono SqlServer.exe PORT ""NPGSQL-CONNECTION-STRING""")
            Return 2
        End If
        Dim port As Integer = Integer.Parse(args(0), CultureInfo.InvariantCulture)
        Dim connectionString As String = args(1)

        ' PostgreSQL may still be starting: try for half a minute.
        For attempt As Integer = 1 To 30
            Try
                Using pg As New NpgsqlConnection(connectionString)
                    pg.Open()
                    Using cmd As New NpgsqlCommand(SetupSql, pg)
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
                Exit For
            Catch ex As Exception When attempt < 30 AndAlso Not TypeOf ex Is PostgresException
                Thread.Sleep(1000)
            End Try
        Next

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("listening on " & port)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            client.NoDelay = True
            Dim session As New Session(client, connectionString)
            Dim thread As New Thread(AddressOf session.Run) With {.IsBackground = True}
            thread.Start()
        Loop
    End Function
End Module
