' Stand-in for Microsoft SQL Server: one client connection, served on its own PostgreSQL connection.

Class Session
    ReadOnly Client As TcpClient
    ReadOnly Net As NetworkStream
    ReadOnly PgConnectionString As String
    Dim Pg As NpgsqlConnection
    Dim Tx As NpgsqlTransaction
    Dim TxId As Long
    Dim PacketSize As Integer = 4096
    Dim AgreedPacketSize As Integer = 4096
    Dim PacketId As Integer

    Sub New(client As TcpClient, pgConnectionString As String)
        Me.Client = client
        Net = client.GetStream()
        Me.PgConnectionString = pgConnectionString
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Integer, status As Integer
                Dim payload = ReadMessage(type, status)
                If payload Is Nothing Then Exit Do
                ' Pooled connections ask for a reset: end what the last user left open.
                If (status And &H8) <> 0 AndAlso Tx IsNot Nothing Then EndTransaction(False)
                Select Case type
                    Case 18 : Send(PreloginResponse())
                    Case 16
                        Send(Login(payload))
                        PacketSize = AgreedPacketSize
                    Case 1 : Send(Batch(payload))
                    Case 3 : Send(Rpc(payload))
                    Case 14 : Send(TransactionRequest(payload))
                    ' Acknowledges the attention signal only: statements run to completion before
                    ' the next message is read, so nothing is cancelled, whereas SQL Server stops
                    ' the running batch.
                    Case 6
                        Dim w As New TdsWriter
                        w.Done(TdsWriter.DoneAttn, 0, 0)
                        Send(w)
                    Case Else
                        Dim w As New TdsWriter
                        w.ErrorToken(50000, "The SQL Server stand-in does not take TDS messages of type " & type)
                        w.Done(TdsWriter.DoneError, 0, 0)
                        Send(w)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.ToString())
        Finally
            Try
                If Pg IsNot Nothing Then Pg.Dispose()
            Catch
            End Try
            Client.Close()
        End Try
    End Sub

    ''' <summary>Reads the packets of one message; Nothing when the client has gone.</summary>
    Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream
        Dim first As Boolean = True
        Do
            Dim header = ReadExact(8)
            If header Is Nothing Then Return Nothing
            Dim length As Integer = (CInt(header(2)) << 8) Or header(3)
            If first Then type = header(0) : status = header(1) : first = False
            Dim body = ReadExact(length - 8)
            If body Is Nothing Then Return Nothing
            ms.Write(body, 0, body.Length)
            If (header(1) And 1) = 1 Then Return ms.ToArray()
        Loop
    End Function

    Function ReadExact(n As Integer) As Byte()
        Dim buf = New Byte(n - 1) {}
        Dim got As Integer = 0
        While got < n
            Dim r As Integer = Net.Read(buf, got, n - got)
            If r <= 0 Then Return Nothing
            got += r
        End While
        Return buf
    End Function

    ''' <summary>Sends a response as tabular-result packets of the agreed size.</summary>
    Sub Send(w As TdsWriter)
        Dim data = w.Buffer.ToArray()
        Dim room As Integer = PacketSize - 8
        Dim offset As Integer = 0
        Dim out As New MemoryStream
        Do
            Dim n As Integer = Math.Min(room, data.Length - offset)
            Dim last As Boolean = offset + n >= data.Length
            PacketId = (PacketId + 1) And &HFF
            ' The SPID field is the same for every session here, unlike SQL Server, which gives
            ' each connection its own.
            out.Write(New Byte() {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And &HFF), 0, 51, CByte(PacketId), 0}, 0, 8)
            out.Write(data, offset, n)
            offset += n
            If last Then Exit Do
        Loop
        Dim bytes = out.ToArray()
        Net.Write(bytes, 0, bytes.Length)
    End Sub

    Function PreloginResponse() As TdsWriter
        ' VERSION, ENCRYPTION = NOT_SUP, INSTOPT, THREADID, MARS off.
        Dim w As New TdsWriter
        Dim options = New Integer(,) {{0, 6}, {1, 1}, {2, 1}, {3, 4}, {4, 1}}
        Dim offset As Integer = 5 * 5 + 1
        For k As Integer = 0 To 4
            w.B(options(k, 0)) : w.B(offset >> 8) : w.B(offset) : w.B(0) : w.B(options(k, 1))
            offset += options(k, 1)
        Next
        w.B(&HFF)
        w.Raw(New Byte() {16, 0, 0, 0, 0, 0}) : w.B(2) : w.B(0) : w.I32(0) : w.B(0)
        Return w
    End Function

    Function Login(payload As Byte()) As TdsWriter
        Dim wanted As Integer = BitConverter.ToInt32(payload, 8)
        Dim dbOffset As Integer = BitConverter.ToUInt16(payload, 68)
        Dim dbLength As Integer = BitConverter.ToUInt16(payload, 70)
        ' Neither the user name nor the password is checked: any login succeeds once PostgreSQL
        ' opens, unlike SQL Server's authentication.
        Dim database As String = If(dbLength > 0, Encoding.Unicode.GetString(payload, dbOffset, dbLength * 2), "master")
        Dim w As New TdsWriter
        Try
            Pg = New NpgsqlConnection(PgConnectionString)
            Pg.Open()
            Using cmd As New NpgsqlCommand("SET DateStyle = 'ISO, DMY'", Pg)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            w.ErrorToken(18456, "Login failed: PostgreSQL: " & ex.Message)
            w.Done(TdsWriter.DoneError, 0, 0)
            Return w
        End Try
        Dim size As Integer = If(wanted >= 512 AndAlso wanted <= 32767, wanted, 4096)
        ' The requested database is only echoed back; every session uses the database of the
        ' PostgreSQL connection string, where SQL Server would switch to it or fail the login.
        w.EnvChange(1, database, "master")
        w.LoginAck()
        w.EnvChange(4, size.ToString(CultureInfo.InvariantCulture), "4096")
        w.EnvChangeBytes(7, TdsWriter.Collation, New Byte() {})
        w.Done(0, 0, 0)
        AgreedPacketSize = size
        Return w
    End Function

    Function Batch(payload As Byte()) As TdsWriter
        Dim r As New TdsReader(payload)
        r.SkipAllHeaders()
        Return Execute(Encoding.Unicode.GetString(r.Rest()), New List(Of NpgsqlParameter))
    End Function

    Function Rpc(payload As Byte()) As TdsWriter
        Dim r As New TdsReader(payload)
        Dim w As New TdsWriter
        Dim parameters As New List(Of NpgsqlParameter)
        Dim sql As String = Nothing
        Try
            r.SkipAllHeaders()
            Dim nameLength As Integer = r.U16()
            Dim procedure As String
            If nameLength = &HFFFF Then
                Dim id As Integer = r.U16()
                procedure = If(id = 10, "sp_executesql", "procedure id " & id)
            Else
                procedure = Encoding.Unicode.GetString(r.Bytes(nameLength * 2))
            End If
            If Not procedure.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("The SQL Server stand-in runs no stored procedures: " & procedure)
            End If
            r.U16() ' option flags
            Dim index As Integer = 0
            While Not r.AtEnd
                Dim paramNameLength As Integer = r.B()
                ' 0x80 or 0xFF would start a second request in the same message: not used here.
                If paramNameLength = &H80 OrElse paramNameLength = &HFF Then Exit While
                Dim name As String = Encoding.Unicode.GetString(r.Bytes(paramNameLength * 2))
                r.B() ' status flags
                Dim value = r.ParamValue()
                ' The second parameter, sp_executesql's declaration of parameter types, is
                ' dropped, so the declared types play no part here as they do in SQL Server.
                If index = 0 Then
                    sql = CStr(value)
                ElseIf index > 1 Then
                    parameters.Add(ToPg(name.TrimStart("@"c), value))
                End If
                index += 1
            End While
        Catch ex As Exception
            w.ErrorToken(50000, ex.Message)
            w.Done(TdsWriter.DoneError, 0, 0)
            Return w
        End Try
        Return Execute(sql, parameters)
    End Function

    ''' <summary>Every parameter goes untyped, as text, so PostgreSQL types it from where it is used.</summary>
    Shared Function ToPg(name As String, value As Object) As NpgsqlParameter
        Dim p As New NpgsqlParameter(name, NpgsqlDbType.Unknown)
        Dim inv = CultureInfo.InvariantCulture
        Select Case True
            Case value Is DBNull.Value : p.Value = DBNull.Value
            Case TypeOf value Is Byte()
                p.NpgsqlDbType = NpgsqlDbType.Bytea
                p.Value = value
            Case TypeOf value Is Boolean : p.Value = If(CBool(value), "1", "0")
            Case TypeOf value Is DateOnlyValue : p.Value = CType(value, DateOnlyValue).Value.ToString("yyyy-MM-dd", inv)
            Case TypeOf value Is DateTime : p.Value = CDate(value).ToString("yyyy-MM-dd HH:mm:ss.fff", inv)
            Case TypeOf value Is DateTimeOffset : p.Value = CType(value, DateTimeOffset).ToString("yyyy-MM-dd HH:mm:ss.fffzzz", inv)
            Case TypeOf value Is TimeSpan : p.Value = CType(value, TimeSpan).ToString("c", inv)
            Case TypeOf value Is Double : p.Value = CDbl(value).ToString("R", inv)
            Case TypeOf value Is IFormattable : p.Value = CType(value, IFormattable).ToString(Nothing, inv)
            Case Else : p.Value = value.ToString()
        End Select
        Return p
    End Function

    Function Execute(sql As String, parameters As List(Of NpgsqlParameter)) As TdsWriter
        Dim w As New TdsWriter
        Dim statements As List(Of Statement)
        Try
            statements = SqlText.Prepare(If(sql, ""))
        Catch ex As Exception
            w.ErrorToken(102, ex.Message)
            w.Done(TdsWriter.DoneError, 0, 0)
            Return w
        End Try
        If statements.Count = 0 Then w.Done(0, 0, 0)
        For k As Integer = 0 To statements.Count - 1
            Dim more As Integer = If(k < statements.Count - 1, TdsWriter.DoneMore, 0)
            Dim st = statements(k)
            If st.NoOp Then
                w.Done(more, 0, 0)
                Continue For
            End If
            Dim inTx As Boolean = Tx IsNot Nothing
            Try
                If inTx Then Tx.Save("tds_statement")
                Using cmd As New NpgsqlCommand(st.Sql, Pg, Tx)
                    cmd.CommandTimeout = 0
                    For Each p In parameters
                        cmd.Parameters.Add(p.Clone())
                    Next
                    Using rdr = cmd.ExecuteReader()
                        If rdr.FieldCount > 0 Then
                            Results.Write(w, rdr, st, more)
                        Else
                            rdr.Close()
                            If rdr.RecordsAffected >= 0 Then
                                ' Every row-count DONE says INSERT, whatever the statement was,
                                ' where SQL Server names the actual command.
                                w.Done(more Or TdsWriter.DoneCount, TdsWriter.CmdInsert, rdr.RecordsAffected)
                            Else
                                w.Done(more, 0, 0)
                            End If
                        End If
                    End Using
                End Using
                If inTx Then Tx.Release("tds_statement")
            Catch ex As Exception
                If inTx Then
                    Try
                        Tx.Rollback("tds_statement")
                    Catch
                    End Try
                End If
                Dim pgEx = TryCast(ex, PostgresException)
                w.ErrorToken(ErrorNumber(pgEx), If(pgEx IsNot Nothing, pgEx.MessageText, ex.Message))
                w.Done(TdsWriter.DoneError, 0, 0)
                ' The rest of the batch is skipped after any error, while SQL Server goes on after
                ' many statement-level errors such as a key violation.
                Exit For
            End Try
        Next
        Return w
    End Function

    ''' <summary>The SQL Server error number for the commonest PostgreSQL errors.</summary>
    Shared Function ErrorNumber(ex As PostgresException) As Integer
        If ex Is Nothing Then Return 50000
        Select Case ex.SqlState
            Case "23505" : Return 2627
            Case "23503" : Return 547
            Case "23502" : Return 515
            Case "42P01" : Return 208
            Case "42703" : Return 207
            Case "42601" : Return 102
            Case "22P02" : Return 245
            Case "22007", "22008" : Return 241
            Case "22001" : Return 8152
            Case "22012" : Return 8134
            ' Other PostgreSQL errors all become 50000, not the specific numbers SQL Server would
            ' raise.
            Case Else : Return 50000
        End Select
    End Function

    Function TransactionRequest(payload As Byte()) As TdsWriter
        Dim r As New TdsReader(payload)
        r.SkipAllHeaders()
        Dim request As Integer = r.U16()
        Dim w As New TdsWriter
        Try
            Select Case request
                Case 5 ' begin
                    If Tx IsNot Nothing Then Throw New InvalidOperationException("A transaction is already open on this connection.")
                    Tx = Pg.BeginTransaction()
                    TxId += 1
                    w.EnvChangeBytes(8, BitConverter.GetBytes(TxId), New Byte() {})
                Case 7, 8 ' commit, rollback: name, then flags
                    Dim savepoint As String = If(r.AtEnd, "", r.BVarchar())
                    If Tx Is Nothing Then Throw New InvalidOperationException("The transaction request has no corresponding BEGIN TRANSACTION.")
                    If request = 8 AndAlso savepoint <> "" Then
                        Tx.Rollback(savepoint)
                    Else
                        w.EnvChangeBytes(If(request = 7, 9, 10), New Byte() {}, BitConverter.GetBytes(TxId))
                        EndTransaction(request = 7)
                    End If
                Case 9 ' save
                    Dim savepoint As String = r.BVarchar()
                    If Tx Is Nothing Then Throw New InvalidOperationException("There is no transaction to save.")
                    Tx.Save(savepoint)
            End Select
            w.Done(0, 0, 0)
        Catch ex As Exception
            w = New TdsWriter
            w.ErrorToken(3902, ex.Message)
            w.Done(TdsWriter.DoneError, 0, 0)
        End Try
        Return w
    End Function

    Sub EndTransaction(commit As Boolean)
        Dim t = Tx
        Tx = Nothing
        If commit Then t.Commit() Else t.Rollback()
        t.Dispose()
    End Sub
End Class
