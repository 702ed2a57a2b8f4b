' Startup and helper routines for the main form and its child views. Saved toolbar and grid
' layouts are restored from XML files, the work folder is emptied, and six timer-driven workers
' are stopped or restarted. WorkerShutdown stops every timer before it asks any busy
' BackgroundWorker to cancel. WorkerStartup restarts only the timers whose AutoStart setting is on
' and then reports which ones started in a balloon tip. The remaining functions convert colours
' and raw text values, turn numeric result codes into messages, and fill the report lists from the
' attached database.
Imports System.Data.SqlClient
Imports System.IO.File
Imports System.Management
Imports System.Diagnostics
Imports System.Xml
Imports System.ServiceProcess
Imports DaldaNia.modGlobal


Partial Module modFunctions

#Region "Startup Functions"

    ''' <summary>
    ''' Restores up to ten saved layouts, c01.xml to c10.xml in the Resources folder under the
    ''' application directory, each onto one fixed control of the main, log, process or service
    ''' views. A missing file is simply skipped. All restores share one Try, so an exception from
    ''' any restore skips every later file and is logged with category 0.
    ''' </summary>
    Sub LoadCustomization()
        Try
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c01.xml") Then frmMain.rcMain.Toolbar.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c01.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c02.xml") Then frmMain.viewGroupExplorer.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c02.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c03.xml") Then frmMain.viewGroupAlerts.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c03.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c04.xml") Then frmMain.viewNodeAlerts.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c04.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c05.xml") Then frmMain.viewEvents.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c05.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c06.xml") Then frmMain.viewAlerts.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c06.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c07.xml") Then frmMain.viewRecentAlerts.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c07.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c08.xml") Then frmViewLog.viewLog.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c08.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c09.xml") Then frmViewProcesses.viewProcesses.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c09.xml")
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\c10.xml") Then frmViewServices.viewServices.RestoreLayoutFromXml(My.Application.Info.DirectoryPath & "\Resources\c10.xml")
        Catch ex As Exception
            SRLog("An error occurred (" & ex.Message & ") loading customization data.", 0)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the work folder by deleting it and then creating it again. If fldWork does not
    ''' exist, nothing is done and no folder is created.
    ''' </summary>
    Sub CleanUpWorkFolder()
        Try
            If My.Computer.FileSystem.DirectoryExists(fldWork) Then
                ' DeletePermanently bypasses the Recycle Bin. OnlyErrorDialogs means a dialog can
                ' appear only on an error, and UICancelOption.DoNothing makes cancelling that
                ' dialog silent instead of throwing. If the delete throws, CreateDirectory is
                ' skipped and the error is logged.
                My.Computer.FileSystem.DeleteDirectory(fldWork, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                My.Computer.FileSystem.CreateDirectory(fldWork)
            End If
        Catch ex As Exception
            SRLog("An error occurred (" & ex.Message & ") removing temporary data.", 0)
        End Try
    End Sub

    ''' <summary>
    ''' Stops the six workers in two phases. First every timer is stopped and disabled, so no new
    ''' tick can start a worker run. Then each BackgroundWorker that is still busy gets a cancel
    ''' request. CancelAsync only sets CancellationPending, so this method returns without waiting
    ''' for running work to end. One Try covers everything, so an exception skips the remaining
    ''' steps.
    ''' </summary>
    Sub WorkerShutdown()
        Try
            With frmMain
                .tmAvailability.Stop()
                ' The second SRLog argument is 1 to 6 for the Availability, Monitoring, Events,
                ' Discovery, Cleanup and Reporting workers, in that order, and 0 for general
                ' messages. WorkerStartup uses the same numbering.
                SRLog("Availability Worker Stopped.", 1)
                .tmMonitoring.Stop()
                SRLog("Monitoring Worker Stopped.", 2)
                .tmEvents.Stop()
                SRLog("Events Worker Stopped.", 3)
                .tmDiscovery.Stop()
                SRLog("Discovery Worker Stopped.", 4)
                .tmCleanup.Stop()
                SRLog("Cleanup Worker Stopped.", 5)
                .tmReporting.Stop()
                SRLog("Reporting Worker Stopped.", 6)

                .tmAvailability.Enabled = False
                .tmCleanup.Enabled = False
                .tmDiscovery.Enabled = False
                .tmEvents.Enabled = False
                .tmMonitoring.Enabled = False
                .tmReporting.Enabled = False

                ' Only busy workers get a cancel request. An idle worker has nothing to stop.
                If .bwAvailability.IsBusy = True Then .bwAvailability.CancelAsync()
                If .bwCleanup.IsBusy = True Then .bwCleanup.CancelAsync()
                If .bwDiscovery.IsBusy = True Then .bwDiscovery.CancelAsync()
                If .bwEvents.IsBusy = True Then .bwEvents.CancelAsync()
                If .bwMonitoring.IsBusy = True Then .bwMonitoring.CancelAsync()
                If .bwReporting.IsBusy = True Then .bwReporting.CancelAsync()
            End With
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred while shutting down the workers.", 0)
        End Try
    End Sub

    ''' <summary>
    ''' Restarts each worker whose AutoStart setting is True. Each worker has its own Try, so a
    ''' failure in one is logged under that worker's number and the later workers still start.
    ''' deltastring collects one line per started worker for the balloon tip shown at the end.
    ''' </summary>
    Sub WorkerStartup()
        ' Starts empty. It stays empty only when no worker was started, and the balloon text
        ' checks for that case.
        Dim deltastring As String = ""
        Try
            If My.Settings.AutoStartAvailability = True Then
                With frmMain.tmAvailability
                    ' The timer is stopped and disabled before the interval is set and it is
                    ' enabled again. This restarts the countdown, so the first tick comes one full
                    ' interval after this call, even if the timer was already running.
                    .Stop()
                    .Enabled = False
                    ' IntervalAvailability is in seconds and Interval is in milliseconds. For
                    ' example, a setting of 30 gives 30 × 1000 = 30000 ms.
                    .Interval = (1000 * My.Settings.IntervalAvailability)
                    .Enabled = True
                    .Start()
                End With
                ' Each started worker adds a line break, the character with code StyleBullet, two
                ' spaces and the worker name. deltastring therefore always begins with a line
                ' break when it is not empty.
                deltastring = deltastring & vbCrLf & Chr(StyleBullet) & "  Availability Worker"
                SRLog("Availability Worker Started.", 1)
            End If
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred during worker restart.", 1)
        End Try

        Try
            If My.Settings.AutoStartMonitoring = True Then
                With frmMain.tmMonitoring
                    .Stop()
                    .Enabled = False
                    ' With SmartPolling on, the monitoring timer ticks every 60000 ms (one
                    ' minute), whatever IntervalMonitoring holds. With it off, the setting is read
                    ' as seconds, like the availability interval.
                    If My.Settings.SmartPolling = True Then
                        .Interval = 60000
                    Else
                        .Interval = (1000 * My.Settings.IntervalMonitoring)
                    End If

                    .Enabled = True
                    .Start()
                End With
                deltastring = deltastring & vbCrLf & Chr(StyleBullet) & "  Monitoring Worker"
                SRLog("Monitoring Worker Started.", 2)
            End If
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred during worker restart.", 2)
        End Try

        Try
            If My.Settings.AutoStartEvents = True Then
                With frmMain.tmEvents
                    .Stop()
                    .Enabled = False
                    ' IntervalEvents is also in seconds. For example, 120 gives 120000 ms.
                    .Interval = (1000 * My.Settings.IntervalEvents)
                    .Enabled = True
                    .Start()
                End With
                deltastring = deltastring & vbCrLf & Chr(StyleBullet) & "  Events Worker"
                SRLog("Events Worker Started.", 3)
            End If
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred during worker restart.", 3)
        End Try

        Try
            If My.Settings.AutoStartDiscovery = True Then
                With frmMain.tmDiscovery
                    ' No Interval is assigned for discovery. The timer keeps whatever interval it
                    ' already had, and only its countdown is restarted.
                    .Stop()
                    .Enabled = False
                    .Enabled = True
                    .Start()
                End With
                deltastring = deltastring & vbCrLf & Chr(StyleBullet) & "  Discovery Worker"
                SRLog("Discovery Worker Started.", 4)
            End If
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred during worker restart.", 4)
        End Try

        Try
            If My.Settings.AutoStartCleanup = True Then
                With frmMain.tmCleanup
                    .Stop()
                    .Enabled = False
                    ' IntervalCleanup is in minutes, not seconds. For example, 15 gives 15 × 60000
                    ' = 900000 ms.
                    .Interval = (60000 * My.Settings.IntervalCleanup)
                    .Enabled = True
                    .Start()
                End With
                deltastring = deltastring & vbCrLf & Chr(StyleBullet) & "  Cleanup Worker"
                SRLog("Cleanup Worker Started.", 5)
            End If
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred during worker restart.", 5)
        End Try

        Try
            If My.Settings.AutoStartReporting = True Then
                With frmMain.tmReporting
                    ' Like discovery, the reporting timer keeps its existing interval. Only the
                    ' countdown is restarted.
                    .Stop()
                    .Enabled = False
                    .Enabled = True
                    .Start()
                End With
                deltastring = deltastring & vbCrLf & Chr(StyleBullet) & "  Reporting Worker"
                SRLog("Reporting Worker Started.", 6)
            End If
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred during worker restart.", 6)
        End Try

        ' The balloon is shown even when no worker started. A failure here is logged under
        ' category 0, not under a worker number.
        Try
            With frmMain.niMain
                .BalloonTipIcon = ToolTipIcon.Info
                .BalloonTipTitle = "Dordalin Rex"
                ' With nothing started, the text ends with a blank line and then "None". Otherwise
                ' vbNewLine plus the line break at the start of deltastring gives the same blank
                ' line before the bulleted list.
                If deltastring = "" Then
                    .BalloonTipText = "The following workers were automatically started:" & vbNewLine & vbNewLine & "None"
                Else
                    .BalloonTipText = "The following workers were automatically started:" & vbNewLine & deltastring
                End If
                ' 5000 is the requested display time in milliseconds.
                .ShowBalloonTip(5000)
            End With
        Catch ex As Exception
            SRLog("An error (" & ex.Message & ") occurred when communicating with the notification icon.", 0)
        End Try

    End Sub

#End Region

#Region "Color Functions"

    ''' <summary>
    ''' Builds a six-digit hex colour from three channel strings. Each string is converted to a
    ''' number by Hex, and a single-digit result is padded with a leading zero. For example, R
    ''' "255", G "8", B "0" gives "FF", "08" and "00", so the result is "FF0800". Values above 255
    ''' produce three digits and are not clipped. A non-numeric string raises an exception, because
    ''' nothing here catches it.
    ''' </summary>
    Function RGBToHex(ByVal R As String, ByVal G As String, ByVal B As String) As String
        Dim UseR As String, UseG As String, UseB As String

        If Hex(R).Length = 1 Then UseR = "0" & Hex(R) Else UseR = Hex(R)
        If Hex(G).Length = 1 Then UseG = "0" & Hex(G) Else UseG = Hex(G)
        If Hex(B).Length = 1 Then UseB = "0" & Hex(B) Else UseB = Hex(B)

        RGBToHex = UseR & UseG & UseB
    End Function

    ''' <summary>
    ''' Reads characters 1–2 of the hex string as the red channel. For example, "FF0800" gives "FF",
    ''' which is 255. Any parse failure returns 255. A leading "#" is not stripped: for "#FF0800"
    ''' the pair is "#F", which fails to parse and gives 255. The result is an Integer returned as
    ''' Object.
    ''' </summary>
    Function HexToR(ByVal HexColor As String) As Object
        Try
            Dim UseR As String = Mid(HexColor, 1, 2)
            HexToR = Convert.ToInt32(UseR, 16)
        Catch ex As Exception
            HexToR = 255
        End Try
    End Function

    ''' <summary>
    ''' Reads characters 3–4 as the green channel. For example, "FF0800" gives "08", which is 8. A
    ''' bad or missing pair gives 255.
    ''' </summary>
    Function HexToG(ByVal HexColor As String) As Object
        Try
            Dim UseG As String = Mid(HexColor, 3, 2)
            HexToG = Convert.ToInt32(UseG, 16)
        Catch ex As Exception
            HexToG = 255
        End Try
    End Function

    ''' <summary>
    ''' Reads characters 5–6 as the blue channel. For example, "FF0800" gives "00", which is 0. A
    ''' string shorter than six characters leaves a short or empty pair, so parsing can fail and
    ''' return 255.
    ''' </summary>
    Function HexToB(ByVal HexColor As String) As Object
        Try
            Dim UseB As String = Mid(HexColor, 5, 2)
            HexToB = Convert.ToInt32(UseB, 16)
        Catch ex As Exception
            HexToB = 255
        End Try
    End Function

#End Region

#Region "Conversion Functions"

    ''' <summary>
    ''' Turns a byte-count string into a rough size label, using only its first digit and its digit
    ''' count. For example, "134217728" (9 digits, starting with 1) gives "128MB", "1073741824" (10
    ''' digits) gives "1GB", and "536870912" gives "512MB". Any 10-digit count starting with 1, such
    ''' as "1500000000", also gives "1GB".
    ''' </summary>
    Function ConvertMemory(ByVal inputString As String) As String
        ConvertMemory = ""
        ' When the first digit is 1, 2, 4 or 5 but the length matches none of its checks, no
        ' branch assigns a value, so the empty string set above is returned. For example, "4"
        ' followed by 8 more digits returns "". Any other first character returns the input
        ' unchanged.
        Select Case Mid(inputString, 1, 1)
            Case "1"
                If inputString.Length = 9 Then ConvertMemory = "128MB"
                If inputString.Length = 10 Then ConvertMemory = "1GB"
            Case "2"
                If inputString.Length = 9 Then ConvertMemory = "256MB"
                If inputString.Length = 10 Then ConvertMemory = "2GB"
            Case "4"
                If inputString.Length = 10 Then ConvertMemory = "4GB"
            Case "5"
                If inputString.Length = 9 Then ConvertMemory = "512MB"
            Case Else
                ConvertMemory = inputString
        End Select
    End Function

    ''' <summary>
    ''' Reformats a timestamp of the form YYYYMMDDhhmmss.fraction into "YYYY-MM-DD hh:mm:ss".
    ''' Everything from the first "." onward is dropped, and the fixed character positions are
    ''' sliced out. The ByRef argument is only read.
    ''' </summary>
    Function ConvertDateTime(ByRef InDateTime As String) As String
        Dim UseTime As String, UseYear As String, UseMonth As String, UseDate As String, UseHour As String, UseMinute As String, UseSecond As String
        ' When the input has no ".", InStr returns 0 and Mid gets a length of -1, which raises an
        ' ArgumentException to the caller. A leading part shorter than 14 characters gives empty
        ' or short fields.
        UseTime = Mid(InDateTime, 1, (InStr(1, InDateTime, ".") - 1))
        UseYear = Mid(UseTime, 1, 4)
        UseMonth = Mid(UseTime, 5, 2)
        UseDate = Mid(UseTime, 7, 2)
        UseHour = Mid(UseTime, 9, 2)
        UseMinute = Mid(UseTime, 11, 2)
        UseSecond = Mid(UseTime, 13, 2)

        ConvertDateTime = UseYear & "-" & UseMonth & "-" & UseDate & " " & UseHour & ":" & UseMinute & ":" & UseSecond
    End Function

#End Region

#Region "Process Functions"

    ''' <summary>
    ''' Maps a process-termination result code to a message. Only 0, 2, 3, 8, 9 and 21 have their
    ''' own text. Every other value, negative ones included, gives "Unknown error."
    ''' </summary>
    Function GetProcessTerminateResult(ByVal Result As Integer) As String
        Select Case Result
            Case 0
                GetProcessTerminateResult = "Successful completion."
            Case 2
                GetProcessTerminateResult = "The user does not have access to the requested information."
            Case 3
                GetProcessTerminateResult = "The user does not have sufficient privilge."
            Case 8
                GetProcessTerminateResult = "Unknown failure."
            Case 9
                GetProcessTerminateResult = "The path specified does not exist."
            Case 21
                GetProcessTerminateResult = "The specified parameter is invalid."
            Case Else
                GetProcessTerminateResult = "Unknown error."
        End Select
    End Function

#End Region

#Region "Service Functions"

    ''' <summary>
    ''' Maps a service control result code from 0 to 24 to a message. Anything outside that range
    ''' gives "Unknown error." GetServiceStopResult and GetServiceStartResult return the same text
    ''' for every code, so editing one message means editing it in all three functions to keep them
    ''' matching.
    ''' </summary>
    Function GetServiceChangeResult(ByVal Result As Integer) As String
        Select Case Result
            Case 0
                GetServiceChangeResult = "The request was accepted."
            Case 1
                GetServiceChangeResult = "The request is not supported."
            Case 2
                GetServiceChangeResult = "The user did not have the necessary access."
            Case 3
                GetServiceChangeResult = "The service cannot be stopped because other services that are running are dependent on it."
            Case 4
                GetServiceChangeResult = "The requested control code is not valid, or it is unacceptable to the service."
            Case 5
                GetServiceChangeResult = "The requested control code cannot be sent to the service because the state of the service (Win32_BaseService:State) is equal to 0, 1, or 2."
            Case 6
                GetServiceChangeResult = "The service has not been started."
            Case 7
                GetServiceChangeResult = "The service did not respond to the start request in a timely fashion."
            Case 8
                GetServiceChangeResult = "Unknown failure when starting the service."
            Case 9
                GetServiceChangeResult = "The directory path to the service executable was not found."
            Case 10
                GetServiceChangeResult = "The service is already running."
            Case 11
                GetServiceChangeResult = "The database to add a new service is locked."
            Case 12
                GetServiceChangeResult = "A dependency for which this service relies on has been removed from the system."
            Case 13
                GetServiceChangeResult = "The service failed to find the service needed from a dependent service."
            Case 14
                GetServiceChangeResult = "The service has been disabled from the system."
            Case 15
                GetServiceChangeResult = "The service does not have the correct authentication to run on the system."
            Case 16
                GetServiceChangeResult = "This service is being removed from the system."
            Case 17
                GetServiceChangeResult = "There is no execution thread for the service."
            Case 18
                GetServiceChangeResult = "There are circular dependencies when starting the service."
            Case 19
                GetServiceChangeResult = "There is a service running under the same name."
            Case 20
                GetServiceChangeResult = "There are invalid characters in the name of the service."
            Case 21
                GetServiceChangeResult = "Invalid parameters have been passed to the service."
            Case 22
                GetServiceChangeResult = "The account, which this service is to run under is either invalid or lacks the permissions to run the service."
            Case 23
                GetServiceChangeResult = "The service exists in the database of services available from the system."
            Case 24
                GetServiceChangeResult = "The service is currently paused in the system."
            Case Else
                GetServiceChangeResult = "Unknown error."
        End Select
    End Function

    ''' <summary>
    ''' Same code-to-message table as GetServiceChangeResult, used for the result of a stop request.
    ''' For example, code 3 explains that running dependents prevent the stop.
    ''' </summary>
    Function GetServiceStopResult(ByVal Result As Integer) As String
        Select Case Result
            Case 0
                GetServiceStopResult = "The request was accepted."
            Case 1
                GetServiceStopResult = "The request is not supported."
            Case 2
                GetServiceStopResult = "The user did not have the necessary access."
            Case 3
                GetServiceStopResult = "The service cannot be stopped because other services that are running are dependent on it."
            Case 4
                GetServiceStopResult = "The requested control code is not valid, or it is unacceptable to the service."
            Case 5
                GetServiceStopResult = "The requested control code cannot be sent to the service because the state of the service (Win32_BaseService:State) is equal to 0, 1, or 2."
            Case 6
                GetServiceStopResult = "The service has not been started."
            Case 7
                GetServiceStopResult = "The service did not respond to the start request in a timely fashion."
            Case 8
                GetServiceStopResult = "Unknown failure when starting the service."
            Case 9
                GetServiceStopResult = "The directory path to the service executable was not found."
            Case 10
                GetServiceStopResult = "The service is already running."
            Case 11
                GetServiceStopResult = "The database to add a new service is locked."
            Case 12
                GetServiceStopResult = "A dependency for which this service relies on has been removed from the system."
            Case 13
                GetServiceStopResult = "The service failed to find the service needed from a dependent service."
            Case 14
                GetServiceStopResult = "The service has been disabled from the system."
            Case 15
                GetServiceStopResult = "The service does not have the correct authentication to run on the system."
            Case 16
                GetServiceStopResult = "This service is being removed from the system."
            Case 17
                GetServiceStopResult = "There is no execution thread for the service."
            Case 18
                GetServiceStopResult = "There are circular dependencies when starting the service."
            Case 19
                GetServiceStopResult = "There is a service running under the same name."
            Case 20
                GetServiceStopResult = "There are invalid characters in the name of the service."
            Case 21
                GetServiceStopResult = "Invalid parameters have been passed to the service."
            Case 22
                GetServiceStopResult = "The account, which this service is to run under is either invalid or lacks the permissions to run the service."
            Case 23
                GetServiceStopResult = "The service exists in the database of services available from the system."
            Case 24
                GetServiceStopResult = "The service is currently paused in the system."
            Case Else
                GetServiceStopResult = "Unknown error."
        End Select
    End Function

    ''' <summary>
    ''' Same table again, used for the result of a start request. For example, code 10 reports that
    ''' the service is already running.
    ''' </summary>
    Function GetServiceStartResult(ByVal Result As Integer) As String
        Select Case Result
            Case 0
                GetServiceStartResult = "The request was accepted."
            Case 1
                GetServiceStartResult = "The request is not supported."
            Case 2
                GetServiceStartResult = "The user did not have the necessary access."
            Case 3
                GetServiceStartResult = "The service cannot be stopped because other services that are running are dependent on it."
            Case 4
                GetServiceStartResult = "The requested control code is not valid, or it is unacceptable to the service."
            Case 5
                GetServiceStartResult = "The requested control code cannot be sent to the service because the state of the service (Win32_BaseService:State) is equal to 0, 1, or 2."
            Case 6
                GetServiceStartResult = "The service has not been started."
            Case 7
                GetServiceStartResult = "The service did not respond to the start request in a timely fashion."
            Case 8
                GetServiceStartResult = "Unknown failure when starting the service."
            Case 9
                GetServiceStartResult = "The directory path to the service executable was not found."
            Case 10
                GetServiceStartResult = "The service is already running."
            Case 11
                GetServiceStartResult = "The database to add a new service is locked."
            Case 12
                GetServiceStartResult = "A dependency for which this service relies on has been removed from the system."
            Case 13
                GetServiceStartResult = "The service failed to find the service needed from a dependent service."
            Case 14
                GetServiceStartResult = "The service has been disabled from the system."
            Case 15
                GetServiceStartResult = "The service does not have the correct authentication to run on the system."
            Case 16
                GetServiceStartResult = "This service is being removed from the system."
            Case 17
                GetServiceStartResult = "There is no execution thread for the service."
            Case 18
                GetServiceStartResult = "There are circular dependencies when starting the service."
            Case 19
                GetServiceStartResult = "There is a service running under the same name."
            Case 20
                GetServiceStartResult = "There are invalid characters in the name of the service."
            Case 21
                GetServiceStartResult = "Invalid parameters have been passed to the service."
            Case 22
                GetServiceStartResult = "The account, which this service is to run under is either invalid or lacks the permissions to run the service."
            Case 23
                GetServiceStartResult = "The service exists in the database of services available from the system."
            Case 24
                GetServiceStartResult = "The service is currently paused in the system."
            Case Else
                GetServiceStartResult = "Unknown error."
        End Select
    End Function

#End Region

#Region "Reporting Functions"

    ''' <summary>
    ''' Reloads the report contact list from the Name column of every row in Contacts. The list is
    ''' cleared first, so a reload replaces the items instead of adding to them. The query has no
    ''' ORDER BY, so the rows are added in whatever order the server returns them. Errors go to
    ''' SRError, and if one occurs partway through, the list keeps the names read so far.
    ''' </summary>
    Sub LoadReportContacts()
        frmMain.lstReportContacts.Items.Clear()
        Dim srconnect As SqlConnection
        ' Connect_Auth True uses a SQL login built from the stored username and password. False
        ' uses Windows integrated security. Both branches attach Data\srdb2.mdf under the
        ' application directory as a user instance, on the configured server and instance.
        If My.Settings.Connect_Auth = True Then
            srconnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            srconnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            srconnect.Open()

            Dim CommandSelect As SqlCommand = New SqlCommand("SELECT Name FROM Contacts", srconnect)
            ' CloseConnection makes ReaderContacts.Close below also close srconnect, so on success
            ' the connection needs no separate Close.
            Dim ReaderContacts As SqlDataReader = CommandSelect.ExecuteReader(CommandBehavior.CloseConnection)

            ' An empty Contacts table leaves the list empty with no error.
            If ReaderContacts.HasRows Then
                While ReaderContacts.Read()
                    frmMain.lstReportContacts.Items.Add(ReaderContacts("Name"))
                End While
            End If

            CommandSelect.Dispose()
            ReaderContacts.Close()

        Catch ex As Exception
            SRError(ex.Message)
        Finally
            ' Runs on success and on failure alike. If an exception is thrown before the reader is
            ' closed, this is what releases the open connection.
            srconnect.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the reports view. The four start and end date/time pickers are disabled first, and
    ''' then the report lists are loaded in a fixed order: contacts, reports, groups, nodes and
    ''' brandings. BuildReportSchedule runs only after all five loaders. LoadReportContacts handles
    ''' its own errors, so an error there does not stop the later loaders.
    ''' </summary>
    Sub SetupReports()
        With frmMain
            CType(.dtReportStartDate, Control).Enabled = False
            CType(.dtReportStartTime, Control).Enabled = False
            CType(.dtReportEndDate, Control).Enabled = False
            CType(.dtReportEndTime, Control).Enabled = False
        End With
        LoadReportContacts()
        LoadReports()
        LoadReportGroups()
        LoadReportNodes()
        LoadReportBrandings()
        BuildReportSchedule()
    End Sub


#End Region

End Module
