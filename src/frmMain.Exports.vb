' Handles the main form's node event summary pane, its saved-report editor and its file exports.
' The two email handlers show frmRecipients modally, then read the shared Recipients and
' AddComment values. An empty Recipients sends nothing; otherwise they build an HTML body, pass it
' to submitEmail and report through SRInfo. The report handlers load a saved report into the
' editor by name, or delete it by name and then rebuild the schedule and clear the editor. Each
' export handler sets up the shared dlgSave and passes the chosen path to one grid's or tree's
' export method.
Imports System.Windows.Forms
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraTab
Imports DevExpress.Data.Browsing
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.StringWriter
Imports DevExpress.Utils

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    'Node Event Summary
    Private Sub cmdEvSummEmImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEvSummEmImage.Click
        ' The chart goes to a fixed file name in fldWork, so each send overwrites the last one.
        ' The IMG tag in the body refers to that file by its bare name, which must match the
        ' attachment path passed as the fourth argument.
        Try
            frmRecipients.ShowDialog()
            ' Recipients is read only after the modal dialog closes, so an empty value exports and
            ' sends nothing.
            If Recipients <> "" Then
                ' A setting of 0 writes EventRangeAnalysis.png. Any other value, such as 1 or 2,
                ' writes EventRangeAnalysis.jpg, and the IMG tag and attachment switch to match.
                If My.Settings.HTMLImageFormat = 0 Then
                    chNodeEventSummary.ExportToImage(fldWork & "\EventRangeAnalysis.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Event Range Analysis chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=EventRangeAnalysis.png />", fldWork & "\EventRangeAnalysis.png", "Any")
                    Else
                        ' The body is HTML, so each vbCrLf in the comment becomes <BR>. For
                        ' example, "Hi" & vbCrLf & "See chart" becomes "Hi<BR>See
                        ' chart<BR><HR><BR>Event Range Analysis chart for ..." with the image
                        ' below.
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Event Range Analysis chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=EventRangeAnalysis.png />", fldWork & "\EventRangeAnalysis.png", "Any")
                    End If
                Else
                    chNodeEventSummary.ExportToImage(fldWork & "\EventRangeAnalysis.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Event Range Analysis chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=EventRangeAnalysis.jpg />", fldWork & "\EventRangeAnalysis.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>Event Range Analysis chart for " & ActiveNode & "<BR><HR><BR><IMG SRC=EventRangeAnalysis.jpg />", fldWork & "\EventRangeAnalysis.jpg", "Any")
                    End If
                End If
                ' This runs only when submitEmail returns without throwing. It confirms the
                ' hand-off, not delivery.
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            ' Any failure in the dialog, the image export or the submission ends here, and no
            ' confirmation is shown.
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Back and forward move through the embedded browser's history. WebBrowser.GoBack and
    ''' GoForward return False and stay put when there is no entry to move to.
    ''' </summary>
    Private Sub cmdCMEvSumBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEvSumBack.Click
        wbNodeEventSummary.GoBack()
    End Sub

    Private Sub cmdCMEvSumFor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEvSumFor.Click
        wbNodeEventSummary.GoForward()
    End Sub

    Private Sub cmdCMEvSumPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEvSumPrint.Click
        ' This opens the browser's own print dialog for the page it is showing.
        wbNodeEventSummary.ShowPrintDialog()
    End Sub

    Private Sub cmdCMEvSumSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEvSumSave.Click
        ' This opens the browser's own Save As dialog, so the page is saved in whatever form that
        ' dialog offers.
        wbNodeEventSummary.ShowSaveAsDialog()
    End Sub

    Private Sub cmdCMEvSumCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEvSumCopy.Click
        ' oValue fills the value argument that ExecCommand requires, and Copy ignores it. The
        ' command copies the browser's current selection to the clipboard.
        Dim oValue = New Object
        wbNodeEventSummary.Document.ExecCommand("Copy", False, oValue)
    End Sub

    Private Sub cmdCMEvSumEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCMEvSumEmail.Click
        Try
            frmRecipients.ShowDialog()
            If Recipients <> "" Then
                If AddComment = "" Then
                    ' The body is the page's raw HTML with every single quote removed, so an
                    ' attribute such as class='x' goes out as class=x. No attachment path is
                    ' passed.
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(wbNodeEventSummary.DocumentText, "'", ""), "", "Any")
                Else
                    ' The user's comment goes above a rule, with line breaks turned into <BR>, as
                    ' in the chart email.
                    submitEmail(Recipients, "Dordalin Rex Output", Replace(AddComment, vbCrLf, "<BR>") & "<BR><HR><BR>" & Replace(wbNodeEventSummary.DocumentText, "'", ""), "", "Any")
                End If
                SRInfo("Message has been submitted for " & Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message) 'Email error
        End Try
    End Sub

    'Reports
    Private Sub lstReportName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstReportName.SelectedIndexChanged
        ' Fills the report form from the saved report whose name is selected. Any exception ends
        ' the load and is reported through SRError, and fields set before it keep their new values.
        Try
            ' aEmails holds contact IDs split from the report's comma-separated EmailContacts
            ' text.
            Dim aEmails() As String
            Dim RText As clsReport
            RText = New clsReport
            ' Every field below is read from this record after the lookup by the selected name.
            RText.GetRecordByName(lstReportName.Text)
            Dim SText As clsGroup
            SText = New clsGroup
            ' A GroupID of 0 means the report has no group, so "<None>" is shown and no lookup is
            ' made.
            If RText.GroupID = 0 Then
                lstReportGroup.Text = "<None>"
            Else
                SText.GetRecordByID(RText.GroupID)
                lstReportGroup.Text = SText.Name
            End If
            Dim NText As clsNode
            NText = New clsNode
            ' A NodeID of 0 is handled the same way as a group of 0.
            If RText.NodeID = 0 Then
                lstReportNode.Text = "<None>"
            Else
                NText.GetRecordByID(RText.NodeID)
                lstReportNode.Text = NText.Node_DisplayName
            End If
            ' The stored Type and Period are used directly as radio group indexes, so their values
            ' must follow the item order of each group.
            rgReportType.SelectedIndex = RText.Type
            rgReportPeriod.SelectedIndex = RText.Period

            ' The stored value is split on spaces. The first piece goes to the date editor and the
            ' second to the time editor; any further pieces are ignored. An empty value leaves
            ' both editors as they were. A value with no space has no aDT(1), so the load stops in
            ' the Catch.
            If Not RText.Starting = "" Then
                Dim aDT() As String
                aDT = Split(RText.Starting, " ")
                dtReportStartDate.DateTime = aDT(0)
                dtReportStartTime.Time = aDT(1)
            End If
            ' The end date and time are parsed like the start, with the same handling of empty and
            ' space-free values.
            If Not RText.Ending = "" Then
                Dim aDT() As String
                aDT = Split(RText.Ending, " ")
                dtReportEndDate.DateTime = aDT(0)
                dtReportEndTime.Time = aDT(1)
            End If
            chkReportSaveAs.Checked = RText.SaveAs
            txtReportSaveTo.Text = RText.SaveTo
            chkReportEmail.Checked = RText.Email
            Dim BText As clsBranding
            BText = New clsBranding
            ' Branding is looked up by whatever ID is stored, with no zero case, and its Name is
            ' shown.
            BText.GetRecordByID(RText.BrandingID)
            lstReportBranding.Text = BText.Name
            ' For example, "3,7" gives {"3","7"}. An empty EmailContacts gives a single empty
            ' element, so the loop below runs once and checks nothing.
            aEmails = Split(RText.EmailContacts, ",")
            Dim i As Integer
            For i = 0 To lstReportContacts.Items.Count - 1
                lstReportContacts.Items(i).CheckState = CheckState.Unchecked
            Next i
            For i = 0 To UBound(aEmails)
                Dim CText As clsContact
                CText = New clsContact
                ' Empty entries, such as from "3,,7" or a trailing comma, skip the lookup. Only a
                ' contact whose ContactID is non-zero afterwards is matched against the list.
                If aEmails(i) <> "" Then CText.GetRecordByID(aEmails(i))
                If Not CText.ContactID = 0 Then
                    Dim intItem As Integer
                    ' Matching is by contact name and ignores case, so every list item with that
                    ' name is checked. All items are cleared first, so only this report's contacts
                    ' stay checked.
                    For intItem = 0 To lstReportContacts.Items.Count - 1
                        If StrComp(CText.Name, lstReportContacts.Items(intItem).ToString, vbTextCompare) = 0 Then
                            lstReportContacts.Items(intItem).CheckState = CheckState.Checked
                        End If
                    Next intItem
                End If
            Next i
            ' Subject and comment are set last. An exception earlier in the load leaves them
            ' showing the previously selected report's text.
            txtReportSubject.Text = RText.Subject
            txtReportComment.Text = RText.Comment
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdReportRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportRemove.Click
        ' A blank name does nothing and shows no prompt.
        If Not lstReportName.Text = "" Then
            Dim intResponse As Integer = 0
            ' The delete goes ahead only when MsgBox returns vbYes.
            intResponse = MsgBox("Remove '" & lstReportName.Text & "'?", vbYesNo + vbQuestion, "Confirm")
            If intResponse = vbYes Then
                Dim sqlCnnMain As SqlClient.SqlConnection
                ' With Connect_Auth set, the connection uses the stored SQL username and password;
                ' otherwise it uses integrated security. Both attach srdb2.mdf from the Data
                ' folder under the application directory as a user instance on the configured
                ' server and instance.
                If My.Settings.Connect_Auth = True Then
                    sqlCnnMain = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    sqlCnnMain = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If
                Try
                    Dim strChange As String
                    Dim sqlCmd As SqlClient.SqlCommand
                    Dim intAffected As Long = 0
                    sqlCnnMain.Open()
                    ' The name is passed as a parameter. Every row with that name is deleted, so
                    ' duplicates go together, and the reported count can be 0, 1 or more.
                    strChange = "DELETE FROM Reports WHERE Name = @Name"
                    sqlCmd = New SqlClient.SqlCommand(strChange, sqlCnnMain)
                    sqlCmd.Parameters.AddWithValue("@Name", lstReportName.Text)
                    intAffected = sqlCmd.ExecuteNonQuery
                    ' The command is disposed and the connection closed before the count is
                    ' reported.
                    sqlCmd.Dispose()
                    sqlCnnMain.Close()
                    SRInfo(intAffected & " record(s) deleted")
                    ' The schedule is rebuilt only when the delete succeeded, because any
                    ' exception above skips this line.
                    BuildReportSchedule()
                Catch ex As Exception
                    SRError(ex.Message)
                Finally
                    ' The connection is disposed whether the delete succeeded or failed.
                    sqlCnnMain.Dispose()
                End Try
                ' The editor is cleared once the user has confirmed, even if the delete failed.
                ClearReportForm()
            End If
        End If
    End Sub

    'Exports
    Private Sub cmdExpAlertsPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpAlertsPDF.Click
        ' dlgSave is shared by every export, so Title, Filter and FileName are set each time.
        ' Clearing FileName stops the previous export's path from being offered. AddExtension
        ' appends the filter's extension when the user types none. In the HTML, TXT and XLS
        ' alert and recent-alert exports, a failed export ends with no message.
        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            ' Any result other than Cancel goes ahead. With AddExtension, a typed name such as
            ' alerts is saved as alerts.pdf.
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                ' The alerts grid writes its content to the chosen path.
                gcAlerts.ExportToPdf(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This is the same flow as the PDF export, writing the alerts grid as HTML to a .htm path.
    ''' </summary>
    Private Sub cmdExpAlertsHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpAlertsHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcAlerts.ExportToHtml(dlgSave.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This writes the alerts grid as plain text. A failure here shows no message.
    ''' </summary>
    Private Sub cmdExpAlertsTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpAlertsTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcAlerts.ExportToText(dlgSave.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The recent alerts grid is exported the same way. Of its exports, only the PDF one reports
    ''' failures.
    ''' </summary>
    Private Sub cmdExpRAlertsPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpRAlertsPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcRecentAlerts.ExportToPdf(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the recent alerts grid as HTML. A failure is silent.
    ''' </summary>
    Private Sub cmdExpRAlertsHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpRAlertsHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcRecentAlerts.ExportToHtml(dlgSave.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This writes the recent alerts grid as plain text. A failure is silent.
    ''' </summary>
    Private Sub cmdExpRAlertsTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpRAlertsTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcRecentAlerts.ExportToText(dlgSave.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This writes the alerts grid to an XLS workbook at the chosen path.
    ''' </summary>
    Private Sub cmdExpAlertsXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpAlertsXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcAlerts.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This writes the recent alerts grid to an XLS workbook. A failure is silent.
    ''' </summary>
    Private Sub cmdExpRAlertsXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExpRAlertsXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcRecentAlerts.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' This writes the group explorer grid to an XLS workbook.
    ''' </summary>
    Private Sub cmdGroupExplorerXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupExplorerXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcGroupExplorer.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
            ' Unlike most alert and recent-alert exports above, failures here and in the exports
            ' below are reported through SRError.
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the node events grid to an XLS workbook and reports any failure.
    ''' </summary>
    Private Sub cmdNodeEventsExportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNodeEventsExportXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcEvents.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The node explorer is a tree list rather than a grid, and it is exported to XLS through the
    ''' same dialog flow.
    ''' </summary>
    Private Sub cmdNEExportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNEExportXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                tlNodeExplorer.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The group alerts grid has PDF, HTML, TXT and XLS exports. All four report failures through
    ''' SRError.
    ''' </summary>
    Private Sub cmdGAlListPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGAlListPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcGroupAlerts.ExportToPdf(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the group alerts grid as HTML to a .htm path.
    ''' </summary>
    Private Sub cmdGAlListHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGAlListHTML.Click
        Try
            With dlgSave
                .Title = "Export HMTL"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcGroupAlerts.ExportToHtml(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the group alerts grid as plain text.
    ''' </summary>
    Private Sub cmdGAlListTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGAlListTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcGroupAlerts.ExportToText(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the group alerts grid to an XLS workbook.
    ''' </summary>
    Private Sub cmdGAlListXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGAlListXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcGroupAlerts.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The node alerts grid has the same four exports as the group alerts grid, and each reports
    ''' failures.
    ''' </summary>
    Private Sub cmdNAlListPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNAlListPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcNodeAlerts.ExportToPdf(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the node alerts grid as HTML to a .htm path.
    ''' </summary>
    Private Sub cmdNAlListHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNAlListHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcNodeAlerts.ExportToHtml(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the node alerts grid as plain text.
    ''' </summary>
    Private Sub cmdNAlListTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNAlListTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcNodeAlerts.ExportToText(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This writes the node alerts grid to an XLS workbook. The dialog is reset as in every other
    ''' export, so no earlier path is offered.
    ''' </summary>
    Private Sub cmdNAlListXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNAlListXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                gcNodeAlerts.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

End Class
