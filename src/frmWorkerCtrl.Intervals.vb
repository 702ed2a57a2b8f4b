' Lets the user pace and switch the background workers whose timers belong to frmMain. Three
' trackbars snap their values to 30-second steps, and each of the five trackbar handlers writes
' its value into a zero-padded label. The Start and Stop buttons act on the main form's timers at
' once and swap which button of each pair is enabled. Accept copies the checkboxes and trackbar
' values into My.Settings and then calls WorkerStartup, while Cancel only closes, so timer changes
' made with the buttons stay in effect either way.
Partial Public Class frmWorkerCtrl
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form 'Events'"
    ''' <summary>
    ''' Closes without writing anything to My.Settings. Timers already started or stopped with the
    ''' buttons below keep that state, because they belong to frmMain, not to this form.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Snaps the trackbar to the nearest multiple of 30 from 30 to 300, with ties going down. For
    ''' example, 75 becomes 60, 76 becomes 90, 105 becomes 90, and exact multiples such as 120 are
    ''' left alone. Values above 300 are not changed.
    ''' </summary>
    Private Sub tbAvailability_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAvailability.EditValueChanged
        ' Anything up to 45, including 0, becomes 30, the smallest interval this handler
        ' produces.
        If (tbAvailability.Value <= 45) Then
            tbAvailability.Value = 30
        End If

        ' The checks run in order on the updated value, but every snap target fails all later
        ' conditions (60 is not above 60), so no value is moved twice. If the assignment raises
        ' this event again, the nested pass changes nothing.
        If (tbAvailability.Value > 45) And (tbAvailability.Value < 60) Then
            tbAvailability.Value = 60
        End If

        If (tbAvailability.Value > 60) And (tbAvailability.Value <= 75) Then
            tbAvailability.Value = 60
        End If

        If (tbAvailability.Value > 75) And (tbAvailability.Value < 90) Then
            tbAvailability.Value = 90
        End If

        If (tbAvailability.Value > 90) And (tbAvailability.Value <= 105) Then
            tbAvailability.Value = 90
        End If

        If (tbAvailability.Value > 105) And (tbAvailability.Value < 120) Then
            tbAvailability.Value = 120
        End If

        If (tbAvailability.Value > 120) And (tbAvailability.Value <= 135) Then
            tbAvailability.Value = 120
        End If

        If (tbAvailability.Value > 135) And (tbAvailability.Value < 150) Then
            tbAvailability.Value = 150
        End If

        If (tbAvailability.Value > 150) And (tbAvailability.Value <= 165) Then
            tbAvailability.Value = 150
        End If

        If (tbAvailability.Value > 165) And (tbAvailability.Value < 180) Then
            tbAvailability.Value = 180
        End If

        If (tbAvailability.Value > 180) And (tbAvailability.Value <= 195) Then
            tbAvailability.Value = 180
        End If

        If (tbAvailability.Value > 195) And (tbAvailability.Value < 210) Then
            tbAvailability.Value = 210
        End If

        If (tbAvailability.Value > 210) And (tbAvailability.Value <= 225) Then
            tbAvailability.Value = 210
        End If

        If (tbAvailability.Value > 225) And (tbAvailability.Value < 240) Then
            tbAvailability.Value = 240
        End If

        If (tbAvailability.Value > 240) And (tbAvailability.Value <= 255) Then
            tbAvailability.Value = 240
        End If

        If (tbAvailability.Value > 255) And (tbAvailability.Value < 270) Then
            tbAvailability.Value = 270
        End If

        If (tbAvailability.Value > 270) And (tbAvailability.Value <= 285) Then
            tbAvailability.Value = 270
        End If

        If (tbAvailability.Value > 285) And (tbAvailability.Value < 300) Then
            tbAvailability.Value = 300
        End If

        ' Pads the number to three characters when it has fewer than three digits. After snapping,
        ' 30, 60 and 90 show as 030, 060 and 090, giving "Interval (060 seconds):", while 120 and
        ' above show as they are.
        labIntervalAvailability.Text = "Interval (" & IIf(Len(tbAvailability.Value.ToString) > 2, tbAvailability.Value.ToString, "0" & tbAvailability.Value.ToString) & " seconds):"
    End Sub

    ''' <summary>
    ''' Uses the same snapping as the availability handler: 45 or less gives 30, and other values go
    ''' to the nearest multiple of 30 up to 300, with ties rounding down, so 135 becomes 120 and 136
    ''' becomes 150.
    ''' </summary>
    Private Sub tbMonitoring_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMonitoring.EditValueChanged
        If (tbMonitoring.Value <= 45) Then
            tbMonitoring.Value = 30
        End If

        If (tbMonitoring.Value > 45) And (tbMonitoring.Value < 60) Then
            tbMonitoring.Value = 60
        End If

        If (tbMonitoring.Value > 60) And (tbMonitoring.Value <= 75) Then
            tbMonitoring.Value = 60
        End If

        If (tbMonitoring.Value > 75) And (tbMonitoring.Value < 90) Then
            tbMonitoring.Value = 90
        End If

        If (tbMonitoring.Value > 90) And (tbMonitoring.Value <= 105) Then
            tbMonitoring.Value = 90
        End If

        If (tbMonitoring.Value > 105) And (tbMonitoring.Value < 120) Then
            tbMonitoring.Value = 120
        End If

        If (tbMonitoring.Value > 120) And (tbMonitoring.Value <= 135) Then
            tbMonitoring.Value = 120
        End If

        If (tbMonitoring.Value > 135) And (tbMonitoring.Value < 150) Then
            tbMonitoring.Value = 150
        End If

        If (tbMonitoring.Value > 150) And (tbMonitoring.Value <= 165) Then
            tbMonitoring.Value = 150
        End If

        If (tbMonitoring.Value > 165) And (tbMonitoring.Value < 180) Then
            tbMonitoring.Value = 180
        End If

        If (tbMonitoring.Value > 180) And (tbMonitoring.Value <= 195) Then
            tbMonitoring.Value = 180
        End If

        If (tbMonitoring.Value > 195) And (tbMonitoring.Value < 210) Then
            tbMonitoring.Value = 210
        End If

        If (tbMonitoring.Value > 210) And (tbMonitoring.Value <= 225) Then
            tbMonitoring.Value = 210
        End If

        If (tbMonitoring.Value > 225) And (tbMonitoring.Value < 240) Then
            tbMonitoring.Value = 240
        End If

        If (tbMonitoring.Value > 240) And (tbMonitoring.Value <= 255) Then
            tbMonitoring.Value = 240
        End If

        If (tbMonitoring.Value > 255) And (tbMonitoring.Value < 270) Then
            tbMonitoring.Value = 270
        End If

        If (tbMonitoring.Value > 270) And (tbMonitoring.Value <= 285) Then
            tbMonitoring.Value = 270
        End If

        If (tbMonitoring.Value > 285) And (tbMonitoring.Value < 300) Then
            tbMonitoring.Value = 300
        End If

        ' Uses the same three-character padding as the availability label, so 90 shows as 090 and
        ' 210 as 210.
        labIntervalMonitoring.Text = "Interval (" & IIf(Len(tbMonitoring.Value.ToString) > 2, tbMonitoring.Value.ToString, "0" & tbMonitoring.Value.ToString) & " seconds):"
    End Sub

    ''' <summary>
    ''' Applies the same rules to the events trackbar: 285 becomes 270, 286 becomes 300, and
    ''' anything over 300 passes through untouched.
    ''' </summary>
    Private Sub tbEvents_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbEvents.EditValueChanged
        If (tbEvents.Value <= 45) Then
            tbEvents.Value = 30
        End If

        If (tbEvents.Value > 45) And (tbEvents.Value < 60) Then
            tbEvents.Value = 60
        End If

        If (tbEvents.Value > 60) And (tbEvents.Value <= 75) Then
            tbEvents.Value = 60
        End If

        If (tbEvents.Value > 75) And (tbEvents.Value < 90) Then
            tbEvents.Value = 90
        End If

        If (tbEvents.Value > 90) And (tbEvents.Value <= 105) Then
            tbEvents.Value = 90
        End If

        If (tbEvents.Value > 105) And (tbEvents.Value < 120) Then
            tbEvents.Value = 120
        End If

        If (tbEvents.Value > 120) And (tbEvents.Value <= 135) Then
            tbEvents.Value = 120
        End If

        If (tbEvents.Value > 135) And (tbEvents.Value < 150) Then
            tbEvents.Value = 150
        End If

        If (tbEvents.Value > 150) And (tbEvents.Value <= 165) Then
            tbEvents.Value = 150
        End If

        If (tbEvents.Value > 165) And (tbEvents.Value < 180) Then
            tbEvents.Value = 180
        End If

        If (tbEvents.Value > 180) And (tbEvents.Value <= 195) Then
            tbEvents.Value = 180
        End If

        If (tbEvents.Value > 195) And (tbEvents.Value < 210) Then
            tbEvents.Value = 210
        End If

        If (tbEvents.Value > 210) And (tbEvents.Value <= 225) Then
            tbEvents.Value = 210
        End If

        If (tbEvents.Value > 225) And (tbEvents.Value < 240) Then
            tbEvents.Value = 240
        End If

        If (tbEvents.Value > 240) And (tbEvents.Value <= 255) Then
            tbEvents.Value = 240
        End If

        If (tbEvents.Value > 255) And (tbEvents.Value < 270) Then
            tbEvents.Value = 270
        End If

        If (tbEvents.Value > 270) And (tbEvents.Value <= 285) Then
            tbEvents.Value = 270
        End If

        If (tbEvents.Value > 285) And (tbEvents.Value < 300) Then
            tbEvents.Value = 300
        End If

        ' Uses the same label format as the other second-based intervals, e.g. "Interval (030
        ' seconds):" after any value up to 45.
        labIntervalEvents.Text = "Interval (" & IIf(Len(tbEvents.Value.ToString) > 2, tbEvents.Value.ToString, "0" & tbEvents.Value.ToString) & " seconds):"
    End Sub

    Private Sub tbCleanup_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbCleanup.EditValueChanged
        ' Does no snapping here. The value is padded to two characters only, so 5 shows as 05
        ' minutes and 15 shows as 15.
        labIntervalCleanup.Text = "Interval (" & IIf(Len(tbCleanup.Value.ToString) > 1, tbCleanup.Value.ToString, "0" & tbCleanup.Value.ToString) & " minutes):"
    End Sub

    Private Sub tbdiscovery_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDiscovery.EditValueChanged
        ' The nested IIf pads to three characters: one digit gets two zeros (5 becomes 005), two
        ' digits get one (12 becomes 012), and three or more digits pass through.
        labIntervalDiscovery.Text = "Interval (" & IIf(Len(tbDiscovery.Value.ToString) > 2, tbDiscovery.Value.ToString, IIf(Len(tbDiscovery.Value.ToString) = 1, "00" & tbDiscovery.Value.ToString, "0" & tbDiscovery.Value.ToString)) & " hours):"
    End Sub


    ''' <summary>
    ''' Acts on frmMain's shared timer immediately rather than waiting for Accept. The Stop button
    ''' is enabled before it takes focus, because a disabled control cannot receive focus.
    ''' </summary>
    Private Sub cmdStartAvailability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartAvailability.Click
        frmMain.tmAvailability.Enabled = True
        frmMain.tmAvailability.Start()
        cmdStartAvailability.Enabled = False
        cmdStopAvailability.Enabled = True
        cmdStopAvailability.Focus()
    End Sub

    ''' <summary>
    ''' Focus moves to the re-enabled Start button before Stop is disabled, so focus does not stay
    ''' on the control that is being switched off.
    ''' </summary>
    Private Sub cmdStopAvailability_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopAvailability.Click
        frmMain.tmAvailability.Stop()
        frmMain.tmAvailability.Enabled = False
        cmdStartAvailability.Enabled = True
        cmdStartAvailability.Focus()
        cmdStopAvailability.Enabled = False
    End Sub

    ''' <summary>
    ''' Follows the same pattern as availability for the monitoring timer: after this click only the
    ''' Stop button of the pair is enabled.
    ''' </summary>
    Private Sub cmdStartMonitoring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartMonitoring.Click
        frmMain.tmMonitoring.Enabled = True
        frmMain.tmMonitoring.Start()
        cmdStartMonitoring.Enabled = False
        cmdStopMonitoring.Enabled = True
        cmdStopMonitoring.Focus()
    End Sub

    ''' <summary>
    ''' Starts frmMain's events timer right away; the new interval chosen on the trackbar is not
    ''' applied here, only saved by Accept.
    ''' </summary>
    Private Sub cmdStartEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartEvents.Click
        frmMain.tmEvents.Enabled = True
        frmMain.tmEvents.Start()
        cmdStartEvents.Enabled = False
        cmdStopEvents.Enabled = True
        cmdStopEvents.Focus()
    End Sub

    ''' <summary>
    ''' Starts the cleanup timer on frmMain and hands focus to the enabled Stop button.
    ''' </summary>
    Private Sub cmdStartCleanup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartCleanup.Click
        frmMain.tmCleanup.Enabled = True
        frmMain.tmCleanup.Start()
        cmdStartCleanup.Enabled = False
        cmdStopCleanup.Enabled = True
        cmdStopCleanup.Focus()
    End Sub

    ''' <summary>
    ''' Starts the reporting timer. Accept saves only an auto-start flag for reporting, with no
    ''' interval value.
    ''' </summary>
    Private Sub cmdStartReporting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStartReporting.Click
        frmMain.tmReporting.Enabled = True
        frmMain.tmReporting.Start()
        cmdStartReporting.Enabled = False
        cmdStopReporting.Enabled = True
        cmdStopReporting.Focus()
    End Sub

    ''' <summary>
    ''' Stops and disables frmMain's monitoring timer, then re-enables Start and moves focus to it
    ''' before disabling Stop.
    ''' </summary>
    Private Sub cmdStopMonitoring_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopMonitoring.Click
        frmMain.tmMonitoring.Stop()
        frmMain.tmMonitoring.Enabled = False
        cmdStartMonitoring.Enabled = True
        cmdStartMonitoring.Focus()
        cmdStopMonitoring.Enabled = False
    End Sub

    ''' <summary>
    ''' Uses the same stop sequence for the events timer; the order of the focus and disable steps
    ''' matters for the same reason as in the availability handler.
    ''' </summary>
    Private Sub cmdStopEvents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopEvents.Click
        frmMain.tmEvents.Stop()
        frmMain.tmEvents.Enabled = False
        cmdStartEvents.Enabled = True
        cmdStartEvents.Focus()
        cmdStopEvents.Enabled = False
    End Sub

    ''' <summary>
    ''' Stops the cleanup timer. This takes effect even if the form is later closed with Cancel.
    ''' </summary>
    Private Sub cmdStopCleanup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopCleanup.Click
        frmMain.tmCleanup.Stop()
        frmMain.tmCleanup.Enabled = False
        cmdStartCleanup.Enabled = True
        cmdStartCleanup.Focus()
        cmdStopCleanup.Enabled = False
    End Sub

    ''' <summary>
    ''' Stops the reporting timer and restores the Start button as the only enabled one of the pair.
    ''' </summary>
    Private Sub cmdStopReporting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStopReporting.Click
        frmMain.tmReporting.Stop()
        frmMain.tmReporting.Enabled = False
        cmdStartReporting.Enabled = True
        cmdStartReporting.Focus()
        cmdStopReporting.Enabled = False
    End Sub

    ''' <summary>
    ''' Copies the checkbox and trackbar values into My.Settings first and only then calls
    ''' WorkerStartup, so anything that routine reads from My.Settings sees the accepted values.
    ''' Reversing the order would let it read the previous ones.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        My.Settings.AutoStartAvailability = chkAutoAvailability.Checked
        My.Settings.AutoStartMonitoring = chkAutoMonitoring.Checked
        My.Settings.AutoStartEvents = chkAutoEvents.Checked
        My.Settings.AutoStartDiscovery = chkAutoDiscovery.Checked
        My.Settings.AutoStartCleanup = chkAutoCleanup.Checked
        My.Settings.AutoStartReporting = chkAutoReporting.Checked
        ' Saves the snapped trackbar values in seconds for availability, monitoring and events,
        ' while discovery is saved in hours and cleanup in minutes, matching the units shown on
        ' their labels.
        My.Settings.IntervalAvailability = tbAvailability.Value
        My.Settings.IntervalMonitoring = tbMonitoring.Value
        My.Settings.IntervalEvents = tbEvents.Value
        My.Settings.IntervalDiscovery = tbDiscovery.Value
        My.Settings.IntervalCleanup = tbCleanup.Value
        My.Settings.SmartPolling = chkSmartPolling.Checked
        WorkerStartup()
        ' Closing comes last, so the form stays open until WorkerStartup returns.
        Me.Close()
    End Sub
#End Region

End Class
