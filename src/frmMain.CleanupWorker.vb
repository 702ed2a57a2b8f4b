' Handles main-window commands that purge alert and performance rows from the local SQL Server
' database file, copy browser selections, export or email charts, and switch the active group and
' node. A timer starts the background cleanup worker whenever it is idle. The worker deletes rows
' older than the configured month intervals and reports steps back to the UI thread through
' ProgressChanged, which uses the percentage argument as a flag rather than a percentage. The
' email handlers show the recipients dialog, then read the shared Recipients, AddComment,
' ActiveGroup and fldWork values to build an HTML body for submitEmail. The manual purge and the
' worker each build the same connection string, so a change to one must be made to both.
Imports System.ComponentModel
Imports System.Resources
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports System.Data.SqlClient

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Incident selector"
    Private Sub cmdPurgeClearedAlerts_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPurgeClearedAlerts.ItemClick
        Dim nConfirm As Integer

        nConfirm = MsgBox("Purge all cleared alerts?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Confirm")

        ' Any answer other than Yes, including closing the box, leaves the alerts untouched.
        If nConfirm = vbYes Then
            Dim cmd As SqlCommand
            Dim cn As SqlConnection
            If My.Settings.Connect_Auth Then
                ' Connect_Auth true uses the stored SQL login, and false uses Windows integrated
                ' security. Either way the srdb2.mdf file under the application's Data folder is
                ' attached as a user instance. The worker builds an identical string, so the two
                ' must be kept in step.
                cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                cn.Open()
                ' Removes every cleared alert regardless of age. The worker, by contrast, only
                ' removes cleared alerts older than ClearPurgeInterval months.
                cmd = New SqlCommand("DELETE FROM Alerts WHERE Cleared = 1", cn)
                cmd.ExecuteNonQuery()
                cmd.Dispose()
                cn.Close()
                ' Reached only when the delete succeeded. A failure from opening or executing goes
                ' to SRError with the exception text instead.
                SRInfo("Cleared alerts have been purged")
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                If cmd IsNot Nothing Then cmd.Dispose()
                ' Runs on both success and failure, so the connection is released even when Open
                ' or the delete throws.
                cn.Dispose()
            End Try
        End If
    End Sub
    Private Sub cmdEventTriggers_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdEventTriggers.ItemClick
        frmEventTriggers.ShowDialog()
    End Sub
    Private Sub cmdCMEventsWBCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEventsWBCopy.Click
        Dim GetUserInputYO As Object = New Object
        ' Runs the browser's Copy command, which puts the current selection in wbEvents on the
        ' clipboard. The same pattern serves the alerts, recent alerts and main browsers below.
        wbEvents.Document.ExecCommand("Copy", False, GetUserInputYO)
    End Sub
    Private Sub cmdCMAlertsWBCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMAlertsWBCopy.Click
        Dim GetUserInputYO As Object = New Object
        wbAlerts.Document.ExecCommand("Copy", False, GetUserInputYO)
    End Sub
    Private Sub cmdCMRecentAlertsWBCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMRecentAlertsWBCopy.Click
        Dim GetUserInputYO As Object = New Object
        wbRecentAlerts.Document.ExecCommand("Copy", False, GetUserInputYO)
    End Sub
#End Region
#Region "Browser"
    Private Sub cmdBrowserCMCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowserCMCopy.Click
        Dim GetUserInputYO As Object = New Object

        wbMain.Document.ExecCommand("Copy", False, GetUserInputYO)
    End Sub
    Private Sub cmdBrowserEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowserEmail.Click
        Try
            ' Recipients and AddComment are read right after this modal dialog returns. An empty
            ' Recipients means nothing is sent and no message is shown.
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If AddComment = "" Then
                    ' Every apostrophe is stripped from the page HTML before it becomes the
                    ' message body.
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(wbMain.DocumentText, "'", ""), "", "Any")
                Else
                    ' The comment's CRLF line breaks become <BR> tags, and a horizontal rule
                    ' separates the comment from the page content.
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>" & Replace(wbMain.DocumentText, "'", ""), "", "Any")
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
#End Region
#Region "Alert passthrough"
    Private Sub cmdAlertsToExternal_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdAlertsToExternal.ItemClick
        frmExternalAlerts.Show()
    End Sub
#End Region
#Region "Administration"
    Private Sub cmdManageProcessKeys_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdManageProcessKeys.ItemClick
        ' Process keys are managed per node, so the dialog opens only when ActiveNode is
        ' non-empty.
        If ActiveNode = "" Then
            SRError("There is no active node.")
        Else
            frmManageProcessKeys.ShowDialog()
        End If
    End Sub
