' Alerts and notification and their read-backs, each through frmMain's own
' handlers, timers and dialogs as a user or the program reaches them.

Public Class AlertTests
    Implements IDisposable

    ''' <summary>
    ''' frmMain's default instance from My.Forms, so every test and helper on this thread drives the
    ''' same form, with its timers, grids and program state.
    ''' </summary>
    Private Shared ReadOnly Property Main As frmMain
        Get
            Return Global.DaldaNia.My.Forms.frmMain
        End Get
    End Property

    ''' <summary>
    ''' The program's own settings, which outlive a test; each test that changes one keeps the old
    ''' value first and restores it in Finally.
    ''' </summary>
    Private Shared ReadOnly Property S As Global.DaldaNia.My.MySettings
        Get
            Return Global.DaldaNia.My.Settings
        End Get
    End Property

    ''' <summary>
    ''' xUnit builds a new instance for every test, so this runs before each one: it clears the
    ''' recorded message boxes, sets the folder paths frmMain_Load would set, and makes sure the
    ''' Work folder exists, because the pages the tests read are written there.
    ''' </summary>
    Public Sub New()
        Dialogs.Reset()
        ' As frmMain_Load sets them up.
        fldWork = Global.DaldaNia.My.Application.Info.DirectoryPath & "\Work"
        fldResources = Global.DaldaNia.My.Application.Info.DirectoryPath & "\Resources"
        Global.DaldaNia.My.Computer.FileSystem.CreateDirectory(fldWork)
        ' The tests tick tmAlertsRefresh themselves; its own ticks pause while the pointer rests on the alerts grid.
        Raise(Main.gcAlerts, "OnMouseEnter")
    End Sub

    ''' <summary>
    ''' Undoes the constructor's mouse-enter after every test, so the alerts grid's own refresh
    ''' ticks are no longer held back.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Raise(Main.gcAlerts, "OnMouseLeave")
    End Sub

    <Fact>
    Public Sub RaisedAlertFillsTheAlertGridsAndPageWithABalloonAndDoubleClickJumpsToItsNode()
        ' Unique names keep rows left by earlier runs, or by other tests in the shared database,
        ' from matching this test's lookups by name.
        Dim Tag As String = Unique("Alert")
        Dim Group As New clsGroup With {.Name = Tag, .Description = "alert tests", .Domain = "workgroup"}
        ' PutRecord must report "New" for an insert; the read-back by name then proves that an ID
        ' was assigned and that the fields were stored.
        Assert.Equal("New", Group.PutRecord())
        Dim Stored As New clsGroup
        Stored.GetRecordByName(Tag)
        Assert.True(Stored.GroupID > 0)
        Assert.Equal({"alert tests", "workgroup"}, {Stored.Description, Stored.Domain})
        BuildNavBar()
        Dim NodeID As Long = NewNode(Tag, Stored.GroupID)
        ' AudibleAlerts is switched on for the balloon checks and restored in Finally, whatever
        ' its value was before.
        Dim Kept As Boolean = S.AudibleAlerts
        Try
            S.AudibleAlerts = True
            ' Clearing the active group, the active node and the alert count makes the first tick
            ' count every open alert as new; its balloon text is then blanked, so that the second
            ' tick can show an unchanged count raises none.
            ActiveGroup = "" : ActiveNode = "" : PreviousAlertCount = 0
            Tick(Main.tmAlertsRefresh)
            ' No new alert since the last tick: no balloon.
            Main.niMain.BalloonTipText = ""
            Tick(Main.tmAlertsRefresh)
            Assert.Equal("", Main.niMain.BalloonTipText)
            ' Taken before any alert is raised; the last assertion expects the same count, so
            ' raising, refreshing, clicking and double-clicking must write nothing to SRLog.
            Dim LogRows As Integer = Count("SELECT COUNT(*) FROM SRLog")
            ' The same alert is raised twice yet must fill only one grid row. The ampersand and
            ' angle brackets in the detail check that the page escapes them.
            RaiseAlert(NodeID, 1, Tag & " is down", "No reply & <timeout>")
            RaiseAlert(NodeID, 1, Tag & " is down", "No reply & <timeout>")
            Tick(Main.tmAlertsRefresh)
            Assert.Equal("New alerts have been generated.", Main.niMain.BalloonTipText)
            ' After a tick with new alerts, PreviousAlertCount must equal the alerts grid's row
            ' count; that stored count is what the earlier balloon-free tick was measured against.
            Assert.Equal(CLng(Main.viewAlerts.RowCount), PreviousAlertCount)
            Assert.Equal(1, Rows(Main.viewAlerts, "NodeName", Tag))
            ' Focus selects the row as a click would, so the OnClick below writes the page for
            ' this alert and not for another row.
            Assert.True(Focus(Main.viewAlerts, "NodeName", Tag))
            Assert.Equal(Tag, Main.viewAlerts.GetRowCellValue(Main.viewAlerts.FocusedRowHandle, "GroupName"))
            ' Occurred must reach the grid as text with milliseconds, in yyyy-MM-dd HH:mm:ss.fff
            ' form, not as a bare Date.
            Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$", CStr(Main.viewAlerts.GetRowCellValue(Main.viewAlerts.FocusedRowHandle, "Occurred")))
            Raise(Main.gcAlerts, "OnClick")
            ' alert.htm in the Work folder is the page the click writes; the heading must name the
            ' node, and the detail must come out HTML-escaped.
            Dim Page As String = File.ReadAllText(fldWork & "\alert.htm")
            Assert.Contains("Active Alert On Node: " & Tag, Page)
            Assert.Contains("No reply &amp; &lt;timeout&gt;", Page)
            ' A double-click on the row makes its group and node the active ones; the next tick fills their grids.
            Raise(Main.gcAlerts, "OnDoubleClick")
            Assert.Equal({Tag, Tag}, {ActiveGroup, ActiveNode})
            ' Once the group and node are active, each of their grids must hold exactly this one
            ' alert, because the duplicate raise made a single row.
            Tick(Main.tmAlertsRefresh)
            Assert.Equal(1, Main.viewGroupAlerts.RowCount)
            Assert.Equal(1, Main.viewNodeAlerts.RowCount)
            Assert.Equal(Tag & " is down", Main.viewNodeAlerts.GetRowCellValue(0, "Summary"))
            ' No message box may have appeared at any step of the flow.
            Assert.Empty(Dialogs.Seen)
            Assert.Equal(LogRows, Count("SELECT COUNT(*) FROM SRLog"))
        Finally
            S.AudibleAlerts = Kept
            ActiveGroup = "" : ActiveNode = ""
        End Try
    End Sub

    <Fact>
    Public Sub ClearAllAlertsMovesThemToRecentAlertsAndPurgeRemovesOnlyClearedOnes()
        Dim Tag As String = Unique("Clear")
        Dim NodeID As Long = NewNode(Tag)
        RaiseAlert(NodeID, 1, Tag, "detail")
        ' After Dialogs.Reset("No") the clear must leave the alert open; after Reset("Yes") it
        ' must clear every open alert, show its message and reset PreviousAlertCount to 0.
        Dialogs.Reset("No")
        Main.cmdClearAlerts.PerformClick()
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND Cleared = 0", NodeID))
        Dialogs.Reset("Yes")
        Main.cmdClearAlerts.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Active alerts have been cleared"))
        ' The count is taken over all nodes, not only this one, since the clear empties the whole
        ' open list.
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Alerts WHERE Cleared = 0"))
        Assert.Equal(0L, PreviousAlertCount)
        Tick(Main.tmAlertsRefresh)
        Assert.Equal(0, Main.viewAlerts.RowCount)
        ' The cleared alert moves to the recent grid with "Cleared by user." as its resolution,
        ' and a click on it writes recentalert.htm.
        Assert.True(Focus(Main.viewRecentAlerts, "NodeName", Tag))
        Assert.Equal("Cleared by user.", Main.viewRecentAlerts.GetRowCellValue(Main.viewRecentAlerts.FocusedRowHandle, "Resolution"))
        Raise(Main.gcRecentAlerts, "OnClick")
        Assert.Contains("Cleared Alert On Node: " & Tag, File.ReadAllText(fldWork & "\recentalert.htm"))
        ' Once cleared, the same alert is raised anew; the purge keeps it and removes every cleared one.
        RaiseAlert(NodeID, 1, Tag, "detail")
        Dialogs.Reset("Yes")
        ' The purge must remove every cleared row, including this node's earlier one, yet keep the
        ' alert raised again after the clear.
        Main.cmdPurgeClearedAlerts.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("Cleared alerts have been purged"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Alerts WHERE Cleared = 1"))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND Cleared = 0", NodeID))
    End Sub

    <Fact>
    Public Sub ExternalAlertsWindowListsOpenAlertsUnderTheirNode()
        Dim Tag As String = Unique("External")
        ' The angle brackets in the summary must come out escaped in extalert.htm; the empty
        ' detail shows an alert needs none.
        RaiseAlert(NewNode(Tag), 2, Tag & " <slow>", "")
        ' The button shows frmExternalAlerts. Only after a refresh tick is extalert.htm read, and
        ' it must give the node name as a mediumHeading cell, with its alert below.
        Main.cmdAlertsToExternal.PerformClick()
        Dim Form As frmExternalAlerts = Global.DaldaNia.My.Forms.frmExternalAlerts
        Try
            Assert.True(Form.Visible)
            Tick(Main.tmAlertsRefresh)
            Dim Page As String = File.ReadAllText(fldWork & "\extalert.htm")
            Assert.Contains("class=mediumHeading>" & Tag & "</td>", Page)
            Assert.Contains(Tag & " &lt;slow&gt;", Page)
            Assert.Empty(Dialogs.Seen)
        Finally
            ' Hidden, not closed: under Mono, disposing a WebBrowser stops every other one from navigating.
            Form.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub ContactsAreSavedShownRemovedAndOfferedToReports()
        Dim Tag As String = Unique("Contact")
        Use(Global.DaldaNia.My.Forms.frmManageContacts,
            Sub(Form)
                ' A save with no name must be refused with a message naming "Contact Name" before
                ' anything is stored.
                Form.cmdSave.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.Contains("Contact Name"))
                Form.lstName.Text = Tag
                Form.txtEmailAddress.Text = "someone@localhost"
                Form.txtAlternate1.Text = "pager@localhost"
                Form.cmdSave.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("A new record was created"))
                ' A successful save empties the fields; choosing the name again must load both
                ' saved addresses back.
                Assert.Equal("", Form.txtEmailAddress.Text)
                Form.lstName.Text = Tag
                Assert.Equal({"someone@localhost", "pager@localhost"}, {Form.txtEmailAddress.Text, Form.txtAlternate1.Text})
                Form.cmdClose.PerformClick()
            End Sub)
        ' Once the dialog has closed, the saved contact must also appear in frmMain's report
        ' contacts list.
        Assert.Contains(Tag, DirectCast(Main.lstReportContacts, CheckedListBox).Items.Cast(Of Object).Select(Function(Item) CStr(Item)))
        Dialogs.Reset("Yes")
        ' My.Forms hands out a new instance once the earlier one is disposed, so this dialog loads
        ' the contacts afresh. With Dialogs reset to "Yes", the remove must drop the name and
        ' delete exactly one row.
        Use(Global.DaldaNia.My.Forms.frmManageContacts,
            Sub(Form)
                Form.lstName.Text = Tag
                Form.cmdRemove.PerformClick()
                Assert.DoesNotContain(Tag, DirectCast(Form.lstName, ComboBox).Items.Cast(Of Object).Select(Function(Item) CStr(Item)))
                Form.cmdClose.PerformClick()
            End Sub)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("1 record(s) deleted"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM Contacts WHERE Name = @p0", Tag))
    End Sub

    <Fact>
    Public Sub ThresholdSetIsSavedReadBackRefusedAsDefaultAndItsRemovalClearsItsNodesAlerts()
        Dim Tag As String = Unique("Limits")
        Use(Global.DaldaNia.My.Forms.frmThresholdSets,
            Sub(Form)
                Form.lstThresholdSet.Text = Tag
                Form.chkProcessor.Checked = True
                ' The values 85 and 400 must survive the save and the reload, and the processor
                ' label must read "Breach > 85%", built from the saved value.
                Form.tbProcessor.Value = 85
                Form.chkResponseTime.Checked = True
                Form.tbResponseTime.Value = 400
                Form.chkService.Checked = True
                Form.cmdSave.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("A new record was created"))
                Form.lstThresholdSet.Text = Tag
                Assert.True(Form.chkProcessor.Checked AndAlso Form.chkResponseTime.Checked AndAlso Form.chkService.Checked)
                Assert.False(Form.chkMemory.Checked)
                Assert.Equal({85, 400}, {CInt(Form.tbProcessor.Value), CInt(Form.tbResponseTime.Value)})
                Assert.Equal("Breach > 85%", Form.labProcessor.Text)
                ' Saving and removing the set named Default must each be refused with its own
                ' message, and exactly one Default row must remain.
                Form.lstThresholdSet.Text = "Default"
                Form.cmdSave.PerformClick()
                Form.cmdRemove.PerformClick()
                Form.cmdClose.PerformClick()
            End Sub)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("The 'Default' Threshold Set cannot be modified."))
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("The 'Default' Threshold Set cannot be removed."))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM ThresholdSets WHERE Name = 'Default'"))
        ' Rows(0)(0) throws if the save stored no set of that name.
        Dim SetID As Object = Sql("SELECT ThresholdSetID FROM ThresholdSets WHERE Name = @p0", Tag).Rows(0)(0)
        Dim NodeID As Long = NewNode(Tag)
        Dim Other As Long = NewNode(Tag & "b")
        ' Only the first node is tied to the new set. Removing the set must clear that node's
        ' alert with the threshold-deletion text and leave the other node's alert open.
        Sql("UPDATE Nodes SET ThresholdSetID = @p0 WHERE NodeID = @p1", SetID, NodeID)
        RaiseAlert(NodeID, 3, Tag, "") : RaiseAlert(Other, 3, Tag, "")
        Dialogs.Reset("Yes")
        Use(Global.DaldaNia.My.Forms.frmThresholdSets,
            Sub(Form)
                Form.lstThresholdSet.Text = Tag
                Form.cmdRemove.PerformClick()
                Form.cmdClose.PerformClick()
            End Sub)
        Assert.Equal(0, Count("SELECT COUNT(*) FROM ThresholdSets WHERE Name = @p0", Tag))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND Cleared = 1 AND ClearedData = 'Cleared by Threshold Set deletion.'", NodeID))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND Cleared = 0", Other))
    End Sub

    <Fact>
    Public Sub EventTriggerIsSavedUpdatedAndItsRemovalClearsItsEventAlerts()
        Dim Tag As String = Unique("Trigger")
        Use(Global.DaldaNia.My.Forms.frmEventTriggers,
            Sub(Form)
                Form.lstTriggerText.Text = Tag
                ' Index 2 is saved as chosen; after the save the form falls back to index 0, and
                ' choosing the name again must bring 2 back.
                Form.rgMatchFields.SelectedIndex = 2
                Form.cmdSave.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("A new record was created"))
                Assert.Equal(0, Form.rgMatchFields.SelectedIndex)
                Form.lstTriggerText.Text = Tag
                Assert.Equal(2, Form.rgMatchFields.SelectedIndex)
                ' The change to index 1 must update the same record, not add one; the row is then
                ' stored with TriggerClass 1.
                Form.rgMatchFields.SelectedIndex = 1
                Form.cmdSave.PerformClick()
                Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("An existing record was updated"))
                Form.cmdClose.PerformClick()
            End Sub)
        Assert.Equal(1, Count("SELECT COUNT(*) FROM EventTriggers WHERE TriggerText = @p0 AND TriggerClass = 1", Tag))
        Dim NodeID As Long = NewNode(Tag)
        ' Record 1's detail names this trigger, and record 2's names "Other" plus the tag, which
        ' still contains the tag as text. Removing the trigger must still clear only record 1,
        ' with the removal text.
        RaiseEventAlert(NodeID, 7, "Event Alert on " & Tag, "An event containing the trigger (" & Tag & ") has occurred on " & Tag & " (localhost).", 1)
        RaiseEventAlert(NodeID, 7, "Event Alert on " & Tag, "An event containing the trigger (Other" & Tag & ") has occurred on " & Tag & " (localhost).", 2)
        Dialogs.Reset("Yes")
        Use(Global.DaldaNia.My.Forms.frmEventTriggers,
            Sub(Form)
                Form.lstTriggerText.Text = Tag
                Form.cmdRemove.PerformClick()
                Form.cmdClose.PerformClick()
            End Sub)
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith("1 record(s) deleted"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM EventTriggers WHERE TriggerText = @p0", Tag))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND RecordNumber = 1 AND ClearedData = 'Cleared by event trigger removal.'", NodeID))
        Assert.Equal(1, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0 AND RecordNumber = 2 AND Cleared = 0", NodeID))
    End Sub

    <Fact>
    Public Sub CleanupWorkerPurgesOnlyWhatIsOlderThanItsIntervalsAndOnlyWhenEnabled()
        Dim Tag As String = Unique("Cleanup")
        Dim NodeID As Long = NewNode(Tag)
        ' Old is three months back and Recent one day back; with both intervals set to 1, the
        ' purge must take the old cleared alert and the old readings, and nothing recent.
        Dim Old As Date = Now.AddMonths(-3), Recent As Date = Now.AddDays(-1)
        Sql("INSERT INTO Alerts (NodeID,GroupID,Occurred,AlertSummary,Cleared) VALUES (@p0,0,@p1,'old cleared',1)", NodeID, Old)
        Sql("INSERT INTO Alerts (NodeID,GroupID,Occurred,AlertSummary,Cleared) VALUES (@p0,0,@p1,'recent cleared',1)", NodeID, Recent)
        ' The old open alert must survive the purge, so age alone does not remove an alert that is
        ' not cleared.
        Sql("INSERT INTO Alerts (NodeID,GroupID,Occurred,AlertSummary,Cleared) VALUES (@p0,0,@p1,'old open',0)", NodeID, Old)
        For Each Reading As Date In {Old, Recent}
            Sql("INSERT INTO PerfAvailability (NodeID,Reading,Result) VALUES (@p0,@p1,1)", NodeID, Reading)
            Sql("INSERT INTO PerfMemory (NodeID,Reading,LoadPer) VALUES (@p0,@p1,50)", NodeID, Reading)
        Next
        ' Counts this node's rows in both performance tables newer than @p1. Before the purge, @p1
        ' a year before Old counts all four readings (two tables times two dates); after it, that
        ' count and the one with @p1 a day after Old must both be 2, the Recent readings only.
        Const Readings As String = "SELECT (SELECT COUNT(*) FROM PerfAvailability WHERE NodeID = @p0 AND Reading > @p1) + (SELECT COUNT(*) FROM PerfMemory WHERE NodeID = @p0 AND Reading > @p1)"
        ' Held as Object because the four settings differ in type; they are assigned back in
        ' Finally.
        Dim Kept() As Object = {S.ClearPurgeEnabled, S.PurgeEnabled, S.ClearPurgeInterval, S.PurgeInterval}
        Try
            S.ClearPurgeEnabled = False : S.PurgeEnabled = False
            ' With both purges disabled, the tick must start bwCleanup and, once WaitFor (given a
            ' limit of 60) sees it idle, leave all three alerts and all four readings in place.
            Tick(Main.tmCleanup)
            Assert.True(WaitFor(Function() Not Main.bwCleanup.IsBusy, 60))
            Assert.Equal(3, Count("SELECT COUNT(*) FROM Alerts WHERE NodeID = @p0", NodeID))
            Assert.Equal(4, Count(Readings, NodeID, Old.AddYears(-1)))
            ' Each enabled purge writes one "... have been purged." entry, so enabling both must
            ' add exactly two.
            Dim Logged As Integer = Count("SELECT COUNT(*) FROM SRLog WHERE Message LIKE '% have been purged.'")
            S.ClearPurgeEnabled = True : S.PurgeEnabled = True : S.ClearPurgeInterval = 1 : S.PurgeInterval = 1
            Tick(Main.tmCleanup)
            Assert.True(WaitFor(Function() Not Main.bwCleanup.IsBusy, 60))
            Assert.Equal({"old open", "recent cleared"}, Sql("SELECT AlertSummary FROM Alerts WHERE NodeID = @p0 ORDER BY AlertSummary", NodeID).Rows.Cast(Of DataRow).Select(Function(Row) CStr(Row(0))).ToArray())
            Assert.Equal({2, 2}, {Count(Readings, NodeID, Old.AddYears(-1)), Count(Readings, NodeID, Old.AddDays(1))})
            Assert.Equal(Logged + 2, Count("SELECT COUNT(*) FROM SRLog WHERE Message LIKE '% have been purged.'"))
        Finally
            S.ClearPurgeEnabled = Kept(0) : S.PurgeEnabled = Kept(1) : S.ClearPurgeInterval = Kept(2) : S.PurgeInterval = Kept(3)
        End Try
    End Sub

    <Fact>
    Public Sub LogViewShowsAnEntryWithItsClassAndPurgeEmptiesTheLog()
        Dim Tag As String = Unique("Log")
        SRLog(Tag, 5)
        ' cmdViewLogs shows frmViewLog modally, so OnDialog acts on it from a timer: the new entry
        ' must show with category "Cleanup" and a millisecond time, and the form is closed so the
        ' click can return.
        OnDialog(Of frmViewLog)(Sub() Main.cmdViewLogs.PerformClick(),
            Sub(Form)
                Assert.True(Focus(Form.viewLog, "Message", Tag))
                Assert.Equal("Cleanup", Form.viewLog.GetRowCellValue(Form.viewLog.FocusedRowHandle, "Category"))
                Assert.Matches("^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d\.\d{3}$", CStr(Form.viewLog.GetRowCellValue(Form.viewLog.FocusedRowHandle, "Occurred")))
                Form.Close()
            End Sub)
        ' Counted after the viewer has closed, so the number in the purge message must match it
        ' exactly.
        Dim Entries As Integer = Count("SELECT COUNT(*) FROM SRLog")
        Dialogs.Reset("No")
        Main.cmdPurgeLogs.PerformClick()
        Assert.Equal(Entries, Count("SELECT COUNT(*) FROM SRLog"))
        Dialogs.Reset("Yes")
        Main.cmdPurgeLogs.PerformClick()
        Assert.Contains(Dialogs.Seen, Function(Box) Box.EndsWith(Entries & " record(s) deleted"))
        Assert.Equal(0, Count("SELECT COUNT(*) FROM SRLog"))
    End Sub

    ''' <summary>
    ''' The prefix plus the first eight hex digits of a new GUID, for example "Alert3f2a9c1b".
    ''' </summary>
    Private Shared Function Unique(ByVal Prefix As String) As String
        Return Prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>A ping-only node named Name, saved as discovery saves one, in the group GroupID (a new group of that name when 0).</summary>
    Private Shared Function NewNode(ByVal Name As String, Optional ByVal GroupID As Long = 0) As Long
        ' A GroupID of 0 makes a group named after the node and takes its new ID; the lookup by
        ' name relies on Unique names, since it reads the first row.
        If GroupID = 0 Then
            Sql("INSERT INTO Groups (Name) VALUES (@p0)", Name)
            GroupID = CLng(Sql("SELECT GroupID FROM Groups WHERE Name = @p0", Name).Rows(0)(0))
        End If
        Dim Node As New clsNode With {.GroupID = GroupID, .Node_Host = "localhost", .Node_DisplayName = Name, .Node_Class = 2, .Node_Added = Now, .Node_Updated = Now}
        Node.SetPingableDeviceDefaults()
        ' PutRecord gives only "New", not the ID, so the node is found afterwards by its display
        ' name.
        Assert.Equal("New", Node.PutRecord())
        Return CLng(Sql("SELECT NodeID FROM Nodes WHERE Node_DisplayName = @p0", Name).Rows(0)(0))
    End Function

    ''' <summary>Fires a timer of frmMain as its interval does.</summary>
    Private Shared Sub Tick(ByVal Timer As Timer)
        ' OnTick is not public, so reflection calls it; Tick is raised at once on the test thread,
        ' without waiting for the interval.
        GetType(Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Timer, {EventArgs.Empty})
    End Sub

    ''' <summary>Raises a control's event (OnClick, OnDoubleClick) as the mouse does.</summary>
    Private Shared Sub Raise(ByVal Target As Control, ByVal Handler As String)
        ' The method is looked up on Control, so Handler must name an On... method declared there;
        ' reflection's Invoke still runs a subclass's override.
        GetType(Control).GetMethod(Handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, {EventArgs.Empty})
    End Sub

    Private Shared Function Rows(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal Column As String, ByVal Value As String) As Integer
        ' CStr turns an empty (Nothing) cell into "", which never equals a Unique tag.
        Return Enumerable.Range(0, View.RowCount).Count(Function(Row) CStr(View.GetRowCellValue(Row, Column)) = Value)
    End Function

    ''' <summary>Focuses the first grid row whose column holds Value, as a click on it does.</summary>
    Private Shared Function Focus(ByVal View As DevExpress.XtraGrid.Views.Grid.GridView, ByVal Column As String, ByVal Value As String) As Boolean
        For Row As Integer = 0 To View.RowCount - 1
            ' Only the first matching row is focused; when no row matches, the focus is left as it
            ' was and False is returned.
            If CStr(View.GetRowCellValue(Row, Column)) = Value Then View.FocusedRowHandle = Row : Return True
        Next
        Return False
    End Function

    ''' <summary>Shows a dialog frmMain's menu opens, modeless so no message loop nests, and acts on it as a user would.</summary>
    Private Shared Sub Use(Of T As Form)(ByVal Form As T, ByVal Act As Action(Of T))
        ' DoEvents lets Load and the first painting run before Act touches the controls.
        Form.Show()
        Application.DoEvents()
        Try
            Act(Form)
        Finally
            ' Act may already have closed the form, which disposes a modeless one, so Close runs
            ' only on a form that is still open.
            If Not Form.IsDisposed Then Form.Close()
        End Try
    End Sub

    ''' <summary>Runs Open, which shows a T modally, and acts on the shown T from a timer as a user would; what Act
    ''' throws is thrown here.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal Open As Action, ByVal Act As Action(Of T))
        Dim Failure As Exception = Nothing, Acted As Boolean = False
        ' The timer ticks only while a message loop runs, here the modal loop Open starts. The
        ' handler waits for a visible T and stops itself so Act runs once; on failure it closes
        ' the dialog so that Open can return.
        Using Ticker As New Timer With {.Interval = 100}
            AddHandler Ticker.Tick,
                Sub()
                    Dim Dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(Shown) Shown.Visible)
                    If Dialog Is Nothing Then Return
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
            ' Blocks until the modal dialog closes, so on success Act itself must close it.
            Open()
        End Using
        ' The exception caught inside the dialog's loop is thrown again here, so the test fails
        ' with it.
        If Failure IsNot Nothing Then Throw Failure
        ' False when no T ever became visible, for example when Open returned without showing one.
        Assert.True(Acted)
    End Sub

    Private Shared Function Count(ByVal Text As String, ParamArray Values() As Object) As Integer
        ' Takes the first column of the first row; a query that returns no row throws here.
        Return CInt(Sql(Text, Values).Rows(0)(0))
    End Function

    ''' <summary>Runs SQL on the program's database over the connection string the program builds; Values are @p0, @p1 ...</summary>
    Private Shared Function Sql(ByVal Text As String, ParamArray Values() As Object) As DataTable
        ' Built from the same settings the program connects with: SQL login when Connect_Auth is
        ' set, Windows login otherwise, on a user instance attaching srdb2.mdf from the program
        ' folder's Data directory.
        Dim Login As String = If(S.Connect_Auth, "User ID=" & S.Connect_Username & ";Password=" & S.Connect_Password, "Integrated Security=True")
        Using Adapter As New SqlDataAdapter(Text, "Data Source=" & S.Connect_Server & "\" & S.Connect_Instance & ";AttachDbFilename=" & Global.DaldaNia.My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & Login & ";User Instance=True;Initial Catalog=srdb2;")
            For Index As Integer = 0 To Values.Length - 1
                ' Named by position: Values(0) becomes @p0, Values(1) becomes @p1, and so on.
                Adapter.SelectCommand.Parameters.AddWithValue("@p" & Index, Values(Index))
            Next
            Dim Result As New DataTable
            ' Fill also runs INSERT and UPDATE text through the select command; for those the
            ' table comes back empty.
            Adapter.Fill(Result)
            Return Result
        End Using
    End Function
End Class
