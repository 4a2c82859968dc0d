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
CREATE OR REPLACE FUNCTION public.len(text) RETURNS int LANGUAGE sql IMMUTABLE STRICT AS 'SELECT length(rtrim($1))';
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
                        ' The statements run on PostgreSQL, not on SQL Server: this setup adds the
                        ' datetime type, text + text, and YEAR, MONTH, LEN and CONVERT style
                        ' helpers that T-SQL has built in.
                        cmd.ExecuteNonQuery()
                    End Using
                End Using
                Exit For
            Catch ex As Exception When attempt < 30 AndAlso Not TypeOf ex Is PostgresException
                Thread.Sleep(1000)
            End Try
        Next

        ' Accepts connections from this machine only, whereas SQL Server can also listen on other
        ' network interfaces.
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
