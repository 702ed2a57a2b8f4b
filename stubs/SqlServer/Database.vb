' Stands in for SQL Server Express: an attached database, kept as a SQLite file at the AttachDbFilename path and created from the .sql script beside it.

''' <summary>What one statement gave back: rows with their column names and SQL Server types, a row count, or an error.</summary>
Class Result
    Public Names As String()
    Public Types As String()
    Public Rows As New List(Of Object())
    Public Count As Long = -1
    Public Command As Integer
    Public ErrorText As String
End Class

Class Database
    Shared ReadOnly Attached As New Dictionary(Of String, Database)
    ReadOnly Connection As SqliteConnection
    ReadOnly Inode As Long
    ReadOnly ColumnTypes As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Shared Sub New()
        For Each f In {GetType(GetDateFunction), GetType(DateDiffFunction), GetType(DateAddFunction), GetType(ConvertFunction)}
            SqliteFunction.RegisterFunction(f)
        Next
    End Sub

    ''' <summary>The database in this file, opened once and shared by every connection; a file deleted or replaced meanwhile is opened anew.</summary>
    Shared Function Attach(file As String) As Database
        file = Path.GetFullPath(file)
        SyncLock Attached
            Dim db As Database = Nothing
            If Attached.TryGetValue(file, db) AndAlso IO.File.Exists(file) AndAlso New Mono.Unix.UnixFileInfo(file).Inode = db.Inode Then Return db
            If db IsNot Nothing Then
                SyncLock db.Connection
                    db.Connection.Close()
                End SyncLock
            End If
            db = New Database(file)
            Attached(file) = db
            Return db
        End SyncLock
    End Function

    Sub New(file As String)
        Dim script = Path.ChangeExtension(file, ".sql"), create = Not IO.File.Exists(file)
        If create AndAlso Not IO.File.Exists(script) Then Throw New Exception("Unable to open the physical file """ & file & """: it does not exist and there is no " & script & " to create it from.")
        Connection = New SqliteConnection("Data Source=" & file)
        Connection.Open()
        Inode = New Mono.Unix.UnixFileInfo(file).Inode
        Run("PRAGMA foreign_keys = ON; PRAGMA synchronous = OFF", New Dictionary(Of String, Object))
        If create Then
            Dim failed = Run(IO.File.ReadAllText(script), New Dictionary(Of String, Object)).Find(Function(r) r.ErrorText IsNot Nothing)
            If failed IsNot Nothing Then
                Connection.Close()
                IO.File.Delete(file)
                Throw New Exception("Creating " & file & " from " & script & " failed: " & failed.ErrorText)
            End If
        End If
        LoadColumnTypes()
    End Sub

    ''' <summary>The declared type of a column of any table, lower case, or Nothing.</summary>
    Function ColumnType(name As String) As String
        Dim t As String = Nothing
        Return If(ColumnTypes.TryGetValue(name, t), t, Nothing)
    End Function

    Sub LoadColumnTypes()
        ColumnTypes.Clear()
        Dim tables As New List(Of String)
        Using cmd As New SqliteCommand("SELECT name FROM sqlite_master WHERE type = 'table'", Connection), rd = cmd.ExecuteReader()
            While rd.Read() : tables.Add(rd.GetString(0)) : End While
        End Using
        For Each table In tables
            Using cmd As New SqliteCommand("PRAGMA table_info(""" & table & """)", Connection), rd = cmd.ExecuteReader()
                While rd.Read()
                    If Not ColumnTypes.ContainsKey(rd.GetString(1)) Then ColumnTypes(rd.GetString(1)) = rd.GetString(2).ToLowerInvariant()
                End While
            End Using
        Next
    End Sub

    ''' <summary>Runs a batch statement by statement, one batch at a time per database; it stops at the first error.</summary>
    Function Run(sql As String, values As Dictionary(Of String, Object)) As List(Of Result)
        Dim results As New List(Of Result)
        SyncLock Connection
            Try
                For Each statementTokens In Translate.Split(sql)
                    Dim st = Translate.Translate(statementTokens, values, Me)
                    If st Is Nothing Then Continue For
                    results.Add(RunOne(st))
                    If st.ChangesSchema Then LoadColumnTypes()
                Next
            Catch ex As Exception
                ' SQLite's messages start with a stock line ("SQLite error"); its last line says what went wrong.
                results.Add(New Result With {.ErrorText = If(TypeOf ex Is SqliteException, ex.Message.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Last(), ex.Message)})
            End Try
        End SyncLock
        Return results
    End Function

    Function RunOne(st As Statement) As Result
        Dim r As New Result With {.Command = st.Command}
        Using cmd As New SqliteCommand(st.Text, Connection)
            For Each v In st.Values
                cmd.Parameters.AddWithValue(v.Key, If(v.Value, DBNull.Value))
            Next
            Using rd = cmd.ExecuteReader()
                If rd.FieldCount = 0 Then
                    If st.Command > &HC1 Then r.Count = rd.RecordsAffected
                    Return r
                End If
                ReDim r.Names(rd.FieldCount - 1) : ReDim r.Types(rd.FieldCount - 1)
                For i = 0 To rd.FieldCount - 1
                    r.Names(i) = rd.GetName(i) : r.Types(i) = rd.GetDataTypeName(i)
                Next
                While rd.Read()
                    Dim row(rd.FieldCount - 1) As Object
                    rd.GetValues(row)
                    r.Rows.Add(row)
                End While
            End Using
        End Using
        For i = 0 To r.Names.Length - 1
            r.Types(i) = SqlType(r.Types(i), r.Rows, i)
        Next
        r.Count = r.Rows.Count
        Return r
    End Function

    ''' <summary>The SQL Server type of a result column: from the declared type of the column it comes from, else from its values.</summary>
    Shared Function SqlType(declared As String, rows As List(Of Object()), i As Integer) As String
        declared = If(declared, "").ToLowerInvariant()
        If declared.Contains("char") OrElse declared.Contains("text") OrElse declared.Contains("clob") Then Return "nvarchar"
        If declared.Contains("date") Then Return "datetime"
        For Each name In {"bit", "tinyint", "smallint", "bigint"}
            If declared.StartsWith(name) Then Return name
        Next
        If declared.StartsWith("int") AndAlso declared <> "integer" Then Return "int"
        If {"float", "real", "double", "decimal", "numeric", "money"}.Any(Function(n) declared.StartsWith(n)) Then Return "float"
        Dim kind = If(declared = "integer", "int", Nothing)
        For Each row In rows
            Dim v = row(i)
            If v Is Nothing OrElse IsDBNull(v) Then Continue For
            If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then
                If kind Is Nothing OrElse kind = "int" OrElse kind = "bigint" Then kind = "float"
            ElseIf TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then
                Dim n = Convert.ToInt64(v)
                If kind Is Nothing OrElse kind = "int" Then kind = If(n < Integer.MinValue OrElse n > Integer.MaxValue, "bigint", "int")
            ElseIf TypeOf v Is Boolean Then
                If kind Is Nothing Then kind = "bit"
            Else
                Return "nvarchar"
            End If
        Next
        Return If(kind, "nvarchar")
    End Function
End Class

''' <summary>Date parts as DATEDIFF and DATEADD name them.</summary>
Module DateParts
    Function Part(name As Object) As String
        Select Case CStr(name).ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "year"
            Case "quarter", "qq", "q" : Return "quarter"
            Case "month", "mm", "m" : Return "month"
            Case "week", "wk", "ww" : Return "week"
            Case "day", "dd", "d", "dayofyear", "dy", "y" : Return "day"
            Case "hour", "hh" : Return "hour"
            Case "minute", "mi", "n" : Return "minute"
            Case "second", "ss", "s" : Return "second"
            Case "millisecond", "ms" : Return "millisecond"
        End Select
        Return ""
    End Function

    Function TicksOf(part As String) As Long
        Return If(part = "hour", TimeSpan.TicksPerHour, If(part = "minute", TimeSpan.TicksPerMinute, If(part = "second", TimeSpan.TicksPerSecond, TimeSpan.TicksPerMillisecond)))
    End Function
End Module

<SqliteFunction(Name:="getdate", Arguments:=0, FuncType:=FunctionType.Scalar)>
Class GetDateFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        Return Now.ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function
End Class

''' <summary>DATEDIFF(part, a, b): how many boundaries of that part lie between a and b.</summary>
<SqliteFunction(Name:="datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
Class DateDiffFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        Dim a = ToDate(args(1)), b = ToDate(args(2)), p = Part(args(0))
        ' An unknown date part, or a value ToDate cannot read as a date, gives NULL in this stub,
        ' whereas SQL Server rejects the query with an error; the weekday part (dw, w) is not
        ' recognised here either.
        If Not a.HasValue OrElse Not b.HasValue OrElse p = "" Then Return DBNull.Value
        Dim x = a.Value, y = b.Value
        Select Case p
            Case "year" : Return CLng(y.Year - x.Year)
            Case "quarter" : Return CLng((y.Year - x.Year) * 4 + (y.Month - 1) \ 3 - (x.Month - 1) \ 3)
            Case "month" : Return CLng((y.Year - x.Year) * 12 + y.Month - x.Month)
            Case "week" : Return CLng((y.Date.AddDays(-y.DayOfWeek) - x.Date.AddDays(-x.DayOfWeek)).Days \ 7)
            Case "day" : Return CLng((y.Date - x.Date).Days)
        End Select
        ' SQL Server's DATEDIFF returns an int and fails when the count overflows it, while this
        ' stub returns a Long for every part.
        Return y.Ticks \ TicksOf(p) - x.Ticks \ TicksOf(p)
    End Function
End Class

''' <summary>DATEADD(part, n, date), as 'yyyy-MM-dd HH:mm:ss.fff' text.</summary>
<SqliteFunction(Name:="dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
Class DateAddFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        Dim d = ToDate(args(2)), p = Part(args(0)), number As Double
        ' An unknown part, an unreadable date or a non-numeric count gives NULL here, whereas SQL
        ' Server's DATEADD raises an error.
        If Not d.HasValue OrElse p = "" OrElse Not Double.TryParse(Convert.ToString(args(1), CultureInfo.InvariantCulture), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then Return DBNull.Value
        Dim n = CInt(Fix(number)), x = d.Value
        Select Case p
            Case "year" : x = x.AddYears(n)
            Case "quarter" : x = x.AddMonths(3 * n)
            Case "month" : x = x.AddMonths(n)
            Case "week" : x = x.AddDays(7 * n)
            Case "day" : x = x.AddDays(n)
            Case Else : x = x.AddTicks(n * TicksOf(p))
        End Select
        Return x.ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function
End Class

''' <summary>CONVERT(type, value[, style]): to text (dates as style 121), to a datetime, a whole number or a float.</summary>
<SqliteFunction(Name:="convert", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Class ConvertFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args() As Object) As Object
        ' The optional third argument, the style, is never read, so every style gives the same
        ' text, unlike SQL Server, whose CONVERT formats by style.
        Dim type = CStr(args(0)).ToLowerInvariant(), v = args(1)
        If v Is Nothing OrElse IsDBNull(v) Then Return DBNull.Value
        Try
            If type.Contains("char") OrElse type.Contains("text") Then Return Convert.ToString(NormalDate(v), CultureInfo.InvariantCulture)
            If type.Contains("date") Then Return If(ToDate(v).HasValue, NormalDate(v), DBNull.Value)
            If type.Contains("int") OrElse type = "bit" Then Return CLng(Fix(Convert.ToDouble(v, CultureInfo.InvariantCulture)))
            Return Convert.ToDouble(v, CultureInfo.InvariantCulture)
        Catch ex As Exception
            ' A failed conversion gives NULL in this stub, as TRY_CONVERT would; SQL Server's
            ' CONVERT raises a conversion error instead.
            Return DBNull.Value
        End Try
    End Function
End Class
