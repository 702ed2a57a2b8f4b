' Drives the main form's group explorer, node explorer, alert panels and chart email commands. The
' shared state is the ActiveGroup and ActiveNode names. Each handler turns these names into
' clsGroup or clsNode records and then queries or updates the database by GroupID or NodeID. Every
' database call builds a SqlConnection from My.Settings against the srdb2.mdf file in the Data
' folder under the application directory. The alert timer rebinds up to four alert grids on each
' tick, and hovering over either main alert grid pauses it until the pointer leaves. The chart
' email handlers export a chart image to fldWork and pass that file and an HTML body that names it
' to submitEmail.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraCharts
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.Utils
Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Context Sub - Group Explorer"

    ''' <summary>
    ''' Turns off monitoring for every node in the active group and clears the group's open alerts.
    ''' It needs a non-empty ActiveGroup and a Yes to the confirmation prompt.
    ''' </summary>
    Private Sub cmdGroupStopMonitoring_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupStopMonitoring.ItemClick
        If ActiveGroup = "" Then
            SRError("There is no active group.")
        Else
            Dim msgOp As Integer
            msgOp = 0
            ' MsgBox returns the button that was pressed, and the next test compares it with vbNo.
            msgOp = MsgBox("Stop monitoring '" + ActiveGroup + "'?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm")
            ' Answering No leaves the group's nodes and alerts untouched.
            If msgOp = vbNo Then
                Exit Sub
            End If

            ' The group name is resolved once, and its GroupID is the parameter for both updates
            ' below.
            Dim objGroup As New clsGroup
            objGroup.GetRecordByName(ActiveGroup)

            ' Connection String
            Dim conn As SqlConnection
            ' When Connect_Auth is True, the connection uses the SQL login stored in settings.
            ' Otherwise it uses integrated Windows security. Both forms attach the same local data
            ' file as a user instance.
            If My.Settings.Connect_Auth = True Then
                conn = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
            Else
                conn = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                conn.Open()
                ' Every node whose GroupID matches gets Node_Monitored set to 0. The ID is passed
                ' as a parameter, not spliced into the SQL text.
                Dim comm As New SqlCommand("UPDATE Nodes SET Node_Monitored=0 WHERE GroupID = @GroupID", conn)
                comm.Parameters.AddWithValue("@GroupID", objGroup.GroupID)
                comm.ExecuteNonQuery()
                comm.Dispose()
                ' The Finally below closes conn again, and calling Close on a closed SqlConnection
                ' raises no error.
                conn.Close()

                SRInfo("Monitoring stopped on " + ActiveGroup)

                ' Passing the current group name back to SetActiveGroup and an empty string to
                ' SetActiveNode leaves the group selected with no node selected.
                SetActiveGroup(ActiveGroup)
                SetActiveNode("")
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn.Close()
            End Try
            ' Resolve related alert
            Try
                ' This update sits in its own Try, so the group's open alerts are still cleared
                ' when the node update above failed. It reopens conn, which the block above always
                ' closes.
                conn.Open()
                ' Only alerts with Cleared = 0 are touched, so alerts cleared earlier keep their
                ' own ClearedDateTime and ClearedData. The timestamp comes from CurrentTime(), and
                ' the resolution text is a fixed literal.
                Dim comm As New SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = @ClearedDateTime, ClearedData = '" + "Cleared by monitoring stopped on node." + "' WHERE Cleared = 0 AND GroupID = @GroupID", conn)
                comm.Parameters.AddWithValue("@ClearedDateTime", CurrentTime())
                comm.Parameters.AddWithValue("@GroupID", objGroup.GroupID)
                comm.ExecuteNonQuery()
                comm.Dispose()
                conn.Close()
            Catch ex As Exception
                SRError(ex.Message)
            End Try
        End If
    End Sub

#End Region

