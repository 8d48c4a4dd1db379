' Stands in for the Jet database engine's SQL dialect: turns the program's Access SQL into
' MariaDB SQL just before a JetCommand runs it.
Friend Module JetSql

    ' The name of the i-th parameter marker (from 1) after translation. Markers bind by position.
    Friend Function MarkerName(i As Integer) As String
        Return "@jet_p" & i
    End Function

    ''' <summary>
    ''' Translates one Access SQL statement to MariaDB. Quoted literals are kept, except that their
    ''' backslashes are doubled. The ? and @name markers become MarkerName(1), MarkerName(2), ...
    ''' in the order they stand; @@names (@@IDENTITY) are the server's own and stay.
    ''' </summary>
    Friend Function Translate(sql As String) As String
        Dim t = Tokens(sql)
        Dim w = t.FindAll(Function(x) x.Trim() <> "")
        Dim isCreate = w.Count > 1 AndAlso Up(w(0)) = "CREATE" AndAlso Up(w(1)) = "TABLE"
        Dim hasKey = w.Exists(Function(x) Up(x) = "PRIMARY")
        Dim markers = 0
        Dim i = 0
        While i < t.Count
            Dim s = t(i)
            Dim u = Up(s)
            Dim nxt = NextToken(t, i)
            If s.StartsWith("'") OrElse s.StartsWith("""") Then
                t(i) = s.Replace("\", "\\")
            ElseIf s.StartsWith("#") Then
                t(i) = DateLiteral(s.Trim("#"c).Trim())
            ElseIf s = "?" OrElse (s.StartsWith("@") AndAlso Not s.StartsWith("@@")) Then
                markers += 1
                t(i) = MarkerName(markers)
            ElseIf u = "IIF" AndAlso nxt = "(" Then
                t(i) = "IF"
            ElseIf u = "DELETE" AndAlso nxt = "*" Then
                t.RemoveRange(i + 1, NextIndex(t, i) - i)
            ElseIf u = "TOP" AndAlso (Up(PrevToken(t, i)) = "SELECT" OrElse Up(PrevToken(t, i)) = "DISTINCT") Then
                Dim count = nxt
                t.RemoveRange(i, NextIndex(t, i) + 1 - i)
                t.Insert(SelectEnd(t, i), " LIMIT " & count)
                Continue While
            ElseIf isCreate AndAlso IsWord(PrevToken(t, i)) AndAlso IsWord(s) Then
                Dim before = PrevToken(t, PrevIndex(t, i))
                If before = "(" OrElse before = "," Then t(i) = ColumnType(u, nxt, hasKey)
            End If
            i += 1
        End While
        Return String.Concat(JoinText(t))
    End Function

    ' Splits SQL into tokens: runs of blanks, quoted literals, #date# literals, names (with their
    ' dots), @names and @@names, and single other characters.
    Private Function Tokens(sql As String) As List(Of String)
        Dim t As New List(Of String)
        Dim i = 0
        While i < sql.Length
            Dim c = sql(i)
            Dim j = i + 1
            If c = "'"c OrElse c = """"c Then
                Do
                    Dim k = sql.IndexOf(c, j)
                    j = If(k < 0, sql.Length, k + 1)
                    If j >= sql.Length OrElse sql(j) <> c Then Exit Do
                    j += 1
                Loop
            ElseIf c = "#"c Then
                Dim k = sql.IndexOf("#"c, j)
                j = If(k < 0, sql.Length, k + 1)
            ElseIf Char.IsWhiteSpace(c) Then
                While j < sql.Length AndAlso Char.IsWhiteSpace(sql(j))
                    j += 1
                End While
            ElseIf IsNameChar(c) OrElse c = "@"c Then
                If c = "@"c AndAlso j < sql.Length AndAlso sql(j) = "@"c Then j += 1
                While j < sql.Length AndAlso (IsNameChar(sql(j)) OrElse sql(j) = "."c)
                    j += 1
                End While
            End If
            t.Add(sql.Substring(i, j - i))
            i = j
        End While
        Return t
    End Function

    Private Function IsNameChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c
    End Function

    Private Function IsWord(s As String) As Boolean
        Return s <> "" AndAlso IsNameChar(s(0))
    End Function

    Private Function Up(s As String) As String
        Return s.ToUpperInvariant()
    End Function

    ' The index of the first token after i that is not blank (t.Count when none).
    Private Function NextIndex(t As List(Of String), i As Integer) As Integer
        Dim j = i + 1
        While j < t.Count AndAlso t(j).Trim() = ""
            j += 1
        End While
        Return j
    End Function

    Private Function PrevIndex(t As List(Of String), i As Integer) As Integer
        Dim j = i - 1
        While j >= 0 AndAlso t(j).Trim() = ""
            j -= 1
        End While
        Return j
    End Function

    Private Function NextToken(t As List(Of String), i As Integer) As String
        Dim j = NextIndex(t, i)
        Return If(j < t.Count, t(j), "")
    End Function

    Private Function PrevToken(t As List(Of String), i As Integer) As String
        Dim j = PrevIndex(t, i)
        Return If(j >= 0, t(j), "")
    End Function

    ' A #...# literal, written in the current culture, as quoted ISO text: date, time or both.
    Private Function DateLiteral(text As String) As String
        Dim d As Date
        Dim style = DateTimeStyles.NoCurrentDateDefault
        If Not Date.TryParse(text, CultureInfo.CurrentCulture, style, d) Then
            d = Date.Parse(text, CultureInfo.InvariantCulture, style)
        End If
        Dim form = "yyyy-MM-dd HH:mm:ss"
        If d.Date = Date.MinValue Then
            form = "HH:mm:ss"
        ElseIf d.TimeOfDay = TimeSpan.Zero AndAlso Not text.Contains(":") Then
            form = "yyyy-MM-dd"
        End If
        Return "'" & d.ToString(form, CultureInfo.InvariantCulture) & "'"
    End Function

    ' A CREATE TABLE column type in Access words, as MariaDB's.
    Private Function ColumnType(u As String, nxt As String, hasKey As Boolean) As String
        Select Case u
            Case "COUNTER", "IDENTITY", "AUTOINCREMENT"
                Return If(hasKey, "INT AUTO_INCREMENT", "INT AUTO_INCREMENT PRIMARY KEY")
            Case "NUMBER" : Return "DOUBLE"
            Case "CURRENCY" : Return "DECIMAL(19,4)"
            Case "TEXT" : Return If(nxt = "(", "VARCHAR", "VARCHAR(255)")
            Case "MEMO" : Return "TEXT"
            Case "YESNO" : Return "TINYINT(1)"
        End Select
        Return u
    End Function

    ' Where the select whose TOP stood at i ends: before the ")" that closes it, or at the end.
    Private Function SelectEnd(t As List(Of String), i As Integer) As Integer
        Dim depth = 0
        For j = i To t.Count - 1
            If t(j) = "(" Then depth += 1
            If t(j) = ")" Then depth -= 1
            If depth < 0 Then Return j
        Next
        Return t.Count
    End Function

    ' The index just past the ")" that closes the "(" at i.
    Private Function GroupEnd(t As List(Of String), i As Integer) As Integer
        Dim depth = 0
        For j = i To t.Count - 1
            If t(j) = "(" Then depth += 1
            If t(j) = ")" Then depth -= 1
            If depth = 0 Then Return j + 1
        Next
        Return t.Count
    End Function

    ' The index just past the + operand that starts at i (a name or call, a literal, a marker or a
    ' bracketed group), or -1 when none starts there.
    Private Function OperandEnd(t As List(Of String), i As Integer) As Integer
        If i >= t.Count Then Return -1
        Dim s = t(i)
        If s = "(" Then Return GroupEnd(t, i)
        If s.StartsWith("'") OrElse s.StartsWith("""") OrElse s.StartsWith("@") Then Return i + 1
        If Not IsWord(s) Then Return -1
        If NextToken(t, i) = "(" Then Return GroupEnd(t, NextIndex(t, i))
        Return i + 1
    End Function

    ' Rewrites each + chain that holds a quoted literal (Jet's text join) as CONCAT(...).
    Private Function JoinText(t As List(Of String)) As List(Of String)
        Dim res As New List(Of String)
        Dim i = 0
        While i < t.Count
            Dim parts As New List(Of List(Of String))
            Dim hasText = False
            Dim start = i
            Dim e = OperandEnd(t, i)
            While e > start
                parts.Add(t.GetRange(start, e - start))
                hasText = hasText OrElse t(start).StartsWith("'") OrElse t(start).StartsWith("""")
                Dim plus = NextIndex(t, e - 1)
                If plus >= t.Count OrElse t(plus) <> "+" Then Exit While
                Dim nextStart = NextIndex(t, plus)
                Dim nextEnd = OperandEnd(t, nextStart)
                If nextEnd < 0 Then Exit While
                start = nextStart
                e = nextEnd
            End While
            If parts.Count > 1 AndAlso hasText Then
                res.Add("CONCAT(")
                For p = 0 To parts.Count - 1
                    If p > 0 Then res.Add(",")
                    res.AddRange(JoinText(parts(p)))
                Next
                res.Add(")")
                i = e
            Else
                res.Add(t(i))
                i += 1
            End If
        End While
        Return res
    End Function

End Module