#End Region
    Private Sub gcGroupAlerts_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gcGroupAlerts.DoubleClick
        Try
            Dim o As New clsNode
            ' Looks up the node named in the focused row, then finds its group through GroupID.
            ' The group is made active before the node. Any exception, such as a double-click with
            ' no focused row, is swallowed, which leaves the active group and node unchanged with
            ' no message.
            o.GetRecordByName(viewGroupAlerts.GetRowCellValue(viewGroupAlerts.FocusedRowHandle, "NodeName").ToString)
            Dim ox As New clsGroup
            ox.GetRecordByID(o.GroupID)
            SetActiveGroup(ox.Name)
            SetActiveNode(o.Node_DisplayName)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub gcGroupAlerts_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gcGroupAlerts.MouseEnter
        ' Gives the grid focus as soon as the pointer enters it, without a click.
        gcGroupAlerts.Focus()
    End Sub
#Region "Administration"
    Private Sub cmdDatabaseConsole_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDatabaseConsole.ItemClick
        frmDatabaseConsole.ShowDialog()
    End Sub
#End Region
    Private Sub cmdRegistration_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdRegistration.ItemClick
        frmProductLicense.ShowDialog()
    End Sub
#Region "Database cleanup"
    Private Sub tmCleanup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmCleanup.Tick
        ' Skipping while a run is in progress keeps cleanup runs from overlapping; RunWorkerAsync
        ' throws if called on a worker that is already busy.
        If bwCleanup.IsBusy Then Exit Sub
        ' Resets the step label before each run. The worker's first report then sets the bar
        ' maximum.
        labProgCleanup.EditValue = 0

        bwCleanup.RunWorkerAsync()
    End Sub
    Private Sub bwCleanup_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwCleanup.DoWork
        Dim cmd As SqlCommand
        Dim cn As SqlConnection
        Dim nBatch As Long, nInterval As Long

        Try
            ' With both purges disabled, the worker does nothing and reports no progress. The
            ' Finally block still runs, which is why both disposals test for Nothing.
            If Not My.Settings.ClearPurgeEnabled And Not My.Settings.PurgeEnabled Then Exit Sub

            ' The ReportProgress calls below throw InvalidOperationException unless bwCleanup has
            ' WorkerReportsProgress set. That exception would land in the Catch and be logged.
            Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

            If My.Settings.Connect_Auth Then
                cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            ' A percentage of 0 tells bwCleanup_ProgressChanged that the state value is a new
            ' maximum. Here the maximum is two steps: the cleared-alert purge and the performance
            ' purge.
            worker.ReportProgress(0, 2)
            If My.Settings.ClearPurgeEnabled Then
                cn.Open()
                ' DATEDIFF(month, ...) counts month boundaries crossed, not whole months elapsed.
                ' With ClearPurgeInterval 3, an alert from 10 January checked on 2 May gives 4 and
                ' is deleted. One from 31 January checked on 1 April gives 3 and is kept.
                cmd = New SqlCommand("DELETE FROM Alerts WHERE Cleared = 1 AND DATEDIFF(month,Occurred,GETDATE()) > @Interval", cn)
                cmd.Parameters.AddWithValue("@Interval", My.Settings.ClearPurgeInterval)
                nBatch = 0
                nBatch = cmd.ExecuteNonQuery()
                ' Only a non-zero count is logged, so runs that delete nothing leave no log entry.
                If nBatch > 0 Then SRLog(FormatNumber(nBatch, 0) & " cleared alerts have been purged.", enumSvcType.Information)
                cmd.Dispose()
                cn.Close()
                ' A percentage of 1 marks a step report, so the label shows step 1 of 2.
                worker.ReportProgress(1, 1)
            End If
            If My.Settings.PurgeEnabled Then
                ' nInterval adds up the deleted rows across all five performance tables, so a
                ' single total is logged.
                nInterval = 0

                ' Each table gets its own open, delete and close on the same connection object.
                ' All five use PurgeInterval with the same month-boundary rule as the alert purge.
                cn.Open()
                cmd = New SqlCommand("DELETE FROM PerfAvailability WHERE DATEDIFF(month,Reading,GETDATE()) > @Interval", cn)
                cmd.Parameters.AddWithValue("@Interval", My.Settings.PurgeInterval)
                nInterval += cmd.ExecuteNonQuery()
                cmd.Dispose()
                cn.Close()

                cn.Open()
                cmd = New SqlCommand("DELETE FROM PerfMemory WHERE DATEDIFF(month,Reading,GETDATE()) > @Interval", cn)
                cmd.Parameters.AddWithValue("@Interval", My.Settings.PurgeInterval)
                nInterval += cmd.ExecuteNonQuery()
                cmd.Dispose()
                cn.Close()

                cn.Open()
                cmd = New SqlCommand("DELETE FROM PerfPagefile WHERE DATEDIFF(month,Reading,GETDATE()) > @Interval", cn)
                cmd.Parameters.AddWithValue("@Interval", My.Settings.PurgeInterval)
                nInterval += cmd.ExecuteNonQuery()
                cmd.Dispose()
                cn.Close()

                cn.Open()
                cmd = New SqlCommand("DELETE FROM PerfProcessor WHERE DATEDIFF(month,Reading,GETDATE()) > @Interval", cn)
                cmd.Parameters.AddWithValue("@Interval", My.Settings.PurgeInterval)
                nInterval += cmd.ExecuteNonQuery()
                cmd.Dispose()
                cn.Close()

                cn.Open()
                cmd = New SqlCommand("DELETE FROM PerfDisk WHERE DATEDIFF(month,Reading,GETDATE()) > @Interval", cn)
                cmd.Parameters.AddWithValue("@Interval", My.Settings.PurgeInterval)
                nInterval += cmd.ExecuteNonQuery()
                cmd.Dispose()
                cn.Close()

                If nInterval > 0 Then SRLog(FormatNumber(nInterval, 0) & " performance records have been purged.", enumSvcType.Information)
            End If
            ' Reported whether or not either purge ran. With only PurgeEnabled set, the label
            ' jumps from 0 straight to 2.
            worker.ReportProgress(1, 2)
            ' Sets the maximum to 100 and the label back to 0, which is the state left visible
            ' between runs.
            worker.ReportProgress(0, 100)
        Catch ex As Exception
            ' Errors from any step are logged as information and not shown to the user, and the
            ' remaining steps of that run are skipped.
            SRLog(ex.Message, enumSvcType.Information)
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            If cn IsNot Nothing Then cn.Dispose()
        End Try
    End Sub
    Private Sub bwCleanup_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwCleanup.ProgressChanged
        Try
            ' ProgressPercentage is a flag, not a percentage. A value of 0 means UserState is a
            ' new maximum for progCleanup and resets the label; any other value means UserState is
            ' the step number to display. For example, the sequence (0,2), (1,1), (1,2), (0,100)
            ' gives maximum 2, then label 1, then label 2, then maximum 100 with label 0.
            If (e.ProgressPercentage = 0) Then
                progCleanup.Maximum = CInt(e.UserState)
                progCleanup.Minimum = 0
                labProgCleanup.EditValue = 0
            Else
                labProgCleanup.EditValue = e.UserState
            End If
        Catch ex As Exception
            ' A failure here, such as a non-numeric UserState, is logged rather than raised on the
            ' UI thread.
            SRLog(ex.Message, enumSvcType.Information)
        End Try
    End Sub
