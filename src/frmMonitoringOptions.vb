''' <summary>
''' The monitoring settings that the workers read: ping dependency, the default for new
''' workstations, the event logs read and how long events are kept, purging, clearing alerts on
''' shutdown and the audible alert.
''' </summary>
Public Class frmMonitoringOptions

    ''' <summary>
    ''' Closes without touching My.Settings, so any edits made in the controls are dropped.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each control is filled from its matching setting. An exception on any assignment skips the
    ''' rest, so later controls keep their designer values.
    ''' </summary>
    Private Sub frmMonitoringOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try
            With Me
                .chkDependency.Checked = My.Settings.Monitoring_Dependency
                .chkWorkstationsDefault.Checked = My.Settings.Monitoring_WorkstationsDefault
                .chkEventLogApplication.Checked = My.Settings.EventLogApplication
                .chkEventLogSystem.Checked = My.Settings.EventLogSystem
                .chkEventLogSecurity.Checked = My.Settings.EventLogSecurity
                .txtEventLogMirroring.Value = My.Settings.EventLogMirroring
                .chkPurgeEnabled.Checked = My.Settings.PurgeEnabled
                .txtPurgeInterval.Value = My.Settings.PurgeInterval
                .chkClearPurgeEnabled.Checked = My.Settings.ClearPurgeEnabled
                .txtClearPurgeInterval.Value = My.Settings.ClearPurgeInterval
                .chkClearAlertsOnShutdown.Checked = My.Settings.ClearAlertsOnShutdown
                .chkAudibleAlerts.Checked = My.Settings.AudibleAlerts
                ' Index 0 plays Resources\alert_f.wav, 1 plays alert_m.wav (AudibleMale).
                .rgVoice.SelectedIndex = IIf(My.Settings.AudibleMale, 1, 0)
            End With
        Catch ex As Exception
            ' The error is reported and the dialog stays open, so Accept would then save whatever
            ' the controls currently hold.
            SRError(ex.Message)
        End Try

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        ' Settings are written one at a time, so an exception partway leaves the earlier ones
        ' already changed and the later ones at their old values.
        Try
            With Me
                My.Settings.Monitoring_Dependency = .chkDependency.Checked
                My.Settings.Monitoring_WorkstationsDefault = .chkWorkstationsDefault.Checked
                My.Settings.EventLogApplication = .chkEventLogApplication.Checked
                My.Settings.EventLogSystem = .chkEventLogSystem.Checked
                My.Settings.EventLogSecurity = .chkEventLogSecurity.Checked
                ' CInt rounds the editor's value to the nearest integer, with halves going to the
                ' even neighbour: 2.5 saves as 2 and 3.5 as 4.
                My.Settings.EventLogMirroring = CInt(.txtEventLogMirroring.Value)
                My.Settings.PurgeEnabled = .chkPurgeEnabled.Checked
                My.Settings.PurgeInterval = CInt(.txtPurgeInterval.Value)
                My.Settings.ClearPurgeEnabled = .chkClearPurgeEnabled.Checked
                My.Settings.ClearPurgeInterval = CInt(.txtClearPurgeInterval.Value)
                My.Settings.ClearAlertsOnShutdown = .chkClearAlertsOnShutdown.Checked
                My.Settings.AudibleAlerts = .chkAudibleAlerts.Checked
                ' Only index 1 saves True. Index 0, or -1 when nothing is selected, saves False.
                My.Settings.AudibleMale = (.rgVoice.SelectedIndex = 1)
            End With
        Catch ex As Exception
            ' The dialog still closes after a reported failure.
            SRError(ex.Message)
        End Try

        Me.Close()

    End Sub

End Class
