' Stand-in for Microsoft SQL Server: splits a T-SQL batch into statements, rewrites the few
' T-SQL forms PostgreSQL rejects, and recovers the spelling of result column names.

''' <summary>One token of SQL text with the blanks and comments before it.</summary>
Class Tok
    Public Pre As String = " "
    Public Text As String
    ''' <summary>W word, Q quoted name, S string, N number, P @parameter, Y symbol, X rewritten text.</summary>
    Public Kind As Char

    Sub New(kind As Char, text As String)
        Me.Kind = kind
        Me.Text = text
    End Sub

    Function Is_(word As String) As Boolean
        Return Kind = "W"c AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
    End Function
End Class

''' <summary>One statement ready for PostgreSQL.</summary>
Class Statement
    Public Sql As String
    ''' <summary>A T-SQL SET option that has no PostgreSQL meaning: answered with DONE only.</summary>
    Public NoOp As Boolean
    ''' <summary>Spelling of each top-level select item (Nothing where unknown), or Nothing.</summary>
    Public Items As List(Of String)
    ''' <summary>Spelling of every name in the statement, by lower case.</summary>
    Public Names As New Dictionary(Of String, String)

    ''' <summary>
    ''' Sometimes no select item supplies the spelling, as with columns from *. Then the name takes
    ''' its first spelling anywhere in the statement, or stays as PostgreSQL reports it. SQL Server
    ''' reports the column as the table declares it.
    ''' </summary>
    Function ColumnName(index As Integer, count As Integer, pgName As String) As String
        If Items IsNot Nothing AndAlso Items.Count = count AndAlso Items(index) IsNot Nothing AndAlso
           String.Equals(Items(index), pgName, StringComparison.OrdinalIgnoreCase) Then Return Items(index)
        Dim spelled As String = Nothing
        If Names.TryGetValue(pgName.ToLowerInvariant(), spelled) Then Return spelled
        Return pgName
    End Function
End Class

Module SqlText
    ''' <summary>
    ''' Every option in this set is dropped and answered with DONE only. Unlike SQL Server, SET
    ''' ROWCOUNT does not limit rows here, SET DATEFORMAT does not change how date text is read, and
    ''' SET IDENTITY_INSERT or SET TRANSACTION ISOLATION LEVEL change nothing.
    ''' </summary>
    ReadOnly NoOpSet As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "nocount", "fmtonly", "no_browsetable", "dateformat", "language", "arithabort", "concat_null_yields_null",
        "quoted_identifier", "xact_abort", "textsize", "deadlock_priority", "lock_timeout", "implicit_transactions",
        "cursor_close_on_commit", "numeric_roundabort", "transaction", "rowcount", "identity_insert", "datefirst"}
    ReadOnly EndOfSelectList As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "from", "into", "where", "group", "having", "order", "union", "except", "intersect", "limit", "offset", "for", "window"}
    ReadOnly NotNames As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"end", "null", "true", "false"}

    ''' <summary>Splits a batch at top-level semicolons and translates each statement.</summary>
    Function Prepare(batch As String) As List(Of Statement)
        Dim result As New List(Of Statement)
        Dim current As New List(Of Tok)
        Dim depth As Integer = 0
        Dim toks = Tokenize(batch)
        For k As Integer = 0 To toks.Count - 1
            Dim t = toks(k)
            If t.Kind = "Y"c AndAlso t.Text = "(" Then depth += 1
            If t.Kind = "Y"c AndAlso t.Text = ")" Then depth -= 1
            ' T-SQL needs no semicolon: SqlClient itself sends "Select ... SET NO_BROWSETABLE OFF;".
            Dim optionFollows As Boolean = depth <= 0 AndAlso current.Count > 0 AndAlso IsSetOption(toks, k)
            If (t.Kind = "Y"c AndAlso t.Text = ";" AndAlso depth <= 0) OrElse optionFollows Then
                If current.Count > 0 Then result.Add(Translate(current))
                current = New List(Of Tok)
                depth = 0
            End If
            If Not (t.Kind = "Y"c AndAlso t.Text = ";") Then current.Add(t)
        Next
        If current.Count > 0 Then result.Add(Translate(current))
        Return result
    End Function

    ''' <summary>SET of a T-SQL session option (SET NOCOUNT ON, SET DATEFORMAT dmy, ...) at toks(k).</summary>
    Function IsSetOption(toks As List(Of Tok), k As Integer) As Boolean
        Return k + 2 < toks.Count AndAlso toks(k).Is_("set") AndAlso toks(k + 1).Kind = "W"c AndAlso toks(k + 2).Text <> "=" AndAlso
            (NoOpSet.Contains(toks(k + 1).Text) OrElse toks(k + 1).Text.StartsWith("ansi_", StringComparison.OrdinalIgnoreCase))
    End Function

    Function Tokenize(s As String) As List(Of Tok)
        Dim list As New List(Of Tok)
        Dim i As Integer = 0, n As Integer = s.Length
        Dim pre As New StringBuilder
        While i < n
            Dim c As Char = s(i)
            Dim start As Integer = i
            If Char.IsWhiteSpace(c) Then
                pre.Append(c) : i += 1 : Continue While
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf(0) : i += 1 : End While
                pre.Append(s, start, i - start) : Continue While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim e As Integer = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2)
                pre.Append(s, start, i - start) : Continue While
            End If
            Dim t As Tok
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                ' N'...' is national text in T-SQL; PostgreSQL would make it char(n): drop the N.
                If c <> "'"c Then i += 1 : start = i
                i += 1
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then i += 2 Else Exit While
                    Else
                        i += 1
                    End If
                End While
                i = Math.Min(i + 1, n)
                t = New Tok("S"c, s.Substring(start, i - start))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close As Char = If(c = "["c, "]"c, """"c)
                Dim e As Integer = s.IndexOf(close, i + 1)
                If e < 0 Then e = n - 1
                Dim name As String = s.Substring(i + 1, e - i - 1)
                i = e + 1
                If c = "["c AndAlso Regex.IsMatch(name, "^[A-Za-z_][A-Za-z0-9_]*$") Then
                    t = New Tok("W"c, name)
                Else
                    t = New Tok("Q"c, """" & name.Replace("""", """""") & """")
                End If
            ElseIf c = "@"c Then
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "#"c OrElse s(i) = "$"c)
                    i += 1
                End While
                t = New Tok(If(i - start > 1, "P"c, "Y"c), s.Substring(start, i - start))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < n AndAlso
                   (Char.IsDigit(s(i + 1)) OrElse ((s(i + 1) = "-"c OrElse s(i + 1) = "+"c) AndAlso i + 2 < n AndAlso Char.IsDigit(s(i + 2)))) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                t = New Tok("N"c, s.Substring(start, i - start))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "#"c OrElse s(i) = "$"c)
                    i += 1
                End While
                t = New Tok("W"c, s.Substring(start, i - start))
            Else
                Dim two As String = If(i + 1 < n, s.Substring(i, 2), "")
                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "::" OrElse two = "||" Then
                    i += 2
                Else
                    i += 1
                End If
                t = New Tok("Y"c, s.Substring(start, i - start))
            End If
            t.Pre = pre.ToString()
            pre.Clear()
            list.Add(t)
        End While
        Return list
    End Function

    Function Translate(toks As List(Of Tok)) As Statement
        Dim st As New Statement
        If IsSetOption(toks, 0) Then
            st.NoOp = True
            Return st
        End If

        ' Delete T Where ... : PostgreSQL needs FROM.
        If toks.Count >= 2 AndAlso toks(0).Is_("delete") AndAlso Not toks(1).Is_("from") Then
            toks.Insert(1, New Tok("W"c, "FROM"))
        End If

        For i As Integer = toks.Count - 1 To 0 Step -1
            Dim t = toks(i)
            Dim nextIsParen As Boolean = i + 1 < toks.Count AndAlso toks(i + 1).Text = "("
            If (t.Is_("convert") OrElse t.Is_("cast")) AndAlso nextIsParen Then
                RewriteConvert(toks, i)
            ElseIf t.Is_("like") Then
                ' SQL Server's usual collation is case-insensitive: its LIKE is PostgreSQL's ILIKE.
                toks(i) = New Tok("X"c, "ILIKE") With {.Pre = t.Pre}
            End If
        Next

        Dim sb As New StringBuilder
        For Each t In toks
            sb.Append(t.Pre).Append(t.Text)
        Next
        st.Sql = sb.ToString()
        FindNames(toks, st)
        Return st
    End Function

    ''' <summary>Index of the parenthesis closing the one at open, or toks.Count.</summary>
    Function CloseOf(toks As List(Of Tok), open As Integer) As Integer
        Dim depth As Integer = 0
        For j As Integer = open To toks.Count - 1
            If toks(j).Kind = "Y"c AndAlso toks(j).Text = "(" Then depth += 1
            If toks(j).Kind = "Y"c AndAlso toks(j).Text = ")" Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return toks.Count
    End Function

    Function Join(toks As List(Of Tok), first As Integer, last As Integer) As String
        Dim sb As New StringBuilder
        For j As Integer = first To last
            sb.Append(If(j = first, "", toks(j).Pre)).Append(toks(j).Text)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Convert(type, x[, style]) and Cast(x As type) to a PostgreSQL cast.</summary>
    Sub RewriteConvert(toks As List(Of Tok), i As Integer)
        Dim open As Integer = i + 1
        Dim close As Integer = CloseOf(toks, open)
        If close >= toks.Count Then Return
        ' Top-level commas (Convert) or the last top-level AS (Cast) inside the parentheses.
        Dim commas As New List(Of Integer)
        Dim asAt As Integer = -1
        Dim depth As Integer = 0
        For j As Integer = open + 1 To close - 1
            If toks(j).Text = "(" Then depth += 1
            If toks(j).Text = ")" Then depth -= 1
            If depth = 0 AndAlso toks(j).Kind = "Y"c AndAlso toks(j).Text = "," Then commas.Add(j)
            If depth = 0 AndAlso toks(j).Is_("as") Then asAt = j
        Next
        Dim expr As String, typeText As String, style As String = Nothing
        If toks(i).Is_("cast") Then
            If asAt < 0 Then Return
            expr = Join(toks, open + 1, asAt - 1)
            typeText = MapType(toks, asAt + 1, close - 1)
        Else
            If commas.Count = 0 Then Return
            typeText = MapType(toks, open + 1, commas(0) - 1)
            Dim exprEnd As Integer = If(commas.Count > 1, commas(1) - 1, close - 1)
            expr = Join(toks, commas(0) + 1, exprEnd)
            If commas.Count > 1 Then style = Join(toks, commas(1) + 1, close - 1)
        End If
        ' Only string and date targets pass the style on. For any other type, such as
        ' Convert(varbinary, x, 2), the style is dropped, while SQL Server applies it.
        If style IsNot Nothing Then
            Dim lower = typeText.ToLowerInvariant()
            If lower.StartsWith("varchar") OrElse lower.StartsWith("char") OrElse lower = "text" Then
                expr = "tsql_style(" & expr & ", " & style & ")"
            ElseIf lower.StartsWith("timestamp") OrElse lower = "date" Then
                expr = "tsql_todate(" & expr & ", " & style & ")"
            End If
        End If
        Dim pre As String = toks(i).Pre
        toks.RemoveRange(i, close - i + 1)
        toks.Insert(i, New Tok("X"c, "CAST(" & expr & " AS " & typeText & ")") With {.Pre = pre})
    End Sub

    ''' <summary>A T-SQL type name (tokens first..last) as PostgreSQL spells it.</summary>
    Function MapType(toks As List(Of Tok), first As Integer, last As Integer) As String
        If last < first Then Return "text"
        Dim name As String = toks(first).Text.ToLowerInvariant()
        Dim rest As String = If(last > first, Join(toks, first + 1, last), "")
        Select Case name
            Case "nvarchar", "varchar"
                ' A Convert or Cast to varchar or nvarchar without a length gives unbounded
                ' varchar here, whereas SQL Server cuts the value to 30 characters.
                Return If(rest.ToLowerInvariant().Contains("max") OrElse rest = "", "varchar", "varchar" & rest)
            Case "nchar", "char" : Return "char" & rest
            Case "ntext", "text" : Return "text"
            ' bit and tinyint both become smallint, so a cast keeps values such as 5 or -1. SQL
            ' Server turns any nonzero value into 1 for bit and rejects -1 for tinyint.
            Case "tinyint", "bit" : Return "smallint"
            Case "float" : Return "float8"
            Case "real" : Return "float4"
            Case "money", "smallmoney" : Return "numeric(19,4)"
            ' These types become timestamp, which keeps microseconds. SQL Server rounds datetime
            ' to 1/300 second and smalldatetime to the minute.
            Case "datetime", "datetime2", "smalldatetime" : Return "timestamp"
            Case "uniqueidentifier" : Return "uuid"
            Case Else : Return Join(toks, first, last)
        End Select
    End Function

    ''' <summary>Names of the top-level select items, and the spelling of every name.</summary>
    Sub FindNames(toks As List(Of Tok), st As Statement)
        Dim depth As Integer = 0
        Dim sel As Integer = -1
        For j As Integer = 0 To toks.Count - 1
            If toks(j).Text = "(" Then depth += 1
            If toks(j).Text = ")" Then depth -= 1
            If depth = 0 AndAlso toks(j).Is_("select") Then sel = j : Exit For
        Next
        If sel >= 0 Then
            Dim items As New List(Of String)
            Dim hasStar As Boolean = False
            Dim j As Integer = sel + 1
            If j < toks.Count AndAlso (toks(j).Is_("distinct") OrElse toks(j).Is_("all")) Then j += 1
            Dim last As Tok = Nothing
            depth = 0
            While True
                Dim atEnd As Boolean = j >= toks.Count OrElse
                    (depth = 0 AndAlso (toks(j).Text = "," OrElse (toks(j).Kind = "W"c AndAlso EndOfSelectList.Contains(toks(j).Text))))
                If atEnd Then
                    If last IsNot Nothing AndAlso last.Text = "*" Then hasStar = True
                    If last IsNot Nothing AndAlso (last.Kind = "Q"c OrElse (last.Kind = "W"c AndAlso Not NotNames.Contains(last.Text))) Then
                        items.Add(If(last.Kind = "Q"c, last.Text.Substring(1, last.Text.Length - 2), last.Text))
                    Else
                        items.Add(Nothing)
                    End If
                    If j >= toks.Count OrElse toks(j).Text <> "," Then Exit While
                    last = Nothing
                Else
                    If toks(j).Text = "(" Then depth += 1
                    If toks(j).Text = ")" Then depth -= 1
                    last = toks(j)
                End If
                j += 1
            End While
            If Not hasStar Then st.Items = items
            For Each name In items
                If name IsNot Nothing AndAlso Not st.Names.ContainsKey(name.ToLowerInvariant()) Then st.Names(name.ToLowerInvariant()) = name
            Next
        End If
        For Each t In toks
            If t.Kind = "W"c AndAlso Not st.Names.ContainsKey(t.Text.ToLowerInvariant()) Then st.Names(t.Text.ToLowerInvariant()) = t.Text
        Next
    End Sub
End Module
