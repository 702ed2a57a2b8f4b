' Mail through the program's own code (PostBox worker, rank filter and fallback, SendImmediateEmail) to the served
' SMTP server of stubs/services.sh (aiosmtpd on 127.0.0.1:$DALDANIA_SMTP_PORT, keeping each message in $DALDANIA_MAILDIR).

Public Class MailTests

    ''' <summary>
    ''' Drives the program's mail path end to end against a local SMTP stub and checks what the stub
    ''' stored. Each test saves up to three ranked servers through frmMailServers, all on loopback
    ''' but with a different sender address per rank. It then either queues a message with
    ''' submitEmail or sends one with SendImmediateEmail. RunPostBox raises frmMain's PostBox timer
    ''' tick and waits for its worker, and ReadMail polls the maildir for the file carrying the
    ''' test's unique subject and splits it into MIME parts. Queue and log rows are read back with
    ''' direct SQL on the program's database; SmtpPort falls back to 2525 when the variable is
    ''' unset.
    ''' </summary>
    Private Shared ReadOnly SmtpPort As String = If(Environment.GetEnvironmentVariable("DALDANIA_SMTP_PORT"), "2525")
    ''' <summary>
    ''' ReadMail looks in the new subfolder of this directory for delivered files.
    ''' </summary>
    Private Shared ReadOnly MailDir As String = If(Environment.GetEnvironmentVariable("DALDANIA_MAILDIR"), "/tmp/daldania-mail")

    ''' <summary>The worker sends whichever queued row SELECT TOP 1 returns, so each test starts with an empty queue.</summary>
    Public Sub New()
        ' xUnit builds a new instance of the class for every test, so this delete runs before each
        ' one and also clears rows left by earlier runs.
        Execute("DELETE FROM PostBox")
    End Sub

    <Fact>
    Public Sub QueuedMailArrivesWithItsBodyAndAttachmentsAndLeavesTheQueue()
        ' All three ranks point at the same live port and differ only in sender address, so any
        ' rank could deliver and the headers show which one did.
        SaveMailServers(SmtpPort, SmtpPort, SmtpPort)
        ' The GUID makes the subject unique, which is how QueuedCount and ReadMail pick out this
        ' test's row and file among leftovers.
        Dim Subject As String = "Report " & Guid.NewGuid().ToString("N")
        Dim Body As String = "<html><body><h1>Group report</h1><p>3 of 4 nodes up</p></body></html>"
        ' The folder is named from the unique subject with spaces replaced; it holds both
        ' attachment files and is deleted at the end.
        Dim Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Subject.Replace(" ", "-"))).FullName
        Dim Chart As String = Path.Combine(Folder, "chart.png")
        Dim Log As String = Path.Combine(Folder, "report.log")
        File.WriteAllBytes(Chart, New Byte() {137, 80, 78, 71, 13, 10, 26, 10, 0, 255})
        File.WriteAllText(Log, "line one" & vbLf)
        ' Attachment paths go in as one string joined with a pipe; the last argument is the rank
        ' filter, here allowing any server.
        DaldaNia.modFunctions.submitEmail("admin@daldania.test", Subject, Body, Chart & "|" & Log, "Any")
        ' submitEmail only queues, so the row exists before the worker runs.
        Assert.Equal(1, QueuedCount(Subject))

        RunPostBox()

        Dim Mail As ReceivedMail = ReadMail(Subject)
        ' aiosmtpd's maildir handler adds X-MailFrom and X-RcptTo from the SMTP envelope, so they
        ' show sender and recipient as actually sent.
        Assert.Contains("X-RcptTo: admin@daldania.test", Mail.Headers)
        Assert.Equal(Body, Encoding.UTF8.GetString(Mail.Part("text/html")))
        Assert.Equal(File.ReadAllBytes(Chart), Mail.Part("chart.png"))
        Assert.Equal(File.ReadAllBytes(Log), Mail.Part("report.log"))
        ' The worker deletes the row once the message has gone.
        Assert.Equal(0, QueuedCount(Subject))
        Directory.Delete(Folder, True)
    End Sub

    ''' <summary>
    ''' Each case pairs a filter value with the rank expected to send while all three servers are
    ''' up. The expected ranks follow from taking the lowest rank the filter allows: Not Primary
    ''' gives 2, while Not Secondary and Not Tertiary still leave rank 1 first.
    ''' </summary>
    <Theory>
    <InlineData("Any", 1)>
    <InlineData("Primary", 1)>
    <InlineData("Secondary", 2)>
    <InlineData("Tertiary", 3)>
    <InlineData("Not Primary", 2)>
    <InlineData("Not Secondary", 1)>
    <InlineData("Not Tertiary", 1)>
    Public Sub RankFilterPicksTheServer(ByVal MailServer As String, ByVal Rank As Integer)
        SaveMailServers(SmtpPort, SmtpPort, SmtpPort)
        Dim Subject As String = MailServer & " " & Guid.NewGuid().ToString("N")
        DaldaNia.modFunctions.submitEmail("admin@daldania.test", Subject, "<p>rank test</p>", "", MailServer)

        RunPostBox()

        ' The envelope sender names the rank because SaveMailServers gives each rank its own from
        ' address.
        Assert.Contains("X-MailFrom: rank" & Rank & "@daldania.test", ReadMail(Subject).Headers)
        Assert.Equal(0, QueuedCount(Subject))
    End Sub

    <Fact>
    Public Sub UnreachablePrimaryFallsBackToTheNextRank()
        ' Primary gets a port with no listener, secondary the live stub, and tertiary is left
        ' empty, so delivery can only succeed through rank 2.
        SaveMailServers(ClosedPort(), SmtpPort, "")
        Dim Subject As String = "Fallback " & Guid.NewGuid().ToString("N")
        DaldaNia.modFunctions.submitEmail("admin@daldania.test", Subject, "<p>fallback</p>", "", "Any")

        RunPostBox()

        Assert.Contains("X-MailFrom: rank2@daldania.test", ReadMail(Subject).Headers)
        Assert.Equal(0, QueuedCount(Subject))
        ' LogMessages returns every SRLog row, so the unique subject in the expected prefix ties
        ' the failure entry to this test.
        Assert.Contains(LogMessages(), Function(Message) Message.StartsWith("Email failed to admin@daldania.test via 127.0.0.1 with subject: " & Subject))
    End Sub

    <Fact>
    Public Sub ImmediateMailFallsBackToTheNextRank()
        SaveMailServers(ClosedPort(), SmtpPort, "")
        Dim Subject As String = "Startup " & Guid.NewGuid().ToString("N")

        ' No RunPostBox here, because this call sends without the queue; ReadMail's polling covers
        ' any delay in the stub writing the file.
        DaldaNia.modFunctions.SendImmediateEmail("admin@daldania.test", Subject, "<p>started</p>", "")

        Assert.Contains("X-MailFrom: rank2@daldania.test", ReadMail(Subject).Headers)
    End Sub

    ''' <summary>
    ''' Saves the mail servers as a user does in frmMailServers: ranks 1-3 on 127.0.0.1 at the given ports, each
    ''' sending from rank&lt;n&gt;@daldania.test, so the envelope sender tells which rank sent a message. "" leaves a rank out.
    ''' </summary>
    Private Sub SaveMailServers(ByVal PrimaryPort As String, ByVal SecondaryPort As String, ByVal TertiaryPort As String)
        Dialogs.Reset()
        Using Form As New DaldaNia.frmMailServers
            ' In a single-line If, every colon-separated statement after Then is conditional, so
            ' an empty port leaves all three fields of that rank untouched.
            If PrimaryPort <> "" Then Form.txtPrimaryServer.Text = "127.0.0.1" : Form.txtPrimaryPort.Text = PrimaryPort : Form.txtPrimaryFromAddress.Text = "rank1@daldania.test"
            If SecondaryPort <> "" Then Form.txtSecondaryServer.Text = "127.0.0.1" : Form.txtSecondaryPort.Text = SecondaryPort : Form.txtSecondaryFromAddress.Text = "rank2@daldania.test"
            If TertiaryPort <> "" Then Form.txtTertiaryServer.Text = "127.0.0.1" : Form.txtTertiaryPort.Text = TertiaryPort : Form.txtTertiaryFromAddress.Text = "rank3@daldania.test"
            Form.AcceptButtonPressed()
        End Using
        ' An empty list shows that the save raised no message box.
        Assert.Empty(Dialogs.Seen)
    End Sub

    ''' <summary>Fires frmMain's tmPostbox tick, whose handler starts bwPostbox as the timer does, and waits for the worker.</summary>
    Private Sub RunPostBox()
        Dim Main As DaldaNia.frmMain = DaldaNia.My.Forms.frmMain
        ' Timer.OnTick is protected, so reflection calls it to raise Tick once without enabling
        ' the timer or waiting for its interval.
        GetType(System.Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main.tmPostbox, New Object() {EventArgs.Empty})
        ' The worker runs in the background, so the test polls IsBusy until it clears or the limit
        ' passes.
        Assert.True(Dialogs.WaitFor(Function() Not Main.bwPostbox.IsBusy, 60), "the PostBox worker did not finish")
    End Sub

    ''' <summary>A port on 127.0.0.1 that nothing listens on.</summary>
    Private Shared Function ClosedPort() As String
        ' Port 0 asks the system for a free port; stopping the listener right away leaves that
        ' port with nothing listening.
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, IPEndPoint).Port
        Listener.Stop()
        Return Port.ToString()
    End Function

    ''' <summary>A connection to the program's database, opened as the program opens it.</summary>
    Private Shared Function Database() As SqlConnection
        Dim Settings = DaldaNia.My.Settings
        Dim Login As String = If(Settings.Connect_Auth, "User ID=" & Settings.Connect_Username & ";Password=" & Settings.Connect_Password, "Integrated Security=True")
        ' Attaches srdb2.mdf from the program's Data folder as a user instance, with SQL login
        ' when Connect_Auth is set, so tests see the rows the program writes.
        Dim Connection As New SqlConnection("Data Source=" & Settings.Connect_Server & "\" & Settings.Connect_Instance & ";AttachDbFilename=" & DaldaNia.My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & Login & ";User Instance=True;Initial Catalog=srdb2;")
        Connection.Open()
        Return Connection
    End Function

    Private Shared Function Execute(ByVal Sql As String, ByVal ParamArray NamesAndValues() As Object) As Object
        Using Connection As SqlConnection = Database(), Command As New SqlCommand(Sql, Connection)
            For Index As Integer = 0 To NamesAndValues.Length - 1 Step 2
                Command.Parameters.AddWithValue(CStr(NamesAndValues(Index)), NamesAndValues(Index + 1))
            Next
            Return Command.ExecuteScalar()
        End Using
    End Function

    Private Shared Function QueuedCount(ByVal Subject As String) As Integer
        Return CInt(Execute("SELECT COUNT(*) FROM PostBox WHERE Subject = @Subject", "@Subject", Subject))
    End Function

    Private Shared Function LogMessages() As List(Of String)
        Dim Messages As New List(Of String)
        Using Connection As SqlConnection = Database(), Reader As SqlDataReader = New SqlCommand("SELECT Message FROM SRLog", Connection).ExecuteReader()
            Do While Reader.Read()
                Messages.Add(CStr(Reader("Message")))
            Loop
        End Using
        Return Messages
    End Function

    ''' <summary>A message the SMTP server kept: its header block and its MIME parts (part headers, decoded content).</summary>
    Private Class ReceivedMail
        Public Headers As String
        ''' <summary>
        ''' Each entry holds a part's header text as key and its decoded bytes as value, in message
        ''' order.
        ''' </summary>
        Public ReadOnly Parts As New List(Of KeyValuePair(Of String, Byte()))

        ''' <summary>The content of the first part whose headers name Key (a content type or a file name).</summary>
        Public Function Part(ByVal Key As String) As Byte()
            ' Matches a case-insensitive substring of the part headers, so "text/html" finds the
            ' body by Content-Type and "chart.png" an attachment by file name; the first match
            ' wins and no match throws.
            Return Parts.First(Function(Item) Item.Key.IndexOf(Key, StringComparison.OrdinalIgnoreCase) >= 0).Value
        End Function
    End Class

    ''' <summary>Waits up to 10 s for the message with this subject in the maildir and splits it into its parts.</summary>
    Private Shared Function ReadMail(ByVal Subject As String) As ReceivedMail
        ' Polls every 200 ms until the deadline, since the stub may write the file after the
        ' sender returns.
        Dim Deadline As DateTime = DateTime.Now.AddSeconds(10)
        Do
            For Each FileName As String In Directory.GetFiles(Path.Combine(MailDir, "new"))
                Dim Text As String = File.ReadAllText(FileName).Replace(vbCrLf, vbLf)
                Dim HeaderEnd As Integer = Text.IndexOf(vbLf & vbLf)
                Dim Mail As New ReceivedMail With {.Headers = Text.Substring(0, HeaderEnd)}
                ' Only a whole header line equal to the subject counts, so a longer subject
                ' sharing this prefix does not match.
                If Not Mail.Headers.Split(CChar(vbLf)).Contains("Subject: " & Subject) Then Continue For
                Dim Boundary As String = Regex.Match(Mail.Headers, "boundary=""?([^"";\n]+)").Groups(1).Value
                ' Splitting on --boundary leaves the preamble first, which Skip(1) drops. A
                ' message without a boundary becomes one chunk of the whole text, whose top
                ' headers then act as part headers.
                Dim Chunks As IEnumerable(Of String) = If(Boundary = "", {Text}, Text.Substring(HeaderEnd + 2).Split({"--" & Boundary}, StringSplitOptions.None).Skip(1))
                ' The closing delimiter --boundary-- leaves a last chunk starting with --, which
                ' is skipped.
                For Each Chunk As String In Chunks.Where(Function(Item) Not Item.StartsWith("--"))
                    Dim PartHeaderEnd As Integer = Chunk.IndexOf(vbLf & vbLf)
                    Dim PartHeaders As String = Chunk.Substring(0, PartHeaderEnd)
                    Dim Content As String = Chunk.Substring(PartHeaderEnd + 2).TrimEnd(CChar(vbLf))
                    ' Any part whose headers mention base64 is decoded; others are taken as UTF-8
                    ' text, which is how the HTML body compares with the submitted string.
                    Mail.Parts.Add(New KeyValuePair(Of String, Byte())(PartHeaders, If(PartHeaders.IndexOf("base64", StringComparison.OrdinalIgnoreCase) >= 0, Convert.FromBase64String(Content), Encoding.UTF8.GetBytes(Content))))
                Next
                Return Mail
            Next
            Threading.Thread.Sleep(200)
        Loop While DateTime.Now < Deadline
        Throw New Xunit.Sdk.XunitException("No mail with subject """ & Subject & """ in " & MailDir)
    End Function

End Class
