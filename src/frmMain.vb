Imports System.Data.SqlClient
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins

Imports DaldaNia.modGlobal
Imports DaldaNia.modFunctions

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Form Events "

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim fclResponse As Integer = 0

        fclResponse = MsgBox("Are you sure you wish to shutdown?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm")

        '  Check if user hit No and if so cancel any attempt to close the form
        '
        If (fclResponse = vbNo) Then
            ' MsgBox returns 7 (MsgBoxResult.No) when the user answers No. Cancelling here keeps
            ' the form open and skips everything below, so no email is sent, no alerts are cleared
            ' and the Workers keep running.
            e.Cancel = True
            Return
        End If

        '  Display the balloon tip
        '
        Try
            With niMain
                .BalloonTipIcon = ToolTipIcon.Info
                .BalloonTipTitle = "Dordalin Rex"
                .BalloonTipText = "Shutting down. Please wait..."
                .ShowBalloonTip(5000)
            End With
        Catch ex As Exception
            ' A failure with the notification icon is logged only, and shutdown carries on.
            SRLog("An error (" + ex.Message + ") occurred when communicating with the notification icon.", 0)
        End Try

        '  Send a shutdown message by email if necessary
        '
        If (My.Settings.AdminEmail_Enabled = True) Then SendImmediateEmail(My.Settings.AdminEmail_Address, "Dordalin Rex Administration", "Dordalin Rex shutdown at " & FormatDateTime(Now, DateFormat.LongTime) & " on " & FormatDateTime(Now, DateFormat.LongDate), "")

        '  Clean up alerts from the database
        '
        If (My.Settings.ClearAlertsOnShutdown = True) Then

            ' This outer handler logs failures from building the connection, and closing still
            ' goes ahead.
            Try

                Dim db_con As SqlConnection

                If (My.Settings.Connect_Auth = True) Then
                    ' Connect_Auth True uses the stored SQL login. Otherwise Windows integrated
                    ' security is used. Both attach Data\srdb2.mdf as a user instance.
                    db_con = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    db_con = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If

                ' Both updates share db_con, opening and closing it in turn. Errors inside them go
                ' to SRError rather than to the outer handler.
                Try
                    db_con.Open()
                    ' Only alerts that are still open are touched. Alerts cleared earlier keep
                    ' their own ClearedDateTime and ClearedData.
                    Dim resetSQL As New SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = @ClearedDateTime, ClearedData = 'Cleared by system shutdown.' WHERE Cleared = 0", db_con)
                    resetSQL.Parameters.AddWithValue("@ClearedDateTime", CurrentTime())
                    resetSQL.ExecuteNonQuery()
                    resetSQL.Dispose()
                    db_con.Close()
                Catch ex As Exception
                    SRError(ex.Message)
                Finally
                    db_con.Close()
                End Try

                Try
                    db_con.Open()
                    ' There is no WHERE clause, so every node gets SP_Interval 180, whatever value
                    ' it had before.
                    Dim resetSP As New SqlCommand("UPDATE Nodes SET SP_Interval = 180", db_con)
                    resetSP.ExecuteNonQuery()
                    resetSP.Dispose()
                    db_con.Close()
                Catch ex As Exception
                    SRError(ex.Message)
                Finally
                    db_con.Dispose()
                End Try

            Catch ex As Exception
                SRLog("An error (" + ex.Message + ") attempting to clear alerts.", 0)
            End Try

        End If

        '  Clean the work folder as necessary
        '
        CleanUpWorkFolder()

        '  Shutdown the Workers
        '
        WorkerShutdown()

        '  Save the window customization
        '
        SaveCustomization()

        ' Disposing the icon removes it from the tray straight away. Otherwise it can linger until
        ' the mouse passes over it.
        niMain.Dispose()

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SkinManager.EnableFormSkins()
        LookAndFeelHelper.ForceDefaultLookAndFeelChanged()

        '  Save the settings on exit
        '
        My.Application.SaveMySettingsOnExit = True

        '  Initialize the necessary global variables for use with other forms
        '
        modGlobal.fldWork = My.Application.Info.DirectoryPath & "\Work"
        ' Only the Work folder is created below. Resources and Data are just assigned and are
        ' expected to exist already.
        modGlobal.fldResources = My.Application.Info.DirectoryPath & "\Resources"
        modGlobal.fldData = My.Application.Info.DirectoryPath & "\Data"

        '  Check for needed folders and create them if they don't exist
        '
        If (My.Computer.FileSystem.DirectoryExists(modGlobal.fldWork) = False) Then
            Try
                My.Computer.FileSystem.CreateDirectory(modGlobal.fldWork)
            Catch ex As Exception
                SRLog("Unable to create Work folder", 0)
            End Try
        End If

        '  Get the database connection information
        '
        frmDatabaseConnection.ShowDialog()

        '  Load the customization settings for the form
        '
        LoadCustomization()

        '  Reset all charts for use by Workers
        '
        With Me

            ' Series are cleared before WorkerStartup further down, so the Workers begin with
            ' empty charts.
            .chAvailability.HardwareAcceleration = True
            .chAvailability.Series.Clear()
            .chRoundTrip.HardwareAcceleration = True
            .chRoundTrip.Series.Clear()

            .chCPU.HardwareAcceleration = True
            .chCPU.Series.Clear()
            .chCPUInst.HardwareAcceleration = True
            .chCPUInst.Series.Clear()

            .chMemory.HardwareAcceleration = True
            .chMemory.Series.Clear()
            .chPagefile.HardwareAcceleration = True
            .chPagefile.Series.Clear()

            .chDisks.HardwareAcceleration = True
            .chDisks.Series.Clear()
            .chDiskTrend.HardwareAcceleration = True
            .chDiskTrend.Series.Clear()

        End With

        '  Populate the navbar
        '
        BuildNavBar()

        '  Reset all alert breaches
        '
        ResetBreaches()

        '  Retrieve the product code from the settings
        '
        GetProductCode()

        '  Check if we have a valid product code
        '
        If (IsValidProductCode(ProductCode)) Then

            '  We have a license code so startup the system
            '
            Me.Text = "Dordalin Rex v2"
            ' A licensed start never enables tmDaysCounter. Only the evaluation branch runs the
            ' day counter.
            WorkerStartup()

        Else

            '  Evaluate In-Day config options
            '
            EvaluateInday()

            '  Get the number of days the software is running
            '
            SetDaysRunning()

            ' Evaluation runs while DaysRunning is 0 to 29. From 30 onward the Workers are never
            ' started.
            If (DaysRunning < 30) Then

                '  We are within our 30 day limit so startup normally
                '
                EvalExpired = False
                ' The + is evaluated before the &, so the day number is added before it is joined
                ' to the text. A DaysRunning of 0 shows "Evaluation Day 1", and 29 shows
                ' "Evaluation Day 30".
                Me.Text = "Dordalin Rex v2 - Evaluation Day " & DaysRunning + 1
                tmDaysCounter.Enabled = True
                Me.tmDaysCounter.Start()
                WorkerStartup()

            Else

                '  We are past our 30 day limit so don't startup the Workers
                '
                EvalExpired = True
                ' EvalExpired stays True and WorkerStartup is never called, so the window opens
                ' with charts that nothing fills.
                Me.Text = "Dordalin Rex v2 - Expired"
                SRInfo("Your evaluation has expired. The Workers will no longer function." & ControlChars.NewLine & "Please purchase a Dordalin Rex license to continue using the product.")

            End If

        End If

        '  Set the startup page for the web browser
        '
        wbMain.Navigate("about:blank")

        '  Setup the reports
        '
        SetupReports()

        '  Minimize to the tray as needed
        '
        If (My.Settings.Startup_Minimize = True) Then
            ' Minimizing raises Resize, which hides the form. The app then starts with only the
            ' tray icon visible.
            Me.WindowState = FormWindowState.Minimized
        End If

        '  Send a startup message by email if necessary
        '
        If (My.Settings.AdminEmail_Enabled = True) Then SendImmediateEmail(My.Settings.AdminEmail_Address, "Dordalin Rex Administration", "Dordalin Rex startup at " & FormatDateTime(Now, DateFormat.LongTime) & " on " & FormatDateTime(Now, DateFormat.LongDate), "")

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The form is hidden when minimized so it leaves the taskbar. Clicking the balloon tip
        ' brings it back.
        If Me.WindowState = FormWindowState.Minimized Then Me.Hide()
    End Sub

#End Region

#Region " NotifyIcon Commands "

    Private Sub niMain_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles niMain.BalloonTipClicked
        ' The form must be shown again before its state changes, because the Resize handler hid
        ' it.
        Me.Show()
        Me.Focus()
        ' Maximizing here also raises Resize. That does not hide the form, because the state is no
        ' longer Minimized.
        Me.WindowState = FormWindowState.Maximized
    End Sub

#End Region

End Class
