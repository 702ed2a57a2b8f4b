' Handles the main form's context-menu and ribbon commands that send or save what the user is
' looking at: chart snapshots and browser pages are e-mailed, the events grid is exported to PDF,
' HTML or text, and active alerts are marked cleared in the local database. Every e-mail handler
' first shows frmRecipients modally, then reads the shared Recipients and AddComment values, and
' sends nothing when Recipients is empty. Chart images are written into fldWork before submitEmail
' is called, so the path handed to it points at a freshly written image. Each handler catches its
' own exceptions and passes the message to SRError rather than letting them escape the event.
Imports DevExpress
Imports DevExpress.Skins
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraBars
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Contextual Menus"

#Region "Charts"

    ''' <summary>
    ''' Emails a snapshot of the chDiskTrend chart. My.Settings.HTMLImageFormat picks the format: 0
    ''' gives DiskTrend.png, any other value gives DiskTrend.jpg. The same name is used for the file
    ''' in fldWork and in the IMG tag, so the body refers to the image by bare file name while the
    ''' full path goes in the fourth argument.
    ''' </summary>
    Private Sub cmdEmailSnapshot6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmailSnapshot6.Click

        ' Catch Errs below reuses this local rather than declaring a new exception variable.
        Dim Errs As Exception

        Try
            ' ShowDialog is modal, so Recipients and AddComment are read only after the recipient
            ' dialog has closed.
            frmRecipients.ShowDialog()

            ' An empty Recipients skips the export, the send and the status message.
            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Every send of this chart writes to the same file name in fldWork.
                    chDiskTrend.ExportToImage(fldWork & "\DiskTrend.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Disk Trend chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=DiskTrend.png />", fldWork & "\DiskTrend.png", "Any")
                    Else
                        ' With a comment, each vbCrLf becomes <BR>. For example, "Check" & vbCrLf
                        ' & "disk" turns into "Check<BR>disk", followed by <BR><HR><BR> and then
                        ' the chart caption. Other characters in the comment pass through
                        ' unchanged.
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Disk Trend chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=DiskTrend.png />", fldWork & "\DiskTrend.png", "Any")
                    End If
                Else
                    ' Any HTMLImageFormat value other than 0 lands here and produces a JPEG. The
                    ' .jpg extension is used in both the file name and the IMG tag.
                    chDiskTrend.ExportToImage(fldWork & "\DiskTrend.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Disk Trend chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=DiskTrend.jpg />", fldWork & "\DiskTrend.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Disk Trend chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=DiskTrend.jpg />", fldWork & "\DiskTrend.jpg", "Any")
                    End If
                End If
                ' Reports that the message was submitted, not that it was delivered. It is reached
                ' only if the export and submitEmail did not throw.
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch Errs
            ' Failures in the dialog, the export or the send all end here, and the success message
            ' is not shown.
            SRError(Errs.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the disk-trend snapshot, but for chMemory, with Memory.png or Memory.jpg as the
    ''' file and IMG name.
    ''' </summary>
    Private Sub cmdEmailSnapshot4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmailSnapshot4.Click

        Dim Errs As Exception

        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    chMemory.ExportToImage(fldWork & "\Memory.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Memory Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Memory.png />", fldWork & "\Memory.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Memory Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Memory.png />", fldWork & "\Memory.png", "Any")
                    End If
                Else
                    chMemory.ExportToImage(fldWork & "\Memory.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Memory Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Memory.jpg />", fldWork & "\Memory.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Memory Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Memory.jpg />", fldWork & "\Memory.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same flow as the disk-trend snapshot, but for chRoundTrip, with Roundtrip.png or
    ''' Roundtrip.jpg as the file and IMG name.
    ''' </summary>
    Private Sub cmdEmailSnapshot5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmailSnapshot5.Click

        Dim Errs As Exception

        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    chRoundTrip.ExportToImage(fldWork & "\Roundtrip.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Ping Roundtrip chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Roundtrip.png />", fldWork & "\Roundtrip.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Ping Roundtrip chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Roundtrip.png />", fldWork & "\Roundtrip.png", "Any")
                    End If
                Else
                    chRoundTrip.ExportToImage(fldWork & "\Roundtrip.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Ping Roundtrip chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Roundtrip.jpg />", fldWork & "\Roundtrip.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Ping Roundtrip chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Roundtrip.jpg />", fldWork & "\Roundtrip.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Same flow as the disk-trend snapshot, but for chDisks, with Disks.png or Disks.jpg as the
    ''' file and IMG name.
    ''' </summary>
    Private Sub cmdEmailSnapshot2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmailSnapshot2.Click
        Dim Errs As Exception

        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    chDisks.ExportToImage(fldWork & "\Disks.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Disk Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Disks.png />", fldWork & "\Disks.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Disk Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Disks.png />", fldWork & "\Disks.png", "Any")
                    End If
                Else
                    chDisks.ExportToImage(fldWork & "\Disks.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Disk Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Disks.jpg />", fldWork & "\Disks.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Disk Utilization chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Disks.jpg />", fldWork & "\Disks.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the disk-trend snapshot, but for chAvailability, with Availability.png or
    ''' Availability.jpg as the file and IMG name.
    ''' </summary>
    Private Sub cmdEmailSnapshot1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmailSnapshot1.Click
        Dim Errs As Exception

        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    chAvailability.ExportToImage(fldWork & "\Availability.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Availability chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Availability.png />", fldWork & "\Availability.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Availability chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Availability.png />", fldWork & "\Availability.png", "Any")
                    End If
                Else
                    chAvailability.ExportToImage(fldWork & "\Availability.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Availability chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Availability.jpg />", fldWork & "\Availability.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Availability chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=Availability.jpg />", fldWork & "\Availability.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try
    End Sub

#End Region

#Region "Grid Control"

    ''' <summary>
    ''' Exports the gcEvents grid to a PDF file the user picks. dlgSave is shared with the HTML and
    ''' text exports, so Title, Filter and FileName are reset on every call. Clearing FileName stops
    ''' the last export's name from being offered again.
    ''' </summary>
    Private Sub cmdNodeEventsExportPDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNodeEventsExportPDF.Click
        Dim Errs As Exception

        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            ' Any result other than Cancel goes on to export, using whatever FileName the dialog
            ' returned.
            If dlgSave.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                gcEvents.ExportToPdf(dlgSave.FileName)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the PDF export, writing the grid as HTML under an .htm filter.
    ''' </summary>
    Private Sub cmdNodeEventsExportHTML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNodeEventsExportHTML.Click
        Dim Errs As Exception

        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                gcEvents.ExportToHtml(dlgSave.FileName)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as the PDF export, writing the grid's contents as plain text under a .txt
    ''' filter.
    ''' </summary>
    Private Sub cmdNodeEventsExportTXT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNodeEventsExportTXT.Click
        Dim Errs As Exception

        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                gcEvents.ExportToText(dlgSave.FileName)
            End If
        Catch Errs
            SRError(Errs.Message)
        End Try
    End Sub

#End Region

#Region "Browser Contextual Menu Items"

    ''' <summary>
    ''' The Back, Forward, Print and Save As items each forward to one WebBrowser control: wbMain,
    ''' wbRecentAlerts, wbAlerts or wbEvents. GoBack and GoForward return False without navigating
    ''' when there is no page to move to, and that result is ignored here.
    ''' </summary>
    Private Sub cmdBrowserCMBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowserCMBack.Click
        wbMain.GoBack()
    End Sub

    Private Sub cmdBrowserCMForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowserCMForward.Click
        wbMain.GoForward()
    End Sub

    Private Sub cmdBrowserCMPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowserCMPrint.Click
        ' Opens the browser control's own print dialog for the page currently loaded.
        wbMain.ShowPrintDialog()
    End Sub

    Private Sub cmdBrowserCMSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowserCMSaveAs.Click
        ' Opens the browser control's own Save As dialog, so the file location and format are
        ' chosen there.
        wbMain.ShowSaveAsDialog()
    End Sub

    Private Sub cmdCMRecentAlertsWBBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMRecentAlertsWBBack.Click
        wbRecentAlerts.GoBack()
    End Sub

    Private Sub cmdCMRecentAlertsWBForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMRecentAlertsWBForward.Click
        wbRecentAlerts.GoForward()
    End Sub

    Private Sub cmdCMRecentAlertsWBPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMRecentAlertsWBPrint.Click
        wbRecentAlerts.ShowPrintDialog()
    End Sub

    Private Sub cmdCMRecentAlertsWBSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMRecentAlertsWBSaveAs.Click
        wbRecentAlerts.ShowSaveAsDialog()
    End Sub

    Private Sub cmdCMAlertsWBBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMAlertsWBBack.Click
        wbAlerts.GoBack()
    End Sub

    Private Sub cmdCMAlertsWBForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMAlertsWBForward.Click
        wbAlerts.GoForward()
    End Sub

    Private Sub cmdCMAlertsWBPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMAlertsWBPrint.Click
        wbAlerts.ShowPrintDialog()
    End Sub

    Private Sub cmdCMAlertsWBSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMAlertsWBSaveAs.Click
        wbAlerts.ShowSaveAsDialog()
    End Sub

    Private Sub cmdCMEventsWBBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMEventsWBBack.Click
        wbEvents.GoBack()
    End Sub

    Private Sub cmdCMEventsWBForward_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMEventsWBForward.Click
        wbEvents.GoForward()
    End Sub

    Private Sub cmdCMEventsWBPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMEventsWBPrint.Click
        wbEvents.ShowPrintDialog()
    End Sub

    Private Sub cmdCMEventsWBSaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMEventsWBSaveAs.Click
        wbEvents.ShowSaveAsDialog()
    End Sub

    ''' <summary>
    ''' Emails the page shown in wbMain as the message body, not as an attachment, which is why the
    ''' attachment argument is an empty string. Every apostrophe is stripped from DocumentText
    ''' first, so "don't" arrives as "dont".
    ''' </summary>
    Private Sub cmdBrowserCMEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowserCMEmail.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If AddComment = "" Then
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(wbMain.DocumentText, "'", ""), "", "Any")
                Else
                    ' With a comment, it is prepended with the same <BR> conversion and
                    ' <BR><HR><BR> separator used for chart snapshots.
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>" & Replace(wbMain.DocumentText, "'", ""), "", "Any")
                End If
                ' Shown only when submitEmail returned without throwing.
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the main browser e-mail handler, but the body is taken from wbRecentAlerts.
    ''' </summary>
    Private Sub cmdCMRecentAlertsWBEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMRecentAlertsWBEmail.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If AddComment = "" Then
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(wbRecentAlerts.DocumentText, "'", ""), "", "Any")
                Else
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>" & Replace(wbRecentAlerts.DocumentText, "'", ""), "", "Any")
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the main browser e-mail handler, but the body is taken from wbAlerts.
    ''' </summary>
    Private Sub cmdCMAlertsWBEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMAlertsWBEmail.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If AddComment = "" Then
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(wbAlerts.DocumentText, "'", ""), "", "Any")
                Else
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>" & Replace(wbAlerts.DocumentText, "'", ""), "", "Any")
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the main browser e-mail handler, but the body is taken from wbEvents.
    ''' </summary>
    Private Sub cmdCMEventsWBEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCMEventsWBEmail.Click
        Try
            frmRecipients.ShowDialog()

            If Recipients <> "" Then
                If AddComment = "" Then
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(wbEvents.DocumentText, "'", ""), "", "Any")
                Else
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>" & Replace(wbEvents.DocumentText, "'", ""), "", "Any")
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

#End Region

#End Region

#Region "Ribbons"

#Region "Alerts"

    ''' <summary>
    ''' Asks for confirmation, then marks every alert with Cleared = 0 as cleared in one UPDATE
    ''' against srdb2, and on success sets PreviousAlertCount to 0.
    ''' </summary>
    Private Sub cmdClearAlerts_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdClearAlerts.ItemClick
        Dim X As Integer = 0
        ' MsgBox returns a MsgBoxResult, stored here in an Integer and compared with
        ' MsgBoxResult.Yes. Any other answer leaves the alerts untouched.
        X = MsgBox("Mark all active alerts as cleared?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")
        If X = MsgBoxResult.Yes Then
            Dim Connection As SqlClient.SqlConnection
            ' Connect_Auth = True uses a SQL login with the stored user name and password;
            ' otherwise it uses Windows integrated security. Both strings attach Data\srdb2.mdf
            ' from the application folder as a user instance on Connect_Server\Connect_Instance.
            If My.Settings.Connect_Auth = True Then
                Connection = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                Connection = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            ' The connection is built before the Try, so the Finally block can dispose it even
            ' when Open or the UPDATE throws.
            Try
                Connection.Open()
                Dim Command As New SqlClient.SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = @ClearedDateTime, ClearedData = 'Cleared by user.' WHERE Cleared = 0", Connection)
                ' The time is passed once as a parameter, so every row cleared by this statement
                ' gets the same ClearedDateTime from CurrentTime().
                Command.Parameters.AddWithValue("@ClearedDateTime", CurrentTime())
                ' WHERE Cleared = 0 excludes rows already cleared, so a repeat run touches only
                ' alerts raised since the last clear. With no active alerts it updates zero rows
                ' and still reports success.
                Command.ExecuteNonQuery()
                Command.Dispose()
                Connection.Close()
                SRInfo("Active alerts have been cleared")
                ' Reached only after a successful UPDATE; if an exception occurs,
                ' PreviousAlertCount keeps its old value.
                PreviousAlertCount = 0
            Catch Errs As Exception
                SRError(Errs.Message)
            Finally
                ' Runs on success and on failure. When the Try throws, this is what releases the
                ' connection, because the explicit Close is skipped.
                Connection.Dispose()
            End Try
        End If
    End Sub

#End Region

#End Region

End Class
