''' <summary>
''' Form that closes itself when its Cancel button is clicked.
''' </summary>
Public Class frmWebOptions

    ''' <summary>
    ''' Only closes; this handler saves or applies nothing.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

End Class