#End Region
#Region "Main Navigation"
    Private Sub navMain_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles navMain.MouseClick
        Try
            Dim myPoint As New Point()
            myPoint.X = e.X
            myPoint.Y = e.Y
            Dim info As New NavBarHitInfo(navMain)
            ' The hit test at the click point replaces the empty NavBarHitInfo created above. When
            ' the click is not over a group, info.Group is Nothing and the resulting exception is
            ' swallowed, so the active group stays as it was.
            info = navMain.CalcHitInfo(myPoint)

            SetActiveGroup(info.Group.Name)
            ' Choosing a group clears the active node. Node-specific commands such as process key
            ' management then report that no node is active until one is picked.
            SetActiveNode("")
        Catch ex As Exception
        End Try
    End Sub
#End Region
#Region "Group 1 Alerts 24 hours"
    Private Sub cmdG1ExportImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG1ExportImage.Click
        Try
            ' dlgSave is shared by the three chart export handlers, so each one resets the title,
            ' filter and file name before showing it. The empty FileName keeps a previous name
            ' from being offered.
            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() <> DialogResult.Cancel Then
                ' FilterIndex is 1-based and follows the order of the Filter string: 1 JPG, 2 BMP,
                ' 3 GIF, 4 PNG, 5 TIF. AddExtension appends the chosen filter's extension when the
                ' user types none.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chGroupAlerts24Hours.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chGroupAlerts24Hours.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chGroupAlerts24Hours.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chGroupAlerts24Hours.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chGroupAlerts24Hours.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                ' Shown only when ExportToImage did not throw; an export failure, such as an
                ' unwritable path, goes to SRError instead.
                SRInfo("Image file " & dlgSave.FileName & " saved")
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub
    Private Sub cmdG1EmailImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG1EmailImage.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                ' HTMLImageFormat 0 selects PNG, and any other value selects JPEG. The image is
                ' written to a fixed name in fldWork, overwriting the one from the previous send.
                ' The IMG tag refers to it by that bare file name, which must match the attachment
                ' path passed as the fourth argument.
                If My.Settings.HTMLImageFormat = 0 Then
                    chGroupAlerts24Hours.ExportToImage(fldWork & "\GroupAlerts.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Group Alerts chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupAlerts.png />", fldWork & "\GroupAlerts.png", "Any")
                    Else
                        ' The comment's line breaks become <BR>, and a rule separates the comment
                        ' from the chart caption, which names ActiveGroup.
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Group Alerts chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupAlerts.png />", fldWork & "\GroupAlerts.png", "Any")
                    End If
                Else
                    chGroupAlerts24Hours.ExportToImage(fldWork & "\GroupAlerts.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Group Alerts chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupAlerts.jpg />", fldWork & "\GroupAlerts.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Group Alerts chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupAlerts.jpg />", fldWork & "\GroupAlerts.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
#End Region
#Region "Group 2 health over 1 week"
    Private Sub cmdG2ExportImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG2ExportImage.Click
        Try
            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() <> DialogResult.Cancel Then
                ' Uses the same FilterIndex-to-format mapping as the group alerts export.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chGroupHealth.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chGroupHealth.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chGroupHealth.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chGroupHealth.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chGroupHealth.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
    Private Sub cmdG2EmailImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG2EmailImage.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                ' Follows the same format rule as the alerts chart: 0 gives PNG and anything else
                ' gives JPEG. The file is written as GroupHealth in fldWork and referenced by bare
                ' name in the IMG tag.
                If My.Settings.HTMLImageFormat = 0 Then
                    chGroupHealth.ExportToImage(fldWork & "\GroupHealth.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Group Health chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupHealth.png />", fldWork & "\GroupHealth.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Group Health chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupHealth.png />", fldWork & "\GroupHealth.png", "Any")
                    End If
                Else
                    chGroupHealth.ExportToImage(fldWork & "\GroupHealth.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Group Health chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupHealth.jpg />", fldWork & "\GroupHealth.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Group Health chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupHealth.jpg />", fldWork & "\GroupHealth.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
#End Region
#Region "Group 3 stress over 1 week"
    Private Sub cmdG3ExportImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG3ExportImage.Click
        Try
            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() <> DialogResult.Cancel Then
                ' Each index must stay aligned with its position in the Filter string above, or
                ' files get saved in a format that differs from their extension.
                Select Case dlgSave.FilterIndex
                    Case 1
                        chGroupStress.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case 2
                        chGroupStress.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case 3
                        chGroupStress.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case 4
                        chGroupStress.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case 5
                        chGroupStress.ExportToImage(dlgSave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                End Select
                SRInfo("Image file " & dlgSave.FileName & " saved")
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub
    Private Sub cmdG3EmailImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdG3EmailImage.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                ' Writes GroupStress.png or GroupStress.jpg by the same HTMLImageFormat rule. If
                ' the file name changes, the export path, the attachment path and the IMG name
                ' must change together.
                If My.Settings.HTMLImageFormat = 0 Then
                    chGroupStress.ExportToImage(fldWork & "\GroupStress.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Group Stress chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupStress.png />", fldWork & "\GroupStress.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Group Stress chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupStress.png />", fldWork & "\GroupStress.png", "Any")
                    End If
                Else
                    chGroupStress.ExportToImage(fldWork & "\GroupStress.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Group Stress chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupStress.jpg />", fldWork & "\GroupStress.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Group Stress chart for " & ActiveGroup & "<BR><HR><BR><IMG SRC=GroupStress.jpg />", fldWork & "\GroupStress.jpg", "Any")
                    End If
                End If
                ' Reported once the message has been handed to submitEmail. A failure anywhere
                ' before this point shows the exception text through SRError instead.
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
#End Region
End Class
