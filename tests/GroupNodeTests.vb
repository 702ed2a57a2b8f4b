' Groups, nodes, their pages, charts and grids, each driven through
' frmMain's ribbon buttons, nav bar and menus and the dialogs they open, on groups and nodes added by the program's
' own classes (clsGroup, clsNode PutRecord) with the host localhost.

Public Class GroupNodeTests

    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        ' xUnit builds a new instance for each test, so every test starts with the recorded
        ' message boxes reset and "Yes" as the reply. The remove tests depend on that reply, and
        ' the tests that assert Dialogs.Seen is empty depend on the reset.
        Dialogs.Reset("Yes")
        ' frmMain_Load sets the work folder and makes it; the tests do not show frmMain, whose Load starts the workers.
        If fldWork = "" Then fldWork = Global.DaldaNia.My.Application.Info.DirectoryPath & "\Work"
        Directory.CreateDirectory(fldWork)
    End Sub

    Private Shared ReadOnly Property Main As frmMain
        Get
            ' My.Forms hands out the same default frmMain instance for every call until that
            ' instance is disposed. All tests therefore drive and inspect one form whose nav bar,
            ' grids and charts carry over between tests.
            Return Global.DaldaNia.My.Forms.frmMain
        End Get
    End Property

    <Fact>
    Public Sub AddGroupRefusesMissingFieldsThenSavesAndListsTheGroup()
        ' A GUID-based suffix keeps the group name clear of groups that earlier runs left in the
        ' shared database.
        Dim Name As String = Unique("Grp")
        OnDialog(Of frmAddGroup)(Sub() Main.cmdGroupAdd.PerformClick(),
            Sub(Dialog)
                Dialog.txtName.Text = Name
                ' Only the name is filled in, so the program must refuse to save. The box it shows
                ' names the empty " Default Domain" and " Default Username" fields but not the
                ' group name, which is set.
                Dialog.cmdAccept.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.Contains(" Default Domain") AndAlso Box.Contains(" Default Username") AndAlso Not Box.Contains("Group Name"))
                Dialog.txtDescription.Text = "Lab o'hosts"
                Dialog.txtDomain.Text = "workgroup"
                Dialog.txtUsername.Text = "admin"
                Dialog.txtPassword.Text = "it's secret"
                Dialog.cmdAccept.PerformClick()
            End Sub)
        ' Only the second accept may save. The "A new record was created" box shows that the
        ' refused first attempt inserted nothing.
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("A new record was created"))
        Dim Row As DataRow = Sql("SELECT * FROM Groups WHERE Name = @p0", Name).Rows(0)
        ' The test expects the apostrophe in the description to be dropped on save ("Lab o'hosts"
        ' becomes "Lab ohosts"), while the password keeps its apostrophe unchanged.
        Assert.Equal({"Lab ohosts", "workgroup", "admin", "it's secret"}, {Row("Description"), Row("Domain"), Row("Username"), Row("Password")})
        ' The program gives a new group the alert profile named Default without being asked, so
        ' the saved AlertProfileID must match that profile's row.
        Assert.Equal(Sql("SELECT AlertProfileID FROM AlertProfiles WHERE Name = 'Default'").Rows(0)(0), Row("AlertProfileID"))
        Assert.NotNull(Main.navMain.Groups(Name))
    End Sub

    <Fact>
    Public Sub NavBarListsTheGroupsAndNodesOfTheDatabase()
        Dim Group As clsGroup = NewGroup()
        ' One server (class 0) and one ping-only node (class 2), added in that order, so the nav
        ' bar's link order can be checked against insertion order.
        Dim Server As clsNode = NewNode(Group, 0), Device As clsNode = NewNode(Group, 2)
        BuildNavBar()
        Dim Shown As NavBarGroup = Main.navMain.Groups(Group.Name)
        Assert.Equal(Group.Name, Shown.Caption)
        Assert.Equal({Server.Node_DisplayName, Device.Node_DisplayName}, Shown.ItemLinks.Select(Function(Link) Link.Caption).ToArray())
        ' A node link's hint carries the node's host, which NewNode always sets to localhost.
        Assert.Equal("localhost", Shown.ItemLinks(0).Item.Hint)
        ' The nav bar holds one group per row of the Groups table, including groups that other
        ' tests or runs left behind.
        Assert.Equal(CInt(Sql("SELECT COUNT(*) FROM Groups").Rows(0)(0)), Main.navMain.Groups.Count)

        ' With the database out of reach, the rebuild reports it and leaves no group or node active.
        ChooseNode(Group, Server)
        Dim Kept As String = Global.DaldaNia.My.Settings.Connect_Server
        ' Pointing the connection at an address with no SQL Server makes BuildNavBar fail to reach
        ' the database. The Finally block restores the setting because later tests and the Sql
        ' helper build their connection strings from it.
        Global.DaldaNia.My.Settings.Connect_Server = "127.0.0.2"
        Try
            BuildNavBar()
        Finally
            Global.DaldaNia.My.Settings.Connect_Server = Kept
        End Try
        Assert.NotEmpty(Dialogs.Seen)
        Assert.Equal({"", ""}, {ActiveGroup, ActiveNode})
    End Sub

    <Fact>
    Public Sub GroupPropertiesUpdateTheGroupAndItsNodes()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        ChooseGroup(Group.Name)
        OnDialog(Of frmGroupProperties)(Sub() Main.cmdGroupProperties.PerformClick(),
            Sub(Dialog)
                ' The properties dialog opens filled with the group's saved domain, user and
                ' Default profile.
                Assert.Equal({"workgroup", "admin", "Default"}, {Dialog.txtDomain.Text, Dialog.txtUsername.Text, Dialog.lstAlertProfile.Text})
                Dialog.txtUsername.Text = ""
                Dialog.cmdAccept.PerformClick()
                ' Clearing the username must be refused with a box naming the field, before the
                ' valid values are entered and accepted.
                Assert.Contains(Dialogs.Seen, Function(Box) Box.Contains(" Default Username"))
                Dialog.txtDescription.Text = "Moved"
                Dialog.txtDomain.Text = "corp"
                Dialog.txtUsername.Text = "operator"
                Dialog.txtPassword.Text = "it's new"
                Dialog.cmdAccept.PerformClick()
            End Sub)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("An existing record was updated"))
        Assert.Equal({"Moved", "corp", "operator", "it's new"}, Sql("SELECT Description, Domain, Username, Password FROM Groups WHERE GroupID = @p0", Group.GroupID).Rows(0).ItemArray)
        ' Updating the group's account also rewrites the domain, username and password of the
        ' group's existing node.
        Assert.Equal({"corp", "operator", "it's new"}, Sql("SELECT Node_Domain, Node_Username, Node_Password FROM Nodes WHERE NodeID = @p0", Node.NodeID).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub RenameGroupRefusesATakenNameThenRenames()
        Dim Group As clsGroup = NewGroup(), NewName As String = Unique("Renamed")
        ChooseGroup(Group.Name)
        OnDialog(Of frmRenameGroup)(Sub() Main.cmdGroupRename.PerformClick(),
            Sub(Dialog)
                Assert.Equal(Group.Name, Dialog.txtNewName.Text)
                ' The dialog opens with the current name, and accepting it unchanged is refused
                ' because a group of that name, the group itself, already exists.
                Dialog.cmdAccept.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("A group of that name already exists."))
                Dialog.txtNewName.Text = NewName
                Dialog.cmdAccept.PerformClick()
            End Sub)
        ' The GroupID under the new name is the original one, so the row was renamed rather than
        ' replaced.
        Assert.Equal(Group.GroupID, CLng(Sql("SELECT GroupID FROM Groups WHERE Name = @p0", NewName).Rows(0)(0)))
        Assert.NotNull(Main.navMain.Groups(NewName))
        Assert.Null(Main.navMain.Groups(Group.Name))
    End Sub

    <Fact>
    Public Sub RemoveGroupAsksThenRemovesItWithItsNodes()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        ChooseGroup(Group.Name)
        ' With "No" as the reply to the confirmation, the remove button must leave the group in
        ' the table.
        Dialogs.Reset("No")
        Main.cmdGroupRemove.PerformClick()
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Groups WHERE GroupID = @p0", Group.GroupID))
        Dialogs.Reset("Yes")
        Main.cmdGroupRemove.PerformClick()
        ' The box reports the single group row, yet the group's node is also gone from Nodes.
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("1 record(s) deleted"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Nodes WHERE NodeID = @p0", Node.NodeID))
        Assert.Null(Main.navMain.Groups(Group.Name))
    End Sub

    <Fact>
    Public Sub GroupPageListsItsNodesAndIsShown()
        Dim Group As clsGroup = NewGroup()
        Dim Server As clsNode = NewNode(Group, 0), Device As clsNode = NewNode(Group, 2)
        ChooseGroup(Group.Name)
        Main.cmdGroupHTML.PerformClick()
        ' The page is written to the work folder and named after the group.
        Dim Page As String = File.ReadAllText(fldWork & "\" & Group.Name & ".htm")
        Assert.Contains(Group.Name & ": Group Summary", Page)
        ' Nodes are listed in the order they were added: the server comes before the ping-only
        ' device.
        Assert.True(Page.IndexOf(Server.Node_DisplayName) < Page.IndexOf(Device.Node_DisplayName))
        Assert.Contains(">localhost<", Page)
        Assert.Same(Main.tabBrowser, Main.tabCtrlMain.SelectedTabPage)
        Assert.Empty(Dialogs.Seen)
    End Sub

    <Fact>
    Public Sub SelectingAGroupFillsItsExplorerAndCharts()
        Dim Group As clsGroup = NewGroup()
        ' Idle is an unmonitored workstation. It still counts as a row of the explorer grid, but
        ' Points requires the health chart to hold exactly two points, so Idle is absent from that
        ' chart.
        Dim Busy As clsNode = NewNode(Group, 0), Device As clsNode = NewNode(Group, 2), Idle As clsNode = NewNode(Group, 1, False)
        For Minute As Integer = 1 To 4
            ' Busy is down only in the reading one minute ago and up in the other three. Device is
            ' up in all four.
            Reading("PerfAvailability", Busy, Minute, "Result", If(Minute = 1, 0, 1))
            Reading("PerfAvailability", Device, Minute, "Result", 1)
        Next
        For Each Table As String In {"PerfProcessor", "PerfMemory", "PerfPagefile"}
            ' Busy gets a load of 20 in each of three tables. The stress chart sums them to 60,
            ' and Device, which has no such readings, gets no point.
            Reading(Table, Busy, 2, "LoadPer", 20)
        Next
        ' The alert is three minutes old, inside the 24-hour window, so the alerts chart counts
        ' one for Busy and none for Device.
        Sql("INSERT INTO Alerts (NodeID, GroupID, Occurred, AlertSummary) VALUES (@p0, @p1, @p2, 'down')", Busy.NodeID, Group.GroupID, Now.AddMinutes(-3))
        ChooseGroup(Group.Name)
        Assert.Equal(Group.Name, ActiveGroup)
        Assert.Equal(3, Main.viewGroupExplorer.RowCount)
        Assert.Equal(Busy.Node_DisplayName, Main.viewGroupExplorer.GetRowCellValue(0, "DisplayName"))
        Assert.Equal(New Double() {1, 0}, Points(Main.chGroupAlerts24Hours, Busy, Device))
        ' Health is the share of up readings: Busy has 3 of 4, which is 75, and Device has 4 of 4,
        ' which is 100.
        Assert.Equal(New Double() {75, 100}, Points(Main.chGroupHealth, Busy, Device))
        Assert.Equal(New Double() {60}, Points(Main.chGroupStress, Busy))
        Assert.Equal(1, Main.viewGroupAlerts.RowCount)
        ' A group with no nodes, chosen next, shows neither the nodes nor the alerts of the one before.
        ChooseGroup(NewGroup().Name)
        Assert.Equal(0, Main.viewGroupExplorer.RowCount)
        Assert.Equal(0, Main.viewGroupAlerts.RowCount)
    End Sub

    <Fact>
    Public Sub RenameNodeRefusesATakenNameThenRenames()
        Dim Group As clsGroup = NewGroup()
        ' Both nodes sit in the same group, so renaming Node to Other's display name collides.
        Dim Node As clsNode = NewNode(Group, 0), Other As clsNode = NewNode(Group, 0), NewName As String = Unique("Renamed")
        ChooseNode(Group, Node)
        OnDialog(Of frmRenameNode)(Sub() Main.cmdNodeRename.PerformClick(),
            Sub(Dialog)
                Assert.Equal(Node.Node_DisplayName, Dialog.txtNewName.Text)
                Dialog.txtNewName.Text = Other.Node_DisplayName
                Dialog.cmdAccept.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("A node of that name already exists."))
                Dialog.txtNewName.Text = NewName
                Dialog.cmdAccept.PerformClick()
            End Sub)
        Assert.Equal(NewName, Sql("SELECT Node_DisplayName FROM Nodes WHERE NodeID = @p0", Node.NodeID).Rows(0)(0))
        Assert.Contains(NewName, Main.navMain.Groups(Group.Name).ItemLinks.Select(Function(Link) Link.Caption))
    End Sub

    <Fact>
    Public Sub RemoveNodeAsksThenRemovesItAndItsReadings()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0), Other As clsNode = NewNode(Group, 0)
        Reading("PerfAvailability", Node, 1, "Result", 1)
        ChooseNode(Group, Node)
        ' No reply is set here, so the constructor's "Yes" confirms the removal.
        Main.cmdNodeRemove.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("1 record(s) deleted"))
        ' Removing the node also deletes its PerfAvailability reading.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM PerfAvailability WHERE NodeID = @p0", Node.NodeID))
        Assert.Equal({Other.Node_DisplayName}, Main.navMain.Groups(Group.Name).ItemLinks.Select(Function(Link) Link.Caption).ToArray())
        ' The removed node no longer counts as active.
        Assert.Equal("", ActiveNode)
    End Sub

    <Fact>
    Public Sub NodeOverridesShowAndSaveTheNodesAccount()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        Dim Profile As New clsAlertProfile With {.Name = Unique("Profile")}
        ' The new profile is saved and then reloaded by name, so AlertProfileID holds the
        ' database's key before the dialog is used.
        Profile.PutRecord()
        Profile.GetRecordByName(Profile.Name)
        ChooseNode(Group, Node)
        OnDialog(Of frmNodeOverrides)(Sub() Main.cmdNodeOverrides.PerformClick(),
            Sub(Dialog)
                Assert.Equal({"workgroup", "admin", "Default"}, {Dialog.txtDomain.Text, Dialog.txtUsername.Text, Dialog.lstAlertProfile.Text})
                Dialog.txtDomain.Text = ""
                Dialog.cmdAccept.PerformClick()
                ' An empty domain is refused, with a box naming the " Domain" field.
                Assert.Contains(Dialogs.Seen, Function(Box) Box.Contains(" Domain"))
                Dialog.txtDomain.Text = "branch"
                Dialog.txtUsername.Text = "svc"
                Dialog.txtPassword.Text = "p'w"
                Dialog.lstAlertProfile.Text = Profile.Name
                Dialog.cmdAccept.PerformClick()
            End Sub)
        ' The saved node carries the new account and the profile picked by name.
        Assert.Equal(New Object() {"branch", "svc", "p'w", CInt(Profile.AlertProfileID)}, Sql("SELECT Node_Domain, Node_Username, Node_Password, AlertProfileID FROM Nodes WHERE NodeID = @p0", Node.NodeID).Rows(0).ItemArray)
    End Sub

    <Fact>
    Public Sub ProcessKeyPickedFromTheHostIsSavedAndRemoved()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        ChooseNode(Group, Node)
        OnDialog(Of frmManageProcessKeys)(Sub() Main.cmdManageProcessKeys.PerformClick(),
            Sub(Dialog)
                ' The browse dialog is opened from inside the outer dialog. The outer OnDialog's
                ' action is still running, and the inner modal loop keeps the timers ticking.
                OnDialog(Of frmBrowseProcesses)(Sub() Dialog.cmdBrowse.PerformClick(),
                    Sub(Browser)
                        ' The host's process list is expected to hold "MONO". Accepting copies the
                        ' selection into the manage dialog's process box.
                        Browser.lstProcesses.SelectedItem = "MONO"
                        Browser.cmdAccept.PerformClick()
                    End Sub)
                Assert.Equal("MONO", Dialog.lstProcess.Text)
                ' The second option of the state group is saved as State 1, as the count on the
                ' next line checks.
                Dialog.rgState.SelectedIndex = 1
                Dialog.cmdSave.PerformClick()
                Assert.Equal(1, Count("SELECT COUNT(*) FROM ProcessKeys WHERE NodeID = @p0 AND Process = 'MONO' AND State = 1", Node.NodeID))
                ' After saving, the process appears among the dialog's known keys, so it can be
                ' chosen for removal.
                Assert.True(Dialog.lstProcess.Properties.Items.Cast(Of Object)().Contains("MONO"))
                Dialog.lstProcess.Text = "MONO"
                Dialog.cmdRemove.PerformClick()
                Dialog.cmdClose.PerformClick()
            End Sub)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("1 record(s) deleted"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM ProcessKeys WHERE NodeID = @p0", Node.NodeID))
    End Sub

    <Fact>
    Public Sub NodePageDescribesTheNodeAndIsShown()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        ChooseNode(Group, Node)
        Main.cmdNodeHTML.PerformClick()
        Dim Page As String = File.ReadAllText(fldWork & "\" & Node.Node_DisplayName & ".htm")
        Assert.Contains(Node.Node_DisplayName, Page)
        Assert.Contains("localhost", Page)
        Assert.Contains("workgroup", Page)
        Assert.Same(Main.tabBrowser, Main.tabCtrlMain.SelectedTabPage)
    End Sub

    <Fact>
    Public Sub ExportWritesTheNodesReadingsForThePeriod()
        Dim Group As clsGroup = NewGroup()
        Dim Workstation As clsNode = NewNode(Group, 1), Server As clsNode = NewNode(Group, 0)
        Reading("PerfProcessor", Workstation, 2, "LoadPer", 37)
        Reading("PerfProcessor", Workstation, 1, "LoadPer", 41)
        ' The 99 reading lies at noon yesterday, outside the "Today" period, so only the two
        ' readings from today are exported.
        Sql("INSERT INTO PerfProcessor (NodeID, Reading, LoadPer) VALUES (@p0, @p1, 99)", Workstation.NodeID, Today.AddDays(-1).AddHours(12))
        Dim Target As String = TempFile(".txt")
        ChooseNode(Group, Workstation)
        ExportData("CPU Utilization (Total)", Target)
        ' Each exported line is comma-separated with the value second. 37 comes before 41 because
        ' the reading two minutes ago is older, so the lines run oldest first.
        Assert.Equal({"37", "41"}, File.ReadAllLines(Target).Select(Function(Line) Line.Split(","c)(1)).ToArray())
        ' A server-class node may export only availability and round-trip time (frmExport.vb:86).
        ChooseNode(Group, Server)
        Dialogs.Reset()
        ' Passing Nothing means no save dialog is expected. The program only shows the refusal
        ' box, and the export dialog is then closed.
        ExportData("CPU Utilization (Total)", Nothing)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Metric not available for selected target"))
    End Sub

    <Fact>
    Public Sub SelectingANodeFillsItsExplorerEventsAndCharts()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        For Minute As Integer = 1 To 4
            ' Only the reading four minutes ago is down. The CPU load is 10 per minute of age, so
            ' the oldest reading is 40 and the newest is 10.
            Reading("PerfAvailability", Node, Minute, "Result", If(Minute = 4, 0, 1))
            Reading("PerfProcessor", Node, Minute, "LoadPer", 10 * Minute)
            Reading("PerfMemory", Node, Minute, "LoadPer", 50)
        Next
        ' A disk with no readings yet, as right after discovery.
        Sql("INSERT INTO LogicalDisks (NodeID, DriveLetter, Capacity) VALUES (@p0, 'C', 1000)", Node.NodeID)
        ' This Disk event is one hour old and of type 1. The Backup event is two hours old and of
        ' type 3. The grid lists the newer event first, with type 1 shown as "Error".
        Sql("INSERT INTO HostEvents (NodeID, Occurred, EventID, EventType, EventSource, EventLogFile, EventMessage) VALUES (@p0, @p1, 7, 1, 'Disk', 'System', 'Bad block')", Node.NodeID, Now.AddHours(-1))
        Sql("INSERT INTO HostEvents (NodeID, Occurred, EventID, EventType, EventSource, EventLogFile, EventMessage) VALUES (@p0, @p1, 8, 3, 'Backup', 'Application', 'Done')", Node.NodeID, Now.AddHours(-2))
        ChooseNode(Group, Node)
        Assert.Equal(Node.Node_DisplayName, ActiveNode)
        Assert.Equal(Node.Node_DisplayName, Main.tlNodeExplorer.Nodes(0).GetValue(0))
        Assert.Equal(2, Main.viewEvents.RowCount)
        Assert.Equal({"Error", "Bad block"}, {Main.viewEvents.GetRowCellValue(0, "Type"), Main.viewEvents.GetRowCellValue(0, "Message")})
        ' Choosing the node writes event.htm and eventsummary.htm into the work folder.
        Assert.Contains("Bad block", File.ReadAllText(fldWork & "\event.htm"))
        Assert.Contains("Event Summary for " & Node.Node_DisplayName, File.ReadAllText(fldWork & "\eventsummary.htm"))
        Assert.Equal(New Double() {1, 0, 0, 0, 0, 1}, Shown(Main.chNodeEventSummary).Select(Function(S) S(0).Value).ToArray())
        ' The availability chart's first series counts up and down readings: 3 up and 1 down.
        Assert.Equal(New Double() {3, 1}, Values(Main.chAvailability))
        ' The CPU values run oldest first: the readings taken 4, 3, 2 and 1 minutes ago.
        Assert.Equal(New Double() {40, 30, 20, 10}, Values(Main.chCPU))
        Assert.Equal(New Double() {50, 50, 50, 50}, Values(Main.chMemory))
        Assert.Same(Main.tabNode, Main.tabCtrlMain.SelectedTabPage)
        ' With no event log mirrored the summary chart has no series, and the node still opens without an error.
        With Global.DaldaNia.My.Settings
            Try
                .EventLogApplication = False : .EventLogSystem = False : .EventLogSecurity = False
                ' The old summary page is deleted so the check below proves the page is written
                ' again even when no event log is mirrored.
                File.Delete(fldWork & "\eventsummary.htm") : Dialogs.Reset("Yes")
                ChooseNode(Group, Node)
                Assert.Empty(Dialogs.Seen)
                Assert.Contains("Event Summary for " & Node.Node_DisplayName, File.ReadAllText(fldWork & "\eventsummary.htm"))
            Finally
                ' The three event-log settings are shared and persist beyond this test, so all of
                ' them are switched back on whatever happened.
                .EventLogApplication = True : .EventLogSystem = True : .EventLogSecurity = True
            End Try
        End With
    End Sub

    <Fact>
    Public Sub ChartIsSavedAsImageMailedAndPrintedOrRefused()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        For Minute As Integer = 1 To 4
            Reading("PerfAvailability", Node, Minute, "Result", If(Minute = 4, 0, 1))
        Next
        ChooseNode(Group, Node)
        Dim Target As String = TempFile(".png")
        ' Filter index 4 is the PNG entry, as the format check on the saved file confirms.
        SaveAs(Main.dlgSave, Sub() Main.cmdExportSnapshot1.PerformClick(), Target, 4)
        ' The program confirms the save with a box that names the full target path.
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Image file " & Target & " saved"))
        ' The chart as it is laid out (frmMain is not shown here, so it is small), in the format picked: PNG.
        Using Picture As New Bitmap(Target)
            Assert.Equal(Drawing.Imaging.ImageFormat.Png.Guid, Picture.RawFormat.Guid)
            ' The image size equals the chart control's current size.
            Assert.Equal(Main.chAvailability.Size, Picture.Size)
        End Using
        Dim Address As String = Unique("chart") & "@localhost"
        OnDialog(Of frmRecipients)(Sub() Main.cmdEmailSnapshot1.PerformClick(),
            Sub(Dialog)
                Dialog.txtManual.Text = Address
                Dialog.txtComment.Text = "Look"
                Dialog.cmdAccept.PerformClick()
            End Sub)
        Dim Mail As DataRow = Sql("SELECT * FROM PostBox WHERE ToAddress = @p0", Address).Rows(0)
        ' Mailing writes the chart to Availability.png in the work folder and queues a PostBox row
        ' with that file attached.
        Assert.Equal(fldWork & "\Availability.png", Mail("AttachmentList"))
        ' The body starts with the comment typed into the dialog, then a rule, then the chart's
        ' caption naming the node.
        Assert.StartsWith("Look<BR><HR><BR>Availability chart for " & Node.Node_DisplayName, CStr(Mail("Body")))
        Assert.True(File.Exists(fldWork & "\Availability.png"))
        ' The event summary chart is the node's too, and its mail names the node.
        Address = Unique("events") & "@localhost"
        OnDialog(Of frmRecipients)(Sub() Main.cmdEvSummEmImage.PerformClick(), 
            Sub(Dialog)
                Dialog.txtManual.Text = Address
                Dialog.cmdAccept.PerformClick()
            End Sub)
        Assert.Contains("Event Range Analysis chart for " & Node.Node_DisplayName & "<BR>", CStr(Sql("SELECT Body FROM PostBox WHERE ToAddress = @p0", Address).Rows(0)("Body")))
        ' There is no printer here, so printing ends on the program's own error message.
        Dialogs.Reset()
        Main.cmdAvailabilityPrint.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("An error occurred printing the document."))
    End Sub

    <Fact>
    Public Sub GridAndTreeExportsHoldTheirRows()
        Dim Group As clsGroup = NewGroup()
        Dim First As clsNode = NewNode(Group, 0), Second As clsNode = NewNode(Group, 1)
        ChooseGroup(Group.Name)
        ' Each grid export menu item is paired with the extension of the file it writes.
        Dim Exports As New Dictionary(Of ToolStripMenuItem, String) From {{Main.cmdGroupExplorerPDF, ".pdf"}, {Main.cmdGroupExplorerHTML, ".htm"}, {Main.cmdGroupExplorerTXT, ".txt"}, {Main.cmdGroupExplorerXLS, ".xls"}}
        For Each Export In Exports
            Dim Target As String = TempFile(Export.Value)
            SaveAs(Main.dlgSave, Sub() Export.Key.PerformClick(), Target)
            Dim Text As String = File.ReadAllText(Target)
            ' Every exported file, read as text, must contain both node names.
            Assert.True(Text.Contains(First.Node_DisplayName) AndAlso Text.Contains(Second.Node_DisplayName), Export.Value & " export lacks a node")
        Next
        ' There is no printer here, so printing the grid ends on the program's own error message.
        Main.cmdGroupExplorerPrint.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("An error occurred printing the document."))
        ChooseNode(Group, First)
        Dim TreeFile As String = TempFile(".txt")
        ' The node explorer tree is exported as text after a node has been chosen, because the
        ' tree shows only the active node.
        SaveAs(Main.dlgSave, Sub() Main.cmdNEExportTXT.PerformClick(), TreeFile)
        Dim Lines As String() = File.ReadAllLines(TreeFile)
        Assert.Contains(Lines, Function(Line) Line.StartsWith(First.Node_DisplayName))
        ' Child rows are indented two spaces under the node's line.
        Assert.Contains(Lines, Function(Line) Line.StartsWith("  Collection Information"))
    End Sub

    <Fact>
    Public Sub ReportChartImageShowsTheReadings()
        Dim Group As clsGroup = NewGroup()
        Dim Node As clsNode = NewNode(Group, 0)
        For Minute As Integer = 1 To 10
            ' Minute 1 gives 9 at 55 minutes ago, and minute 10 gives 90 at 10 minutes ago. The
            ' load therefore rises with time across the two-hour window.
            Reading("PerfProcessor", Node, 60 - 5 * Minute, "LoadPer", 9 * Minute)
        Next
        ' TempFile("") is used only for its new, empty folder. The chart function gets that folder
        ' with a trailing slash.
        Dim Folder As String = Path.GetDirectoryName(TempFile("")) & "/"
        ' The call must report success and write NodeName_CPU.png into the folder, using the
        ' two-hour range in the yyyy-MM-dd HH:mm:ss form.
        Assert.True(modCharts.ChartNodeCPUUtil(1, Node.NodeID, Folder, Format(Now.AddHours(-2), "yyyy-MM-dd HH:mm:ss"), Format(Now, "yyyy-MM-dd HH:mm:ss")))
        Using Picture As New Bitmap(Folder & Node.Node_DisplayName & "_CPU.png")
            ' The rising line: the series' colour sits lower on the left of the plot than on the right.
            Dim Tops = Enumerable.Range(0, Picture.Width).Select(Function(X) Enumerable.Range(0, Picture.Height).Where(Function(Y) Near(Picture.GetPixel(X, Y), Color.FromArgb(79, 129, 189))).DefaultIfEmpty(-1).Min()).ToArray()
            Dim Line = Enumerable.Range(0, Picture.Width).Where(Function(X) Tops(X) >= 0).ToArray()
            Assert.True(Line.Length > Picture.Width \ 2, "the line is missing")
            ' Y grows downward, so a rising line has a larger top on the left. The difference must
            ' exceed a third of the image height.
            Assert.True(Tops(Line.First()) > Tops(Line.Last()) + Picture.Height \ 3, "the line does not rise")
            ' Under the X axis (the row most of whose pixels are its grey) and the line, the argument labels (the first is
            ' centred on the line's start, so its left half stands before the line).
            Dim Axis = Enumerable.Range(0, Picture.Height).OrderByDescending(Function(Y) Enumerable.Range(0, Picture.Width).Count(Function(X) Near(Picture.GetPixel(X, Y), Color.Gray))).First()
            ' The columns from 10 pixels left of the line's first column through its last column.
            ' The count Last − First + 11 makes the range end on the last column.
            Dim Under = Enumerable.Range(Line.First() - 10, Line.Last() - Line.First() + 11).ToArray()
            ' Black pixels are sought from four rows under the axis down to the bottom of the
            ' image.
            Assert.True(Enumerable.Range(Axis + 4, Picture.Height - Axis - 4).Any(Function(Y) Under.Any(Function(X) Near(Picture.GetPixel(X, Y), Color.Black))), "no argument labels")
        End Using
    End Sub

    ' ---- helpers ----

    Private Shared Function Unique(ByVal Prefix As String) As String
        ' Eight hex digits from a GUID in "N" format, which has no hyphens. For example, "Grp"
        ' becomes "Grp3f9a0c12".
        Return Prefix & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    ''' <summary>A group saved by clsGroup as frmAddGroup saves one: domain workgroup, user admin, the Default profiles.</summary>
    Private Shared Function NewGroup() As clsGroup
        ' Every test works in its own new group, so counts and orders are not disturbed by rows
        ' from other tests.
        Dim Group As New clsGroup With {.Name = Unique("Grp"), .Domain = "workgroup", .Username = "admin", .Password = "secret"}
        Dim Profile As New clsAlertProfile, Thresholds As New clsThresholdSet
        Profile.GetRecordByName("Default") : Thresholds.GetRecordByName("Default")
        Group.AlertProfileID = Profile.AlertProfileID : Group.ThresholdSetID = Thresholds.ThresholdSetID
        ' PutRecord returns "New" for an insert. Reloading by name then fills GroupID, and the nav
        ' bar is rebuilt so ChooseGroup can find the group.
        Assert.Equal("New", Group.PutRecord())
        Group.GetRecordByName(Group.Name)
        BuildNavBar()
        Return Group
    End Function

    ''' <summary>A node on localhost in the group, saved by clsNode.PutRecord without discovery; class 0 server, 1 workstation, 2 ping-only.</summary>
    Private Shared Function NewNode(ByVal Group As clsGroup, ByVal NodeClass As Integer, Optional ByVal Monitored As Boolean = True) As clsNode
        ' The node copies the group's account and its profile and threshold IDs, which the
        ' override and page tests then expect to see.
        Dim Node As New clsNode With {.GroupID = Group.GroupID, .Node_DisplayName = Unique("node"), .Node_Host = "localhost", .Node_Class = NodeClass, .Node_Monitored = Monitored,
            .Node_Domain = Group.Domain, .Node_Username = Group.Username, .Node_Password = Group.Password, .AlertProfileID = Group.AlertProfileID, .ThresholdSetID = Group.ThresholdSetID}
        ' The reload fills NodeID, and the rebuild adds the node's link so ChooseNode can find it.
        Assert.Equal("New", Node.PutRecord())
        Node.GetRecordByName(Node.Node_DisplayName)
        BuildNavBar()
        Return Node
    End Function

    ''' <summary>A reading of the node taken the given minutes ago.</summary>
    Private Shared Sub Reading(ByVal Table As String, ByVal Node As clsNode, ByVal MinutesAgo As Integer, ByVal Column As String, ByVal Value As Integer)
        ' Table and Column become part of the statement text, while NodeID, time and value go as
        ' @p0 to @p2. For example, MinutesAgo 3 stamps the reading three minutes before now.
        Sql("INSERT INTO " & Table & " (NodeID, Reading, " & Column & ") VALUES (@p0, @p1, @p2)", Node.NodeID, Now.AddMinutes(-MinutesAgo), Value)
    End Sub

    ''' <summary>Clicks the group's caption in the nav bar.</summary>
    Private Shared Sub ChooseGroup(ByVal Name As String)
        Dim Group As NavBarGroup = Main.navMain.Groups(Name)
        ' When the group is already active, reassigning it is not relied on to fire the change.
        ' The ActiveGroupChanged handlers are run directly instead, so the group's grids and
        ' charts are refilled either way.
        If Main.navMain.ActiveGroup Is Group Then Raise(Main.navMain, "ActiveGroupChanged", New NavBarGroupEventArgs(Group)) Else Main.navMain.ActiveGroup = Group
    End Sub

    ''' <summary>Clicks the node's link in the nav bar.</summary>
    Private Shared Sub ChooseNode(ByVal Group As clsGroup, ByVal Node As clsNode)
        ' First throws if the group has no link with the node's caption, so the node must have
        ' been added to the nav bar by a rebuild.
        Dim Link As NavBarItemLink = Main.navMain.Groups(Group.Name).ItemLinks.First(Function(Candidate) Candidate.Caption = Node.Node_DisplayName)
        Raise(Main.navMain, "LinkClicked", New NavBarLinkEventArgs(Link))
    End Sub

    Private Shared Sub Raise(ByVal Target As Object, ByVal EventName As String, ByVal Args As EventArgs)
        ' The event's handlers are read from the private delegate field named after the event with
        ' an "Event" suffix. They are then invoked with Target as sender. When no handler is
        ' attached, the field is Nothing and nothing is called.
        CType(Target.GetType().GetField(EventName & "Event", Flags).GetValue(Target), [Delegate])?.DynamicInvoke(Target, Args)
    End Sub

    ''' <summary>Opens frmExport from the ribbon, picks the metric for today and saves to Target (Nothing: expects no save dialog).</summary>
    Private Shared Sub ExportData(ByVal Metric As String, ByVal Target As String)
        OnDialog(Of frmExport)(Sub() Main.cmdExportData.PerformClick(),
            Sub(Dialog)
                ' The export dialog is expected to open on the "Today" period, which the export
                ' test's dates rely on.
                Assert.Equal("Today", Dialog.lstPeriod.Text)
                Dialog.lstMetric.Text = Metric
                If Target Is Nothing Then Dialog.cmdAccept.PerformClick() : Dialog.cmdClose.PerformClick() Else SaveAs(Dialog.dlgSave, Sub() Dialog.cmdAccept.PerformClick(), Target)
            End Sub)
    End Sub

    ''' <summary>A new file name in a fresh folder under /tmp.</summary>
    Private Shared Function TempFile(ByVal Extension As String) As String
        ' Each call creates a new folder under the temp path. Files from different calls, and from
        ' earlier runs, therefore never meet, and File.Exists in SaveAs proves a fresh save.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Unique("daldania-"))).FullName & "/export" & Extension
    End Function

    ''' <summary>Per series of the chart, its points as argument and value (read from the stand-in's own fields).</summary>
    Private Shared Function Shown(ByVal Chart As DevExpress.XtraCharts.ChartControl) As List(Of KeyValuePair(Of String, Double)())
        ' Member reads a private instance field by name, through the Flags binding.
        Dim Member = Function(Target As Object, Name As String) Target.GetType().GetField(Name, Flags).GetValue(Target)
        ' For each series, its points are read from the private item lists of Series and Points.
        ' Each point becomes its Argument paired with the first of its Values.
        Return CType(Member(Chart.Series, "Items"), IEnumerable).Cast(Of Object)().Select(Function(S) CType(Member(S.Points, "Items"), IEnumerable).Cast(Of Object)().Select(
            Function(P) New KeyValuePair(Of String, Double)(CStr(Member(P, "Argument")), CType(Member(P, "Values"), Double())(0))).ToArray()).ToList()
    End Function

    ''' <summary>The values of the chart's first series.</summary>
    Private Shared Function Values(ByVal Chart As DevExpress.XtraCharts.ChartControl) As Double()
        ' The first series holds the data in the availability, CPU and memory charts the tests
        ' read.
        Return Shown(Chart)(0).Select(Function(P) P.Value).ToArray()
    End Function

    ''' <summary>The values the chart's first series holds for the nodes, by their names.</summary>
    Private Shared Function Points(ByVal Chart As DevExpress.XtraCharts.ChartControl, ByVal ParamArray Nodes As clsNode()) As Double()
        Dim First = Shown(Chart)(0)
        ' The series must hold exactly one point per node given, so a chart that also shows other
        ' nodes fails here.
        Assert.Equal(Nodes.Length, First.Length)
        ' Points come back in the order the nodes were passed, matched by argument against display
        ' name. A missing node makes First throw.
        Return Nodes.Select(Function(Node) First.First(Function(P) P.Key = Node.Node_DisplayName).Value).ToArray()
    End Function

    Private Shared Function Near(ByVal Pixel As Color, ByVal Wanted As Color) As Boolean
        ' Closeness is the sum of the channel differences. For example, (90,135,180) against
        ' (79,129,189) gives 11 + 6 + 9 = 26, which is under 30 and counts as near, so antialiased
        ' edges still match.
        Return Math.Abs(CInt(Pixel.R) - Wanted.R) + Math.Abs(CInt(Pixel.G) - Wanted.G) + Math.Abs(CInt(Pixel.B) - Wanted.B) < 30
    End Function

    ''' <summary>Runs Open, which shows the SaveFileDialog; once it is up, types Target, picks the filter and presses Save.</summary>
    Private Shared Sub SaveAs(ByVal Dialog As SaveFileDialog, ByVal Open As Action, ByVal Target As String, Optional ByVal FilterIndex As Integer = 1)
        ' Field reads the dialog's private members declared on FileDialog: its form, its two combo
        ' boxes and its Save button.
        Dim Field = Function(Name As String) GetType(FileDialog).GetField(Name, Flags).GetValue(Dialog)
        OnShown(Function() TryCast(Field("form"), Form),
            Sub(Shown)
                ' FilterIndex counts from 1, like SaveFileDialog.FilterIndex, while the combo box
                ' counts from 0. The default of 1 picks the first filter.
                CType(Field("fileTypeComboBox"), ComboBox).SelectedIndex = FilterIndex - 1
                CType(Field("fileNameComboBox"), ComboBox).Text = Target
                CType(Field("openSaveButton"), Button).PerformClick()
            End Sub, Open)
        Assert.True(File.Exists(Target), "nothing was saved to " & Target)
    End Sub

    ''' <summary>Runs Open, which shows a T modally, and acts on the shown T from a timer; what Act throws is thrown here.</summary>
    Friend Shared Sub OnDialog(Of T As Form)(ByVal Open As Action, ByVal Act As Action(Of T))
        ' The first visible open form of type T counts as shown. A hidden leftover instance is
        ' skipped.
        OnShown(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(Shown) Shown.Visible), Sub(Shown) Act(CType(Shown, T)), Open)
    End Sub

    Private Shared Sub OnShown(ByVal Find As Func(Of Form), ByVal Act As Action(Of Form), ByVal Open As Action)
        ' Failure and Acted are set inside the Tick handler and read only after Open has returned.
        Dim Failure As Exception = Nothing, Acted As Boolean = False
        ' A WinForms timer ticks on the UI thread through the message loop that Open's modal
        ' dialog runs, so the handler can reach the dialog's controls while ShowDialog is still
        ' waiting.
        Using Ticker As New Timer With {.Interval = 100}
            AddHandler Ticker.Tick,
                Sub()
                    Dim Shown As Form = Find()
                    If Shown Is Nothing OrElse Not Shown.Visible Then Return
                    ' The timer is stopped first so a later tick cannot act on the dialog a second
                    ' time while Act is running.
                    Ticker.Stop()
                    Acted = True
                    Try
                        Act(Shown)
                    Catch ex As Exception
                        ' The exception is kept instead of thrown inside the modal loop. It is
                        ' thrown again after Open returns.
                        Failure = ex
                    End Try
                    ' Closing the dialog when Act left it open ends the modal call, so Open
                    ' returns and the test goes on.
                    If Shown.Visible Then Shown.Close()
                End Sub
            Ticker.Start()
            Open()
        End Using
        ' The original exception is kept as the inner exception, so its stack trace shows where
        ' Act failed.
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
        ' If Open returned without the dialog ever appearing, the failure lists every message box
        ' that was shown, which usually tells why the dialog was not shown.
        Assert.True(Acted, "the dialog was not shown; boxes: " & String.Join(" | ", Dialogs.Seen))
    End Sub

    Private Shared Function Count(ByVal Text As String, ByVal ParamArray Values() As Object) As Integer
        Return CInt(Sql(Text, Values).Rows(0)(0))
    End Function

    ''' <summary>Runs SQL on the program's database, over the connection string the program builds; Values are @p0, @p1, ...</summary>
    Private Shared Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As DataTable
        Dim Settings = Global.DaldaNia.My.Settings
        ' With Connect_Auth set, the settings' SQL login is used. Otherwise Windows integrated
        ' security is used.
        Dim Login As String = If(Settings.Connect_Auth, "User ID=" & Settings.Connect_Username & ";Password=" & Settings.Connect_Password, "Integrated Security=True")
        ' The connection attaches srdb2.mdf from the program's Data folder as a user instance on
        ' Server\Instance. These are the same settings the program reads, so changing
        ' Connect_Server also redirects this helper.
        Using Adapter As New SqlDataAdapter(Text, "Data Source=" & Settings.Connect_Server & "\" & Settings.Connect_Instance & ";AttachDbFilename=" & Global.DaldaNia.My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & Login & ";User Instance=True;Initial Catalog=srdb2;")
            For Index As Integer = 0 To Values.Length - 1
                ' Parameters are named by position: the first value is @p0, the second @p1, and so
                ' on, matching the placeholders in the statement text.
                Adapter.SelectCommand.Parameters.AddWithValue("@p" & Index, Values(Index))
            Next
            Dim Result As New DataTable
            ' Fill also runs INSERT statements. They simply leave the table empty, which is why
            ' the setup inserts can go through this helper too.
            Adapter.Fill(Result)
            Return Result
        End Using
    End Function
End Class
