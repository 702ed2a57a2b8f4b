Option Strict On
Public Class frmExternalAlerts

    ''' <summary>
    ''' Uses Shown, not Load, because Focus fails before the form is visible.
    ''' </summary>
    Private Sub frmExternalAlerts_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        'gives web browser control focus so user can use up/down arrow keys to scrolll through page
        wbExternalAlerts.Focus()
    End Sub
End Class
