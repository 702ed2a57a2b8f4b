' Stands in for SQL Server Express: one client connection speaking TDS as SqlClient does (pre-login without encryption, LOGIN7, SQL batches, sp_executesql RPCs, attention).

Class TdsSession
    ReadOnly Net As Stream
    ReadOnly ViaPipe As Boolean
    ReadOnly Reply As New MemoryStream
    ReadOnly W As BinaryWriter
    ' SQL_Latin1_General_CP1_CI_AS
    ReadOnly Collation As Byte() = {&H9, &H4, &HD0, 0, &H34}
    Dim PacketSize As Integer = 4096
    Dim DbFile As String

    Sub New(net As Stream, viaPipe As Boolean)
        Me.Net = net
        Me.ViaPipe = viaPipe
        W = New BinaryWriter(Reply)
    End Sub

    Sub Run()
        Try
            Do
                Dim type As Byte, data = ReadMessage(type)
                If data Is Nothing Then Exit Do
                Try
                    Select Case type
                        Case &H12 : PreLogin()
                        Case &H10 : Login(data)
                        Case 1 : Batch(data)
                        Case 3 : Rpc(data)
                        ' An attention gets only a DONE with the attention bit 0x20 set. Each
                        ' request is answered in full before the next one is read, so nothing is
                        ' running to cancel. SQL Server, by contrast, stops the batch that is in
                        ' progress.
                        Case 6 : Done(&HFD, &H20, 0, 0)
                        Case Else : Throw New Exception("TDS message type " & type & " is not supported.")
                    End Select
                Catch ex As Exception
                    Reply.SetLength(0)
                    ' Every failure goes out with severity 16 whatever its cause, whereas SQL
                    ' Server gives each error its own severity.
                    ErrorToken(ex.Message, 16)
                    Done(&HFD, 2, 0, 0)
                End Try
                Send()
            Loop
        Catch ex As IOException
        Catch ex As Exception
            Console.Error.WriteLine(ex)
        Finally
            Net.Close()
        End Try
    End Sub

    ''' <summary>One client message, put together from its packets; Nothing when the client has gone.</summary>
    Function ReadMessage(ByRef type As Byte) As Byte()
        Dim all As New MemoryStream, head(7) As Byte
        Do
            If Not Fill(head) Then Return Nothing
            type = head(0)
            Dim body(head(2) * 256 + head(3) - 9) As Byte
            If Not Fill(body) Then Return Nothing
            all.Write(body, 0, body.Length)
            If (head(1) And 1) = 1 Then Return all.ToArray()
        Loop
    End Function

    Function Fill(buffer As Byte()) As Boolean
        Dim got = 0
        While got < buffer.Length
            Dim n = Net.Read(buffer, got, buffer.Length - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Sends the reply built so far as packets of the agreed size.</summary>
    Sub Send()
        W.Flush()
        Dim data = Reply.ToArray(), wire As New MemoryStream, pos = 0, id = 1
        Reply.SetLength(0)
        Do
            Dim n = Math.Min(PacketSize - 8, data.Length - pos)
            ' Bytes 4 and 5 of the header are the SPID, and they are always 0 here. SQL Server
            ' puts the session's process id there.
            wire.Write(New Byte() {4, CByte(If(pos + n >= data.Length, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(id And 255), 0}, 0, 8)
            wire.Write(data, pos, n)
            pos += n : id += 1
        Loop While pos < data.Length
        Net.Write(wire.ToArray(), 0, CInt(wire.Length))
        Net.Flush()
    End Sub

    ''' <summary>Version 9.0.5000; encryption not supported, so nothing is encrypted; instance accepted; no MARS.</summary>
    Sub PreLogin()
        ' The client's own pre-login options are never read. This same fixed reply goes to every
        ' client, whereas SQL Server answers according to what the client asked for.
        W.Write(New Byte() {0, 0, 21, 0, 6, 1, 0, 27, 0, 1, 2, 0, 28, 0, 1, 4, 0, 29, 0, 1, &HFF, 9, 0, &H13, &H88, 0, 0, 2, 0, 0})
    End Sub

    ''' <summary>Any SQL login is accepted. The database is the AttachDbFilename file; a user instance login is told the pipe of its instance.</summary>
    Sub Login(d As Byte())
        Dim text = Function(at As Integer) Encoding.Unicode.GetString(d, BitConverter.ToUInt16(d, at), BitConverter.ToUInt16(d, at + 2) * 2)
        If BitConverter.ToInt32(d, 8) >= 512 Then PacketSize = Math.Min(BitConverter.ToInt32(d, 8), 32767)
        Dim catalog = text(68), file = text(82)
        Dim userInstance = (d(27) And 4) <> 0 AndAlso Not ViaPipe
        If file = "" AndAlso Not userInstance Then Throw New Exception("Cannot open database """ & catalog & """ requested by the login: this server holds only attached database files (AttachDbFilename).")
        If file <> "" Then DbFile = file.Replace("\"c, "/"c) : Database.Attach(DbFile)
        EnvChange(1, If(catalog = "", "master", catalog), "master")
        W.Write(New Byte() {&HE3, 8, 0, 7, 5}) : W.Write(Collation) : W.Write(CByte(0))
        EnvChange(4, CStr(PacketSize), "4096")
        If userInstance Then EnvChange(19, "\\.\pipe\" & PipePath.Replace("/"c, "\"c), "")
        Dim name = "Microsoft SQL Server"
        W.Write(CByte(&HAD)) : W.Write(CUShort(10 + 2 * name.Length)) : W.Write(New Byte() {1, &H74, 0, 0, 4})
        BVarChar(name) : W.Write(New Byte() {9, 0, &H13, &H88})
        Done(&HFD, 0, 0, 0)
    End Sub

    Sub Batch(d As Byte())
        Dim headers = BitConverter.ToInt32(d, 0)
        Execute(Encoding.Unicode.GetString(d, headers, d.Length - headers), New Dictionary(Of String, Object), False)
    End Sub

    ''' <summary>sp_executesql: the statement, the parameter declarations (not needed), then the parameters by name.</summary>
    Sub Rpc(d As Byte())
        Dim p = BitConverter.ToInt32(d, 0), proc As String
        If BitConverter.ToUInt16(d, p) = &HFFFF Then
            ' Any procedure id other than 10 only gets a '#id' name and then fails at the check
            ' below. SQL Server runs the other system procedures sent by id, such as sp_prepexec.
            proc = If(BitConverter.ToUInt16(d, p + 2) = 10, "sp_executesql", "#" & BitConverter.ToUInt16(d, p + 2))
            p += 4
        Else
            proc = Encoding.Unicode.GetString(d, p + 2, BitConverter.ToUInt16(d, p) * 2)
            p += 2 + BitConverter.ToUInt16(d, p) * 2
        End If
        p += 2
        Dim names As New List(Of String), values As New List(Of Object)
        While p < d.Length AndAlso d(p) <> &H80 AndAlso d(p) <> &HFF
            names.Add(Encoding.Unicode.GetString(d, p + 1, d(p) * 2).ToLowerInvariant())
            p += 2 + d(p) * 2
            values.Add(ReadValue(d, p))
        End While
        If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then Throw New Exception("Could not find stored procedure '" & proc & "'.")
        Dim parameters As New Dictionary(Of String, Object)
        For i = 2 To names.Count - 1
            parameters(names(i)) = values(i)
        Next
        Execute(CStr(values(0)), parameters, True)
    End Sub

    ''' <summary>Reads one parameter value (its TYPE_INFO, then the value) as a .NET value, Nothing for NULL.</summary>
    Function ReadValue(d As Byte(), ByRef p As Integer) As Object
        Dim type = d(p), n As Integer
        p += 1
        Select Case type
            Case &HE7, &HA7, &HEF, &HAF, &HA5, &HAD
                Dim max = BitConverter.ToUInt16(d, p), bytes As New MemoryStream
                p += If(type = &HA5 OrElse type = &HAD, 2, 7)
                If max = &HFFFF Then
                    If BitConverter.ToUInt64(d, p) = ULong.MaxValue Then p += 8 : Return Nothing
                    p += 8
                    Do
                        n = BitConverter.ToInt32(d, p) : p += 4
                        If n = 0 Then Exit Do
                        bytes.Write(d, p, n) : p += n
                    Loop
                Else
                    n = BitConverter.ToUInt16(d, p) : p += 2
                    If n = &HFFFF Then Return Nothing
                    bytes.Write(d, p, n) : p += n
                End If
                If type = &HE7 OrElse type = &HEF Then Return Encoding.Unicode.GetString(bytes.ToArray())
                If type = &HA7 OrElse type = &HAF Then Return Encoding.GetEncoding(28591).GetString(bytes.ToArray())
                Return bytes.ToArray()
            Case &H6A, &H6C
                Dim scale = d(p + 2)
                n = d(p + 3) : p += 4
                If n = 0 Then Return Nothing
                Dim part(3) As Integer
                For i = 0 To Math.Min(3, (n - 1) \ 4) - 1
                    part(i) = BitConverter.ToInt32(d, p + 1 + 4 * i)
                Next
                Dim value As New Decimal(part(0), part(1), part(2), d(p) = 0, scale)
                p += n
                Return value
        End Select
        Select Case type
            Case &H1F : Return Nothing
            Case &H30, &H32 : n = 1
            Case &H34 : n = 2
            Case &H38, &H3B, &H3A, &H7A : n = 4
            Case &H7F, &H3E, &H3D, &H3C : n = 8
        End Select
        If n = 0 Then
            p += 1
            n = d(p) : p += 1
            If n = 0 Then Return Nothing
        End If
        Dim at = p
        p += n
        Select Case type
            Case &H26, &H30, &H34, &H38, &H7F
                Return If(n = 1, CLng(d(at)), If(n = 2, CLng(BitConverter.ToInt16(d, at)), If(n = 4, CLng(BitConverter.ToInt32(d, at)), BitConverter.ToInt64(d, at))))
            Case &H68, &H32 : Return d(at) <> 0
            Case &H6D, &H3E, &H3B : Return If(n = 4, CDbl(BitConverter.ToSingle(d, at)), BitConverter.ToDouble(d, at))
            Case &H6F, &H3D, &H3A
                If n = 4 Then Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToUInt16(d, at)).AddMinutes(BitConverter.ToUInt16(d, at + 2))
                Return New DateTime(1900, 1, 1).AddDays(BitConverter.ToInt32(d, at)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(d, at + 4) / 0.3))
            Case &H6E, &H3C, &H7A
                Return If(n = 4, BitConverter.ToInt32(d, at), (CLng(BitConverter.ToInt32(d, at)) << 32) Or BitConverter.ToUInt32(d, at + 4)) / 10000.0
            Case &H24 : Return New Guid(d.Skip(at).Take(16).ToArray()).ToString()
        End Select
        Throw New Exception("Parameter type 0x" & Hex(type) & " is not supported.")
    End Function

    ''' <summary>Runs the SQL and writes each statement's rows or count; an error ends the batch with an ERROR token.</summary>
    Sub Execute(sql As String, values As Dictionary(Of String, Object), rpc As Boolean)
        If DbFile Is Nothing Then Throw New Exception("No database is attached to this connection.")
        Dim results = Database.Attach(DbFile).Run(sql, values), failed = False, token = If(rpc, &HFF, &HFD)
        For n = 0 To results.Count - 1
            Dim r = results(n), more = If(rpc OrElse n < results.Count - 1, 1, 0)
            If r.ErrorText IsNot Nothing Then
                ErrorToken(r.ErrorText, 16) : Done(token, more Or 2, 0, 0) : failed = True
                Continue For
            End If
            If r.Names IsNot Nothing Then Rows(r)
            Done(token, more Or If(r.Count >= 0, &H10, 0), r.Command, Math.Max(r.Count, 0))
        Next
        If rpc Then
            W.Write(CByte(&H79)) : W.Write(0)
            Done(&HFE, If(failed, 2, 0), 0, 0)
        ElseIf results.Count = 0 Then
            Done(&HFD, 0, 0, 0)
        End If
    End Sub

    ''' <summary>COLMETADATA and ROW tokens. Text longer than 4000 characters goes as nvarchar(max).</summary>
    Sub Rows(r As Result)
        Dim count = r.Names.Length, long_(count - 1) As Boolean
        W.Write(CByte(&H81)) : W.Write(CUShort(count))
        For i = 0 To count - 1
            Dim k = i
            W.Write(0) : W.Write(CUShort(1))
            Select Case r.Types(i)
                Case "nvarchar"
                    long_(i) = r.Rows.Any(Function(row) Convert.ToString(row(k), CultureInfo.InvariantCulture).Length > 4000)
                    W.Write(CByte(&HE7)) : W.Write(CUShort(If(long_(i), &HFFFF, 8000))) : W.Write(Collation)
                Case "datetime" : W.Write(New Byte() {&H6F, 8})
                Case "bit" : W.Write(New Byte() {&H68, 1})
                Case "float" : W.Write(New Byte() {&H6D, 8})
                Case Else : W.Write(New Byte() {&H26, CByte(Size(r.Types(i)))})
            End Select
            BVarChar(r.Names(i))
        Next
        For Each row In r.Rows
            W.Write(CByte(&HD1))
            For i = 0 To count - 1
                Value(r.Types(i), row(i), long_(i))
            Next
        Next
    End Sub

    Shared Function Size(type As String) As Integer
        Return If(type = "tinyint", 1, If(type = "smallint", 2, If(type = "bigint", 8, 4)))
    End Function

    Sub Value(type As String, v As Object, plp As Boolean)
        If v Is Nothing OrElse IsDBNull(v) Then
            If type <> "nvarchar" Then W.Write(CByte(0)) Else If plp Then W.Write(ULong.MaxValue) Else W.Write(UShort.MaxValue)
            Return
        End If
        Select Case type
            Case "nvarchar"
                Dim s = If(TypeOf v Is DateTime, CType(v, DateTime).ToString(DateFormat, CultureInfo.InvariantCulture), Convert.ToString(v, CultureInfo.InvariantCulture))
                Dim b = Encoding.Unicode.GetBytes(s)
                If Not plp Then W.Write(CUShort(b.Length)) : W.Write(b) : Return
                W.Write(CULng(b.Length))
                If b.Length > 0 Then W.Write(b.Length) : W.Write(b)
                W.Write(0)
            Case "datetime"
                Dim d = ToDate(v)
                If Not d.HasValue Then Throw New Exception("Conversion failed when converting date and/or time from character string.")
                Dim days = (d.Value.Date - New DateTime(1900, 1, 1)).Days, ticks = CLng(Math.Round(d.Value.TimeOfDay.TotalMilliseconds * 0.3))
                If ticks >= 25920000 Then ticks = 0 : days += 1
                W.Write(CByte(8)) : W.Write(days) : W.Write(CUInt(ticks))
            Case "bit"
                W.Write(CByte(1)) : W.Write(CByte(If(TypeOf v Is Boolean, If(CBool(v), 1, 0), If(Convert.ToDouble(v, CultureInfo.InvariantCulture) <> 0, 1, 0))))
            Case "float"
                W.Write(CByte(8)) : W.Write(Convert.ToDouble(v, CultureInfo.InvariantCulture))
            Case Else
                W.Write(CByte(Size(type))) : W.Write(BitConverter.GetBytes(Convert.ToInt64(v, CultureInfo.InvariantCulture)), 0, Size(type))
        End Select
    End Sub

    Sub BVarChar(s As String)
        W.Write(CByte(s.Length)) : W.Write(Encoding.Unicode.GetBytes(s))
    End Sub

    Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        W.Write(CByte(&HE3)) : W.Write(CUShort(3 + 2 * (newValue.Length + oldValue.Length))) : W.Write(CByte(type))
        BVarChar(newValue) : BVarChar(oldValue)
    End Sub

    Sub Done(token As Integer, status As Integer, command As Integer, count As Long)
        W.Write(CByte(token)) : W.Write(CUShort(status)) : W.Write(CUShort(command)) : W.Write(count)
    End Sub

    ''' <summary>An ERROR token: SqlClient raises it as a SqlException carrying the message.</summary>
    Sub ErrorToken(message As String, severity As Integer)
        message = Left(message, 4000)
        Dim server = Environment.MachineName
        W.Write(CByte(&HAA)) : W.Write(CUShort(14 + 2 * (message.Length + server.Length)))
        W.Write(50000) : W.Write(CByte(1)) : W.Write(CByte(severity))
        W.Write(CUShort(message.Length)) : W.Write(Encoding.Unicode.GetBytes(message))
        BVarChar(server) : BVarChar("") : W.Write(1)
    End Sub
End Class
