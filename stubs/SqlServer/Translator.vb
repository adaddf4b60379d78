' SQL Server stand-in: replaces SQL Server, which can't be had here, by handing the work to PostgreSQL.
'
' Translator: the ONE place where T-SQL becomes PostgreSQL. It has two parts:
'   * SetupSql: functions, an operator and a cast created once in each database, for the T-SQL that
'     PostgreSQL can run as written once they exist: n/var/char columns are citext (the extension), so text
'     compares case-insensitively as under SQL Server's default collation, and string + and LTRIM
'     give citext too; CHARINDEX, STR, SCOPE_IDENTITY are functions; bit columns are boolean
'     and integer -> boolean is made an implicit cast, so bits compare with and take numbers;
'   * Rules: a list of rewrites applied in order to the tokens of each statement.
' T-SQL that PostgreSQL runs unchanged (CASE ... WHEN ... END, COUNT(*), GROUP BY, LTRIM, UPPER,
' LOWER, SUBSTRING, REPLACE, IN, LIKE, IS NULL ...) is left alone.
Imports System.Collections.Concurrent
Imports System.Text

Public Enum TokKind
    Space   ' white space and comments
    Word    ' identifier, keyword, @variable
    QIdent  ' [name] or "name"
    Str     ' 'text' or N'text'
    Num
    Sym
End Enum

Public Class Tok
    Public Kind As TokKind
    Public Text As String

    Public Sub New(kind As TokKind, text As String)
        Me.Kind = kind
        Me.Text = text
    End Sub

    Public Function IsWord(w As String) As Boolean
        Return Kind = TokKind.Word AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function IsSym(s As String) As Boolean
        Return Kind = TokKind.Sym AndAlso Text = s
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>One statement on its way through the rules.</summary>
Public Class Statement
    Public Toks As List(Of Tok)
    ''' <summary>T-SQL @names in the order of PostgreSQL's $1, $2 ... (lower case, with the @).</summary>
    Public ParamNames As New List(Of String)
    ''' <summary>First keyword, upper case: SELECT, INSERT, UPDATE, CREATE ...</summary>
    Public Verb As String = ""
    ''' <summary>The PostgreSQL text; Nothing when the statement is one to skip (SET NOCOUNT ON, USE x ...).</summary>
    Public Sql As String
    ''' <summary>The T-SQL as written, for giving result columns the spelling the query used.</summary>
    Public Original As List(Of Tok)

    Public ReadOnly Property IsDdl As Boolean
        Get
            Return Verb = "CREATE" OrElse Verb = "ALTER"
        End Get
    End Property
End Class