#Region "Control and Timer Events and Subs - Group Explorer"

    ''' <summary>
    ''' Takes the DisplayName of the focused row. If no row is focused or the cell is empty,
    ''' GetRowCellValue gives Nothing and the handler exits without changing the active node.
    ''' </summary>
    Private Sub gcGroupExplorer_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcGroupExplorer.DoubleClick
        Dim cellValue As Object = viewGroupExplorer.GetRowCellValue(viewGroupExplorer.FocusedRowHandle, "DisplayName")
        If cellValue Is Nothing Then Exit Sub
        SetActiveNode(cellValue.ToString)
    End Sub

    Private Sub chCPU_ObjectHotTracked(ByVal sender As Object, ByVal e As DevExpress.XtraCharts.HotTrackEventArgs)

    End Sub

    ''' <summary>
    ''' Giving the control focus on mouse entry lets the mouse wheel scroll it without a click
    ''' first, because WinForms sends wheel input to the focused control.
    ''' </summary>
    Private Sub navMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles navMain.MouseEnter
        navMain.Focus()
    End Sub

    ''' <summary>
    ''' Same focus-on-hover behaviour for the group grid.
    ''' </summary>
    Private Sub gcGroupExplorer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcGroupExplorer.MouseEnter
        gcGroupExplorer.Focus()
    End Sub

#End Region

#Region "Control and Timer Events and Subs - Node Explorer"

    ''' <summary>
    ''' Same focus-on-hover behaviour for the node tree.
    ''' </summary>
    Private Sub tlNodeExplorer_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlNodeExplorer.MouseEnter
        tlNodeExplorer.Focus()
    End Sub

    ''' <summary>
    ''' Reopens the add-nodes dialog pre-filled with the active node's host, domain, credentials and
    ''' group so the node can be discovered again.
    ''' </summary>
    Private Sub cmdRediscover_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdRediscover.ItemClick
        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        End If
        Dim objNode As New clsNode
        objNode.GetRecordByName(ActiveNode)
        ' No ping is sent here. The dependency check reads objNode.NodeUp as loaded by
        ' GetRecordByName and aborts only when that value is False.
        If My.Settings.Monitoring_Dependency = True Then
            If objNode.NodeUp = False Then
                SRError("Node is not responding to ping - connection aborted.")
                Exit Sub
            End If
        End If

        Dim objGroup As New clsGroup
        objGroup.GetRecordByID(objNode.GroupID)

        ' fidAddNodesGroupID and Rediscovering are shared fields. They are set before ShowDialog,
        ' which blocks until the dialog closes.
        fidAddNodesGroupID = objGroup.GroupID
        Rediscovering = True
        With frmAddNodes
            .lstGroup.Text = objGroup.Name
            .txtNodes.Text = objNode.Node_Host
            .txtDomain.Text = objNode.Node_Domain
            .txtUsername.Text = objNode.Node_Username
            .txtPassword.Text = objNode.Node_Password
            .ShowDialog()
        End With
    End Sub

#End Region

