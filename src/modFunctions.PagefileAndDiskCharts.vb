' Builds two DevExpress charts on frmMain for the active node from the local srdb2 database: a
' line of pagefile load over time and full stacked bars of used versus free space for each logical
' disk. Each sub clears its chart, resolves ActiveNode to a NodeID through
' clsNode.GetRecordByName, opens a user-instance connection built from My.Settings, and adds
' series from the rows it reads. Chart_3D picks the view: 0 selects the 3D views and the
' XYDiagram3D setup, and any other value selects the 2D views. Both subs pass any exception
' message to SRError and close their readers and connections in Finally.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlClient
Imports System.Diagnostics.FileVersionInfo
Imports System.Diagnostics.Process
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Reflection
Imports DevExpress.XtraEditors
Imports Microsoft.Win32

#End Region

Partial Module modFunctions

#Region "Snapshot Pagefile Chart"

    ''' <summary>
    ''' Plots the active node's pagefile LoadPer readings from the last AtAGlance_Grab_Size minutes
    ''' as one "Utilization" line series. With a setting of 30, rows whose Reading falls between
    ''' CurrentTime() minus 30 minutes and CurrentTime() are charted, oldest first. When no rows
    ''' match, the chart stays empty.
    ''' </summary>
    Public Sub SnapshotPagefile()
        Dim connection As SqlConnection = Nothing
        Dim reader As SqlDataReader = Nothing
        Try
            ' Clearing first means that an empty result or an exception leaves the chart with no
            ' stale series.
            frmMain.chPagefile.Series.Clear()

            Dim objData As New clsNode
            ' The NodeID of this record is spliced into the query text below, so the record must
            ' be loaded before the command is built.
            objData.GetRecordByName(ActiveNode)

            ' When Connect_Auth is True, the connection uses a SQL login with the stored username
            ' and password; otherwise it uses Windows integrated security. Both forms attach
            ' Data\srdb2.mdf under the application folder as a user instance.
            If My.Settings.Connect_Auth = True Then
                connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & _
                               ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & _
                               ";Password=" & My.Settings.Connect_Password & _
                               ";User Instance=True;Initial Catalog=srdb2;")
            Else
                connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & _
                               ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True" & _
                               ";User Instance=True;Initial Catalog=srdb2;")
            End If
            connection.Open()

            ' BETWEEN includes both ends of the window. @Now is bound once, so both ends are
            ' measured from the same instant. Ascending order keeps the line's points in time
            ' order.
            Dim command As New SqlCommand("SELECT * FROM PerfPagefile WHERE NodeID = " & objData.NodeID & " AND Reading BETWEEN DATEADD(minute,-" & My.Settings.AtAGlance_Grab_Size & ",@Now) AND @Now ORDER BY Reading ASC", connection)
            command.Parameters.AddWithValue("@Now", CurrentTime())
            ' With CloseConnection, closing the reader also closes the connection. The Finally
            ' block also closes the connection in case no reader was opened.
            reader = command.ExecuteReader(CommandBehavior.CloseConnection)

            If reader.HasRows = True Then
                ' Chart_3D = 0 selects Line3D, and any other value selects the 2D Line view. The
                ' diagram casts below follow the same mapping.
                Dim newSeries As New DevExpress.XtraCharts.Series("Utilization", IIf(My.Settings.Chart_3D = 0, DevExpress.XtraCharts.ViewType.Line3D, DevExpress.XtraCharts.ViewType.Line))
                newSeries.ArgumentScaleType = DevExpress.XtraCharts.ScaleType.DateTime
                ' In a single-line If, statements joined by a colon all belong to the Then. Both
                ' hiding the markers and hiding the labels therefore run only when Chart_3D = 1,
                ' which is when the view is the 2D LineSeriesView that the cast expects.
                If My.Settings.Chart_3D = 1 Then _
                DirectCast(newSeries.View, DevExpress.XtraCharts.LineSeriesView).LineMarkerOptions.Visible = False : newSeries.Label.Visible = False
                Do While reader.Read()
                    ' Each row yields one point. CDate or CDbl on a DBNull throws, which sends
                    ' control to the Catch before the series is added.
                    Dim ReadingTime As Date = CDate(reader.Item("Reading"))
                    Dim LoadPer As Double = CDbl(reader.Item("LoadPer"))
                    newSeries.Points.Add(New DevExpress.XtraCharts.SeriesPoint(ReadingTime, New Double() {LoadPer}))
                Loop
                ' The diagram is cast only after a series has been added, and its type must match
                ' the view chosen above for the DirectCast calls to succeed.
                frmMain.chPagefile.Series.Add(newSeries)

                ' The 3D branch adds rotation, zoom and interactive rotate, scroll and zoom. Both
                ' branches share the remaining axis settings: a percent suffix on Y, vertical X
                ' labels in long time format, minute units, and a grid line every 30 minutes.
                If My.Settings.Chart_3D = 0 Then
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.Label.EndText = "%"
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.Label.Angle = -90
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeRotation = True
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeScrolling = True
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeZooming = True
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleX = 20
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleY = -40
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleZ = 0
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).ZoomPercent = 130
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.GridSpacingAuto = False
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisX.GridSpacing = 30
                Else
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.Label.EndText = "%"
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.Label.Angle = -90
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.DateTimeOptions.Format = DevExpress.XtraCharts.DateTimeFormat.LongTime
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.DateTimeMeasureUnit = DevExpress.XtraCharts.DateTimeMeasurementUnit.Minute
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.GridSpacingAuto = False
                    DirectCast(frmMain.chPagefile.Diagram, DevExpress.XtraCharts.XYDiagram).AxisX.GridSpacing = 30
                End If
            End If

            ' Because of CloseConnection, closing the reader here also closes the connection.
            ' Finally repeats these closes for the exception path.
            command.Dispose()
            reader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            If reader IsNot Nothing Then reader.Close()
            If connection IsNot Nothing Then connection.Close()
        End Try
    End Sub

