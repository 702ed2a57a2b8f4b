' Redraws two charts on the main form for the node named by ActiveNode: free disk space per drive
' over time, and processor load over time. Both methods follow the same path. Each clears its
' chart, looks up the node with clsNode, builds a connection string from My.Settings that attaches
' Data\srdb2.mdf under the application directory, and reads rows whose Reading falls in the last
' AtAGlance_Grab_Size minutes up to CurrentTime. The rows are then plotted against time. The
' Chart_3D setting picks the series view and which diagram type the axis settings are written
' through. Errors go to SRError by message, and connections are closed in Finally.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraTreeList
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraNavBar

Partial Module modFunctions

#Region "Grab New Information - Graphing"

#Region "Logical Disks - DaldaNia - Chart"
    ''' <summary>
    ''' Grab the last X (defined in settings) set of records and loop through and create a series for readings from each LogicalDiskID.
    ''' Records are grouped by DriveLetter into different series for grouping by drive for each readings.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SnapshotDiskTrend()
        ' c1 serves the list of drives and c2 serves each drive's readings; both are declared
        ' outside the Try so the Finally block can reach them.
        Dim c1 As SqlConnection = Nothing
        Dim c2 As SqlConnection = Nothing
        ' A failure inside this block is reported, and the chart keeps whatever series were
        ' added before the error.
        Try
            ' Clearing first makes each call a full redraw; if no drive has readings in the
            ' window, the chart is left with no series.
            frmMain.chDiskTrend.Series.Clear()

            Dim node As New clsNode
            ' Only node.NodeID is used from this lookup, as the filter for the drive list.
            node.GetRecordByName(ActiveNode)

            ' Connect_Auth True uses the SQL login stored in settings; otherwise Windows
            ' integrated security is used; both attach the same database file as a user instance.
            If My.Settings.Connect_Auth = True Then
                c1 = New SqlConnection(
                                         "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" &
                                         "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" &
                                         "User ID=" & My.Settings.Connect_Username & ";" &
                                         "Password=" & My.Settings.Connect_Password & ";" &
                                         "User Instance=True;" &
                                         "Initial Catalog=srdb2;"
                                        )
            Else
                c1 = New SqlConnection(
                                         "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" &
                                         "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" &
                                         "Integrated Security=True;" &
                                         "User Instance=True;" &
                                         "Initial Catalog=srdb2;"
                                        )
            End If
            c1.Open()
            Dim sqlstatement1 As String = "SELECT * FROM LogicalDisks WHERE NodeID = @NodeID"
            Dim command1 As New SqlCommand(sqlstatement1, c1)
            command1.Parameters.AddWithValue("@NodeID", node.NodeID)
            ' With CloseConnection, closing dataReader1 also closes c1.
            Dim dataReader1 As SqlDataReader = command1.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader1.HasRows Then
                While dataReader1.Read()
                    ' One series per drive, named by its DriveLetter; a Chart_3D of 0 gives a
                    ' Line3D view and any other value gives a flat Line view.
                    Dim s1 As New Series(dataReader1.Item("DriveLetter"), IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                    s1.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime

                    ' Only a value of exactly 1 hides point markers and labels, so a value such as
                    ' 2 draws a flat line with markers shown; the cast holds because this branch
                    ' always has a Line view.
                    If My.Settings.Chart_3D = 1 Then
                        Dim lineView As LineSeriesView = CType(s1.View, LineSeriesView)
                        lineView.LineMarkerOptions.Visible = False
                        s1.Label.Visible = False
                    End If

                    ' A second connection is opened because dataReader1 still holds c1 while this
                    ' drive is read, and a SqlConnection without multiple active result sets
                    ' allows one open reader; a new one is made for every drive.
                    If My.Settings.Connect_Auth = True Then
                        c2 = New SqlConnection(
                                                 "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" &
                                                 "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" &
                                                 "User ID=" & My.Settings.Connect_Username & ";" &
                                                 "Password=" & My.Settings.Connect_Password & ";" &
                                                 "User Instance=True;" &
                                                 "Initial Catalog=srdb2;"
                                                )
                    Else
                        c2 = New SqlConnection(
                                                 "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" &
                                                 "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" &
                                                 "Integrated Security=True;" &
                                                 "User Instance=True;" &
                                                 "Initial Catalog=srdb2;"
                                                )
                    End If
                    c2.Open()
                    ' BETWEEN is inclusive at both ends: with a grab size of 60 and CurrentTime
                    ' 10:30, readings from 09:30 through 10:30 are returned, oldest first so
                    ' points run left to right in time.
                    Dim sqlstatement2 As String = "SELECT * FROM PerfDisk WHERE LogicalDiskID = @LogicalDiskID" &
                                                    " AND Reading BETWEEN DATEADD(minute,-@GrabSize,@From) AND @To" &
                                                    " ORDER BY Reading ASC"
                    Dim command2 As New SqlCommand(sqlstatement2, c2)
                    command2.Parameters.AddWithValue("@LogicalDiskID", dataReader1.Item("LogicalDiskID"))
                    command2.Parameters.AddWithValue("@GrabSize", CInt(My.Settings.AtAGlance_Grab_Size))
                    command2.Parameters.AddWithValue("@From", CurrentTime)
                    command2.Parameters.AddWithValue("@To", CurrentTime)
                    Dim dataReader2 As SqlDataReader = command2.ExecuteReader(CommandBehavior.CloseConnection)
                    If dataReader2.HasRows Then
                        Do While dataReader2.Read()
                            Dim reading As DateTime = dataReader2.Item("Reading")
                            ' FreeSpace is divided by 1024 twice, so 5,368,709,120 becomes 5,120,
                            ' matching the MB suffix set on the Y axis below.
                            Dim y As Double = (dataReader2.Item("FreeSpace") / 1024) / 1024
                            s1.Points.Add(New SeriesPoint(reading, y))
                        Loop

                        ' A drive with no readings in the window gets no series, so it does not
                        ' appear in the legend.
                        frmMain.chDiskTrend.Series.Add(s1)

                        ' Axis settings are applied after Series.Add, since the chart picks its
                        ' diagram to match its series' views; the cast must match the view chosen
                        ' when the series was built, and the same values are rewritten for each
                        ' drive added.
                        If My.Settings.Chart_3D = 0 Then
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.Number
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisY.NumericOptions.Precision = 0
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisY.Label.EndText = "MB"
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).RuntimeRotation = True
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).RuntimeScrolling = True
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).RuntimeZooming = True
                            ' These angles and the 130 percent zoom set the starting tilt of the
                            ' 3D view; the runtime flags above let the user rotate, scroll and
                            ' zoom from there.
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).RotationAngleX = 20
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).RotationAngleY = -40
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).RotationAngleZ = 0
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).ZoomPercent = 130
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                            ' With the unit in minutes, automatic spacing off and a spacing of 30,
                            ' the X axis gets a grid line every 30 minutes, labelled in long time
                            ' format and turned vertical by the -90 angle.
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram3D).AxisX.GridSpacing = 30
                        Else
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.Number
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisY.NumericOptions.Precision = 0
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisY.Label.EndText = "MB"
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisX.Label.Angle = -90
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(frmMain.chDiskTrend.Diagram, XYDiagram).AxisX.GridSpacing = 30
                        End If

                    End If

                    ' Closing dataReader2 also closes c2 through CloseConnection, so each drive's
                    ' connection is released before the next drive opens its own.
                    command2.Dispose()
                    dataReader2.Close()
                End While
            End If

            ' Closing dataReader1 closes c1 the same way.
            command1.Dispose()
            dataReader1.Close()


        Catch ex As Exception
            ' Only the exception's message is passed on.
            SRError(ex.Message)
        Finally
            ' Close may be called on a connection that is already closed, so these calls cover
            ' both the normal path and an error that left a reader open; c2 refers only to the
            ' connection of the last drive reached.
            If c2 IsNot Nothing Then c2.Close()
            If c1 IsNot Nothing Then c1.Close()
        End Try
    End Sub
#End Region

#Region "Grab New Information - Processor"
    ''' <summary>
    ''' Grab the last X (defined in settings) set of records and loop through and create a series for readings.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SnapshotProcessor()
        ' Any exception ends the refresh with a message and leaves chCPU cleared or partly built.
        Dim c As SqlConnection = Nothing
        Try
            ' If no readings fall in the window, the chart stays cleared and its diagram settings
            ' are left untouched.
            frmMain.chCPU.Series.Clear()

            Dim node As New clsNode
            node.GetRecordByName(ActiveNode)

            ' Same connection choice as the disk chart; a single connection is enough here because
            ' only one reader is open at a time.
            If My.Settings.Connect_Auth = True Then
                c = New SqlConnection(
                                         "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" &
                                         "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" &
                                         "User ID=" & My.Settings.Connect_Username & ";" &
                                         "Password=" & My.Settings.Connect_Password & ";" &
                                         "User Instance=True;" &
                                         "Initial Catalog=srdb2;"
                                        )
            Else
                c = New SqlConnection(
                                         "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";" &
                                         "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" &
                                         "Integrated Security=True;" &
                                         "User Instance=True;" &
                                         "Initial Catalog=srdb2;"
                                        )
            End If
            c.Open()
            ' Readings are filtered by NodeID directly; with a grab size of 15 and CurrentTime
            ' 10:00, rows from 09:45 through 10:00 come back in time order.
            Dim sqlstatement As String = "SELECT * FROM PerfProcessor WHERE NodeID = @NodeID" &
                                            " AND Reading BETWEEN DATEADD(minute,-@GrabSize,@From) AND @To" &
                                            " ORDER BY Reading ASC"
            Dim command As New SqlCommand(sqlstatement, c)
            command.Parameters.AddWithValue("@NodeID", node.NodeID)
            command.Parameters.AddWithValue("@GrabSize", CInt(My.Settings.AtAGlance_Grab_Size))
            command.Parameters.AddWithValue("@From", CurrentTime)
            command.Parameters.AddWithValue("@To", CurrentTime)
            Dim dataReader As SqlDataReader = command.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows Then
                ' All readings go into one series named Utilization, with the same Chart_3D rule
                ' for view, markers and labels as the disk chart.
                Dim s As New Series("Utilization", IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                s.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime

                If My.Settings.Chart_3D = 1 Then
                    Dim lineView As LineSeriesView = CType(s.View, LineSeriesView)
                    lineView.LineMarkerOptions.Visible = False
                    s.Label.Visible = False
                End If

                Do While dataReader.Read()
                    Dim reading As DateTime = dataReader.Item("Reading")
                    ' LoadPer is plotted unchanged, so a value of 37.5 sits at 37.5 on the Y axis,
                    ' which only gains a percent suffix.
                    Dim load As Double = dataReader.Item("LoadPer")

                    s.Points.Add(New SeriesPoint(reading, load))
                Loop

                frmMain.chCPU.Series.Add(s)

                ' As with the disk chart, this comes after Series.Add and the cast follows the
                ' view chosen above; no numeric format or precision is set here, so Y labels keep
                ' the chart's default number formatting.
                If My.Settings.Chart_3D = 0 Then
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).RuntimeRotation = True
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).RuntimeScrolling = True
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).RuntimeZooming = True
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).RotationAngleX = 20
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).RotationAngleY = -40
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).RotationAngleZ = 0
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).ZoomPercent = 130
                    ' The X axis gets a grid line every 30 minutes, with labels in long time
                    ' format.
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                    CType(frmMain.chCPU.Diagram, XYDiagram3D).AxisX.GridSpacing = 30
                Else
                    CType(frmMain.chCPU.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(frmMain.chCPU.Diagram, XYDiagram).AxisX.Label.Angle = -90
                    CType(frmMain.chCPU.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                    CType(frmMain.chCPU.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
                    CType(frmMain.chCPU.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                    CType(frmMain.chCPU.Diagram, XYDiagram).AxisX.GridSpacing = 30
                End If
            End If

            ' Closing the reader closes c through CloseConnection; the Finally block closes it
            ' again, which is allowed.
            command.Dispose()
            dataReader.Close()
        Catch ex As Exception
            ' The message is reported and the chart keeps whatever state it reached.
            SRError(ex.Message)
        Finally
            If c IsNot Nothing Then c.Close()
        End Try
    End Sub

#End Region

#End Region

End Module
