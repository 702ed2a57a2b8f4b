' Runs scheduled reports on a background thread, and handles the schedule tree buttons and the
' print buttons of several grids and charts. When the timer ticks and the worker is idle, the
' worker reads ReportsSchedule twice. The first pass counts rows to set the progress maximum. The
' second pass compares each row's schedule code and run time with the current day and minute, and
' passes each matching report to RunReport. Progress goes back to the UI through ReportProgress,
' with the percentage argument used as a message kind. Delete removes the focused schedule row and
' rebuilds the tree.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Layout

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "BackgroundWorker Event Handlers: Reporting"

    ''' <summary>
    ''' Background Worker: Report generation.  This sub handles intensive 
    ''' sql stuff.
    ''' </summary>
    Private Sub bwReporting_DoWork(ByVal sender As System.Object, _
                                   ByVal e As System.ComponentModel.DoWorkEventArgs) _
            Handles bwReporting.DoWork

        ' Local variables
        Dim bw As BackgroundWorker = CType(sender, BackgroundWorker)

        ' Create new connection object
        Dim cn As SqlConnection
        ' Connect_Auth set to True selects SQL Server authentication with the stored user name and
        ' password; otherwise Windows integrated security is used. Either way, srdb2.mdf in the
        ' Data folder beside the executable is attached as a user instance on the configured
        ' server and instance, so that file must exist there for Open to succeed.
        If My.Settings.Connect_Auth = True Then
            ' SQL authentication
            cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                                   "AttachDbFilename=" & My.Application.Info.DirectoryPath & _
                                   "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & _
                                   ";Password=" & My.Settings.Connect_Password & ";User Instance=True;" & _
                                   "Initial Catalog=srdb2;")
        Else
            ' Windows authentication
            cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                                   "AttachDbFilename=" & My.Application.Info.DirectoryPath & _
                                   "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;" & _
                                   "Initial Catalog=srdb2;")
        End If

        ' Create new command object
        Dim cm As SqlCommand

        ' Create new reader object
        Dim rs As SqlDataReader

        ' Get count of scheduled reports
        Dim intCount As Int64 = 0
        ' The first pass only counts schedule rows, so the progress bar maximum can be set before
        ' any report runs. The reader is opened with CommandBehavior.CloseConnection, so closing
        ' it also closes cn, and the second pass can reopen the same connection object.
        Try
            ' Open connection
            cn.Open()

            ' Create new command object
            cm = New SqlCommand("SELECT * FROM ReportsSchedule", cn)

            ' Execute command & reader
            rs = cm.ExecuteReader(CommandBehavior.CloseConnection)
            ' Every row is read and thrown away, because only the count is wanted. An empty table
            ' leaves intCount at 0.
            If rs.HasRows = True Then
                Do While rs.Read = True
                    intCount = intCount + 1
                Loop
            End If

            ' Dispose
            cm.Dispose()
            ' Closing the reader also closes cn, through CommandBehavior.CloseConnection.
            rs.Close()
        Catch ex As Exception
            ' A failure here is logged and the count keeps whatever it had reached, possibly 0.
            ' The worker still goes on to report that count and run the second pass.
            SRLog(ex.Message, LogEntryType.Error)
            cn.Close()
        End Try

        ' Report progress
        bw.ReportProgress(0, intCount)

        ' The second pass reads the same table again and decides, row by row, whether each
        ' scheduled report is due now. The number of rows seen here can differ from intCount if
        ' the table changed between the two passes.
        Try
            ' Open connection
            cn.Open()

            ' Create new command object
            cm = New SqlCommand("SELECT * FROM ReportsSchedule", cn)

            ' Execute command & reader
            rs = cm.ExecuteReader(CommandBehavior.CloseConnection)
            If rs.HasRows = True Then

                ' Loop thru rows in table
                Dim intCounter As Int64 = 0
                ' These hold the current row's values and are declared outside the loop. If a
                ' field read fails partway through, some of them still hold values from an earlier
                ' row; the code 80 set in the Catch keeps such a row from being acted on.
                Dim intReportID As Int64 = 0
                Dim intScheduleCode As Integer = 0
                Dim intScheduleID As Int64 = 0
                Dim strCode As String = ""
                Dim strRuntime As String = ""
                ' The current time is taken once, before the loop, as a 24-hour hours:minutes
                ' string. Every row is therefore compared against the same minute, even if running
                ' an earlier report takes longer than that. Runtime values must be stored in
                ' exactly this form, for example 09:30 and not 9:30, or the string comparison
                ' never matches.
                Dim strCurrent As String = Format(TimeOfDay, "HH:mm")
                Do While rs.Read = True

                    ' Get field info
                    Try
                        ' Report ID
                        intReportID = CType(rs("ReportID"), Int64)

                        ' Schedule code
                        intScheduleCode = CType(rs("ScheduleCode"), Integer)

                        ' Schedule ID
                        intScheduleID = CType(rs("ScheduleID"), Int64)

                        ' Run time
                        strRuntime = CType(rs("Runtime"), String)
                    Catch ex As Exception
                        ' A failed field read is logged and the row is given the code that
                        ' never runs.
                        SRLog(ex.Message, LogEntryType.Information)
                        intScheduleCode = 80
                    End Try

                    ' Look to see if this scheduled report is scheduled for now
                    Dim blnExecute As Boolean = False
                    ' Codes not listed in the Select Case, such as 32 to 40 or anything above 47,
                    ' fall through with blnExecute still False, so those rows never run.
                    If intScheduleCode <> 80 Then
                        ' Compare this scheduled report to see if it is scheduled for now
                        Select Case intScheduleCode
                            ' Code 0 runs every day, and only the minute has to match. Example:
                            ' with Runtime 14:05, the row runs on a pass whose strCurrent is 14:05
                            ' and on no other minute of the day.
                            Case Is = 0
                                ' Daily
                                If strCurrent = strRuntime Then
                                    ' blnExecute starts False for each row and is only ever set to
                                    ' True, so one matching branch is enough to run the report.
                                    blnExecute = True
                                End If
                            ' Codes 1 to 31 mean a day of the month. The day is formatted with two
                            ' digits and compared as text, so code 1 matches the string 01. Unlike
                            ' strCurrent, Now is read again for every row.
                            Case Is = 1 ' 1st of the month
                                If Format(Now, "dd") = "01" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            ' Same day-of-month test as code 1; only the expected two-digit day
                            ' changes.
                            Case Is = 2 ' 2nd of the month
                                If Format(Now, "dd") = "02" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 3 ' 3rd of the month
                                If Format(Now, "dd") = "03" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 4 ' 4th of the month
                                If Format(Now, "dd") = "04" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 5 ' 5th of the month
                                If Format(Now, "dd") = "05" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 6 ' 6th of the month
                                If Format(Now, "dd") = "06" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 7 ' 7th of the month
                                If Format(Now, "dd") = "07" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 8 ' 8th of the month
                                If Format(Now, "dd") = "08" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 9 ' 9th of the month
                                If Format(Now, "dd") = "09" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 10 ' 10th of the month
                                If Format(Now, "dd") = "10" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 11 ' 11th of the month
                                If Format(Now, "dd") = "11" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 12 ' 12th of the month
                                If Format(Now, "dd") = "12" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 13 ' 13th of the month
                                If Format(Now, "dd") = "13" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 14 ' 14th of the month
                                If Format(Now, "dd") = "14" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 15 ' 15th of the month
                                If Format(Now, "dd") = "15" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 16 ' 16th of the month
                                If Format(Now, "dd") = "16" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 17 ' 17th of the month
                                If Format(Now, "dd") = "17" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 18 ' 18th of the month
                                If Format(Now, "dd") = "18" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 19 ' 19th of the month
                                If Format(Now, "dd") = "19" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 20 ' 20th of the month
                                If Format(Now, "dd") = "20" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 21 ' 21st of the month
                                If Format(Now, "dd") = "21" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 22 ' 22nd of the month
                                If Format(Now, "dd") = "22" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 23 ' 23rd of the month
                                If Format(Now, "dd") = "23" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 24 ' 24th of the month
                                If Format(Now, "dd") = "24" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 25 ' 25th of the month
                                If Format(Now, "dd") = "25" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 26 ' 26th of the month
                                If Format(Now, "dd") = "26" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 27 ' 27th of the month
                                If Format(Now, "dd") = "27" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 28 ' 28th of the month
                                If Format(Now, "dd") = "28" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            ' Codes 29, 30 and 31 can only match in months that have that day. For
                            ' example, code 31 never fires in April, and code 29 fires in February
                            ' only in a leap year.
                            Case Is = 29 ' 29th of the month
                                If Format(Now, "dd") = "29" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 30 ' 30th of the month
                                If Format(Now, "dd") = "30" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 31 ' 31st of the month
                                If Format(Now, "dd") = "31" Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            ' Codes 41 to 47 mean a weekday, Monday through Sunday in that order.
                            ' Each is tested against Now.DayOfWeek together with the same minute
                            ' match.
                            Case Is = 41 ' Mondays
                                ' DayOfWeek does not depend on the current culture.
                                If Now.DayOfWeek = DayOfWeek.Monday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 42 ' Tuesdays
                                If Now.DayOfWeek = DayOfWeek.Tuesday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 43 ' Wednesdays
                                If Now.DayOfWeek = DayOfWeek.Wednesday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 44 ' Thursdays
                                If Now.DayOfWeek = DayOfWeek.Thursday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 45 ' Fridays
                                If Now.DayOfWeek = DayOfWeek.Friday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 46 ' Saturdays
                                If Now.DayOfWeek = DayOfWeek.Saturday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                            Case Is = 47 ' Sundays
                                If Now.DayOfWeek = DayOfWeek.Sunday Then
                                    If strCurrent = strRuntime Then
                                        blnExecute = True
                                    End If
                                End If
                        End Select
                    End If

                    ' Execute?
                    If blnExecute = True Then
                        ' Build a new report object from our report ID
                        Dim objReport As New clsReport
                        ' The report is loaded by the ReportID read from this row and then
                        ' processed on the worker thread. The loop does not move to the next row
                        ' until RunReport returns.
                        objReport.GetRecordByID(intReportID)

                        ' Start the report
                        SRLog("Processing of report " & objReport.Name & " started.", LogEntryType.Error)

                        ' Process it
                        RunReport(objReport)

                        ' Done
                        SRLog("Processing of report " & objReport.Name & " finished.", LogEntryType.Error)
                    End If

                    ' Update progress bar
                    intCounter = intCounter + 1
                    ' Percentage 1 tells bwReporting_ProgressChanged to treat UserState as the
                    ' running row count, not as a new maximum.
                    bw.ReportProgress(1, intCounter)
                Loop
            End If

            ' Done, reset progress bar
            bw.ReportProgress(0, 100)

            ' Dispose
            cm.Dispose()
            ' As in the first pass, closing the reader also closes cn.
            rs.Close()
        Catch ex As Exception
            SRLog(ex.Message, LogEntryType.Error)
            ' rs is Nothing if no reader was ever opened, so it is checked before Close; cn is
            ' closed directly to cover that case as well.
            If rs IsNot Nothing Then rs.Close()
            cn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' This event fires periodically to update the reporting progress bar
    ''' with the current progress.
    ''' </summary>
    Private Sub bwReporting_ProgressChanged(ByVal sender As Object, _
                                            ByVal e As System.ComponentModel.ProgressChangedEventArgs) _
            Handles bwReporting.ProgressChanged

        ' Which call is this?
        Try
            ' ProgressPercentage is used as a message kind: 0 carries a new maximum in UserState,
            ' and any other value carries the current row count. BackgroundWorker raises this
            ' event on the thread that started it, so the controls can be touched directly.
            Select Case e.ProgressPercentage
                ' UserState is an Object holding an Int64, and it is assigned to Maximum through
                ' implicit conversion.
                Case Is = 0
                    ' Set Max & Min
                    progReporting.Maximum = e.UserState
                    progReporting.Minimum = 0
                    ' When a new maximum arrives, the label is reset to 0, not the bar's value.
                    labProgReporting.EditValue = 0
                ' For a count message the label receives the row counter, for example 3 after the
                ' third row of the second pass.
                Case Else
                    ' Set "value"
                    labProgReporting.EditValue = e.UserState
            End Select
        Catch ex As Exception
            ' Any failure while updating the controls, such as a conversion error, is logged as a
            ' warning and does not propagate.
            SRLog(ex.Message, LogEntryType.Warning)
        End Try

    End Sub

    ''' <summary>
    ''' This event fires periodically to check to see if there is anything scheduled to run now.
    ''' </summary>
    Private Sub tmReporting_Tick(sender As Object, e As System.EventArgs) Handles tmReporting.Tick

        ' Background worker busy?
        If bwReporting.IsBusy = False Then
            ' Process the reports scheduled for now
            bwReporting.RunWorkerAsync()
        End If

    End Sub

#End Region

#Region "tlSchedule Events"

    ''' <summary>
    ''' Return focus to grid when mouse enters grid.  Solves a problem with grid not
    ''' scrolling with mouse wheel.
    ''' </summary>
    Private Sub tlSchedule_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles tlSchedule.MouseEnter

        ' Set focus to the grid
        tlSchedule.Focus()

    End Sub

    ''' <summary>
    ''' Expands every node of the schedule tree.
    ''' </summary>
    Private Sub cmdSRExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSRExpand.Click
        tlSchedule.ExpandAll()
    End Sub

    ''' <summary>
    ''' Collapses every node of the schedule tree.
    ''' </summary>
    Private Sub cmdSRCollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSRCollapse.Click
        tlSchedule.CollapseAll()
    End Sub

    ''' <summary>
    ''' Deletes the schedule row whose ScheduleID is on the focused tree node. It then tells the
    ''' user how many rows went and rebuilds the tree.
    ''' </summary>
    Private Sub cmdSRDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSRDelete.Click
        ' The outer Catch is empty, so an exception raised before the inner Try, for example while
        ' reading the focused node, ends the handler with no message.
        Try
            ' Fetch the scheduleid of the selected row
            Dim strSelected As String = tlSchedule.FocusedNode.GetValue("ScheduleID")
            ' GetValue returns an Object that is converted to a string. An empty value means the
            ' focused node carries no schedule ID, and nothing is deleted.
            If strSelected <> "" Then

                ' Create new connection object
                Dim cn As SqlConnection
                ' The connection string is built the same way as in bwReporting_DoWork, using the
                ' same Connect_Auth choice.
                If My.Settings.Connect_Auth = True Then
                    ' SQL authentication
                    cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                                           "AttachDbFilename=" & My.Application.Info.DirectoryPath & _
                                           "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & _
                                           ";Password=" & My.Settings.Connect_Password & ";User Instance=True;" & _
                                           "Initial Catalog=srdb2;")
                Else
                    ' Windows authentication
                    cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & _
                                           "AttachDbFilename=" & My.Application.Info.DirectoryPath & _
                                           "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;" & _
                                           "Initial Catalog=srdb2;")
                End If

                ' Create new command object
                Dim cm As SqlCommand

                ' ExecuteNonQuery returns the number of rows removed, and that number is shown to
                ' the user. A result of 0 means no row had that ID, and BuildReportSchedule still
                ' runs.
                Try
                    ' Counter
                    Dim intCount As Int64 = 0

                    ' Open connection
                    cn.Open()

                    ' Create new command object
                    cm = New SqlCommand("DELETE FROM ReportsSchedule WHERE ScheduleID = @ScheduleID", cn)
                    ' The ID is sent as a parameter holding the string taken from the tree, and
                    ' SQL Server converts it for the comparison with the column.
                    cm.Parameters.AddWithValue("@ScheduleID", strSelected)

                    ' Execute command
                    intCount = cm.ExecuteNonQuery

                    ' Dispose
                    cm.Dispose()

                    ' Close
                    cn.Close()

                    ' Inform
                    SRInfo(intCount & " record(s) deleted")

                    ' Rebuild report schedule tree
                    BuildReportSchedule()
                Catch ex As Exception
                    ' On failure the message is shown, the connection is closed and the tree is
                    ' left as it was. BuildReportSchedule is reached only after the delete
                    ' succeeds.
                    SRError(ex.Message)
                    cn.Close()
                End Try
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Chart prints are stretched to the page by setting SizeMode before Print. The setting stays
    ''' on the chart after printing.
    ''' </summary>
    Private Sub cmdG2PrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG2PrintImage.Click
        Try
            chGroupHealth.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chGroupHealth.Print()
        Catch ex As Exception
            ' The exception itself is discarded, and the user sees only a generic message.
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Same stretch-and-print pattern as the group health chart, for the group stress chart.
    ''' </summary>
    Private Sub cmdG3PrintImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG3PrintImage.Click
        Try
            chGroupStress.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chGroupStress.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdNodeExplorerPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNodeExplorerPrint.Click

        Try
            ' All three options are set on every click before printing. The printout therefore
            ' includes collapsed nodes, node images and tree lines, whatever is expanded on
            ' screen.
            tlNodeExplorer.OptionsPrint.PrintAllNodes = True
            tlNodeExplorer.OptionsPrint.PrintImages = True
            tlNodeExplorer.OptionsPrint.PrintTree = True
            tlNodeExplorer.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try

    End Sub

    Private Sub cmdNodeAlertsListPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNodeAlertsListPrint.Click
        Try
            ' Print options are set on the view, while Print is called on the grid control that
            ' hosts it. Details and groups print expanded, and columns are fitted to the page
            ' width.
            viewNodeAlerts.OptionsPrint.ExpandAllDetails = True
            viewNodeAlerts.OptionsPrint.ExpandAllGroups = True
            viewNodeAlerts.OptionsPrint.AutoWidth = True
            gcNodeAlerts.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Same view-options-then-print pattern as the node alerts list, for the group alerts grid.
    ''' </summary>
    Private Sub cmdGroupAlertsListPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupAlertsListPrint.Click
        Try
            viewGroupAlerts.OptionsPrint.ExpandAllDetails = True
            viewGroupAlerts.OptionsPrint.ExpandAllGroups = True
            viewGroupAlerts.OptionsPrint.AutoWidth = True
            gcGroupAlerts.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again, for the alerts grid.
    ''' </summary>
    Private Sub cmdAlertsPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlertsPrint.Click
        Try
            viewAlerts.OptionsPrint.ExpandAllDetails = True
            viewAlerts.OptionsPrint.ExpandAllGroups = True
            viewAlerts.OptionsPrint.AutoWidth = True
            gcAlerts.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern again, for the recent alerts grid.
    ''' </summary>
    Private Sub cmdRecentAlertsPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecentAlertsPrint.Click
        Try
            viewRecentAlerts.OptionsPrint.ExpandAllDetails = True
            viewRecentAlerts.OptionsPrint.ExpandAllGroups = True
            viewRecentAlerts.OptionsPrint.AutoWidth = True
            gcRecentAlerts.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Stretched chart print, as for the group health chart, for the node event summary chart.
    ''' </summary>
    Private Sub cmdEventsSummaryPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEventsSummaryPrint.Click
        Try
            chNodeEventSummary.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chNodeEventSummary.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Stretched chart print, for the group alerts chart.
    ''' </summary>
    Private Sub cmdGroupAlertsChPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupAlertsChPrint.Click
        Try
            chGroupAlerts24Hours.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chGroupAlerts24Hours.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdGroupExplorerPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupExplorerPrint.Click
        Try
            ' Column print mode prints the layout view's cards arranged in columns rather than as
            ' a single card layout.
            viewGroupExplorer.OptionsPrint.PrintMode = LayoutViewPrintMode.Column
            gcGroupExplorer.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    ''' <summary>
    ''' Same expand-and-fit pattern as the alert lists, for the node events grid.
    ''' </summary>
    Private Sub cmdNodeEventsPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNodeEventsPrint.Click
        Try
            viewEvents.OptionsPrint.ExpandAllDetails = True
            viewEvents.OptionsPrint.ExpandAllGroups = True
            viewEvents.OptionsPrint.AutoWidth = True
            gcEvents.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

#End Region

End Class