#End Region

#Region "Snapshot Disks Chart"

    ''' <summary>
    ''' For each logical disk of the active node, this takes the newest PerfDisk reading and adds a
    ''' "Used" and a "Free" full stacked bar that share one argument, so each bar shows both shares
    ''' of that disk's capacity. For example, a 100 GB capacity with 25 GB free gives a bar split 75
    ''' to 25.
    ''' </summary>
    Public Sub SnapshotDisks()
        Dim connection As SqlConnection = Nothing
        Dim reader As SqlDataReader = Nothing
        ' A second connection is needed because the first reader stays open over LogicalDisks
        ' while each disk's readings are queried.
        Dim connection2 As SqlConnection = Nothing
        Dim reader2 As SqlDataReader = Nothing
        Try
            frmMain.chDisks.Series.Clear()

            Dim objData As New clsNode
            objData.GetRecordByName(ActiveNode)

            If My.Settings.Connect_Auth = True Then
                connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & _
                               ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & _
                               ";Password=" & My.Settings.Connect_Password & _
                               ";User Instance=True;Initial Catalog=srdb2;")
            Else
                connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & _
                               ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True" & _
                               ";User Instance=True;Initial Catalog=srdb2;")
            End If
            connection.Open()

            Dim command As New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = " & objData.NodeID, connection)
            reader = command.ExecuteReader(CommandBehavior.CloseConnection)

            If reader.HasRows = True Then
                Dim x As Integer = 1
                Dim ldiskid As Long = 0
                Do While reader.Read()
                    ' ldiskid links the current LogicalDisks row to its rows in PerfDisk.
                    ldiskid = CLng(reader.Item("LogicalDiskID"))
                    ' Two new series are made for each disk, and each holds a single point. The
                    ' chart therefore ends up with two series for every disk that has readings,
                    ' and the series names repeat across disks.
                    Dim newSeries1 As New DevExpress.XtraCharts.Series("Free", IIf(My.Settings.Chart_3D = 0, DevExpress.XtraCharts.ViewType.FullStackedBar3D, DevExpress.XtraCharts.ViewType.FullStackedBar))
                    Dim newSeries2 As New DevExpress.XtraCharts.Series("Used", IIf(My.Settings.Chart_3D = 0, DevExpress.XtraCharts.ViewType.FullStackedBar3D, DevExpress.XtraCharts.ViewType.FullStackedBar))

                    ' FixedPoint format with precision 0 shows the point values as whole numbers.
                    With newSeries1
                        .ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                        .PointOptions.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.FixedPoint
                        .PointOptions.ValueNumericOptions.Precision = 0
                        .Label.Shadow.Visible = True
                        .Label.Antialiasing = True
                    End With
                    With newSeries2
                        .ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                        .PointOptions.ValueNumericOptions.Format = DevExpress.XtraCharts.NumericFormat.FixedPoint
                        .PointOptions.ValueNumericOptions.Precision = 0
                        .Label.Shadow.Visible = True
                        .Label.Antialiasing = True
                    End With

                    ' This connection is opened anew for each disk. Because reader2 uses
                    ' CloseConnection, reader2.Close at the end of the iteration also closes it.
                    If My.Settings.Connect_Auth = True Then
                        connection2 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & _
                                       ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & _
                                       ";Password=" & My.Settings.Connect_Password & _
                                       ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        connection2 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & _
                                       ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True" & _
                                       ";User Instance=True;Initial Catalog=srdb2;")
                    End If
                    connection2.Open()

                    ' Descending order makes the single Read below fetch the most recent reading.
                    Dim command2 As New SqlCommand("SELECT * FROM PerfDisk WHERE LogicalDiskID = " & ldiskid & " ORDER BY Reading DESC", connection2)
                    reader2 = command2.ExecuteReader(CommandBehavior.CloseConnection)

                    If reader2.HasRows = True Then
                        reader2.Read()
                        ' Dividing FreeSpace by 1024 three times turns bytes into gigabytes, shown
                        ' with two decimals: 53687091200 gives "C (50.00GB)" for drive letter C.
                        Dim DriveAndFree As String = reader.Item("DriveLetter").ToString & " (" & FormatNumber(((reader2.Item("FreeSpace") / 1024) / 1024) / 1024, 2) & "GB)"
                        ' The used value is Capacity minus the latest FreeSpace. Both come from
                        ' the reader items as Object, so the subtraction is late-bound.
                        newSeries2.Points.Add(New DevExpress.XtraCharts.SeriesPoint(DriveAndFree, New Double() {reader.Item("Capacity") - reader2.Item("FreeSpace")}))
                        newSeries1.Points.Add(New DevExpress.XtraCharts.SeriesPoint(DriveAndFree, New Double() {reader2.Item("FreeSpace")}))
                        ' Used is added before Free, so Used sits first in each stack.
                        frmMain.chDisks.Series.Add(newSeries2)
                        frmMain.chDisks.Series.Add(newSeries1)
                    End If
                    ' Disks without readings get no series, but their reader and connection are
                    ' still closed here.
                    reader2.Close()
                    command2.Dispose()
                Loop
                ' The axis is set up once after all disks are read, using the same Chart_3D
                ' mapping as the series views. With no disk readings yet there is no series and
                ' no diagram to set up.
                If frmMain.chDisks.Diagram Is Nothing Then
                ElseIf My.Settings.Chart_3D = 0 Then
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.FixedPoint
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.NumericOptions.Precision = 0
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeRotation = True
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeScrolling = True
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeZooming = True
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleX = 20
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleY = -40
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleZ = 0
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram3D).ZoomPercent = 130
                Else
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.NumericOptions.Format = DevExpress.XtraCharts.NumericFormat.FixedPoint
                    DirectCast(frmMain.chDisks.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.NumericOptions.Precision = 0
                End If
            End If
            command.Dispose()
            reader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            ' reader2 and connection2 refer only to the last disk's objects; the earlier ones were
            ' already closed inside the loop.
            If reader2 IsNot Nothing Then reader2.Close()
            If connection2 IsNot Nothing Then connection2.Close()
            If reader IsNot Nothing Then reader.Close()
            If connection IsNot Nothing Then connection.Close()
        End Try
    End Sub

#End Region

End Module