Public Module Translator

    ''' <summary>Created once in each database the stand-in serves (all of it may run again harmlessly).</summary>
    Public ReadOnly SetupSql As String() = {
        "CREATE EXTENSION IF NOT EXISTS citext",
        "CREATE OR REPLACE FUNCTION charindex(needle text, haystack text, start_at integer DEFAULT 1) RETURNS integer
         LANGUAGE sql IMMUTABLE AS $$
           SELECT CASE WHEN needle IS NULL OR haystack IS NULL THEN NULL
                       WHEN needle = '' THEN 0
                       WHEN coalesce(start_at, 1) <= 1 THEN strpos(lower(haystack), lower(needle))
                       WHEN strpos(lower(substr(haystack, start_at)), lower(needle)) = 0 THEN 0
                       ELSE strpos(lower(substr(haystack, start_at)), lower(needle)) + start_at - 1 END $$",
        "CREATE OR REPLACE FUNCTION str(n double precision, len integer DEFAULT 10, decimals integer DEFAULT 0) RETURNS text
         LANGUAGE sql IMMUTABLE AS $$
           SELECT CASE WHEN length(s) > len THEN repeat('*', len) ELSE lpad(s, len) END
           FROM (SELECT round(n::numeric, decimals)::text AS s) x $$",
        "CREATE OR REPLACE FUNCTION ltrim(s citext) RETURNS citext LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT ltrim(s::text)::citext $$",
        "CREATE OR REPLACE FUNCTION scope_identity() RETURNS numeric LANGUAGE plpgsql AS $$
         BEGIN RETURN lastval(); EXCEPTION WHEN object_not_in_prerequisite_state THEN RETURN NULL; END $$",
        "CREATE OR REPLACE FUNCTION tsql_concat(a text, b text) RETURNS citext LANGUAGE sql IMMUTABLE STRICT AS $$ SELECT (a || b)::citext $$",
        "DO $$ BEGIN
           IF NOT EXISTS (SELECT 1 FROM pg_operator WHERE oprname = '+' AND oprleft = 'text'::regtype AND oprright = 'text'::regtype
                          AND oprcode = 'tsql_concat'::regproc) THEN
             DROP OPERATOR IF EXISTS + (text, text);
             CREATE OPERATOR + (LEFTARG = text, RIGHTARG = text, FUNCTION = tsql_concat);
           END IF; END $$",
        "UPDATE pg_cast SET castcontext = 'i' WHERE castsource = 'integer'::regtype AND casttarget = 'boolean'::regtype AND castcontext <> 'i'"
    }

    ''' <summary>The rewrites, in the order they run. Each one takes the statement's tokens and changes them in place.</summary>
    Public ReadOnly Rules As (Name As String, Apply As Action(Of Statement))() = {
        Rule("N'...' literals -> '...'", AddressOf NStrings),
        Rule("[bracketed] and ""quoted"" names -> plain identifiers (quoted lower case when PostgreSQL reserves them)", AddressOf Brackets),
        Rule("SELECT [DISTINCT] TOP n|(n) -> LIMIT n at the end of that SELECT's scope (parenthesis-aware)", AddressOf TopToLimit),
        Rule("SQL Server types -> PostgreSQL types in CAST(x AS type) and in CREATE/ALTER TABLE columns", AddressOf MapTypes),
        Rule("IDENTITY(seed, step) -> GENERATED BY DEFAULT AS IDENTITY (START WITH seed INCREMENT BY step)", AddressOf Identity),
        Rule("@name parameters -> $1, $2 ... (string values go untyped, so each takes the type of what it meets, like a literal)", AddressOf Parameters)
    }

    Private Function Rule(name As String, apply As Action(Of Statement)) As (Name As String, Apply As Action(Of Statement))
        Return (name, apply)
    End Function

    ''' <summary>Column spellings seen in CREATE TABLE statements (lower case -> as written), for SELECT *.</summary>
    Public ReadOnly SchemaSpellings As New ConcurrentDictionary(Of String, String)

    ' ---------------------------------------------------------------- statements

    ''' <summary>Splits a batch into statements at ';' and at lines holding only GO.</summary>
    Public Function SplitBatch(sql As String) As List(Of List(Of Tok))
        Dim result As New List(Of List(Of Tok))
        Dim current As New List(Of Tok)
        Dim toks = Tokenize(sql)
        Dim depth = 0
        For i = 0 To toks.Count - 1
            Dim t = toks(i)
            If t.IsSym("(") Then depth += 1
            If t.IsSym(")") Then depth -= 1
            Dim isGo = t.IsWord("GO") AndAlso depth <= 0 AndAlso
                       (i = 0 OrElse (toks(i - 1).Kind = TokKind.Space AndAlso toks(i - 1).Text.Contains(ChrW(10)))) AndAlso
                       (i = toks.Count - 1 OrElse (toks(i + 1).Kind = TokKind.Space AndAlso toks(i + 1).Text.Contains(ChrW(10))))
            If (t.IsSym(";") AndAlso depth <= 0) OrElse isGo Then
                If current.Exists(Function(x) x.Kind <> TokKind.Space) Then result.Add(current)
                current = New List(Of Tok)
                depth = 0
            Else
                current.Add(t)
            End If
        Next
        If current.Exists(Function(x) x.Kind <> TokKind.Space) Then result.Add(current)
        Return result
    End Function

    ''' <summary>Runs the rules over one statement.</summary>
    Public Function Translate(toks As List(Of Tok)) As Statement
        Dim s As New Statement With {.Toks = New List(Of Tok)(toks), .Original = toks}
        Dim first = NextSig(s.Toks, -1)
        If first < 0 Then Return s
        s.Verb = s.Toks(first).Text.ToUpperInvariant()
        ' Session settings and database switches have no PostgreSQL counterpart: skip them.
        Dim second = NextSig(s.Toks, first)
        If s.Verb = "USE" OrElse s.Verb = "PRINT" OrElse
           (s.Verb = "SET" AndAlso second >= 0 AndAlso Not s.Toks(second).Text.StartsWith("@")) Then Return s
        If s.IsDdl Then Harvest(toks)
        For Each r In Rules
            r.Apply(s)
        Next
        s.Sql = JoinToks(s.Toks, 0, s.Toks.Count - 1).Trim()
        Return s
    End Function

    ''' <summary>Remembers the spelling of the names in a CREATE TABLE, for results of SELECT *.</summary>
    Public Sub Harvest(toks As List(Of Tok))
        For Each t In toks
            Dim name = NameIn(t)
            If name IsNot Nothing Then SchemaSpellings.TryAdd(name.ToLowerInvariant(), name)
        Next
    End Sub

    ''' <summary>
    ''' The name SqlClient should see for a result column PostgreSQL calls pgName (folded to lower case):
    ''' the spelling the query used (an alias after AS first), else the one from CREATE TABLE,
    ''' else "" for an unnamed expression, as SQL Server gives.
    ''' </summary>
    Public Function ColumnName(s As Statement, pgName As String) As String
        If pgName = "?column?" Then Return ""
        Dim toks = s.Original
        Dim functionOnly = False
        For pass = 0 To 1
            For i = 0 To toks.Count - 1
                Dim name = NameIn(toks(i))
                If name Is Nothing OrElse Not String.Equals(name, pgName, StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim nxt = NextSig(toks, i)
                If nxt >= 0 AndAlso toks(nxt).IsSym("(") Then functionOnly = True : Continue For
                Dim prev = PrevSig(toks, i)
                If pass = 1 OrElse (prev >= 0 AndAlso toks(prev).IsWord("AS")) Then Return name
            Next
        Next
        Dim known As String = Nothing
        If SchemaSpellings.TryGetValue(pgName.ToLowerInvariant(), known) Then Return known
        Return If(functionOnly, "", pgName)
    End Function

    ' ---------------------------------------------------------------- the rules

    Private Sub NStrings(s As Statement)
        For i = 0 To s.Toks.Count - 1
            Dim t = s.Toks(i)
            If t.Kind = TokKind.Str AndAlso (t.Text(0) = "N"c OrElse t.Text(0) = "n"c) Then s.Toks(i) = New Tok(TokKind.Str, t.Text.Substring(1))
        Next
    End Sub

    Private ReadOnly PgReserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "all", "analyse", "analyze", "and", "any", "array", "as", "asc", "asymmetric", "authorization", "binary", "both",
        "case", "cast", "check", "collate", "collation", "column", "concurrently", "constraint", "create", "cross",
        "current_catalog", "current_date", "current_role", "current_schema", "current_time", "current_timestamp",
        "current_user", "default", "deferrable", "desc", "distinct", "do", "else", "end", "except", "false", "fetch",
        "for", "foreign", "freeze", "from", "full", "grant", "group", "having", "ilike", "in", "initially", "inner",
        "intersect", "into", "is", "isnull", "join", "lateral", "leading", "left", "like", "limit", "localtime",
        "localtimestamp", "natural", "not", "notnull", "null", "offset", "on", "only", "or", "order", "outer",
        "overlaps", "placing", "primary", "references", "returning", "right", "select", "session_user", "similar",
        "some", "symmetric", "table", "tablesample", "then", "to", "trailing", "true", "union", "unique", "user",
        "using", "variadic", "verbose", "when", "where", "window", "with"}

    Private Sub Brackets(s As Statement)
        For i = 0 To s.Toks.Count - 1
            Dim t = s.Toks(i)
            If t.Kind <> TokKind.QIdent Then Continue For
            Dim name = NameIn(t)
            If IsPlainName(name) AndAlso Not PgReserved.Contains(name) Then
                s.Toks(i) = New Tok(TokKind.Word, name)
            Else
                s.Toks(i) = New Tok(TokKind.QIdent, """" & name.ToLowerInvariant().Replace("""", """""") & """")
            End If
        Next
    End Sub

    Private Sub TopToLimit(s As Statement)
        Dim t = s.Toks
        Dim i = 0
        Do While i < t.Count
            If t(i).IsWord("TOP") Then
                Dim p = PrevSig(t, i)
                If p >= 0 AndAlso (t(p).IsWord("DISTINCT") OrElse t(p).IsWord("ALL")) Then p = PrevSig(t, p)
                Dim n = NextSig(t, i)
                If p >= 0 AndAlso t(p).IsWord("SELECT") AndAlso n >= 0 Then
                    Dim lastCount = If(t(n).IsSym("("), MatchParen(t, n), n)
                    Dim count = t.GetRange(n, lastCount - n + 1)
                    ' The SELECT's scope ends at the parenthesis that closes around it, or at the statement's end.
                    Dim depth = 0, e = lastCount + 1
                    Do While e < t.Count
                        If t(e).IsSym("(") Then depth += 1
                        If t(e).IsSym(")") Then
                            If depth = 0 Then Exit Do
                            depth -= 1
                        End If
                        e += 1
                    Loop
                    Do While e > lastCount + 1 AndAlso t(e - 1).Kind = TokKind.Space
                        e -= 1
                    Loop
                    Dim limit As New List(Of Tok) From {New Tok(TokKind.Space, " "), New Tok(TokKind.Word, "LIMIT"), New Tok(TokKind.Space, " ")}
                    limit.AddRange(count)
                    t.InsertRange(e, limit)
                    t.RemoveRange(i, lastCount - i + 1)
                    Continue Do
                End If
            End If
            i += 1
        Loop
    End Sub

    Private Sub MapTypes(s As Statement)
        Dim t = s.Toks
        For i = t.Count - 1 To 0 Step -1
            Dim typeAt = -1
            If s.IsDdl AndAlso t(i).Kind = TokKind.Word AndAlso PgType(t(i).Text, "") IsNot Nothing Then
                ' A column's type follows its name, which follows "(" or "," (or ADD / COLUMN).
                Dim name = PrevSig(t, i)
                Dim before = If(name >= 0, PrevSig(t, name), -1)
                If name >= 0 AndAlso (t(name).Kind = TokKind.Word OrElse t(name).Kind = TokKind.QIdent) AndAlso before >= 0 AndAlso
                   (t(before).IsSym("(") OrElse t(before).IsSym(",") OrElse t(before).IsWord("ADD") OrElse t(before).IsWord("COLUMN")) Then typeAt = i
            ElseIf t(i).IsWord("CAST") AndAlso IsCall(t, i) Then
                Dim open = NextSig(t, i), close = MatchParen(t, open)
                Dim depth = 0
                For j = open + 1 To close - 1
                    If t(j).IsSym("(") Then depth += 1
                    If t(j).IsSym(")") Then depth -= 1
                    If depth = 0 AndAlso t(j).IsWord("AS") Then typeAt = NextSig(t, j)
                Next
            End If
            If typeAt < 0 OrElse t(typeAt).Kind <> TokKind.Word Then Continue For
            ' The type name and an optional (length) / (precision, scale) / (max).
            Dim last = typeAt, args = ""
            Dim nxt = NextSig(t, typeAt)
            If nxt >= 0 AndAlso t(nxt).IsSym("(") Then
                last = MatchParen(t, nxt)
                args = JoinToks(t, nxt, last)
            End If
            Dim pg = PgType(t(typeAt).Text, args)
            If pg Is Nothing Then Continue For
            t.RemoveRange(typeAt, last - typeAt + 1)
            t.Insert(typeAt, New Tok(TokKind.Word, pg))
        Next
    End Sub

    ''' <summary>PostgreSQL type for a SQL Server type name (args: "(50)", "(max)", "(18, 2)" or ""); Nothing when not a type.</summary>
    Public Function PgType(name As String, args As String) As String
        Select Case name.ToLowerInvariant()
            Case "nvarchar", "varchar", "nchar", "char", "ntext", "text", "sysname", "xml" : Return "citext"
            Case "uniqueidentifier" : Return "uuid"
            Case "bit" : Return "boolean"
            Case "tinyint", "smallint" : Return "smallint"
            Case "int", "integer" : Return "integer"
            Case "bigint" : Return "bigint"
            Case "float" : Return "double precision"
            Case "real" : Return "real"
            Case "decimal", "numeric" : Return "numeric" & args
            Case "money", "smallmoney" : Return "numeric(19,4)"
            Case "datetime" : Return "timestamp(3)"
            Case "datetime2", "smalldatetime" : Return "timestamp"
            Case "datetimeoffset" : Return "timestamptz"
            Case "date" : Return "date"
            Case "time" : Return "time"
            Case "varbinary", "binary", "image" : Return "bytea"
            Case Else : Return Nothing
        End Select
    End Function

    Private Sub Identity(s As Statement)
        If Not s.IsDdl Then Return
        Dim t = s.Toks
        For i = t.Count - 1 To 0 Step -1
            If Not t(i).IsWord("IDENTITY") Then Continue For
            Dim last = i, options = ""
            If IsCall(t, i) Then
                Dim open = NextSig(t, i)
                last = MatchParen(t, open)
                Dim args = SplitArgs(t, open, last)
                If args.Count = 2 Then options = " (START WITH " & JoinToks(args(0)).Trim() & " INCREMENT BY " & JoinToks(args(1)).Trim() & ")"
            End If
            t.RemoveRange(i, last - i + 1)
            t.Insert(i, New Tok(TokKind.Word, "GENERATED BY DEFAULT AS IDENTITY" & options))
        Next
    End Sub

    Private Sub Parameters(s As Statement)
        For i = 0 To s.Toks.Count - 1
            Dim t = s.Toks(i)
            If t.Kind <> TokKind.Word OrElse Not t.Text.StartsWith("@") OrElse t.Text.StartsWith("@@") Then Continue For
            Dim name = t.Text.ToLowerInvariant()
            Dim index = s.ParamNames.IndexOf(name)
            If index < 0 Then
                s.ParamNames.Add(name)
                index = s.ParamNames.Count - 1
            End If
            s.Toks(i) = New Tok(TokKind.Word, "$" & (index + 1).ToString())
        Next
    End Sub

    ' ---------------------------------------------------------------- tokens

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim toks As New List(Of Tok)
        Dim i = 0
        Dim n = sql.Length
        Do While i < n
            Dim c = sql(i)
            Dim start = i
            Dim kind As TokKind
            If Char.IsWhiteSpace(c) Then
                Do While i < n AndAlso Char.IsWhiteSpace(sql(i))
                    i += 1
                Loop
                kind = TokKind.Space
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                Do While i < n AndAlso sql(i) <> ChrW(10)
                    i += 1
                Loop
                kind = TokKind.Space
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                Dim depth = 0
                Do While i < n
                    If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then
                        depth += 1 : i += 2
                    ElseIf i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                        If depth = 0 Then Exit Do
                    Else
                        i += 1
                    End If
                Loop
                kind = TokKind.Space
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                i = SkipQuoted(sql, i, "'"c)
                kind = TokKind.Str
            ElseIf c = "["c Then
                i = SkipQuoted(sql, i, "]"c)
                kind = TokKind.QIdent
            ElseIf c = """"c Then
                i = SkipQuoted(sql, i, """"c)
                kind = TokKind.QIdent
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Do While i < n AndAlso (Char.IsLetterOrDigit(sql(i)) OrElse "_@#$".IndexOf(sql(i)) >= 0)
                    i += 1
                Loop
                kind = TokKind.Word
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                Do While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                    i += 1
                Loop
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) Then
                    i += 1
                    If i < n AndAlso (sql(i) = "+"c OrElse sql(i) = "-"c) Then i += 1
                    Do While i < n AndAlso Char.IsDigit(sql(i))
                        i += 1
                    Loop
                End If
                kind = TokKind.Num
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                i += If(Array.IndexOf({"<>", "!=", ">=", "<=", "::", "||", "!<", "!>"}, two) >= 0, 2, 1)
                kind = TokKind.Sym
            End If
            toks.Add(New Tok(kind, sql.Substring(start, i - start)))
        Loop
        Return toks
    End Function

    ''' <summary>Index just past a quoted run that starts at i (the opening quote), doubled closing quotes included.</summary>
    Private Function SkipQuoted(sql As String, i As Integer, closing As Char) As Integer
        i += 1
        Do While i < sql.Length
            If sql(i) = closing Then
                If i + 1 < sql.Length AndAlso sql(i + 1) = closing Then
                    i += 2
                    Continue Do
                End If
                Return i + 1
            End If
            i += 1
        Loop
        Return i
    End Function

    ''' <summary>The name a Word or QIdent token stands for ([a b] -> a b), Nothing for other tokens and @variables.</summary>
    Private Function NameIn(t As Tok) As String
        If t.Kind = TokKind.Word AndAlso Not t.Text.StartsWith("@") Then Return t.Text
        If t.Kind = TokKind.QIdent AndAlso t.Text.Length >= 2 Then
            Dim close = If(t.Text(0) = "["c, "]", """")
            Return t.Text.Substring(1, t.Text.Length - 2).Replace(close & close, close)
        End If
        Return Nothing
    End Function

    Private Function IsPlainName(name As String) As Boolean
        If name.Length = 0 OrElse Not (Char.IsLetter(name(0)) OrElse name(0) = "_"c) Then Return False
        For Each ch In name
            If Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c) Then Return False
        Next
        Return True
    End Function

    Private Function NextSig(t As List(Of Tok), i As Integer) As Integer
        For j = i + 1 To t.Count - 1
            If t(j).Kind <> TokKind.Space Then Return j
        Next
        Return -1
    End Function

    Private Function PrevSig(t As List(Of Tok), i As Integer) As Integer
        For j = i - 1 To 0 Step -1
            If t(j).Kind <> TokKind.Space Then Return j
        Next
        Return -1
    End Function

    ''' <summary>True when the word at i is followed by "(" (a call).</summary>
    Private Function IsCall(t As List(Of Tok), i As Integer) As Boolean
        Dim n = NextSig(t, i)
        Return n >= 0 AndAlso t(n).IsSym("(")
    End Function

    ''' <summary>Index of the ")" matching the "(" at open (the last token when unbalanced).</summary>
    Private Function MatchParen(t As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For j = open To t.Count - 1
            If t(j).IsSym("(") Then depth += 1
            If t(j).IsSym(")") Then
                depth -= 1
                If depth = 0 Then Return j
            End If
        Next
        Return t.Count - 1
    End Function

    ''' <summary>The comma-separated arguments between the parentheses at open and close.</summary>
    Private Function SplitArgs(t As List(Of Tok), open As Integer, close As Integer) As List(Of List(Of Tok))
        Dim args As New List(Of List(Of Tok)) From {New List(Of Tok)}
        Dim depth = 0
        For j = open + 1 To close - 1
            If t(j).IsSym("(") Then depth += 1
            If t(j).IsSym(")") Then depth -= 1
            If depth = 0 AndAlso t(j).IsSym(",") Then
                args.Add(New List(Of Tok))
            Else
                args(args.Count - 1).Add(t(j))
            End If
        Next
        Return args
    End Function

    Private Function JoinToks(t As List(Of Tok), Optional first As Integer = 0, Optional last As Integer = -2) As String
        If last = -2 Then last = t.Count - 1
        Dim sb As New StringBuilder()
        For j = first To last
            sb.Append(t(j).Text)
        Next
        Return sb.ToString()
    End Function

End Module
