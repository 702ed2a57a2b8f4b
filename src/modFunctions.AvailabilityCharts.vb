' Refreshes the main form's node and group charts from readings in a local SQL Server database,
' rebuilds the navigation bar of groups and nodes, and provides shared helpers for logging,
' message boxes and saving grid layouts. Each database routine builds its own connection from
' My.Settings, choosing between a SQL login and integrated security, and attaches srdb2.mdf from
' the Data folder under the application directory. The chart routines read ActiveNode or a group
' id, take the window from AtAGlance_Grab_Size minutes before CurrentTime() up to CurrentTime(),
' and pick 3D or 2D views from Chart_3D. Errors go to SRError as a message box or to SRLog as a
' database row.
Imports System.Data.SqlClient
Imports System.IO.File
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Views.Base
Imports System.Net.NetworkInformation
Imports System.Net.Sockets
Imports System.Security.Cryptography

Partial Module modFunctions

    ''' <summary>
    ''' Rebuilds the round-trip chart for ActiveNode from its PerfAvailability readings. The old
    ''' series is cleared first, so any failure or empty result leaves the chart blank, and an
    ''' exception is reported through SRError.
    ''' </summary>
    Public Sub SnapshotRoundTripTime()
        ' Set to Nothing so the Finally block can test it, because Series.Clear or the node lookup
        ' may throw before any connection exists.
        Dim myConnection As SqlConnection = Nothing
        Try
            frmMain.chRoundTrip.Series.Clear()
            Dim NodeRecord As New clsNode
            NodeRecord.GetRecordByName(ActiveNode)

            ' Connect_Auth True uses the stored user name and password, and any other value uses
            ' integrated security; both attach the same srdb2.mdf file as a user instance.
            If My.Settings.Connect_Auth = True Then
                myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            myConnection.Open()

            'Create command to return PerfAvailability table data!
            Dim command3 As New SqlCommand("SELECT * FROM PerfAvailability WHERE NodeID = @NodeID AND Reading BETWEEN DATEADD(minute,-@GrabSize,@StartTime) AND @EndTime ORDER BY Reading ASC", myConnection)
            command3.Parameters.AddWithValue("@NodeID", NodeRecord.NodeID)
            ' The window runs from GrabSize minutes before the current time up to the current
            ' time, and BETWEEN includes both ends. For example, GrabSize 30 at 10:00 selects
            ' readings from 09:30 through 10:00.
            command3.Parameters.AddWithValue("@GrabSize", CInt(My.Settings.AtAGlance_Grab_Size))
            command3.Parameters.AddWithValue("@StartTime", CurrentTime())
            command3.Parameters.AddWithValue("@EndTime", CurrentTime())

            Dim reader3 As SqlDataReader
            ' With CloseConnection, closing reader3 also closes the connection, so the Close in
            ' Finally only matters when an exception skips reader3.Close.
            reader3 = command3.ExecuteReader(CommandBehavior.CloseConnection)

            If reader3.HasRows = True Then 'this will trap crashes if no avail snapshot has been taken
                ' Chart_3D 0 takes the 3D layout below and every other value takes the 2D layout.
                ' The view passed here must match the diagram type cast further down, or the cast
                ' throws and the Catch ends the method with a message.
                Dim TheSeries As New Series("Response", IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                ' Precision 0 shows round-trip values as whole numbers, and the DateTime argument
                ' scale places each point by its Reading time rather than at even spacing.
                With TheSeries
                    .ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
                    ' Only the value 1 hides markers and labels. A value such as 2 still gets the
                    ' 2D line view but keeps its markers and labels.
                    If My.Settings.Chart_3D = 1 Then
                        CType(.View, LineSeriesView).LineMarkerOptions.Visible = False
                        .Label.Visible = False
                    End If
                End With


                Dim timetemp As Date
                Dim rttemp As Double


                While reader3.Read
                    ' Both columns go through implicit conversion, so a null or non-date value
                    ' throws into the Catch before the series is added, and the chart stays empty.
                    timetemp = reader3.Item("Reading")
                    rttemp = reader3.Item("RoundTripTime")
                    ' Points are added in Reading order, and each argument is the reading's time.
                    TheSeries.Points.Add(New SeriesPoint(timetemp, New Double() {rttemp}))
                End While

                ' The series is attached only after every point is loaded, so the chart never
                ' shows a partial line.
                frmMain.chRoundTrip.Series.Add(TheSeries)

                If My.Settings.Chart_3D = 0 Then 'Format nicely for 3D diagram
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram3D).AxisY.Label.EndText = "ms"
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                    Dim DiagramX As XYDiagram3D
                    DiagramX = DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram3D)
                    ' The runtime flags let the user rotate, scroll and zoom the 3D chart, and the
                    ' fixed angles and zoom set only its starting view.
                    DiagramX.RuntimeRotation = True
                    DiagramX.RuntimeScrolling = True
                    DiagramX.RuntimeZooming = True
                    DiagramX.RotationAngleX = 20
                    DiagramX.RotationAngleY = -40
                    DiagramX.RotationAngleZ = 0
                    DiagramX.ZoomPercent = 130
                    DiagramX.AxisX.DateTimeOptions.Format = DateTimeFormat.LongTime
                    ' With minutes as the measure unit and auto spacing off, a GridSpacing of 30
                    ' puts a grid line every 30 minutes along the time axis.
                    DiagramX.AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                    DiagramX.AxisX.GridSpacingAuto = False
                    DiagramX.AxisX.GridSpacing = 30
                Else 'Format nicely for 2D Diagram
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram).AxisY.Label.EndText = "ms"
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram).AxisX.Label.Angle = -90
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.LongTime
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                    DirectCast(frmMain.chRoundTrip.Diagram, XYDiagram).AxisX.GridSpacing = 30
                End If
            End If

            'Clean up!
            command3.Dispose()
            ' reader3 is closed after its command is disposed, and closing it releases the
            ' connection through CloseConnection.
            reader3.Close()
        Catch Ex1 As Exception
            ' Only the exception message reaches the user, and the Finally block still closes the
            ' connection.
            SRError(Ex1.Message)
        Finally
            If myConnection IsNot Nothing Then myConnection.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the availability pie for ActiveNode from its PerfAvailability readings of the last
    ''' AtAGlance_Grab_Size minutes: one slice of up and one of down readings.
    ''' </summary>
    Public Sub SnapshotAvailability()
        ' The connection is built before the Try, so the Finally block always has an object to
        ' close.
        Dim myConnection As SqlConnection
        If My.Settings.Connect_Auth = True Then
            myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            frmMain.chAvailability.Series.Clear()
            Dim NodeRecord As New clsNode
            NodeRecord.GetRecordByName(ActiveNode)
            myConnection.Open()

            ' No ORDER BY is needed because only the counts of up and down readings matter, not
            ' their sequence.
            Dim command3 As New SqlCommand("SELECT Result FROM PerfAvailability WHERE NodeID = @NodeID AND Reading BETWEEN DATEADD(minute,-@GrabSize,@StartTime) AND @EndTime", myConnection)
            command3.Parameters.AddWithValue("@NodeID", NodeRecord.NodeID)
            command3.Parameters.AddWithValue("@GrabSize", CInt(My.Settings.AtAGlance_Grab_Size))
            command3.Parameters.AddWithValue("@StartTime", CurrentTime())
            command3.Parameters.AddWithValue("@EndTime", CurrentTime())
            Dim reader3 As SqlDataReader = command3.ExecuteReader(CommandBehavior.CloseConnection)

            If reader3.HasRows = True Then
                Dim TotalUp As Double = 0
                Dim TotalDn As Double = 0
                While reader3.Read
                    ' A Result for which ToBin returns 1 counts as up, and any other value counts
                    ' as down. For example, 45 rows of 1 and 5 other rows give slices of 45 and 5,
                    ' which the pie draws as 90% and 10%.
                    If ToBin(reader3.Item("Result")) = 1 Then
                        TotalUp += 1
                    Else
                        TotalDn += 1
                    End If
                End While

                ' As with the round-trip chart, Chart_3D 0 selects the 3D pie and any other value
                ' selects the flat pie.
                Dim TheSeries As New Series("Availability", IIf(My.Settings.Chart_3D = 0, ViewType.Pie3D, ViewType.Pie))
                TheSeries.PointOptions.PointView = PointView.Values
                TheSeries.Label.Visible = False
                ' The Up slice is always added first and Down second, so each keeps the same point
                ' position from one refresh to the next.
                TheSeries.Points.Add(New SeriesPoint("Up", New Double() {TotalUp}))
                TheSeries.Points.Add(New SeriesPoint("Down", New Double() {TotalDn}))
                frmMain.chAvailability.Series.Add(TheSeries)
            End If

            command3.Dispose()
            reader3.Close()
        Catch Ex1 As Exception
            SRError(Ex1.Message)
        Finally
            If myConnection IsNot Nothing Then myConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills the group tab's three charts for the monitored nodes of the group: alerts raised in
    ''' the last 24 hours, availability (the share of up readings) and stress (the sum of the
    ''' average processor, memory and pagefile loads), the last two over the last
    ''' AtAGlance_Grab_Size minutes. A failure is logged and leaves the charts as far as built.
    ''' </summary>
    Sub BuildGroupAtAGlance(ByVal GroupID As Long)
        Dim sqlConnection As SqlConnection
        If My.Settings.Connect_Auth = True Then
            sqlConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            ' The alert and availability bars follow Chart_3D, but the stress series is always a
            ' 2D stacked area whatever the setting.
            Dim sAlerts As New Series("Alerts", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
            Dim sHealth As New Series("Availability", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
            Dim sStress As New Series("Stress", ViewType.StackedArea)
            sAlerts.Label.Visible = True
            sHealth.Label.Visible = True
            sStress.Label.Visible = False

            sqlConnection.Open()
            Dim sqlCommand As New SqlCommand("SELECT NodeID,Node_DisplayName,Node_Class FROM Nodes WHERE GroupID=@GroupID AND Node_Monitored=1 ORDER BY Node_Class,Node_DisplayName", sqlConnection)
            sqlCommand.Parameters.AddWithValue("@GroupID", GroupID)
            ' The node list is read fully into memory and the reader closed, because the per-node
            ' queries below run on the same connection, which can have only one open reader at a
            ' time.
            Dim sqlReader As SqlDataReader = sqlCommand.ExecuteReader()
            Dim Nodes As New List(Of Object())
            Do While sqlReader.Read
                Nodes.Add(New Object() {sqlReader("NodeID"), sqlReader("Node_DisplayName"), sqlReader("Node_Class")})
            Loop
            sqlReader.Close()

            ' Each node costs two queries, plus three more for stress when its class qualifies,
            ' all run one after another on the single open connection.
            For Each NodeRow As Object() In Nodes
                ' Alerts raised in the last 24 hours.
                Dim cmdCount As New SqlCommand("SELECT COUNT(*) AS Total FROM Alerts WHERE NodeID=@NodeID AND Occurred BETWEEN DATEADD(minute,-1440,@From) AND @To", sqlConnection)
                cmdCount.Parameters.AddWithValue("@NodeID", NodeRow(0))
                cmdCount.Parameters.AddWithValue("@From", CurrentTime())
                cmdCount.Parameters.AddWithValue("@To", CurrentTime())
                sqlReader = cmdCount.ExecuteReader()
                ' COUNT(*) always returns one row, so every node gets an alert bar, with a height
                ' of 0 when no alerts occurred.
                If sqlReader.Read Then sAlerts.Points.Add(New SeriesPoint(NodeRow(1), New Double() {sqlReader("Total")}))
                sqlReader.Close()

                ' Availability, counted as ChartGroupAvailability counts it.
                Dim cmdAvail As New SqlCommand("SELECT Result FROM PerfAvailability WHERE NodeID=@NodeID AND Reading BETWEEN DATEADD(minute,-@GrabSize,@From) AND @To", sqlConnection)
                cmdAvail.Parameters.AddWithValue("@NodeID", NodeRow(0))
                cmdAvail.Parameters.AddWithValue("@GrabSize", CInt(My.Settings.AtAGlance_Grab_Size))
                cmdAvail.Parameters.AddWithValue("@From", CurrentTime())
                cmdAvail.Parameters.AddWithValue("@To", CurrentTime())
                sqlReader = cmdAvail.ExecuteReader()
                Dim lTotal As Long = 0
                Dim lUp As Long = 0
                Do While sqlReader.Read
                    lTotal += 1
                    If ToBin(sqlReader("Result")) = 1 Then lUp += 1
                Loop
                sqlReader.Close()
                ' A node with no readings in the window gets no availability bar at all. Otherwise
                ' the division gives a Double that CInt rounds: 7 up of 9 gives 700 / 9 = 77.8,
                ' shown as 78.
                If lTotal > 0 Then sHealth.Points.Add(New SeriesPoint(NodeRow(1), New Double() {CInt((lUp * 100) / lTotal)}))

                ' Stress, for servers and workstations only, as ChartGroupStressIndex.
                If NodeRow(2) < 2 Then
                    Dim lRes As Long = 0
                    For Each PerfTable As String In New String() {"PerfProcessor", "PerfMemory", "PerfPagefile"}
                        ' The table name is joined into the SQL text from the fixed array, because
                        ' a table name cannot be passed as a parameter.
                        Dim cmdAvg As New SqlCommand("SELECT AVG(LoadPer) AS AvgPer FROM " & PerfTable & " WHERE NodeID=@NodeID AND Reading BETWEEN DATEADD(minute,-@GrabSize,@From) AND @To", sqlConnection)
                        cmdAvg.Parameters.AddWithValue("@NodeID", NodeRow(0))
                        cmdAvg.Parameters.AddWithValue("@GrabSize", CInt(My.Settings.AtAGlance_Grab_Size))
                        cmdAvg.Parameters.AddWithValue("@From", CurrentTime())
                        cmdAvg.Parameters.AddWithValue("@To", CurrentTime())
                        sqlReader = cmdAvg.ExecuteReader()
                        ' AVG returns NULL when no rows match, so a table without readings adds
                        ' nothing. The sum is held in a Long, so a fractional average is rounded
                        ' when it is added.
                        If sqlReader.Read AndAlso Not IsDBNull(sqlReader("AvgPer")) Then lRes += sqlReader("AvgPer")
                        sqlReader.Close()
                    Next
                    ' For example, averages of 40, 25 and 10 give a stress point of 75. A node
                    ' with no readings in any of the three tables still gets a point of 0.
                    sStress.Points.Add(New SeriesPoint(NodeRow(1), New Double() {lRes}))
                End If
            Next
            ' The connection is closed once all queries are done, before any chart is touched.
            sqlConnection.Close()

            frmMain.chGroupAlerts24Hours.Series.Add(sAlerts)
            frmMain.chGroupHealth.Series.Add(sHealth)
            frmMain.chGroupStress.Series.Add(sStress)
            ' Only the alerts and health diagrams are cast to set their labels. The stress chart
            ' keeps its default axes, and 270 degrees turns the node names upright.
            If My.Settings.Chart_3D = 0 Then
                CType(frmMain.chGroupHealth.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                CType(frmMain.chGroupAlerts24Hours.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                CType(frmMain.chGroupHealth.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
            Else
                CType(frmMain.chGroupHealth.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                CType(frmMain.chGroupAlerts24Hours.Diagram, XYDiagram).AxisX.Label.Angle = 270
                CType(frmMain.chGroupHealth.Diagram, XYDiagram).AxisX.Label.Angle = 270
            End If
        Catch excError As Exception
            ' Errors here are written to the log with class 0 rather than shown, and any series
            ' not yet added stay off the charts.
            SRLog(excError.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a Boolean to 0 or 1 for TINYINT columns. CType(True, Integer) gives -1 in Visual
    ''' Basic, and Math.Abs turns it into 1, while False stays 0.
    ''' </summary>
    Public Function BoolToBin(ByVal BooleanIn As Boolean) As Integer
        'Translate boolean into TINYINT (0=False, 1=True)
        BoolToBin = Math.Abs(CType(BooleanIn, Integer))
    End Function

    ''' <summary>
    ''' Rebuilds the navigation bar with one collapsed group per Groups row, sorted by name, each
    ''' linking to its nodes sorted by class and display name, and then resets the active group and
    ''' node.
    ''' </summary>
    Public Sub BuildNavBar()
        ' Counter5 is the index of the group just added. Groups are cleared first and then
        ' appended in reader order, so Groups(Counter5) is always the current group. It is
        ' advanced even when that group's node query fails.
        Dim Counter5 = 0
        Dim Counter6 = 0

        ' The loop always disposes the last group and ends only because each Dispose removes that
        ' group from the collection.
        While frmMain.navMain.Groups.Count <> 0
            frmMain.navMain.Groups(frmMain.navMain.Groups.Count - 1).Dispose()
        End While

        Dim myConnection As SqlConnection
        If My.Settings.Connect_Auth = True Then
            myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            myConnection.Open()

            'Gather all groups and add 'em in.
            Dim command1 As New SqlCommand("SELECT * FROM Groups ORDER BY Name", myConnection)
            Dim reader As SqlDataReader
            reader = command1.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                Dim GroupItem As DevExpress.XtraNavBar.NavBarGroup
                Dim NodeItem As DevExpress.XtraNavBar.NavBarItem
                While reader.Read

                    ' Groups.Add both creates and appends the group. Its image index 0 is the
                    ' group icon, and node items use indices 1 to 3.
                    GroupItem = frmMain.navMain.Groups.Add
                    GroupItem.GroupStyle = DevExpress.XtraNavBar.NavBarGroupStyle.SmallIconsList
                    GroupItem.Name = reader.Item("Name")
                    GroupItem.Caption = reader.Item("Name")
                    GroupItem.LargeImageIndex = 0
                    GroupItem.SmallImageIndex = 0
                    GroupItem.Expanded = False
                    GroupItem.Hint = reader.Item("Description")

                    'Add connection here so we can both read and write data at once!
                    Dim myConnection2 As SqlConnection
                    If My.Settings.Connect_Auth = True Then
                        myConnection2 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        myConnection2 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If

                    ' A failure loading one group's nodes is shown to the user, and the loop moves
                    ' on to the next group, which keeps its own empty or partial link list.
                    Try
                        myConnection2.Open()


                        Dim command2 As New SqlCommand("SELECT * FROM Nodes WHERE GroupID = @GroupID ORDER BY Node_Class,Node_DisplayName", myConnection2)
                        ' The GroupID comes from the outer reader's current row, so this query
                        ' must run before the outer reader advances.
                        command2.Parameters.AddWithValue("@GroupID", reader.Item("GroupID"))
                        Dim reader2 As SqlDataReader
                        reader2 = command2.ExecuteReader(CommandBehavior.CloseConnection)
                        If reader2.HasRows = True Then
                            While reader2.Read
                                NodeItem = frmMain.navMain.Items.Add
                                Counter6 += 1 'counter used for when menu is refreshed - we know how many items to Dispose of!
                                'Remember, caption is displayed on bar under the image - so set it to the Node_DisplayName; set hint to be the host
                                NodeItem.Caption = reader2.Item("Node_DisplayName")
                                NodeItem.Hint = reader2.Item("Node_Host")
                                ' Node_Class 0, 1 and 2 map to images 1, 2 and 3. Any other class
                                ' keeps the item's default image indices.
                                Select Case reader2.Item("Node_Class")
                                    Case 0
                                        NodeItem.LargeImageIndex = 1
                                        NodeItem.SmallImageIndex = 1
                                    Case 1
                                        NodeItem.LargeImageIndex = 2
                                        NodeItem.SmallImageIndex = 2
                                    Case 2
                                        NodeItem.LargeImageIndex = 3
                                        NodeItem.SmallImageIndex = 3
                                End Select
                                'Add nodes as links to the group.
                                frmMain.navMain.Groups(Counter5).ItemLinks.Add(NodeItem)
                            End While
                        End If

                        'Remember to dispose or kill and close or we could end up creating an awful mess..
                        command2.Dispose()
                        reader2.Close()

                    Catch NodeEx As Exception
                        SRError(NodeEx.Message)
                    End Try

                    'We're ready to proceed to the next group now, so increment the counter by one.
                    Counter5 += 1

                End While
            End If

            'Final clean up..
            command1.Dispose()
            reader.Close()

            'Determine active group.
            Dim CheckActive = frmMain.navMain.Groups.IndexOf(frmMain.navMain.ActiveGroup)
            ' IndexOf returns -1 when the bar has no active group found among its groups.
            Console.WriteLine(CheckActive)
            ' When an active group is found, the first group is made active and its caption is
            ' passed on. Otherwise SetActiveGroup gets an empty string.
            If CheckActive > -1 Then
                frmMain.navMain.ActiveGroup = frmMain.navMain.Groups(0)

                SetActiveGroup(frmMain.navMain.ActiveGroup.Caption)
            Else
                SetActiveGroup("")
            End If

            ' The active node is always cleared after a rebuild, whichever group ends up active.
            SetActiveNode("")

        Catch ConnectEx As Exception
            ' If the connection or the group query fails, the user sees the message and both the
            ' active group and node are cleared.
            SRError(ConnectEx.Message)
            SetActiveGroup("")
            SetActiveNode("")
        End Try
    End Sub

    ''' <summary>
    ''' Writes one row to SRLog stamped with CurrentTime(). Any failure, including failure to
    ''' connect, is caught and dropped, so logging never raises an error to its caller, which lets
    ''' other routines' Catch blocks call it freely.
    ''' </summary>
    Public Sub SRLog(ByVal Message As String, ByVal LogClass As Integer)
        'Centralized log performance...
        Dim myConnection As SqlConnection
        If My.Settings.Connect_Auth = True Then
            myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            myConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            myConnection.Open()

            Dim command As New SqlCommand("INSERT INTO SRLog (Occurred,LogClass,Message) VALUES (@Occurred,@LogClass,@Message)", myConnection)
            command.Parameters.AddWithValue("@Occurred", CurrentTime())
            command.Parameters.AddWithValue("@LogClass", LogClass)
            ' Apostrophes are stripped from the message, and If() substitutes an empty string when
            ' Replace returns Nothing.
            command.Parameters.AddWithValue("@Message", If(Microsoft.VisualBasic.Replace(Message, "'", ""), ""))
            command.ExecuteNonQuery()

            command.Dispose()
            myConnection.Close()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows a modal box with the critical icon, so the calling routine waits until the user
    ''' dismisses it.
    ''' </summary>
    Public Sub SRError(ByVal Message As String) 'Pops a message to the user.
        MsgBox(Message, MsgBoxStyle.Critical, "Dordalin Rex - Error")
    End Sub

    ''' <summary>
    ''' Same as SRError, but with the information icon for non-error notices.
    ''' </summary>
    Public Sub SRInfo(ByVal Message As String) 'Pops a message to the user.
        MsgBox(Message, vbInformation, "Dordalin Rex - Information")
    End Sub

    ''' <summary>
    ''' Saves the ribbon toolbar and nine grid views to XML files c01 to c10 under the Resources
    ''' folder. The number in each file name pairs it with one view, so renaming or reordering
    ''' changes which layout lands in which file.
    ''' </summary>
    Public Sub SaveCustomization()
        Try
            frmMain.rcMain.Toolbar.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c01.xml")
            frmMain.viewGroupExplorer.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c02.xml")
            frmMain.viewGroupAlerts.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c03.xml")
            frmMain.viewNodeAlerts.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c04.xml")
            frmMain.viewEvents.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c05.xml")
            frmMain.viewAlerts.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c06.xml")
            frmMain.viewRecentAlerts.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c07.xml")
            ' These three views belong to other forms, so their layouts are saved through those
            ' forms' views rather than through frmMain.
            frmViewLog.viewLog.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c08.xml")
            frmViewProcesses.viewProcesses.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c09.xml")
            frmViewServices.viewServices.SaveLayoutToXml(My.Application.Info.DirectoryPath & "\Resources\c10.xml")
        Catch ex As Exception
            ' Saves run in sequence, so the first failure skips all remaining layouts, and only
            ' that one error is logged.
            SRLog("An error occurred (" & ex.Message & ") saving customization data.", 0)
        End Try
    End Sub

End Module
