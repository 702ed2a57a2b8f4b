' Exports stored performance readings for the node named by ActiveNode into a comma-separated text
' file that the user picks. The form holds no fields of its own: every choice comes from its
' controls at the moment Accept is clicked. When the form is shown it sets default choices.
' Changing the period enables the start and end pickers only for "Custom". Accept loads the node
' record, turns the period into two "yyyy-MM-dd HH:mm:ss" boundary strings, runs the query for the
' chosen metric and writes one line per row. It then reports success through SRInfo and closes the
' form.
Imports System.IO
Imports System.Data.SqlClient
Public Class frmExport

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Runs each time the form is displayed and resets the choices to "Today" and "Availability".
    ''' The four pickers are disabled here directly as well as in lstPeriod_SelectedIndexChanged, so
    ''' they start out locked whether or not assigning Text raises that event.
    ''' </summary>
    Private Sub frmExport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try

            'set the combo to "Today"
            lstPeriod.Text = "Today"
            dtStartingDate.Enabled = False
            dtStartingTime.Enabled = False
            dtEndingDate.Enabled = False
            dtEndingTime.Enabled = False

            ' Availability is a safe default because it is not in the list of metrics that
            ' cmdAccept_Click rejects for server-class nodes.
            lstMetric.Text = "Availability"

        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the pickers' enabled state in step with the period. cmdAccept_Click reads the pickers
    ''' only in its "Custom" branch, so for every other period their values have no effect even if
    ''' they were edited.
    ''' </summary>
    Private Sub lstPeriod_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstPeriod.SelectedIndexChanged

        Try

            If lstPeriod.Text = "Custom" Then
                dtStartingDate.Enabled = True
                dtStartingTime.Enabled = True
                dtEndingDate.Enabled = True
                dtEndingTime.Enabled = True
            Else
                dtStartingDate.Enabled = False
                dtStartingTime.Enabled = False
                dtEndingDate.Enabled = False
                dtEndingTime.Enabled = False
            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Does the whole export in one pass: it checks the metric against the node class, asks for a
    ''' file, works out the boundaries, queries and writes. Each metric case has its own Try block,
    ''' so a query failure is reported and execution still reaches the file close, the success
    ''' message and the form close. Only errors outside those blocks, such as a file that cannot be
    ''' created or picker text that CDate cannot convert, reach the outer handler and leave the form
    ''' open.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click


        Try

            ' Filled below by GetRecordByName(ActiveNode). Its NodeID filters every query,
            ' Node_Class drives the server check, and System_NumberOfLogicalProcessors picks the
            ' column for the CPU instances export.
            Dim nodInfo As New clsNode
            Dim nodeConnection As SqlConnection
            Dim nodeCommand As SqlCommand
            Dim nodeReader As SqlDataReader

            Dim curConnection As SqlConnection
            Dim curCommand As SqlCommand
            Dim curReader As SqlDataReader
            Dim diskConnection As SqlConnection
            Dim diskCommand As SqlCommand
            Dim diskReader As SqlDataReader

            ' The boundaries are built as strings, not dates, and passed as query parameters.
            ' Because the year comes first, a later moment always gives a later string. BETWEEN
            ' includes both ends, which is why whole-day ranges end at 23:59:59.
            Dim dtmStartingDate, dtmEndingDate As String

            'if the active node is a server, only some metrics can be exported
            nodInfo.GetRecordByName(ActiveNode)

            ' For a server-class node only "Availability" and "Ping Roundtrip Time" get through.
            ' The rejected metrics exit before the save dialog opens, so no file is created for
            ' them.
            If nodInfo.Node_Class = NodeClass.cServer Then

                Select Case lstMetric.Text
                    Case "CPU Utilization (Instances)"
                        SRError("Metric not available for selected target")
                        Exit Sub
                    Case "CPU Utilization (Total)"
                        SRError("Metric not available for selected target")
                        Exit Sub
                    Case "Disk Utilization"
                        SRError("Metric not available for selected target")
                        Exit Sub
                    Case "Memory Utilization"
                        SRError("Metric not available for selected target")
                        Exit Sub
                    Case "Pagefile Utilization"
                        SRError("Metric not available for selected target")
                        Exit Sub
                End Select

            End If

            ' Both filter entries receive identical comma-separated content. The chosen filter
            ' only affects the extension that AddExtension appends when the user types a name
            ' without one.
            With dlgSave
                .Title = "Save As Text File"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt|CSV files (*.csv)|*.csv"
            End With

            'show the dialog and see what the user selects
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' FileMode.Create truncates any existing file at that path. The file is opened
                ' before the date conversion and before any query runs, so a run that finds no
                ' rows still leaves an empty file behind.
                Dim fstFile As New FileStream(dlgSave.FileName, FileMode.Create)
                Dim objWriter As New StreamWriter(fstFile)

                ' If the period text matches none of the cases below, both strings stay empty and
                ' are passed to the query as they are.
                dtmStartingDate = ""
                dtmEndingDate = ""

                ' For "Custom" the date comes from one picker and the time from another. For
                ' example, a date picker on the 5th of a month with a time picker at 14:07:09
                ' gives "yyyy-MM-05 14:07:09".
                If lstPeriod.Text = "Custom" Then
                    'need to join date and time from UI to get year-month-day and hours-minutes-seconds
                    dtmStartingDate = Format(CDate(dtStartingDate.Text), "yyyy-MM-dd") & " " & Format(CDate(dtStartingTime.Text), "HH:mm:ss")
                    dtmEndingDate = Format(CDate(dtEndingDate.Text), "yyyy-MM-dd") & " " & Format(CDate(dtEndingTime.Text), "HH:mm:ss")
                Else
                    ' Every preset is measured from the local clock. Its start is always the first
                    ' second of a day, month or year.
                    Select Case lstPeriod.Text
                        Case "Today"
                            ' "Today" covers the whole calendar day, including hours that have not
                            ' happened yet.
                            dtmStartingDate = Format(Date.Today, "yyyy-MM-dd 00:00:00")
                            dtmEndingDate = Format(Date.Today, "yyyy-MM-dd 23:59:59")
                        Case "Yesterday"
                            dtmStartingDate = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 00:00:00")
                            dtmEndingDate = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 23:59:59")
                        ' The day name is formatted with the invariant culture, so the cases match
                        ' the English abbreviations whatever the user's regional settings are.
                        ' Each offset is the number of days since Monday. On a Thursday, for
                        ' example, the start is today minus 3 days at 00:00:00.
                        Case "This Week"
                            'take today and back up to Monday @ 00:00:00
                            Select Case Date.Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).ToLower
                                Case "mon"
                                    dtmStartingDate = Format(Date.Today, "yyyy-MM-dd 00:00:00")
                                Case "tue"
                                    dtmStartingDate = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 00:00:00")
                                Case "wed"
                                    dtmStartingDate = Format(Date.Today.AddDays(-2), "yyyy-MM-dd 00:00:00")
                                Case "thu"
                                    dtmStartingDate = Format(Date.Today.AddDays(-3), "yyyy-MM-dd 00:00:00")
                                Case "fri"
                                    dtmStartingDate = Format(Date.Today.AddDays(-4), "yyyy-MM-dd 00:00:00")
                                Case "sat"
                                    dtmStartingDate = Format(Date.Today.AddDays(-5), "yyyy-MM-dd 00:00:00")
                                Case "sun"
                                    dtmStartingDate = Format(Date.Today.AddDays(-6), "yyyy-MM-dd 00:00:00")
                            End Select
                            ' Weeks, months and years that are still running end at the present
                            ' time rather than at the end of the period.
                            dtmEndingDate = Format(Date.Now, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss")
                        ' Covers the previous full Monday-to-Sunday week. The start offset is the
                        ' days since Monday plus 7, and the end offset is the days since Monday
                        ' plus 1. On a Wednesday, for example, the start is today minus 9 days
                        ' (the previous Monday) and the end is today minus 3 days (the Sunday just
                        ' passed).
                        Case "Last Week"
                            Select Case Date.Today.ToString("ddd", Globalization.CultureInfo.InvariantCulture).ToLower
                                Case "mon"
                                    dtmStartingDate = Format(Date.Today.AddDays(-7), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-1), "yyyy-MM-dd 23:59:59")
                                Case "tue"
                                    dtmStartingDate = Format(Date.Today.AddDays(-8), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-2), "yyyy-MM-dd 23:59:59")
                                Case "wed"
                                    dtmStartingDate = Format(Date.Today.AddDays(-9), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-3), "yyyy-MM-dd 23:59:59")
                                Case "thu"
                                    dtmStartingDate = Format(Date.Today.AddDays(-10), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-4), "yyyy-MM-dd 23:59:59")
                                Case "fri"
                                    dtmStartingDate = Format(Date.Today.AddDays(-11), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-5), "yyyy-MM-dd 23:59:59")
                                Case "sat"
                                    dtmStartingDate = Format(Date.Today.AddDays(-12), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-6), "yyyy-MM-dd 23:59:59")
                                Case "sun"
                                    dtmStartingDate = Format(Date.Today.AddDays(-13), "yyyy-MM-dd 00:00:00")
                                    dtmEndingDate = Format(Date.Today.AddDays(-7), "yyyy-MM-dd 23:59:59")
                            End Select
                        Case "This Month"
                            ' The "01" in the format pattern is copied as literal text, so the day
                            ' is always forced to the first of the month.
                            dtmStartingDate = Format(Date.Now, "yyyy-MM-01") & " 00:00:00"
                            dtmEndingDate = Format(Date.Now, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss")
                        ' Finds how many days the previous month has, so that the end falls on
                        ' that month's last day. AddMonths clamps the day, so from the 31st of
                        ' March it lands on the 28th or 29th of February, which is still February.
                        ' The "yyyy-MM" text is split into year and month parts, and these are
                        ' converted to integers when passed to DaysInMonth.
                        Case "Last Month"
                            Dim lastMonthDays As Integer = 0
                            Dim lastMonthTemp As String = Format(Date.Today.AddMonths(-1), "yyyy-MM")
                            Dim lastMonthArr As Array = Split(lastMonthTemp, "-")
                            lastMonthDays = DateTime.DaysInMonth(lastMonthArr(0), lastMonthArr(1))
                            dtmStartingDate = Format(Date.Today.AddMonths(-1), "yyyy-MM-01 00:00:00")
                            ' The day count is inserted into the format pattern as literal digits.
                            ' In March, for example, DaysInMonth returns 28 or 29 for February,
                            ' and the end becomes "yyyy-02-28 23:59:59" or "yyyy-02-29 23:59:59".
                            dtmEndingDate = Format(Date.Today.AddMonths(-1), "yyyy-MM-" & lastMonthDays & " 23:59:59")
                        ' The last day is computed for the previous month, not for the month three
                        ' back. The range therefore spans whole calendar months and leaves out the
                        ' current one. In June, for example, it runs from the 1st of March to the
                        ' 31st of May.
                        Case "Last 3 Months"
                            Dim last3MonthsDays As Integer = 0
                            Dim last3MonthsTemp As String = Format(Date.Today.AddMonths(-1), "yyyy-MM")
                            Dim last3MonthsArr As Array = Split(last3MonthsTemp, "-")
                            last3MonthsDays = DateTime.DaysInMonth(last3MonthsArr(0), last3MonthsArr(1))
                            dtmStartingDate = Format(Date.Today.AddMonths(-3), "yyyy-MM-01 00:00:00")
                            dtmEndingDate = Format(Date.Today.AddMonths(-1), "yyyy-MM-" & last3MonthsDays & " 23:59:59")
                        ' Built the same way as the three-month range, but starting six months
                        ' back. In June, for example, it runs from the 1st of December of the
                        ' previous year to the 31st of May.
                        Case "Last 6 Months"
                            Dim last6MonthsDays As Integer = 0
                            Dim last6MonthsTemp As String = Format(Date.Today.AddMonths(-1), "yyyy-MM")
                            Dim last6MonthsArr As Array = Split(last6MonthsTemp, "-")
                            last6MonthsDays = DateTime.DaysInMonth(last6MonthsArr(0), last6MonthsArr(1))
                            dtmStartingDate = Format(Date.Today.AddMonths(-6), "yyyy-MM-01 00:00:00")
                            dtmEndingDate = Format(Date.Today.AddMonths(-1), "yyyy-MM-" & last6MonthsDays & " 23:59:59")
                        Case "This Year"
                            dtmStartingDate = Format(Date.Now, "yyyy-01-01") & " 00:00:00"
                            dtmEndingDate = Format(Date.Now, "yyyy-MM-dd") & " " & Format(TimeOfDay, "HH:mm:ss")
                        Case "Last Year"
                            ' Only the year number is used, so the range is always the 1st of
                            ' January to the 31st of December of that year.
                            Dim lastYear As Integer = CInt(Format(Date.Today.AddYears(-1), "yyyy"))
                            dtmStartingDate = lastYear & "-01-01 00:00:00"
                            dtmEndingDate = lastYear & "-12-31 23:59:59"
                    End Select
                End If

                'figure out what metric was selected and get
                'the appropriate data for each
                If My.Settings.Connect_Auth = True Then
                    ' Connect_Auth selects a login. When it is True, the username and password
                    ' stored in the settings are used; otherwise Windows integrated security is
                    ' used. Both strings attach the Data\srdb2.mdf file under the application
                    ' folder. The connection is opened only inside the metric case that needs it.
                    nodeConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True" & ";Initial Catalog=srdb2;")
                Else
                    nodeConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True" & ";Initial Catalog=srdb2;")
                End If

                ' Each case queries one table for this node and the chosen period, ordered by
                ' time, and writes "Reading,value" lines. Disk Utilization is the exception: it
                ' puts the drive letter first. Each value is written in its default text form,
                ' with no quoting.
                Select Case lstMetric.Text
                    Case "Availability"

                        Try

                            nodeConnection.Open()

                            nodeCommand = New SqlCommand("SELECT * FROM PerfAvailability WHERE NodeID = @NodeID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", nodeConnection)
                            nodeCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)
                            nodeCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                            nodeCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                            ' CloseConnection ties the connection to the reader, so the
                            ' reader.Close call below also closes nodeConnection.
                            nodeReader = nodeCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            ' When there are no rows, the message is shown but the empty file is
                            ' kept. The success message further down still appears.
                            If nodeReader.HasRows = True Then
                                While nodeReader.Read
                                    objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("Result"))
                                End While
                            Else
                                SRError("No data was found for the selected period")
                            End If

                            nodeCommand.Dispose()
                            nodeReader.Close()

                        Catch ex As Exception
                            ' This handler closes the connection itself. Without that, a failure
                            ' after Open but before the reader exists would leave the connection
                            ' open.
                            nodeConnection.Close()
                            SRError(ex.Message)
                        End Try

                    ' Reads the same table as "CPU Utilization (Total)". With more than one
                    ' logical processor it exports the Instances column instead of LoadPer. On a
                    ' single-processor node the two exports are identical.
                    Case "CPU Utilization (Instances)"

                        Try

                            nodeConnection.Open()

                            nodeCommand = New SqlCommand("SELECT * FROM PerfProcessor WHERE NodeID = @NodeID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", nodeConnection)
                            nodeCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)
                            nodeCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                            nodeCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                            nodeReader = nodeCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            If nodeReader.HasRows = True Then
                                While nodeReader.Read
                                    ' The processor count comes from nodInfo, not from the row, so
                                    ' every line in one export takes the same branch.
                                    If nodInfo.System_NumberOfLogicalProcessors > 1 Then
                                        objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("Instances"))
                                    Else
                                        objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("LoadPer"))
                                    End If
                                End While
                            Else
                                SRError("No data was found for the selected period")
                            End If

                            nodeCommand.Dispose()
                            nodeReader.Close()

                        Catch ex As Exception
                            SRError(ex.Message)
                        End Try

                    Case "CPU Utilization (Total)"

                        Try

                            nodeConnection.Open()

                            nodeCommand = New SqlCommand("SELECT * FROM PerfProcessor WHERE NodeID = @NodeID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", nodeConnection)
                            nodeCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)
                            nodeCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                            nodeCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                            nodeReader = nodeCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            If nodeReader.HasRows = True Then
                                While nodeReader.Read
                                    objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("LoadPer"))
                                End While
                            Else
                                SRError("No data was found for the selected period")
                            End If

                            nodeCommand.Dispose()
                            nodeReader.Close()

                        Catch ex As Exception
                            SRError(ex.Message)
                        End Try

                    ' Works on two levels. The outer query lists the node's logical disks in
                    ' drive-letter order. For each disk an inner query on its own connection
                    ' fetches that disk's readings, because curReader keeps curConnection busy
                    ' while the loop runs. The output is grouped by drive: all readings for the
                    ' first drive letter come before the next drive's.
                    Case "Disk Utilization"

                        Try

                            If My.Settings.Connect_Auth = True Then
                                curConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True" & ";Initial Catalog=srdb2;")
                            Else
                                curConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True" & ";Initial Catalog=srdb2;")
                            End If

                            curConnection.Open()

                            curCommand = New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = @NodeID ORDER BY DriveLetter ASC", curConnection)
                            curCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)

                            curReader = curCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            If curReader.HasRows = True Then
                                While curReader.Read

                                    If My.Settings.Connect_Auth = True Then
                                        diskConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True" & ";Initial Catalog=srdb2;")
                                    Else
                                        diskConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True" & ";Initial Catalog=srdb2;")
                                    End If

                                    ' A failure on one drive is reported, and the loop moves on to
                                    ' the next drive. The lines already written for earlier drives
                                    ' stay in the file.
                                    Try

                                        diskConnection.Open()

                                        'do a command
                                        diskCommand = New SqlCommand("SELECT * FROM PerfDisk WHERE LogicalDiskID = @LogicalDiskID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", diskConnection)
                                        diskCommand.Parameters.AddWithValue("@LogicalDiskID", curReader("LogicalDiskID"))
                                        diskCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                                        diskCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                                        diskReader = diskCommand.ExecuteReader(CommandBehavior.CloseConnection)

                                        ' A drive with no readings in the period writes nothing
                                        ' and shows no message.
                                        If diskReader.HasRows = True Then
                                            While diskReader.Read
                                                objWriter.WriteLine(curReader("DriveLetter") & "," & diskReader("Reading") & "," & diskReader("FreeSpace"))
                                            End While
                                        End If

                                        diskCommand.Dispose()
                                        diskReader.Close()

                                    Catch ex As Exception
                                        SRError(ex.Message)
                                    End Try

                                End While
                            Else
                                ' This message appears only when the node has no logical disk rows
                                ' at all, whatever period was chosen.
                                SRError("No data was found for the selected period")
                            End If

                            curCommand.Dispose()
                            curReader.Close()

                        Catch ex As Exception
                            SRError(ex.Message)
                        End Try

                    ' Same pattern as Availability, exporting the LoadPer column from PerfMemory.
                    Case "Memory Utilization"

                        Try

                            nodeConnection.Open()

                            nodeCommand = New SqlCommand("SELECT * FROM PerfMemory WHERE NodeID = @NodeID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", nodeConnection)
                            nodeCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)
                            nodeCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                            nodeCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                            nodeReader = nodeCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            If nodeReader.HasRows = True Then
                                While nodeReader.Read
                                    objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("LoadPer"))
                                End While
                            Else
                                SRError("No data was found for the selected period")
                            End If

                            nodeCommand.Dispose()
                            nodeReader.Close()

                        Catch ex As Exception
                            SRError(ex.Message)
                        End Try

                    ' Same pattern as Memory Utilization, reading PerfPagefile instead.
                    Case "Pagefile Utilization"

                        Try

                            nodeConnection.Open()

                            nodeCommand = New SqlCommand("SELECT * FROM PerfPagefile WHERE NodeID = @NodeID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", nodeConnection)
                            nodeCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)
                            nodeCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                            nodeCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                            nodeReader = nodeCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            If nodeReader.HasRows = True Then
                                While nodeReader.Read
                                    objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("LoadPer"))
                                End While
                            Else
                                SRError("No data was found for the selected period")
                            End If

                            nodeCommand.Dispose()
                            nodeReader.Close()

                        Catch ex As Exception
                            SRError(ex.Message)
                        End Try

                    ' Queries the same PerfAvailability rows as "Availability" but exports the
                    ' RoundTripTime column instead of Result.
                    Case "Ping Roundtrip Time"

                        Try

                            nodeConnection.Open()

                            nodeCommand = New SqlCommand("SELECT * FROM PerfAvailability WHERE NodeID = @NodeID AND Reading BETWEEN @StartingDate AND @EndingDate ORDER BY Reading ASC", nodeConnection)
                            nodeCommand.Parameters.AddWithValue("@NodeID", nodInfo.NodeID)
                            nodeCommand.Parameters.AddWithValue("@StartingDate", dtmStartingDate)
                            nodeCommand.Parameters.AddWithValue("@EndingDate", dtmEndingDate)

                            nodeReader = nodeCommand.ExecuteReader(CommandBehavior.CloseConnection)

                            If nodeReader.HasRows = True Then
                                While nodeReader.Read
                                    objWriter.WriteLine(nodeReader("Reading") & "," & nodeReader("RoundTripTime"))
                                End While
                            Else
                                SRError("No data was found for the selected period")
                            End If

                            nodeCommand.Dispose()
                            nodeReader.Close()

                        Catch ex As Exception
                            SRError(ex.Message)
                        End Try

                End Select

                'close up the extra stuff
                objWriter.Close()
                ' The file has to be closed before SRInfo, so it is complete when the user is told
                ' it was written.
                fstFile.Close()

                ' Runs whenever the dialog was not cancelled, including after a metric case
                ' reported "No data" or an error.
                SRInfo("Data file successfully written.")
                Me.Close()

            End If

        Catch ex As Exception
            ' Errors here come from the outer steps: loading the node, creating the file or
            ' converting the custom picker text. The form stays open so the user can change the
            ' choices and try again.
            SRError(ex.Message)
        End Try

    End Sub

End Class
