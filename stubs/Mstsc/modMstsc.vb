' Stand-in for Windows' Remote Desktop Connection (mstsc.exe /v:<host> [/f] [/console]): says what it was asked to open.
Module modMstsc

    ''' <summary>
    ''' No Windows desktop can be reached from this machine, so the request is written as one line on stdout and
    ''' shown in a message box (when a display is set).
    ''' </summary>
    Function Main(ByVal Args() As String) As Integer
        Dim Host As String = ""
        Dim Options As New List(Of String)
        For Each Argument As String In Args
            Select Case True
                Case Argument.StartsWith("/v:", StringComparison.OrdinalIgnoreCase) : Host = Argument.Substring(3)
                Case Argument.Equals("/f", StringComparison.OrdinalIgnoreCase) : Options.Add("full screen")
                Case Argument.Equals("/console", StringComparison.OrdinalIgnoreCase) : Options.Add("console session")
                Case Else : Options.Add(Argument)
            End Select
        Next
        Dim Request As String = "Remote desktop to " & If(Host = "", "(no host given)", Host) & If(Options.Count = 0, "", " (" & String.Join(", ", Options) & ")")
        Console.WriteLine("mstsc.exe: " & Request & ": no Windows desktop can be reached from here.")
        If Environment.GetEnvironmentVariable("DISPLAY") <> "" Then
            MsgBox(Request & vbCrLf & vbCrLf & "This is a stand-in for Remote Desktop Connection: no Windows desktop can be reached from here.", MsgBoxStyle.Information, "Remote Desktop Connection")
        End If
        Return If(Host = "", 1, 0)
    End Function

End Module
