' Shared helpers that keep a product code and a start date in the Sequence table, derive the days
' running, check a product code against the machine name, parse WMI date strings, render uncleared
' alerts as an HTML page, and record alerts without duplicates. Each database method builds its
' own connection from My.Settings and opens and closes it within the call. The methods share the
' module-level ProductCode, Inday and DaysRunning values. SetDaysRunning reads Inday, so
' EvaluateInday must run first. Both alert-raising methods end in Notifications, and only when a
' new alert row is written.
Imports System.Net.Mail
Imports Microsoft.Win32

Partial Module modFunctions

    Public Sub GetProductCode()

        Dim SQLCmd As SqlClient.SqlCommand
        Dim SQLConn As SqlClient.SqlConnection

        ' When Connect_Auth is True the connection logs in with the user name and password from
        ' settings; otherwise it uses Windows integrated security. Both forms attach srdb2.mdf
        ' from the Data folder under the application directory as a user instance. Every database
        ' method in this module repeats the same choice.
        If My.Settings.Connect_Auth = True Then
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLConn.Open()

            SQLCmd = New SqlClient.SqlCommand("SELECT * FROM Sequence", SQLConn)
            ' With CloseConnection, closing the reader also closes the connection, so the later
            ' Close in Finally finds it already closed and does nothing more.
            Dim RecordReader As SqlClient.SqlDataReader = SQLCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If RecordReader.HasRows = True Then
                ' Each row overwrites ProductCode, so if Sequence holds several rows the last one
                ' read wins. The Else branch gives an empty table an empty code rather than
                ' leaving the previous value.
                Do While RecordReader.Read = True
                    ProductCode = RecordReader("PCode")
                Loop
            Else
                ProductCode = ""
            End If

            SQLCmd.Dispose()
            RecordReader.Close()

        Catch ex As Exception
            ' A failed open or query is only logged, and ProductCode keeps whatever value it had
            ' before the call.
            SRLog(ex.Message, 0)
        Finally
            SQLConn.Close()
        End Try

    End Sub

    Public Sub WriteProductCode()

        Dim SQLCmd As SqlClient.SqlCommand
        Dim SQLConn As SqlClient.SqlConnection

        If My.Settings.Connect_Auth = True Then
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLConn.Open()

            ' The statement has no WHERE clause, so every row in Sequence receives the code. A
            ' Nothing ProductCode is stored as an empty string.
            SQLCmd = New SqlClient.SqlCommand("UPDATE Sequence SET PCode = @PCode", SQLConn)
            SQLCmd.Parameters.AddWithValue("@PCode", If(ProductCode, ""))
            SQLCmd.ExecuteNonQuery()
            SQLCmd.Dispose()

            SQLConn.Close()

        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            SQLConn.Close()
        End Try

    End Sub

    Public Sub EvaluateInday()

        Dim SQLCmd As SqlClient.SqlCommand
        Dim SQLConn As SqlClient.SqlConnection
        Dim KeyFound As Boolean = False

        If My.Settings.Connect_Auth = True Then
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLConn.Open()

            SQLCmd = New SqlClient.SqlCommand("SELECT * FROM Sequence", SQLConn)
            Dim RecordReader As SqlClient.SqlDataReader = SQLCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If RecordReader.HasRows = True Then
                Do While RecordReader.Read = True
                    ' As with PCode, several rows leave the last Inday read. KeyFound records that
                    ' at least one row existed.
                    Inday = RecordReader("Inday")
                    KeyFound = True
                Loop
            End If

            SQLCmd.Dispose()
            RecordReader.Close()

        Catch ex As Exception
            ' If the query throws, KeyFound stays False and the insert below is still attempted.
            SRLog(ex.Message, 0)
        End Try

        ' A missing row is created from the current in-memory Inday, written as text, with an
        ' empty PCode. That gives GetProductCode a row to read and WriteProductCode's UPDATE a row
        ' to change.
        If KeyFound = False Then
            'Make the key!
            Try
                ' The connection must be reopened here because closing the reader above also
                ' closed it.
                SQLConn.Open()
                SQLCmd = New SqlClient.SqlCommand("INSERT INTO Sequence (Inday,PCode) VALUES ('" & Format(Inday, "yyyy-MM-dd HH:mm:ss") & "','')", SQLConn)
                SQLCmd.ExecuteNonQuery()

                SQLCmd.Dispose()
                SQLConn.Close()
            Catch ex As Exception
                SRLog(ex.Message, 0)
            End Try
        End If

    End Sub

    Public Sub SetDaysRunning()

        ' DateDiff with DateInterval.Day counts calendar-day boundaries crossed, not full 24-hour
        ' spans. An Inday of 23:00 yesterday gives 1 at 01:00 today.
        DaysRunning = DateDiff(DateInterval.Day, Inday, Today)

    End Sub

    ''' <summary>
    ''' The expected code is a fixed prefix plus three times the sum of the character codes of the
    ''' upper-cased computer name. For a name "AB" that is 65 + 66 = 131, times 3 is 393, giving
    ''' "sr2-4759-393". The match uses vbTextCompare, so letter case in the supplied code does not
    ''' matter.
    ''' </summary>
    Public Function IsValidProductCode(ByVal ProductCode As String) As Boolean

        Dim Codedig As String = ""
        Dim iLen As Integer = 0
        Dim iCnt As Integer = 0
        ' The sum is held in a Long and multiplied by 3 only when the string is built.
        Dim iNum As Long = 0


        iLen = Len(My.Computer.Name.ToUpper)
        For iCnt = 0 To iLen - 1
            iNum = iNum + Asc(My.Computer.Name.ToUpper.Chars(iCnt))
        Next iCnt

        Codedig = "sr2-4759-" & (iNum * 3).ToString

        If StrComp(Codedig, ProductCode, vbTextCompare) = 0 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' dtmBootup has no declared type, so it is an Object. Mid and Left read it as text.
    ''' </summary>
    Public Function WMIDateStringToDate(dtmBootup) As DateTime

        Dim BootDate As DateTime

        ' Reads the first 14 characters of a WMI yyyymmddHHMMSS string. Fractional seconds and the
        ' UTC offset are dropped. The month/day/year text is converted by the invariant culture's
        ' rules.
        BootDate = DateTime.Parse(Mid(dtmBootup, 5, 2) & "/" & _
                Mid(dtmBootup, 7, 2) & "/" & _
                Left(dtmBootup, 4) & " " & _
                Mid(dtmBootup, 9, 2) & ":" & _
                Mid(dtmBootup, 11, 2) & ":" & _
                Mid(dtmBootup, 13, 2), Globalization.CultureInfo.InvariantCulture)

        Return BootDate

    End Function

    Public Sub BuildExternalAlertDisplay()

        'Carry out the queries
        Dim SQLCmd As SqlClient.SqlCommand
        Dim SQLConn As SqlClient.SqlConnection

        ' Branding record 0 supplies the page styling, including MediumHeadingColor for the rule
        ' drawn under each node name.
        Dim objBranding As New clsBranding
        objBranding.GetRecordByID(0)

        ' The page is written to extalert.htm in the work folder. The alert image uses a path
        ' relative to that folder, so it is shown only when the Resources folder sits beside it.
        Dim objHTML As New clsHTMLOutput(fldWork & "\extalert.htm", objBranding, False)
        If My.Computer.FileSystem.FileExists(fldResources & "\alert.gif") = True Then
            objHTML.LargeHeading("<img align=middle src=..\Resources\alert.gif>Active Alerts")
        Else
            objHTML.LargeHeading("Active Alerts")
        End If

        If My.Settings.Connect_Auth = True Then
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLConn.Open()

            ' Sorting by NodeID keeps each node's alerts together, newest first, which the
            ' LastNode grouping below depends on.
            SQLCmd = New SqlClient.SqlCommand("SELECT * FROM Alerts WHERE Cleared = 0 ORDER BY NodeID ASC,Occurred DESC", SQLConn)
            Dim RecordReader As SqlClient.SqlDataReader = SQLCmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' LastNode starts at 0, so the first row read always opens a new node group.
            Dim LastNode As Long = 0
            If RecordReader.HasRows = True Then
                objHTML.StartTable(100, 0, 5, 0)
                objHTML.TableRecord("<td width=25% class=tableHeadingSection>Node</td><td width=25% class=tableHeadingSection>Occurred</td><td width=50% class=tableHeadingSection>Alert Summary</td>")
                'Do the List View
                Do While RecordReader.Read = True
                    Dim objNode As New clsNode
                    ' A clsNode is loaded for every row to get the display name. The grouping
                    ' compares against the loaded NodeID, not the raw column.
                    objNode.GetRecordByID(RecordReader("NodeID"))
                    ' Rows for nodes 3, 3, 5 produce a heading for 3 and its alert, a second alert
                    ' row for 3, then a heading for 5 and its alert.
                    If LastNode = objNode.NodeID Then

                        ' The alert summary and node name are HTML-encoded before insertion.
                        ' Occurred is inserted as converted text.
                        objHTML.TableRecord("<td width=20% class=mediumHeading></td><td width=20% class=normalTextBold>" & RecordReader("Occurred") & "</td><td width=60% class=normalTextBold>" & System.Net.WebUtility.HtmlEncode(Convert.ToString(RecordReader("AlertSummary"))) & "</td>")
                    Else
                        objHTML.TableRecord("<td width=20% class=mediumHeading>" & System.Net.WebUtility.HtmlEncode(Convert.ToString(objNode.Node_DisplayName)) & "</td><td colspan=2><hr color=" & objBranding.MediumHeadingColor & " noshade></td>")
                        objHTML.TableRecord("<td width=20% class=mediumHeading></td><td width=20% class=normalTextBold>" & RecordReader("Occurred") & "</td><td width=60% class=normalTextBold>" & System.Net.WebUtility.HtmlEncode(Convert.ToString(RecordReader("AlertSummary"))) & "</td>")
                        LastNode = objNode.NodeID
                    End If
                Loop
                objHTML.EndTable()
            Else
                objHTML.NormalText("There are no active alerts")
            End If

            SQLCmd.Dispose()
            RecordReader.Close()

        Catch ex As Exception
            ' Errors here go to SRError, not SRLog. The page is still closed and shown with
            ' whatever was written before the failure.
            SRError(ex.Message)
        Finally
            SQLConn.Close()
        End Try

        ' The document must be closed before navigation so the browser loads a complete file.
        objHTML.CloseHTMLDocument()

        frmExternalAlerts.wbExternalAlerts.Navigate(objHTML.HTMLFilename)
    End Sub

    Public Sub RaiseAlert(ByVal NodeID As Long, ByVal AlertClass As Integer, ByVal AlertSummary As String, ByVal AlertDetail As String)
        'raises an alert on a node that does not utilise the event log
        'this is so only one alert is raised in the gui

        'Get the node details
        Dim objNode As New clsNode
        ' The node's pass counter is incremented and saved on every call, before the duplicate
        ' check, so repeated calls for an existing alert still count.
        objNode.GetRecordByID(NodeID)
        objNode.SP_Passes += 1
        objNode.WriteSPPasses()

        'Check if alert already exists. 
        Dim SQLCmd As SqlClient.SqlCommand
        Dim SQLConn As SqlClient.SqlConnection

        Dim AlertExists As Boolean = False
        If My.Settings.Connect_Auth = True Then
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLConn.Open()
            ' An alert counts as existing when an uncleared row matches node, class and exact
            ' summary. A second call with the same three values adds nothing.
            SQLCmd = New SqlClient.SqlCommand("SELECT * FROM Alerts WHERE NodeID = " & NodeID & " AND AlertClass = " & AlertClass & " AND AlertSummary = @AlertSummary AND Cleared = 0", SQLConn)
            SQLCmd.Parameters.AddWithValue("@AlertSummary", If(AlertSummary, ""))
            Dim RecordReader As SqlClient.SqlDataReader = SQLCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If RecordReader.HasRows = True Then
                AlertExists = True
            End If

            SQLCmd.Dispose()
            RecordReader.Close()

        Catch ex As Exception
            SRLog(ex.Message, 0)
            ' Returning on a failed check means no insert and no notification for this call.
            Return
        End Try

        'If alert doesnt exist, we need to insert it
        If AlertExists = False Then
            Try
                SQLConn.Open()
                ' GroupID comes from the node record and Occurred from CurrentTime(). Cleared
                ' starts at 0, so the next identical call finds this row and stops.
                SQLCmd = New SqlClient.SqlCommand("INSERT INTO Alerts (NodeID,GroupID,Occurred,AlertClass,AlertSummary,AlertDetail,PassEvent,PassProcess,Cleared) VALUES (" & NodeID & "," & objNode.GroupID & ",'" & CurrentTime() & "'," & AlertClass & ",@AlertSummary,@AlertDetail,0,0,0)", SQLConn)
                SQLCmd.Parameters.AddWithValue("@AlertSummary", If(AlertSummary, ""))
                SQLCmd.Parameters.AddWithValue("@AlertDetail", If(AlertDetail, ""))
                SQLCmd.ExecuteNonQuery()

                SQLCmd.Dispose()
                SQLConn.Close()
            Catch ex As Exception
                SRLog(ex.Message, 0)
                ' An insert failure returns before notifications, so notifications are sent only
                ' for rows actually written.
                Return
            End Try

            'If an alert profile exists, do notifications
            If objNode.AlertProfileID <> 0 Then
                ' Notifications run only for a newly inserted alert on a node whose AlertProfileID
                ' is non-zero.
                Notifications(objNode.NodeID, AlertClass, AlertSummary, AlertDetail)
            End If
        End If

    End Sub

    Public Sub RaiseEventAlert(ByVal NodeID As Long, ByVal AlertClass As Integer, ByVal AlertSummary As String, ByVal AlertDetail As String, ByVal RecordNumber As Long)
        'this is so only one alert is raised in the gui


        'Get the node details
        Dim objNode As New clsNode
        objNode.GetRecordByID(NodeID)
        objNode.SP_Passes += 1
        objNode.WriteSPPasses()

        'Check if alert already exists. 
        Dim SQLCmd As SqlClient.SqlCommand
        Dim SQLConn As SqlClient.SqlConnection

        Dim AlertExists As Boolean = False
        If My.Settings.Connect_Auth = True Then
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLConn.Open()
            ' Here the duplicate key is the event RecordNumber instead of the summary. The same
            ' event record raised twice stays one alert, while different records with identical
            ' summaries each get their own row.
            SQLCmd = New SqlClient.SqlCommand("SELECT * FROM Alerts WHERE NodeID = " & NodeID & " AND AlertClass = " & AlertClass & " AND RecordNumber = " & RecordNumber & " AND Cleared = 0", SQLConn)
            Dim RecordReader As SqlClient.SqlDataReader = SQLCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If RecordReader.HasRows = True Then
                AlertExists = True
            End If

            SQLCmd.Dispose()
            RecordReader.Close()

        Catch ex As Exception
            SRLog(ex.Message, 0)
            Return
        End Try

        'If alert doesnt exist, we need to insert it
        If AlertExists = False Then
            Try
                SQLConn.Open()
                ' RecordNumber is stored with the alert so the check above can match it on later
                ' calls for the same record.
                SQLCmd = New SqlClient.SqlCommand("INSERT INTO Alerts (NodeID,GroupID,Occurred,AlertClass,AlertSummary,AlertDetail,PassEvent,PassProcess,Cleared,RecordNumber) VALUES (" & NodeID & "," & objNode.GroupID & ",'" & CurrentTime() & "'," & AlertClass & ",@AlertSummary,@AlertDetail,0,0,0," & RecordNumber & ")", SQLConn)
                SQLCmd.Parameters.AddWithValue("@AlertSummary", If(AlertSummary, ""))
                SQLCmd.Parameters.AddWithValue("@AlertDetail", If(AlertDetail, ""))
                SQLCmd.ExecuteNonQuery()

                SQLCmd.Dispose()
                SQLConn.Close()
            Catch ex As Exception
                SRLog(ex.Message, 0)
                Return
            End Try

            'If an alert profile exists, do notifications
            If objNode.AlertProfileID <> 0 Then
                ' As in RaiseAlert, notifications follow only a new insert on a node with a
                ' non-zero AlertProfileID.
                Notifications(objNode.NodeID, AlertClass, AlertSummary, AlertDetail)
            End If
        End If

    End Sub


End Module
