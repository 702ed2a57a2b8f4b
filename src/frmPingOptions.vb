''' <summary>
''' Dialog that copies three ping settings into its controls when shown and writes them back from
''' the controls on Accept, while Cancel closes without saving.
''' </summary>
Public Class frmPingOptions

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        Try

            With Me

                ' If a value can't be converted to its setting's type, the exception skips the
                ' later assignments, and settings already assigned stay changed.
                My.Settings.Ping_PingTimeout = .txtPingTimeout.Text
                My.Settings.Ping_SecondKnockEnabled = .chkSecondKnock.Checked
                My.Settings.Ping_SecondKnockTimeout = .txtSecondKnockTimeout.Text

            End With

        Catch ex As Exception

            SRError(ex.Message)

        End Try

        ' Runs after the Catch, so the form closes even when saving failed.
        Me.Close()

    End Sub

    Private Sub frmPingOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Try

            With Me

                .txtPingTimeout.Text = My.Settings.Ping_PingTimeout
                .chkSecondKnock.Checked = My.Settings.Ping_SecondKnockEnabled
                .txtSecondKnockTimeout.Text = My.Settings.Ping_SecondKnockTimeout

            End With

        Catch ex As Exception

            SRError(ex.Message)

        End Try

    End Sub

End Class
