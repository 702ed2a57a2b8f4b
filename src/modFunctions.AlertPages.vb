' Loads the main form's group explorer and group alert grids from the local database, and writes
' HTML detail pages for the focused row of the alert, recent alert and event grids.
' BuildGroupExplorer reads nodes into a list of clsNodeSummary and then fills the alerts grid,
' reusing one connection object for both reads. Each click routine follows the same order: read
' the focused row's cells, HTML-encode them, create the page with a branding renderer, then emit
' header, heading, table and footer. After that it points a browser control at the written file.
' The routines share frmMain's controls and the ActiveGroup, ActiveNode and fldWork values.
Imports System.Data.SqlClient
Imports System.Net

Partial Module modFunctions

    ''' <summary>
    ''' Fills the node grid for GroupID and then, when a group is active, the grid of uncleared
    ''' alerts for the same GroupID. A failure in the node read is reported through SRError, but the
    ''' alerts step still runs afterwards.
    ''' </summary>
    Sub BuildGroupExplorer(ByVal GroupID As Long)
        Dim sqlConnection As SqlConnection
        ' When Connect_Auth is set, the user name and password come from settings; otherwise
        ' Windows integrated security is used. Both branches attach srdb2.mdf from the
        ' application's Data folder as a user instance.
        If My.Settings.Connect_Auth Then
            sqlConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        ' Set to Nothing before the Try so the Catch can tell whether a reader was ever opened
        ' before closing it.
        Dim sqlReader As SqlDataReader = Nothing
        Try
            sqlConnection.Open()
            ' Sorting by Node_Class first keeps nodes of the same class together in the grid, with
            ' display names in order within each class.
            Dim sqlCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & GroupID & " ORDER BY Node_Class,Node_DisplayName", sqlConnection)
            ' CloseConnection ties the connection's lifetime to the reader, so the reader Close
            ' below also closes the connection.
            sqlReader = sqlCommand.ExecuteReader(CommandBehavior.CloseConnection)
            Dim DataSource As New ArrayList
            If sqlReader.HasRows = True Then
                Do While sqlReader.Read
                    ' Total physical memory is shown with no decimals, plus " bytes"; digit
                    ' grouping follows regional settings, so 4294967296 becomes "4,294,967,296
                    ' bytes" under a comma-grouping locale. A DBNull in any column makes CStr,
                    ' CInt or CDate throw, which sends control to the Catch, and the grid is then
                    ' not rebound.
                    DataSource.Add(New clsNodeSummary(CStr(sqlReader("Node_DisplayName")), CStr(sqlReader("Node_Host")), CInt(sqlReader("Node_Class")), CStr(sqlReader("System_Manufacturer")), CStr(sqlReader("System_Model")), CStr(sqlReader("System_SerialNumber")), CStr(sqlReader("System_ProcessorName")), FormatNumber(sqlReader("System_TotalPhysicalMemory"), 0) & " bytes", CStr(sqlReader("OS_Description")), CDate(sqlReader("Node_Added")), CDate(sqlReader("Node_Updated"))))
                Loop
            Else
                ' A group with no nodes binds the empty list below, so the node grid is cleared
                ' and the alerts grid is still reloaded.
            End If
            ' The list is bound even when empty, which replaces any rows left from the previously
            ' selected group.
            frmMain.gcGroupExplorer.DataSource = DataSource
            sqlCommand.Dispose()
            sqlReader.Close()
        Catch excError As Exception
            ' The connection is closed directly as well, because the failure may have come before
            ' the reader existed to close it.
            If sqlReader IsNot Nothing Then sqlReader.Close()
            sqlConnection.Close()
            SRError(excError.Message)
        End Try
        ' The gate is ActiveGroup, but the query below filters on the GroupID argument, so the two
        ' must refer to the same group for the grid to match the selection.
        If ActiveGroup <> "" Then
            Try
                ' load alerts
                frmMain.gcGroupAlerts.DataSource = Nothing
                ' Clearing the columns drops any left from the last binding, so the grid shows the
                ' columns of the new table.
                frmMain.viewGroupAlerts.Columns.Clear()
                ' Style 121 renders Occurred as "yyyy-mm-dd hh:mi:ss.mmm". ORDER BY uses that
                ' string alias, and this fixed-width format sorts in the same order as the dates,
                ' so the newest alert is first. Cleared = 0 keeps only alerts that are still
                ' active.
                Dim groupAlerts As New SqlDataAdapter("SELECT CONVERT(varchar,Alerts.Occurred,121) AS Occurred,Groups.Name AS GroupName,Nodes.Node_DisplayName AS NodeName,Alerts.AlertSummary AS Summary,Alerts.AlertDetail AS Detail " & _
                "FROM Alerts INNER JOIN Nodes ON Alerts.NodeID = Nodes.NodeID INNER JOIN Groups ON Alerts.GroupID = Groups.GroupID WHERE Alerts.Cleared = 0 AND Alerts.GroupID = " & GroupID & " ORDER BY Occurred DESC", sqlConnection)
                Dim [Set] As New DataSet
                ' The connection was closed along with the reader above; Fill opens a closed
                ' connection itself and closes it again once the read is done.
                groupAlerts.Fill([Set])
                ' The single SELECT yields one result table, so Tables(0) holds every alert row.
                frmMain.gcGroupAlerts.DataSource = [Set].Tables(0)
            Catch excError As Exception
                ' Here the failure is only logged, so the alerts grid stays unbound after it was
                ' set to Nothing above.
                SRLog(excError.Message, 0)
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Renders the focused row of the recent alerts grid to recentalert.htm in the work folder,
    ''' including the Cleared and Resolution columns that the active alert page does not have.
    ''' </summary>
    Sub RecentAlertClicked()
        Try
            Dim strGroup As String
            Dim strNode As String
            Dim strOccurred As String
            Dim strCleared As String
            Dim strResolution As String
            Dim strSummary As String
            Dim strDetail As String
            ' Every cell is HTML-encoded because it is spliced directly into table markup. A
            ' Nothing cell makes ToString throw, and the Catch then leaves the page
            ' in the browser blank after logging the error.
            strGroup = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "GroupName").ToString)
            strNode = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "NodeName").ToString)
            strOccurred = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "Occurred").ToString)
            strCleared = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "Cleared").ToString)
            strResolution = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "Resolution").ToString)
            strSummary = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "Summary").ToString)
            strDetail = WebUtility.HtmlEncode(frmMain.viewRecentAlerts.GetRowCellValue(frmMain.viewRecentAlerts.FocusedRowHandle, "Detail").ToString)
            Dim renderer As New clsBranding
            ' Branding record 0 is always used here. EventViewClicked, by contrast, takes the
            ' branding of the active group.
            renderer.GetRecordByID(0)
            Dim HTML As New clsHTMLOutput(fldWork & "\recentalert.htm", renderer, False)
            With HTML
                ' The header must be written before any content and the footer last, because every
                ' call appends to the same output file in order.
                .CreateHTMLHeader()
                .MediumHeading("Cleared Alert On Node: " & strNode)
                .StartTable(100, 0, 3, 0)
                ' Each TableRecord takes raw cell markup: a 30% label cell and a 70% value cell.
                ' Values are pre-encoded, so only the literal label text is unescaped.
                .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Group Name</td><td width='70%' class='normalText'>" & strGroup & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Node Name</td><td width='70%' class='normalText'>" & strNode & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Summary</td><td width='70%' class='normalText'>" & strSummary & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Detail</td><td width='70%' class='normalText'>" & strDetail & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Cleared</td><td width='70%' class='normalText'>" & strCleared & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Resolution</td><td width='70%' class='normalText'>" & strResolution & "</td>")
                .EndTable()
                .CreateHTMLFooter()
            End With
            ' The browser loads the file from disk, so the page must be complete (footer written)
            ' before this call.
            frmMain.wbRecentAlerts.Navigate(HTML.HTMLFilename)
        Catch excError As Exception
            SRLog(excError.Message, 0)
            ' A failure shows an empty page instead of leaving the previous alert's details on
            ' screen.
            frmMain.wbRecentAlerts.Navigate("about:blank")
        End Try
    End Sub

    ''' <summary>
    ''' Same page-building steps as RecentAlertClicked, but for the active alerts grid, written to
    ''' alert.htm and showing only occurrence, group, node, summary and detail. A Nothing cell makes
    ''' ToString throw, and the error is logged and the page blanked.
    ''' </summary>
    Sub AlertClicked()
        Try
            Dim strGroup As String
            Dim strNode As String
            Dim strOccurred As String
            Dim strSummary As String
            Dim strDetail As String
            strGroup = WebUtility.HtmlEncode(frmMain.viewAlerts.GetRowCellValue(frmMain.viewAlerts.FocusedRowHandle, "GroupName").ToString)
            strNode = WebUtility.HtmlEncode(frmMain.viewAlerts.GetRowCellValue(frmMain.viewAlerts.FocusedRowHandle, "NodeName").ToString)
            strOccurred = WebUtility.HtmlEncode(frmMain.viewAlerts.GetRowCellValue(frmMain.viewAlerts.FocusedRowHandle, "Occurred").ToString)
            strSummary = WebUtility.HtmlEncode(frmMain.viewAlerts.GetRowCellValue(frmMain.viewAlerts.FocusedRowHandle, "Summary").ToString)
            strDetail = WebUtility.HtmlEncode(frmMain.viewAlerts.GetRowCellValue(frmMain.viewAlerts.FocusedRowHandle, "Detail").ToString)
            Dim renderer As New clsBranding
            renderer.GetRecordByID(0)
            Dim HTML As New clsHTMLOutput(fldWork & "\alert.htm", renderer, False)
            With HTML
                .CreateHTMLHeader()
                .MediumHeading("Active Alert On Node: " & strNode)
                .StartTable(100, 0, 3, 0)
                .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Group Name</td><td width='70%' class='normalText'>" & strGroup & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Node Name</td><td width='70%' class='normalText'>" & strNode & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Summary</td><td width='70%' class='normalText'>" & strSummary & "</td>")
                .TableRecord("<td width='30%' class='tableHeadingSection'>Detail</td><td width='70%' class='normalText'>" & strDetail & "</td>")
                .EndTable()
                .CreateHTMLFooter()
            End With
            frmMain.wbAlerts.Navigate(HTML.HTMLFilename)
        Catch excError As Exception
            SRLog(excError.Message, 0)
            frmMain.wbAlerts.Navigate("about:blank")
        End Try
    End Sub

    ''' <summary>
    ''' Renders the focused event row to event.htm with a search link for its event ID and source,
    ''' styled with the active group's branding.
    ''' </summary>
    Sub EventViewClicked()
        Try
            Dim strOccurred As String
            Dim strEventID As String
            Dim strType As String
            Dim strSource As String
            Dim strLog As String
            Dim strMessage As String
            Dim strSearch As String
            Dim renderer As clsBranding
            Dim HTML As clsHTMLOutput
            Dim GroupDetail As clsGroup
            strOccurred = WebUtility.HtmlEncode(frmMain.viewEvents.GetRowCellValue(frmMain.viewEvents.FocusedRowHandle, "Occurred").ToString)
            ' EventID and Source stay unencoded here because they are URL-escaped for the link
            ' first and only HTML-encoded afterwards. Type is never written to the page; it only
            ' selects the heading.
            strEventID = frmMain.viewEvents.GetRowCellValue(frmMain.viewEvents.FocusedRowHandle, "EventID").ToString
            strType = frmMain.viewEvents.GetRowCellValue(frmMain.viewEvents.FocusedRowHandle, "Type").ToString
            strSource = frmMain.viewEvents.GetRowCellValue(frmMain.viewEvents.FocusedRowHandle, "Source").ToString
            strLog = WebUtility.HtmlEncode(frmMain.viewEvents.GetRowCellValue(frmMain.viewEvents.FocusedRowHandle, "Log").ToString)
            strMessage = WebUtility.HtmlEncode(frmMain.viewEvents.GetRowCellValue(frmMain.viewEvents.FocusedRowHandle, "Message").ToString)
            ' Each part is URL-escaped first, then the whole link text is HTML-encoded because it
            ' sits inside an href attribute. Reversing the order would put entity text such as
            ' "&amp;" into the query. The "+" reads as a space in the query string.
            strSearch = WebUtility.HtmlEncode(Uri.EscapeDataString(strEventID) & "+" & Uri.EscapeDataString(strSource))
            ' Encoded for display only after strSearch has been built from the raw values.
            strEventID = WebUtility.HtmlEncode(strEventID)
            strSource = WebUtility.HtmlEncode(strSource)
            GroupDetail = New clsGroup
            ' The branding comes from the group found by ActiveGroup's name. If that lookup fails
            ' to set BrandingID, the renderer loads whatever record that ID selects.
            GroupDetail.GetRecordByName(ActiveGroup)
            renderer = New clsBranding
            renderer.GetRecordByID(GroupDetail.BrandingID)
            HTML = New clsHTMLOutput(fldWork & "\event.htm", renderer, False)
            With HTML
                .CreateHTMLHeader()
                ' The five recognised types build identical tables and differ only in the heading
                ' word. Any other Type value produces a page with just the header and footer.
                Select Case strType
                    Case "Information"
                        ' ActiveNode is encoded at the point of use because it is not pre-encoded
                        ' like the cell values.
                        .MediumHeading("Information Event on " & WebUtility.HtmlEncode(ActiveNode))
                        .StartTable(100, 0, 3, 0)
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                        ' For EventID 1000 and Source "Application Error", the href query becomes
                        ' "event+id+1000+Application%20Error", since EscapeDataString writes a
                        ' space as %20.
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Event ID</td><td width='70%' class='normalText'><a href='http://www.google.com.au/search?q=event+id+" & strSearch & "'>" & strEventID & "</a></td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Source</td><td width='70%' class='normalText'>" & strSource & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Log File</td><td width='70%' class='normalText'>" & strLog & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Message</td><td width='70%' class='normalText'>" & strMessage & "</td>")
                        .EndTable()
                    Case "Warning"
                        .MediumHeading("Warning Event on " & WebUtility.HtmlEncode(ActiveNode))
                        .StartTable(100, 0, 3, 0)
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Event ID</td><td width='70%' class='normalText'><a href='http://www.google.com.au/search?q=event+id+" & strSearch & "'>" & strEventID & "</a></td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Source</td><td width='70%' class='normalText'>" & strSource & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Log File</td><td width='70%' class='normalText'>" & strLog & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Message</td><td width='70%' class='normalText'>" & strMessage & "</td>")
                        .EndTable()
                    Case "Error"
                        .MediumHeading("Error Event on " & WebUtility.HtmlEncode(ActiveNode))
                        .StartTable(100, 0, 3, 0)
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Event ID</td><td width='70%' class='normalText'><a href='http://www.google.com.au/search?q=event+id+" & strSearch & "'>" & strEventID & "</a></td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Source</td><td width='70%' class='normalText'>" & strSource & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Log File</td><td width='70%' class='normalText'>" & strLog & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Message</td><td width='70%' class='normalText'>" & strMessage & "</td>")
                        .EndTable()
                    Case "Success"
                        .MediumHeading("Success Event on " & WebUtility.HtmlEncode(ActiveNode))
                        .StartTable(100, 0, 3, 0)
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Event ID</td><td width='70%' class='normalText'><a href='http://www.google.com.au/search?q=event+id+" & strSearch & "'>" & strEventID & "</a></td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Source</td><td width='70%' class='normalText'>" & strSource & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Log File</td><td width='70%' class='normalText'>" & strLog & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Message</td><td width='70%' class='normalText'>" & strMessage & "</td>")
                        .EndTable()
                    Case "Failure"
                        .MediumHeading("Failure Event on " & WebUtility.HtmlEncode(ActiveNode))
                        .StartTable(100, 0, 3, 0)
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Occurred</td><td width='70%' class='normalText'>" & strOccurred & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Event ID</td><td width='70%' class='normalText'><a href='http://www.google.com.au/search?q=event+id+" & strSearch & "'>" & strEventID & "</a></td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Source</td><td width='70%' class='normalText'>" & strSource & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Log File</td><td width='70%' class='normalText'>" & strLog & "</td>")
                        .TableRecord("<td width='30%' class='tableHeadingSection'>Message</td><td width='70%' class='normalText'>" & strMessage & "</td>")
                        .EndTable()
                End Select
                ' The footer is written whatever the Type, so the file always closes properly even
                ' when no table was added.
                .CreateHTMLFooter()
            End With
            ' If anything above throws, this navigation is skipped. With nothing in the Catch, the
            ' browser keeps showing the previously loaded event page.
            frmMain.wbEvents.Navigate(HTML.HTMLFilename)
        Catch excError As Exception
        End Try

    End Sub


End Module
