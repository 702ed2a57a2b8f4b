' The start, the shell, the workers and the ribbon, each run in a main
' window started as the program starts it; the window is disposed after each test, which stops its workers' timers.

Public Class StartTests
    Implements IDisposable

    Private Shared ReadOnly Property S As Global.DaldaNia.My.MySettings
        Get
            Return Global.DaldaNia.My.MySettings.Default
        End Get
    End Property

    Private Shared ReadOnly Property Folder As String
        Get
            Return Global.DaldaNia.My.Application.Info.DirectoryPath
        End Get
    End Property

    Private Started As frmMain

    ''' <summary>Shows a new frmMain, the default instance the program's own code uses, so frmMain_Load runs.</summary>
    Private Function Start() As frmMain
        ' Clearing the default instance first makes the next read of My.Forms.frmMain construct a
        ' new form, so each test gets a window of its own rather than one a previous test closed
        ' or disposed.
        Global.DaldaNia.My.Forms.frmMain = Nothing
        ' Reset with "Yes" before the window loads, so any confirmation asked during startup gets
        ' the answer the later tests use to let a close go through ("No" leaves the window open).
        Dialogs.Reset("Yes")
        Started = Global.DaldaNia.My.Forms.frmMain
        Started.Show()
        ' Pending window messages are handled here, so the caller inspects a window that has
        ' finished showing.
        Application.DoEvents()
        Return Started
    End Function

    ''' <summary>Disposes the window started. Mono's NotifyIcon does not join the container it is made with, so the
    ''' tray icon, which only frmMain_FormClosing disposes, is disposed here too (left, its finalizer fails the run).</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Started IsNot Nothing Then Started.niMain.Dispose()
        Global.DaldaNia.My.Forms.frmMain = Nothing
        ' The next test starts from an empty record of what was shown and does not inherit this
        ' test's answer.
        Dialogs.Reset()
    End Sub

    <Fact>
    Public Sub StartOpensTheWindowOnEvaluationDay1AndStartsTheWorkers()
        ' Unique names keep this test's rows apart from rows earlier runs left in the shared
        ' database, since AddGroup and AddNode find the new row again by its name.
        Dim Group As String = Unique("Grp"), Node As String = Unique("Node")
        Dim NodeID As Integer = AddNode(AddGroup(Group), Node, "localhost")
        ' Both breach counters are made non-zero (2 + 3 = 5), so the later check that their sum is
        ' 0 shows that startup reset them.
        Sql("UPDATE Nodes SET Node_Breach1 = 2, Node_Breach4 = 3 WHERE NodeID = @p0", NodeID)
        Dim Toolbar As String = Path.Combine(Folder, "Resources", "c01.xml")
        ' A one-item toolbar layout: the check that the ribbon toolbar holds exactly the single
        ' item cmdPingNode shows startup loaded this file.
        File.WriteAllText(Toolbar, "<Toolbar><Item Name=""cmdPingNode"" /></Toolbar>")
        ' Deleting Work first makes the Directory.Exists check prove that startup creates it.
        If Directory.Exists(Path.Combine(Folder, "Work")) Then Directory.Delete(Path.Combine(Folder, "Work"), True)
        Try
            Dim Main As frmMain = Start()
            Assert.Empty(Dialogs.Seen)
            Assert.Equal("Dordalin Rex v2 - Evaluation Day 1", Main.Text)
            Assert.False(EvalExpired)
            Assert.True(Directory.Exists(Path.Combine(Folder, "Work")))
            Assert.Equal("cmdPingNode", Main.rcMain.Toolbar.ItemLinks.Single().Item.Name)
            Assert.Contains(Main.navMain.Groups(Group).ItemLinks, Function(Link) Link.Caption = Node)
            ' 0 here, against 5 written above, means both counters were zeroed and not just one.
            Assert.Equal(0, CInt(Sql("SELECT Node_Breach1 + Node_Breach4 FROM Nodes WHERE NodeID = @p0", NodeID)))
            ' The timers as WorkerStartup leaves them, and the evaluation day counter.
            Dim Timers() As Timer = {Main.tmAvailability, Main.tmMonitoring, Main.tmEvents, Main.tmDiscovery, Main.tmCleanup, Main.tmReporting, Main.tmDaysCounter}
            Assert.All(Timers, Sub(Worker) Assert.True(Worker.Enabled))
            ' Settings hold seconds, and cleanup minutes: IntervalAvailability 30 gives 30000 ms
            ' and IntervalCleanup 5 gives 300000 ms; with smart polling on, monitoring ticks every
            ' 60000 ms whatever IntervalMonitoring holds.
            Assert.Equal({1000 * S.IntervalAvailability, If(S.SmartPolling, 60000, 1000 * S.IntervalMonitoring), 1000 * S.IntervalEvents, 60000 * S.IntervalCleanup},
                         {Main.tmAvailability.Interval, Main.tmMonitoring.Interval, Main.tmEvents.Interval, Main.tmCleanup.Interval})
            Assert.Contains("Reporting Worker", Main.niMain.BalloonTipText)
        Finally
            File.Delete(Toolbar)
        End Try
    End Sub

    <Fact>
    Public Sub CloseAsksThenClearsAlertsEmptiesWorkStopsWorkersAndSavesLayouts()
        ' S is one shared instance, so the value is kept here and put back in Finally for the
        ' tests that follow.
        Dim Kept As Boolean = S.ClearAlertsOnShutdown
        Dim NodeID As Integer = AddNode(AddGroup(Unique("Grp")), Unique("Node"), "localhost")
        Dim AlertID As Integer = AddAlert(NodeID)
        ' Number.ToString("00") gives "01" to "10", so these are c01.xml to c10.xml; deleting them
        ' first lets the last check prove that closing writes all ten.
        Dim Layouts = Enumerable.Range(1, 10).Select(Function(Number) Path.Combine(Folder, "Resources", "c" & Number.ToString("00") & ".xml")).ToList()
        Layouts.ForEach(Sub(Layout) File.Delete(Layout))
        Dim Main As frmMain = Start()
        ' A file left in the work folder, so the emptiness check after the confirmed close shows
        ' shutdown cleared it.
        File.WriteAllText(Path.Combine(fldWork, "page.html"), "<p>work</p>")
        Dim Running As New List(Of Boolean)
        ' Each FormClosing adds the Enabled state of the six worker timers; one close therefore
        ' adds six values, which is why the list is cleared between the two closes and counted as
        ' 6 after the second.
        AddHandler Main.FormClosing, Sub() Running.AddRange({Main.tmAvailability, Main.tmMonitoring, Main.tmEvents, Main.tmDiscovery, Main.tmCleanup, Main.tmReporting}.Select(Function(Worker) Worker.Enabled))
        Try
            S.ClearAlertsOnShutdown = True
            Dialogs.Reset("No")
            Main.Close()
            ' The close asks first; answered "No", the window stays visible, the workers keep
            ' running and the alert stays uncleared.
            Assert.Contains("Confirm: Are you sure you wish to shutdown?", Dialogs.Seen)
            Assert.True(Main.Visible)
            Assert.All(Running, Sub(Enabled) Assert.True(Enabled))
            Assert.False(CBool(Sql("SELECT Cleared FROM Alerts WHERE AlertID = @p0", AlertID)))
            Running.Clear()
            Dialogs.Reset("Yes")
            ' Answered "Yes", the close goes through, disposing the window, clearing alerts with
            ' the shutdown text, emptying the work folder and stopping the six timers.
            Main.Close()
            Assert.True(Main.IsDisposed)
            Assert.Equal("Cleared by system shutdown.", Sql("SELECT ClearedData FROM Alerts WHERE AlertID = @p0 AND Cleared = 1", AlertID))
            Assert.Empty(Directory.GetFileSystemEntries(fldWork))
            Assert.Equal(6, Running.Count)
            Assert.All(Running, Sub(Enabled) Assert.False(Enabled))
            Assert.All(Layouts, Sub(Layout) Assert.True(File.Exists(Layout), Layout))
        Finally
            S.ClearAlertsOnShutdown = Kept
        End Try
    End Sub

    ' What the user never changed is saved on exit as it is, and what a dialog changed as changed.
    <Fact>
    Public Sub SettingsSavedOnCloseComeBackAtTheNextStart()
        Dim Kept() As Object = {S.ChartMarkerDefault, S.ChartMarkerFrequency}
        ' The private shared save routine of the generated My settings class, which the program
        ' runs as it ends; it is called by reflection with a sender and EventArgs.
        Dim SaveOnExit As MethodInfo = GetType(Global.DaldaNia.My.MySettings).GetMethod("AutoSaveSettings", BindingFlags.Static Or BindingFlags.NonPublic)
        Dim Main As frmMain = Start()
        Try
            ' A one-digit value typed into the spin edit (its text box's text changes as a keystroke changes it).
            GroupNodeTests.OnDialog(Of frmChartingOptions)(Sub() Main.cmdChartingOptions.PerformClick(),
                Sub(Charting)
                    ' Defaults are switched off before the spin edit is typed into, so the dialog
                    ' keeps the typed frequency.
                    Charting.chkUseDefaults.Checked = False
                    ' Single also asserts that the spin edit holds exactly one text box.
                    Dim Typed As TextBox = Charting.seMarkerFrequency.Controls.OfType(Of TextBox)().Single()
                    Typed.Focus()
                    Typed.SelectAll()
                    ' Mod 9 + 1 always gives one digit, 1 to 9, for a non-negative setting, and
                    ' never the kept value itself: kept 4 gives 5, kept 9 gives 1, kept 13 gives
                    ' 5.
                    Typed.SelectedText = (CInt(Kept(1)) Mod 9 + 1).ToString()
                    ' Focus moves to Accept before the click, as a user's click would, so the spin
                    ' edit leaves its text box before Accept reads it.
                    Charting.cmdAccept.Focus()
                    Charting.cmdAccept.PerformClick()
                End Sub)
            Assert.Equal(CInt(Kept(1)) Mod 9 + 1, S.ChartMarkerFrequency)
            Dialogs.Reset("Yes")
            Main.Close()
            Assert.True(Main.IsDisposed)
            ' The save that SaveMySettingsOnExit does when the program ends, then the load of a new start.
            SaveOnExit.Invoke(Nothing, {Main, EventArgs.Empty})
            Dim Loaded As New Global.DaldaNia.My.MySettings
            ' Server, instance and availability interval were never changed, so they must come
            ' back as saved; the frequency must come back as the dialog changed it.
            Assert.Equal({"localhost", "SQLEXPRESS", "30", (CInt(Kept(1)) Mod 9 + 1).ToString()},
                         {Loaded.Connect_Server, Loaded.Connect_Instance, Loaded.IntervalAvailability.ToString(), Loaded.ChartMarkerFrequency.ToString()})
        Finally
            S.ChartMarkerDefault = Kept(0) : S.ChartMarkerFrequency = Kept(1)
            ' Saving again after the restore keeps the test's frequency out of the stored
            ' settings.
            SaveOnExit.Invoke(Nothing, {Main, EventArgs.Empty})
        End Try
    End Sub

    <Fact>
    Public Sub TrayBalloonClickAndDoubleClickBringTheWindowBack()
        Dim Main As frmMain = Start()
        ' Minimised, the window hides itself in the tray (frmMain_Resize); with no window manager under Xvfb nothing
        ' minimises it, so it is hidden as that handler hides it.
        Main.Hide()
        ' Calls the icon's protected OnBalloonTipClicked, which raises the event as a real click
        ' does.
        Raise(Main.niMain, "OnBalloonTipClicked", EventArgs.Empty)
        Assert.True(Main.Visible)
        Main.Hide()
        ' A left-button double click; each gesture needs the window hidden again first, or the
        ' second check would pass without it.
        Raise(Main.niMain, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.True(Main.Visible)
    End Sub

    <Fact>
    Public Sub EveryRibbonButtonIsOnTheRibbonAndReachesItsHandler()
        Dim Main As frmMain = Start()
        ' Every item linked from any group of any ribbon page.
        Dim OnRibbon = (From Page In Main.rcMain.Pages, Group In Page.Groups, Link In Group.ItemLinks Select Link.Item).ToList()
        ' WithEvents fields of a VB form appear as properties, so this finds each button field;
        ' the fixed count of 42 makes adding or removing a button fail here until the number is
        ' updated.
        Dim Buttons = GetType(frmMain).GetProperties(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Where(Function(p) p.PropertyType Is GetType(DevExpress.XtraBars.BarButtonItem)).ToList()
        Assert.Equal(42, Buttons.Count)
        For Each Button In Buttons
            Dim Item As DevExpress.XtraBars.BarButtonItem = Button.GetValue(Main)
            Assert.True(OnRibbon.Contains(Item), Button.Name & " is on no ribbon page")
            ' The private ItemClickEvent field holds the delegate a click invokes; its Target
            ' being Main means an instance method of this window handles the click.
            Dim Handler As [Delegate] = GetType(DevExpress.XtraBars.BarItem).GetField("ItemClickEvent", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Item)
            Assert.True(Handler IsNot Nothing AndAlso Handler.Target Is Main, Button.Name & " reaches no handler of frmMain")
        Next
        ' So does every menu item, in a menu that a control of the window opens.
        Dim Opened As New List(Of ContextMenuStrip)
        ' Walk refers to itself; this works because the variable already holds the lambda by the
        ' time the lambda runs.
        Dim Walk As Action(Of Control) = Sub(Parent)
                                             For Each Child As Control In Parent.Controls
                                                 If Child.ContextMenuStrip IsNot Nothing Then Opened.Add(Child.ContextMenuStrip)
                                                 Walk(Child)
                                             Next
                                         End Sub
        Walk(Main)
        ' ToolStripItem keeps its Click handlers in the component's EventHandlerList under this
        ' static key, read from the protected Events property.
        Dim ClickKey As Object = GetType(ToolStripItem).GetField("ClickEvent", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim Events As PropertyInfo = GetType(System.ComponentModel.Component).GetProperty("Events", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each MenuItem In GetType(frmMain).GetProperties(BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Where(Function(p) p.PropertyType Is GetType(ToolStripMenuItem))
            Dim Item As ToolStripMenuItem = MenuItem.GetValue(Main)
            ' An item counts only if a context menu that a control of the window opens owns it.
            Assert.True(TypeOf Item.Owner Is ContextMenuStrip AndAlso Opened.Contains(Item.Owner), MenuItem.Name & " is in no menu a control opens")
            Dim Handler = CType(Events.GetValue(Item), System.ComponentModel.EventHandlerList)(ClickKey)
            Assert.True(Handler IsNot Nothing AndAlso Handler.Target Is Main, MenuItem.Name & " reaches no handler of frmMain")
        Next
    End Sub

    <Fact>
    Public Sub MonitoringStartsAndStopsForANodeAndForAGroup()
        Dim Group As String = Unique("Grp"), Node As String = Unique("Node")
        Dim GroupID As Integer = AddGroup(Group)
        Dim First As Integer = AddNode(GroupID, Node, "localhost"), Second As Integer = AddNode(GroupID, Unique("Node"), "127.0.0.1")
        Dim FirstAlert As Integer = AddAlert(First), SecondAlert As Integer = AddAlert(Second)
        ' CAST gives 0 or 1 as int, so each node's monitored state compares as numbers, {first,
        ' second}.
        Dim Monitored = Function() {CInt(Sql("SELECT CAST(Node_Monitored AS int) FROM Nodes WHERE NodeID = @p0", First)), CInt(Sql("SELECT CAST(Node_Monitored AS int) FROM Nodes WHERE NodeID = @p0", Second))}
        ' An uncleared alert has NULL ClearedData, which comes back as DBNull and reads as "".
        Dim Cleared = Function(AlertID As Integer) Sql("SELECT ClearedData FROM Alerts WHERE AlertID = @p0", AlertID).ToString()
        Dim Main As frmMain = Start()
        SetActiveGroup(Group)
        SetActiveNode(Node)

        Main.cmdNodeStartMonitoring.PerformClick()
        Assert.Equal({1, 0}, Monitored())
        Assert.Contains("Dordalin Rex - Information: Monitoring started on " & Node, Dialogs.Seen)
        Main.cmdNodeStopMonitoring.PerformClick()
        Assert.Equal({0, 0}, Monitored())
        ' Stopping the node clears only that node's alert; the second node's alert is untouched.
        Assert.Equal({"Cleared by monitoring stopped on node.", ""}, {Cleared(FirstAlert), Cleared(SecondAlert)})

        Main.cmdGroupStartMonitoring.PerformClick()
        Assert.Equal({1, 1}, Monitored())
        Dialogs.Reset("No")
        Main.cmdGroupStopMonitoring.PerformClick()
        ' "No" refuses the group stop, so both nodes stay monitored.
        Assert.Equal({1, 1}, Monitored())
        Dialogs.Reset("Yes")
        Main.cmdGroupStopMonitoring.PerformClick()
        Assert.Equal({0, 0}, Monitored())
        Assert.Equal("Cleared by monitoring stopped on node.", Cleared(SecondAlert))
        ' No error box may have appeared at any step of the test.
        Assert.DoesNotContain(Dialogs.Seen, Function(Box) Box.StartsWith("Dordalin Rex - Error"))
    End Sub

    <Fact>
    Public Sub WorkerControlStartsAndStopsWorkersSavesIntervalsAndResetsNodes()
        Dim Kept() As Integer = {S.IntervalAvailability, S.IntervalMonitoring, S.IntervalCleanup}, KeptSmart As Boolean = S.SmartPolling
        Dim NodeID As Integer = AddNode(AddGroup(Unique("Grp")), Unique("Node"), "localhost")
        ' 60 differs from the 180 the reset writes, so the later check shows the reset reached
        ' this node.
        Sql("UPDATE Nodes SET SP_Interval = 60 WHERE NodeID = @p0", NodeID)
        Dim Main As frmMain = Start()
        Try
            OnWorkerControl(Main.cmdWorkerControl,
                Sub(Control)
                    Control.cmdStopAvailability.PerformClick()
                    Assert.False(Main.tmAvailability.Enabled)
                    Control.cmdStartAvailability.PerformClick()
                    Assert.True(Main.tmAvailability.Enabled)
                    Control.tabCtrlMain.SelectedTabPage = Control.tabEvents
                    Control.cmdStopEvents.PerformClick()
                    Assert.False(Main.tmEvents.Enabled)
                    Control.tbAvailability.Value = 80
                    ' The bar does not keep 80; it reads back 90, and 90 is what Accept saves
                    ' below.
                    Assert.Equal(90, Control.tbAvailability.Value)
                    Control.tbCleanup.Value = 5
                    Control.tabCtrlMain.SelectedTabPage = Control.tabMonitoring
                    Control.tbMonitoring.Value = 120
                    Control.chkSmartPolling.Checked = True
                    ' Turning smart polling on disables the monitoring interval bar.
                    Assert.False(Control.tbMonitoring.Enabled)
                    Control.cmdResetSmartPolling.PerformClick()
                    ' The reset reports the new interval at once, before Accept.
                    Assert.Contains("Dordalin Rex - Information: All nodes reset to 180 seconds.", Dialogs.Seen)
                    Control.cmdAccept.PerformClick()
                End Sub)
            Assert.Equal(180, CInt(Sql("SELECT SP_Interval FROM Nodes WHERE NodeID = @p0", NodeID)))
            Assert.Equal({90, 120, 5}, {S.IntervalAvailability, S.IntervalMonitoring, S.IntervalCleanup})
            Assert.True(S.SmartPolling)
            ' Accept restarts the workers with what it saved: smart polling ticks the monitoring once a minute.
            Assert.Equal({90000, 60000, 300000}, {Main.tmAvailability.Interval, Main.tmMonitoring.Interval, Main.tmCleanup.Interval})
            Assert.True(Main.tmEvents.Enabled)
        Finally
            S.IntervalAvailability = Kept(0) : S.IntervalMonitoring = Kept(1) : S.IntervalCleanup = Kept(2) : S.SmartPolling = KeptSmart
        End Try
    End Sub

    <Fact>
    Public Sub WorkerControlIsRefusedOnceTheEvaluationHasExpired()
        Dim Main As frmMain = Start()
        Dim Opened As Boolean = False
        Try
            ' EvalExpired is what frmMain_Load and the day counter set when the evaluation has run out.
            EvalExpired = True
            ' Only 3 seconds, as the dialog is expected never to open; Opened stays False unless
            ' it does.
            OnWorkerControl(Main.cmdWorkerControl, Sub(Control) Opened = True, 3)
        Finally
            EvalExpired = False
        End Try
        Assert.False(Opened)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.StartsWith("Dordalin Rex - Information: Your evaluation has expired."))
    End Sub

    <Fact>
    Public Sub AvailabilityWorkerRecordsPingsAndRaisesAnAlertForAnUnreachableHost()
        ' MIN picks one set when several are named Default.
        Dim Thresholds As Integer = CInt(Sql("SELECT MIN(ThresholdSetID) FROM ThresholdSets WHERE Name = 'Default'"))
        Dim GroupID As Integer = AddGroup(Unique("Grp"))
        Dim Up As Integer = AddNode(GroupID, Unique("Up"), "127.0.0.1", True, Thresholds)
        Dim Down As String = Unique("Down")
        ' A name under the .invalid domain never resolves, so the ping must fail and raise an
        ' alert.
        Dim DownID As Integer = AddNode(GroupID, Down, "nohost-" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".invalid", True, Thresholds)
        Dim Main As frmMain = Start()
        ' The test first waits out any run that startup began, so the forced tick below starts a
        ' run of its own.
        Assert.True(WaitFor(Function() Not Main.bwAvailability.IsBusy, 60))
        Tick(Main.tmAvailability)
        ' A run pings both hosts; the unresolvable name can take a while, hence up to 60 seconds.
        Assert.True(WaitFor(Function() Not Main.bwAvailability.IsBusy, 60), "the availability worker did not finish")

        Assert.Equal(1, CInt(Sql("SELECT MIN(Result) FROM PerfAvailability WHERE NodeID = @p0", Up)))
        Assert.True(CInt(Sql("SELECT MIN(RoundTripTime) FROM PerfAvailability WHERE NodeID = @p0", Up)) >= 1)
        ' MAX of 0 means no ping to the unreachable host was recorded as a success.
        Assert.Equal(0, CInt(Sql("SELECT MAX(Result) FROM PerfAvailability WHERE NodeID = @p0", DownID)))
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND AlertClass = 0 AND Cleared = 0 AND AlertSummary = @p1", DownID, "Availability Alert on " & Down)))
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND Cleared = 0", Up)))
    End Sub

    <Fact>
    Public Sub DayCounterTickKeepsTheEvaluationDayInTheTitle()
        Dim Main As frmMain = Start()
        ' Blanking the title makes the wait prove that the tick wrote it again.
        Main.Text = ""
        Tick(Main.tmDaysCounter)
        Assert.True(WaitFor(Function() Main.Text = "Dordalin Rex v2 - Evaluation Day 1", 20), "title: " & Main.Text)
        Assert.False(EvalExpired)
        Assert.True(Main.tmAvailability.Enabled)
    End Sub

    <Fact>
    Public Sub PingButtonStartsThePingStandInWithTheNodesHost()
        Dim Node As String = Unique("Node")
        AddNode(AddGroup(Unique("Grp")), Node, "127.0.0.1")
        ' Log of the launched ping, named after the host; deleting it first keeps an old log from
        ' satisfying the wait.
        Dim Log As String = Path.Combine(Path.GetTempPath(), "ping-127.0.0.1.log")
        File.Delete(Log)
        Dim Main As frmMain = Start()
        SetActiveNode(Node)
        Main.cmdPingNode.PerformClick()
        ' Waits for the first full line, which names the command and its pid.
        Assert.True(WaitFor(Function() ReadShared(Log).Contains(ControlChars.Lf), 20), "no ping log")
        ' The first line names the ping the stand-in runs and its pid; it pings until stopped, as -t asks.
        Dim First As String = ReadShared(Log).Split(ControlChars.Lf)(0)
        Try
            Assert.Contains("""127.0.0.1""", First)
            Assert.True(WaitFor(Function() ReadShared(Log).Contains("bytes from 127.0.0.1"), 20), "ping log: " & ReadShared(Log))
        Finally
            ' Takes the text after the last "pid ", dropping a trailing ")" and CR: a line ending
            ' "(pid 4321)" gives 4321. The process is killed in Finally because it would otherwise
            ' ping on after the test.
            Process.GetProcessById(CInt(First.Substring(First.LastIndexOf("pid ") + 4).TrimEnd(")"c, ControlChars.Cr))).Kill()
        End Try
    End Sub

    <Fact>
    Public Sub RemoteDesktopButtonStartsMstscWithTheNodesHost()
        ' A unique host, so only this test's process can match in the process list.
        Dim Node As String = Unique("Node"), Host As String = "rdp-" & Guid.NewGuid().ToString("N").Substring(0, 8)
        AddNode(AddGroup(Unique("Grp")), Node, Host)
        Dim Main As frmMain = Start()
        SetActiveNode(Node)
        Main.cmdControlNode.PerformClick()
        Assert.Contains("Confirm: Connect to the server console?", Dialogs.Seen)
        ' The default pair has a Value of Nothing until a match is found.
        Dim Found As KeyValuePair(Of Integer, String) = Nothing
        Assert.True(WaitFor(Function()
                                Found = CommandLines().FirstOrDefault(Function(Line) Line.Value.Contains("mstsc.exe") AndAlso Line.Value.Contains("/v:" & Host))
                                Return Found.Value IsNot Nothing
                            End Function, 20), "no mstsc.exe for " & Host)
        ' Killed before the exact check, so a mismatch still leaves no process running.
        Process.GetProcessById(Found.Key).Kill()
        Assert.EndsWith("mstsc.exe /v:" & Host & " /f /console", Found.Value)
    End Sub

    ' ---- helpers ----

    Private Shared Function Unique(ByVal Prefix As String) As String
        ' Eight hex characters of a new GUID, enough to keep names apart across runs.
        Return Prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Runs one statement on the program's database, with @p0, @p1 ... for the values.</summary>
    Private Shared Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        ' Connect_Auth selects a SQL login from the settings; otherwise the Windows account is
        ' used.
        Dim Login As String = If(S.Connect_Auth, "User ID=" & S.Connect_Username & ";Password=" & S.Connect_Password & ";", "Integrated Security=True;")
        ' A new connection for each statement, attaching the program's database file under Data;
        ' Using closes it even when the statement fails.
        Using Con As New SqlConnection("Data Source=" & S.Connect_Server & "\" & S.Connect_Instance & ";AttachDbFilename=" & Folder & "\Data\srdb2.mdf;" & Login & "User Instance=True;Initial Catalog=srdb2;")
            Con.Open()
            Using Cmd As New SqlCommand(Text, Con)
                For i As Integer = 0 To Values.Length - 1
                    ' Values bind in order: the first to @p0, the second to @p1, and so on.
                    Cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                ' First column of the first row, or Nothing when there is no row, as with INSERT
                ' and UPDATE.
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Function AddGroup(ByVal Name As String) As Integer
        Sql("INSERT INTO Groups (Name) VALUES (@p0)", Name)
        ' Found by name; with a unique name exactly one row matches.
        Return CInt(Sql("SELECT GroupID FROM Groups WHERE Name = @p0", Name))
    End Function

    Private Shared Function AddNode(ByVal GroupID As Integer, ByVal Name As String, ByVal Host As String, Optional ByVal Monitored As Boolean = False, Optional ByVal ThresholdSetID As Integer = 0) As Integer
        ' @p5 is used twice, so Node_Added and Node_Updated get the same timestamp.
        Sql("INSERT INTO Nodes (GroupID,ThresholdSetID,Node_DisplayName,Node_Host,Node_Monitored,Node_Added,Node_Updated) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p5)", GroupID, ThresholdSetID, Name, Host, Monitored, Now)
        Return CInt(Sql("SELECT NodeID FROM Nodes WHERE Node_DisplayName = @p0", Name))
    End Function

    Private Shared Function AddAlert(ByVal NodeID As Integer) As Integer
        Dim Summary As String = Unique("Alert")
        ' GroupID is copied from the node row; with no such node nothing is inserted, the lookup
        ' returns Nothing, and CInt(Nothing) makes the result 0.
        Sql("INSERT INTO Alerts (NodeID,GroupID,Occurred,AlertClass,AlertSummary) SELECT NodeID,GroupID,@p1,0,@p2 FROM Nodes WHERE NodeID = @p0", NodeID, Now, Summary)
        Return CInt(Sql("SELECT AlertID FROM Alerts WHERE AlertSummary = @p0", Summary))
    End Function

    ''' <summary>Fires a timer's Tick as the timer itself does.</summary>
    Private Shared Sub Tick(ByVal Worker As Timer)
        ' Calls the protected OnTick, so Tick runs at once on this thread, without waiting for the
        ' interval and whether or not the timer is enabled.
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Worker, {EventArgs.Empty})
    End Sub

    ''' <summary>Raises an event of the tray icon as a click on it does.</summary>
    Private Shared Sub Raise(ByVal Icon As NotifyIcon, ByVal Method As String, ByVal Args As EventArgs)
        ' Calls a protected On method of the icon by name, passing Args as its one argument.
        GetType(NotifyIcon).GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Icon, {Args})
    End Sub

    ''' <summary>Clicks Item, which opens frmWorkerCtrl modally, and acts on it from a timer once its Shown handler has set
    ''' its buttons, as a user would, then closes it if Act left it open; what Act throws is thrown here.</summary>
    Private Shared Sub OnWorkerControl(ByVal Item As DevExpress.XtraBars.BarItem, ByVal Act As Action(Of frmWorkerCtrl), Optional ByVal Seconds As Integer = 20)
        Dim Failure As Exception = Nothing, Acted As Boolean = False
        ' The ticker runs on the UI thread, inside the modal loop that PerformClick enters, so it
        ' can reach the open dialog.
        Using Ticker As New Timer With {.Interval = 100}
            AddHandler Ticker.Tick,
                Sub()
                    ' The dialog counts as ready once its start and stop availability buttons
                    ' differ in Enabled, which its Shown handler sets.
                    Dim Dialog = Application.OpenForms.OfType(Of frmWorkerCtrl)().FirstOrDefault(Function(Shown) Shown.Visible AndAlso Shown.cmdStartAvailability.Enabled <> Shown.cmdStopAvailability.Enabled)
                    If Dialog Is Nothing Then Return
                    ' Stopped first, so no further tick acts on the dialog a second time while Act
                    ' runs.
                    Ticker.Stop()
                    Acted = True
                    Try
                        Act(Dialog)
                    Catch ex As Exception
                        ' Thrown inside the modal loop, the exception would not reach the test, so
                        ' it is kept and rethrown after the click returns.
                        Failure = ex
                    End Try
                    ' Closing ends the modal loop, so PerformClick returns even when Act did not
                    ' close the dialog.
                    If Dialog.Visible Then Dialog.Close()
                End Sub
            Ticker.Start()
            Item.PerformClick()
            ' The result is ignored: if the dialog never opens, this returns after Seconds with
            ' Acted still False.
            WaitFor(Function() Acted, Seconds)
        End Using
        If Failure IsNot Nothing Then Throw New Xunit.Sdk.XunitException("in frmWorkerCtrl: " & Failure.ToString())
    End Sub

    ''' <summary>A file another process is writing, read without locking it out ("" while it does not exist).</summary>
    Private Shared Function ReadShared(ByVal FileName As String) As String
        If Not File.Exists(FileName) Then Return ""
        ' FileShare.ReadWrite lets the file open while the writing process still holds it for
        ' writing.
        Using Reader As New StreamReader(New FileStream(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return Reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>The command line of each running process, by process id.</summary>
    Private Shared Function CommandLines() As Dictionary(Of Integer, String)
        Dim Lines As New Dictionary(Of Integer, String)
        ' Each numeric directory under /proc is a running process, named by its id.
        For Each Entry As String In Directory.GetDirectories("/proc")
            Dim Id As Integer
            If Not Integer.TryParse(Path.GetFileName(Entry), Id) Then Continue For
            Try
                ' cmdline separates the arguments with NUL characters, which become spaces; a
                ' process that exits or refuses access is skipped.
                Lines(Id) = File.ReadAllText(Path.Combine(Entry, "cmdline")).Replace(ControlChars.NullChar, " ").Trim()
            Catch ex As IOException
            Catch ex As UnauthorizedAccessException
            End Try
        Next
        Return Lines
    End Function

End Class
