' Rewrites SQL Server query text into MariaDB text through a fixed chain of steps in changequery.
' First, "' + char(n) + '" joins are folded into their character. Next, every quoted literal is
' swapped for a numbered marker, so the regex and parenthesis-walking steps see only SQL. Then
' come the simple renames, function-call rewrites (right to left via RewriteCalls), casts, TOP to
' LIMIT, and finally + chains to concat. ShowLiterals puts each literal back by its index.
' PlusToConcat must run last: it tells text terms by their markers and by the ifnull form that the
' isnull step produces.
Imports System.Text
Imports System.Text.RegularExpressions

' Turns the SQL-Server text of the program into MariaDB text (behind Module1.convertquery).
' String literals are set aside first, so only the SQL around them is rewritten; text that is
' already MySQL passes unchanged, and a second pass changes nothing.
Public Class convertor

    ''' <summary>
    ''' A hidden literal becomes LitStart, its list index in digits, then LitEnd, so the first
    ''' literal 'abc' becomes LitStart "0" LitEnd. The query must not contain these characters
    ''' itself, because ShowLiterals would treat any such pair as an index.
    ''' </summary>
    Private Const LitStart As Char = ChrW(&HE000)
    Private Const LitEnd As Char = ChrW(&HE001)

    ''' <summary>
    ''' The whole argument must be a bare type. Group 1 is the name, group 2 the parenthesised size,
    ''' group 3 the size or max. For example, " decimal(10, 2) " gives decimal, "(10, 2)" and 10.
    ''' </summary>
    Private Shared ReadOnly SqlTypes As New Regex("^\s*(n?varchar|n?char|int|integer|bigint|smallint|tinyint|bit|decimal|numeric|float|real|money|datetime|smalldatetime|date|time|n?text)\s*(\(\s*(max|\d+)\s*(,\s*\d+\s*)?\))?\s*$", RegexOptions.IgnoreCase)

    Public Function changequery(ByVal q As String) As String
        ' Nothing and "" are returned unchanged.
        If q Is Nothing OrElse q = "" Then Return q
        Dim literals As New List(Of String)
        ' ' + char(128) + ' and ' + char(38) + ' join a literal around € and &.
        q = Regex.Replace(q, "'\s*\+\s*char\s*\(\s*(\d+)\s*\)\s*\+\s*'", Function(m As Match) CharText(CInt(m.Groups(1).Value)), RegexOptions.IgnoreCase)
        ' From here on, code holds no quotes. A literal with no closing quote runs to the end of
        ' the text.
        Dim code As String = HideLiterals(q, literals)

        code = Regex.Replace(code, "\bdbo\.", "", RegexOptions.IgnoreCase)
        code = Regex.Replace(code, "\bgetdate\s*\(\s*\)", "now()", RegexOptions.IgnoreCase)
        ' LitStart is excluded, so a bracket pair enclosing a literal marker is left as it is. For
        ' example, [order] becomes `order`.
        code = Regex.Replace(code, "\[([^\[\]" & LitStart & "]+)\]", "`$1`")
        ' This applies only at the start or after a semicolon. For example, "delete t where x=1"
        ' becomes "delete from t where x=1".
        code = Regex.Replace(code, "(^|;)(\s*delete\s+)(?!from\b)([\w`.]+\s+where\b)", "$1$2from $3", RegexOptions.IgnoreCase)
        code = Regex.Replace(code, "\blen\s*\(", "char_length(", RegexOptions.IgnoreCase)
        code = Regex.Replace(code, "\bcharindex\s*\(", "locate(", RegexOptions.IgnoreCase)
        ' isnull is rewritten before PlusToConcat, which recognises ifnull(x,'') as a text term.
        code = RewriteCalls(code, "isnull", AddressOf IsNullCall)
        code = RewriteCalls(code, "convert", AddressOf ConvertCall)
        code = RewriteCalls(code, "datediff", AddressOf DateDiffCall)
        ' For example, cast(x as varchar(20)) becomes cast(x as char(20)), while varchar(max) or
        ' no size gives plain "as char".
        code = Regex.Replace(code, "\bas\s+n?varchar\b\s*(\(\s*(\d+|max)\s*\))?", Function(m As Match) "as char" & If(IsNumeric(m.Groups(2).Value), "(" & m.Groups(2).Value & ")", ""), RegexOptions.IgnoreCase)
        code = TopToLimit(code)
        code = PlusToConcat(code)

        ' This restores literals, including ones inside any concat built above.
        Return ShowLiterals(code, literals)
    End Function

    Private Shared Function CharText(ByVal n As Integer) As String
        ' In Unicode, 128 is a control character, so € is mapped explicitly. Values above 65535
        ' make ChrW throw.
        If n = 128 Then Return "€"
        Return ChrW(n).ToString()
    End Function

    ' Replaces every '...' literal by a marker holding its number.
    Private Shared Function HideLiterals(ByVal q As String, ByVal literals As List(Of String)) As String
        Dim sb As New StringBuilder
        Dim i As Integer = 0
        While i < q.Length
            If q(i) = "'"c Then
                Dim j As Integer = i + 1
                While j < q.Length
                    If q(j) = "'"c Then
                        ' A doubled quote is an escaped quote, so both are skipped and the literal
                        ' goes on. For example, 'it''s' stays one literal.
                        If j + 1 < q.Length AndAlso q(j + 1) = "'"c Then
                            j += 2
                            Continue While
                        End If
                        Exit While
                    End If
                    j += 1
                End While
                ' The literal is stored with its quotes, so ShowLiterals restores it exactly. For
                ' an unclosed literal, Math.Min keeps the end at the last character.
                literals.Add(q.Substring(i, Math.Min(j + 1, q.Length) - i))
                sb.Append(LitStart).Append(literals.Count - 1).Append(LitEnd)
                ' For an unclosed literal, j is q.Length here, so the loop ends.
                i = j + 1
            Else
                sb.Append(q(i))
                i += 1
            End If
        End While
        Return sb.ToString()
    End Function

    Private Shared Function ShowLiterals(ByVal code As String, ByVal literals As List(Of String)) As String
        Return Regex.Replace(code, LitStart & "(\d+)" & LitEnd, Function(m As Match) literals(CInt(m.Groups(1).Value)))
    End Function

    ' Index of the parenthesis closing the one at open.
    Private Shared Function Closing(ByVal s As String, ByVal open As Integer) As Integer
        ' Depth starts at 0 and counts the character at open, so open must point at "(".
        ' Parentheses inside literals are hidden and not counted.
        Dim depth As Integer = 0
        For i As Integer = open To s.Length - 1
            If s(i) = "("c Then depth += 1
            If s(i) = ")"c Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        ' -1 means the parentheses are unbalanced. Callers then leave the text alone.
        Return -1
    End Function

    ' Top-level comma-separated arguments of the text between two parentheses.
    Private Shared Function SplitArgs(ByVal s As String) As List(Of String)
        Dim args As New List(Of String)
        Dim depth As Integer = 0
        Dim start As Integer = 0
        For i As Integer = 0 To s.Length - 1
            If s(i) = "("c Then depth += 1
            If s(i) = ")"c Then depth -= 1
            ' Only commas at depth 0 split. For example, "varchar(10), isnull(a,b)" gives
            ' "varchar(10)" and " isnull(a,b)", with spacing kept.
            If s(i) = ","c AndAlso depth = 0 Then
                args.Add(s.Substring(start, i - start))
                start = i + 1
            End If
        Next
        ' Empty text yields one empty argument.
        args.Add(s.Substring(start))
        Return args
    End Function

    ' Calls rewrite(args) for every call of name(...), innermost first; Nothing keeps the call.
    Private Shared Function RewriteCalls(ByVal code As String, ByVal name As String, ByVal rewrite As Func(Of List(Of String), String)) As String
        ' The lookbehind skips names that are part of a longer word, a qualified name or a
        ' backtick name, such as myisnull( or t.isnull(.
        Dim re As New Regex("(?<![\w.`])" & name & "\s*\(", RegexOptions.IgnoreCase)
        Dim pos As Integer = code.Length
        While pos > 0
            Dim found As Match = Nothing
            ' Matches are recomputed each round because code has changed. The last match left of
            ' pos is taken, so calls are handled right to left. Text before found.Index never
            ' moves.
            For Each m As Match In re.Matches(code)
                If m.Index < pos Then found = m
            Next
            If found Is Nothing Then Exit While
            pos = found.Index
            Dim open As Integer = found.Index + found.Length - 1
            Dim close As Integer = Closing(code, open)
            ' pos has already moved left, so an unclosed call is skipped without looping.
            If close < 0 Then Continue While
            Dim args As List(Of String) = SplitArgs(code.Substring(open + 1, close - open - 1))
            Dim repl As String = rewrite(args)
            If repl IsNot Nothing Then code = code.Substring(0, found.Index) & repl & code.Substring(close + 1)
        End While
        Return code
    End Function

    Private Shared Function IsNullCall(ByVal args As List(Of String)) As String
        ' Arguments keep their own spacing, so " a , b " gives ifnull( a , b ).
        If args.Count <> 2 Then Return Nothing
        Return "ifnull(" & args(0) & "," & args(1) & ")"
    End Function

    ' convert(type, x) -> cast(x as type); MySQL's convert(x, type) is kept.
    Private Shared Function ConvertCall(ByVal args As List(Of String)) As String
        ' A third argument, the style, is accepted and dropped. For example, convert(varchar, d,
        ' 103) needs only the first two.
        If args.Count < 2 Then Return Nothing
        Dim m As Match = SqlTypes.Match(args(0))
        ' In MySQL's convert(x, type) order, the first argument is an expression, not a bare type,
        ' so the call is kept.
        If Not m.Success Then Return Nothing
        Dim t As String = m.Groups(1).Value.ToLower()
        Dim size As String = m.Groups(3).Value.ToLower()
        Dim x As String = args(1).Trim()
        Select Case t
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext"
                ' A date column as text, in SQL Server's default form ("Jan 05 2024 01:23PM").
                If Regex.IsMatch(x, "^[\w.`]*date`?$", RegexOptions.IgnoreCase) Then Return "date_format(" & x & ",'%b %d %Y %h:%i%p')"
                If size = "" OrElse size = "max" Then Return "cast(" & x & " as char)"
                ' For example, convert(nvarchar(50), x) becomes cast(x as char(50)).
                Return "cast(" & x & " as char(" & size & "))"
            Case "int", "integer", "bigint", "smallint", "tinyint", "bit"
                Return "cast(" & x & " as signed)"
            Case "decimal", "numeric", "money"
                ' The precision and scale text is carried over, so "(10, 2)" gives decimal(10, 2).
                ' Money with no size gives decimal.
                Return "cast(" & x & " as decimal" & If(m.Groups(2).Value <> "", m.Groups(2).Value.Trim(), "") & ")"
            Case "float", "real"
                Return "cast(" & x & " as double)"
            Case "date"
                Return "cast(" & x & " as date)"
            Case "time"
                Return "cast(" & x & " as time)"
            Case Else
                ' Only datetime and smalldatetime reach this branch.
                Return "cast(" & x & " as datetime)"
        End Select
    End Function

    ' datediff(unit, a, b) -> timestampdiff(unit, a, b); MySQL's datediff(a, b) is kept.
    Private Shared Function DateDiffCall(ByVal args As List(Of String)) As String
        If args.Count <> 3 Then Return Nothing
        Dim unit As String
        ' Units not listed here, such as quarter, keep the call unchanged.
        Select Case args(0).Trim().ToLower()
            Case "n", "mi", "minute" : unit = "minute"
            Case "ss", "s", "second" : unit = "second"
            Case "hh", "hour" : unit = "hour"
            Case "dd", "d", "day" : unit = "day"
            Case "wk", "ww", "week" : unit = "week"
            Case "mm", "m", "month" : unit = "month"
            Case "yy", "yyyy", "year" : unit = "year"
            Case Else : Return Nothing
        End Select
        ' The argument order is kept. Both functions measure from the second argument to the
        ' third.
        Return "timestampdiff(" & unit & "," & args(1) & "," & args(2) & ")"
    End Function

    ' select top N ... -> select ... limit N, the limit closing the (sub)query.
    Private Shared Function TopToLimit(ByVal code As String) As String
        ' This matches "select top 5 " and "select distinct top (10) ". Group 2 is the count.
        Dim re As New Regex("\bselect(\s+distinct)?\s+top\s*\(?\s*(\d+)\s*\)?\s+", RegexOptions.IgnoreCase)
        Dim m As Match = re.Match(code)
        While m.Success
            Dim depth As Integer = 0
            Dim endpos As Integer = code.Length
            For i As Integer = m.Index + m.Length To code.Length - 1
                If code(i) = "("c Then depth += 1
                If code(i) = ")"c Then
                    ' A ")" at depth 0 closes the enclosing subquery, so the limit goes inside it.
                    ' Otherwise endpos stays at the end of the text.
                    If depth = 0 Then
                        endpos = i
                        Exit For
                    End If
                    depth -= 1
                End If
            Next
            Dim head As String = "select" & m.Groups(1).Value & " "
            Dim body As String = code.Substring(m.Index + m.Length, endpos - m.Index - m.Length).TrimEnd()
            Dim tail As String = code.Substring(endpos)
            Dim semi As String = ""
            If body.EndsWith(";") Then
                body = body.TrimEnd(";"c).TrimEnd()
                semi = ";"
            End If
            ' For example, "(select top 1 id from t) x" becomes "(select id from t limit 1) x". A
            ' trailing semicolon ends up after the limit.
            code = code.Substring(0, m.Index) & head & body & " limit " & m.Groups(2).Value & semi & tail
            ' Each rewrite removes one top, so searching from the start again ends once none are
            ' left.
            m = re.Match(code)
        End While
        Return code
    End Function

    ' a + 'x' + b -> concat(a,'x',b) when one of the joined terms is a string literal.
    Private Shared Function PlusToConcat(ByVal code As String) As String
        Dim i As Integer = 0
        While i < code.Length
            If code(i) <> "+"c Then
                i += 1
                Continue While
            End If
            ' Only the one term directly left of the + is taken. In "x = a + 'b'", the chain
            ' starts at a.
            Dim lstart As Integer = TermStart(code, i - 1)
            If lstart < 0 Then
                i += 1
                Continue While
            End If
            Dim terms As New List(Of String)
            terms.Add(code.Substring(lstart, TermEndBefore(code, i) - lstart + 1))
            Dim p As Integer = i
            Dim chainEnd As Integer = -1
            While p < code.Length AndAlso code(p) = "+"c
                Dim rstart As Integer = SkipSpace(code, p + 1)
                Dim rend As Integer = TermEnd(code, rstart)
                ' The chain stops at a term TermEnd cannot read, such as "-1".
                If rend < rstart Then Exit While
                terms.Add(code.Substring(rstart, rend - rstart + 1))
                chainEnd = rend
                p = SkipSpace(code, rend + 1)
            End While
            ' With no text term, as in "a + 1", the + stays numeric addition.
            If chainEnd < 0 OrElse Not terms.Exists(AddressOf IsText) Then
                i += 1
                Continue While
            End If
            Dim repl As String = "concat(" & String.Join(",", terms.Select(Function(t) t.Trim())) & ")"
            code = code.Substring(0, lstart) & repl & code.Substring(chainEnd + 1)
            ' Scanning resumes after the new concat, so its own commas and terms are not read
            ' again. For example, name + ' ' + surname becomes concat(name,' ',surname).
            i = lstart + repl.Length
        End While
        Return code
    End Function

    ' A term that is text: a literal, or a text function such as ifnull(x,'') or replace(...).
    Private Shared Function IsText(ByVal t As String) As Boolean
        t = t.Trim()
        ' A term with no marker, such as price or t.col, is never text.
        If t.IndexOf(LitStart) < 0 Then Return False
        If Not t.Contains("(") Then Return True
        If Regex.IsMatch(t, "^(concat|replace|substring|upper|lower|ltrim|rtrim|trim|left|right)\s*\(", RegexOptions.IgnoreCase) Then Return True
        ' Only an ifnull whose last argument is a literal counts as text, such as ifnull(x,'').
        Return Regex.IsMatch(t, "^ifnull\s*\(.*,\s*[nN]?" & LitStart & "\d+" & LitEnd & "\s*\)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function

    Private Shared Function SkipSpace(ByVal s As String, ByVal p As Integer) As Integer
        While p < s.Length AndAlso Char.IsWhiteSpace(s(p))
            p += 1
        End While
        Return p
    End Function

    Private Shared Function IsWordChar(ByVal c As Char) As Boolean
        ' ".", "`", "@" and "*" keep t.col, `c`, @p0 and t.* each as one term.
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c OrElse c = "`"c OrElse c = "@"c OrElse c = "*"c
    End Function

    ' Last character of the term that ends before the + at p.
    Private Shared Function TermEndBefore(ByVal s As String, ByVal p As Integer) As Integer
        p -= 1
        While p >= 0 AndAlso Char.IsWhiteSpace(s(p))
            p -= 1
        End While
        ' This returns -1 when only spaces come before p.
        Return p
    End Function

    ' First character of the term that ends at or before p (-1 when there is none).
    Private Shared Function TermStart(ByVal s As String, ByVal p As Integer) As Integer
        p = TermEndBefore(s, p + 1)
        If p < 0 Then Return -1
        Dim c As Char = s(p)
        If c = LitEnd Then
            Dim st As Integer = s.LastIndexOf(LitStart, p)
            ' An N prefix belongs to the literal only when N does not end a longer word. A word
            ' like IN before a literal is not taken in.
            If st > 0 AndAlso (s(st - 1) = "N"c OrElse s(st - 1) = "n"c) AndAlso (st = 1 OrElse Not IsWordChar(s(st - 2))) Then st -= 1
            Return st
        End If
        If c = ")"c Then
            Dim depth As Integer = 0
            Dim q As Integer = p
            While q >= 0
                If s(q) = ")"c Then depth += 1
                If s(q) = "("c Then
                    depth -= 1
                    If depth = 0 Then Exit While
                End If
                q -= 1
            End While
            ' Unbalanced parentheses give -1, so the + is left as it is.
            If q < 0 Then Return -1
            ' Walking back over the function name stops at "*". In "a*upper(x)" the term is
            ' upper(x), and "(a+b)" starts at its "(".
            While q > 0 AndAlso IsWordChar(s(q - 1)) AndAlso s(q - 1) <> "*"c
                q -= 1
            End While
            Return q
        End If
        If IsWordChar(c) Then
            While p > 0 AndAlso IsWordChar(s(p - 1))
                p -= 1
            End While
            Return p
        End If
        ' Any other character, such as a comma or an operator, means there is no left term.
        Return -1
    End Function

    ' Last character of the term that starts at p (p - 1 when there is none).
    Private Shared Function TermEnd(ByVal s As String, ByVal p As Integer) As Integer
        If p >= s.Length Then Return p - 1
        Dim q As Integer = p
        ' An N prefix before a marker belongs to the literal term.
        If (s(q) = "N"c OrElse s(q) = "n"c) AndAlso q + 1 < s.Length AndAlso s(q + 1) = LitStart Then q += 1
        If s(q) = LitStart Then Return s.IndexOf(LitEnd, q)
        If s(q) = "("c Then Return Closing(s, q)
        ' p - 1 signals that there is no term, and the chain in PlusToConcat stops.
        If Not IsWordChar(s(q)) Then Return p - 1
        While q + 1 < s.Length AndAlso IsWordChar(s(q + 1))
            q += 1
        End While
        Dim n As Integer = SkipSpace(s, q + 1)
        ' A name followed by "(" is a function call, even with spaces between, so the term runs to
        ' the call's closing parenthesis.
        If n < s.Length AndAlso s(n) = "("c Then Return Closing(s, n)
        Return q
    End Function

End Class
