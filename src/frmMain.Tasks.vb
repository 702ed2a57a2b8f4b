Imports System.Data.SqlClient
Imports System.Math
Imports System.IO

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Events"

#Region "Tasks: System Tray"

    ''' <summary>
    ''' Triggered when user mouse-double_cliks on the system tray icon
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Changes the state of the interface into the full application
    ''' </remarks>
    Private Sub niMain_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles niMain.MouseDoubleClick
        ' Show comes first because the form may be hidden in the tray; maximizing a hidden form
        ' would not bring it back.
        Me.Show()
        Me.Focus()
        Me.WindowState = FormWindowState.Maximized
    End Sub

#End Region

#Region "Tasks: Menu Options"

    ''' <summary>
    ''' Triggered when the user selects the "Worker Controls" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdWorkerControl_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdWorkerControl.ItemClick
        ' Only this dialog is blocked once the evaluation has expired. The other option dialogs
        ' stay available.
        If EvalExpired Then
            SRInfo("Your evaluation has expired. The Workers will no longer function." & vbCrLf & "Please purchase a Dordalin Rex license to continue.")
        Else
            frmWorkerCtrl.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "System Options" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSystemOptions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdSystemOptions.ItemClick
        frmSystemOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Ping Options" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPingOptions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPingOptions.ItemClick
        frmPingOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Monitoring Options" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdMonitoringOptions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdMonitoringOptions.ItemClick
        frmMonitoringOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Mail Servers" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdMailServers_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdMailServers.ItemClick
        frmMailServers.ShowDialog()
    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Group Add" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGroupAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupAdd.ItemClick
        frmAddGroup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Group Properties" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGroupProperties_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupProperties.ItemClick

        ' An empty ActiveGroup means nothing is selected, and the dialogs that act on the current
        ' group are not opened.
        If ActiveGroup = "" Then
            SRError("There is no active group.")
        Else
            frmGroupProperties.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Group Rename" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGroupRename_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupRename.ItemClick

        If ActiveGroup = "" Then
            SRError("There is no active group.")
        Else
            frmRenameGroup.ShowDialog()
        End If


    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Node Add" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdNodeAdd_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeAdd.ItemClick

        'disable rediscovery flag 
        Rediscovering = False
        ' The flag is cleared on every open, so frmAddNodes never starts with a value left from an
        ' earlier path.
        frmAddNodes.ShowDialog()


    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Node Rename" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdNodeRename_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeRename.ItemClick

        ' An empty ActiveNode means no node is selected, and the rename dialog is not opened.
        If ActiveNode = "" Then
            SRError("There is no active node.")
        Else
            frmRenameNode.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Triggered when the user selects the "Branding Options" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdBrandingOptions_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdBrandingOptions.ItemClick
        frmBrandingOptions.ShowDialog()
    End Sub

#End Region

#Region "Tasks: System"

    ''' <summary>
    ''' Triggered when the system tick event occurs for Ping.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tmAvailability_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmAvailability.Tick

        ' A new pass starts only when the previous one has finished; RunWorkerAsync on a busy
        ' worker would throw. A tick that lands during a pass is simply dropped.
        If bwAvailability.IsBusy Then
        Else
            ' The progress bar is set back to 0 before each new pass, so it shows only the current
            ' run.
            labProgAvailability.EditValue = 0
            bwAvailability.RunWorkerAsync()
        End If

    End Sub

#End Region

#Region "Tasks: Left Sidebar"

    ''' <summary>
    ''' Triggered when the user selects the "Group Delete" option.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGroupRemove_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupRemove.ItemClick

        'value of MsgBox window
        Dim Answer As Integer = 0

        If ActiveGroup = "" Then
            SRError("There is no active group.")
        Else
            'show msgbox and assign value
            Answer = MsgBox("Remove '" & ActiveGroup & "' and all contained data?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")
            'determine msgbox result
            If Answer = vbYes Then
                ' Both branches attach Data\srdb2.mdf from the program folder as a user instance.
                ' Connect_Auth picks a SQL login from settings over Windows integrated security.
                Dim SQLC As SqlConnection
                'OPEN THE DB
                'build the connection string
                If My.Settings.Connect_Auth Then
                    SQLC = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    SQLC = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If

                Dim SqlC2 As SqlCommand = Nothing
                Try
                    Dim CCount As Int64 = 0
                    SQLC.Open()

                    SqlC2 = New SqlCommand("DELETE FROM Groups WHERE Name = @Name", SQLC)
                    SqlC2.Parameters.AddWithValue("@Name", ActiveGroup)
                    ' CCount is the number of Groups rows this statement deleted. Every group with
                    ' that exact name goes, and zero is reported without error when none match.
                    CCount = SqlC2.ExecuteNonQuery
                    SqlC2.Dispose()

                    SQLC.Close()

                    ' The log entry is written even when no row matched.
                    SRLog("Group " & ActiveGroup & " removed.", 0)
                    SRInfo(CCount & " record(s) deleted")

                Catch ex As Exception
                    SRError(ex.Message)
                Finally
                    If SqlC2 IsNot Nothing Then SqlC2.Dispose()
                    SQLC.Close()
                    SQLC.Dispose()
                End Try
                ' The sidebar is rebuilt after both success and failure, so it always reloads from
                ' the database after a removal attempt.
                BuildNavBar()
            End If
        End If


    End Sub

#End Region

#Region "Tasks: Help"

    ''' <summary>
    ''' Triggered when the user selects "About Dordalin Rex".
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdDordalinRex_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdDordalinRex.ItemClick
        frmAbout.ShowDialog()
    End Sub

#End Region

#Region "Tasks"
    ''' <summary>
    ''' Triggered when the "Remove Node" item is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdNodeRemove_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeRemove.ItemClick

        'value of MsgBox window
        Dim Answer As Integer = 0

        ' Returns early, so neither the prompt nor the database connection is reached without a
        ' selected node.
        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        End If

        'show msgbox and assign value
        Answer = MsgBox("Remove '" & ActiveNode & "' and all associated data?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")
        'determine msgbox result
        If Answer = vbYes Then
            Dim SQLC As SqlConnection
            'OPEN THE DB
            'build the connection string
            If My.Settings.Connect_Auth Then
                SQLC = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                SQLC = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Dim SqlC2 As SqlCommand = Nothing
            Try
                Dim CCount As Int64 = 0
                SQLC.Open()

                ' Nodes are matched on display name, so every node sharing that display name is
                ' deleted together.
                SqlC2 = New SqlCommand("DELETE FROM Nodes WHERE Node_DisplayName = @DisplayName", SQLC)
                SqlC2.Parameters.AddWithValue("@DisplayName", ActiveNode)
                CCount = SqlC2.ExecuteNonQuery
                SqlC2.Dispose()

                SQLC.Close()

                SRLog("Node " & ActiveNode & " removed.", 0)
                SRInfo(CCount & " record(s) deleted")

            Catch ex As Exception
                SRError(ex.Message)
            Finally
                If SqlC2 IsNot Nothing Then SqlC2.Dispose()
                SQLC.Close()
                SQLC.Dispose()
            End Try

            ' Rebuilt whether or not the delete succeeded, so the tree reflects what the database
            ' now holds.
            BuildNavBar()
        End If

    End Sub

    ''' <summary>
    ''' Triggered when the "Role Pattern Editor" item is clicked
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Open the Role Pattern Editor and allow the user to edit or create their own string-based patterns.
    ''' </remarks>
    Private Sub cmdRolePatternEditor_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdRolePatternEditor.ItemClick
        frmRolePatternEditor.ShowDialog()
    End Sub

