''' <summary>
''' Lets the user export the log grid gcLogs to PDF, HTML, plain text or XLS, each through the one
''' shared save dialog, which a handler reconfigures (title, filter, empty file name) before showing
''' it. Cancelling the dialog ends the handler without writing anything. Any exception from the
''' dialog or the export is caught and its message passed to SRError. When the form is first shown,
''' viewLog's column filters are cleared.
''' </summary>
Public Class frmViewLog

#Region "Context Menu"
    Private Sub cmdExportPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                ' AddExtension appends the filter's extension when the typed name has none.
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                ' dlgSave is shared by every export, so clearing FileName stops the previous
                ' export's path and extension from being offered again.
                .FileName = ""
            End With
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcLogs.ExportToPdf(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcLogs.ExportToHtml(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcLogs.ExportToText(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
#End Region

    Private Sub frmViewLog_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires once, after the first display, so the grid opens with no column filter
        ' applied.
        viewLog.ClearColumnsFilter()
    End Sub

    Private Sub cmdExportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcLogs.ExportToXls(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
End Class
