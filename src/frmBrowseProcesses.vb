''' <summary>
''' Lets the user pick a process and copies the chosen text into frmManageProcessKeys when they
''' accept or double-click; cancel closes without copying.
''' </summary>
Public Class frmBrowseProcesses

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' This writes to the form's default instance, not to a separately created copy.
        frmManageProcessKeys.lstProcess.Text = lstProcesses.Text
        Me.Close()
    End Sub

    Private Sub lstProcesses_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstProcesses.DoubleClick
        frmManageProcessKeys.lstProcess.Text = lstProcesses.Text
        Me.Close()
    End Sub
End Class