#End Region

#Region "HTML Viewer"

#Region "Browser Task Events"
    ''' <summary>
    ''' Triggered when the "Go" button is clicked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Browse to the website provided in the address bar.
    ''' </remarks>
    Private Sub cmdBrowserGo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowserGo.Click
        If txtURL.Text = "" Then Exit Sub
        ' The text is passed to Navigate unchanged; no scheme is added.
        wbMain.Navigate(txtURL.Text)
    End Sub

    ''' <summary>
    ''' Triggered when the "Back" button is clicked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Load the last website in the browser history.
    ''' </remarks>
    Private Sub cmdBrowserBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowserBack.Click
        Try
            ' Any exception is swallowed, so with no history the button does nothing visible.
            wbMain.GoBack()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Triggered when the "Forward" button is clicked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Load the next website in the browser history.
    ''' </remarks>
    Private Sub cmdBrowserForward_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowserForward.Click
        Try
            wbMain.GoForward()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Triggered when the "Print" button is clicked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Print the current web page within the WebBrowser control.
    ''' </remarks>
    Private Sub cmdBrowserPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowserPrint.Click
        Try
            ' Failures from the print dialog are swallowed without a message.
            wbMain.ShowPrintDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Triggered when the "Save" button is clicked.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Save the current web page as a new file.
    ''' </remarks>
    Private Sub cmdBrowserSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBrowserSave.Click
        Try
            wbMain.ShowSaveAsDialog()
        Catch ex As Exception

        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Triggered just before the page is rendered
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' The purpose here is to update the address bar with the URL of the newly loaded page.
    ''' </remarks>
    Private Sub wbMain_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbMain.DocumentCompleted
        ' This fires for each frame as well as the page, but always writes the top-level Url, so
        ' after redirects the bar shows the address actually loaded.
        txtURL.Text = wbMain.Url.ToString
    End Sub

    ''' <summary>
    ''' Triggered on every key-up in the address bar
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Allow for the enter key as a "Go"
    ''' </remarks>
    Private Sub txtURL_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtURL.KeyUp
        ' Enter in the address bar behaves exactly like the Go button, including ignoring an empty
        ' address.
        If e.KeyCode = Keys.Enter Then
            If txtURL.Text = "" Then Exit Sub
            wbMain.Navigate(txtURL.Text)
        End If
    End Sub

#End Region

#End Region

#Region "Class View - Submenu Options"

#Region "Node Settings"

    ''' <summary>
    ''' Triggered when the "To HTML" option is selected from the Node submenu
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Triggers a class to generate an HTML file for the active node.
    ''' </remarks>
    Private Sub cmdNodeHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeHTML.ItemClick

        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        Else
            Dim Node As New clsNode

            ' The record is looked up by the display name held in ActiveNode, and the export works
            ' from whatever that lookup loaded.
            Node.GetRecordByName(ActiveNode)
            Node.ToHTML()

        End If
    End Sub

    ''' <summary>
    ''' Triggered when the "To Text" option is selected from the Node submenu.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Triggers a class to generate a plain-text file for the active node.
    ''' </remarks>
    Private Sub cmdNodeTxt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)

        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        Else
            Dim Node As New clsNode

            Node.GetRecordByName(ActiveNode)
            Node.ToTXT()

        End If

    End Sub

    ''' <summary>
    ''' Triggered when the "Ping Node" option is selected from the Node submenu.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Triggers a request to ping the active node with the timeout defined in Settings.
    ''' </remarks>
    Private Sub cmdPingNode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPingNode.ItemClick

        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        Else
            Dim Node As New clsNode
            Dim Proc As ProcessStartInfo

            ' Only Node_Host from the loaded record is used to build the ping command.
            Node.GetRecordByName(ActiveNode)

            'setup the process
            Proc = New ProcessStartInfo
            Proc.WindowStyle = ProcessWindowStyle.Normal
            Proc.FileName = "ping.exe"
            ' The host is wrapped in double quotes with any embedded quotes removed, so a host
            ' with spaces stays one argument and cannot end the quoting early. -t pings until the
            ' window is closed, and -w passes the timeout setting as given.
            Proc.Arguments = """" & Replace(Node.Node_Host, """", "") & """ -t -w " & My.Settings.Ping_PingTimeout

            'start the process
            Process.Start(Proc)
        End If

    End Sub

    ''' <summary>
    ''' Triggered when the "Reboot Node" option is selected from the Node submenu.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' Triggers a request to reboot the system (if supported and dependency is met).
    ''' Should catch and handle unsuccessful requests.
    ''' </remarks>
    Private Sub cmdRebootNode_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdRebootNode.ItemClick
        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        Else
            Dim Node As New clsNode

            Dim Answer As Integer
            Dim oSvc As Object
            Dim oSvcs As Object
            Dim oSvr As Object

            Node.GetRecordByName(ActiveNode)

            ' Nodes with Node_Class 2 are refused before any prompt or connection attempt.
            If Node.Node_Class = 2 Then
                SRError("The active node does not support this request.")
            Else
                'test the dependency
                If My.Settings.Monitoring_Dependency = True Then
                    If Node.NodeUp = False Then
                        SRError("Node is not responding to ping - connection aborted.")
                        Exit Sub
                    End If
                End If

                ' With a YesNo box only Yes (6) or No (7) can come back, so anything other than 7
                ' carries on. Both prompts must pass before WMI is touched.
                Answer = 0
                'show msgbox and assign value
                Answer = MsgBox("Reboot '" & ActiveNode & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirm")
                'determine msgbox result
                If Answer = vbNo Then
                    'they clicked No - get out of Dodge
                    Exit Sub
                End If

                'confirm
                'show msgbox and assign value
                Answer = MsgBox("Pressing 'Yes' will reboot " & ActiveNode & ". Are you sure?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirm")
                'determine msgbox result
                If Answer = vbNo Then
                    'they clicked No - get out of Dodge
                    Exit Sub
                End If

                ' The wait cursor is put back on both the success path and the catch path below. A
                ' new exit between here and there must also reset it.
                Me.Cursor = Cursors.WaitCursor

                'attempt a reboot through WMI
                Try

                    Dim ObjSWbemLocator As Object = CreateObject("WbemScripting.SWbemLocator")

                    ' WMI refuses alternate credentials on local connections, so a host of
                    ' "localhost" in any letter case connects as the current user. Any other host
                    ' uses the node's stored account.
                    If StrComp(Node.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                        oSvr = ObjSWbemLocator.ConnectServer(Node.Node_Host, "root\cimv2")
                    Else
                        ' The omitted argument is the locale. The authority string is
                        ' "ntlmdomain:" followed by the node's domain, so an empty domain gives
                        ' just "ntlmdomain:".
                        oSvr = ObjSWbemLocator.ConnectServer(Node.Node_Host, "root\cimv2", Node.Node_Username, Node.Node_Password, , "ntlmdomain:" & Node.Node_Domain)
                    End If

                    ' Win32_OperatingSystem is queried as a collection, so Reboot is called on
                    ' every instance returned. The return code of Reboot is not read, so the
                    ' success message only means no exception was raised.
                    oSvcs = oSvr.ExecQuery("SELECT * FROM Win32_OperatingSystem")
                    For Each oSvc In oSvcs
                        oSvc.Reboot()
                    Next oSvc

                    Me.Cursor = Cursors.Default
                    SRInfo("Reboot request successfully sent")

                Catch ex As Exception
                    Me.Cursor = Cursors.Default
                    SRError(ex.Message)
                End Try
            End If
        End If
    End Sub

#End Region

#End Region

End Class
