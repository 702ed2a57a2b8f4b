' Stands in for the WQL engine of a Windows host's WMI: SELECT * or named properties FROM a class, WHERE comparisons joined by AND.

Namespace WbemScripting

    Friend Module Wql

        ' A token is a quoted text ('…' or "…", backslash escapes), an operator, or a word (name, number, TRUE, FALSE, AND).
        Private ReadOnly TokenPattern As New Regex("'(?:\\.|[^'\\])*'|""(?:\\.|[^""\\])*""|<>|!=|>=|<=|[=<>]|[^\s=<>!'""]+")
        Private ReadOnly CimDateTime As New Regex("^\d{14}\.")

        Friend Function Run(ByVal query As String, ByVal namespaceName As String) As List(Of SWbemObject)
            Dim parts As Match = Regex.Match(If(query, ""), "^\s*SELECT\s+(.+?)\s+FROM\s+(\w+)(?:\s+WHERE\s+(.+?))?\s*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not parts.Success Then Throw New COMException("Invalid query ", &H80041017)
            Dim instances As List(Of SWbemObject) = Nothing
            ' Only root\cimv2 yields instances here; any other namespace ends in "Invalid class",
            ' whereas WMI rejects an unknown namespace as an invalid namespace.
            If namespaceName.Equals("root\cimv2", StringComparison.OrdinalIgnoreCase) Then instances = HostClasses.Instances(parts.Groups(2).Value)
            If instances Is Nothing Then Throw New COMException("Invalid class ", &H80041010)
            ' Each condition is property, operator, value; TRUE and FALSE are Booleans, quoted text is unquoted.
            Dim conditions As New List(Of Object())
            If parts.Groups(3).Success Then
                Dim tokens As New List(Of String)(TokenPattern.Matches(parts.Groups(3).Value).Cast(Of Match)().Select(Function(token) token.Value))
                tokens.Add("AND")
                Dim start As Integer = 0
                For index As Integer = 0 To tokens.Count - 1
                    If Not tokens(index).Equals("AND", StringComparison.OrdinalIgnoreCase) Then Continue For
                    ' Only AND-joined triples pass in this stub; OR, NOT and IS NULL, which WMI's
                    ' WQL accepts, throw "Invalid query" here, and so does LIKE, at the operator
                    ' switch.
                    If index - start <> 3 Then Throw New COMException("Invalid query ", &H80041017)
                    conditions.Add({tokens(start), tokens(start + 1), Literal(tokens(start + 2))})
                    start = index + 1
                Next
            End If
            Dim names As String() = parts.Groups(1).Value.Split(","c).Select(Function(name) name.Trim()).ToArray()
            Dim result As New List(Of SWbemObject)
            For Each instance As SWbemObject In instances
                If Not conditions.All(Function(condition) Compare(Value(instance, CStr(condition(0))), CStr(condition(1)), condition(2))) Then Continue For
                If names.Length = 1 AndAlso names(0) = "*" Then
                    result.Add(instance)
                Else
                    result.Add(New SWbemObject(instance.ClassName, names.SelectMany(Function(name) {name, Value(instance, name)}).ToArray()))
                End If
            Next
            Return result
        End Function

        Private Function Value(ByVal instance As SWbemObject, ByVal name As String) As Object
            If Not instance.Values.ContainsKey(name) Then Throw New COMException("Invalid query ", &H80041017)
            Return instance.Values(name)
        End Function

        Private Function Literal(ByVal token As String) As Object
            If token.StartsWith("'") OrElse token.StartsWith("""") Then Return Regex.Replace(token.Substring(1, token.Length - 2), "\\(.)", "$1")
            If token.Equals("TRUE", StringComparison.OrdinalIgnoreCase) Then Return True
            If token.Equals("FALSE", StringComparison.OrdinalIgnoreCase) Then Return False
            Return token
        End Function

        ' Null never matches. Numbers compare as numbers, CIM datetimes on their yyyyMMddHHmmss part (the offset, even
        ' a "+-300" one, is not read), Booleans as Booleans, and other text without regard to case.
        Private Function Compare(ByVal value As Object, ByVal op As String, ByVal literal As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            Dim order As Integer, left As Double, right As Double
            If TypeOf literal Is Boolean Then
                order = CBool(value).CompareTo(CBool(literal))
            ElseIf CimDateTime.IsMatch(CStr(value)) AndAlso CimDateTime.IsMatch(CStr(literal)) Then
                order = String.CompareOrdinal(CStr(value).Substring(0, 14), CStr(literal).Substring(0, 14))
            ElseIf Double.TryParse(CStr(value), NumberStyles.Float, CultureInfo.InvariantCulture, left) AndAlso Double.TryParse(CStr(literal), NumberStyles.Float, CultureInfo.InvariantCulture, right) Then
                order = left.CompareTo(right)
            Else
                order = String.Compare(CStr(value), CStr(literal), StringComparison.OrdinalIgnoreCase)
            End If
            Select Case op
                Case "=" : Return order = 0
                Case "<>", "!=" : Return order <> 0
                Case ">" : Return order > 0
                Case ">=" : Return order >= 0
                Case "<" : Return order < 0
                Case "<=" : Return order <= 0
            End Select
            Throw New COMException("Invalid query ", &H80041017)
        End Function

    End Module

End Namespace
