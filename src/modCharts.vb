' Builds report chart images from monitoring readings in a SQL Server database file and writes
' them to disk as PNG or JPEG. Every public function follows the same path: load the node or group
' record, create an off-screen ChartControl sized from settings, open a connection, read rows into
' one or more DevExpress series, adjust the axes, export the image to Output plus a display name
' plus a suffix, and return True. A query with no rows returns False, and any exception is passed
' to SRLog and also returns False. Node functions plot one node's readings, while group functions
' draw one bar or point per monitored node of the group. The setting Chart_3D picks 3D views when
' it is 0 and flat views otherwise, and FormatChart and the axis code cast the diagram to the
' matching XYDiagram3D or XYDiagram, so series views and diagram casts must keep that pairing.
Imports System.Data.SqlClient
Imports DevExpress.XtraCharts

''' <summary>
''' Holds only functions with no module-level state; each call builds its own chart, connections and
''' readers, so calls share nothing except My.Settings and the database.
''' </summary>
Module modCharts

    ' Node Availability - Writes a chart image for node availability over the given period.
    Public Function ChartNodeAvailability(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Every failure from here on, such as a missing table, a refused connection or a bad
        ' export path, lands in the Catch at the end, which logs the message and returns False
        ' instead of raising it to the caller.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            ' The loaded record supplies NodeID for the query and Node_DisplayName for the file
            ' name; the SQL uses the record's NodeID, not the argument directly.
            clNode.GetRecordByID(NodeID)
            ' The control is never shown; it exists only to render and export, and its size comes
            ' from ChartWidth and ChartHeight so every report image has the same dimensions.
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                ' The legend stays visible on this chart, unlike the single-line node charts, so
                ' the Up and Down slices can be told apart.
                .Legend.Shadow.Visible = True
            End With

            ' Get Availability information
            Dim dbConnection As SqlConnection
            ' Connect_Auth True signs in with the stored user name and password, False with the
            ' Windows account of the process. Both strings attach srdb2.mdf from the Data folder
            ' under the program directory as a user instance, and the data source is server and
            ' instance joined by a backslash, so server SRV and instance SQLEXPRESS give
            ' SRV\SQLEXPRESS.
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            ' The connection must be open before ExecuteReader; it is closed again through the
            ' reader because of CommandBehavior.CloseConnection, not by a Close call on the
            ' connection.
            dbConnection.Open()

            ' The node id is written into the SQL text while the range bounds go as parameters;
            ' BETWEEN includes both ends, so a reading stamped exactly at EndDT is counted.
            Dim dbCommand As New SqlCommand("SELECT * FROM PerfAvailability WHERE NodeID = " & clNode.NodeID & " AND Reading BETWEEN @StartDT AND @EndDT", dbConnection)
            ' If swaps Nothing for an empty string because a parameter whose value is Nothing is
            ' not sent at all, and the server would reject the query for a missing parameter. The
            ' bounds are sent as text and converted by the server to compare with Reading.
            dbCommand.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
            dbCommand.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
            ' CloseConnection ties the connection's life to the reader, so RS.Close further down
            ' also closes dbConnection.
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)


            ' Kept as Double because SeriesPoint takes its values as a Double array, so the counts
            ' can be passed without conversion.
            Dim TotalUp As Double = 0
            Dim TotalDn As Double = 0

            ' No readings in the range means no image is written and the caller gets False.
            If RS.HasRows = True Then

                ' Define series
                Dim sAvailability As New Series("Availability", IIf(My.Settings.Chart_3D = 0, ViewType.Pie3D, ViewType.Pie))
                ' Chart_3D equal to 0 picks the 3D pie, any other value the flat pie.
                ' PointView.Values makes labels show the raw counts rather than percentages,
                ' although the next line hides the labels.
                sAvailability.PointOptions.PointView = PointView.Values

                sAvailability.Label.Visible = False

                ' Read Availability data
                Do While RS.Read = True

                    ' Each reading counts once: a Result that ToBin turns into 1 counts as up, any
                    ' other outcome counts as down. For example 95 rows giving 1 and 5 rows giving
                    ' anything else yield slices of 95 and 5, which the pie draws as 95% and 5% of
                    ' the circle.
                    If modFunctions.ToBin(RS("Result")) = 1 Then
                        TotalUp += 1
                    Else
                        TotalDn += 1
                    End If


                Loop

                ' Add series to the chart
                sAvailability.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Up", New Double() {TotalUp}))
                ' Both points are always added, so a node that was never down still gets a Down
                ' point with the value 0.
                sAvailability.Points.Add(New DevExpress.XtraCharts.SeriesPoint("Down", New Double() {TotalDn}))

                ' Only series in nChart.Series are drawn, so this must happen before the export
                ' below.
                nChart.Series.Add(sAvailability)

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' The path is plain concatenation with no separator added, so Output must end
                    ' in one; for example Output reports\ and display name web01 give
                    ' reports\web01_Availability.png. HTMLImageFormat 0 gives PNG and any other
                    ' value JPEG.
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Availability" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Availability" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

            Else
                ' Closing the reader here also closes the connection, because of CloseConnection,
                ' before False is returned.
                RS.Close()
                Return False
            End If

            ' Disposing the command leaves the reader open; RS.Close on the next line is what
            ' releases the connection.
            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            ' The message goes to SRLog together with the value 6; the caller learns of the
            ' failure only through the False result.
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node Round-Trip Time - Writes a chart image for round trip time over the given period.
    Public Function ChartNodeRoundtrip(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Same steps as ChartNodeAvailability, but every reading becomes a point on a line in time
        ' order instead of being counted.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                ' With a single series there is nothing to tell apart, so the legend is turned
                ' off.
                .Legend.Visible = False
            End With

            ' Get Availability information
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' Rows come back oldest first, so points are added to the series in time order.
            Dim dbCommand As New SqlCommand("SELECT * FROM PerfAvailability WHERE NodeID = " & clNode.NodeID & " AND Reading BETWEEN @StartDT AND @EndDT ORDER BY Reading ASC", dbConnection)
            dbCommand.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
            dbCommand.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)


            ' Both locals are overwritten on every row; they only carry one row's values into the
            ' new SeriesPoint.
            Dim dtReading As Date
            Dim dRoundtrip As Double


            ' An empty range returns False before any series, axis or file work is done.
            If RS.HasRows = True Then

                ' Define series
                Dim sRoundtrip As New Series("Response", IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                ' Values are plain milliseconds; Precision 0 shows point values without decimals,
                ' so 12.6 is shown as 13.
                sRoundtrip.ValueScaleType = ScaleType.Numerical
                sRoundtrip.PointOptions.ValueNumericOptions.Precision = 0
                ' A DateTime argument scale places points by time rather than as evenly spaced
                ' categories, which FormatChart relies on when it sets date-time grid units and
                ' spacing.
                sRoundtrip.ArgumentScaleType = ScaleType.DateTime
                ' Only the flat Line view chosen when Chart_3D is not 0 is a LineSeriesView, so
                ' the cast is done only when Chart_3D is 1; it then hides each point's marker and
                ' label, leaving just the line.
                If My.Settings.Chart_3D = 1 Then
                    CType(sRoundtrip.View, LineSeriesView).LineMarkerOptions.Visible = False
                    sRoundtrip.Label.Visible = False
                End If

                ' Read Roundtrip Time Data
                Do While RS.Read = True

                    ' Reading and RoundTripTime are converted implicitly from the row's object
                    ' values; a NULL in either column fails that conversion and ends in the Catch,
                    ' so no image is written.
                    dtReading = RS.Item("Reading")
                    dRoundtrip = RS.Item("RoundTripTime")

                    ' FormatDateTime with GeneralDate turns the time into text in the current
                    ' culture's date and time form, and that text is the argument the point is
                    ' placed at.
                    sRoundtrip.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(dtReading, DateFormat.GeneralDate), New Double() {dRoundtrip}))

                Loop

                ' Add series to the chart
                nChart.Series.Add(sRoundtrip)

                ' Cleanup the chart
                FormatChart(Period, nChart)

                ' FormatChart has already set the X grid; these lines add a unit suffix to each Y
                ' label, so 25 reads 25ms, and rotate X labels by -90 degrees to run vertically. A
                ' 3D line series gives an XYDiagram3D and a flat one an XYDiagram, and casting to
                ' the other type would throw.
                If My.Settings.Chart_3D = 0 Then
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "ms"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "ms"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = -90
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Named after the node display name with a _Roundtrip suffix, in the same
                    ' folder and format rules as the availability chart.
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Roundtrip" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Roundtrip" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

            Else
                Return False
            End If

            ' Reached only after a successful export; the command goes first, then the reader,
            ' whose Close also closes the connection.
            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node CPU Utilization - Writes a chart image for CPU over the given period.
    Public Function ChartNodeCPUUtil(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Same flow as the round-trip chart, reading LoadPer from PerfProcessor and labelling the
        ' Y axis in percent.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' This chart plots the LoadPer column of PerfProcessor, while ChartNodeCPUInstUtil
            ' reads the Instances column of the same rows.
            Dim dbCommand As New SqlCommand("SELECT * FROM PerfProcessor WHERE NodeID = " & clNode.NodeID & " AND Reading BETWEEN @StartDT AND @EndDT ORDER BY Reading ASC", dbConnection)
            dbCommand.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
            dbCommand.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            Dim dtReading As Date
            Dim dLoad As Double

            ' No processor readings in the range gives False and no file.
            If RS.HasRows = True Then

                ' Define series
                Dim sCPU As New Series("Utilization", IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                ' Unlike the round-trip series, no value scale or precision is set, so the chart's
                ' defaults govern how point values are shown.
                sCPU.ArgumentScaleType = ScaleType.DateTime
                If My.Settings.Chart_3D = 1 Then
                    CType(sCPU.View, LineSeriesView).LineMarkerOptions.Visible = False
                    sCPU.Label.Visible = False
                End If

                ' Read CPU utilization Data
                Do While RS.Read = True

                    dtReading = RS.Item("Reading")
                    ' LoadPer is taken as read, so a reading of 37.5 is plotted at 37.5 on the Y
                    ' axis, whose labels get a % suffix further down.
                    dLoad = RS.Item("LoadPer")

                    sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(dtReading, DateFormat.GeneralDate), New Double() {dLoad}))

                Loop

                ' Add series to the chart
                nChart.Series.Add(sCPU)

                ' Cleanup the chart
                FormatChart(Period, nChart)

                If My.Settings.Chart_3D = 0 Then
                    ' Same diagram rule as elsewhere: the 3D diagram exists only when the series
                    ' is Line3D, that is when Chart_3D is 0.
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = -90
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Exported as the display name plus _CPU, with PNG or JPEG picked by
                    ' HTMLImageFormat.
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_CPU" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_CPU" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node CPU Instance Utilization - Writes a chart image for each CPU over the given period.
    Public Function ChartNodeCPUInstUtil(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Draws one line per processor on a single chart by reading the same PerfProcessor rows
        ' once per processor and taking that processor's entry from the comma-separated Instances
        ' column.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                ' The legend stays on here because there is one series per processor, named CPU1,
                ' CPU2 and so on.
                .Legend.Shadow.Visible = True
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            ' intPulls is the zero-based processor index; it names the series (index 0 gives CPU1)
            ' and selects the Instances entry for that processor.
            Dim intPulls As Integer = 0

            ' The loop runs System_NumberOfProcessors times; with a count of 0 it does not run at
            ' all, no image is written and True is still returned.
            For intPulls = 0 To clNode.System_NumberOfProcessors - 1
                ' Opened at the start of each pass because the reader from the previous pass
                ' closed it through CloseConnection.
                dbConnection.Open()

                ' The query is the same on every pass, so for N processors the rows are read N
                ' times, each pass keeping only one position of Instances.
                Dim dbCommand As New SqlCommand("SELECT * FROM PerfProcessor WHERE NodeID = " & clNode.NodeID & " AND Reading BETWEEN @StartDT AND @EndDT ORDER BY Reading ASC", dbConnection)
                dbCommand.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                dbCommand.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

                Dim dtReading As Date
                Dim arrInstances As Array

                ' An empty range makes the first pass return False before any file is written.
                If RS.HasRows = True Then

                    ' Define series
                    Dim sCPU As New Series("CPU" & (intPulls + 1), IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                    ' Date-time arguments, so FormatChart's date-time grid applies to these lines
                    ' as well.
                    sCPU.ArgumentScaleType = ScaleType.DateTime
                    If My.Settings.Chart_3D = 1 Then
                        CType(sCPU.View, LineSeriesView).LineMarkerOptions.Visible = False
                        sCPU.Label.Visible = False
                    End If

                    ' Read CPU utilization Data
                    Do While RS.Read = True

                        ' Split on commas gives one string per processor in Instances order; for
                        ' example the value 12,40 gives 12 for CPU1 and 40 for CPU2.
                        arrInstances = Split(RS("Instances"), ",")

                        dtReading = RS.Item("Reading")

                        Try
                            ' The string entry is converted to Double implicitly when the array is
                            ' built. A row with fewer entries than intPulls + 1, or an entry that
                            ' is not a number, throws here; the inner Catch closes the reader and
                            ' its connection and rethrows, so the outer Catch logs it and returns
                            ' False.
                            sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(dtReading, DateFormat.GeneralDate), New Double() {arrInstances(intPulls)}))
                        Catch
                            RS.Close()
                            Throw
                        End Try

                    Loop

                    ' Add series to the chart
                    nChart.Series.Add(sCPU)

                    ' Cleanup the chart
                    FormatChart(Period, nChart)

                    ' FormatChart and these axis settings run again on every pass and set the same
                    ' values each time, because the chart is shared across passes.
                    If My.Settings.Chart_3D = 0 Then
                        CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                        CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                    Else
                        CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                        CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = -90
                    End If

                    ' Save chart as image file
                    If My.Settings.HTMLImageFormat = 0 Then
                        ' Every pass writes to the same _CPUInst name, so the file left by the
                        ' last pass is the one that holds every processor's series.
                        nChart.ExportToImage(Output & clNode.Node_DisplayName & "_CPUInst" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                    Else
                        nChart.ExportToImage(Output & clNode.Node_DisplayName & "_CPUInst" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                    End If

                Else
                    ' Closing the reader also closes the connection before False is returned.
                    RS.Close()
                    Return False
                End If

                dbCommand.Dispose()
                ' Closing the reader closes dbConnection, which is what lets the next pass call
                ' Open on it again.
                RS.Close()

            Next

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node Memory Utilization - Writes a chart image for Memory over the given period.
    Public Function ChartNodeMemoryUtil(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Same flow as ChartNodeCPUUtil, but reading LoadPer from PerfMemory and exporting with a
        ' _Memory suffix.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' PerfMemory rows for the node, oldest first, limited to the inclusive StartDT to
            ' EndDT range.
            Dim dbCommand As New SqlCommand("SELECT * FROM PerfMemory WHERE NodeID = " & clNode.NodeID & " AND Reading BETWEEN @StartDT AND @EndDT ORDER BY Reading ASC", dbConnection)
            dbCommand.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
            dbCommand.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            Dim dtReading As Date
            Dim dLoad As Double

            ' An empty range gives False and no image.
            If RS.HasRows = True Then

                ' Define series
                Dim sMemory As New Series("Utilization", IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                sMemory.ArgumentScaleType = ScaleType.DateTime
                If My.Settings.Chart_3D = 1 Then
                    CType(sMemory.View, LineSeriesView).LineMarkerOptions.Visible = False
                    sMemory.Label.Visible = False
                End If

                ' Read Memory utilization Data
                Do While RS.Read = True
                    dtReading = RS.Item("Reading")
                    ' LoadPer is plotted as read, on the Y axis that gets a percent suffix further
                    ' down.
                    dLoad = RS.Item("LoadPer")

                    sMemory.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(dtReading, DateFormat.GeneralDate), New Double() {dLoad}))

                Loop

                ' Add series to the chart
                nChart.Series.Add(sMemory)

                ' Cleanup the chart
                FormatChart(Period, nChart)

                ' Y labels get a % suffix and X labels are turned by -90 degrees to run
                ' vertically; the cast follows the same Chart_3D rule as the series view.
                If My.Settings.Chart_3D = 0 Then
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = -90
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Memory" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Memory" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node Pagefile Utilization - Writes a chart image for Pagefile over the given period.
    Public Function ChartNodePagefileUtil(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Same flow as the memory chart, reading PerfPagefile and writing a _Pagefile image.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' PerfPagefile rows for the node in the inclusive range, oldest first so points are
            ' added in time order.
            Dim dbCommand As New SqlCommand("SELECT * FROM PerfPagefile WHERE NodeID = " & clNode.NodeID & " AND Reading BETWEEN @StartDT AND @EndDT ORDER BY Reading ASC", dbConnection)
            dbCommand.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
            dbCommand.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            Dim dtReading As Date
            Dim dLoad As Double

            ' No pagefile readings in the range gives False and no file.
            If RS.HasRows = True Then

                ' Define series
                Dim sPagefile As New Series("Utilization", IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                sPagefile.ArgumentScaleType = ScaleType.DateTime
                If My.Settings.Chart_3D = 1 Then
                    CType(sPagefile.View, LineSeriesView).LineMarkerOptions.Visible = False
                    sPagefile.Label.Visible = False
                End If

                ' Read Pagefile utilization Data
                Do While RS.Read = True
                    dtReading = RS.Item("Reading")
                    ' A NULL LoadPer cannot be converted to Double, so such a row ends the whole
                    ' call in the Catch with False.
                    dLoad = RS.Item("LoadPer")

                    sPagefile.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(dtReading, DateFormat.GeneralDate), New Double() {dLoad}))


                Loop

                ' Add series to the chart
                nChart.Series.Add(sPagefile)

                ' Cleanup the chart
                FormatChart(Period, nChart)

                ' Percent suffix on Y labels and vertical X labels, cast to the diagram type that
                ' matches the chosen line view.
                If My.Settings.Chart_3D = 0 Then
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = -90
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Pagefile" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Pagefile" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node Disk Summary - Writes a chart image of used and free space per disk from the latest readings.
    Public Function ChartNodeDiskSummary(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Draws one full-stacked bar per logical disk of the node, split into used and free space,
        ' taken from each disk's newest PerfDisk row whatever its date.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Shadow.Visible = True
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' Lists every logical disk of the node; this outer reader stays open on the first
            ' connection for the whole loop.
            Dim dbCommand As New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = " & clNode.NodeID, dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            ' A node with no logical disks gives False and no image.
            If RS.HasRows = True Then
                Dim i As Integer = 1
                ' Holds the current disk's id for the inner query.
                Dim lLogicalDiskID As Long = 0

                Do While RS.Read
                    lLogicalDiskID = RS.Item("LogicalDiskID")

                    ' Define series
                    Dim sFree As New Series("Free", IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar))
                    ' Two new series are made for every disk, so the chart ends up with a Used and
                    ' a Free series per disk, each with a single point at that disk's label; the
                    ' full-stacked view draws each bar as shares of its whole.
                    Dim sUsed As New Series("Used", IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar))

                    With sFree
                        ' Number format with Precision 0 prints point labels as whole numbers with
                        ' group separators, so 1234567.8 is shown in en-US style as 1,234,568.
                        .ValueScaleType = ScaleType.Numerical
                        .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                        .PointOptions.ValueNumericOptions.Precision = 0
                        .Label.Shadow.Visible = True
                        .Label.Antialiasing = True
                    End With

                    With sUsed
                        .ValueScaleType = ScaleType.Numerical
                        .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                        .PointOptions.ValueNumericOptions.Precision = 0
                        .Label.Shadow.Visible = True
                        .Label.Antialiasing = True
                    End With

                    ' A second connection is needed because RS still holds the first one with an
                    ' active reader, and a connection without multiple active result sets runs
                    ' only one reader at a time. Reassigning dbConnection does not affect RS,
                    ' which keeps its own connection.
                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If

                    ' Each disk opens its own fresh connection, which the inner reader closes
                    ' again at the end of the pass.
                    dbConnection.Open()

                    ' Newest reading first, so the single Read below picks the latest free-space
                    ' value.
                    Dim dbCommand2 As New SqlCommand("SELECT * FROM PerfDisk WHERE LogicalDiskID = " & lLogicalDiskID & " ORDER BY Reading DESC", dbConnection)
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    ' A disk with no PerfDisk rows adds no series and no bar.
                    If RS2.HasRows Then

                        RS2.Read()

                        ' The label joins the drive letter with free space in gigabytes, dividing
                        ' bytes by 1024 three times and rounding to two decimals; for example
                        ' 53687091200 bytes gives 50.00, so drive C: is labelled C: (50.00GB).
                        Dim DriveLabel As String = RS("DriveLetter").ToString & " (" & FormatNumber(((RS2.Item("FreeSpace") / 1024) / 1024) / 1024, 2) & "GB)"

                        ' Used space is Capacity minus the latest FreeSpace; with a Capacity of
                        ' 100 GB and 50 GB free each part gets 50 GB, drawing a bar half used and
                        ' half free. Both points share the same label as argument so they stack in
                        ' one bar.
                        sUsed.Points.Add(New DevExpress.XtraCharts.SeriesPoint(DriveLabel, New Double() {RS("Capacity") - RS2.Item("FreeSpace")}))
                        sFree.Points.Add(New DevExpress.XtraCharts.SeriesPoint(DriveLabel, New Double() {RS2.Item("FreeSpace")}))

                        ' Add series to the chart
                        nChart.Series.Add(sUsed)
                        ' Used is added before Free, which sets the stacking order of the two
                        ' parts within each bar.
                        nChart.Series.Add(sFree)

                    End If

                    ' Closing the inner reader closes the per-disk connection; the next disk opens
                    ' a new one.
                    RS2.Close()
                    dbCommand2.Dispose()

                Loop

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    ' Whole-number Y labels for the stacked values. FormatChart is not called
                    ' here, since the argument axis holds drive labels, not times.
                    CType(nChart.Diagram, XYDiagram3D).AxisY.NumericOptions.Format = NumericFormat.Number
                    CType(nChart.Diagram, XYDiagram3D).AxisY.NumericOptions.Precision = 0
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.NumericOptions.Format = NumericFormat.Number
                    CType(nChart.Diagram, XYDiagram).AxisY.NumericOptions.Precision = 0
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Exported as the display name plus _Disks after all disks have been added.
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Disks" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clNode.Node_DisplayName & "_Disks" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If

            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Node Disk Utilization - Writes a chart image for Disk data
    Public Function ChartNodeDiskUtil(ByVal Period As Integer, ByVal NodeID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Plots free space over time with one line per logical disk of the node, each built from
        ' the PerfDisk rows in the date range.
        Try
            ' Setup objects
            Dim clNode As New clsNode
            clNode.GetRecordByID(NodeID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Shadow.Visible = True
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' The disk list stays open on RS while each disk's readings are read through a second
            ' connection.
            Dim dbCommand As New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = " & clNode.NodeID, dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            Dim dtReading As Date
            Dim dFreeSpace As Double

            ' A node with no logical disks gives False before any connection for readings is made.
            If RS.HasRows = True Then
                Do While RS.Read
                    ' Define series
                    Dim sLogical As New Series(RS.Item("DriveLetter"), IIf(My.Settings.Chart_3D = 0, ViewType.Line3D, ViewType.Line))
                    ' The series takes the DriveLetter value as its name, which the legend shows,
                    ' and uses a DateTime argument scale for FormatChart.
                    sLogical.ArgumentScaleType = ScaleType.DateTime
                    If My.Settings.Chart_3D = 1 Then
                        CType(sLogical.View, LineSeriesView).LineMarkerOptions.Visible = False
                        sLogical.Label.Visible = False
                    End If

                    ' A new connection per disk for the same reason as in ChartNodeDiskSummary: RS
                    ' keeps the first one busy with its open reader.
                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If

                    dbConnection.Open()

                    ' The disk id is taken from the outer reader row into the SQL text; the date
                    ' range goes as parameters.
                    Dim dbCommand2 As New SqlCommand("SELECT * FROM PerfDisk WHERE LogicalDiskID = " & RS.Item("LogicalDiskID") & " AND Reading BETWEEN @StartDT AND @EndDT ORDER BY Reading ASC", dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    ' Only disks with readings in range reach the export; the Else branch handles
                    ' the other case.
                    If RS2.HasRows Then
                        ' Read Disk FreeSpace Data
                        Do While RS2.Read

                            dtReading = RS2.Item("Reading")
                            ' Bytes divided by 1024 twice gives megabytes; for example 1073741824
                            ' bytes of free space is plotted as 1024.
                            dFreeSpace = ((RS2.Item("FreeSpace") / 1024) / 1024)

                            sLogical.Points.Add(New DevExpress.XtraCharts.SeriesPoint(FormatDateTime(dtReading, DateFormat.GeneralDate), New Double() {dFreeSpace}))

                        Loop

                        ' Add series to the chart
                        nChart.Series.Add(sLogical)

                        ' Cleanup the chart
                        FormatChart(Period, nChart)

                        ' FixedPoint with Precision 0 prints Y labels as whole megabytes followed
                        ' by MB, such as 1024MB, and X labels are turned to run vertically.
                        If My.Settings.Chart_3D = 0 Then
                            CType(nChart.Diagram, XYDiagram3D).AxisY.NumericOptions.Format = NumericFormat.FixedPoint
                            CType(nChart.Diagram, XYDiagram3D).AxisY.NumericOptions.Precision = 0
                            CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "MB"
                            CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = -90
                        Else
                            CType(nChart.Diagram, XYDiagram).AxisY.NumericOptions.Format = NumericFormat.FixedPoint
                            CType(nChart.Diagram, XYDiagram).AxisY.NumericOptions.Precision = 0
                            CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "MB"
                            CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = -90
                        End If

                        ' Save chart as image file
                        If My.Settings.HTMLImageFormat = 0 Then
                            ' The export runs once per disk with data, always to the same
                            ' _DiskTrend name, so the file from the last disk holds every series
                            ' added so far.
                            nChart.ExportToImage(Output & clNode.Node_DisplayName & "_DiskTrend" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                        Else
                            nChart.ExportToImage(Output & clNode.Node_DisplayName & "_DiskTrend" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                        End If

                    Else
                        ' A disk with no readings in range ends the whole call with False, even
                        ' after earlier disks were exported; both readers are closed first, which
                        ' also closes both connections.
                        RS2.Close()
                        RS.Close()
                        Return False
                    End If

                    dbCommand2.Dispose()
                    ' Closing RS2 frees the per-disk connection before the next disk opens its
                    ' own.
                    RS2.Close()
                Loop
            Else
                ' No logical disks for the node gives False and no image.
                Return False
            End If

            dbCommand.Dispose()

            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group Availability - Writes a chart image for group availability over the given period.
    Public Function ChartGroupAvailability(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Shows one bar per monitored node in the group with the percentage of its readings in
        ' range that counted as up.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            ' The group record is used only for its Name in the output file; the node query uses
            ' the GroupID argument directly.
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Get Availability information
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' Only nodes with Node_Monitored = 1 are charted, ordered by Node_Class and then
            ' display name, which sets the bar order along the X axis.
            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            ' A group with no monitored nodes gives False; a group whose nodes have no readings
            ' still gets an image, just with no bars.
            If RS.HasRows = True Then

                ' Define series
                Dim sAvailability As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
                With sAvailability
                    .ValueScaleType = ScaleType.Numerical
                    ' General format with Precision 0 keeps bar labels to whole numbers such as
                    ' 80.
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.General
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Visible = True
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                Dim strNodeName As String
                Dim dTotalAvail As Double = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    dTotalAvail = 0

                    ' A new connection per node because RS keeps the first one busy with its open
                    ' reader.
                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    dbConnection.Open()

                    ' Only the Result column is needed, since each row is just counted by outcome.
                    Dim dbCommand2 As New SqlCommand("SELECT Result FROM PerfAvailability WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    ' Declared inside the loop, so the counters start at 0 for every node.
                    Dim lTotal As Long = 0
                    Dim lDown As Long = 0
                    Dim lUp As Long = 0

                    If RS2.HasRows = True Then

                        ' Declared inside the HasRows branch, so a node without readings adds no
                        ' point at all rather than a bar of 0.
                        Dim intAvail As Integer = 0

                        Do While RS2.Read = True

                            lTotal += 1

                            ' Outcomes that ToBin maps to 0 count as down and 1 as up; any other
                            ' value raises only lTotal, which lowers the percentage without adding
                            ' to either count.
                            Select Case modFunctions.ToBin(RS2("Result"))
                                Case 0
                                    lDown += 1
                                Case 1
                                    lUp += 1
                            End Select

                            ' Recomputed after every row, so after the loop it holds the final up
                            ' percentage. CInt rounds to the nearest whole number with halves
                            ' going to the even one; 8 up of 10 gives 80, and 2 up of 3 gives
                            ' 66.67, stored as 67.
                            intAvail = CInt((lUp * 100) / lTotal)

                        Loop

                        ' Add data to the series
                        sAvailability.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {intAvail}))

                    End If

                    ' Closing RS2 closes this node's connection before the next node opens a new
                    ' one.
                    dbCommand2.Dispose()
                    RS2.Close()

                Loop

                ' Add series to the chart
                nChart.Series.Add(sAvailability)

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    ' Percent suffix on Y labels, and X labels rotated 270 degrees so node names
                    ' read vertically; FormatChart is not used since the arguments are names, not
                    ' times.
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = 270
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Named after the group's Name with an _Availability suffix, so it sits beside
                    ' node images in the same Output folder.
                    nChart.ExportToImage(Output & clGroup.Name & "_Availability" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_Availability" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group Round-Trip Time - Writes a chart image for average ping time over the given period.
    Public Function ChartGroupRoundtrip(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Shows one bar per monitored node of the group with its average round-trip time in
        ' milliseconds over the range.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Get Availability information
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' Same node filter and order as the group availability chart.
            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If RS.HasRows = True Then

                ' Define series
                Dim sAvailability As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
                With sAvailability
                    .ValueScaleType = ScaleType.Numerical
                    ' No precision is set here, so averages keep their decimals in the bar labels.
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.General
                    .Label.Visible = True
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                Dim strNodeName As String
                Dim dTotalAvail As Double = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    dTotalAvail = 0

                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    dbConnection.Open()

                    ' AVG without GROUP BY always returns exactly one row, holding NULL when the
                    ' node has no readings in range, so HasRows below is always true and the
                    ' DBNull check is what skips such nodes.
                    Dim dbCommand2 As New SqlCommand("SELECT AVG(RoundTripTime) AS AvgLoad FROM PerfAvailability WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    If RS2.HasRows Then

                        Do While RS2.Read

                            ' Add data to the series
                            If Not IsDBNull(RS2.Item("AvgLoad")) Then
                                ' The average arrives as an Object and is converted to Double
                                ' implicitly when the array is built.
                                sAvailability.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {RS2.Item("AvgLoad")}))
                            End If

                        Loop

                    End If

                    dbCommand2.Dispose()
                    RS2.Close()

                Loop

                ' Add series to the chart
                nChart.Series.Add(sAvailability)

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    ' Millisecond suffix on Y labels and node names rotated 270 degrees on the X
                    ' axis.
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "ms"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "ms"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = 270
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    nChart.ExportToImage(Output & clGroup.Name & "_Roundtrip" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_Roundtrip" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group CPU Utilization - Writes a chart image for CPU utilization over the given period for the group.
    Public Function ChartGroupCPUUtil(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' One bar per node with its average CPU load in the range; same shape as the round-trip
        ' group chart but with Precision 0 and a percent axis.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' Adds Node_Class < 2 to the node filter, so nodes of class 2 and above get no bar
            ' here, while the availability, round-trip and alert charts include them.
            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 AND Node_Class < 2 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If RS.HasRows = True Then

                ' Define series
                Dim sCPU As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
                With sCPU
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.General
                    ' Precision 0 shows averages such as 42.7 as 43 in the bar labels.
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Visible = True
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                Dim strNodeName As String
                Dim dTotalAvail As Double = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    dTotalAvail = 0

                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    dbConnection.Open()

                    ' One aggregated row per node; AvgLoad is NULL when the node has no processor
                    ' readings in range.
                    Dim dbCommand2 As New SqlCommand("SELECT AVG(LoadPer) AS AvgLoad FROM PerfProcessor WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    If RS2.HasRows Then

                        Do While RS2.Read

                            ' Add data to the series
                            If Not IsDBNull(RS2.Item("AvgLoad")) Then
                                ' Nodes whose average is NULL get no bar, so they are left off the
                                ' chart rather than shown at 0.
                                sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {RS2.Item("AvgLoad")}))
                            End If

                        Loop

                    End If

                    dbCommand2.Dispose()
                    RS2.Close()

                Loop

                ' Add series to the chart
                nChart.Series.Add(sCPU)

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    ' Percent suffix on Y labels and vertical node names on the X axis.
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = 270
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    nChart.ExportToImage(Output & clGroup.Name & "_CPU" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_CPU" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group Memory Utilization - Writes a chart image for memory utilization over the given period for the group.
    Public Function ChartGroupMemoryUtil(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Same as ChartGroupCPUUtil, but averaging LoadPer from PerfMemory and writing a _Memory
        ' image named after the group.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' Same node filter as the CPU chart, including Node_Class < 2.
            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 AND Node_Class < 2 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If RS.HasRows = True Then

                ' Define series
                Dim sCPU As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
                With sCPU
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.General
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Visible = True
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                Dim strNodeName As String
                Dim dTotalAvail As Double = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    dTotalAvail = 0

                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    dbConnection.Open()

                    ' One row with the node's average memory load in range, or NULL when there are
                    ' none.
                    Dim dbCommand2 As New SqlCommand("SELECT AVG(LoadPer) AS AvgLoad FROM PerfMemory WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    If RS2.HasRows Then

                        Do While RS2.Read

                            ' Add data to the series
                            If Not IsDBNull(RS2.Item("AvgLoad")) Then
                                ' Only non-NULL averages become bars, placed at the node's display
                                ' name.
                                sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {RS2.Item("AvgLoad")}))
                            End If

                        Loop

                    End If

                    dbCommand2.Dispose()
                    RS2.Close()

                Loop

                ' Add series to the chart
                nChart.Series.Add(sCPU)

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    ' Percent suffix on Y labels and vertical node names on the X axis.
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = 270
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    nChart.ExportToImage(Output & clGroup.Name & "_Memory" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_Memory" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group Pagefile Utilization - Writes a chart image for pagefile utilization over the given period for the group.
    Public Function ChartGroupPagefileUtil(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Same as the group memory chart, but averaging LoadPer from PerfPagefile and writing a
        ' _Pagefile image.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 AND Node_Class < 2 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If RS.HasRows = True Then

                ' Define series
                Dim sCPU As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
                With sCPU
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.General
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Visible = True
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                Dim strNodeName As String
                Dim dTotalAvail As Double = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    dTotalAvail = 0

                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    dbConnection.Open()

                    ' One row with the node's average pagefile load in range, or NULL when there
                    ' are none.
                    Dim dbCommand2 As New SqlCommand("SELECT AVG(LoadPer) AS AvgLoad FROM PerfPagefile WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                    If RS2.HasRows Then

                        Do While RS2.Read

                            ' Add data to the series
                            If Not IsDBNull(RS2.Item("AvgLoad")) Then
                                ' Only non-NULL averages become bars, placed at the node's display
                                ' name.
                                sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {RS2.Item("AvgLoad")}))
                            End If

                        Loop

                    End If

                    dbCommand2.Dispose()
                    RS2.Close()

                Loop

                ' Add series to the chart
                nChart.Series.Add(sCPU)

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    CType(nChart.Diagram, XYDiagram3D).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                Else
                    CType(nChart.Diagram, XYDiagram).AxisY.Label.EndText = "%"
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = 270
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Named after the group's Name with a _Pagefile suffix.
                    nChart.ExportToImage(Output & clGroup.Name & "_Pagefile" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_Pagefile" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group Stress Index - Writes a chart image of the combined CPU, memory and pagefile load per node.
    Public Function ChartGroupStressIndex(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Adds a node's average CPU, memory and pagefile load over the range into one value per
        ' node and draws those values as a stacked area across the nodes, so each value lies
        ' between 0 and 300.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 AND Node_Class < 2 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If RS.HasRows = True Then

                ' Define series
                Dim sCPU As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.StackedArea, ViewType.StackedArea))

                ' Both arms of the view choice give StackedArea, so Chart_3D does not change this
                ' chart, and with no FormatChart call the argument axis just lists node names.
                sCPU.Label.Visible = False

                Dim strNodeName As String
                ' A Long, so each addition is rounded to a whole number: averages of 35.4, 60.2
                ' and 10.1 give 35, then 95, then 105.
                Dim lRes As Long = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    ' Get CPU counters and add them together
                    lRes = 0

                    ' A new connection per node because RS keeps the first one busy with its open
                    ' reader.
                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If

                    ' Failures in the three lookups are caught per node: the message is logged and
                    ' the node still gets a point with whatever lRes had reached, so one failing
                    ' node does not stop the chart.
                    Try
                        ' Opened for the CPU query; the same connection object is reopened for the
                        ' memory and pagefile queries after each reader closes it.
                        dbConnection.Open()

                        ' Get CPU data
                        Dim dbCommand2 As New SqlCommand("SELECT AVG(LoadPer) AS AvgPer FROM PerfProcessor WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                        dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                        dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                        Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)

                        If RS2.HasRows Then
                            ' A NULL average for CPU is skipped here, leaving lRes unchanged.
                            Do While RS2.Read
                                ' Add data to the temp variable
                                If Not IsDBNull(RS2.Item("AvgPer")) Then lRes += RS2.Item("AvgPer")
                            Loop
                        End If

                        ' Closing RS2 also closes the connection through CloseConnection, which is
                        ' why it is opened again before the next query.
                        dbCommand2.Dispose()
                        RS2.Close()

                        ' Get Memory data
                        dbConnection.Open()

                        ' Get Memory Usage Data
                        Dim dbCommand3 As New SqlCommand("SELECT AVG(LoadPer) AS AvgPer FROM PerfMemory WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                        dbCommand3.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                        dbCommand3.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                        Dim RS3 As SqlDataReader = dbCommand3.ExecuteReader(CommandBehavior.CloseConnection)

                        ' The aggregate always yields one row, so this loop adds exactly one
                        ' average.
                        If RS3.HasRows Then
                            Do While RS3.Read
                                ' Add data to the temp variable
                                lRes += RS3.Item("AvgPer")
                            Loop
                        End If

                        ' Closing RS3 closes the connection again before the pagefile query
                        ' reopens it.
                        dbCommand3.Dispose()
                        RS3.Close()

                        ' Get Pagefile data
                        dbConnection.Open()

                        ' Get Pagefile usage data
                        Dim dbCommand4 As New SqlCommand("SELECT AVG(LoadPer) AS AvgPer FROM PerfPagefile WHERE Reading BETWEEN @StartDT AND @EndDT AND NodeID=" & RS.Item("NodeID"), dbConnection)
                        dbCommand4.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                        dbCommand4.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                        Dim RS4 As SqlDataReader = dbCommand4.ExecuteReader(CommandBehavior.CloseConnection)

                        If RS4.HasRows Then
                            Do While RS4.Read
                                ' Add data to the temp variable
                                lRes += RS4.Item("AvgPer")
                            Loop
                        End If

                        ' Closing RS4 leaves the connection closed at the end of the node's pass.
                        dbCommand4.Dispose()
                        RS4.Close()

                    Catch ex As Exception
                        ' Logged with the same value 6 as the outer handlers; execution then goes
                        ' on to add the node's point.
                        SRLog(ex.Message, 6)
                    End Try

                    ' Added even when all three lookups failed or found nothing, in which case the
                    ' node's value is 0.
                    sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {lRes}))

                Loop

                ' Add series to the chart
                nChart.Series.Add(sCPU)

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Named after the group's Name with a _Stress suffix.
                    nChart.ExportToImage(Output & clGroup.Name & "_Stress" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_Stress" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Group Alert Count - Writes a chart image of the number of alerts raised over the given period on the group.
    Public Function ChartGroupAlertsRaised(ByVal GroupID As Long, ByVal Output As String, ByVal StartDT As String, ByVal EndDT As String) As Boolean
        ' Counts alert rows per monitored node whose Occurred time falls in the range and draws
        ' the counts as bars.
        Try
            ' Setup objects
            Dim clGroup As New clsGroup
            clGroup.GetRecordByID(GroupID)
            Dim nChart = New DevExpress.XtraCharts.ChartControl

            ' Format the chart
            With nChart
                .Width = My.Settings.ChartWidth
                .Height = My.Settings.ChartHeight
                .AppearanceName = "In A Fog"
                .BorderOptions.Visible = True
                .BorderOptions.Thickness = 1
                .Legend.Visible = False
            End With

            ' Connect to the database
            Dim dbConnection As SqlConnection
            If My.Settings.Connect_Auth Then
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            dbConnection.Open()

            ' No Node_Class filter here, so every monitored node of the group gets a bar.
            Dim dbCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " AND Node_Monitored=1 ORDER BY Node_Class,Node_DisplayName", dbConnection)
            Dim RS As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If RS.HasRows = True Then

                ' Define series
                Dim sCPU As New Series("Nodes", IIf(My.Settings.Chart_3D = 0, ViewType.Bar3D, ViewType.Bar))
                With sCPU
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.General
                    ' Labels show each count on its bar in General format.
                    .Label.Visible = True
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                Dim strNodeName As String
                Dim dTotalAvail As Double = 0

                Do While RS.Read

                    strNodeName = RS.Item("Node_DisplayName")

                    dTotalAvail = 0

                    If My.Settings.Connect_Auth Then
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        dbConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    ' A new connection per node because RS keeps the first one busy with its open
                    ' reader.
                    dbConnection.Open()

                    ' Rows are only counted, so the ORDER BY does not change the result; BETWEEN
                    ' on Occurred includes both bounds.
                    Dim dbCommand2 As New SqlCommand("SELECT * FROM Alerts WHERE NodeID=" & RS.Item("NodeID") & " AND Occurred BETWEEN @StartDT AND @EndDT ORDER BY Occurred ASC", dbConnection)
                    dbCommand2.Parameters.AddWithValue("@StartDT", If(StartDT, String.Empty))
                    dbCommand2.Parameters.AddWithValue("@EndDT", If(EndDT, String.Empty))
                    Dim RS2 As SqlDataReader = dbCommand2.ExecuteReader(CommandBehavior.CloseConnection)
                    ' Declared inside the loop, so it restarts at 0 for every node.
                    Dim lCount As Long = 0

                    ' Add data to the series
                    If RS2.HasRows Then
                        Do While RS2.Read
                            ' Counting by reading every row; 4 alerts in range give a bar of 4.
                            lCount = lCount + 1
                        Loop
                    End If

                    dbCommand2.Dispose()
                    RS2.Close()

                    ' Added for every node, so nodes without alerts show a bar of 0, unlike the
                    ' load charts that leave out nodes without data.
                    sCPU.Points.Add(New DevExpress.XtraCharts.SeriesPoint(strNodeName, New Double() {lCount}))

                Loop

                ' Add series to the chart
                nChart.Series.Add(sCPU)

                ' Cleanup the chart
                If My.Settings.Chart_3D = 0 Then
                    ' Only the X labels are rotated; the Y axis keeps its default format since
                    ' counts need no unit.
                    CType(nChart.Diagram, XYDiagram3D).AxisX.Label.Angle = 270
                Else
                    CType(nChart.Diagram, XYDiagram).AxisX.Label.Angle = 270
                End If

                ' Save chart as image file
                If My.Settings.HTMLImageFormat = 0 Then
                    ' Named after the group's Name with an _Alerts suffix.
                    nChart.ExportToImage(Output & clGroup.Name & "_Alerts" & ".png", System.Drawing.Imaging.ImageFormat.Png)
                Else
                    nChart.ExportToImage(Output & clGroup.Name & "_Alerts" & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                End If
            Else
                Return False
            End If

            dbCommand.Dispose()
            RS.Close()

            Return True

        Catch ex As Exception
            SRLog(ex.Message, 6)
            Return False
        End Try
    End Function

    ' Format Chart - Format the axes of the chart
    Public Sub FormatChart(ByVal Period As Integer, ByRef ThisChart As DevExpress.XtraCharts.ChartControl)

        ' Sets the date-time grid of the X axis from Period or from settings. Any failure, such as
        ' a diagram of the other type, is logged and swallowed, so the caller still applies its
        ' own axis settings and exports.
        Try
            ' Chart_3D = 1 means the callers chose flat line views, so the diagram is an
            ' XYDiagram; any other value means 3D views and an XYDiagram3D.
            If My.Settings.Chart_3D = 1 Then

                ' ChartMarkerDefault True uses the fixed per-Period spacing below; False uses
                ' ChartMarkerUnit and ChartMarkerFrequency from settings.
                If My.Settings.ChartMarkerDefault = True Then
                    ' Period values 0 to 10 each pick a time format, a measure unit and a grid
                    ' step; any other value leaves the axis as it was. Cases are paired and each
                    ' pair sets identical values.
                    Select Case Period
                        ' Grid lines every 60 minutes, one per hour, with times shown in long time
                        ' format and no date.
                        Case 0
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.LongTime
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 60
                        Case 1
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.LongTime
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 60
                        ' Grid lines every 360 minutes, one per six hours, with date and time
                        ' shown.
                        Case 2
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 360
                        Case 3
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 360
                        ' Grid lines every 1440 minutes, one per day.
                        Case 4
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 1440
                        Case 5
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 1440
                        ' Grid lines every 10080 minutes, one per seven days.
                        Case 6
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 10080
                        Case 7
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 10080
                        ' The unit switches to days with a grid every 7 days, the same interval as
                        ' cases 6 and 7 expressed in days.
                        Case 8
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Day
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 7
                        Case 9
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Day
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 7
                        ' Back to 1440 minutes, one grid line per day, like cases 4 and 5.
                        Case 10
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = 1440
                    End Select
                Else
                    ' Custom markers always show both date and time.
                    CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                    ' The unit text must match one of these six names exactly; any other text
                    ' leaves the measure unit unchanged while the spacing below is still applied.
                    Select Case My.Settings.ChartMarkerUnit
                        Case "Second"
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Second
                        Case "Minute"
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                        Case "Hour"
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Hour
                        Case "Day"
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Day
                        Case "Month"
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Month
                        Case "Year"
                            CType(ThisChart.Diagram, XYDiagram).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Year
                    End Select
                    CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacingAuto = False
                    ' GridSpacing counts in the unit chosen above; unit Hour with frequency 6 puts
                    ' a grid line every six hours.
                    CType(ThisChart.Diagram, XYDiagram).AxisX.GridSpacing = My.Settings.ChartMarkerFrequency
                End If
            Else
                ' The 3D branch repeats the same Period table and settings logic on an
                ' XYDiagram3D.
                If My.Settings.ChartMarkerDefault = True Then
                    Select Case Period
                        Case 0
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.LongTime
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 60
                        Case 1
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.LongTime
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 60
                        Case 2
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 360
                        Case 3
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 360
                        Case 4
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 1440
                        Case 5
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 1440
                        Case 6
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 10080
                        Case 7
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 10080
                        Case 8
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Day
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 7
                        Case 9
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Day
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 7
                        Case 10
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = 1440
                    End Select
                Else
                    ' Same custom-marker handling as the flat branch, applied to the 3D diagram's
                    ' X axis.
                    CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeOptions.Format = DateTimeFormat.General
                    Select Case My.Settings.ChartMarkerUnit
                        Case "Second"
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Second
                        Case "Minute"
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Minute
                        Case "Hour"
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Hour
                        Case "Day"
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Day
                        Case "Month"
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Month
                        Case "Year"
                            CType(ThisChart.Diagram, XYDiagram3D).AxisX.DateTimeMeasureUnit = DateTimeMeasurementUnit.Year
                    End Select
                    CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacingAuto = False
                    CType(ThisChart.Diagram, XYDiagram3D).AxisX.GridSpacing = My.Settings.ChartMarkerFrequency
                End If
            End If
        Catch ex As Exception
            ' Logged and swallowed, so a formatting problem never stops the caller's export.
            SRLog(ex.Message, 6)
        End Try

    End Sub

End Module
