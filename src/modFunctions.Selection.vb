' Rebuilds parts of the main form when the report schedule or the user's selection changes, and
' supplies a few small conversion helpers. BuildReportSchedule fills the schedule tree in a fixed
' order: two roots, then seven weekday nodes, then 31 month-day nodes, then one leaf per
' ReportsSchedule row. The leaves are attached by node ID, so that order must hold. SetActiveGroup
' and SetActiveNode write the shared ActiveGroup and ActiveNode globals and rewrite one caption
' that shows both. Each then clears its own panels and, for a non-empty name, loads the record by
' name, runs the builders and switches the tab and ribbon page.
#Region " Option Statements "

Option Explicit On
Option Infer Off

#End Region

#Region " Imports Statements "

Imports System.Management
Imports DevExpress.Utils
Imports System.Security.Cryptography
Imports DevExpress.XtraReports.UI
Imports System.Net.Mail

#End Region

Partial Module modFunctions

#Region " Methods "

    Public Sub BuildReportSchedule()

        ' Stays True only while BeginUnboundLoad is pending, so exactly one EndUnboundLoad runs
        ' whether the load ends normally or through the outer Finally.
        Dim unboundLoading As Boolean = False

        Try

            ' Clear Display
            frmMain.tlSchedule.Nodes.Clear()
            frmMain.tlSchedule.BeginUnboundLoad()
            unboundLoading = True

            ' The two roots are appended first into the freshly cleared tree. Every later parent
            ' argument depends on IDs following append order: roots 0 and 1, Monday to Sunday 2 to
            ' 8, and month days 1 to 31 as IDs 9 to 39.
            frmMain.tlSchedule.AppendNode(New Object() {"Named Days", "", ""}, -1, 2, 2, -1)
            frmMain.tlSchedule.AppendNode(New Object() {"Month Days", "", ""}, -1, 2, 2, -1)


            Dim recCount As Integer = 1

            ' Day Names
            frmMain.tlSchedule.AppendNode(New Object() {"Monday", "", ""}, 0, 1, 1, -1)
            recCount += 1
            frmMain.tlSchedule.AppendNode(New Object() {"Tuesday", "", ""}, 0, 1, 1, -1)
            recCount += 1
            frmMain.tlSchedule.AppendNode(New Object() {"Wednesday", "", ""}, 0, 1, 1, -1)
            recCount += 1
            frmMain.tlSchedule.AppendNode(New Object() {"Thursday", "", ""}, 0, 1, 1, -1)
            recCount += 1
            frmMain.tlSchedule.AppendNode(New Object() {"Friday", "", ""}, 0, 1, 1, -1)
            recCount += 1
            frmMain.tlSchedule.AppendNode(New Object() {"Saturday", "", ""}, 0, 1, 1, -1)
            recCount += 1
            frmMain.tlSchedule.AppendNode(New Object() {"Sunday", "", ""}, 0, 1, 1, -1)
            recCount += 1


            ' Day Numbers
            Dim curCount As Integer = 1

            ' Month days are appended under root 1, so day n gets node ID n + 8. For example, day
            ' 1 is ID 9 and day 31 is ID 39.
            For curCount = 1 To 31
                frmMain.tlSchedule.AppendNode(New Object() {curCount.ToString, ""}, 1, 1, 1, -1)
                recCount += 1
            Next

            ' Build Connection
            Dim connDB As SqlClient.SqlConnection

            ' Both branches attach srdb2.mdf from the Data folder under the application directory
            ' as a user instance. Connect_Auth picks a SQL login with the stored user name and
            ' password; otherwise Windows integrated security is used.
            If My.Settings.Connect_Auth = True Then
                connDB = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                connDB = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try

                ' Open Connection
                connDB.Open()

                ' Get Schedule records
                Dim cmdDB As New SqlClient.SqlCommand("SELECT * FROM ReportsSchedule", connDB)
                ' With CloseConnection, closing the reader also closes connDB on the normal
                ' path.
                Dim dtrDB As SqlClient.SqlDataReader = cmdDB.ExecuteReader(CommandBehavior.CloseConnection)

                ' Run Loop
                If dtrDB.HasRows Then
                    ' Each row loads its report by ReportID only to show the report's name. The
                    ' leaf columns are Runtime, report name and ScheduleID.
                    Do While dtrDB.Read()

                        Dim recReport As New clsReport
                        recReport.GetRecordByID(CType(dtrDB("ReportID"), Long))

                        With frmMain.tlSchedule
                            ' ScheduleCode decides the parent. 0 places the row under every
                            ' weekday and every month day. 1 to 31 places it under that month day.
                            ' 41 to 47 places it under Monday to Sunday. Any other code adds no
                            ' leaf.
                            Select Case dtrDB("ScheduleCode")
                                ' Every Day
                                Case 0
                                    ' An every-day row gets 38 leaves: one under each weekday node
                                    ' 2 to 8, then one under each month-day node through the loop
                                    ' below.
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 2, 3, 3, -1)
                                    recCount += 1
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 3, 3, 3, -1)
                                    recCount += 1
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 4, 3, 3, -1)
                                    recCount += 1
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 5, 3, 3, -1)
                                    recCount += 1
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 6, 3, 3, -1)
                                    recCount += 1
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 7, 3, 3, -1)
                                    recCount += 1
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 8, 3, 3, -1)
                                    recCount += 1

                                    Dim dayNode As Integer = 9

                                    ' IDs 9 to 39 are the month-day nodes for days 1 to 31.
                                    For dayNode = 9 To 39
                                        frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, dayNode, 3, 3, -1)
                                        recCount += 1
                                    Next

                                ' Month Day Tree
                                Case 1 To 31
                                    ' Offset by 8 to reach the month-day node ID. For example,
                                    ' code 15 attaches under ID 23, the node labelled 15.
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, CInt(dtrDB("ScheduleCode") + 8), 3, 3, -1)
                                    recCount += 1

                                ' Named Day Tree
                                Case 41
                                    ' Weekday codes map to node code minus 39. For example, 41
                                    ' (Monday) goes to 2 and 47 (Sunday) goes to 8.
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 2, 3, 3, -1)
                                    recCount += 1
                                Case 42
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 3, 3, 3, -1)
                                    recCount += 1
                                Case 43
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 4, 3, 3, -1)
                                    recCount += 1
                                Case 44
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 5, 3, 3, -1)
                                    recCount += 1
                                Case 45
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 6, 3, 3, -1)
                                    recCount += 1
                                Case 46
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 7, 3, 3, -1)
                                    recCount += 1
                                Case 47
                                    frmMain.tlSchedule.AppendNode(New Object() {dtrDB("Runtime"), recReport.Name, dtrDB("ScheduleID")}, 8, 3, 3, -1)
                                    recCount += 1


                            End Select


                        End With

                    Loop

                End If

                ' Close Connection
                cmdDB.Dispose()
                dtrDB.Close()

                ' Expand Tree
                unboundLoading = False
                ' The flag is cleared before ending the load so the outer Finally does not end it
                ' a second time. The load must end before the two roots are expanded.
                frmMain.tlSchedule.EndUnboundLoad()
                frmMain.tlSchedule.Nodes(0).Expanded = True
                frmMain.tlSchedule.Nodes(1).Expanded = True


                ' Error
            Catch ex As Exception
                ' Connection, query and tree-building failures are reported here. The outer
                ' Finally then ends the unbound load, because the flag is still set.
                SRError(ex.Message)

            Finally
                ' Closes the connection even when ExecuteReader or a read fails before the reader
                ' could close it. Closing an already closed SqlConnection does nothing.
                connDB.Close()

            End Try

        Catch ex As Exception

        Finally
            ' Runs only on paths that skipped the normal EndUnboundLoad, such as an exception
            ' raised inside the inner Try.
            If unboundLoading Then frmMain.tlSchedule.EndUnboundLoad()

        End Try

    End Sub

    ''' <summary>
    ''' In Visual Basic CInt(True) is -1, so Abs turns True into 1 and leaves False as 0.
    ''' </summary>
    Public Function ToBin(ByVal BooleanIn As Boolean) As Integer

        Return Math.Abs(CInt(BooleanIn))

    End Function

    Public Function CurrentTime() As String

        Dim stamp As DateTime = DateTime.Now
        ' The millisecond part is not zero-padded. For example, 5 ms gives the suffix ".5", not
        ' ".005", so the length of the string varies.
        Return Format(stamp, "yyyy-MM-dd HH:mm:ss") & "." & stamp.Millisecond.ToString

    End Function

    ''' <summary>
    ''' Returns the label for codes 0 to 8 and an empty string for any other value, including
    ''' negative ones.
    ''' </summary>
    Public Function PCSystemTypeConv(ByVal SystemType As Integer) As String

        Select Case SystemType
            Case 0
                Return ("Unspecified")

            Case 1
                Return ("Desktop")

            Case 2
                Return ("Mobile")

            Case 3
                Return "Workstation"

            Case 4
                Return "Enterprise Server"

            Case 5
                Return "Small Office and Home Office (SOHO) Server"

            Case 6
                Return "Appliance PC"

            Case 7
                Return "Performance Server"

            Case 8
                Return "Maximum"

            Case Else
                Return ""


        End Select

    End Function

    ''' <summary>
    ''' Clearing happens before the empty check, so passing "" just empties the group panels and
    ''' leaves the tab and page as they are.
    ''' </summary>
    Public Sub SetActiveGroup(ByVal ActiveGroupIn As String)

        Try

            ' Set Globals
            ActiveGroup = ActiveGroupIn

            ' Update Info Bar
            frmMain.labSelection.Caption = "Active Group: <" & ActiveGroup & "> Active Node: <" & ActiveNode & ">"

            ' ##############################
            ' CLEAR AND RESET DISPLAY

            ' Group
            frmMain.gcGroupExplorer.DataSource = Nothing
            ' Removes the series from all three group charts so that no data from the previous
            ' group remains if a builder fails.
            frmMain.chGroupAlerts24Hours.Series.Clear()
            frmMain.chGroupHealth.Series.Clear()
            frmMain.chGroupStress.Series.Clear()

            ' ##############################


            If ActiveGroup <> "" Then

                ' Expand Nav Group
                frmMain.navMain.Groups(ActiveGroupIn).Expanded = True

                ' Get Active Group Record
                Dim recGroup As New clsGroup
                ' The group is looked up by name, and its GroupID drives both builders below.
                recGroup.GetRecordByName(ActiveGroup)

                ' Wait Cursor
                frmMain.Cursor = Cursors.WaitCursor


                ' Build Group At A Glance
                BuildGroupAtAGlance(recGroup.GroupID)

                ' Build Group Explorer
                BuildGroupExplorer(recGroup.GroupID)


                ' Default Cursor
                frmMain.Cursor = Cursors.Default

                ' Activate Tab
                frmMain.tabCtrlMain.SelectedTabPage = frmMain.tabGroup

                ' Activate Page
                frmMain.rcMain.SelectedPage = frmMain.rpGroups

            End If

            ' Error
        Catch ex As Exception
            ' Restores the cursor, because an exception thrown by a builder skips the normal
            ' reset.
            frmMain.Cursor = Cursors.Default
            SRError(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors SetActiveGroup for nodes. The caption still shows the current ActiveGroup alongside
    ''' the new node.
    ''' </summary>
    Public Sub SetActiveNode(ByVal ActiveNodeIn As String)

        Try

            ' Set Globals
            ActiveNode = ActiveNodeIn

            ' Update Info Bar
            frmMain.labSelection.Caption = "Active Group: <" & ActiveGroup & "> Active Node: <" & ActiveNode & ">"

            ' ##############################
            ' CLEAR AND RESET DISPLAY

            ' Node
            frmMain.tlNodeExplorer.Nodes.Clear()
            frmMain.gcEvents.DataSource = Nothing
            frmMain.gcNodeAlerts.DataSource = Nothing
            ' Both embedded browsers are reset to a blank page, since they are not cleared through
            ' a DataSource.
            frmMain.wbEvents.Navigate("about:blank")
            frmMain.wbNodeEventSummary.Navigate("about:blank")
            frmMain.chAvailability.Series.Clear()
            frmMain.chRoundTrip.Series.Clear()
            frmMain.chCPU.Series.Clear()
            frmMain.chCPUInst.Series.Clear()
            frmMain.chMemory.Series.Clear()
            frmMain.chPagefile.Series.Clear()
            frmMain.chDisks.Series.Clear()
            frmMain.chDiskTrend.Series.Clear()
            frmMain.chNodeEventSummary.Series.Clear()

            ' ##############################


            If ActiveNode <> "" Then

                ' Get Active Node Record
                Dim recNode As New clsNode
                ' The loaded clsNode record is passed to the three builders below. Its Node_Class
                ' and Node_Monitored fields decide which graphs are drawn.
                recNode.GetRecordByName(ActiveNode)

                ' Wait Cursor
                frmMain.Cursor = Cursors.WaitCursor

                ' Build Node Explorer
                BuildNodeExplorer(recNode)

                ' Build Events Viewer
                BuildEventsView(recNode)

                ' Build Events Summary
                BuildEventsSummary(recNode)

                ' Build Graphs
                Select Case recNode.Node_Class
                    ' Class 2 nodes get only the availability and round-trip graphs. Every other
                    ' class gets all eight snapshots. Unmonitored nodes get no graphs but still
                    ' get the explorer and event views.
                    Case 2
                        If recNode.Node_Monitored = True Then
                            SnapshotAvailability()
                            SnapshotRoundTripTime()
                        End If
                    Case Else
                        If recNode.Node_Monitored = True Then
                            SnapshotAvailability()
                            SnapshotProcessor()
                            SnapshotProcessorInst()
                            SnapshotMemory()
                            SnapshotPagefile()
                            SnapshotRoundTripTime()
                            SnapshotDisks()
                            SnapshotDiskTrend()
                        End If
                End Select


                ' Default Cursor
                frmMain.Cursor = Cursors.Default

                ' Activate Tab
                frmMain.tabCtrlMain.SelectedTabPage = frmMain.tabNode

                ' Activate Page
                frmMain.rcMain.SelectedPage = frmMain.rpNodes

            End If

            ' Error
        Catch ex As Exception
            ' Restores the default cursor if a builder or snapshot throws, before the error is
            ' reported.
            frmMain.Cursor = Cursors.Default
            SRError(ex.Message)

        End Try

    End Sub

#End Region


End Module
