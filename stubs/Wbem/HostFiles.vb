' Stands in for what a Windows host's WMI has and this machine doesn't (services, event logs, printers, ...): plain text files in the host folder.

Namespace WbemScripting

    ''' <summary>
    ''' The folder is named by the environment variable WBEM_HOST_DIR, else it is WbemHost beside this library.
    ''' A class's file is &lt;class&gt;.txt: lines starting with # are comments, the first other line names the
    ''' properties (name:type, type string unless said: boolean, uint8, uint16, uint32, uint64, datetime as
    ''' yyyy-MM-dd HH:mm:ss local time), then one instance a line; fields are separated by |, spaces around them
    ''' don't count. The first field is the instance's key, used when a method writes back.
    ''' </summary>
    Friend Module HostFiles

        Private ReadOnly FileLock As New Object
        Private ReadOnly FileClasses As String() = {"Win32_Service", "Win32_NTLogEvent", "Win32_Printer", "Win32_SoundDevice", "Win32_DisplayConfiguration", "Win32_SerialPort", "Win32_PhysicalMemoryArray", "Win32_PhysicalMemory", "Win32_CDROMDrive", "Win32_LogicalDisk"}

        Private Function Folder() As String
            Dim named As String = Environment.GetEnvironmentVariable("WBEM_HOST_DIR")
            Return If(String.IsNullOrEmpty(named), Path.Combine(Path.GetDirectoryName(GetType(SWbemObject).Assembly.Location), "WbemHost"), named)
        End Function

        ''' <summary>The instances listed in the class's file (none without a file), or Nothing for a class the host doesn't have.</summary>
        Friend Function Instances(ByVal className As String) As List(Of SWbemObject)
            Dim known As String = FileClasses.FirstOrDefault(Function(item) item.Equals(className, StringComparison.OrdinalIgnoreCase))
            If known Is Nothing Then Return Nothing
            Dim list As New List(Of SWbemObject)
            Dim columns As String()() = Nothing
            For Each fields As String() In Records(known)
                If columns Is Nothing Then
                    columns = fields.Select(Function(column) column.Split(":"c)).ToArray()
                    Continue For
                End If
                Dim instance As New SWbemObject(known)
                For index As Integer = 0 To columns.Length - 1
                    instance.Values(columns(index)(0)) = Typed(If(index < fields.Length, fields(index), ""), If(columns(index).Length > 1, columns(index)(1), "string"))
                Next
                list.Add(instance)
            Next
            ' An event log answers newest first, as on Windows.
            If known = "Win32_NTLogEvent" Then list.Reverse()
            Return list
        End Function

        ''' <summary>Writes one property of the instance with the given key back into its class's file; False when it is not there.</summary>
        Friend Function SetField(ByVal className As String, ByVal key As String, ByVal column As String, ByVal value As String) As Boolean
            Dim file As String = Path.Combine(Folder(), className & ".txt")
            SyncLock FileLock
                If Not IO.File.Exists(file) Then Return False
                Dim lines As String() = IO.File.ReadAllLines(file)
                Dim index As Integer = -1
                For number As Integer = 0 To lines.Length - 1
                    If IsComment(lines(number)) Then Continue For
                    Dim fields As String() = Cells(lines(number))
                    If index < 0 Then
                        index = Array.FindIndex(fields, Function(name) name.Split(":"c)(0).Equals(column, StringComparison.OrdinalIgnoreCase))
                        If index < 0 Then Return False
                    ElseIf fields(0).Equals(key, StringComparison.OrdinalIgnoreCase) Then
                        If fields.Length <= index Then ReDim Preserve fields(index)
                        fields(index) = value
                        lines(number) = String.Join(" | ", fields)
                        IO.File.WriteAllLines(file, lines)
                        Return True
                    End If
                Next
            End SyncLock
            Return False
        End Function

        ''' <summary>The time Reboot() last recorded in Reboot.txt, or Date.MinValue.</summary>
        Friend Function RecordedBootTime() As Date
            Dim file As String = Path.Combine(Folder(), "Reboot.txt")
            SyncLock FileLock
                If Not IO.File.Exists(file) Then Return Date.MinValue
                Dim line As String = IO.File.ReadAllLines(file).LastOrDefault(Function(item) Not IsComment(item))
                Return If(line Is Nothing, Date.MinValue, Date.Parse(line.Trim(), CultureInfo.InvariantCulture))
            End SyncLock
        End Function

        Friend Sub WriteBootTime(ByVal time As Date)
            SyncLock FileLock
                Directory.CreateDirectory(Folder())
                IO.File.WriteAllLines(Path.Combine(Folder(), "Reboot.txt"), {"# Stands in for a Windows host's restart: Win32_OperatingSystem.Reboot() writes its time here (local, yyyy-MM-dd HH:mm:ss); LastBootUpTime and SystemUpTime count from it.", time.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)})
            End SyncLock
        End Sub

        ' The header and the instance lines of a class's file, split into fields.
        Private Function Records(ByVal className As String) As List(Of String())
            Dim file As String = Path.Combine(Folder(), className & ".txt")
            SyncLock FileLock
                If Not IO.File.Exists(file) Then Return New List(Of String())
                Return IO.File.ReadAllLines(file).Where(Function(line) Not IsComment(line)).Select(AddressOf Cells).ToList()
            End SyncLock
        End Function

        Private Function IsComment(ByVal line As String) As Boolean
            Return line.Trim() = "" OrElse line.TrimStart().StartsWith("#")
        End Function

        Private Function Cells(ByVal line As String) As String()
            Return line.Split("|"c).Select(Function(cell) cell.Trim()).ToArray()
        End Function

        ' Text to the value the scripting API gives: uint64 and datetime as strings, other numbers as Integer; an empty non-string cell is null (DBNull.Value).
        Private Function Typed(ByVal text As String, ByVal type As String) As Object
            If type = "string" Then Return text
            If text = "" Then Return DBNull.Value
            Select Case type
                Case "boolean" : Return Boolean.Parse(text)
                Case "uint64" : Return text
                Case "datetime" : Return HostClasses.Cim(Date.Parse(text, CultureInfo.InvariantCulture))
            End Select
            Return Integer.Parse(text, CultureInfo.InvariantCulture)
        End Function

    End Module

End Namespace
