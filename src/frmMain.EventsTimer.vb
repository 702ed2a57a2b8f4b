' Runs two periodic background jobs and lets the user save any of eight charts as an image file.
' Each timer tick starts its worker (bwEvents or bwPostbox) only if that worker is idle, so a slow
' run makes later ticks be skipped rather than queued. bwEvents reports progress in two phases: a
' first report with percentage 0 carries the total, and later reports carry a current value that
' is shown in labProgEvents. Every export button reuses the one shared dlgSave, resets its
' settings, and maps the chosen filter entry to an image format for its own chart. Worker-display
' failures go to SRLog and export failures go to SRError.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraCharts

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Events Background Worker "

    ''' <summary>
    ''' RunWorkerAsync is called from a timer Tick handler on the form, so this event is raised on
    ''' the UI thread, and the progress controls can be updated directly without Invoke.
    ''' </summary>
    Private Sub bwEvents_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwEvents.ProgressChanged

        Try
            ' A percentage of 0 marks the start of a run, and UserState then holds the total
            ' rather than a count. For example, a report of (0, 250) sets progEvents.Maximum to
            ' 250 and resets the label to 0. A later report of (1, 17) only shows 17 in the label.
            ' Any non-zero percentage is treated as a count report, whatever its value.
            If e.ProgressPercentage = 0 Then
                ' A UserState that cannot be converted to Integer throws here and is caught below,
                ' and the previous maximum stays in place. Maximum is set before Minimum, so the
                ' range is updated from the new total first.
                progEvents.Maximum = CInt(e.UserState)
                progEvents.Minimum = 0
                labProgEvents.EditValue = 0
            Else
                ' The value is displayed exactly as the worker passed it. This handler does not
                ' move progEvents.Value.
                labProgEvents.EditValue = e.UserState
            End If

        Catch ex As Exception
            ' The exception is logged and not rethrown, so a malformed report does not escape the
            ' event handler.
            SRLog(ex.Message, 3)
        End Try

    End Sub

    ''' <summary>
    ''' Starts one bwEvents run per timer interval, and only when the previous run has finished.
    ''' </summary>
    Private Sub tmEvents_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmEvents.Tick

        'check if worker is currently running
        If bwEvents.IsBusy Then Exit Sub

        ' The label is cleared before starting, so a count left from the previous run is not shown
        ' while the new run is still getting ready.
        labProgEvents.EditValue = 0
        ' RunWorkerAsync throws InvalidOperationException on a busy worker. The IsBusy check above
        ' prevents that, so a tick that overlaps a running job is simply dropped.
        bwEvents.RunWorkerAsync()

    End Sub

#End Region

    ''' <summary>
    ''' Saves chCPUInst as an image in the format the user picks. The seven handlers below follow
    ''' the same steps for other charts.
    ''' </summary>
    Private Sub cmdExportSnapshot7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot7.Click

        Try

            ' dlgSave is shared by all eight export handlers, so every setting is reassigned each
            ' time. Otherwise a title, filter or file name left from another use would carry over.
            With dlgSave
                .Title = "Save As Image File"
                ' With AddExtension set, a name typed without an extension gets the extension of
                ' the selected filter. For example, "cpu" saved with the PNG entry selected
                ' becomes "cpu.png".
                .AddExtension = True
                ' There are five entries. FilterIndex is 1-based and follows this order, so JPG is
                ' 1, BMP is 2, GIF is 3, PNG is 4 and TIF is 5. Reordering this string means
                ' renumbering the Case values in every export handler.
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                ' Clearing FileName keeps the path from a previous export from being offered again
                ' and overwritten by accident.
                .FileName = ""
            End With

            ' Any dialog result other than Cancel goes ahead with the export.
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' The image format comes from FilterIndex alone, not from the extension typed in
                ' the file name. For example, "a.jpg" saved with the PNG entry selected is written
                ' as PNG data.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chCPUInst.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chCPUInst.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chCPUInst.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chCPUInst.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chCPUInst.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                ' The message shows the final path, including any extension the dialog appended.
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            ' Export errors, such as an unwritable folder, are reported to the user through
            ' SRError and do not reach the worker log.
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same dialog setup and format mapping as the chCPUInst export, applied to chPagefile.
    ''' </summary>
    Private Sub cmdExportSnapshot8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot8.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' Case numbers must stay in step with the filter order assigned just above.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chPagefile.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chPagefile.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chPagefile.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chPagefile.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chPagefile.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Exports chCPU with the same shared-dialog sequence.
    ''' </summary>
    Private Sub cmdExportSnapshot3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot3.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' FilterIndex 4, the PNG entry, selects ImageFormat.Png here as in the other
                ' handlers.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chCPU.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chCPU.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chCPU.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chCPU.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chCPU.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports chDiskTrend with the same shared-dialog sequence.
    ''' </summary>
    Private Sub cmdExportSnapshot6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot6.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            ' If the user cancels, nothing is written and no message is shown.
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                Select Case dlgSave.FilterIndex
                    Case 1
                        chDiskTrend.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chDiskTrend.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chDiskTrend.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chDiskTrend.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chDiskTrend.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports chMemory with the same shared-dialog sequence.
    ''' </summary>
    Private Sub cmdExportSnapshot4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot4.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' The chosen format is passed straight to ExportToImage together with the path
                ' returned by the dialog.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chMemory.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chMemory.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chMemory.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chMemory.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chMemory.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports chRoundTrip with the same shared-dialog sequence.
    ''' </summary>
    Private Sub cmdExportSnapshot5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot5.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            ' Because dlgSave is reused, its settings are reassigned just before this call so that
            ' another handler's state does not carry over.
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                Select Case dlgSave.FilterIndex
                    Case 1
                        chRoundTrip.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chRoundTrip.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chRoundTrip.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chRoundTrip.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chRoundTrip.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports chDisks with the same shared-dialog sequence.
    ''' </summary>
    Private Sub cmdExportSnapshot2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot2.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' The same five-way mapping is applied, and only the target chart differs.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chDisks.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chDisks.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chDisks.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chDisks.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chDisks.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Exports chAvailability with the same shared-dialog sequence.
    ''' </summary>
    Private Sub cmdExportSnapshot1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportSnapshot1.Click

        Try

            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

                ' TIF is the fifth entry, so it maps to ImageFormat.Tiff.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chAvailability.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chAvailability.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chAvailability.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chAvailability.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chAvailability.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same busy guard as tmEvents_Tick, so a tick that arrives while bwPostbox is still
    ''' running is ignored rather than queued. Unlike the events timer, it resets no display before
    ''' starting.
    ''' </summary>
    Private Sub tmPostbox_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmPostbox.Tick

        If bwPostbox.IsBusy <> True Then
            ' This call is reached only when the worker is idle, which avoids the
            ' InvalidOperationException that a second concurrent start would raise.
            bwPostbox.RunWorkerAsync()
        End If
    End Sub

End Class
