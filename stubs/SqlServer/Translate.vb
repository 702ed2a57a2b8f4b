' Stands in for SQL Server Express: turns the T-SQL the program sends into SQLite SQL (TOP, GETDATE, DATEDIFF, DATEADD, CONVERT, + on strings, dates sent as text).

''' <summary>One statement ready for SQLite: its text, the parameters it uses and the TDS command code of its DONE token.</summary>
Class Statement
    Public Text As String
    Public Values As New Dictionary(Of String, Object)
    Public Command As Integer
    Public ChangesSchema As Boolean
End Class

Module Translate
    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    ' SQL Server reads '.7' as 700 ms, as .NET's F pattern does.
    ReadOnly DateFormats As String() = {"yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-d H:m:s", "yyyy-M-d H:m", "yyyy-M-d", "yyyy-M-dTH:m:s.FFFFFFF", "yyyy-M-dTH:m:s"}
    ReadOnly Comparisons As String() = {"=", "<>", "!=", "<", ">", "<=", ">=", "LIKE", "BETWEEN"}
    ReadOnly TextTypes As String() = {"NVARCHAR", "VARCHAR", "NCHAR", "CHAR", "NTEXT", "TEXT"}

    Function ToDate(value As Object) As DateTime?
        If TypeOf value Is DateTime Then Return CType(value, DateTime)
        Dim d As DateTime
        If TypeOf value Is String AndAlso DateTime.TryParseExact(CStr(value).Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Return d
        Return Nothing
    End Function

    ''' <summary>Text that reads as a date comes back as 'yyyy-MM-dd HH:mm:ss.fff', so stored dates sort and compare as text.</summary>
    Function NormalDate(value As Object) As Object
        Dim d = ToDate(value)
        Return If(d.HasValue, d.Value.ToString(DateFormat, CultureInfo.InvariantCulture), value)
    End Function

    ''' <summary>Splits T-SQL into tokens: strings (N'..' loses its N), [names], words, numbers and operators; comments are dropped.</summary>
    Function Tokens(sql As String) As List(Of String)
        Dim list As New List(Of String), i = 0
        While i < sql.Length
            Dim c = sql(i), j = i + 1
            If Char.IsWhiteSpace(c) Then i = j : Continue While
            If c = "-"c AndAlso j < sql.Length AndAlso sql(j) = "-"c Then
                j = sql.IndexOf(vbLf, i) : i = If(j < 0, sql.Length, j) : Continue While
            End If
            If c = "/"c AndAlso j < sql.Length AndAlso sql(j) = "*"c Then
                j = sql.IndexOf("*/", j) : i = If(j < 0, sql.Length, j + 2) : Continue While
            End If
            If (c = "N"c OrElse c = "n"c) AndAlso j < sql.Length AndAlso sql(j) = "'"c Then i = j : c = "'"c : j += 1
            If c = "'"c OrElse c = """"c OrElse c = "["c Then
                Dim close = If(c = "["c, "]"c, c)
                Do
                    j = sql.IndexOf(close, j)
                    If j < 0 Then Throw New Exception("Unclosed quotation mark after the character string '" & sql.Substring(i + 1) & "'.")
                    j += 1
                    If c = "["c OrElse j >= sql.Length OrElse sql(j) <> close Then Exit Do
                    j += 1
                Loop
            ElseIf Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                While j < sql.Length AndAlso (Char.IsLetterOrDigit(sql(j)) OrElse "_@#$.".IndexOf(sql(j)) >= 0)
                    j += 1
                End While
            ElseIf j < sql.Length AndAlso {"<>", "!=", "<=", ">=", "||", "!<", "!>"}.Contains(sql.Substring(i, 2)) Then
                j += 1
            End If
            list.Add(sql.Substring(i, j - i))
            i = j
        End While
        Return list
    End Function

    ''' <summary>Splits a batch at its semicolons.</summary>
    Function Split(sql As String) As List(Of List(Of String))
        Dim all As New List(Of List(Of String)), current As New List(Of String)
        For Each t In Tokens(sql)
            If t = ";" Then
                If current.Count > 0 Then all.Add(current)
                current = New List(Of String)
            Else
                current.Add(t)
            End If
        Next
        If current.Count > 0 Then all.Add(current)
        Return all
    End Function

    ''' <summary>The matching close parenthesis of the one at index open.</summary>
    Function CloseOf(t As List(Of String), open As Integer) As Integer
        Dim depth = 0
        For i = open To t.Count - 1
            If t(i) = "(" Then depth += 1
            If t(i) = ")" Then depth -= 1 : If depth = 0 Then Return i
        Next
        Throw New Exception("Incorrect syntax near '('.")
    End Function

    ''' <summary>Start indexes of the comma-separated items between the parentheses at open and close.</summary>
    Function Items(t As List(Of String), open As Integer, close As Integer) As List(Of Integer)
        Dim starts As New List(Of Integer) From {open + 1}, depth = 0
        For i = open + 1 To close - 1
            If t(i) = "(" Then depth += 1
            If t(i) = ")" Then depth -= 1
            If t(i) = "," AndAlso depth = 0 Then starts.Add(i + 1)
        Next
        Return starts
    End Function

    Function Bare(name As String) As String
        Return name.Substring(name.LastIndexOf("."c) + 1).Trim("["c, "]"c, """"c)
    End Function

    ''' <summary>Translates one statement. Returns Nothing for a statement SQLite has no need of (SET ...).</summary>
    Function Translate(t As List(Of String), values As Dictionary(Of String, Object), db As Database) As Statement
        Dim first = t(0).ToUpperInvariant()
        ' SET statements are dropped with no effect, so options such as SET NOCOUNT ON change
        ' nothing here. SQL Server applies them to the session.
        If first = "SET" Then Return Nothing
        Dim st As New Statement With {.ChangesSchema = first = "CREATE" OrElse first = "ALTER" OrElse first = "DROP"}
        st.Command = If(first = "SELECT", &HC1, If(first = "INSERT", &HC3, If(first = "DELETE", &HC4, If(first = "UPDATE", &HC5, 0))))
        ' The column each INSERT value goes to, so that text bound for a text column is kept as it is.
        Dim target As New Dictionary(Of Integer, String)
        Dim valuesAt = t.FindIndex(Function(x) x.ToUpperInvariant() = "VALUES")
        If first = "INSERT" AndAlso valuesAt > 0 AndAlso t(valuesAt - 1) = ")" AndAlso valuesAt + 1 < t.Count Then
            Dim columns = Items(t, t.IndexOf("("), valuesAt - 1), items0 = Items(t, valuesAt + 1, CloseOf(t, valuesAt + 1))
            For k = 0 To Math.Min(columns.Count, items0.Count) - 1
                target(items0(k)) = t(columns(k))
            Next
        End If
        Dim notDates As New HashSet(Of String), out As New List(Of String), top As String = Nothing, autoIncrement = False
        Dim i = 0
        While i < t.Count
            Dim k = t(i), u = k.ToUpperInvariant(), nextToken = If(i + 1 < t.Count, t(i + 1), "")
            If u = "TOP" AndAlso i > 0 AndAlso (t(i - 1).ToUpperInvariant() = "SELECT" OrElse t(i - 1).ToUpperInvariant() = "DISTINCT") Then
                If nextToken = "(" Then top = t(i + 2) : i += 4 Else top = nextToken : i += 2
                Continue While
            End If
            If (u = "DATEDIFF" OrElse u = "DATEADD") AndAlso nextToken = "(" Then
                out.AddRange({k, "(", "'" & t(i + 2) & "'"}) : i += 3 : Continue While
            End If
            If u = "CONVERT" AndAlso nextToken = "(" Then
                out.AddRange({k, "(", "'" & t(i + 2) & "'"}) : i += 3
                If t(i) = "(" Then i = CloseOf(t, i) + 1
                Continue While
            End If
            If u = "AVG" AndAlso nextToken = "(" AndAlso i + 3 < t.Count AndAlso t(i + 3) = ")" AndAlso If(db.ColumnType(Bare(t(i + 2))), "").Contains("int") Then
                ' AVG of an int column is an int in SQL Server.
                out.AddRange({"CAST", "(", "AVG", "(", t(i + 2), ")", "AS", "INTEGER", ")"}) : i += 4 : Continue While
            End If
            If k = "+" AndAlso (IsText(If(i > 0, t(i - 1), ""), values, db) OrElse IsText(nextToken, values, db)) Then k = "||"
            If st.ChangesSchema Then
                If u = "IDENTITY" AndAlso nextToken = "(" Then
                    ' The IDENTITY seed and increment are skipped, and SQLite's AUTOINCREMENT
                    ' always starts at 1 and steps by 1. SQL Server honours the given seed and
                    ' increment.
                    out(out.Count - 1) = "INTEGER" : autoIncrement = True : i = CloseOf(t, i + 1) + 1 : Continue While
                End If
                If u = "KEY" AndAlso autoIncrement Then out.AddRange({k, "AUTOINCREMENT"}) : autoIncrement = False : i += 1 : Continue While
                If TextTypes.Contains(u) AndAlso i > 0 AndAlso t(i - 1) <> "(" Then
                    out.Add(k) : i += 1
                    If nextToken = "(" Then
                        ' The declared length is kept, but SQLite does not enforce it. Longer text
                        ' is therefore stored whole, where SQL Server raises its "String or binary
                        ' data would be truncated" error.
                        If t(i + 1).ToUpperInvariant() <> "MAX" Then out.AddRange(t.GetRange(i, CloseOf(t, i) - i + 1))
                        i = CloseOf(t, i) + 1
                    End If
                    ' Case-insensitive text comes from SQLite's NOCASE, which folds only ASCII
                    ' letters. SQL Server's CI_AS collation also ignores the case of accented
                    ' letters, so 'É' equals 'é' there but not here.
                    out.AddRange({"COLLATE", "NOCASE"}) : Continue While
                End If
            End If
            If k.StartsWith("'") OrElse k.StartsWith("@") Then
                ' Text written to or compared with a column that is not a datetime stays as sent.
                Dim column As String = Nothing
                If Not target.TryGetValue(i, column) Then
                    If i >= 2 AndAlso Comparisons.Contains(t(i - 1).ToUpperInvariant()) Then column = t(i - 2)
                    If i >= 4 AndAlso t(i - 1).ToUpperInvariant() = "AND" AndAlso t(i - 3).ToUpperInvariant() = "BETWEEN" Then column = t(i - 4)
                End If
                Dim columnType = If(column Is Nothing, Nothing, db.ColumnType(Bare(column)))
                Dim isDate = columnType Is Nothing OrElse columnType.Contains("date")
                If k.StartsWith("@") AndAlso Not k.StartsWith("@@") Then
                    k = k.ToLowerInvariant()
                    If Not values.ContainsKey(k) Then Throw New Exception("Must declare the scalar variable """ & t(i) & """.")
                    If Not isDate Then notDates.Add(k)
                    st.Values(k) = values(k)
                ElseIf k.StartsWith("'") AndAlso isDate Then
                    k = "'" & CStr(NormalDate(k.Substring(1, k.Length - 2))) & "'"
                End If
            End If
            out.Add(k)
            i += 1
        End While
        If top IsNot Nothing Then out.AddRange({"LIMIT", top})
        For Each name In st.Values.Keys.ToList()
            Dim v = st.Values(name)
            If TypeOf v Is DateTime Then
                st.Values(name) = CType(v, DateTime).ToString(DateFormat, CultureInfo.InvariantCulture)
            ElseIf TypeOf v Is String AndAlso Not notDates.Contains(name) Then
                st.Values(name) = NormalDate(v)
            ElseIf TypeOf v Is Boolean Then
                st.Values(name) = If(CBool(v), 1, 0)
            End If
        Next
        st.Text = String.Join(" ", out)
        Return st
    End Function

    ''' <summary>True for a string literal, a string parameter or a text column: + next to it joins strings.</summary>
    Function IsText(token As String, values As Dictionary(Of String, Object), db As Database) As Boolean
        If token.StartsWith("'") Then Return True
        If token.StartsWith("@") Then Return values.ContainsKey(token.ToLowerInvariant()) AndAlso TypeOf values(token.ToLowerInvariant()) Is String
        Dim columnType = db.ColumnType(Bare(token))
        Return columnType IsNot Nothing AndAlso (columnType.Contains("char") OrElse columnType.Contains("text"))
    End Function
End Module
