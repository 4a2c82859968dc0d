' Stand-in for Microsoft SQL Server: TDS 7.4 packets and tokens (only those SqlClient needs here).

''' <summary>Builds the tokens of one response; Session sends them as packets.</summary>
Class TdsWriter
    Public ReadOnly Buffer As New MemoryStream
    ReadOnly W As New BinaryWriter(Buffer)
    ''' <summary>SQL_Latin1_General_CP1_CI_AS.</summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Const DoneMore As Integer = &H1, DoneError As Integer = &H2, DoneCount As Integer = &H10, DoneAttn As Integer = &H20
    Public Const CmdSelect As Integer = &HC1, CmdInsert As Integer = &HC3

    Sub B(v As Integer)
        W.Write(CByte(v And &HFF))
    End Sub
    Sub U16(v As Integer)
        W.Write(CUShort(v And &HFFFF))
    End Sub
    Sub I32(v As Integer)
        W.Write(v)
    End Sub
    Sub I64(v As Long)
        W.Write(v)
    End Sub
    Sub Raw(bytes As Byte())
        W.Write(bytes)
    End Sub
    ''' <summary>B_VARCHAR: length in characters (one byte), UTF-16.</summary>
    Sub BVarchar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        B(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    ''' <summary>US_VARCHAR: length in characters (two bytes), UTF-16.</summary>
    Sub UsVarchar(s As String)
        If s.Length > 32000 Then s = s.Substring(0, 32000)
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub LoginAck()
        Dim prog As String = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + prog.Length * 2 + 4)
        B(1) : Raw(New Byte() {&H74, 0, 0, 4})
        BVarchar(prog)
        Raw(New Byte() {16, 0, 0, 0})
    End Sub

    Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        B(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length)) : B(type)
        BVarchar(newValue) : BVarchar(oldValue)
    End Sub

    ''' <summary>ENVCHANGE with B_VARBYTE values (collation, transaction descriptors).</summary>
    Sub EnvChangeBytes(type As Integer, newValue As Byte(), oldValue As Byte())
        B(&HE3) : U16(3 + newValue.Length + oldValue.Length) : B(type)
        B(newValue.Length) : Raw(newValue)
        B(oldValue.Length) : Raw(oldValue)
    End Sub

    Sub Done(status As Integer, curCmd As Integer, count As Long)
        B(&HFD) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Sub ErrorToken(number As Integer, message As String)
        Dim server As String = "SqlServer"
        If message.Length > 32000 Then message = message.Substring(0, 32000)
        B(&HAA) : U16(4 + 1 + 1 + 2 + message.Length * 2 + 1 + server.Length * 2 + 1 + 4)
        I32(number) : B(1) : B(16)
        UsVarchar(message) : BVarchar(server) : BVarchar("") : I32(1)
    End Sub

    ''' <summary>PLP nvarchar(max) value: total length, one chunk, terminator.</summary>
    Sub PlpString(s As String)
        If s Is Nothing Then
            I64(-1) : Return
        End If
        Dim bytes = Encoding.Unicode.GetBytes(s)
        I64(bytes.Length)
        If bytes.Length > 0 Then I32(bytes.Length) : Raw(bytes)
        I32(0)
    End Sub

    ''' <summary>DATETIME: days since 1900-01-01 and 1/300 seconds since midnight.</summary>
    Sub DateTime8(d As DateTime)
        Dim days As Integer = (d.Date - New DateTime(1900, 1, 1)).Days
        Dim ticks As Long = (d.TimeOfDay.Ticks * 3 + 50000) \ 100000
        If ticks >= 25920000 Then days += 1 : ticks = 0
        I32(days) : I32(CInt(ticks))
    End Sub
End Class

''' <summary>Reads the values of a request's payload.</summary>
Class TdsReader
    ReadOnly R As BinaryReader
    ReadOnly S As MemoryStream

    Sub New(payload As Byte())
        S = New MemoryStream(payload)
        R = New BinaryReader(S)
    End Sub

    ReadOnly Property AtEnd As Boolean
        Get
            Return S.Position >= S.Length
        End Get
    End Property

    Function B() As Integer
        Return R.ReadByte()
    End Function
    Function U16() As Integer
        Return R.ReadUInt16()
    End Function
    Function I32() As Integer
        Return R.ReadInt32()
    End Function
    Function Bytes(n As Integer) As Byte()
        Return R.ReadBytes(n)
    End Function
    Function BVarchar() As String
        Return Encoding.Unicode.GetString(R.ReadBytes(B() * 2))
    End Function
    Function Rest() As Byte()
        Return R.ReadBytes(CInt(S.Length - S.Position))
    End Function

    Sub SkipAllHeaders()
        Dim total As Integer = I32()
        S.Position += total - 4
    End Sub

    ''' <summary>Reads TYPE_INFO and then the value of one RPC parameter.</summary>
    Function ParamValue() As Object
        Dim type As Integer = B()
        Select Case type
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24 ' INTN BITN FLTN MONEYN DATETIMN GUID
                B()
                Dim len As Integer = B()
                If len = 0 Then Return DBNull.Value
                Dim v = Bytes(len)
                Select Case type
                    Case &H26
                        Select Case len
                            Case 1 : Return CLng(v(0))
                            Case 2 : Return CLng(BitConverter.ToInt16(v, 0))
                            Case 4 : Return CLng(BitConverter.ToInt32(v, 0))
                            Case Else : Return BitConverter.ToInt64(v, 0)
                        End Select
                    Case &H68 : Return v(0) <> 0
                    Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(v, 0)), BitConverter.ToDouble(v, 0))
                    Case &H6E
                        Dim money As Long = If(len = 4, BitConverter.ToInt32(v, 0),
                                               (CLng(BitConverter.ToInt32(v, 0)) << 32) Or BitConverter.ToUInt32(v, 4))
                        Return money / 10000D
                    Case &H6F
                        If len = 4 Then
                            Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(v, 0)).AddMinutes(BitConverter.ToUInt16(v, 2))
                        End If
                        Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(v, 0)).AddTicks((BitConverter.ToUInt32(v, 4) * 100000L + 1) \ 3)
                    Case Else : Return New Guid(v)
                End Select
            Case &H6A, &H6C ' DECIMALN NUMERICN
                B() : B()
                Dim scale As Integer = B()
                Dim len As Integer = B()
                If len = 0 Then Return DBNull.Value
                Dim positive As Boolean = B() = 1
                Dim m = New Byte(15) {}
                Array.Copy(Bytes(len - 1), m, len - 1)
                Return New Decimal(BitConverter.ToInt32(m, 0), BitConverter.ToInt32(m, 4), BitConverter.ToInt32(m, 8), Not positive, CByte(scale))
            Case &H28 ' DATEN
                Dim len As Integer = B()
                If len = 0 Then Return DBNull.Value
                Return New DateOnlyValue With {.Value = Date3(Bytes(3))}
            Case &H29, &H2A, &H2B ' TIMEN DATETIME2N DATETIMEOFFSETN
                Dim scale As Integer = B()
                Dim len As Integer = B()
                If len = 0 Then Return DBNull.Value
                Dim v = Bytes(len)
                Dim timeLen As Integer = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim units As Long = 0
                For k As Integer = timeLen - 1 To 0 Step -1
                    units = (units << 8) Or v(k)
                Next
                Dim time As New TimeSpan(units * CLng(Math.Pow(10, 7 - scale)))
                If type = &H29 Then Return time
                Dim d As DateTime = Date3(New Byte() {v(timeLen), v(timeLen + 1), v(timeLen + 2)}).Add(time)
                If type = &H2A Then Return d
                Dim offset As Integer = BitConverter.ToInt16(v, timeLen + 3)
                Return New DateTimeOffset(d.AddMinutes(offset), TimeSpan.FromMinutes(offset))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR NCHAR VARCHAR CHAR VARBINARY BINARY
                Dim max As Integer = U16()
                If type <> &HA5 AndAlso type <> &HAD Then Bytes(5)
                Dim data As Byte()
                If max = &HFFFF Then
                    data = Plp()
                Else
                    Dim len As Integer = U16()
                    data = If(len = &HFFFF, Nothing, Bytes(len))
                End If
                If data Is Nothing Then Return DBNull.Value
                If type = &HE7 OrElse type = &HEF Then Return Encoding.Unicode.GetString(data)
                ' VARCHAR and CHAR values are decoded as ISO-8859-1 and the five collation bytes
                ' are ignored. SQL Server uses the collation's code page, so under code page 1252
                ' bytes 0x80–0x9F, such as the euro sign, decode differently.
                If type = &HA7 OrElse type = &HAF Then Return Encoding.GetEncoding(28591).GetString(data)
                Return data
            Case Else
                ' Types not listed, such as xml, sql_variant, text or table-valued parameters,
                ' throw here, although SQL Server accepts them.
                Throw New NotSupportedException("The SQL Server stand-in does not take parameters of TDS type 0x" & type.ToString("X2"))
        End Select
    End Function

    Function Plp() As Byte()
        Dim total As Long = R.ReadInt64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream
        Do
            Dim chunk As Integer = I32()
            If chunk = 0 Then Exit Do
            ms.Write(Bytes(chunk), 0, chunk)
        Loop
        Return ms.ToArray()
    End Function

    Shared Function Date3(v As Byte()) As DateTime
        Return New DateTime(1, 1, 1).AddDays(CInt(v(0)) Or (CInt(v(1)) << 8) Or (CInt(v(2)) << 16))
    End Function
End Class

''' <summary>A DATE parameter (sent without a time of day).</summary>
Class DateOnlyValue
    Public Value As DateTime
End Class
