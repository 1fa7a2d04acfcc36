' Part of the SQL Server stand-in: rewrites the T-SQL forms that BRILATIA sends into MariaDB's
' dialect (MariaDB runs with sql_mode MSSQL: [brackets] and "quotes" are identifiers, || joins
' strings), and creates the T-SQL functions that MariaDB lacks.
Imports System.Text.RegularExpressions
Imports MySqlConnector

Public Module Rewriter
    Private ReadOnly Functions As String() = {
        "CREATE FUNCTION IF NOT EXISTS CHARINDEX(s LONGTEXT, t LONGTEXT) RETURNS INT DETERMINISTIC RETURN LOCATE(s, t)",
        "CREATE FUNCTION IF NOT EXISTS GETDATE() RETURNS DATETIME NOT DETERMINISTIC RETURN NOW()",
        "CREATE FUNCTION IF NOT EXISTS LEN(s LONGTEXT) RETURNS INT DETERMINISTIC RETURN CHAR_LENGTH(RTRIM(s))",
        "CREATE FUNCTION IF NOT EXISTS DATEADD(p VARCHAR(20), n INT, d DATETIME) RETURNS DATETIME DETERMINISTIC RETURN CASE LOWER(p) " &
            "WHEN 'year' THEN d + INTERVAL n YEAR WHEN 'yy' THEN d + INTERVAL n YEAR WHEN 'yyyy' THEN d + INTERVAL n YEAR " &
            "WHEN 'month' THEN d + INTERVAL n MONTH WHEN 'mm' THEN d + INTERVAL n MONTH WHEN 'm' THEN d + INTERVAL n MONTH " &
            "WHEN 'week' THEN d + INTERVAL n WEEK WHEN 'wk' THEN d + INTERVAL n WEEK WHEN 'hour' THEN d + INTERVAL n HOUR " &
            "WHEN 'hh' THEN d + INTERVAL n HOUR WHEN 'minute' THEN d + INTERVAL n MINUTE WHEN 'mi' THEN d + INTERVAL n MINUTE " &
            "WHEN 'second' THEN d + INTERVAL n SECOND WHEN 'ss' THEN d + INTERVAL n SECOND ELSE d + INTERVAL n DAY END",
        "CREATE FUNCTION IF NOT EXISTS TSQL_DATEDIFF(p VARCHAR(20), a DATETIME, b DATETIME) RETURNS BIGINT DETERMINISTIC RETURN CASE LOWER(p) " &
            "WHEN 'year' THEN YEAR(b) - YEAR(a) WHEN 'yy' THEN YEAR(b) - YEAR(a) WHEN 'yyyy' THEN YEAR(b) - YEAR(a) " &
            "WHEN 'month' THEN TIMESTAMPDIFF(MONTH, a, b) WHEN 'mm' THEN TIMESTAMPDIFF(MONTH, a, b) " &
            "WHEN 'hour' THEN TIMESTAMPDIFF(HOUR, a, b) WHEN 'hh' THEN TIMESTAMPDIFF(HOUR, a, b) " &
            "WHEN 'minute' THEN TIMESTAMPDIFF(MINUTE, a, b) WHEN 'mi' THEN TIMESTAMPDIFF(MINUTE, a, b) " &
            "WHEN 'second' THEN TIMESTAMPDIFF(SECOND, a, b) WHEN 'ss' THEN TIMESTAMPDIFF(SECOND, a, b) ELSE DATEDIFF(b, a) END"}

    ''' <summary>Creates the missing T-SQL functions in the session's database.</summary>
    Public Sub InstallFunctions(conn As MySqlConnection)
        For Each F In Functions
            Try
                Using Cmd As New MySqlCommand(F, conn)
                    Cmd.ExecuteNonQuery()
                End Using
            Catch ex As MySqlException
                ' Another session created it at the same moment.
            End Try
        Next
    End Sub

    Private Enum K
        Space
        Str
        Word
        Quoted
        Num
        Sym
    End Enum

    Private Class Tok
        Public Kind As K
        Public Text As String
        Public Sub New(kind As K, text As String)
            Me.Kind = kind
            Me.Text = text
        End Sub
        Public Function Is_(word As String) As Boolean
            Return Kind = K.Word AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
        End Function
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Private ReadOnly TokenPattern As New Regex(
        "(?<sp>\s+|--[^\n]*)|(?<str>N?'(?:[^']|'')*')|(?<q>\[[^\]]*\]|""[^""]*"")|(?<num>\d+(?:\.\d+)?)|(?<w>[A-Za-z_@#][\w@#$]*)|(?<sym><>|!=|<=|>=|\|\||.)",
        RegexOptions.Singleline)

    Private Function Tokenize(sql As String) As List(Of Tok)
        Dim Result As New List(Of Tok)
        For Each M As Match In TokenPattern.Matches(sql)
            Dim Kind = If(M.Groups("sp").Success, K.Space, If(M.Groups("str").Success, K.Str, If(M.Groups("q").Success, K.Quoted,
                       If(M.Groups("num").Success, K.Num, If(M.Groups("w").Success, K.Word, K.Sym)))))
            Result.Add(New Tok(Kind, M.Value))
        Next
        Return Result
    End Function

    Private ReadOnly ClauseWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "FROM", "WHERE", "INTO", "GROUP", "ORDER", "HAVING", "UNION", "JOIN", "INNER", "LEFT", "RIGHT", "ON", "SET", "VALUES", "LIMIT"}
    Private ReadOnly StringFunctions As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "TRIM", "LTRIM", "RTRIM", "SUBSTRING", "LEFT", "RIGHT", "REPLACE", "UPPER", "LOWER", "SPACE", "STR", "CONCAT", "CHAR", "NCHAR", "FORMAT", "DATENAME", "CONVERT"}

    ''' <summary>Rewrites one batch of T-SQL into MariaDB's dialect.</summary>
    Public Function Rewrite(sql As String, Optional bitColumns As Func(Of String, ICollection(Of String)) = Nothing) As String
        Dim T = Tokenize(sql)
        ' SQL Server takes no `quoted` names.
        If T.Any(Function(x) x.Kind = K.Sym AndAlso x.Text = "`") Then Throw New InvalidOperationException("Incorrect syntax near '`'.")
        ' [db].[dbo].[t], db.dbo.t and db..t name the table t of database db; dbo.t is t.
        For I = T.Count - 1 To 0 Step -1
            If I >= T.Count Then Continue For
            If T(I).Text = "." AndAlso I + 1 < T.Count AndAlso (Bare(T(I + 1)) = "dbo" OrElse T(I + 1).Text = ".") Then
                T.RemoveAt(I + 1)
                If I + 1 < T.Count AndAlso T(I + 1).Text = "." Then T.RemoveAt(I + 1)
            ElseIf Bare(T(I)) = "dbo" AndAlso I + 1 < T.Count AndAlso T(I + 1).Text = "." AndAlso (I = 0 OrElse T(I - 1).Text <> ".") Then
                T.RemoveRange(I, 2)
            End If
        Next
        If bitColumns IsNot Nothing Then BitLiterals(T, bitColumns)
        For I = 0 To Integer.MaxValue - 1
            If I >= T.Count Then Exit For
            Dim Tk = T(I)
            Select Case Tk.Kind
                Case K.Str
                    Tk.Text = DateLiteral(Tk.Text)
                Case K.Word
                    If Tk.Is_("ISNULL") AndAlso NextSig(T, I) = "(" Then Tk.Text = "IFNULL"
                    ' LONG is a plain name in T-SQL but a type word in MariaDB.
                    If Tk.Is_("LONG") Then Tk.Text = """long"""
                    If Tk.Is_("DATEDIFF") AndAlso NextSig(T, I) = "(" Then Tk.Text = "TSQL_DATEDIFF"
                    If (Tk.Is_("DATEADD") OrElse Tk.Is_("TSQL_DATEDIFF")) AndAlso NextSig(T, I) = "(" Then
                        Dim P = NextSigIndex(T, NextSigIndex(T, I))
                        If P > 0 AndAlso T(P).Kind = K.Word Then T(P) = New Tok(K.Str, "'" & T(P).Text & "'")
                    End If
                    If Tk.Is_("IDENTITY") AndAlso NextSig(T, I) = "(" Then
                        Dim Close = MatchingParen(T, NextSigIndex(T, I))
                        T.RemoveRange(I + 1, Close - I)
                        Tk.Text = "AUTO_INCREMENT"
                    End If
            End Select
        Next
        CastTypes(T)
        Aliases(T)
        Concatenation(T)
        TopToLimit(T)
        Return String.Concat(T.Select(Function(x) x.Text))
    End Function

    Private Function Bare(t As Tok) As String
        Return If(t.Kind = K.Quoted, t.Text.Substring(1, t.Text.Length - 2), t.Text).ToLowerInvariant()
    End Function

    Private Function NextSigIndex(t As List(Of Tok), i As Integer) As Integer
        For J = i + 1 To t.Count - 1
            If t(J).Kind <> K.Space Then Return J
        Next
        Return -1
    End Function

    Private Function PrevSigIndex(t As List(Of Tok), i As Integer) As Integer
        For J = i - 1 To 0 Step -1
            If t(J).Kind <> K.Space Then Return J
        Next
        Return -1
    End Function

    Private Function NextSig(t As List(Of Tok), i As Integer) As String
        Dim J = NextSigIndex(t, i)
        Return If(J < 0, "", t(J).Text)
    End Function

    ''' <summary>From index start, the first token at the starting depth that stops the scan, or the
    ''' parenthesis closing that depth, or the end of the batch.</summary>
    Private Function EndAtDepth(t As List(Of Tok), start As Integer, stops As Func(Of Tok, Boolean)) As Integer
        Dim Depth = 0
        For J = start To t.Count - 1
            If t(J).Text = "(" Then Depth += 1
            If t(J).Text = ")" Then
                If Depth = 0 Then Return J
                Depth -= 1
            End If
            If Depth = 0 AndAlso stops(t(J)) Then Return J
        Next
        Return t.Count
    End Function

    Private Function MatchingParen(t As List(Of Tok), open As Integer) As Integer
        Dim Depth = 0
        For J = open To t.Count - 1
            If t(J).Text = "(" Then Depth += 1
            If t(J).Text = ")" Then
                Depth -= 1
                If Depth = 0 Then Return J
            End If
        Next
        Return t.Count - 1
    End Function

    ''' <summary>'MM/dd/yyyy[ hh:mm[:ss][ AM]]' becomes 'yyyy-MM-dd hh:mm:ss'; a ':fff' millisecond part becomes '.fff'.</summary>
    Private Function DateLiteral(s As String) As String
        Dim M = Regex.Match(s, "^'(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?(?:[:.](\d{1,3}))?\s*([AaPp][Mm])?)?'$")
        If M.Success Then
            Dim H = If(M.Groups(4).Success, CInt(M.Groups(4).Value), 0)
            If M.Groups(8).Success Then
                If M.Groups(8).Value.ToUpper() = "PM" AndAlso H < 12 Then H += 12
                If M.Groups(8).Value.ToUpper() = "AM" AndAlso H = 12 Then H = 0
            End If
            Return String.Format("'{0}-{1:00}-{2:00} {3:00}:{4}:{5}{6}'", M.Groups(3).Value, CInt(M.Groups(1).Value), CInt(M.Groups(2).Value), H,
                                 If(M.Groups(5).Success, M.Groups(5).Value, "00"), If(M.Groups(6).Success, M.Groups(6).Value, "00"),
                                 If(M.Groups(7).Success, "." & M.Groups(7).Value, ""))
        End If
        Return Regex.Replace(s, "^('\d{4}-\d{2}-\d{2}[ T]\d{2}:\d{2}:\d{2}):(\d{1,3}')$", "$1.$2")
    End Function

    ''' <summary>SQL Server stores a string put into a BIT column as 0 or 1 ('True', 'False', '' or a number), where
    ''' MariaDB would store the string's bytes: INSERT INTO t (a, b) VALUES ('x', 'y') and UPDATE t SET a = 'x' take the bit.</summary>
    Private Sub BitLiterals(t As List(Of Tok), bitColumns As Func(Of String, ICollection(Of String)))
        For I = 0 To t.Count - 1
            Dim IsInsert = t(I).Is_("INSERT") AndAlso NextSig(t, I).Equals("INTO", StringComparison.OrdinalIgnoreCase)
            If Not IsInsert AndAlso Not t(I).Is_("UPDATE") Then Continue For
            Dim Table = NextSigIndex(t, If(IsInsert, NextSigIndex(t, I), I))
            Dim Open = If(Table < 0, -1, NextSigIndex(t, Table))
            If Open < 0 Then Exit For
            Dim Bits = bitColumns(Bare(t(Table)))
            If Bits.Count = 0 Then Continue For
            If IsInsert AndAlso t(Open).Text = "(" Then
                Dim Names = Items(t, Open + 1)
                Dim Values = NextSigIndex(t, MatchingParen(t, Open))
                While Values > 0 AndAlso (t(Values).Is_("VALUES") OrElse t(Values).Text = ",") AndAlso NextSig(t, Values) = "("
                    Dim Row = Items(t, NextSigIndex(t, Values) + 1)
                    For N = 0 To Math.Min(Names.Count, Row.Count) - 1
                        If Bits.Contains(Bare(t(Names(N)))) Then ToBit(t(Row(N)))
                    Next
                    Values = NextSigIndex(t, MatchingParen(t, NextSigIndex(t, Values)))
                End While
            ElseIf t(Open).Is_("SET") Then
                For Each Item In Items(t, Open + 1)
                    If Bits.Contains(Bare(t(Item))) AndAlso NextSig(t, Item) = "=" Then ToBit(t(NextSigIndex(t, NextSigIndex(t, Item))))
                Next
            End If
        Next
    End Sub

    ''' <summary>The first token of each item of a comma-separated list, up to the end of its depth or its clause.</summary>
    Private Function Items(t As List(Of Tok), start As Integer) As List(Of Integer)
        Dim Result As New List(Of Integer)
        Dim J = NextSigIndex(t, start - 1)
        While J >= 0
            Result.Add(J)
            J = EndAtDepth(t, J, Function(x) x.Text = "," OrElse x.Text = ";" OrElse x.Is_("WHERE") OrElse x.Is_("FROM"))
            If J >= t.Count OrElse t(J).Text <> "," Then Exit While
            J = NextSigIndex(t, J)
        End While
        Return Result
    End Function

    Private Sub ToBit(tk As Tok)
        If tk.Kind <> K.Str Then Return
        Dim V = tk.Text.Substring(tk.Text.IndexOf("'"c) + 1)
        V = V.Substring(0, V.Length - 1).Replace("''", "'").Trim()
        Dim D As Double
        If V = "" OrElse V.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then
            tk.Text = "0"
        ElseIf V.Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then
            tk.Text = "1"
        ElseIf Double.TryParse(V, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, D) Then
            tk.Text = If(D = 0, "0", "1")
        Else
            Throw New InvalidOperationException("Conversion failed when converting the varchar value '" & V & "' to data type bit.")
        End If
        tk.Kind = K.Num
    End Sub

    ''' <summary>CAST(x AS INT) and its kin take MariaDB's type names.</summary>
    Private Sub CastTypes(t As List(Of Tok))
        For I = 0 To Integer.MaxValue - 1
            If I >= t.Count Then Exit For
            If Not t(I).Is_("CAST") OrElse NextSig(t, I) <> "(" Then Continue For
            Dim Close = MatchingParen(t, NextSigIndex(t, I))
            Dim Depth = 0
            For J = NextSigIndex(t, I) To Close
                If t(J).Text = "(" Then Depth += 1
                If t(J).Text = ")" Then Depth -= 1
                If Depth = 1 AndAlso t(J).Is_("AS") Then
                    Dim TypeAt = NextSigIndex(t, J)
                    Dim Name = t(TypeAt).Text.ToUpperInvariant()
                    Select Case Name
                        Case "INT", "INTEGER", "BIGINT", "SMALLINT", "TINYINT" : t(TypeAt).Text = "SIGNED"
                        Case "BIT" : t(TypeAt).Text = "UNSIGNED"
                        Case "VARCHAR", "NVARCHAR", "NCHAR" : t(TypeAt).Text = "CHAR"
                        Case "MONEY" : t(TypeAt).Text = "DECIMAL(19,4)"
                        Case "FLOAT", "REAL" : t(TypeAt).Text = "DOUBLE"
                        Case "SMALLDATETIME" : t(TypeAt).Text = "DATETIME"
                    End Select
                    If t(TypeAt).Text = "CHAR" AndAlso NextSig(t, TypeAt) = "(" AndAlso Bare(t(NextSigIndex(t, NextSigIndex(t, TypeAt)))) = "max" Then
                        Dim Open = NextSigIndex(t, TypeAt)
                        t.RemoveRange(Open, MatchingParen(t, Open) - Open + 1)
                    End If
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>Is this token the start of a select-list item: after SELECT, DISTINCT, TOP n or a comma of that list?</summary>
    Private Function InSelectList(t As List(Of Tok), i As Integer) As Boolean
        Dim Depth = 0
        For J = i - 1 To 0 Step -1
            Dim X = t(J)
            If X.Text = ")" Then Depth += 1
            If X.Text = "(" Then
                If Depth = 0 Then Return False
                Depth -= 1
            End If
            If Depth = 0 AndAlso X.Kind = K.Word Then
                If X.Is_("SELECT") Then Return True
                If ClauseWords.Contains(X.Text) OrElse X.Is_("UPDATE") OrElse X.Is_("DELETE") OrElse X.Is_("INSERT") OrElse X.Is_("CASE") OrElse X.Is_("WHEN") Then Return False
            End If
        Next
        Return False
    End Function

    ''' <summary>'alias' = expr (or alias = expr, [alias] = expr) in a select list becomes expr AS "alias".</summary>
    Private Sub Aliases(t As List(Of Tok))
        For I = 0 To Integer.MaxValue - 1
            If I >= t.Count Then Exit For
            If Not (t(I).Kind = K.Str OrElse t(I).Kind = K.Word OrElse t(I).Kind = K.Quoted) Then Continue For
            Dim Eq = NextSigIndex(t, I)
            If Eq < 0 OrElse t(Eq).Text <> "=" Then Continue For
            Dim Before = PrevSigIndex(t, I)
            If Before < 0 Then Continue For
            Dim P = t(Before)
            Dim Starts = P.Text = "," OrElse P.Is_("SELECT") OrElse P.Is_("DISTINCT") OrElse
                         (P.Kind = K.Num AndAlso PrevSigIndex(t, Before) >= 0 AndAlso t(PrevSigIndex(t, Before)).Is_("TOP"))
            If Not Starts OrElse Not InSelectList(t, I) Then Continue For
            Dim Name = If(t(I).Kind = K.Str, t(I).Text.Substring(1, t(I).Text.Length - 2).Replace("''", "'"), Bare(t(I)))
            ' Find the item's end: a comma or clause word at this depth, or the closing parenthesis.
            Dim EndAt = EndAtDepth(t, Eq + 1, Function(x) x.Text = "," OrElse x.Text = ";" OrElse (x.Kind = K.Word AndAlso (x.Is_("FROM") OrElse x.Is_("INTO") OrElse x.Is_("UNION"))))
            Dim Last = PrevSigIndex(t, EndAt)
            t.Insert(Last + 1, New Tok(K.Quoted, " AS """ & Name.Replace("""", "") & """"))
            t(I) = New Tok(K.Space, "")
            t(Eq) = New Tok(K.Space, "")
        Next
    End Sub

    ''' <summary>The bounds of the operand that ends (or starts) at index i.</summary>
    Private Function OperandStart(t As List(Of Tok), last As Integer) As Integer
        If last < 0 Then Return -1
        If t(last).Text = ")" Then
            Dim Depth = 0
            For J = last To 0 Step -1
                If t(J).Text = ")" Then Depth += 1
                If t(J).Text = "(" Then
                    Depth -= 1
                    If Depth = 0 Then
                        Dim F = PrevSigIndex(t, J)
                        Return If(F >= 0 AndAlso t(F).Kind = K.Word AndAlso Not ClauseWords.Contains(t(F).Text) AndAlso Not t(F).Is_("SELECT"), F, J)
                    End If
                End If
            Next
        End If
        Return last
    End Function

    Private Function IsStringy(t As List(Of Tok), first As Integer, last As Integer) As Boolean
        If first < 0 OrElse last < 0 Then Return False
        If t(first).Kind = K.Str Then Return True
        If t(first).Kind = K.Word AndAlso StringFunctions.Contains(t(first).Text) Then Return True
        If t(first).Is_("CAST") Then
            For J = first To last
                If t(J).Is_("CHAR") Then Return True
            Next
        End If
        If t(first).Text = "(" OrElse (t(first).Kind = K.Word AndAlso (t(first).Is_("IFNULL") OrElse t(first).Is_("COALESCE"))) Then
            For J = first To last
                If t(J).Kind = K.Str Then Return True
            Next
        End If
        Return False
    End Function

    ''' <summary>A + chain that joins a string (a literal, a string function) joins with || instead.</summary>
    Private Sub Concatenation(t As List(Of Tok))
        Dim Changed = True
        While Changed
            Changed = False
            For I = 0 To Integer.MaxValue - 1
            If I >= t.Count Then Exit For
                If t(I).Text <> "+" OrElse t(I).Kind <> K.Sym Then Continue For
                Dim LeftEnd = PrevSigIndex(t, I)
                Dim RightStart = NextSigIndex(t, I)
                If LeftEnd < 0 OrElse RightStart < 0 Then Continue For
                Dim RightEnd = RightStart
                If t(RightStart).Text = "(" Then
                    RightEnd = MatchingParen(t, RightStart)
                ElseIf t(RightStart).Kind = K.Word AndAlso NextSig(t, RightStart) = "(" Then
                    RightEnd = MatchingParen(t, NextSigIndex(t, RightStart))
                End If
                Dim Stringy = IsStringy(t, OperandStart(t, LeftEnd), LeftEnd) OrElse IsStringy(t, RightStart, RightEnd) OrElse
                              NeighbourIsConcat(t, LeftEnd, OperandStart(t, LeftEnd), RightEnd)
                If Stringy Then
                    t(I).Text = "||"
                    Changed = True
                End If
            Next
        End While
    End Sub

    Private Function NeighbourIsConcat(t As List(Of Tok), leftEnd As Integer, leftStart As Integer, rightEnd As Integer) As Boolean
        Dim Before = PrevSigIndex(t, leftStart)
        Dim After = NextSigIndex(t, rightEnd)
        Return (Before >= 0 AndAlso t(Before).Text = "||") OrElse (After >= 0 AndAlso t(After).Text = "||")
    End Function

    ''' <summary>SELECT [DISTINCT] TOP n … becomes SELECT [DISTINCT] … LIMIT n at the end of that query.</summary>
    Private Sub TopToLimit(t As List(Of Tok))
        For I = 0 To Integer.MaxValue - 1
            If I >= t.Count Then Exit For
            If Not t(I).Is_("TOP") Then Continue For
            Dim NumAt = NextSigIndex(t, I)
            If NumAt < 0 Then Continue For
            Dim Count As String
            Dim LastAt = NumAt
            If t(NumAt).Text = "(" Then
                LastAt = MatchingParen(t, NumAt)
                Count = String.Concat(t.Skip(NumAt + 1).Take(LastAt - NumAt - 1).Select(Function(x) x.Text))
            ElseIf t(NumAt).Kind = K.Num Then
                Count = t(NumAt).Text
            Else
                Continue For
            End If
            Dim Percent = NextSigIndex(t, LastAt)
            Dim IsPercent = Percent >= 0 AndAlso t(Percent).Is_("PERCENT")
            If IsPercent Then LastAt = Percent
            ' The end of this query: a closing parenthesis of its depth, a ';', or the end.
            Dim EndAt = EndAtDepth(t, LastAt + 1, Function(x) x.Text = ";" OrElse x.Is_("UNION"))
            If Not IsPercent Then t.Insert(EndAt, New Tok(K.Word, " LIMIT " & Count & " "))
            For J = I To LastAt
                t(J) = New Tok(K.Space, "")
            Next
        Next
    End Sub
End Module