#Region "Alerts and Recent Alerts Panel & Timer Methods"

    ''' <summary>
    ''' Refreshes every alert grid on each timer tick. Each section has its own Try, so a failed
    ''' query is logged through SRLog and the remaining grids still refresh. conn is never opened
    ''' explicitly because SqlDataAdapter.Fill opens a closed connection and closes it again
    ''' afterwards.
    ''' </summary>
    Private Sub tmAlertsRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmAlertsRefresh.Tick
        ' Connection String
        Dim conn As SqlConnection
        If My.Settings.Connect_Auth = True Then
            conn = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
        Else
            conn = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        ' Populate Alerts
        Try
            ' The grid is unbound and its columns cleared first, so the columns are rebuilt from
            ' the new table's schema on each tick.
            gcAlerts.DataSource = Nothing
            viewAlerts.Columns.Clear()
            ' Style 121 renders Occurred as yyyy-mm-dd hh:mi:ss.mmm text. That text sorts in the
            ' same order as the datetime, so the newest alerts come first whether ORDER BY
            ' resolves to the alias or to the column. The inner joins drop any alert whose node or
            ' group row does not exist.
            Dim adap As New SqlDataAdapter("SELECT CONVERT(varchar,Alerts.Occurred,121) AS Occurred,Groups.Name AS GroupName,Nodes.Node_DisplayName AS NodeName,Alerts.AlertSummary AS Summary,Alerts.AlertDetail AS Detail FROM Alerts INNER JOIN Nodes ON Alerts.NodeID = Nodes.NodeID INNER JOIN Groups ON Alerts.GroupID = Groups.GroupID WHERE Alerts.Cleared = 0 ORDER BY Occurred DESC", conn)
            Dim ds As New DataSet
            adap.Fill(ds)
            gcAlerts.DataSource = ds.Tables(0)
            ' An empty grid blanks the browser pane. Otherwise AlertClicked runs, the same routine
            ' that a click or key release on the grid calls.
            If viewAlerts.RowCount = 0 Then
                wbAlerts.Navigate("about:blank")
            Else
                AlertClicked()
            End If
            ' PreviousAlertCount is changed only inside this branch, so it holds the highest count
            ' seen so far. For example, after a count of 5, a drop to 3 and then a rise to 4 shows
            ' nothing, while a rise to 6 shows the balloon and stores 6.
            If viewAlerts.RowCount > PreviousAlertCount Then
                niMain.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Warning
                niMain.BalloonTipText = "New alerts have been generated."
                niMain.ShowBalloonTip(3000)
                ' AudibleMale chooses alert_m.wav over alert_f.wav. A missing file is skipped
                ' silently. A playback error is logged with level 0 and does not stop the refresh.
                If My.Settings.AudibleAlerts = True Then
                    If My.Settings.AudibleMale = True Then
                        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\Resources\alert_m.wav") Then
                            Try
                                My.Computer.Audio.Play(My.Application.Info.DirectoryPath + "\Resources\alert_m.wav")
                            Catch ex As Exception
                                SRLog(ex.Message, 0)
                            End Try
                        End If
                    Else
                        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath + "\Resources\alert_f.wav") Then
                            Try
                                My.Computer.Audio.Play(My.Application.Info.DirectoryPath + "\Resources\alert_f.wav")
                            Catch ex As Exception
                                SRLog(ex.Message, 0)
                            End Try
                        End If
                    End If
                End If
                PreviousAlertCount = viewAlerts.RowCount
            End If
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        ' Populate Recent Alerts
        Try
            gcRecentAlerts.DataSource = Nothing
            viewRecentAlerts.Columns.Clear()
            ' Lists cleared alerts in the same way as open ones, adding the clear time (also style
            ' 121) and the resolution text.
            Dim adap As New SqlDataAdapter("SELECT CONVERT(varchar,Alerts.Occurred,121) AS Occurred,Groups.Name AS GroupName,Nodes.Node_DisplayName AS NodeName,Alerts.AlertSummary AS Summary,Alerts.AlertDetail AS Detail,CONVERT(varchar,Alerts.ClearedDateTime,121) AS Cleared,Alerts.ClearedData AS Resolution FROM Alerts INNER JOIN Nodes ON Alerts.NodeID = Nodes.NodeID INNER JOIN Groups ON Alerts.GroupID = Groups.GroupID WHERE Alerts.Cleared = 1 ORDER BY Occurred DESC", conn)
            Dim ds As New DataSet
            adap.Fill(ds)
            gcRecentAlerts.DataSource = ds.Tables(0)
            If viewRecentAlerts.RowCount = 0 Then
                wbRecentAlerts.Navigate("about:blank")
            Else
                RecentAlertClicked()
            End If
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        ' Populate Group-Specific Alerts
        If ActiveGroup <> "" Then
            Dim objGroup As New clsGroup
            objGroup.GetRecordByName(ActiveGroup)
            Try
                gcGroupAlerts.DataSource = Nothing
                viewGroupAlerts.Columns.Clear()
                ' Uses the same columns as the open-alerts query, limited to the active group's
                ' GroupID.
                Dim adap3 As New SqlDataAdapter("SELECT CONVERT(varchar,Alerts.Occurred,121) AS Occurred,Groups.Name AS GroupName,Nodes.Node_DisplayName AS NodeName,Alerts.AlertSummary AS Summary,Alerts.AlertDetail AS Detail FROM Alerts INNER JOIN Nodes ON Alerts.NodeID = Nodes.NodeID INNER JOIN Groups ON Alerts.GroupID = Groups.GroupID WHERE Alerts.Cleared = 0 AND Alerts.GroupID = @GroupID ORDER BY Occurred DESC", conn)
                adap3.SelectCommand.Parameters.AddWithValue("@GroupID", objGroup.GroupID)
                Dim ds3 As New DataSet
                adap3.Fill(ds3)
                gcGroupAlerts.DataSource = ds3.Tables(0)
            Catch ex As Exception
                SRLog(ex.Message, 0)
            End Try
        End If

        ' Populate Node-Specific Alerts
        If ActiveNode <> "" Then
            Dim objNode As New clsNode
            objNode.GetRecordByName(ActiveNode)
            Try
                gcNodeAlerts.DataSource = Nothing
                viewNodeAlerts.Columns.Clear()
                ' Uses the same columns again, limited to the active node's NodeID.
                Dim adap4 As New SqlDataAdapter("SELECT CONVERT(varchar,Alerts.Occurred,121) AS Occurred,Groups.Name AS GroupName,Nodes.Node_DisplayName AS NodeName,Alerts.AlertSummary AS Summary,Alerts.AlertDetail AS Detail FROM Alerts INNER JOIN Nodes ON Alerts.NodeID = Nodes.NodeID INNER JOIN Groups ON Alerts.GroupID = Groups.GroupID WHERE Alerts.Cleared = 0 AND Alerts.NodeID = @NodeID ORDER BY Occurred DESC", conn)
                adap4.SelectCommand.Parameters.AddWithValue("@NodeID", objNode.NodeID)
                Dim ds4 As New DataSet
                adap4.Fill(ds4)
                gcNodeAlerts.DataSource = ds4.Tables(0)
            Catch ex As Exception
                SRLog(ex.Message, 0)
            End Try
        End If

        ' The external alerts display is rebuilt only while that form is visible.
        If frmExternalAlerts.Visible = True Then BuildExternalAlertDisplay()

    End Sub

    ''' <summary>
    ''' Click and KeyUp both call EventViewClicked, so moving through rows with the keyboard updates
    ''' the view just as a mouse click does.
    ''' </summary>
    Private Sub gcEvents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcEvents.Click
        EventViewClicked()
    End Sub
    Private Sub gcEvents_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gcEvents.KeyUp
        EventViewClicked()
    End Sub

    Private Sub gcEvents_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcEvents.MouseEnter
        gcEvents.Focus()
    End Sub

    Private Sub gcAlerts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcAlerts.Click
        AlertClicked()
    End Sub
    ''' <summary>
    ''' Jumps to the node named in the focused alert row by looking up the node, then its group, and
    ''' selecting the group before the node. If no row is focused, NodeName is Nothing and ToString
    ''' throws. The empty Catch absorbs that, so the double-click simply does nothing further.
    ''' </summary>
    Private Sub gcAlerts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcAlerts.DoubleClick
        Try
            ' Set the active node based on the nodename in this row
            Dim objNode As New clsNode
            objNode.GetRecordByName(viewAlerts.GetRowCellValue(viewAlerts.FocusedRowHandle, "NodeName").ToString)
            Dim objGroup As New clsGroup
            objGroup.GetRecordByID(objNode.GroupID)
            SetActiveGroup(objGroup.Name)
            SetActiveNode(objNode.Node_DisplayName)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub gcAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gcAlerts.KeyUp
        AlertClicked()
    End Sub

    ''' <summary>
    ''' Stops the refresh timer while the pointer is over the grid, so the grid is not unbound and
    ''' rebound under the user. MouseLeave restarts it.
    ''' </summary>
    Private Sub gcAlerts_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcAlerts.MouseEnter
        gcAlerts.Focus()
        tmAlertsRefresh.Stop()
        tmAlertsRefresh.Enabled = False
    End Sub
    Private Sub gcAlerts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcAlerts.MouseLeave
        tmAlertsRefresh.Enabled = True
        tmAlertsRefresh.Start()
    End Sub

    Private Sub gcRecentAlerts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcRecentAlerts.Click
        RecentAlertClicked()
    End Sub
    ''' <summary>
    ''' Same jump-to-node behaviour as the open-alerts grid, driven by the recent-alerts row.
    ''' </summary>
    Private Sub gcRecentAlerts_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcRecentAlerts.DoubleClick
        Try
            ' Set the active node based on the nodename in this row
            Dim objNode As New clsNode
            objNode.GetRecordByName(viewRecentAlerts.GetRowCellValue(viewRecentAlerts.FocusedRowHandle, "NodeName").ToString)
            Dim objGroup As New clsGroup
            objGroup.GetRecordByID(objNode.GroupID)
            SetActiveGroup(objGroup.Name)
            SetActiveNode(objNode.Node_DisplayName)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub gcRecentAlerts_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gcRecentAlerts.KeyUp
        RecentAlertClicked()
    End Sub

    ''' <summary>
    ''' Pauses the shared refresh timer in the same way while the pointer is over this grid.
    ''' </summary>
    Private Sub gcRecentAlerts_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcRecentAlerts.MouseEnter
        gcRecentAlerts.Focus()
        tmAlertsRefresh.Stop()
        tmAlertsRefresh.Enabled = False
    End Sub
    Private Sub gcRecentAlerts_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcRecentAlerts.MouseLeave
        tmAlertsRefresh.Enabled = True
        tmAlertsRefresh.Start()
    End Sub

#End Region

#Region "Performance Views Context Sub"

    ''' <summary>
    ''' Emails the CPU instance chart. frmRecipients is shown modally and is expected to fill
    ''' Recipients and AddComment. An empty Recipients sends nothing.
    ''' </summary>
    Private Sub cmdEmailSnapshot7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmailSnapshot7.Click
        Try
            frmRecipients.ShowDialog()
            If Recipients <> "" Then
                ' HTMLImageFormat 0 selects PNG, and any other value selects JPEG. The chart is
                ' exported to a fixed file name in fldWork, which overwrites any earlier snapshot.
                ' The IMG tag uses only the bare file name, while the full path goes to
                ' submitEmail as a separate argument.
                If My.Settings.HTMLImageFormat = 0 Then
                    chCPUInst.ExportToImage(fldWork + "\CPUInstance.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "CPU Instance Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPUInstance.png />", fldWork + "\CPUInstance.png", "Any")
                    Else
                        ' Line breaks in the comment become HTML breaks. For example, "Hi" &
                        ' vbCrLf & "See" becomes "Hi<BR>See", placed above a rule and the chart
                        ' caption.
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") + "<BR><HR><BR>CPU Instance Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPUInstance.png />", fldWork + "\CPUInstance.png", "Any")
                    End If
                Else
                    chCPUInst.ExportToImage(fldWork + "\CPUInstance.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "CPU Instance Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPUInstance.jpg />", fldWork + "\CPUInstance.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") + "<BR><HR><BR>CPU Instance Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPUInstance.jpg />", fldWork + "\CPUInstance.jpg", "Any")
                    End If
                End If
                ' This message confirms that submitEmail returned without throwing. It does not
                ' confirm delivery.
                SRInfo("Message has been submitted for " + Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same recipients, format and comment steps to email the pagefile chart as
    ''' Pagefile.png or Pagefile.jpg.
    ''' </summary>
    Private Sub cmdEmailSnapshot8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmailSnapshot8.Click
        Try
            frmRecipients.ShowDialog()
            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    chPagefile.ExportToImage(fldWork + "\Pagefile.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Pagefile Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=Pagefile.png />", fldWork + "\Pagefile.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") + "<BR><HR><BR>Pagefile Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=Pagefile.png />", fldWork + "\Pagefile.png", "Any")
                    End If
                Else
                    chPagefile.ExportToImage(fldWork + "\Pagefile.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "Pagefile Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=Pagefile.jpg />", fldWork + "\Pagefile.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") + "<BR><HR><BR>Pagefile Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=Pagefile.jpg />", fldWork + "\Pagefile.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " + Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same recipients, format and comment steps to email the CPU chart as CPU.png or
    ''' CPU.jpg.
    ''' </summary>
    Private Sub cmdEmailSnapshot3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEmailSnapshot3.Click
        Try
            frmRecipients.ShowDialog()
            If Recipients <> "" Then
                If My.Settings.HTMLImageFormat = 0 Then
                    chCPU.ExportToImage(fldWork + "\CPU.png", System.Drawing.Imaging.ImageFormat.Png)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "CPU Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPU.png />", fldWork + "\CPU.png", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") + "<BR><HR><BR>CPU Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPU.png />", fldWork + "\CPU.png", "Any")
                    End If
                Else
                    chCPU.ExportToImage(fldWork + "\CPU.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    If AddComment = "" Then
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", "CPU Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPU.jpg />", fldWork + "\CPU.jpg", "Any")
                    Else
                        submitEmail(Recipients, "Dordalin Rex Performance Chart", Replace(AddComment, vbCrLf, "<BR>") + "<BR><HR><BR>CPU Utilization chart for " + ActiveNode + "<BR><HR><BR><IMG SRC=CPU.jpg />", fldWork + "\CPU.jpg", "Any")
                    End If
                End If
                SRInfo("Message has been submitted for " + Recipients)
            End If
        Catch ex As Exception
            SRError(ex.Message)
            Exit Sub
        End Try
    End Sub

#End Region

End Class
