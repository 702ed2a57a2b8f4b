' Runs periodic discovery of stale nodes on a background worker and drives the report-builder
' controls on the main form. tmDiscovery starts bwDiscovery whenever it is idle. DoWork counts the
' matching Nodes rows, sends that total with progress code 0, then reruns the same query,
' rediscovers each node and sends the running index with code 1; ProgressChanged turns those codes
' into progress bar and label updates on the UI thread. The report buttons validate the fields,
' resolve branding, group, node and contact names to IDs, and fill a clsReport. The filled report
' is then saved, run and shown in the browser tab, or checked for a stored record before
' scheduling.
Imports System.IO
Imports System.Data.SqlClient

Imports System.ComponentModel


Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Moves focus to the alert grid as soon as the pointer enters it, so input such as the mouse
    ''' wheel reaches the grid without a click first.
    ''' </summary>
    Private Sub gcNodeAlerts_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcNodeAlerts.MouseEnter
        gcNodeAlerts.Focus()
    End Sub
    Private Sub tmDiscovery_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmDiscovery.Tick
        ' RunWorkerAsync throws if the worker is still running, so ticks that arrive during a slow
        ' discovery pass are skipped rather than starting a second pass.
        If bwDiscovery.IsBusy <> True Then
            bwDiscovery.RunWorkerAsync()
        End If

    End Sub
    ''' <summary>
    ''' Runs on a worker thread, so it never touches form controls directly and reports all progress
    ''' through ReportProgress. ReportProgress requires WorkerReportsProgress to be enabled on
    ''' bwDiscovery.
    ''' </summary>
    Private Sub bwDiscovery_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwDiscovery.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim cmdCount As SqlCommand
        Dim cnXML As SqlConnection
        Dim rdrCount As SqlDataReader
        Dim rdrXML As SqlDataReader
        Dim iNumRecords As Long
        Dim iCurrentRecord As Long
        Dim objNode As clsNode

        Try

            ' Connect_Auth chooses SQL login with the stored user name and password; otherwise
            ' Windows integrated security is used. Both branches attach srdb2.mdf from the Data
            ' folder beside the executable as a user instance.
            If My.Settings.Connect_Auth = True Then
                cnXML = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\" & "srdb2.mdf" & ";" & _
                    "User ID=" & My.Settings.Connect_Username & ";" & _
                    "Password=" & My.Settings.Connect_Password & ";" & _
                    "User Instance=True;" & _
                    "Initial Catalog=srdb2;")
            Else
                cnXML = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" & "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\" & "srdb2.mdf" & ";" & _
                    "Integrated Security=True;" & _
                    "User Instance=True;" & _
                    "Initial Catalog=srdb2;")
            End If
            cnXML.Open()

            ' Selects nodes with Node_Class below 2 whose Node_Updated is older than
            ' IntervalDiscovery hours. DATEDIFF counts hour boundaries crossed, so with an
            ' interval of 24 a node 25 boundaries old qualifies and one exactly 24 old does not.
            ' The same command object serves both the counting pass and the work pass.
            cmdCount = New SqlCommand("SELECT * FROM Nodes " & _
                "WHERE Node_Class < 2 AND DATEDIFF(hour,Node_Updated,GETDATE()) > @Interval " & _
                "ORDER BY Node_Class,Node_DisplayName", cnXML)
            cmdCount.Parameters.AddWithValue("@Interval", My.Settings.IntervalDiscovery)
            ' The first reader is used only to count rows, because a data reader gives no row
            ' count before it is read through.
            rdrCount = cmdCount.ExecuteReader
            iNumRecords = 0
            If rdrCount.HasRows Then
                Do While rdrCount.Read
                    iNumRecords = iNumRecords + 1
                Loop
            Else
                ' When no node is stale, the pass ends without any progress report, so the bar
                ' keeps its previous state. The Finally block still runs after Exit Sub.
                rdrCount.Close()
                cnXML.Close()
                Exit Sub
            End If
            rdrCount.Close()
            ' Code 0 carries the total, which ProgressChanged uses as the bar maximum.
            worker.ReportProgress(0, iNumRecords)

            iCurrentRecord = 0
            ' Executes the query a second time. CloseConnection makes closing this reader also
            ' close cnXML.
            rdrXML = cmdCount.ExecuteReader(CommandBehavior.CloseConnection)
            If rdrXML.HasRows Then
                Do While rdrXML.Read
                    objNode = New clsNode
                    ' Each node is reloaded by its ID and then discovered synchronously on this
                    ' thread, so one slow node delays every node after it.
                    objNode.GetRecordByID(rdrXML.Item("NodeID"))
                    objNode.DiscoverNode_Worker()

                    iCurrentRecord = iCurrentRecord + 1
                    ' Code 1 carries the number of nodes done so far. For example, five nodes send
                    ' 1, 2, 3, 4 and 5.
                    worker.ReportProgress(1, iCurrentRecord)
                Loop
            End If
            ' A final code 0 with 100 resets the bar maximum to 100 and the label to 0, which
            ' marks the end of the pass.
            worker.ReportProgress(0, 100)
            rdrXML.Close()
            cmdCount.Dispose()

        Catch ex As Exception
            ' Any failure, whether connecting, querying or discovering a node, abandons the
            ' remaining nodes for this pass and is logged at level 4. Those nodes still match the
            ' query on the next tick.
            SRLog(ex.Message, 4)

        Finally
            ' The IsNot Nothing checks are needed because an early exception leaves later objects
            ' unassigned.
            If rdrXML IsNot Nothing Then rdrXML.Close()
            If rdrCount IsNot Nothing Then rdrCount.Close()
            If cmdCount IsNot Nothing Then cmdCount.Dispose()
            If cnXML IsNot Nothing Then cnXML.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Runs on the UI thread, so it may set controls. ProgressPercentage is used here as a message
    ''' code, not as a percentage.
    ''' </summary>
    Private Sub bwDiscovery_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwDiscovery.ProgressChanged

        Try
            If e.ProgressPercentage = 0 Then
                ' UserState is an Object holding a Long, and VB converts it implicitly when it is
                ' assigned to Maximum.
                progDiscovery.Maximum = e.UserState
                progDiscovery.Minimum = 0
                labProgDiscovery.EditValue = 0
            Else
                ' Shows the running node count. For example, after the third node the label reads
                ' 3.
                labProgDiscovery.EditValue = e.UserState
            End If
        Catch ex As Exception
            SRLog(ex.Message, 4)
        End Try

    End Sub
    ''' <summary>
    ''' Returns an empty string when the report fields are fit to save. Otherwise it returns one
    ''' bullet line per problem, and callers treat any non-empty result as failure.
    ''' </summary>
    Public Function ValidateReportSave() As String
        Dim result As String

        ' Single quotes are stripped from the controls themselves. The user sees the edited text,
        ' and every later step that reads these controls gets quote-free values.
        lstReportName.Text = Replace(lstReportName.Text, "'", "")
        txtReportSaveTo.Text = Replace(txtReportSaveTo.Text, "'", "")
        txtReportSubject.Text = Replace(txtReportSubject.Text, "'", "")
        txtReportComment.Text = Replace(txtReportComment.Text, "'", "")

        result = ""

        ' A report name is required for saving because the saved record is later found by name.
        If lstReportName.Text = "" Then
            ' The first message has no leading newline and each later one is prefixed with
            ' vbNewLine. The result is one bullet per line with no blank first line.
            If result = "" Then
                result = result & Chr(StyleBullet) & " Report Name"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " Report Name"
            End If
        End If

        ' "<None>" marks an empty selection in both lists. Report type index 1 needs a node, and
        ' every other type needs a group. For example, type 1 with only a node passes, while type
        ' 0 with only a node fails with the group message.
        If lstReportGroup.Text = "<None>" And lstReportNode.Text = "<None>" Then
            If result = "" Then
                result = result & Chr(StyleBullet) & " No Target"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " No Target"
            End If
        Else
            If lstReportGroup.Text = "<None>" Then
                If rgReportType.SelectedIndex <> 1 Then
                    If result = "" Then
                        result = result & Chr(StyleBullet) & " Selected report requires a group target"
                    Else
                        result = result & vbNewLine & Chr(StyleBullet) & " Selected report requires a group target"
                    End If

                End If
            End If

            If lstReportNode.Text = "<None>" Then
                If rgReportType.SelectedIndex = 1 Then
                    If result = "" Then
                        result = result & Chr(StyleBullet) & " Selected report requires a node target"
                    Else
                        result = result & vbNewLine & Chr(StyleBullet) & " Selected report requires a node target"
                    End If
                End If
            End If
        End If


        ' A folder is demanded only when save-as is ticked, and contacts only when email is
        ' ticked.
        If chkReportSaveAs.Checked = True And txtReportSaveTo.Text = "" Then
            If result = "" Then
                result = result & Chr(StyleBullet) & " Folder Path"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " Folder Path"
            End If
        End If

        If chkReportEmail.Checked = True And lstReportContacts.CheckedItems.Count = 0 Then
            If result = "" Then
                result = result & Chr(StyleBullet) & " Email Contacts"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " Email Contacts"
            End If
        End If

        Return result

    End Function
    ''' <summary>
    ''' Applies the same checks as ValidateReportSave except the report name, so an unnamed report
    ''' can still be run once.
    ''' </summary>
    Public Function ValidateReportRun() As String
        Dim result As String

        lstReportName.Text = Replace(lstReportName.Text, "'", "")
        txtReportSaveTo.Text = Replace(txtReportSaveTo.Text, "'", "")
        txtReportSubject.Text = Replace(txtReportSubject.Text, "'", "")
        txtReportComment.Text = Replace(txtReportComment.Text, "'", "")

        result = ""

        If lstReportGroup.Text = "<None>" And lstReportNode.Text = "<None>" Then
            If result = "" Then
                result = result & Chr(StyleBullet) & " No Target"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " No Target"
            End If
        Else
            If lstReportGroup.Text = "<None>" Then
                If rgReportType.SelectedIndex <> 1 Then
                    If result = "" Then
                        result = result & Chr(StyleBullet) & " Selected report requires a group target"
                    Else
                        result = result & vbNewLine & Chr(StyleBullet) & " Selected report requires a group target"
                    End If

                End If
            End If

            If lstReportNode.Text = "<None>" Then
                If rgReportType.SelectedIndex = 1 Then
                    If result = "" Then
                        result = result & Chr(StyleBullet) & " Selected report requires a node target"
                    Else
                        result = result & vbNewLine & Chr(StyleBullet) & " Selected report requires a node target"
                    End If
                End If
            End If
        End If


        If chkReportSaveAs.Checked = True And txtReportSaveTo.Text = "" Then
            If result = "" Then
                result = result & Chr(StyleBullet) & " Folder Path"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " Folder Path"
            End If
        End If

        If chkReportEmail.Checked = True And lstReportContacts.CheckedItems.Count = 0 Then
            If result = "" Then
                result = result & Chr(StyleBullet) & " Email Contacts"
            Else
                result = result & vbNewLine & Chr(StyleBullet) & " Email Contacts"
            End If
        End If

        Return result

    End Function
    ''' <summary>
    ''' Period index 10 is the only choice that enables the custom start and end pickers. The save
    ''' and run handlers read those pickers only for this index.
    ''' </summary>
    Private Sub rgReportPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgReportPeriod.SelectedIndexChanged
        If rgReportPeriod.SelectedIndex = 10 Then
            dtReportStartDate.Enabled = True
            dtReportStartTime.Enabled = True
            dtReportEndDate.Enabled = True
            dtReportEndTime.Enabled = True
        Else
            dtReportStartDate.Enabled = False
            dtReportStartTime.Enabled = False
            dtReportEndDate.Enabled = False
            dtReportEndTime.Enabled = False
        End If
    End Sub
    Private Sub cmdReportClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportClear.Click
        ClearReportForm()
    End Sub
    ''' <summary>
    ''' Choosing a folder also ticks save-as, so validation will then expect this path to be
    ''' present.
    ''' </summary>
    Private Sub cmdReportBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportBrowse.Click
        If dlgFolder.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            txtReportSaveTo.Text = dlgFolder.SelectedPath
            chkReportSaveAs.Checked = True
        End If

    End Sub
    ''' <summary>
    ''' Validates the form, builds a clsReport from the current controls, and stores it with
    ''' PutRecord. The form is then cleared whatever PutRecord returns.
    ''' </summary>
    Private Sub cmdReportSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportSave.Click
        Dim sValidate As String
        Dim objBrand As clsBranding
        Dim lngBrand As Long
        Dim objGroup As clsGroup
        Dim lngGroup As Long
        Dim objNode As clsNode
        Dim lngNode As Long
        Dim objReport As clsReport
        Dim sStartDate As String
        Dim sEndDate As String
        Dim sEmailContacts As String
        Dim objContact As clsContact
        Dim iContact As Long
        Dim sResults As String

        sValidate = ValidateReportSave()
        If sValidate <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & sValidate)
        Else
            Try
                ' Appends a trailing backslash so file names can be joined directly, for example
                ' "C:\Reports" becomes "C:\Reports\". InStrRev returns the 1-based position of the
                ' last backslash, which equals Length when the path already ends with one. Errors
                ' here are ignored and the save continues.
                If txtReportSaveTo.Text <> "" Then
                    If InStrRev(txtReportSaveTo.Text, "\") <> txtReportSaveTo.Text.Length Then
                        txtReportSaveTo.Text = txtReportSaveTo.Text & "\"
                    End If
                End If
            Catch ex As Exception

            End Try

            objReport = New clsReport
            objBrand = New clsBranding
            lngBrand = 0
            ' Branding is looked up even when the list is blank, and whatever BrandingID the
            ' lookup leaves is stored. Group and node IDs stay 0 when their list shows "<None>".
            objBrand.GetRecordByName(lstReportBranding.Text)
            lngBrand = objBrand.BrandingID

            objGroup = New clsGroup
            lngGroup = 0
            If lstReportGroup.Text <> "<None>" Then
                objGroup.GetRecordByName(lstReportGroup.Text)
                lngGroup = objGroup.GroupID
            End If

            objNode = New clsNode
            lngNode = 0
            If lstReportNode.Text <> "<None>" Then
                objNode.GetRecordByName(lstReportNode.Text)
                lngNode = objNode.NodeID
            End If

            sStartDate = ""
            sEndDate = ""
            If rgReportPeriod.SelectedIndex = 10 Then
                ' Joins the separate date and time pickers into one "yyyy-MM-dd HH:mm:ss" string.
                ' CDate throws if a picker's text cannot be parsed as a date.
                sStartDate = Format(CDate(dtReportStartDate.Text), "yyyy-MM-dd") & " " & Format(CDate(dtReportStartTime.Text), "HH:mm:ss")
                sEndDate = Format(CDate(dtReportEndDate.Text), "yyyy-MM-dd") & " " & Format(CDate(dtReportEndTime.Text), "HH:mm:ss")
            End If

            sEmailContacts = ""
            If chkReportEmail.Checked = True Then
                If lstReportContacts.CheckedItems.Count > 0 Then
                    ' Each checked contact name is resolved to its ID and the IDs are joined with
                    ' commas. For example, contacts with IDs 4, 9 and 12 give "4,9,12".
                    For iContact = 0 To lstReportContacts.CheckedItems.Count - 1
                        objContact = New clsContact
                        objContact.GetRecordByName(lstReportContacts.CheckedItems(iContact).ToString)

                        If sEmailContacts = "" Then
                            sEmailContacts = objContact.ContactID.ToString
                        Else
                            sEmailContacts = sEmailContacts & "," & objContact.ContactID.ToString
                        End If

                    Next
                End If
            End If

            With objReport
                .Name = lstReportName.Text
                .GroupID = lngGroup
                .NodeID = lngNode
                .BrandingID = lngBrand
                .Type = rgReportType.SelectedIndex
                .Period = rgReportPeriod.SelectedIndex
                .Starting = sStartDate
                .Ending = sEndDate
                ' In VB, CInt of a Boolean gives -1 for True and 0 for False, so SaveAs and Email
                ' receive -1 or 0.
                .SaveAs = CInt(chkReportSaveAs.Checked)
                .SaveTo = txtReportSaveTo.Text
                .Email = CInt(chkReportEmail.Checked)
                .EmailContacts = sEmailContacts
                .Subject = txtReportSubject.Text
                .Comment = txtReportComment.Text

            End With

            ' PutRecord's result maps to a message: "New", "Update" and "Cancel" are recognised,
            ' and any other text is shown as an error.
            sResults = objReport.PutRecord()

            Select Case sResults
                Case "New"
                    SRInfo("A new record was created")
                Case "Update"
                    SRInfo("An existing record was updated")
                Case "Cancel"
                    SRInfo("Record creation was cancelled")
                Case Else
                    SRInfo("The following error occurred: " & sResults)
            End Select

            ClearReportForm()
        End If


    End Sub
    ''' <summary>
    ''' Builds the report exactly as the save handler does, but with the name optional and nothing
    ''' stored. The report is run immediately and its output is opened in the browser tab.
    ''' </summary>
    Private Sub cmdReportRunNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportRunNow.Click
        Dim sValidate As String
        Dim objBrand As clsBranding
        Dim lngBrand As Long
        Dim objGroup As clsGroup
        Dim lngGroup As Long
        Dim objNode As clsNode
        Dim lngNode As Long
        Dim objReport As clsReport
        Dim sStartDate As String
        Dim sEndDate As String
        Dim sEmailContacts As String
        Dim objContact As clsContact
        Dim iContact As Long

        sValidate = ValidateReportRun()
        If sValidate <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & sValidate)
        Else
            Try
                If txtReportSaveTo.Text <> "" Then
                    If InStrRev(txtReportSaveTo.Text, "\") <> txtReportSaveTo.Text.Length Then
                        txtReportSaveTo.Text = txtReportSaveTo.Text & "\"
                    End If
                End If
            Catch ex As Exception

            End Try

            objReport = New clsReport
            objBrand = New clsBranding
            lngBrand = 0
            objBrand.GetRecordByName(lstReportBranding.Text)
            lngBrand = objBrand.BrandingID

            objGroup = New clsGroup
            lngGroup = 0
            If lstReportGroup.Text <> "<None>" Then
                objGroup.GetRecordByName(lstReportGroup.Text)
                lngGroup = objGroup.GroupID
            End If

            objNode = New clsNode
            lngNode = 0
            If lstReportNode.Text <> "<None>" Then
                objNode.GetRecordByName(lstReportNode.Text)
                lngNode = objNode.NodeID
            End If

            sStartDate = ""
            sEndDate = ""
            If rgReportPeriod.SelectedIndex = 10 Then
                sStartDate = Format(CDate(dtReportStartDate.Text), "yyyy-MM-dd") & " " & Format(CDate(dtReportStartTime.Text), "HH:mm:ss")
                sEndDate = Format(CDate(dtReportEndDate.Text), "yyyy-MM-dd") & " " & Format(CDate(dtReportEndTime.Text), "HH:mm:ss")
            End If

            sEmailContacts = ""
            If chkReportEmail.Checked = True Then
                If lstReportContacts.CheckedItems.Count > 0 Then
                    For iContact = 0 To lstReportContacts.CheckedItems.Count - 1
                        objContact = New clsContact
                        objContact.GetRecordByName(lstReportContacts.CheckedItems(iContact).ToString)

                        If sEmailContacts = "" Then
                            sEmailContacts = objContact.ContactID.ToString
                        Else
                            sEmailContacts = sEmailContacts & "," & objContact.ContactID.ToString
                        End If

                    Next
                End If
            End If

            With objReport
                .Name = lstReportName.Text
                .GroupID = lngGroup
                .NodeID = lngNode
                .BrandingID = lngBrand
                .Type = rgReportType.SelectedIndex
                .Period = rgReportPeriod.SelectedIndex
                .Starting = sStartDate
                .Ending = sEndDate
                .SaveAs = CInt(chkReportSaveAs.Checked)
                .SaveTo = txtReportSaveTo.Text
                .Email = CInt(chkReportEmail.Checked)
                .EmailContacts = sEmailContacts
                .Subject = txtReportSubject.Text
                .Comment = txtReportComment.Text

            End With

            ' RunReport runs on the UI thread, so the wait cursor is the only feedback while the
            ' form is blocked.
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            RunReport(objReport)
            Me.Cursor = Windows.Forms.Cursors.Default

            ' FinalPath is read after RunReport returns and is joined directly to "index.htm", so
            ' it must already end with a separator.
            wbMain.Navigate(objReport.FinalPath & "index.htm")
            tabCtrlMain.SelectedTabPage = tabBrowser

        End If
    End Sub
    ''' <summary>
    ''' Scheduling uses the save rules and also requires a stored report with this name. A ReportID
    ''' of 0 after the lookup means no such record exists.
    ''' </summary>
    Private Sub cmdReportSchedule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReportSchedule.Click
        Dim sValidate As String
        Dim objReport As clsReport

        sValidate = ValidateReportSave()
        If sValidate <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & sValidate)
        Else

            Try
                If txtReportSaveTo.Text <> "" Then
                    If InStrRev(txtReportSaveTo.Text, "\") <> txtReportSaveTo.Text.Length Then
                        txtReportSaveTo.Text = txtReportSaveTo.Text & "\"
                    End If
                End If
            Catch ex As Exception

            End Try

            objReport = New clsReport
            objReport.GetRecordByName(lstReportName.Text)

            If objReport.ReportID = 0 Then
                SRError("This report needs to be saved before it can be scheduled.")
            Else
                ' Opens the schedule dialog modally through the form's default instance, without
                ' passing the report to it.
                frmSchedule.ShowDialog()

            End If
        End If

    End Sub
    ''' <summary>
    ''' Exports the node event summary chart to an image file in the format picked in the save
    ''' dialog.
    ''' </summary>
    Private Sub cmdEvSummExImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEvSummExImage.Click

        Try
            With dlgSave
                .Title = "Save As Image File"
                .AddExtension = True
                .Filter = "JPG files (*.jpg)|*.jpg|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif|PNG files (*.png)|*.png|TIF files (*.tif)|*.tif"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                ' FilterIndex is 1-based and follows the order of the Filter entries: 1 JPG, 2
                ' BMP, 3 GIF, 4 PNG, 5 TIF. AddExtension appends the chosen type's extension when
                ' the user types a name without one.
                Select Case dlgSave.FilterIndex
                    Case 1
                        Me.chNodeEventSummary.ExportToImage(dlgSave.FileName, Drawing.Imaging.ImageFormat.Jpeg)

                    Case 2
                        Me.chNodeEventSummary.ExportToImage(dlgSave.FileName, Drawing.Imaging.ImageFormat.Bmp)

                    Case 3
                        Me.chNodeEventSummary.ExportToImage(dlgSave.FileName, Drawing.Imaging.ImageFormat.Gif)

                    Case 4
                        Me.chNodeEventSummary.ExportToImage(dlgSave.FileName, Drawing.Imaging.ImageFormat.Png)

                    Case 5
                        Me.chNodeEventSummary.ExportToImage(dlgSave.FileName, Drawing.Imaging.ImageFormat.Tiff)

                End Select

                ' The success message follows whichever format was written. Any export exception
                ' skips it and goes to SRError instead.
                SRInfo("Image file " & dlgSave.FileName & " saved")

            End If

        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub
End Class
