' Reports (definitions, run now, schedules, the reporting worker), the browser's toolbar and menus, and the
' system dialogs (database console, options, mail servers, registration, About), each driven as a user drives it.

Public Class ReportTests

    ''' <summary>
    ''' Exercises reports and the system dialogs through the program's real forms, setting control
    ''' values and raising click and tick handlers by reflection instead of through the screen. Most
    ''' report tests share the default frmMain, so FillReport presses Clear before entering a
    ''' definition, and Unique gives every name a random suffix so rows left by other tests never
    ''' collide. Dialogs records the message boxes shown: tests reset it, act, and look for expected
    ''' text with Seen, while WhenShown queues the steps for a modal form before the click that
    ''' opens it. Results are checked on screen, on disk and through Sql. Changed settings or files
    ''' are restored in Finally blocks, and PngHeader is compared with the first eight bytes of each
    ''' chart file.
    ''' </summary>
    Private Shared ReadOnly PngHeader() As Byte = {137, 80, 78, 71, 13, 10, 26, 10}

    ''' <summary>
    ''' Returns the program's default instance on every call, so all tests act on the same main form
    ''' and whatever state earlier tests left in it.
    ''' </summary>
    Private Shared ReadOnly Property Main As DaldaNia.frmMain
        Get
            Return DaldaNia.My.Forms.frmMain
        End Get
    End Property

    Private Shared ReadOnly Property S As DaldaNia.My.MySettings
        Get
            Return DaldaNia.My.Settings
        End Get
    End Property

    ''' <summary>
    ''' Appends the first 8 hex digits of a new GUID; for example, Unique("Due ") gives "Due "
    ''' followed by eight characters. The names used here contain only letters, digits and spaces.
    ''' </summary>
    Private Shared Function Unique(ByVal Prefix As String) As String
        Return Prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>Runs one statement on the program's database, with @p0, @p1 ... for the values.</summary>
    Private Shared Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        ' Uses the same connection settings as the program: SQL login when Connect_Auth is set,
        ' otherwise integrated security, on a user instance of srdb2.mdf.
        Dim Login As String = If(S.Connect_Auth, "User ID=" & S.Connect_Username & ";Password=" & S.Connect_Password & ";", "Integrated Security=True;")
        Using Con As New SqlConnection("Data Source=" & S.Connect_Server & "\" & S.Connect_Instance & ";AttachDbFilename=" & DaldaNia.My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & Login & "User Instance=True;Initial Catalog=srdb2;")
            Con.Open()
            Using Cmd As New SqlCommand(Text, Con)
                ' Values are bound by position, the first as @p0 and the second as @p1, and one
                ' value may appear several times in the text, as @p2 does for both node dates.
                For i As Integer = 0 To Values.Length - 1
                    Cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                ' Returns the first column of the first row, or Nothing when there is none, so one
                ' SELECT's result can feed straight into another call as a parameter.
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Function Seen(ByVal Text As String) As Boolean
        SyncLock Dialogs.Seen
            ' Checks for a substring of any recorded message, with the list locked while it is
            ' read.
            Return Dialogs.Seen.Any(Function(m) m.Contains(Text))
        End SyncLock
    End Function

    ''' <summary>A group (its name has a space) with one monitored node and three readings today, two of them up.</summary>
    Private Shared Function MonitoredGroup() As String
        Dim Name As String = Unique("Report Group ")
        ' Each later step looks up the ID it needs by the unique name, so no inserted identity has
        ' to be returned.
        Sql("INSERT INTO Groups (Name) VALUES (@p0)", Name)
        Sql("INSERT INTO Nodes (GroupID,Node_DisplayName,Node_Host,Node_Monitored,Node_Added,Node_Updated) VALUES (@p0,@p1,'localhost',1,@p2,@p2)",
            Sql("SELECT GroupID FROM Groups WHERE Name = @p0", Name), Name & " node", Now)
        Dim NodeID As Object = Sql("SELECT NodeID FROM Nodes WHERE Node_DisplayName = @p0", Name & " node")
        ' Results 1, 0, 1 give two up readings out of three, each one second after midnight today,
        ' so a period covering today includes all three.
        For Each Up As Integer In {1, 0, 1}
            Sql("INSERT INTO PerfAvailability (NodeID,Reading,Result,RoundTripTime) VALUES (@p0,@p1,@p2,12)", NodeID, Date.Today.AddSeconds(1), Up)
        Next
        ' The name contains a space, which the run-now test uses to check that image links encode
        ' it as %20.
        Return Name
    End Function

    Private Shared Function NewContact(ByVal Address As String) As String
        ' The contact is saved through the program's own class; the returned Name is the text
        ' lstReportContacts shows for it.
        Dim Contact As New clsContact With {.Name = Unique("Contact "), .EmailAddress = Address}
        Contact.PutRecord()
        Return Contact.Name
    End Function

    ''' <summary>Starts a clean report form, as the Clear button leaves it, and fills the fields a user sets.</summary>
    Private Shared Sub FillReport(ByVal Name As String, ByVal Group As String, ByVal Type As Integer, ByVal Period As Integer, ByVal SaveTo As String, Optional ByVal Contact As String = "")
        Dialogs.Reset()
        With Main
            ' Clear resets the definition fields first, so values from an earlier test or load do
            ' not carry over.
            Click(.cmdReportClear)
            .lstReportName.Text = Name
            .lstReportGroup.Text = Group
            .rgReportType.SelectedIndex = Type
            .rgReportPeriod.SelectedIndex = Period
            ' Save-to and e-mail are checked only when a folder or contact is given, as a user
            ' would set them.
            .chkReportSaveAs.Checked = SaveTo <> ""
            .txtReportSaveTo.Text = SaveTo
            .chkReportEmail.Checked = Contact <> ""
            For i As Integer = 0 To .lstReportContacts.Items.Count - 1
                ' The contact is found by its display text, so an empty Contact matches nothing
                ' and every box stays unchecked.
                If .lstReportContacts.Items(i).ToString() = Contact Then .lstReportContacts.Items(i).CheckState = CheckState.Checked
            Next
        End With
    End Sub

    ''' <summary>Runs Action once the modal form has been shown (after its own Shown handler), as a user would.</summary>
    Private Shared Sub WhenShown(ByVal Dialog As Form, ByVal Action As Action)
        ' The handler removes itself on first use, so a reused default form does not repeat the
        ' action on a later Shown. BeginInvoke defers the action until the Shown handlers have
        ' returned, so the form has loaded before anything is changed or clicked.
        Dim Handler As EventHandler = Nothing
        Handler = Sub()
                      RemoveHandler Dialog.Shown, Handler
                      Dialog.BeginInvoke(New MethodInvoker(Sub() Action()))
                  End Sub
        AddHandler Dialog.Shown, Handler
    End Sub

    ''' <summary>Clicks a button or menu item as a user does, whether or not its window or tab page is on screen.</summary>
    Private Shared Sub Click(ByVal Item As Object)
        ' Looks up the protected OnClick(EventArgs) on the runtime type, so the same call raises
        ' Click for buttons and for menu items.
        Item.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(Item, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub Tick(ByVal Timer As System.Windows.Forms.Timer)
        ' Raises Tick once through the protected OnTick, whatever the timer's Enabled and Interval
        ' are.
        GetType(System.Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Timer, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Function TempFolder() As String
        ' Each call makes a new, uniquely named folder, so a test can assert that it holds exactly
        ' one run folder.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Unique("daldania-reports-"))).FullName
    End Function

    <Fact>
    Public Sub ReportDefinitionIsSavedLoadedUpdatedClearedAndRemoved()
        Dim Group As String = MonitoredGroup()
        Dim Contact As String = NewContact("definition@localhost")
        Dim Name As String = Unique("Definition ")
        ' Type 4, period 10, a folder and a contact make every part of the definition differ from
        ' the cleared state, so the reload shows whether each field was stored.
        FillReport(Name, Group, 4, 10, "/tmp/reports", Contact)
        With Main
            ' Start and end each come from a date editor and a time editor; the checks below join
            ' the date of one with the time of day of the other.
            .dtReportStartDate.DateTime = #3/1/2024# : .dtReportStartTime.Time = #3/1/2024 8:15:00 AM#
            .dtReportEndDate.DateTime = #3/31/2024# : .dtReportEndTime.Time = #3/31/2024 6:45:30 PM#
            .txtReportSubject.Text = "Monthly CPU"
            .txtReportComment.Text = "Don't panic"
            Click(.cmdReportSave)
            Assert.True(Seen("A new record was created"), String.Join(" | ", Dialogs.Seen))
            ' A new save clears the name box and adds the name to its list.
            Assert.Equal("", .lstReportName.Text)
            Assert.Contains(Name, .lstReportName.Properties.Items.Cast(Of Object).Select(Function(i) i.ToString()))

            ' Setting the name text to a saved definition loads it into the form.
            .lstReportName.Text = Name
            ' After the round trip, the folder has gained a trailing backslash and the comment has
            ' lost its apostrophe, so the expected values differ from what was typed.
            Assert.Equal({Group, "4", "10", "/tmp/reports\", "Monthly CPU", "Dont panic"},
                         {.lstReportGroup.Text, .rgReportType.SelectedIndex.ToString(), .rgReportPeriod.SelectedIndex.ToString(), .txtReportSaveTo.Text, .txtReportSubject.Text, .txtReportComment.Text})
            Assert.Equal(#3/1/2024 8:15:00 AM#, .dtReportStartDate.DateTime.Date + .dtReportStartTime.Time.TimeOfDay)
            Assert.Equal(#3/31/2024 6:45:30 PM#, .dtReportEndDate.DateTime.Date + .dtReportEndTime.Time.TimeOfDay)
            Assert.True(.chkReportSaveAs.Checked And .chkReportEmail.Checked)
            Assert.Equal({Contact}, .lstReportContacts.CheckedItems.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())

            Dialogs.Reset()
            .txtReportSubject.Text = "Monthly CPU, revised"
            ' Saving under an existing name updates that row instead of adding a second one, as
            ' the count of 1 confirms.
            Click(.cmdReportSave)
            Assert.True(Seen("An existing record was updated"))
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM Reports WHERE Name = @p0", Name)))
            Assert.Equal("Monthly CPU, revised", Sql("SELECT Subject FROM Reports WHERE Name = @p0", Name))

            .lstReportName.Text = Name
            Click(.cmdReportClear)
            Assert.Equal({"", "0", "0", "False", "", "False", ""},
                         {.lstReportName.Text, .rgReportType.SelectedIndex.ToString(), .rgReportPeriod.SelectedIndex.ToString(), .chkReportSaveAs.Checked.ToString(), .txtReportSaveTo.Text, .chkReportEmail.Checked.ToString(), .txtReportSubject.Text})

            ' Reset with an answer makes the removal prompt receive that answer, so after No the
            ' row must remain.
            Dialogs.Reset("No")
            .lstReportName.Text = Name
            Click(.cmdReportRemove)
            Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM Reports WHERE Name = @p0", Name)))
            Dialogs.Reset("Yes")
            Click(.cmdReportRemove)
            ' After Yes the row is deleted, and the name also leaves the drop-down list.
            Assert.True(Seen("1 record(s) deleted"), String.Join(" | ", Dialogs.Seen))
            Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM Reports WHERE Name = @p0", Name)))
            Assert.DoesNotContain(Name, .lstReportName.Properties.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        End With
    End Sub

    ' A definition loaded after another comes back with its own subject, comment and branding.
    <Fact>
    Public Sub LoadedDefinitionShowsItsOwnSubjectCommentAndBranding()
        Dim Group As String = MonitoredGroup()
        Dim Brand As New clsBranding With {.Name = Unique("Brand "), .HTMLHeader = "BLUE HEADER", .LargeHeadingColor = "0000FF"}
        Brand.PutRecord()
        Dim First As String = Unique("Definition "), Second As String = Unique("Definition ")
        ' The first definition gets a subject and a contact, but the default branding and no
        ' folder.
        FillReport(First, Group, 0, 0, "", NewContact("week@localhost"))
        Main.txtReportSubject.Text = "Node week report"
        Click(Main.cmdReportSave)
        ' The second gets a folder, the brand and a comment, but no subject or contact, so loading
        ' it after the first shows whether the first one's values were left behind.
        FillReport(Second, Group, 0, 0, "/tmp/reports")
        Main.lstReportBranding.Text = Brand.Name
        Main.txtReportComment.Text = "first definition"
        Click(Main.cmdReportSave)
        With Main
            .lstReportName.Text = First
            Assert.Equal({"Default", "Node week report"}, {.lstReportBranding.Text, .txtReportSubject.Text})
            .lstReportName.Text = Second
            Assert.Equal({Brand.Name, "", "first definition"}, {.lstReportBranding.Text, .txtReportSubject.Text, .txtReportComment.Text})
            Assert.Empty(.lstReportContacts.CheckedItems)
            ' Saving the loaded second definition again must write back what was loaded; the
            ' queries below check its brand ID, an empty contact list and its comment.
            Click(.cmdReportSave)
        End With
        Assert.Equal(Sql("SELECT BrandingID FROM Brandings WHERE Name = @p0", Brand.Name), Sql("SELECT BrandingID FROM Reports WHERE Name = @p0", Second))
        Assert.Equal("", Sql("SELECT EmailContacts FROM Reports WHERE Name = @p0", Second))
        Assert.Equal("first definition", Sql("SELECT Comment FROM Reports WHERE Name = @p0", Second))
    End Sub

    <Fact>
    Public Sub SaveAndRunRefuseAnIncompleteDefinition()
        Dim Group As String = MonitoredGroup()
        ' No name, a <None> group and a checked save-to box with no folder should each be reported
        ' on save.
        FillReport("", "<None>", 0, 0, "")
        Main.chkReportSaveAs.Checked = True
        Click(Main.cmdReportSave)
        ' All three messages come from one click, so validation reports every missing field at
        ' once.
        Assert.True(Seen("Report Name") And Seen("No Target") And Seen("Folder Path"), String.Join(" | ", Dialogs.Seen))

        Dim Name As String = Unique("Node report ")
        ' Type 1 with a group target, plus e-mail with no contact chosen, should fail Run Now on
        ' both counts.
        FillReport(Name, Group, 1, 0, "")
        Main.chkReportEmail.Checked = True
        Click(Main.cmdReportRunNow)
        Assert.True(Seen("requires a node target") And Seen("Email Contacts"), String.Join(" | ", Dialogs.Seen))
        Click(Main.cmdReportSave)
        ' Saving the same incomplete definition must not insert a row.
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM Reports WHERE Name = @p0", Name)))
    End Sub

    <Fact>
    Public Sub RunNowWritesThePageWithTheChartsItNamesAndMailsIt()
        Dim Group As String = MonitoredGroup()
        Dim Address As String = Unique("runnow") & "@localhost"
        Dim Contact As String = NewContact(Address)
        Dim Folder As String = TempFolder()
        Dim Name As String = Unique("Availability ")
        ' Type 7 with period 0 produces a page with availability and round-trip charts covering
        ' today, as the checks below show.
        FillReport(Name, Group, 7, 0, Folder, Contact)
        Main.txtReportComment.Text = "Checked by the night shift"
        Click(Main.cmdReportRunNow)
        Assert.Empty(Dialogs.Seen)
        ' A successful run shows no message and switches the main form to the browser tab.
        Assert.Same(Main.tabBrowser, Main.tabCtrlMain.SelectedTabPage)

        Dim Run As String = Assert.Single(Directory.GetDirectories(Folder))
        ' Each run makes one subfolder named after the report and today's date as yyyyMMdd.
        Assert.StartsWith(Name & " " & Format(Now, "yyyyMMdd"), Path.GetFileName(Run))
        Dim Html As String = File.ReadAllText(Path.Combine(Run, "index.htm"))
        Assert.Contains("Checked by the night shift", Html)
        ' Period 0 is printed as all of today, from midnight to 23:59:59.
        Assert.Contains(Format(Date.Today, "yyyy-MM-dd 00:00:00") & " - " & Format(Date.Today, "yyyy-MM-dd 23:59:59"), Html)
        For Each Chart As String In {"_Availability.png", "_Roundtrip.png"}
            ' Image links use the chart file name with the group's space written as %20, and each
            ' chart file must start with the bytes in PngHeader.
            Assert.Contains("<img src=" & Group.Replace(" ", "%20") & Chart & ">", Html)
            Assert.Equal(PngHeader, File.ReadAllBytes(Path.Combine(Run, Group & Chart)).Take(8).ToArray())
        Next

        ' The run queues one mail per contact, found here by the contact's unique address; its
        ' subject is a fixed prefix followed by the report name.
        Assert.Equal("Dordalin Rex Report - " & Name, Sql("SELECT Subject FROM PostBox WHERE ToAddress = @p0", Address))
        ' The queued body is the page text with every single quote removed.
        Assert.Equal(Html.Replace("'", ""), Sql("SELECT Body FROM PostBox WHERE ToAddress = @p0", Address))
        Dim Attached() As String = CStr(Sql("SELECT AttachmentList FROM PostBox WHERE ToAddress = @p0", Address)).Split("|"c)
        ' Attachments are full paths joined with a pipe. Backslashes become slashes first because
        ' Path.GetFileName on non-Windows systems splits only on the slash; the page comes first,
        ' then the two charts.
        Assert.Equal({"index.htm", Group & "_Availability.png", Group & "_Roundtrip.png"}, Attached.Select(Function(a) Path.GetFileName(a.Replace("\", "/"))).ToArray())
        Assert.All(Attached, Sub(a) Assert.True(File.Exists(a), a))
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub ScheduleIsSavedShownInTheTreeAndDeleted()
        Dim Group As String = MonitoredGroup()
        FillReport(Unique("Unsaved "), Group, 0, 0, "")
        ' Scheduling a definition that has not been saved is refused with a message.
        Click(Main.cmdReportSchedule)
        Assert.True(Seen("needs to be saved before it can be scheduled"), String.Join(" | ", Dialogs.Seen))

        Dim Name As String = Unique("Scheduled ")
        FillReport(Name, Group, 7, 1, "")
        Click(Main.cmdReportSave)
        Main.lstReportName.Text = Name
        ' The steps are queued on the default frmSchedule instance, so they run when the Schedule
        ' click opens that dialog.
        Dim Dialog As DaldaNia.frmSchedule = DaldaNia.My.Forms.frmSchedule
        WhenShown(Dialog, Sub()
                              ' Chooses the second frequency option, Wednesday as the named day
                              ' and 07:30 as the run time.
                              Dialog.rgFrequency.SelectedIndex = 1
                              Dialog.lstNamedDay.Text = "Wednesday"
                              Dialog.dtRunTime.Time = Date.Today.AddHours(7).AddMinutes(30)
                              Click(Dialog.cmdAccept)
                          End Sub)
        Dialogs.Reset()
        ' The click returns only after the queued Accept closes the modal dialog, so the save
        ' message and the row exist when the checks run.
        Click(Main.cmdReportSchedule)
        Assert.True(Seen("A new record was created"), String.Join(" | ", Dialogs.Seen))
        Dim ReportID As Object = Sql("SELECT ReportID FROM Reports WHERE Name = @p0", Name)
        ' This choice is stored as code 43; the reporting-worker test builds its weekday codes on
        ' the same scale.
        Assert.Equal(43, CInt(Sql("SELECT ScheduleCode FROM ReportsSchedule WHERE ReportID = @p0 AND RunTime = '07:30'", ReportID)))

        ' The tree's first root holds the day nodes, and its third child is Wednesday, with each
        ' scheduled report beneath it showing its run time.
        Dim Wednesday As TreeNode = Main.tlSchedule.Nodes(0).Nodes(2)
        Assert.Equal("Wednesday", CType(Wednesday, TreeListNode).GetValue("Schedule"))
        Dim Entry As TreeListNode = Wednesday.Nodes.Cast(Of TreeListNode).Single(Function(n) Equals(n.GetValue("Report"), Name))
        Assert.Equal("07:30", Entry.GetValue("Schedule"))

        Dialogs.Reset()
        ' Delete acts on the focused tree node, so the entry is focused first.
        Main.tlSchedule.FocusedNode = Entry
        Click(Main.cmdSRDelete)
        Assert.True(Seen("1 record(s) deleted"), String.Join(" | ", Dialogs.Seen))
        Assert.Equal(0, CInt(Sql("SELECT COUNT(*) FROM ReportsSchedule WHERE ReportID = @p0", ReportID)))
        Assert.DoesNotContain(Main.tlSchedule.Nodes(0).Nodes(2).Nodes.Cast(Of TreeListNode), Function(n) Equals(n.GetValue("Report"), Name))
    End Sub

    <Fact>
    Public Sub ReportingWorkerRunsOnlyTheReportDueThisMinute()
        ' Waits until fewer than 45 seconds of the minute have passed, so the minute captured
        ' below is still current when the worker checks the schedules.
        Dialogs.WaitFor(Function() Now.Second < 45, 30)
        Dim Group As String = MonitoredGroup()
        Dim Folder As String = TempFolder()
        Dim Due As String = Unique("Due ")
        Dim OtherDay As String = Unique("Other day ")
        For Each Name As String In {Due, OtherDay}
            ' Reports are written directly through clsReport: SaveAs -1 is True as a VB integer,
            ' and SaveTo ends with a backslash, as the form stores it.
            Dim Report As New clsReport With {.Name = Name, .GroupID = CLng(Sql("SELECT GroupID FROM Groups WHERE Name = @p0", Group)), .Type = 7, .Period = 0, .SaveAs = -1, .SaveTo = Folder & "\"}
            ' PutRecord returns New for an insert, which shows that neither name existed before.
            Assert.Equal("New", Report.PutRecord())
        Next
        ' Both schedules use the current minute in the HH:mm form of RunTime, so only the schedule
        ' code decides which report runs.
        Dim Minute As String = Format(Now, "HH:mm")
        Sql("INSERT INTO ReportsSchedule (ReportID,RunTime,ScheduleCode) VALUES (@p0,@p1,0)", Sql("SELECT ReportID FROM Reports WHERE Name = @p0", Due), Minute)
        ' Maps DayOfWeek (Sunday is 0) to Monday-first offsets from 41: Monday gives 41, Wednesday
        ' 43 as in the schedule test, and Sunday 47. Using tomorrow's code keeps this report out
        ' of today's run.
        Dim Tomorrow As Integer = 41 + (CInt(Date.Today.AddDays(1).DayOfWeek) + 6) Mod 7
        Sql("INSERT INTO ReportsSchedule (ReportID,RunTime,ScheduleCode) VALUES (@p0,@p1,@p2)", Sql("SELECT ReportID FROM Reports WHERE Name = @p0", OtherDay), Minute, Tomorrow)

        Tick(Main.tmReporting)
        ' The tick starts the reporting worker in the background; the test polls until it is idle
        ' or the limit passes.
        Assert.True(Dialogs.WaitFor(Function() Not Main.bwReporting.IsBusy, 120), "the reporting worker did not finish")

        ' A single run folder, named after the due report, shows that the other-day report did not
        ' run.
        Dim Run As String = Assert.Single(Directory.GetDirectories(Folder))
        Assert.StartsWith(Due & " ", Path.GetFileName(Run))
        Assert.Contains("_Availability.png", File.ReadAllText(Path.Combine(Run, "index.htm")))
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM SRLog WHERE Message = @p0", "Processing of report " & Due & " finished.")))
        Sql("DELETE FROM Reports WHERE Name IN (@p0,@p1)", Due, OtherDay)
        Directory.Delete(Folder, True)
    End Sub

    ' Mono's WebBrowser has no engine here (it loads no page, and its save and print throw
    ' NotImplementedException), so this tests what the handlers do: queue the page by mail, and never fail.
    <Fact>
    Public Sub BrowserToolbarAndMenuQueueThePageByMailAndNeverFail()
        Dim Address As String = Unique("browser") & "@localhost"
        Dim Recipients As DaldaNia.frmRecipients = DaldaNia.My.Forms.frmRecipients
        Dialogs.Reset()
        ' Go with an empty address must do nothing that shows a message.
        Main.txtURL.Text = ""
        Click(Main.cmdBrowserGo)
        Main.txtURL.Text = "file:///" & Path.GetTempPath().TrimStart("/"c) & "page.htm"
        For Each Button As String In {"cmdBrowserGo", "cmdBrowserBack", "cmdBrowserForward", "cmdBrowserSave", "cmdBrowserPrint"}
            ' Controls.Find searches child controls recursively by name, and Single requires
            ' exactly one match.
            Click(Main.Controls.Find(Button, True).Single())
        Next
        Click(Main.cmdBrowserCMBack)
        Click(Main.cmdBrowserCMForward)
        ' None of these toolbar or menu actions may show a message box.
        Assert.Empty(Dialogs.Seen)

        WhenShown(Recipients, Sub()
                                  Recipients.txtManual.Text = Address
                                  ' The comment has two lines and an apostrophe, so the stored
                                  ' body shows how both are handled.
                                  Recipients.txtComment.Text = "Today's page" & vbCrLf & "as shown"
                                  Click(Recipients.cmdAccept)
                              End Sub)
        Click(Main.cmdBrowserEmail)
        Assert.True(Seen("Message has been submitted for " & Address), String.Join(" | ", Dialogs.Seen))
        Assert.Equal("Dordalin Rex Output", Sql("SELECT Subject FROM PostBox WHERE ToAddress = @p0", Address))
        ' The body is the comment with line breaks as <BR> and a rule before the page, with single
        ' quotes removed from both comment and page.
        Assert.Equal("Todays page<BR>as shown<BR><HR><BR>" & Main.wbMain.DocumentText.Replace("'", ""), Sql("SELECT Body FROM PostBox WHERE ToAddress = @p0", Address))

        ' Cancelling the dialog from the context menu must queue nothing, so the count stays at
        ' one.
        WhenShown(Recipients, Sub() Click(Recipients.cmdCancel))
        Click(Main.cmdBrowserCMEmail)
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM PostBox WHERE ToAddress = @p0", Address)))
    End Sub

    <Fact>
    Public Sub DatabaseConsoleRunsASelectAndAnUpdateTypedByAUser()
        Dim Contact As String = NewContact("console@localhost")
        ' A new form instance rather than the default one, disposed in Finally.
        Dim f As New frmDatabaseConsole
        Try
            Dialogs.Reset()
            f.Show()
            Application.DoEvents()
            ' Execute with no text shows a prompt instead of running anything.
            Click(f.cmdExecute)
            Assert.True(Seen("You have not entered a command."))

            ' The unique contact name can be placed straight in the SQL text because it contains
            ' no quote characters.
            f.txtCommand.Text = "select TOP 1 ContactID, Name, EmailAddress FROM Contacts WHERE Name = '" & Contact & "'"
            Click(f.cmdExecute)
            Dim Table As DataTable = CType(f.gcResults.DataSource, DataTable)
            Assert.Equal({Contact, "console@localhost"}, {Table.Rows(0)("Name"), Table.Rows(0)("EmailAddress")})
            ' The key column keeps its integer type in the result table, and the grid shows
            ' exactly one row.
            Assert.Equal(GetType(Integer), Table.Columns("ContactID").DataType)
            Assert.Equal(1, f.gcResults.Rows.Count)

            f.txtCommand.Text = "UPDATE Contacts SET EmailAddress = 'moved@localhost' WHERE Name = '" & Contact & "'"
            Click(f.cmdExecute)
            ' A statement that returns no rows reports the affected count and clears the grid's
            ' data source.
            Assert.True(Seen("1 record(s) affected"), String.Join(" | ", Dialogs.Seen))
            Assert.Null(f.gcResults.DataSource)
            Assert.Equal("moved@localhost", Sql("SELECT EmailAddress FROM Contacts WHERE Name = @p0", Contact))

            Dialogs.Reset()
            f.txtCommand.Text = "SELECT * FROM NoSuchTable"
            Click(f.cmdExecute)
            ' A failing statement shows the database error, which names the missing table.
            Assert.True(Seen("NoSuchTable"), String.Join(" | ", Dialogs.Seen))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub SystemOptionsSavesAndShowsItAgain()
        ' Settings are shared by the whole program, so the originals are kept here and restored in
        ' Finally.
        Dim Kept() As Object = {S.Startup_Minimize, S.AdminEmail_Enabled, S.AdminEmail_Address, S.AtAGlance_Grab_Size, S.HTMLImageFormat}
        Try
            Dim f As New frmSystemOptions
            Dialogs.Reset()
            f.Show()
            Application.DoEvents()
            f.chkMinimizeOnStartup.Checked = Not CBool(Kept(0))
            f.chkAdministrativeEmails.Checked = True
            ' The test expects an address of only two single quotes to count as blank, and the
            ' rejected accept to leave the settings unchanged.
            f.txtAdministrativeEmailAddress.Text = "''"
            Click(f.cmdAccept)
            Assert.True(Seen("cannot be blank"))
            Assert.Equal(Kept(0), S.Startup_Minimize)
            f.txtAdministrativeEmailAddress.Text = "admin@localhost"
            ' The track bar is set to 150, but the saved grab size is expected to be 120.
            f.tbGrab.Value = 150
            f.rgImageFormat.SelectedIndex = 1
            Click(f.cmdAccept)
            ' A valid accept hides the form.
            Assert.False(f.Visible)
            Assert.Equal({Not CBool(Kept(0)), True}, {S.Startup_Minimize, S.AdminEmail_Enabled})
            Assert.Equal({"admin@localhost", "120", "1"}, {S.AdminEmail_Address, S.AtAGlance_Grab_Size.ToString(), S.HTMLImageFormat.ToString()})
            f.Dispose()

            f = New frmSystemOptions
            f.Show()
            Application.DoEvents()
            ' The reopened form loads the saved values, and its grab label shows the stored
            ' minutes.
            Assert.Equal({"admin@localhost", "120", "1", "Grab (120 minutes):"}, {f.txtAdministrativeEmailAddress.Text, f.tbGrab.Value.ToString(), f.rgImageFormat.SelectedIndex.ToString(), f.labGrab.Text})
            Assert.Equal(S.Startup_Minimize, f.chkMinimizeOnStartup.Checked)
            f.Dispose()
        Finally
            S.Startup_Minimize = Kept(0) : S.AdminEmail_Enabled = Kept(1) : S.AdminEmail_Address = Kept(2) : S.AtAGlance_Grab_Size = Kept(3) : S.HTMLImageFormat = Kept(4)
        End Try
    End Sub

    <Fact>
    Public Sub PingAndChartingOptionsSaveAndShowItAgain()
        Dim Kept() As Object = {S.Ping_PingTimeout, S.Ping_SecondKnockEnabled, S.Ping_SecondKnockTimeout, S.Chart_3D, S.ChartWidth, S.ChartHeight, S.ChartMarkerDefault, S.ChartMarkerFrequency, S.ChartMarkerUnit}
        Try
            Dim Ping As New frmPingOptions
            Ping.Show()
            Application.DoEvents()
            Ping.txtPingTimeout.Value = 750
            Ping.chkSecondKnock.Checked = Not CBool(Kept(1))
            Ping.txtSecondKnockTimeout.Value = 1500
            Click(Ping.cmdAccept)
            Assert.Equal({"750", (Not CBool(Kept(1))).ToString(), "1500"}, {S.Ping_PingTimeout.ToString(), S.Ping_SecondKnockEnabled.ToString(), S.Ping_SecondKnockTimeout.ToString()})
            Ping.Dispose()
            Ping = New frmPingOptions
            Ping.Show()
            Application.DoEvents()
            ' Reopened, the editors show the saved timeouts as text.
            Assert.Equal({"750", "1500"}, {Ping.txtPingTimeout.Text, Ping.txtSecondKnockTimeout.Text})
            Assert.Equal(S.Ping_SecondKnockEnabled, Ping.chkSecondKnock.Checked)
            Ping.Dispose()

            Dim Charting As New frmChartingOptions
            Charting.Show()
            Application.DoEvents()
            Charting.rgChart3D.SelectedIndex = 1
            Charting.seChartWidth.Value = 640
            Charting.seChartHeight.Value = 360
            ' Turning defaults off enables the marker frequency editor, which is checked before
            ' its value is set.
            Charting.chkUseDefaults.Checked = False
            Assert.True(Charting.seMarkerFrequency.Enabled)
            Charting.seMarkerFrequency.Value = 5
            Charting.lstMarkerUnits.Text = "Hour"
            Click(Charting.cmdAccept)
            Assert.Equal({"1", "640", "360", "False", "5", "Hour"}, {S.Chart_3D.ToString(), S.ChartWidth.ToString(), S.ChartHeight.ToString(), S.ChartMarkerDefault.ToString(), S.ChartMarkerFrequency.ToString(), S.ChartMarkerUnit})
            Charting.Dispose()
            Charting = New frmChartingOptions
            Charting.Show()
            Application.DoEvents()
            ' After reopening, the unit list is enabled because defaults stay off.
            Assert.Equal({"1", "640", "360", "False", "5", "Hour", "True"}, {Charting.rgChart3D.SelectedIndex.ToString(), Charting.seChartWidth.Value.ToString(), Charting.seChartHeight.Value.ToString(), Charting.chkUseDefaults.Checked.ToString(), Charting.seMarkerFrequency.Value.ToString(), Charting.lstMarkerUnits.Text, Charting.lstMarkerUnits.Enabled.ToString()})
            Charting.Dispose()
        Finally
            S.Ping_PingTimeout = Kept(0) : S.Ping_SecondKnockEnabled = Kept(1) : S.Ping_SecondKnockTimeout = Kept(2)
            S.Chart_3D = Kept(3) : S.ChartWidth = Kept(4) : S.ChartHeight = Kept(5) : S.ChartMarkerDefault = Kept(6) : S.ChartMarkerFrequency = Kept(7) : S.ChartMarkerUnit = Kept(8)
        End Try
    End Sub

    <Fact>
    Public Sub RolePatternEditorSavesShowsAndRemovesARole()
        ' The editor works on roles.pat in the program's Resources folder; its lines are kept here
        ' and written back in Finally.
        Dim RolesFile As String = Path.Combine(DaldaNia.My.Application.Info.DirectoryPath, "Resources", "roles.pat")
        Dim Before() As String = File.ReadAllLines(RolesFile)
        Dim Role As String = Unique("Test Role ")
        Dim f As New frmRolePatternEditor
        Try
            Dialogs.Reset()
            f.Show()
            Application.DoEvents()
            ' Saving with both fields empty reports both missing fields and leaves the file as it
            ' was.
            Click(f.cmdSave)
            Assert.True(Seen("Role Description") And Seen("Service Pattern"))
            Assert.Equal(Before, File.ReadAllLines(RolesFile))

            f.lstDescription.Text = Role
            f.txtServicePattern.Text = "Test,Service"
            Click(f.cmdSave)
            ' The pattern is saved with its comma removed, as one new line of pattern, comma and
            ' description at the end of the file.
            Assert.Equal(Before.Concat({"TestService," & Role}), File.ReadAllLines(RolesFile))
            Assert.Equal("", f.lstDescription.Text)
            f.Dispose()

            f = New frmRolePatternEditor
            f.Show()
            Application.DoEvents()
            ' Selecting the role in a fresh form loads its saved pattern.
            f.lstDescription.Text = Role
            Assert.Equal("TestService", f.txtServicePattern.Text)
            Dialogs.Reset("Yes")
            ' Removing with a Yes answer takes the line out again and drops the role from the
            ' list.
            Click(f.cmdRemove)
            Assert.Equal(Before, File.ReadAllLines(RolesFile))
            Assert.DoesNotContain(Role, f.lstDescription.Properties.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        Finally
            f.Dispose()
            File.WriteAllLines(RolesFile, Before)
        End Try
    End Sub

    <Fact>
    Public Sub MailServersSavesShowsAgainAndSendsATestMail()
        ' Uses the same stub port and maildir as the mail tests, with the same fallbacks.
        Dim Port As String = If(Environment.GetEnvironmentVariable("DALDANIA_SMTP_PORT"), "2525")
        Dim MailDir As String = If(Environment.GetEnvironmentVariable("DALDANIA_MAILDIR"), "/tmp/daldania-mail")
        Dim f As New frmMailServers
        Dialogs.Reset()
        f.Show()
        Application.DoEvents()
        ' Clearing secondary and tertiary leaves them empty, so the reload later shows no
        ' secondary server and port 25.
        Click(f.cmdClearSecondary)
        Click(f.cmdClearTertiary)
        f.txtPrimaryServer.Text = "127.0.0.1"
        f.txtPrimaryPort.Text = Port
        f.txtPrimaryFromAddress.Text = ""
        ' Accept without a from address is refused with a message about the primary server.
        Click(f.cmdAcceptPri)
        Assert.True(Seen("Primary Server details"))
        f.txtPrimaryFromAddress.Text = "options@daldania.test"
        f.chkPrimaryAuth.Checked = True
        f.txtPrimaryUsername.Text = "mailer"
        ' The password contains an apostrophe and is expected back unchanged after the reload.
        f.txtPrimaryPassword.Text = "it's secret"
        Click(f.cmdAcceptPri)
        Assert.False(f.Visible)
        f.Dispose()

        f = New frmMailServers
        f.Show()
        Application.DoEvents()
        Try
            Assert.Equal({"127.0.0.1", Port, "options@daldania.test", "True", "mailer", "it's secret", "", "25"},
                         {f.txtPrimaryServer.Text, f.txtPrimaryPort.Text, f.txtPrimaryFromAddress.Text, f.chkPrimaryAuth.Checked.ToString(), f.txtPrimaryUsername.Text, f.txtPrimaryPassword.Text, f.txtSecondaryServer.Text, f.txtSecondaryPort.Text})
            ' The user name box is enabled because authentication was loaded as checked.
            Assert.True(f.txtPrimaryUsername.Enabled)

            Dim Subject As String = Unique("Test send ")
            ' Authentication is turned off on the form only, without saving, before the test send.
            f.chkPrimaryAuth.Checked = False
            f.txtToPrimary.Text = "tester@localhost"
            f.txtSubjectPrimary.Text = Subject
            Click(f.cmdSendPrimary)
            Assert.True(Seen("Test message has been sent to tester@localhost"), String.Join(" | ", Dialogs.Seen))
            ' The stored message is found by its unique subject; Single fails if none or several
            ' match.
            Dim Mail As String = Directory.GetFiles(Path.Combine(MailDir, "new")).Select(Function(m) File.ReadAllText(m)).Single(Function(m) m.Contains(Subject))
            Assert.Contains("X-MailFrom: options@daldania.test", Mail)
            Assert.Contains("X-RcptTo: tester@localhost", Mail)
            Assert.Contains("This is a test email from Dordalin Rex", Mail)

            ' With the database out of reach, Accept reports it once and keeps the form and its entries.
            Dim Server As String = S.Connect_Server
            ' Changing Connect_Server takes the database out of reach for this accept; Finally
            ' puts the original back at once.
            S.Connect_Server = "127.0.0.2"
            Try
                Dialogs.Reset()
                Click(f.cmdAcceptPri)
            Finally
                S.Connect_Server = Server
            End Try
            Assert.True(f.Visible)
            Assert.Single(Dialogs.Seen)
        Finally
            f.Dispose()
            ' The saved rows still require authentication from the earlier accept, so this clears
            ' it for later tests that send through these servers.
            Sql("UPDATE MailServers SET RequireAuthentication = 0")
        End Try
    End Sub

    <Fact>
    Public Sub ProductLicenseRefusesAWrongCode()
        ' ProductCode and the count of stored product codes are kept to show that a rejected code
        ' changes neither.
        Dim Kept As String = ProductCode
        Dim Stored As Object = Sql("SELECT COUNT(*) FROM Sequence WHERE PCode <> ''")
        Dim f As New frmProductLicense
        Try
            Dialogs.Reset()
            f.Show()
            Application.DoEvents()
            ' Both controls start enabled, so a code can be typed and accepted.
            Assert.True(f.txtProductCode.Enabled And f.cmdAccept.Enabled)
            Click(f.cmdAccept)
            Assert.True(Seen("You have not entered a product code."))
            ' A code that only looks well formed must be rejected, with no thanks message and the
            ' form left open.
            f.txtProductCode.Text = "ABCDE-12345-FGHIJ-67890"
            Click(f.cmdAccept)
            Assert.True(Seen("You have entered an invalid product code."), String.Join(" | ", Dialogs.Seen))
            Assert.False(Seen("Thank you"))
            Assert.True(f.Visible)
            Assert.Equal(Kept, ProductCode)
            Assert.Equal(Stored, Sql("SELECT COUNT(*) FROM Sequence WHERE PCode <> ''"))
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersion()
        Dim f As New frmAbout
        Try
            f.Show()
            Application.DoEvents()
            ' The label must begin with the program title and the assembly version followed by
            ' CRLF, and end with the machine name in upper case.
            Assert.StartsWith("Dordalin Rex v" & GetType(frmAbout).Assembly.GetName().Version.ToString() & vbCrLf, f.labInfo.Text)
            Assert.EndsWith("Host: " & Environment.MachineName.ToUpper(), f.labInfo.Text)
        Finally
            f.Dispose()
        End Try
    End Sub

End Class
