' Tests of the jobs that read and act on a host over WMI, each through the program's own code, with this
' machine as the host "localhost" answered by the WMI stand-in (stubs/Wbem).

Public Class WmiTests
    Implements IClassFixture(Of WmiTests.HostFolder)

    ''' <summary>A copy of the stand-in's host files in a folder named by WBEM_HOST_DIR (the stand-in reads it on every
    ''' call), so the services, events and reboots the tests write leave the shipped files as they are.</summary>
    Public Class HostFolder
        Implements IDisposable
        ''' <summary>
        ''' Each fixture gets its own folder under the temp path, named with a GUID in "N" form (32
        ''' hex digits, no hyphens), so separate runs never share or overwrite each other's host
        ''' files.
        ''' </summary>
        Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "daldania-wbem-" & Guid.NewGuid().ToString("N"))
        Private ReadOnly Previous As String = Environment.GetEnvironmentVariable("WBEM_HOST_DIR")
        Public Sub New()
            Directory.CreateDirectory(Folder)
            ' Only the top-level files of the WbemHost folder beside the assembly that holds
            ' clsNode are copied; File.Copy does not overwrite, which is fine because the folder
            ' was just created empty.
            For Each HostFile As String In Directory.GetFiles(Path.Combine(Path.GetDirectoryName(GetType(clsNode).Assembly.Location), "WbemHost"))
                File.Copy(HostFile, Path.Combine(Folder, Path.GetFileName(HostFile)))
            Next
            ' The variable is set only after every file is copied. Because xUnit makes one
            ' HostFolder for the whole class, lines that one test appends (a service, log events,
            ' a reboot) are still there for the tests that run after it.
            Environment.SetEnvironmentVariable("WBEM_HOST_DIR", Folder)
        End Sub
        ''' <summary>
        ''' The variable is restored before the folder is deleted, so nothing that reads it
        ''' afterwards points at a folder that no longer exists.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Environment.SetEnvironmentVariable("WBEM_HOST_DIR", Previous)
            Directory.Delete(Folder, True)
        End Sub
    End Class

    ''' <summary>
    ''' Discover creates this group the first time; NodeRow and Discover both look it up by this
    ''' name.
    ''' </summary>
    Private Const GroupName As String = "WMI Hosts"
    Private ReadOnly Host As HostFolder

    ''' <summary>
    ''' xUnit builds a new WmiTests for each test, so every test starts with an empty Seen list and
    ''' message boxes answered "OK".
    ''' </summary>
    Public Sub New(ByVal Host As HostFolder)
        Me.Host = Host
        Dialogs.Reset()
    End Sub

    <Fact>
    Public Sub AddingLocalhostDiscoversAndStoresItsInventory()
        ' This test discovers unconditionally, even when an earlier test has already added
        ' localhost.
        Discover()
        Dim Node As DataRow = NodeRow()
        Dim ID As Object = Node("NodeID")
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Node discovery completed"))
        ' The display name is the lower-cased machine name joined by a dot to the group's domain,
        ' which Discover sets to "workgroup".
        Assert.Equal(Environment.MachineName.ToLowerInvariant() & ".workgroup", Node("Node_DisplayName"))
        Assert.True(CBool(Node("Node_Monitored")))
        ' The node carries the group's password, and the apostrophe in it must come back from the
        ' database unchanged.
        Assert.Equal("it's secret", Node("Node_Password"))
        Assert.StartsWith("<LI>", CStr(Node("Node_Roles")))
        Assert.Equal(Environment.ProcessorCount, CInt(Node("System_NumberOfLogicalProcessors")))
        Assert.Contains(CStr(Node("OS_Description")), File.ReadAllText("/etc/os-release"))
        ' The database row for drive letter C is expected to hold the size of the root filesystem,
        ' in bytes.
        Assert.Equal(New DriveInfo("/").TotalSize, CLng(Sql("SELECT Capacity FROM LogicalDisks WHERE NodeID = @p0 AND DriveLetter = 'C'", ID).Rows(0)(0)))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM InstalledApplications WHERE NodeID = @p0 AND Application = 'mono-complete'", ID))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM InstalledPrinters WHERE NodeID = @p0 AND Name = 'Office Laser'", ID))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM VideoAdapters WHERE NodeID = @p0 AND Resolution = '1600x1000'", ID))
        ' The node explorer shows the stored node.
        Dim Record As New clsNode
        Record.GetRecordByName(CStr(Node("Node_DisplayName")))
        BuildNodeExplorer(Record)
        ' Root is typed Object, so GetValue and Nodes are resolved late, when the test runs.
        Dim Root As Object = Main.tlNodeExplorer.Nodes(0)
        Assert.Equal(Node("Node_DisplayName"), Root.GetValue("Object"))
        Assert.Contains(CType(Root.Nodes, IEnumerable).Cast(Of Object)(), Function(Child) CStr(Child.GetValue("Object")) = "Operating System")
    End Sub

    <Fact>
    Public Sub MonitoringWorkerWritesProcessorMemoryPagefileAndDiskReadings()
        Dim ID As Object = NodeRow(True)("NodeID")
        Dim Disk As Object = Sql("SELECT LogicalDiskID FROM LogicalDisks WHERE NodeID = @p0 AND DriveLetter = 'C'", ID).Rows(0)(0)
        Dim Tables As String() = {"PerfProcessor", "PerfMemory", "PerfPagefile"}
        ' Counts are taken before the run, so the test checks for growth and still works when
        ' earlier tests have already stored readings.
        Dim Before As Integer() = Tables.Select(Function(Table) Count("SELECT COUNT(*) FROM " & Table & " WHERE NodeID = @p0", ID)).ToArray()
        Dim DisksBefore As Integer = Count("SELECT COUNT(*) FROM PerfDisk WHERE LogicalDiskID = @p0", Disk)
        RunWorker(Main.bwMonitoring)
        For Index As Integer = 0 To Tables.Length - 1
            Assert.True(Count("SELECT COUNT(*) FROM " & Tables(Index) & " WHERE NodeID = @p0", ID) > Before(Index))
            ' Each of the three tables must store a load percentage between 0 and 100 inclusive.
            Assert.InRange(CInt(Latest(Tables(Index), "NodeID", ID)("LoadPer")), 0, 100)
        Next
        ' Memory is held to at least 1%, because a running machine always has some memory in use.
        Assert.InRange(CInt(Latest("PerfMemory", "NodeID", ID)("LoadPer")), 1, 100)
        ' Swap stands for the page file; with none the worker stores 0%.
        If File.ReadAllLines("/proc/swaps").Length < 2 Then Assert.Equal(0, CInt(Latest("PerfPagefile", "NodeID", ID)("LoadPer")))
        ' Disk readings are keyed by the disk's LogicalDiskID, not by NodeID as the other tables
        ' are.
        Assert.True(Count("SELECT COUNT(*) FROM PerfDisk WHERE LogicalDiskID = @p0", Disk) > DisksBefore)
        ' Free space keeps changing between the worker's reading and this check, so the stored
        ' value only has to fall within 1,000,000,000 bytes either side of the current free space
        ' on "/".
        Assert.InRange(CLng(Latest("PerfDisk", "LogicalDiskID", Disk)("FreeSpace")), New DriveInfo("/").TotalFreeSpace - 1000000000L, New DriveInfo("/").TotalFreeSpace + 1000000000L)
    End Sub

    <Fact>
    Public Sub EventAddedToTheLogIsMirroredAndItsTriggerRaisesAnAlert()
        Dim ID As Object = NodeRow(True)("NodeID")
        Sql("INSERT INTO EventTriggers (TriggerText, TriggerClass) VALUES (@p0, 2)", "NightlyBackup")
        ' The worker's first pass mirrors the log up to here; later passes take the events after it.
        LogEvent("Backup", 3, "The backup started.")
        Dim Running As Long = LogEvent("Backup", 3, "The backup is running.")
        RunWorker(Main.bwEvents)
        Dim Record As Long = LogEvent("NightlyBackup", 1, "The backup failed.")
        RunWorker(Main.bwEvents)
        ' The log answers newest first; the pass after still starts past the newest event, so none is stored twice.
        Assert.Equal(1, Count("SELECT COUNT(*) FROM HostEvents WHERE NodeID = @p0 AND RecordNumber = @p1 AND EventLogFile = 'Application'", ID, Running))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM HostEvents WHERE NodeID = @p0 AND RecordNumber = @p1 AND EventSource = 'NightlyBackup' AND EventType = 1 AND EventLogFile = 'Application'", ID, Record))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND RecordNumber = @p1 AND AlertClass = 7 AND Cleared = 0", ID, Record))
    End Sub

    ' From Nodes > Services; a service with no description is listed too.
    <Fact>
    Public Sub ServiceStartedAndStoppedFromTheServicesWindowChangesState()
        ' The leading line feed keeps the new record on its own line even when the file does not
        ' end with one; the empty field between the two pipes is the blank description.
        File.AppendAllText(Path.Combine(Host.Folder, "Win32_Service.txt"), vbLf & "Quiet | Quiet Service |  | C:\quiet.exe | Manual | Stopped | OK" & vbLf)
        ActiveNode = CStr(NodeRow(True)("Node_DisplayName"))
        ' OnDialog drives frmViewServices from a timer while the click keeps it open modally.
        OnDialog(Of frmViewServices)(Sub() Main.cmdNodeServices.PerformClick(),
            Sub(Form)
                Assert.Equal("", Cell(Form.viewServices, "Quiet Service", "Description"))
                Assert.True(Focus(Form.viewServices, "Caption", "Windows Time"))
                Form.cmdStart.PerformClick()
                Assert.Equal("Running", Cell(Form.viewServices, "Windows Time", "State"))
                Assert.True(Focus(Form.viewServices, "Caption", "Windows Time"))
                Form.cmdStop.PerformClick()
                Assert.Equal("Stopped", Cell(Form.viewServices, "Windows Time", "State"))
                ' Closing the window lets the modal call started by the click return; without it
                ' OnDialog would never get back to the test.
                Form.Close()
            End Sub)
        ' The Dialogs timer answered these boxes with "OK" and recorded their text.
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Service start request returned: The request was accepted."))
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Service stop request returned: The request was accepted."))
    End Sub

    <Fact>
    Public Sub StartUpTypeDialogChangesTheServiceStartMode()
        ' OpenServices uses Show rather than a modal call, so the test can drive this window
        ' directly and needs OnDialog only for the start-up type dialog.
        Dim Form As frmViewServices = OpenServices()
        Assert.True(Focus(Form.viewServices, "Caption", "Print Spooler"))
        OnDialog(Of frmStartUpType)(Sub() Form.cmdChange.PerformClick(),
            Sub(Dialog)
                ' Setting Text on the start-up type list picks the "Manual" entry.
                Dialog.lstStartupType.Text = "Manual"
                Dialog.cmdAccept.PerformClick()
            End Sub)
        Assert.Equal("Manual", Cell(Form.viewServices, "Print Spooler", "StartMode"))
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Service change request returned: The request was accepted."))
        ' The services window was shown without a modal call, so the test has to close it itself.
        Form.Close()
    End Sub

    ' From Nodes > Processes, on this machine's processes, some of which have no executable path.
    <Fact>
    Public Sub ProcessEndedFromTheProcessesWindow()
        ' With UseShellExecute off, "sleep" is started directly as a child process, so Sleeper.Id
        ' is the process ID the processes window lists.
        Dim Sleeper As Process = Process.Start(New ProcessStartInfo("sleep", "300") With {.UseShellExecute = False})
        Try
            ActiveNode = CStr(NodeRow(True)("Node_DisplayName"))
            ' Boxes that have a Yes button are answered Yes; boxes without one find no matching
            ' button and are closed by Dialogs.Press.
            Dialogs.Reset("Yes")
            OnDialog(Of frmViewProcesses)(Sub() Main.cmdNodeProcesses.PerformClick(),
                Sub(Form)
                    Assert.True(Focus(Form.viewProcesses, "ProcessID", Sleeper.Id.ToString()))
                    Form.cmdTerminate.PerformClick()
                    ' The window only asks for termination, so the test waits up to 10 seconds for
                    ' the process to actually exit before refreshing.
                    Assert.True(Sleeper.WaitForExit(10000))
                    Form.cmdRefresh.PerformClick()
                    Assert.False(Focus(Form.viewProcesses, "ProcessID", Sleeper.Id.ToString()))
                    Form.Close()
                End Sub)
            Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Process terminate request returned: Successful completion."))
        Finally
            ' If an assertion fails first, the sleeper is killed here so that no 300-second
            ' process outlives the test.
            If Not Sleeper.HasExited Then Sleeper.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub RebootRecordsANewBootTime()
        ActiveNode = CStr(NodeRow(True)("Node_DisplayName"))
        Dim Before As String = Now.AddSeconds(-1).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
        Dialogs.Reset("Yes")
        Main.cmdRebootNode.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Reboot request successfully sent"))
        ' The boot time is read back through a new WMI query, not from anything the program
        ' stored.
        Dim Service As Object = CreateObject("WbemScripting.SWbemLocator").ConnectServer("localhost", "root\cimv2")
        For Each OS As Object In Service.ExecQuery("SELECT * FROM Win32_OperatingSystem")
            Assert.True(String.CompareOrdinal(ConvertDateTime(OS.LastBootUpTime), Before) >= 0)
        Next
    End Sub

    <Fact>
    Public Sub RediscoverUpdatesTheNode()
        Dim Node As DataRow = NodeRow(True)
        Sql("UPDATE Nodes SET Node_Updated = @p0 WHERE NodeID = @p1", New Date(2000, 1, 1), Node("NodeID"))
        ActiveNode = CStr(Node("Node_DisplayName"))
        ' frmAddNodes opens modally and discovers at once; its results page is closed when discovery is done.
        OnDialog(Of frmAddNodes)(Sub() Main.cmdRediscover.PerformClick(), Sub(Dialog) Dialog.cmdClose2.PerformClick(),
            Function(Dialog) Dialog.cmdClose2.Enabled AndAlso Dialog.lstResults.ItemCount > 0)
        Assert.True(CDate(NodeRow()("Node_Updated")) > Now.AddMinutes(-5))
    End Sub

    <Fact>
    Public Sub DiscoveryWorkerReinventoriesAStaleNode()
        Dim ID As Object = NodeRow(True)("NodeID")
        ' The node is made IntervalDiscovery + 2 hours old. For example, with an interval of 24 it
        ' is 26 hours old, which puts it past the interval so the worker treats it as stale.
        Sql("UPDATE Nodes SET Node_Updated = @p0 WHERE NodeID = @p1", Now.AddHours(-Global.DaldaNia.My.Settings.IntervalDiscovery - 2), ID)
        Sql("DELETE FROM InstalledPrinters WHERE NodeID = @p0", ID)
        ' A clone of this machine reports the same drive letter and volume serial.
        Dim Clone As New clsNode With {.GroupID = CLng(NodeRow()("GroupID")), .Node_DisplayName = "clone.workgroup", .Node_Host = "clone", .Node_Added = Now, .Node_Updated = Now}
        ' PutRecord returns "New" for an insert; the record is read again by name to obtain the
        ' NodeID the database assigned.
        Assert.Equal("New", Clone.PutRecord())
        Clone.GetRecordByName(Clone.Node_DisplayName)
        ' The clone gets a copy of each of localhost's disk rows, with the same letter and serial
        ' but a capacity of 1.
        Sql("INSERT INTO LogicalDisks (NodeID, DriveLetter, VolumeSerialNumber, Capacity) SELECT @p0, DriveLetter, VolumeSerialNumber, 1 FROM LogicalDisks WHERE NodeID = @p1", Clone.NodeID, ID)
        RunWorker(Main.bwDiscovery)
        Assert.True(CDate(NodeRow()("Node_Updated")) > Now.AddMinutes(-5))
        Assert.Equal(2, Count("SELECT COUNT(*) FROM InstalledPrinters WHERE NodeID = @p0", ID))
        ' Every copied disk of the clone must still be there with capacity 1, so re-inventorying
        ' localhost has neither removed nor rewritten the clone's matching disks.
        Assert.Equal(Count("SELECT COUNT(*) FROM LogicalDisks WHERE NodeID = @p0", ID), Count("SELECT COUNT(*) FROM LogicalDisks WHERE NodeID = @p0 AND Capacity = 1", Clone.NodeID))
    End Sub

    Private Shared ReadOnly Property Main As frmMain
        Get
            ' The property is read on every use instead of being cached, so each test reaches
            ' whatever frmMain exists at that moment, including a new one after the previous
            ' test's was disposed.
            Return Global.DaldaNia.My.Forms.frmMain
        End Get
    End Property

    ''' <summary>Adds "localhost" to the test group through frmAddNodes as a user does: pick the group, type the host, Accept.</summary>
    Private Shared Sub Discover()
        Dim Group As New clsGroup
        Group.GetRecordByName(GroupName)
        ' GroupID stays 0 when no group has that name, so the group is created only once and then
        ' reused.
        If Group.GroupID = 0 Then
            Group.Name = GroupName
            Group.Domain = "workgroup"
            Group.Password = "it's secret"
            Assert.Equal("New", Group.PutRecord())
        End If
        ' Rediscovering is program-wide, so it is reset here before the form is shown rather than
        ' left as an earlier test set it.
        Rediscovering = False
        Dim Form As frmAddNodes = Global.DaldaNia.My.Forms.frmAddNodes
        Form.Show()
        ' The group list is filled after Show, so the test waits up to 20 seconds for the group to
        ' appear before choosing it.
        Assert.True(WaitFor(Function() Form.lstGroup.Properties.Items.Contains(GroupName)))
        Form.lstGroup.Text = GroupName
        Form.txtNodes.Text = "localhost"
        Form.cmdAccept.PerformClick()
        Form.Close()
    End Sub

    ''' <summary>The localhost node of the test group (discovered first when Needed and not there yet), or Nothing.</summary>
    Private Shared Function NodeRow(Optional ByVal Needed As Boolean = False) As DataRow
        Dim Group As New clsGroup
        Group.GetRecordByName(GroupName)
        ' If the group is missing, GroupID is 0 and the query finds no rows.
        Dim Rows As DataRowCollection = Sql("SELECT * FROM Nodes WHERE GroupID = @p0 AND Node_Host = 'localhost'", Group.GroupID).Rows
        ' The recursive call passes Needed as False, so one call discovers at most once.
        If Rows.Count = 0 AndAlso Needed Then Discover() : Return NodeRow()
        Return If(Rows.Count = 0, Nothing, Rows(0))
    End Function

    Private Shared Function OpenServices() As frmViewServices
        ActiveNode = CStr(NodeRow(True)("Node_DisplayName"))
        Dim Form As frmViewServices = Global.DaldaNia.My.Forms.frmViewServices
        Form.Show()
        ' RefreshServices is called directly so that the grid is filled before the test reads it.
        Form.RefreshServices()
        Return Form
    End Function

    ''' <summary>Appends an Application event written a second ago to the stand-in's log, with the log's next record number.</summary>
    Private Function LogEvent(ByVal Source As String, ByVal Type As Integer, ByVal Message As String) As Long
        Dim LogFile As String = Path.Combine(Host.Folder, "Win32_NTLogEvent.txt")
        ' The next record number is one more than the highest number among the Application lines.
        ' For example, if they hold 41 and 42, the new one is 43; with no Application lines,
        ' DefaultIfEmpty gives 0 and the new number is 1. Lines for other logs and blank lines are
        ' skipped.
        Dim Record As Long = File.ReadAllLines(LogFile).Select(Function(Line) Line.Split("|"c)).Where(Function(Fields) Fields(0).Trim() = "Application").Select(Function(Fields) CLng(Fields(1))).DefaultIfEmpty(0).Max() + 1
        ' The fields are written in the order the test reads them back: log, record number, time
        ' written, type, 1000, source, message.
        File.AppendAllText(LogFile, vbLf & String.Join(" | ", "Application", Record, Now.AddSeconds(-1).ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture), Type, 1000, Source, Message) & vbLf)
        Return Record
    End Function

    ''' <summary>Runs a worker of frmMain as its timer does and waits until it is done.</summary>
    Private Shared Sub RunWorker(ByVal Worker As System.ComponentModel.BackgroundWorker)
        ' RunWorkerAsync throws when the worker is already busy, so the test first waits out any
        ' run that frmMain's timer started. WaitFor pumps messages, which lets the worker's
        ' completion handler run on this thread.
        Assert.True(WaitFor(Function() Not Worker.IsBusy))
        Worker.RunWorkerAsync()
        Assert.True(WaitFor(Function() Not Worker.IsBusy, 120))
    End Sub

    ''' <summary>Focuses the grid row whose column holds Value, as a click on it does.</summary>
    Private Shared Function Focus(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal Column As String, ByVal Value As String) As Boolean
        For Row As Integer = 0 To View.RowCount - 1
            ' Only the first matching row is focused; CStr lets a numeric cell such as a process
            ' ID match its string form.
            If CStr(View.GetRowCellValue(Row, Column)) = Value Then View.FocusedRowHandle = Row : Return True
        Next
        Return False
    End Function

    Private Shared Function Cell(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal Caption As String, ByVal Column As String) As String
        ' Cell fails the test when no row has that caption, and it leaves the focus on that row.
        Assert.True(Focus(View, "Caption", Caption))
        Return CStr(View.GetRowCellValue(View.FocusedRowHandle, Column))
    End Function

    ''' <summary>Runs Open, which shows a T modally, and once a shown T passes Ready acts on it from a timer, as a user
    ''' would inside the dialog; what Act throws is thrown here.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal Open As Action, ByVal Act As Action(Of T), Optional ByVal Ready As Func(Of T, Boolean) = Nothing)
        Dim Failure As Exception = Nothing, Acted As Boolean = False
        ' The ticks arrive through the message loop, which the modal dialog keeps running, so the
        ' handler runs while Open is still blocked.
        Using Ticker As New Timer With {.Interval = 100}
            AddHandler Ticker.Tick,
                Sub()
                    ' The Visible filter skips forms of type T that exist but are hidden.
                    Dim Dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(Shown) Shown.Visible)
                    If Dialog Is Nothing OrElse (Ready IsNot Nothing AndAlso Not Ready(Dialog)) Then Return
                    ' The timer is stopped before Act, because Act can run the message loop
                    ' (clicks, message boxes) and a second tick would act on the dialog again.
                    Ticker.Stop()
                    Acted = True
                    Try
                        Act(Dialog)
                    Catch ex As Exception
                        Failure = ex
                        Dialog.Close()
                    End Try
                End Sub
            Ticker.Start()
            Open()
        End Using
        If Failure IsNot Nothing Then Throw Failure
        ' If Open returned without a ready T ever showing, Act never ran, and this assertion
        ' fails.
        Assert.True(Acted)
    End Sub

    ''' <summary>The newest row of a readings table for the key.</summary>
    Private Shared Function Latest(ByVal Table As String, ByVal Key As String, ByVal Value As Object) As DataRow
        ' Reading DESC puts the newest reading first; Table and Key are joined into the SQL text,
        ' so only fixed names are passed to them.
        Return Sql("SELECT * FROM " & Table & " WHERE " & Key & " = @p0 ORDER BY Reading DESC", Value).Rows(0)
    End Function

    Private Shared Function Count(ByVal Text As String, ParamArray Values() As Object) As Integer
        ' The count is read from the first column of the first row.
        Return CInt(Sql(Text, Values).Rows(0)(0))
    End Function

    ''' <summary>Runs SQL on the program's database, over the connection string the program builds; Values are @p0, @p1, ...</summary>
    Private Shared Function Sql(ByVal Text As String, ParamArray Values() As Object) As DataTable
        Dim Settings = Global.DaldaNia.My.Settings
        ' When Connect_Auth is set, the username and password from the settings are used;
        ' otherwise the login uses Integrated Security.
        Dim Login As String = If(Settings.Connect_Auth, "User ID=" & Settings.Connect_Username & ";Password=" & Settings.Connect_Password, "Integrated Security=True")
        ' The database file is attached as a user instance from the Data folder under the
        ' application's directory.
        Using Adapter As New SqlDataAdapter(Text, "Data Source=" & Settings.Connect_Server & "\" & Settings.Connect_Instance & ";AttachDbFilename=" & Global.DaldaNia.My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & Login & ";User Instance=True;Initial Catalog=srdb2;")
            For Index As Integer = 0 To Values.Length - 1
                ' The parameters are named @p0, @p1, … in the order of Values, and that is how the
                ' SQL text refers to them.
                Adapter.SelectCommand.Parameters.AddWithValue("@p" & Index, Values(Index))
            Next
            Dim Result As New DataTable
            ' Fill opens and closes the connection itself; an INSERT, UPDATE or DELETE also runs
            ' through it and simply leaves the table empty.
            Adapter.Fill(Result)
            Return Result
        End Using
    End Function
End Class
