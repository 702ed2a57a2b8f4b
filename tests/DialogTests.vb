' The four dialogs frmMain opens, each driven through its own buttons.

Public Class DialogTests

    ''' <summary>
    ''' My.Settings is this same MySettings.Default, so the dialogs and the tests read and write one
    ''' object.
    ''' </summary>
    Private Shared ReadOnly Property S As Global.DaldaNia.My.MySettings
        Get
            Return Global.DaldaNia.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' Clears the recorded message boxes, shows the form modeless and lets its Load run before the
    ''' test sets any control.
    ''' </summary>
    Private Shared Sub Open(ByVal f As Form)
        Dialogs.Reset()
        f.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs one statement on the program's database, with @p0, @p1 ... for the values.</summary>
    Private Shared Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        ' The folder of the program's assembly, found through clsBranding, so the path reaches the
        ' same Data\srdb2.mdf the program attaches.
        Dim Folder As String = IO.Path.GetDirectoryName(GetType(clsBranding).Assembly.Location)
        Dim Login As String = If(S.Connect_Auth, "User ID=" & S.Connect_Username & ";Password=" & S.Connect_Password & ";", "Integrated Security=True;")
        Using Con As New SqlConnection("Data Source=" & S.Connect_Server & "\" & S.Connect_Instance & ";AttachDbFilename=" & Folder & "\Data\srdb2.mdf;" & Login & "User Instance=True;Initial Catalog=srdb2;")
            Con.Open()
            Using Cmd As New SqlCommand(Text, Con)
                For i As Integer = 0 To Values.Length - 1
                    Cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                ' Returns the first column of the first row, or Nothing when there is none, as for
                ' an INSERT.
                Return Cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    <Fact>
    Public Sub DatabaseConnectionSavesItsFieldsAndRefusesAnEmptyServer()
        ' Every setting the dialog can change is kept and restored in Finally; Startup_Connect is
        ' also switched off for the test's duration.
        Dim Kept() As Object = {S.Connect_Server, S.Connect_Instance, S.Connect_Auth, S.Connect_Username, S.Connect_Password, S.Startup_Connect}
        Dim f As New frmDatabaseConnection
        Try
            S.Startup_Connect = False
            Open(f)
            Assert.Equal(S.Connect_Server, f.txtServer.Text)
            ' An empty server must be refused with a message naming "Server", leaving
            ' Connect_Server as it was.
            f.txtServer.Text = ""
            f.cmdAccept.PerformClick()
            Assert.Contains(Dialogs.Seen, Function(m) m.Contains("Server"))
            Assert.Equal(CStr(Kept(0)), S.Connect_Server)
            f.txtServer.Text = "dbhost"
            f.txtInstance.Text = "OTHER"
            ' Index 1 must store Connect_Auth as True, along with the server, instance, user name
            ' and password typed in.
            f.rgAuthentication.SelectedIndex = 1
            f.txtUsername.Text = "someone"
            f.txtPassword.Text = "secret"
            f.cmdAccept.PerformClick()
            Assert.Equal({"dbhost", "OTHER", "someone", "secret"}, {S.Connect_Server, S.Connect_Instance, S.Connect_Username, S.Connect_Password})
            Assert.True(S.Connect_Auth)
        Finally
            S.Connect_Server = Kept(0) : S.Connect_Instance = Kept(1) : S.Connect_Auth = Kept(2)
            S.Connect_Username = Kept(3) : S.Connect_Password = Kept(4) : S.Startup_Connect = Kept(5)
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub MonitoringOptionsSavesAndShowsItAgain()
        Dim Kept() As Object = {S.EventLogSecurity, S.EventLogMirroring, S.ClearPurgeInterval, S.AudibleMale}
        Try
            Dim f As New frmMonitoringOptions
            Open(f)
            ' Flipping the current value lets the check prove the save took effect, whatever the
            ' setting held before.
            f.chkEventLogSecurity.Checked = Not S.EventLogSecurity
            f.txtEventLogMirroring.Value = 12
            f.txtClearPurgeInterval.Value = 5
            f.rgVoice.SelectedIndex = 1
            f.cmdAccept.PerformClick()
            Assert.Equal(Not CBool(Kept(0)), S.EventLogSecurity)
            Assert.Equal({12, 5}, {S.EventLogMirroring, S.ClearPurgeInterval})
            Assert.True(S.AudibleMale)
            f.Dispose()
            ' A new form, not the disposed one, must load the saved values back into its controls.
            f = New frmMonitoringOptions
            Open(f)
            Assert.Equal(S.EventLogSecurity, f.chkEventLogSecurity.Checked)
            Assert.Equal(12, CInt(f.txtEventLogMirroring.Value))
            Assert.Equal(1, f.rgVoice.SelectedIndex)
            f.Dispose()
        Finally
            S.EventLogSecurity = Kept(0) : S.EventLogMirroring = Kept(1) : S.ClearPurgeInterval = Kept(2) : S.AudibleMale = Kept(3)
        End Try
    End Sub

    <Fact>
    Public Sub BrandingOptionsAddsABrandingThatGetRecordByNameReads()
        Dim f As New frmBrandingOptions
        Try
            Open(f)
            ' The name is fixed, so a later run updates the same row; the "record was" check
            ' accepts both the created and the updated message.
            f.lstName.Text = "Dialog Test Branding"
            f.txtHTMLHeader.Text = "<b>Head</b>"
            f.rgLogoAlign.SelectedIndex = 1
            ' The "#" must be dropped when the color is saved, while a color given without one is
            ' stored unchanged; align index 1 must save LogoAlignLeft as False.
            f.txtBackgroundColor.Text = "#102030"
            f.txtTableHeadingTextColor.Text = "A0B0C0"
            f.cmdSave.PerformClick()
            Assert.Contains(Dialogs.Seen, Function(m) m.Contains("record was"))
            Dim b As New clsBranding
            Assert.Equal("Success", b.GetRecordByName("Dialog Test Branding"))
            Assert.Equal({"<b>Head</b>", "102030", "A0B0C0"}, {b.HTMLHeader, b.BackgroundColor, b.TableHeadingTextColor})
            Assert.False(b.LogoAlignLeft)
        Finally
            f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AlertProfileRuleQueuesTheContactsMailWhenAnAlertIsRaised()
        Dim Contact As New clsContact With {.Name = "Dialog Test Contact", .EmailAddress = "dialogtest@localhost"}
        Contact.PutRecord()
        ' Default instances from My.Forms, so the timer fills the same rule dialog the add button
        ' shows.
        Dim f As frmAlertProfiles = Global.DaldaNia.My.MyProject.Forms.frmAlertProfiles
        Dim Rule As frmAlertProfileRule = Global.DaldaNia.My.MyProject.Forms.frmAlertProfileRule
        ' Now.Ticks keeps the profile, group and node names distinct from run to run.
        Dim Tag As String = "Dialog test " & Now.Ticks
        Open(f)
        f.lstName.Text = Tag
        ' $SUMMARY and $CONTACTNAME are expanded: with the summary Tag and this contact, the
        ' queued subject becomes Tag & " for Dialog Test Contact".
        f.txtEmailSubject.Text = "$SUMMARY for $CONTACTNAME"
        ' The rule dialog is modal, so a timer fills it in and accepts it once it is open.
        Dim Filler As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Filler.Tick, Sub()
                                    If Not Rule.Visible Then Return
                                    Filler.Stop()
                                    Rule.lstStartTime.Text = "00:00"
                                    Rule.lstEndTime.Text = "00:00"
                                    Rule.lstContact.Text = "Dialog Test Contact"
                                    Rule.lstAlertDays.Text = "All Week"
                                    Rule.lstAlertTypes.Text = "All Nodes"
                                    Rule.lstMailServer.Text = "Any"
                                    Rule.chkSendEmail.Checked = True
                                    Rule.cmdAccept.PerformClick()
                                End Sub
        Filler.Start()
        ' Blocks in the modal rule dialog until the timer accepts it; exactly one rule row must
        ' then be in the grid.
        f.cmdAddRule.PerformClick()
        Assert.Equal(1, f.GridView1.RowCount)
        f.cmdSave.PerformClick()
        ' Choosing the name again reloads the saved profile, whose rule must name the contact.
        f.lstName.Text = Tag
        Assert.Equal("Dialog Test Contact", f.GridView1.GetRowCellValue(0, "Contact"))
        f.Close()

        Dim Profile As New clsAlertProfile
        Profile.GetRecordByName(Tag)
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM AlertProfileRules WHERE AlertProfileID = @p0 AND SendEmail = 1", Profile.AlertProfileID)))
        Sql("INSERT INTO Groups (Name) VALUES (@p0)", Tag)
        Dim GroupID As Object = Sql("SELECT GroupID FROM Groups WHERE Name = @p0", Tag)
        ' The node is inserted directly with this profile, so the alert raised for it must queue
        ' one mail in PostBox to the contact's address.
        Sql("INSERT INTO Nodes (GroupID,AlertProfileID,Node_DisplayName,Node_Host,Node_Added,Node_Updated) VALUES (@p0,@p1,@p2,'localhost',@p3,@p4)", GroupID, Profile.AlertProfileID, Tag, Now, Now)
        RaiseAlert(CLng(Sql("SELECT NodeID FROM Nodes WHERE Node_DisplayName = @p0", Tag)), 0, Tag, "detail")
        Assert.Equal(1, CInt(Sql("SELECT COUNT(*) FROM PostBox WHERE ToAddress = 'dialogtest@localhost' AND Subject = @p0", Tag & " for Dialog Test Contact")))
    End Sub

End Class
