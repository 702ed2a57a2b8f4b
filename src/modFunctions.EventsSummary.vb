' Builds the per-node event log summary on the main form by counting HostEvents rows for one node,
' drawing the counts as full-stacked bar series on chNodeEventSummary, and writing an HTML table
' of the same counts for wbNodeEventSummary to display. The Application, System and Security logs
' are each queried and charted only when the matching EventLogApplication, EventLogSystem or
' EventLogSecurity setting is True, so a disabled log keeps zero counts. All counting finishes
' before any series is built. The Chart_3D setting must choose the same 2D or 3D form for both the
' series views and the diagram cast. Any exception closes the open reader and connection and
' passes the message to SRError.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.sqlclient
Imports DevExpress
Imports DevExpress.Data
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraCharts
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils

Partial Module modFunctions

    ''' <summary>
    ''' Fills the chart and browser pane for NodeIn, which supplies the NodeID used to filter
    ''' queries and the Node_DisplayName used in the page heading. The rest of the state it needs
    ''' comes from frmMain, ActiveGroup and fldWork rather than from parameters. Failures are
    ''' reported through SRError instead of being thrown to the caller.
    ''' </summary>
    Public Sub BuildEventsSummary(ByVal NodeIn As clsNode)

        Dim cmT As SqlCommand
        ' cnT and drT start as Nothing so the Catch block can tell whether either one was ever
        ' created before it tries to close it.
        Dim cnT As SqlConnection = Nothing
        Dim drT As SqlDataReader = Nothing

        ' Each Total counts every row for its log whatever the EventType, so a Total can be larger
        ' than the sum of the typed counters next to it when rows of other types exist.
        Dim lngAppTotal As Long
        Dim lngAppInfo As Long
        Dim lngAppWarning As Long
        Dim lngAppError As Long
        Dim lngSecTotal As Long
        Dim lngSecSuccess As Long
        Dim lngSecFailure As Long
        Dim lngSysTotal As Long
        Dim lngSysInfo As Long
        Dim lngSysWarning As Long
        Dim lngSysError As Long

        ' One series per event type per log. Each series holds a single point whose argument is
        ' the log name, so all series for one log stack into a single bar.
        Dim seriesAppInfo As Series
        Dim seriesAppWarn As Series
        Dim seriesAppError As Series
        Dim seriesSecSuccess As Series
        Dim seriesSecFailure As Series
        Dim seriesSysInfo As Series
        Dim seriesSysWarn As Series
        Dim seriesSysError As Series

        ' One Try covers every step, so a failure in any query, cast or file write ends the whole
        ' build at that point. The chart is cleared first, so after a failure it may be left empty
        ' or with only the series added so far.
        Try

            'clear the exisiting chart series
            frmMain.chNodeEventSummary.Series.Clear()

            'open db connection
            If My.Settings.Connect_Auth = True Then
                ' With Connect_Auth True the stored username and password are used as a SQL login.
                ' Both branches attach srdb2.mdf from the Data folder beside the executable as a
                ' user instance on server\instance. The connection is not opened here; each query
                ' opens it.
                cnT = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                ' Otherwise the Windows account running the process authenticates through
                ' Integrated Security.
                cnT = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            'set values for the counters
            lngAppTotal = 0
            ' The explicit reset means a log that is switched off reports 0 in the HTML table,
            ' which always has columns for all three logs.
            lngSysTotal = 0
            lngSecTotal = 0
            lngAppInfo = 0
            lngSysInfo = 0
            lngAppWarning = 0
            lngSysWarning = 0
            lngAppError = 0
            lngSysError = 0
            lngSecSuccess = 0
            lngSecFailure = 0

            ' Each enabled log costs several round trips, four for Application and System and
            ' three for Security, and every one follows the same pattern: open, execute, read,
            ' close.
            If My.Settings.EventLogApplication = True Then

                'add up the application events counter for the current node
                cnT.Open()
                ' COUNT(*) always returns exactly one row, even when nothing matches. In that case
                ' Total is 0 and the counter stays 0.
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Application' AND " & _
                                        "NodeID = @NodeID", cnT)
                ' The node ID is bound as a parameter and never spliced into the SQL text. Its SQL
                ' type is inferred from the .NET type of NodeIn.NodeID.
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                ' CloseConnection ties the connection to the reader, so drT.Close also closes cnT,
                ' which is why every later query calls cnT.Open again. Without the flag, the next
                ' Open would throw on an already open connection. Without the reopen,
                ' ExecuteReader would throw on a closed one.
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)

                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        ' For a COUNT query the loop body runs once, and CLng widens the integer
                        ' count into the Long counter.
                        lngAppTotal = CLng(drT("Total"))
                    Loop
                End If
                ' Because of CloseConnection, closing the reader here also closes cnT before the
                ' next Open.
                drT.Close()


                'add up all the application events in the current node of type 3 (INFORMATION)
                cnT.Open()
                ' Same pattern as the total but narrowed by EventType. The Application typed
                ' queries run with 3, 2 and 1 in that order.
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Application' AND " & _
                                        "EventType = 3 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)

                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngAppInfo = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the application events in the current node of type 2 (WARNING)
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Application' AND " & _
                                        "EventType = 2 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngAppWarning = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the application events in the current node of type 1 (ERROR)
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Application' AND " & _
                                        "EventType = 1 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngAppError = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

            End If

            ' The System queries mirror the Application ones and differ only in the EventLogFile
            ' value and the counters they fill.
            If My.Settings.EventLogSystem = True Then

                'add up the system events counter for the current node
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'System' AND " & _
                                        "NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSysTotal = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the system events in the current node of type 3 (INFORMATION)
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'System' AND " & _
                                        "EventType = 3 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSysInfo = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the system events in the current node of type 2 (WARNING)
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'System' AND " & _
                                        "EventType = 2 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSysWarning = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the system events in the current node of type 1 (ERROR)
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'System' AND " & _
                                        "EventType = 1 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSysError = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

            End If

            If My.Settings.EventLogSecurity = True Then

                'add up the security events counter for the current node
                cnT.Open()
                ' Like the other totals, the Security total counts all of its rows whatever their
                ' EventType.
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Security' AND " & _
                                        "NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSecTotal = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the security events in the current node of type 4 (SUCCESS)
                cnT.Open()
                ' Security is split by EventType 4 and 5 instead of 1 to 3. That is why its HTML
                ' column shows NA for Information, Warning and Error, and the other two columns
                ' show NA for Success and Failure.
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Security' AND " & _
                                        "EventType = 4 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSecSuccess = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

                'add up all the security events in the current node of type 5 (FAILURE)
                cnT.Open()
                cmT = New SqlCommand("SELECT COUNT(*) AS Total FROM HostEvents WHERE EventLogFile = 'Security' AND " & _
                                        "EventType = 5 AND NodeID = @NodeID", cnT)
                cmT.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                drT = cmT.ExecuteReader(CommandBehavior.CloseConnection)
                'Retrieve the record and loop through the recordset
                If drT.HasRows Then
                    Do While drT.Read()
                        lngSecFailure = CLng(drT("Total"))
                    Loop
                End If
                drT.Close()

            End If

            ' Chart building starts only after every count is known. The same setting that gated
            ' the queries gates the series, so a disabled log gets no bar at all.
            If My.Settings.EventLogApplication = True Then

                'add a new series to the chart    
                seriesAppInfo = New Series("Information", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))
                ' A Chart_3D value of 0 picks the 3D full-stacked bar view and any other value
                ' picks the flat one. The diagram formatting below branches on the same test and
                ' must stay in step with it. IIf returns Object, hence the CType back to ViewType
                ' required under Option Strict.
                seriesAppWarn = New Series("Warning", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))
                seriesAppError = New Series("Error", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))

                ' Value labels are numeric with zero decimal places, so counts show as whole
                ' numbers.
                With seriesAppInfo
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With
                With seriesAppWarn
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With
                With seriesAppError
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                'add the new data to the series
                seriesAppInfo.Points.Add(New SeriesPoint("Application", New Double() {CDbl(lngAppInfo)}))
                ' All three points share the argument Application, so they stack into one bar. In
                ' a full-stacked view that bar is scaled to 100 percent: counts of 30, 10 and 10
                ' fill 60, 20 and 20 percent of it.
                seriesAppWarn.Points.Add(New SeriesPoint("Application", New Double() {CDbl(lngAppWarning)}))
                seriesAppError.Points.Add(New SeriesPoint("Application", New Double() {CDbl(lngAppError)}))

                'add the series to the chart
                frmMain.chNodeEventSummary.Series.Add(seriesAppInfo)
                ' The order in which series enter the collection is the order they stack in within
                ' each bar.
                frmMain.chNodeEventSummary.Series.Add(seriesAppWarn)
                frmMain.chNodeEventSummary.Series.Add(seriesAppError)

            End If

            ' Same construction as Application, but the points use the argument System, so they
            ' form a separate bar beside the first.
            If My.Settings.EventLogSystem = True Then

                'add a new series to the chart    
                seriesSysInfo = New Series("Information", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))
                seriesSysWarn = New Series("Warning", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))
                seriesSysError = New Series("Error", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))

                With seriesSysInfo
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With
                With seriesSysWarn
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With
                With seriesSysError
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                'add the new data to the series
                seriesSysInfo.Points.Add(New SeriesPoint("System", New Double() {CDbl(lngSysInfo)}))
                seriesSysWarn.Points.Add(New SeriesPoint("System", New Double() {CDbl(lngSysWarning)}))
                seriesSysError.Points.Add(New SeriesPoint("System", New Double() {CDbl(lngSysError)}))

                'add the series to the chart
                frmMain.chNodeEventSummary.Series.Add(seriesSysInfo)
                frmMain.chNodeEventSummary.Series.Add(seriesSysWarn)
                frmMain.chNodeEventSummary.Series.Add(seriesSysError)

            End If

            If My.Settings.EventLogSecurity = True Then

                'add a new series to the chart    
                seriesSecSuccess = New Series("Success", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))
                seriesSecFailure = New Series("Failure", CType(IIf(My.Settings.Chart_3D = 0, ViewType.FullStackedBar3D, ViewType.FullStackedBar), ViewType))

                ' Formatting matches the other series so every bar labels its values the same way.
                With seriesSecSuccess
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With
                With seriesSecFailure
                    .ValueScaleType = ScaleType.Numerical
                    .PointOptions.ValueNumericOptions.Format = NumericFormat.Number
                    .PointOptions.ValueNumericOptions.Precision = 0
                    .Label.Shadow.Visible = True
                    .Label.Antialiasing = True
                End With

                'add the new data to the series
                seriesSecSuccess.Points.Add(New SeriesPoint("Security", New Double() {CDbl(lngSecSuccess)}))
                ' Only the Success and Failure counts are charted. lngSecTotal appears in the HTML
                ' table alone, as do the Application and System totals.
                seriesSecFailure.Points.Add(New SeriesPoint("Security", New Double() {CDbl(lngSecFailure)}))

                'add the series to the chart
                frmMain.chNodeEventSummary.Series.Add(seriesSecSuccess)
                frmMain.chNodeEventSummary.Series.Add(seriesSecFailure)

            End If

            'format Y axis
            If frmMain.chNodeEventSummary.Diagram Is Nothing Then
            ElseIf My.Settings.Chart_3D = 0 Then
                ' The empty first branch guards the casts below against a chart without a diagram.
                ' In 3D mode the diagram is cast to XYDiagram3D; if its actual type did not match
                ' the view chosen above, the cast would throw and end in the Catch.
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.NumericOptions.Format = NumericFormat.Number
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).AxisY.NumericOptions.Precision = 0
                ' These runtime flags let the user rotate, scroll and zoom the 3D chart with the
                ' mouse, starting from the fixed view set below.
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeRotation = True
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeScrolling = True
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).RuntimeZooming = True
                ' Fixed starting view: tilted 20 degrees about X and -40 about Y with no Z turn,
                ' then zoomed to 130 percent.
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleX = 20
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleY = -40
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).RotationAngleZ = 0
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram3D).ZoomPercent = 130
            Else
                ' 2D mode only sets the Y axis to whole-number labels, matching the point labels.
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.NumericOptions.Format = NumericFormat.Number
                CType(frmMain.chNodeEventSummary.Diagram, DevExpress.XtraCharts.XYDiagram).AxisY.NumericOptions.Precision = 0
            End If

            'create the html file for display
            Dim objGroup As New clsGroup
            ' Branding comes from the active group rather than the node. The group is looked up by
            ' the ActiveGroup name, and its BrandingID then selects the branding record.
            objGroup.GetRecordByName(ActiveGroup)

            Dim objBranding As New clsBranding
            objBranding.GetRecordByID(objGroup.BrandingID)

            ' The page is written to the same path every time, eventsummary.htm under fldWork,
            ' with the chosen branding.
            Dim objHTML As New clsHTMLOutput(fldWork & "\eventsummary.htm", objBranding, False)
            With objHTML
                ' The calls run top to bottom in page order: header, heading, table, then footer.
                .CreateHTMLHeader()
                .MediumHeading("Event Summary for " & NodeIn.Node_DisplayName)

                'begin a table for the events counters
                .StartTable(100, 0, 3, 0)
                ' Header row with a blank corner cell and one column per log. Every row has four
                ' cells of 20 percent, and all three log columns are always present, even for logs
                ' that were not queried, whose counters stay 0.
                .TableRecord("<td width='20%' class='tableBlank'></td>" & _
                             "<td width='20%' class='tableHeadingSection'>Application</td>" & _
                             "<td width='20%' class='tableHeadingSection'>System</td>" & _
                             "<td width='20%' class='tableHeadingSection'>Security</td>")
                ' Totals are shown in bold and come from the untyped COUNT queries, not from
                ' adding up the typed rows below.
                .TableRecord("<td width='20%' class='tableHeadingSection'>Total</td>" & _
                            "<td width='20%' class='smallTextBold'>" & lngAppTotal & "</td>" & _
                            "<td width='20%' class='smallTextBold'>" & lngSysTotal & "</td>" & _
                            "<td width='20%' class='smallTextBold'>" & lngSecTotal & "</td>")
                ' NA marks combinations that are never queried: Security has no Information,
                ' Warning or Error counts here.
                .TableRecord("<td width='20%' class='tableHeadingSection'>Information</td>" & _
                            "<td width='20%' class='smallText'>" & lngAppInfo & "</td>" & _
                            "<td width='20%' class='smallText'>" & lngSysInfo & "</td>" & _
                            "<td width='20%' class='smallText'>NA</td>")
                .TableRecord("<td width='20%' class='tableHeadingSection'>Warning</td>" & _
                            "<td width='20%' class='smallText'>" & lngAppWarning & "</td>" & _
                            "<td width='20%' class='smallText'>" & lngSysWarning & "</td>" & _
                            "<td width='20%' class='smallText'>NA</td>")
                .TableRecord("<td width='20%' class='tableHeadingSection'>Error</td>" & _
                            "<td width='20%' class='smallText'>" & lngAppError & "</td>" & _
                            "<td width='20%' class='smallText'>" & lngSysError & "</td>" & _
                            "<td width='20%' class='smallText'>NA</td>")
                ' Success and Failure exist only for Security, so the Application and System cells
                ' show NA.
                .TableRecord("<td width='20%' class='tableHeadingSection'>Success</td>" & _
                            "<td width='20%' class='smallText'>NA</td>" & _
                            "<td width='20%' class='smallText'>NA</td>" & _
                            "<td width='20%' class='smallText'>" & lngSecSuccess & "</td>")
                .TableRecord("<td width='20%' class='tableHeadingSection'>Failure</td>" & _
                            "<td width='20%' class='smallText'>NA</td>" & _
                            "<td width='20%' class='smallText'>NA</td>" & _
                            "<td width='20%' class='smallText'>" & lngSecFailure & "</td>")

                'end the table
                .EndTable()

                ' Closes the page after the table. The file path held in objHTML is then handed to
                ' the browser control to load.
                .CreateHTMLFooter()
            End With

            'navigate to the html page
            frmMain.wbNodeEventSummary.Navigate(objHTML.HTMLFilename)

        Catch ex As Exception
            ' A query can fail between Open and Close and leave the reader or connection open.
            ' Both checks are needed because either may still be Nothing when the failure came
            ' earlier, such as while creating the connection.
            If drT IsNot Nothing Then drT.Close()
            If cnT IsNot Nothing Then cnT.Close()
            ' Only the message text goes to SRError. The form keeps whatever chart state had been
            ' reached before the failure.
            SRError(ex.Message)
            Exit Sub

        End Try

    End Sub

End Module
