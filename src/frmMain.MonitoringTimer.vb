' Runs a background worker on each timer tick and shows its progress on a bar and label; a report
' with percentage 0 sets the bar's range.
Imports DevExpress.XtraEditors

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Monitoring - Background Worker Functions "

    Private Sub bwMonitoring_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwMonitoring.ProgressChanged
        Try
            ' Percentage 0 carries the total count in UserState; a non-numeric value makes CInt
            ' throw, which is logged.
            If e.ProgressPercentage = 0 Then
                progMonitoring.Maximum = CInt(e.UserState)
                progMonitoring.Minimum = 0
                labProgMonitoring.EditValue = 0
            Else
                labProgMonitoring.EditValue = e.UserState
            End If
        Catch ex As Exception
            modFunctions.SRLog(ex.Message, 2)
        End Try
    End Sub

#End Region

#Region " Monitoring - Timer Functions "

    Private Sub tmMonitoring_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmMonitoring.Tick
        ' RunWorkerAsync throws on a busy worker, so overlapping ticks are skipped.
        If bwMonitoring.IsBusy Then Exit Sub
        labProgMonitoring.EditValue = 0
        bwMonitoring.RunWorkerAsync()
    End Sub

#End Region

End Class
