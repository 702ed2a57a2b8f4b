' Stand-in for Windows' ping.exe ("<host>" -t -w <ms>): runs Debian's ping with the same host and timeout.
Module modPing

    ''' <summary>
    ''' Windows' -t pings until stopped (Debian's ping does so by default, else 4 pings as Windows does) and
    ''' -w is each reply's timeout in ms (Debian's -W, in whole seconds, rounded up). The ping runs in a
    ''' terminal window when one is on the PATH and a display is set; otherwise in the background, with its
    ''' output kept in ping-&lt;host&gt;.log in the temp folder ($TMPDIR or /tmp).
    ''' </summary>
    Function Main(ByVal Args() As String) As Integer
        Dim Host As String = ""
        Dim UntilStopped As Boolean = False
        Dim TimeoutMs As Integer = 4000
        Dim Index As Integer = 0
        Do While Index < Args.Length
            Select Case Args(Index).ToLowerInvariant()
                Case "-t", "/t" : UntilStopped = True
                Case "-w", "/w" : Index += 1 : TimeoutMs = CInt(Args(Index))
                Case Else : Host = Args(Index).Replace("""", "")
            End Select
            Index += 1
        Loop
        If Host = "" Then Console.Error.WriteLine("usage: ping.exe <host> [-t] [-w timeout_ms]") : Return 1
        Dim PingArguments As String = "-W " & CInt(Math.Ceiling(TimeoutMs / 1000)) & If(UntilStopped, "", " -c 4") & " """ & Host & """"

        Dim Terminal As String = FindOnPath("x-terminal-emulator")
        If Terminal = "" Then Terminal = FindOnPath("xterm")
        If Terminal <> "" AndAlso Environment.GetEnvironmentVariable("DISPLAY") <> "" Then
            Process.Start(New ProcessStartInfo(Terminal, "-e ping " & PingArguments) With {.UseShellExecute = False})
            Console.WriteLine("ping.exe: ping " & PingArguments & " in " & Terminal)
            Return 0
        End If

        Dim LogPath As String = Path.Combine(Path.GetTempPath(), "ping-" & Host & ".log")
        Dim Pinger As New Process With {.StartInfo = New ProcessStartInfo("ping", PingArguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}}
        Using Log As New StreamWriter(LogPath, False) With {.AutoFlush = True}
            AddHandler Pinger.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Log : Log.WriteLine(e.Data) : End SyncLock
            AddHandler Pinger.ErrorDataReceived, Sub(s, e) If e.Data IsNot Nothing Then SyncLock Log : Log.WriteLine(e.Data) : End SyncLock
            Pinger.Start()
            SyncLock Log : Log.WriteLine("ping " & PingArguments & " (pid " & Pinger.Id & ")") : End SyncLock
            Console.WriteLine("ping.exe: ping " & PingArguments & " in the background (pid " & Pinger.Id & "), output in " & LogPath)
            Pinger.BeginOutputReadLine()
            Pinger.BeginErrorReadLine()
            Pinger.WaitForExit()
        End Using
        Return Pinger.ExitCode
    End Function

    ''' <summary>The full path of a program found in a folder of $PATH, or "" when none holds it.</summary>
    Function FindOnPath(ByVal Name As String) As String
        For Each Folder As String In (Environment.GetEnvironmentVariable("PATH") & "").Split(Path.PathSeparator)
            If Folder <> "" AndAlso File.Exists(Path.Combine(Folder, Name)) Then Return Path.Combine(Folder, Name)
        Next
        Return ""
    End Function

End Module
