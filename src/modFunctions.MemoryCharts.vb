' Fills two charts on the main form with recent performance readings for the active node: one line
' of memory load, and one line per processor. Each routine clears its chart and loads the node
' record by ActiveNode to get its NodeID and processor count. It then builds a connection string
' from My.Settings and queries rows from the last AtAGlance_Grab_Size minutes up to CurrentTime(),
' oldest first. Points are labelled with each reading's long-time string, and the axes are styled
' for the 3D or the flat diagram according to Chart_3D. Any exception's message goes to SRError,
' and the reader is closed in Finally.
Imports System.Data.SqlClient

Partial Module modFunctions

    ''' <summary>
    ''' Rebuilds chMemory from PerfMemory rows as a single series named Utilization, with one point
    ''' per row plotting LoadPer against the reading time. When the query returns no rows, the chart
    ''' is left cleared, with no series.
    ''' </summary>
    Public Sub SnapshotMemory()
        ' Declared outside Try so the Finally block can close it even when the failure comes after
        ' ExecuteReader.
        Dim dbReader As SqlDataReader = Nothing
        Try

            'clear chart series
            frmMain.chMemory.Series.Clear()

            'get node information
            Dim NodeInfo As New clsNode
            ' Only NodeID is used from the loaded record here.
            NodeInfo.GetRecordByName(ActiveNode)

            Dim dbConnect As SqlConnection

            'connect to database
            If My.Settings.Connect_Auth = True Then
                ' Connect_Auth True selects SQL login with the stored user name and password;
                ' otherwise Windows integrated security is used. Both attach Data\srdb2.mdf under
                ' the application folder as a user instance.
                dbConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            'open connection
            dbConnect.Open()

            'get records from database
            Dim dbCommand As New SqlCommand("SELECT * FROM PerfMemory WHERE NodeID = @NodeID AND Reading BETWEEN DATEADD(minute,-@GrabSize,@FromTime) AND @ToTime ORDER BY Reading ASC", dbConnect)
            ' FromTime and ToTime both get CurrentTime(), so the window runs from GrabSize minutes
            ' before now up to now. For example, GrabSize 30 at 10:00:00 returns readings from
            ' 09:30:00 to 10:00:00 inclusive.
            dbCommand.Parameters.AddWithValue("@NodeID", NodeInfo.NodeID)
            dbCommand.Parameters.AddWithValue("@GrabSize", My.Settings.AtAGlance_Grab_Size)
            dbCommand.Parameters.AddWithValue("@FromTime", CurrentTime())
            dbCommand.Parameters.AddWithValue("@ToTime", CurrentTime())
            ' CloseConnection makes closing the reader also close dbConnect, so the connection is
            ' never closed on its own.
            dbReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            'if we have data
            If dbReader.HasRows = True Then


                'create new chart series
                Dim ReadSeries As New DevExpress.XtraCharts.Series("Utilization", IIf(My.Settings.Chart_3D = 0, DevExpress.XtraCharts.ViewType.Line3D, DevExpress.XtraCharts.ViewType.Line))
                ReadSeries.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Auto

                ' Only a value of exactly 1 hides the markers and point labels on the flat line;
                ' with 0 the series uses the Line3D view and this block is skipped.
                If My.Settings.Chart_3D = 1 Then
                    DirectCast(ReadSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Visible = False

                    ReadSeries.Label.Visible = False

                End If

                Do While dbReader.Read()

                    ' Reading and LoadPer are converted implicitly; a null in either column throws
                    ' and ends the whole refresh through the Catch.
                    Dim ReadDate As DateTime = dbReader("Reading")
                    Dim ReadLoad As Double = dbReader("LoadPer")

                    'add point by point
                    ReadSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(ReadDate, DateFormat.LongTime), {ReadLoad}))

                Loop

                'add data series to chart
                frmMain.chMemory.Series.Add(ReadSeries)

                ' The diagram is cast only after the series is added, and the cast type has to
                ' match the view chosen above: 0 pairs with XYDiagram3D, any other value with
                ' XYDiagram.
                If My.Settings.Chart_3D = 0 Then

                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.Label.EndText = "%"
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.Label.Angle = -90
                    ' Lets the user rotate, scroll and zoom the 3D chart with the mouse.
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeRotation = True
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeScrolling = True
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeZooming = True

                    ''sets default rotation
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleX = 20
                    ' Starting view is tilted 20 degrees on X and turned -40 on Y, then zoomed to
                    ' 130 percent below.
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleY = -40
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleZ = 0

                    'sets default views
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).ZoomPercent = 130
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Week
                    ' A fixed grid spacing of 30 replaces automatic spacing on the X axis.
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.GridSpacingAuto = False
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.GridSpacing = 30


                Else

                    ' Same axis styling as the 3D branch, without the rotation, scrolling, zoom
                    ' and view settings that only XYDiagram3D carries.
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.Label.EndText = "%"
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.Label.Angle = -90
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Week
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.GridSpacingAuto = False
                    DirectCast(frmMain.chMemory.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.GridSpacing = 30

                End If

            End If

            'close the connection
            dbCommand.Dispose()
            ' Closing the reader here also closes the connection; Finally calls Close again, which
            ' a closed reader accepts.
            dbReader.Close()

        Catch ex As Exception
            ' Only the message reaches SRError; the chart keeps whatever state it reached,
            ' possibly cleared or partly styled.
            SRError(ex.Message)
        Finally
            If dbReader IsNot Nothing Then dbReader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds chCPUInst with one series per processor, named CPU1, CPU2 and so on. For each
    ''' processor index i it runs the same PerfProcessor query and reads field i of the
    ''' comma-separated Instances column from every row. For example, with four processors and a row
    ''' whose Instances is 12,40,7,3, series CPU2 gets the value 40 at that row's time.
    ''' </summary>
    Public Sub SnapshotProcessorInst()
        Dim dbReader As SqlDataReader = Nothing
        Try

            'clear chart series
            frmMain.chCPUInst.Series.Clear()

            'get node information
            Dim NodeInfo As New clsNode
            ' System_NumberOfProcessors sets the number of series; with zero the loop never runs
            ' and the chart stays empty.
            NodeInfo.GetRecordByName(ActiveNode)

            Dim dbConnect As SqlConnection

            'connect to database
            If My.Settings.Connect_Auth = True Then
                dbConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Dim i As Integer = 0
            ' One connection object is shared across passes. Each pass opens it, and closing that
            ' pass's reader closes it again through CloseConnection, so the next Open succeeds.
            For i = 0 To NodeInfo.System_NumberOfProcessors - 1

                'open connection
                dbConnect.Open()

                'get records from database
                Dim dbCommand As New SqlCommand("SELECT * FROM PerfProcessor WHERE NodeID = @NodeID AND Reading BETWEEN DATEADD(minute,-@GrabSize,@FromTime) AND @ToTime ORDER BY Reading ASC", dbConnect)
                dbCommand.Parameters.AddWithValue("@NodeID", NodeInfo.NodeID)
                dbCommand.Parameters.AddWithValue("@GrabSize", My.Settings.AtAGlance_Grab_Size)
                dbCommand.Parameters.AddWithValue("@FromTime", CurrentTime())
                dbCommand.Parameters.AddWithValue("@ToTime", CurrentTime())
                ' The same rows are read again for every processor, since the query does not
                ' filter by processor.
                dbReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

                'if we have data
                If dbReader.HasRows = True Then


                    'create new chart series
                    Dim ReadSeries As New DevExpress.XtraCharts.Series("CPU" & i + 1, IIf(My.Settings.Chart_3D = 0, DevExpress.XtraCharts.ViewType.Line3D, DevExpress.XtraCharts.ViewType.Line))
                    ReadSeries.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Auto

                    If My.Settings.Chart_3D = 1 Then
                        DirectCast(ReadSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Visible = False

                        ReadSeries.Label.Visible = False

                    End If

                    Do While dbReader.Read()

                        ' Instances(i) is a string converted to Double. A row with fewer than i +
                        ' 1 fields, or a non-numeric field, raises an exception that also stops
                        ' the remaining processors.
                        Dim Instances As Array = Split(dbReader("Instances"), ",")
                        Dim ReadDate As DateTime = dbReader("Reading")

                        'add point by point
                        ReadSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(ReadDate, DateFormat.LongTime), New Double() {Instances(i)}))

                    Loop

                    'add data series to chart
                    frmMain.chCPUInst.Series.Add(ReadSeries)


                    ' This styling runs once for each processor that has data, setting the same
                    ' values each time.
                    If My.Settings.Chart_3D = 0 Then

                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.Label.EndText = "%"
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.Label.Angle = -90
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeRotation = True
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeScrolling = True
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeZooming = True

                        ''sets default rotation
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleX = 20
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleY = -40
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleZ = 0

                        'sets default views
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).ZoomPercent = 130
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Week
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.GridSpacingAuto = False
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.GridSpacing = 30

                    Else

                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.Label.EndText = "%"
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.Label.Angle = -90
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Week
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.GridSpacingAuto = False
                        DirectCast(frmMain.chCPUInst.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.GridSpacing = 30


                    End If

                End If

                'close the connection
                dbCommand.Dispose()
                ' Closes this pass's reader and connection before the next Open; dbReader then
                ' holds the last reader for Finally.
                dbReader.Close()
                Next

        Catch ex As Exception
            ' Series already added for earlier processors stay on the chart when a later pass
            ' fails.
            SRError(ex.Message)
        Finally
            If dbReader IsNot Nothing Then dbReader.Close()
        End Try

    End Sub

End Module
