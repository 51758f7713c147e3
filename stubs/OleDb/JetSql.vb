' Stand-in for the Jet OLE DB provider (System.Data.OleDb), handing the work to SQLite through
' Mono.Data.Sqlite. This part turns the Jet SQL that src/ sends into SQLite's dialect, and turns
' parameter values into what Jet would have stored.
Imports System.Collections.Generic
Imports System.Globalization

Namespace Global.System.Data.OleDb

    Friend Module JetSql

        ''' <summary>How dates are stored: ISO-8601 text, as SQLite's datetime() writes them.</summary>
        Friend Const IsoFormat As String = "yyyy-MM-dd HH:mm:ss"

        ' Words before "(select" that are SQL, not a function taking the subquery as argument.
        Private ReadOnly SqlWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "in", "exists", "from", "join", "values", "not", "and", "or", "where", "on", "select", "union", "all"}

        ''' <summary>
        ''' Rewrites Jet SQL for SQLite: Delete * from, &amp; (concatenation), / (always dividing as
        ''' doubles), IsNull (a keyword in SQLite; the function is JetIsNull), True/False (= True
        ''' becomes &lt;&gt; 0, as SQLite may hold 1 where Jet holds -1), date literals as the
        ''' program writes them (CStr of a Date), a subquery as a function's argument, aliases
        ''' reused later in the same select list, and Select top N (LIMIT N).
        ''' </summary>
        Friend Function Translate(ByVal jet As String) As String
            Dim tokens As List(Of String) = Tokenize(jet)

            For i As Integer = 0 To tokens.Count - 1
                Dim t As String = tokens(i)
                If t = "&" Then
                    tokens(i) = "||"
                ElseIf t = "/" Then
                    tokens(i) = "*1.0/"
                ElseIf t = "*" AndAlso IsWord(Previous(tokens, i), "delete") Then
                    tokens(i) = ""
                ElseIf IsWord(t, "isnull") Then
                    tokens(i) = "JetIsNull"
                ElseIf IsWord(t, "true") OrElse IsWord(t, "false") Then
                    Dim p As Integer = PreviousIndex(tokens, i)
                    If p >= 0 AndAlso tokens(p) = "=" AndAlso IsWord(t, "true") Then
                        tokens(p) = "<>"
                        tokens(i) = "0"
                    Else
                        tokens(i) = If(IsWord(t, "true"), "-1", "0")
                    End If
                ElseIf t.StartsWith("'") Then
                    Dim iso As String = AsIsoDate(t.Substring(1, t.Length - 2).Replace("''", "'"))
                    If iso IsNot Nothing Then tokens(i) = "'" & iso & "'"
                End If
            Next

            ' val(select ...) -> val((select ...))
            Dim k As Integer = 0
            While k < tokens.Count
                If tokens(k) = "(" AndAlso IsWord(Following(tokens, k), "select") Then
                    Dim before As String = Previous(tokens, k)
                    If IsWord(before) AndAlso Not SqlWords.Contains(before) Then
                        tokens.Insert(MatchingClose(tokens, k), ")")
                        tokens.Insert(k + 1, "(")
                    End If
                End If
                k += 1
            End While

            ' Select top N ... -> Select ... LIMIT N
            Dim limit As String = ""
            Dim first As Integer = NextIndex(tokens, -1)
            If first >= 0 AndAlso IsWord(tokens(first), "select") Then
                Dim topAt As Integer = NextIndex(tokens, first)
                If topAt >= 0 AndAlso IsWord(tokens(topAt), "top") Then
                    Dim countAt As Integer = NextIndex(tokens, topAt)
                    limit = " LIMIT " & tokens(countAt)
                    tokens(topAt) = ""
                    tokens(countAt) = ""
                End If
            End If

            For i As Integer = 0 To tokens.Count - 1
                If IsWord(tokens(i), "select") Then SubstituteAliases(tokens, i)
            Next

            Return String.Concat(tokens) & limit
        End Function

        ''' <summary>
        ''' Jet lets a select item use the alias of an earlier item ("Timeusedup as newtime,
        ''' Fix(newtime / 3600) as hhours"); SQLite does not, so the aliased expression is put in
        ''' its place. An alias that names a column of its own expression is left alone.
        ''' </summary>
        Private Sub SubstituteAliases(ByVal tokens As List(Of String), ByVal selectAt As Integer)
            Dim aliases As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim itemStart As Integer = selectAt + 1
            Dim depth As Integer = 0
            For i As Integer = selectAt + 1 To tokens.Count
                Dim t As String = If(i < tokens.Count, tokens(i), ",")
                If t = "(" Then
                    depth += 1
                ElseIf t = ")" AndAlso depth > 0 Then
                    depth -= 1
                ElseIf depth = 0 AndAlso (t = "," OrElse t = ")" OrElse IsWord(t, "from")) Then
                    SubstituteInItem(tokens, itemStart, i, aliases)
                    If t <> "," OrElse i = tokens.Count Then Exit For
                    itemStart = i + 1
                End If
            Next
        End Sub

        Private Sub SubstituteInItem(ByVal tokens As List(Of String), ByVal first As Integer, ByVal last As Integer, ByVal aliases As Dictionary(Of String, String))
            For i As Integer = first To last - 1
                Dim before As String = Previous(tokens, i)
                If IsWord(tokens(i)) AndAlso before <> "." AndAlso Not IsWord(before, "as") AndAlso aliases.ContainsKey(Bare(tokens(i))) Then
                    tokens(i) = "(" & aliases(Bare(tokens(i))) & ")"
                End If
            Next
            Dim nameAt As Integer = PreviousIndex(tokens, last)
            Dim asAt As Integer = PreviousIndex(tokens, nameAt)
            If nameAt < first OrElse asAt < first OrElse Not IsWord(tokens(asAt), "as") Then Return
            Dim name As String = Bare(tokens(nameAt))
            For i As Integer = first To asAt - 1
                If IsWord(tokens(i)) AndAlso String.Equals(Bare(tokens(i)), name, StringComparison.OrdinalIgnoreCase) Then Return
            Next
            aliases(name) = String.Concat(tokens.GetRange(first, asAt - first)).Trim()
        End Sub

        ''' <summary>
        ''' Turns a parameter value into what Jet would have stored: Nothing as Null, Booleans and
        ''' "True"/"False" as -1/0, Dates and date strings as the program writes them (CStr of a
        ''' Date) as ISO-8601 text, and whole Doubles as integers (Jet writes 5, not 5.0, into text).
        ''' </summary>
        Friend Function ParameterValue(ByVal value As Object) As Object
            If value Is Nothing Then Return DBNull.Value
            If TypeOf value Is Boolean Then Return If(CBool(value), -1L, 0L)
            If TypeOf value Is Date Then Return CDate(value).ToString(IsoFormat, CultureInfo.InvariantCulture)
            If TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then
                Dim number As Double = CDbl(value)
                If number = Math.Truncate(number) AndAlso Math.Abs(number) < 1.0E+15 Then Return CLng(number)
                Return number
            End If
            If TypeOf value Is String Then
                Dim text As String = CStr(value)
                If String.Equals(text, "True", StringComparison.OrdinalIgnoreCase) Then Return -1L
                If String.Equals(text, "False", StringComparison.OrdinalIgnoreCase) Then Return 0L
                Return If(AsIsoDate(text), text)
            End If
            Return value
        End Function

        ''' <summary>The text as ISO-8601 if it is a date exactly as CStr(Date) writes it, else Nothing.</summary>
        Private Function AsIsoDate(ByVal text As String) As String
            Dim d As Date
            If text.Length < 6 OrElse Not Date.TryParse(text, d) OrElse CStr(d) <> text Then Return Nothing
            Return d.ToString(IsoFormat, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Splits SQL into tokens: 'strings', [names], words, numbers, runs of white space, the
        ''' operators &lt;&gt; &lt;= &gt;= and single characters. Joining them gives the SQL back.
        ''' </summary>
        Private Function Tokenize(ByVal sql As String) As List(Of String)
            Dim tokens As New List(Of String)
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer = i + 1
                If c = "'"c Then
                    ' A string runs to the next quote that is not doubled ('' stands for ').
                    While j < sql.Length
                        If sql(j) = "'"c AndAlso (j + 1 = sql.Length OrElse sql(j + 1) <> "'"c) Then Exit While
                        j += If(sql(j) = "'"c, 2, 1)
                    End While
                    j = Math.Min(j + 1, sql.Length)
                ElseIf c = "["c Then
                    j = sql.IndexOf("]"c, i) + 1
                    If j = 0 Then j = sql.Length
                ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c Then
                    While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse sql(j) = "_"c OrElse (sql(j) = "."c AndAlso Char.IsDigit(c)))
                        j += 1
                    End While
                ElseIf Char.IsWhiteSpace(c) Then
                    While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                        j += 1
                    End While
                ElseIf (c = "<"c OrElse c = ">"c) AndAlso j < sql.Length AndAlso (sql(j) = "="c OrElse sql(j) = ">"c) Then
                    j += 1
                End If
                tokens.Add(sql.Substring(i, j - i))
                i = j
            End While
            Return tokens
        End Function

        Private Function IsWord(ByVal token As String, Optional ByVal word As String = Nothing) As Boolean
            If token.Length = 0 OrElse Not (Char.IsLetter(token(0)) OrElse token(0) = "_"c OrElse token(0) = "["c) Then Return False
            Return word Is Nothing OrElse String.Equals(token, word, StringComparison.OrdinalIgnoreCase)
        End Function

        Private Function Bare(ByVal name As String) As String
            Return name.TrimStart("["c).TrimEnd("]"c)
        End Function

        Private Function PreviousIndex(ByVal tokens As List(Of String), ByVal i As Integer) As Integer
            Do
                i -= 1
            Loop While i >= 0 AndAlso tokens(i).Trim().Length = 0
            Return i
        End Function

        Private Function NextIndex(ByVal tokens As List(Of String), ByVal i As Integer) As Integer
            Do
                i += 1
            Loop While i < tokens.Count AndAlso tokens(i).Trim().Length = 0
            Return If(i < tokens.Count, i, -1)
        End Function

        Private Function Previous(ByVal tokens As List(Of String), ByVal i As Integer) As String
            Dim p As Integer = PreviousIndex(tokens, i)
            Return If(p >= 0, tokens(p), "")
        End Function

        Private Function Following(ByVal tokens As List(Of String), ByVal i As Integer) As String
            Dim n As Integer = NextIndex(tokens, i)
            Return If(n >= 0, tokens(n), "")
        End Function

        Private Function MatchingClose(ByVal tokens As List(Of String), ByVal open As Integer) As Integer
            Dim depth As Integer = 0
            For i As Integer = open To tokens.Count - 1
                If tokens(i) = "(" Then depth += 1
                If tokens(i) = ")" Then depth -= 1
                If depth = 0 Then Return i
            Next
            Return tokens.Count
        End Function
    End Module
End Namespace
