''' <summary>
''' About box that, once shown, fills its info label with the application version, credit lines and
''' the host computer's name in upper case.
''' </summary>
Public Class frmAbout

    ''' <summary>
    ''' Fills the label in the Shown handler; each pair of vbCrLf puts a blank line between entries.
    ''' </summary>
    Private Sub frmAbout_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        'Set the info
        labInfo.Text = "Dordalin Rex v" & My.Application.Info.Version.ToString() & _
     vbCrLf & vbCrLf & "Written by Jane Doe" & vbCrLf & vbCrLf & "Example Software" & vbCrLf & vbCrLf & _
            "2008" & vbCrLf & vbCrLf & "Host: " & My.Computer.Name.ToUpper()
    End Sub

End Class
