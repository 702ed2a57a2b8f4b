''' <summary>
''' Lets the user view and change application settings for startup behaviour, administrative email,
''' the grab length in minutes and the HTML image format. When the form is shown, each control is
''' filled from My.Settings. Accept cleans and checks the email address, then writes each control
''' back to My.Settings and closes. Cancel closes without writing anything. The grab trackbar snaps
''' its value to one of a few fixed minute counts and keeps its label in step.
''' </summary>
Public Class frmSystemOptions

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmSystemOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            With Me
                .chkMinimizeOnStartup.Checked = My.Settings.Startup_Minimize
                .chkStoredConnection.Checked = My.Settings.Startup_Connect
                .chkAdministrativeEmails.Checked = My.Settings.AdminEmail_Enabled
                .txtAdministrativeEmailAddress.Text = My.Settings.AdminEmail_Address

                .tbGrab.Value = My.Settings.AtAGlance_Grab_Size
                ' Values shorter than three characters get a leading zero, so 60 reads "Grab (060
                ' minutes):" and 120 stays "Grab (120 minutes):".
                labGrab.Text = "Grab (" & IIf(Len(tbGrab.Value.ToString) > 2, tbGrab.Value.ToString, "0" & tbGrab.Value.ToString) & " minutes):"

                .rgImageFormat.SelectedIndex = My.Settings.HTMLImageFormat
            End With
        Catch ex As Exception
            ' A load failure is reported through SRError and the form stays open, keeping whatever
            ' controls were already filled.
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        With Me
            ' Apostrophes are removed before the blank check, so an address made only of
            ' apostrophes is rejected as blank.
            .txtAdministrativeEmailAddress.Text = Replace(.txtAdministrativeEmailAddress.Text, "'", "")
        End With
        If chkAdministrativeEmails.Checked = True Then
            If txtAdministrativeEmailAddress.Text = "" Then
                SRError("Administrative email field cannot be blank when enabled.")
                Exit Sub
            End If
        End If
        ' If writing a setting fails, the error is shown but the form still closes.
        Try
            With Me
                My.Settings.Startup_Minimize = .chkMinimizeOnStartup.Checked
                My.Settings.Startup_Connect = .chkStoredConnection.Checked
                My.Settings.AdminEmail_Enabled = .chkAdministrativeEmails.Checked
                My.Settings.AdminEmail_Address = .txtAdministrativeEmailAddress.Text

                My.Settings.AtAGlance_Grab_Size = .tbGrab.Value
                My.Settings.HTMLImageFormat = .rgImageFormat.SelectedIndex
            End With
        Catch ex As Exception
            SRError(ex.Message)
        End Try

        Me.Close()
    End Sub

    Private Sub tbGrab_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbGrab.EditValueChanged
        ' Snaps to 60, 120, 180, 240 or 300: for example 100 becomes 120, 140 becomes 120 and 160
        ' becomes 180.
        If tbGrab.Value <= 90 Then tbGrab.Value = 60
        If tbGrab.Value > 90 And tbGrab.Value < 120 Then tbGrab.Value = 120
        If tbGrab.Value > 120 And tbGrab.Value <= 150 Then tbGrab.Value = 120
        If tbGrab.Value > 150 And tbGrab.Value < 180 Then tbGrab.Value = 180
        If tbGrab.Value > 180 And tbGrab.Value <= 210 Then tbGrab.Value = 180
        If tbGrab.Value > 210 And tbGrab.Value < 240 Then tbGrab.Value = 240
        If tbGrab.Value > 240 And tbGrab.Value <= 270 Then tbGrab.Value = 240
        If tbGrab.Value > 270 And tbGrab.Value < 300 Then tbGrab.Value = 300
        labGrab.Text = "Grab (" & IIf(Len(tbGrab.Value.ToString) > 2, tbGrab.Value.ToString, "0" & tbGrab.Value.ToString) & " minutes):"
    End Sub

End Class
