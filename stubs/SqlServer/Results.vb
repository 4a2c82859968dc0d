' Stand-in for Microsoft SQL Server: writes a PostgreSQL result set as COLMETADATA, ROW and DONE tokens.

Module Results
    ''' <summary>How a column goes out: I2/I4/I8 INTN, D DECIMALN, F FLTN, B BITN, T DATETIMN, S NVARCHAR(MAX).</summary>
    Function Kind(t As Type) As Char
        If t Is GetType(Short) Then Return "2"c
        If t Is GetType(Integer) Then Return "4"c
        If t Is GetType(Long) Then Return "8"c
        If t Is GetType(Decimal) Then Return "D"c
        If t Is GetType(Double) OrElse t Is GetType(Single) Then Return "F"c
        If t Is GetType(Boolean) Then Return "B"c
        If t Is GetType(DateTime) Then Return "T"c
        Return "S"c
    End Function

    Sub Write(w As TdsWriter, rdr As NpgsqlDataReader, st As Statement, more As Integer)
        Dim count As Integer = rdr.FieldCount
        Dim kinds = New Char(count - 1) {}
        For i As Integer = 0 To count - 1
            kinds(i) = Kind(rdr.GetFieldType(i))
        Next
        Dim rows As New List(Of Object())
        While rdr.Read()
            Dim row = New Object(count - 1) {}
            For i As Integer = 0 To count - 1
                row(i) = If(rdr.IsDBNull(i), Nothing, rdr.GetValue(i))
            Next
            rows.Add(row)
        End While

        ' Decimal columns: one scale that every row's value fits (a .NET decimal has 96 bits).
        Dim scales = New Integer(count - 1) {}
        For i As Integer = 0 To count - 1
            If kinds(i) <> "D"c Then Continue For
            Dim col As Integer = i, scale As Integer = 0
            For Each row In rows
                If row(col) IsNot Nothing Then scale = Math.Max(scale, (Decimal.GetBits(CDec(row(col)))(3) >> 16) And &HFF)
            Next
            While scale > 0 AndAlso Not rows.TrueForAll(Function(row) row(col) Is Nothing OrElse Rescale(CDec(row(col)), scale).HasValue)
                scale -= 1
            End While
            scales(i) = scale
        Next

        w.B(&H81) : w.U16(count)
        For i As Integer = 0 To count - 1
            ' Every column is reported nullable with user type 0, whatever PostgreSQL knows of it;
            ' SQL Server reports each column's own nullability.
            w.I32(0) : w.U16(1) ' user type; nullable
            Select Case kinds(i)
                Case "2"c, "4"c, "8"c : w.B(&H26) : w.B(If(kinds(i) = "2"c, 2, If(kinds(i) = "4"c, 4, 8)))
                ' Decimals always go out as precision 38 with a scale fitted to the rows, not with
                ' the column's declared precision and scale as SQL Server sends them.
                Case "D"c : w.B(&H6A) : w.B(17) : w.B(38) : w.B(scales(i))
                Case "F"c : w.B(&H6D) : w.B(8)
                Case "B"c : w.B(&H68) : w.B(1)
                Case "T"c : w.B(&H6F) : w.B(8)
                Case Else : w.B(&HE7) : w.U16(&HFFFF) : w.Raw(TdsWriter.Collation)
            End Select
            w.BVarchar(st.ColumnName(i, count, rdr.GetName(i)))
        Next

        For Each row In rows
            w.B(&HD1)
            For i As Integer = 0 To count - 1
                Dim v = row(i)
                If kinds(i) = "S"c Then
                    w.PlpString(If(v Is Nothing, Nothing, Text(v)))
                ElseIf v Is Nothing Then
                    w.B(0)
                Else
                    Select Case kinds(i)
                        Case "2"c : w.B(2) : w.U16(CShort(v))
                        Case "4"c : w.B(4) : w.I32(CInt(v))
                        Case "8"c : w.B(8) : w.I64(CLng(v))
                        Case "D"c
                            Dim d As Decimal = Rescale(CDec(v), scales(i)).Value
                            Dim bits = Decimal.GetBits(d)
                            w.B(17) : w.B(If(d < 0, 0, 1))
                            w.I32(bits(0)) : w.I32(bits(1)) : w.I32(bits(2)) : w.I32(0)
                        Case "F"c : w.B(8) : w.Raw(BitConverter.GetBytes(Convert.ToDouble(v)))
                        Case "B"c : w.B(1) : w.B(If(CBool(v), 1, 0))
                        Case "T"c : w.B(8) : w.DateTime8(If(CDate(v).Kind = DateTimeKind.Utc, CDate(v).ToLocalTime(), CDate(v)))
                    End Select
                End If
            Next
        Next
        w.Done(more Or TdsWriter.DoneCount, TdsWriter.CmdSelect, rows.Count)
    End Sub

    ''' <summary>The value with exactly this many decimals, or Nothing if that does not fit.</summary>
    Function Rescale(d As Decimal, scale As Integer) As Decimal?
        Dim r As Decimal = Math.Round(d, Math.Min(scale, 28))
        Dim current As Integer = (Decimal.GetBits(r)(3) >> 16) And &HFF
        ' Adding a zero with more decimals widens the scale (or rounds when the value has no room).
        If current < scale Then r += New Decimal(0, 0, 0, False, CByte(scale))
        If ((Decimal.GetBits(r)(3) >> 16) And &HFF) <> scale Then Return Nothing
        Return r
    End Function

    Function Text(v As Object) As String
        Dim f = TryCast(v, IFormattable)
        If f IsNot Nothing Then Return f.ToString(Nothing, CultureInfo.InvariantCulture)
        Dim bytes = TryCast(v, Byte())
        ' Binary values reach the client as hex text in an NVARCHAR column, not as VARBINARY bytes
        ' as SQL Server returns them.
        If bytes IsNot Nothing Then Return "0x" & BitConverter.ToString(bytes).Replace("-", "")
        Return v.ToString()
    End Function
End Module
