' Loads saved auto-start flags and intervals into this worker-control form, and mirrors whether
' each of frmMain's polling timers is running onto paired Start/Stop buttons. The discovery
' buttons start and stop frmMain's discovery timer directly. Smart polling and the monitoring
' interval slider exclude each other. With smart polling on, the reset button can set every node's
' stored interval back to 180 seconds in the attached database.
Imports System.Data.SqlClient
Imports DaldaNia.modFunctions

Partial Public Class frmWorkerCtrl
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmWorkerCtrl_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.chkAutoAvailability.Checked = My.Settings.AutoStartAvailability
        Me.chkAutoMonitoring.Checked = My.Settings.AutoStartMonitoring
        Me.chkAutoEvents.Checked = My.Settings.AutoStartEvents
        Me.chkAutoDiscovery.Checked = My.Settings.AutoStartDiscovery
        Me.chkAutoCleanup.Checked = My.Settings.AutoStartCleanup
        Me.chkAutoReporting.Checked = My.Settings.AutoStartReporting

        Me.tbAvailability.Value = My.Settings.IntervalAvailability
        Me.tbMonitoring.Value = My.Settings.IntervalMonitoring
        Me.tbEvents.Value = My.Settings.IntervalEvents
        Me.tbDiscovery.Value = My.Settings.IntervalDiscovery
        Me.tbCleanup.Value = My.Settings.IntervalCleanup

        Me.chkSmartPolling.Checked = My.Settings.SmartPolling

        ' CheckedChanged fires only when the value actually changes, so the same enable logic as
        ' the handler is applied here for the case where the saved setting equals the checkbox's
        ' current state.
        If Me.chkSmartPolling.Checked = True Then
            Me.tbMonitoring.Enabled = False
            Me.cmdResetSmartPolling.Enabled = True
        Else
            Me.tbMonitoring.Enabled = True
            Me.cmdResetSmartPolling.Enabled = False
        End If

        ' Pads to three characters only when the value has fewer than three digits, and by only
        ' one zero, so 120 shows "120" while 60 shows "060" and 5 shows "05".
        Me.labIntervalAvailability.Text = "Interval (" & IIf(Len(Me.tbAvailability.Value.ToString) > 2, Me.tbAvailability.Value.ToString, "0" & Me.tbAvailability.Value.ToString) & " seconds):"
        Me.labIntervalMonitoring.Text = "Interval (" & IIf(Len(Me.tbMonitoring.Value.ToString) > 2, Me.tbMonitoring.Value.ToString, "0" & Me.tbMonitoring.Value.ToString) & " seconds):"
        Me.labIntervalEvents.Text = "Interval (" & IIf(Len(Me.tbEvents.Value.ToString) > 2, Me.tbEvents.Value.ToString, "0" & Me.tbEvents.Value.ToString) & " seconds):"
        ' Cleanup pads to two digits: 5 minutes shows "05", 30 shows "30".
        Me.labIntervalCleanup.Text = "Interval (" & IIf(Len(Me.tbCleanup.Value.ToString) > 1, Me.tbCleanup.Value.ToString, "0" & Me.tbCleanup.Value.ToString) & " minutes):"
        ' Discovery is the only label padded to a full three digits: 7 shows "007", 24 shows
        ' "024", 168 shows "168".
        Me.labIntervalDiscovery.Text = "Interval (" & IIf(Len(Me.tbDiscovery.Value.ToString) > 2, Me.tbDiscovery.Value.ToString, IIf(Len(Me.tbDiscovery.Value.ToString) = 1, "00" & Me.tbDiscovery.Value.ToString, "0" & Me.tbDiscovery.Value.ToString)) & " hours):"

        '''''
        ' Checking state of monitoring daemons and updating controls to show their state
        '''''
        If frmMain.tmAvailability.Enabled = True Then
            ' Each pair is set to opposite states, so only the action that makes sense for the
            ' timer's current state can be clicked.
            Me.cmdStartAvailability.Enabled = False
            Me.cmdStopAvailability.Enabled = True
        Else
            Me.cmdStartAvailability.Enabled = True
            Me.cmdStopAvailability.Enabled = False
        End If
        If frmMain.tmMonitoring.Enabled = True Then
            Me.cmdStartMonitoring.Enabled = False
            Me.cmdStopMonitoring.Enabled = True
        Else
            Me.cmdStartMonitoring.Enabled = True
            Me.cmdStopMonitoring.Enabled = False
        End If
        If frmMain.tmEvents.Enabled = True Then
            Me.cmdStartEvents.Enabled = False
            Me.cmdStopEvents.Enabled = True
        Else
            Me.cmdStartEvents.Enabled = True
            Me.cmdStopEvents.Enabled = False
        End If
        If frmMain.tmDiscovery.Enabled = True Then
            Me.cmdStartDiscovery.Enabled = False
            Me.cmdStopDiscovery.Enabled = True
        Else
            Me.cmdStartDiscovery.Enabled = True
            Me.cmdStopDiscovery.Enabled = False
        End If
        If frmMain.tmCleanup.Enabled = True Then
            Me.cmdStartCleanup.Enabled = False
            Me.cmdStopCleanup.Enabled = True
        Else
            Me.cmdStartCleanup.Enabled = True
            Me.cmdStopCleanup.Enabled = False
        End If
        If frmMain.tmReporting.Enabled = True Then
            Me.cmdStartReporting.Enabled = False
            Me.cmdStopReporting.Enabled = True
        Else
            Me.cmdStartReporting.Enabled = True
            Me.cmdStopReporting.Enabled = False
        End If

    End Sub

    Private Sub cmdStartdiscovery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartDiscovery.Click

        ' Acts on the timer owned by frmMain, so polling keeps running after this form closes.
        frmMain.tmDiscovery.Enabled = True
        frmMain.tmDiscovery.Start()

        ' The clicked button becomes disabled, so focus moves to the Stop button that was just
        ' enabled.
        Me.cmdStartDiscovery.Enabled = False
        Me.cmdStopDiscovery.Enabled = True
        Me.cmdStopDiscovery.Focus()

    End Sub

    Private Sub cmdStopdiscovery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopDiscovery.Click

        ' Focus goes to Start before Stop is disabled, so it never rests on a disabled button.
        frmMain.tmDiscovery.Stop()
        frmMain.tmDiscovery.Enabled = False

        Me.cmdStartDiscovery.Enabled = True
        Me.cmdStartDiscovery.Focus()
        Me.cmdStopDiscovery.Enabled = False

    End Sub

    Private Sub chkSmartPolling_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSmartPolling.CheckedChanged

        ' While smart polling is on, the monitoring slider is locked and only the per-node reset
        ' is offered.
        If Me.chkSmartPolling.Checked = True Then
            Me.tbMonitoring.Enabled = False
            Me.cmdResetSmartPolling.Enabled = True
        Else
            Me.tbMonitoring.Enabled = True
            Me.cmdResetSmartPolling.Enabled = False
        End If

    End Sub

    Private Sub cmdResetSmartPolling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetSmartPolling.Click

        Dim msgBoxAnswer As Integer = 0
        ' Only a Yes answer touches the database; No closes the prompt with nothing changed.
        msgBoxAnswer = MsgBox("Reset all nodes to 180 seconds?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirm")
        If msgBoxAnswer = MsgBoxResult.Yes Then
            Dim mySQL As SqlCommand = Nothing
            Dim myConnection As SqlConnection
            ' Both connection strings attach Data\srdb2.mdf under the application folder as a user
            ' instance; Connect_Auth only chooses a SQL login or Windows integrated security.
            If My.Settings.Connect_Auth = True Then
                myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                myConnection.Open()
                ' There is no WHERE clause, so every row in Nodes gets SP_Interval 180 and any
                ' per-node values are lost.
                mySQL = New SqlCommand("UPDATE Nodes SET SP_Interval = 180", myConnection)
                mySQL.ExecuteNonQuery()
                mySQL.Dispose()
                myConnection.Close()

                ' Reached only if the open and update both succeed.
                SRInfo("All nodes reset to 180 seconds.")

            Catch ex As Exception
                ' The error is reported and not rethrown, so the success message is skipped and
                ' the form stays usable.
                SRError(ex.Message)
            Finally
                ' Releases the command and connection on both paths, including when Open or
                ' ExecuteNonQuery throws before the disposals inside the Try run.
                If mySQL IsNot Nothing Then mySQL.Dispose()
                myConnection.Dispose()
            End Try

        End If

    End Sub

End Class
