' Evaluates monitoring readings for a node against the threshold set assigned to that node,
' raising or clearing alerts. It also matches event log entries against stored event triggers,
' resets breach counters, and queues or sends email. Memory and pagefile readings use a per-node
' counter and alert only on the third consecutive breach, while disk and service checks alert on a
' single reading. Each test loads the node first, then the threshold set named by the node's
' ThresholdSetID. Errors are logged through SRLog and not rethrown. Email is either written to the
' PostBox table by submitEmail or sent at once by SendImmediateEmail, which tries mail servers by
' rank 1, 2, then 3.
Imports System.Data.SqlClient
Imports System.Net
Imports System.Net.Mail

Partial Module modFunctions

    ''' <summary>
    ''' Node_Breach3 counts consecutive readings above MemoryLimit. With a limit of 80, readings of
    ''' 85, 90 and 95 take the counter to 1, 2 and 3, and the alert is raised on the third. A
    ''' further 99 leaves it at 3 with no new alert, and a reading of 70 clears the alert and sets
    ''' the counter back to 0.
    ''' </summary>
    Public Sub TestMemoryResult(ByVal NodeID As Int64, ByVal LoadPer As Integer)
        Try
            Dim n As New clsNode
            Dim t As clsThresholdSet
            n.GetRecordByID(NodeID)
            ' A ThresholdSetID of 0 means no set is assigned, so the test is skipped and the
            ' counter is left as it was.
            If n.ThresholdSetID <> 0 Then
                t = New clsThresholdSet
                t.GetRecordByID(n.ThresholdSetID)
                If t.MemoryInclude = True Then
                    ' The comparison is strictly greater, so a reading equal to the limit (80
                    ' against 80) counts as within limits and goes to the clearing branch.
                    If LoadPer > t.MemoryLimit Then
                        ' The counter stops at 3, so a long run of breaches produces one alert and
                        ' is not re-raised on each reading.
                        If n.Node_Breach3 = 3 Then
                            '==========
                            'Already breached and alerted.
                            '==========
                        Else
                            '==========
                            'Increment breach count and check.
                            '==========
                            n.Node_Breach3 = n.Node_Breach3 + 1
                            ' The alert fires only on the step from 2 to 3, which is what makes
                            ' the three breaches consecutive: any reading within limits in between
                            ' resets the count.
                            If n.Node_Breach3 = 3 Then
                                '==========
                                'Alert
                                '==========
                                RaiseAlert(n.NodeID, 1, "Memory Utilization Alert on " & n.Node_DisplayName, n.Node_DisplayName & " (" & n.Node_Host & ") has breached the Memory Utilization threshold of " & t.MemoryLimit & "% (defined by the " & t.Name & " threshold set), in consecutive tests. The latest recorded utilization was " & LoadPer & "%.")
                            End If
                            ' Slot 3 here pairs with Node_Breach3. The pagefile test uses slot 4
                            ' with Node_Breach4, and ResetBreaches zeroes all four counters.
                            n.UpdateBreach(3)
                        End If
                    Else
                        ' ClearAlert runs on every reading within limits, whether or not an alert
                        ' was raised. Its title is built exactly as in the RaiseAlert call above,
                        ' so keep the two strings in step.
                        ClearAlert(n.NodeID, 1, "Memory Utilization Alert on " & n.Node_DisplayName, "Cleared by reading " & LoadPer & "%.")
                        n.Node_Breach3 = 0
                        n.UpdateBreach(3)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including loading the node or threshold set, is logged at level 2 and
            ' swallowed, so the counter may be left unsaved.
            SRLog(ex.Message, 2)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same three-consecutive-breach scheme as the memory test, using PagefileLimit and
    ''' the Node_Breach4 counter.
    ''' </summary>
    Public Sub TestPagefileResult(ByVal NodeID As Int64, ByVal LoadPer As Integer)
        Try
            Dim n As New clsNode
            Dim t As clsThresholdSet
            n.GetRecordByID(NodeID)
            If n.ThresholdSetID <> 0 Then
                t = New clsThresholdSet
                t.GetRecordByID(n.ThresholdSetID)
                If t.PagefileInclude = True Then
                    If LoadPer > t.PagefileLimit Then
                        If n.Node_Breach4 = 3 Then
                            '==========
                            'Already breached and alerted.
                            '==========
                        Else
                            '==========
                            'Increment breach count and check.
                            '==========
                            n.Node_Breach4 = n.Node_Breach4 + 1
                            ' Raised once, on the third consecutive breach. With a limit of 60,
                            ' readings of 70, 65 and 61 alert on 61.
                            If n.Node_Breach4 = 3 Then
                                '==========
                                'Alert
                                '==========
                                RaiseAlert(n.NodeID, 1, "Pagefile Utilization Alert on " & n.Node_DisplayName, n.Node_DisplayName & " (" & n.Node_Host & ") has breached the Pagefile Utilization threshold of " & t.PagefileLimit & "% (defined by the " & t.Name & " threshold set), in consecutive tests. The latest recorded utilization was " & LoadPer & "%.")
                            End If
                            n.UpdateBreach(4)
                        End If
                    Else
                        ' The title matches the RaiseAlert call above. Resetting to 0 means the
                        ' next breach starts a new count of three.
                        ClearAlert(n.NodeID, 1, "Pagefile Utilization Alert on " & n.Node_DisplayName, "Cleared by reading " & LoadPer & "%.")
                        n.Node_Breach4 = 0
                        n.UpdateBreach(4)
                    End If
                End If
            End If
        Catch ex As Exception
            SRLog(ex.Message, 2)
        End Try
    End Sub

    ''' <summary>
    ''' No breach counter is kept for disks, so one reading above DiskLimit raises the alert. The
    ''' drive letter is part of the title, giving each drive its own alert, for example "Disk
    ''' Utilization (C:) Alert on" followed by the node's display name.
    ''' </summary>
    Public Sub TestDiskResult(ByVal NodeID As Int64, ByVal DriveLetter As String, ByVal UtilPer As Integer)
        Try
            Dim n As New clsNode
            Dim t As clsThresholdSet
            n.GetRecordByID(NodeID)
            If n.ThresholdSetID <> 0 Then
                t = New clsThresholdSet
                t.GetRecordByID(n.ThresholdSetID)
                If t.DiskInclude = True Then
                    If UtilPer > t.DiskLimit Then
                        RaiseAlert(n.NodeID, 1, "Disk Utilization (" & DriveLetter & ":) Alert on " & n.Node_DisplayName, "Drive " & DriveLetter & ": of " & n.Node_DisplayName & " (" & n.Node_Host & ") has breached the Disk Utilization threshold of " & t.DiskLimit & "% (defined by the " & t.Name & " threshold set). The latest recorded utilization was " & UtilPer & "%.")
                    Else
                        ' The clear title repeats the raise title, including the drive letter, so
                        ' each drive is cleared on its own.
                        ClearAlert(n.NodeID, 1, "Disk Utilization (" & DriveLetter & ":) Alert on " & n.Node_DisplayName, "Cleared by reading " & UtilPer & "%.")
                    End If
                End If
            End If
        Catch ex As Exception
            SRLog(ex.Message, 2)
        End Try
    End Sub

    ''' <summary>
    ''' An alert is raised only when StartMode equals "Auto" and State is anything but "Running". A
    ''' stopped service set to manual, or a running automatic one, takes the clearing branch.
    ''' </summary>
    Public Sub TestService(ByVal NodeID As Int64, ByVal ServiceName As String, ByVal StartMode As String, ByVal State As String)
        Try
            Dim n As New clsNode
            Dim t As clsThresholdSet
            n.GetRecordByID(NodeID)
            If n.ThresholdSetID <> 0 Then
                t = New clsThresholdSet
                t.GetRecordByID(n.ThresholdSetID)
                If t.ServicesInclude = True Then
                    ' Both values are compared as exact strings against the literals, so a start
                    ' mode reported in any other form does not count as automatic.
                    If StartMode = "Auto" And State <> "Running" Then
                        '==========
                        'Service is automatic but is not running.
                        '==========
                        RaiseAlert(n.NodeID, 1, "Service Alert on " & n.Node_DisplayName & " (" & ServiceName.ToUpper & ")", "Service " & ServiceName.ToUpper & " on " & n.Node_DisplayName & " (" & n.Node_Host & ") is not running but is set to automatic startup.")
                    Else
                        '==========
                        'Service is not in an alert state.
                        '==========
                        ClearAlert(n.NodeID, 1, "Service Alert on " & n.Node_DisplayName & " (" & ServiceName.ToUpper & ")", "Cleared by acceptable service condition.")
                    End If
                End If
            End If
        Catch ex As Exception
            SRLog(ex.Message, 2)
        End Try
    End Sub

    ''' <summary>
    ''' Checks one event log entry against every row of EventTriggers; the node's threshold set
    ''' plays no part here. Each matching trigger raises its own alert and passes RecordNumber
    ''' along, so one event can produce several alerts.
    ''' </summary>
    Public Sub TestEvent(ByVal NodeID As Int64, ByVal RecordNumber As Int64, ByVal EventID As String, ByVal Logfile As String, ByVal Source As String, ByVal Message As String)
        Dim c As SqlCommand
        Dim x As SqlConnection
        ' Connect_Auth chooses between a login with the stored username and password and
        ' integrated Windows security. ResetBreaches, submitEmail and SendImmediateEmail repeat
        ' the same choice.
        If My.Settings.Connect_Auth = True Then
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            Dim dr As SqlDataReader
            Dim e As Boolean
            Dim n As clsNode
            x.Open()
            c = New SqlCommand("SELECT * FROM EventTriggers", x)
            ' CloseConnection ties the connection to the reader, so closing the reader also closes
            ' the connection.
            dr = c.ExecuteReader(CommandBehavior.CloseConnection)
            If dr.HasRows = True Then
                ' The node is loaded only when at least one trigger exists, and once for all
                ' triggers.
                n = New clsNode
                n.GetRecordByID(NodeID)
                Do While dr.Read = True
                    e = False
                    ' Trigger classes other than 0 to 3 match nothing.
                    Select Case dr.Item("TriggerClass")
                        ' The event ID and source must equal the trigger text as whole strings,
                        ' ignoring case, while the message only has to contain it. With the
                        ' trigger "disk", the message "The disk is full" matches because InStr
                        ' returns 5, but an event ID of "17" does not match a trigger of "7".
                        Case Is = 0
                            '==========
                            'Multi-class trigger looks for strings in the event ID, source and message properties.
                            '==========
                            If StrComp(EventID, dr.Item("TriggerText"), CompareMethod.Text) = 0 Or StrComp(Source, dr.Item("TriggerText"), CompareMethod.Text) = 0 Or InStr(Message, dr.Item("TriggerText"), CompareMethod.Text) <> 0 Then
                                RaiseEventAlert(n.NodeID, 7, "Event Alert on " & n.Node_DisplayName, "An event containing the trigger (" & dr.Item("TriggerText") & ") has occurred on " & n.Node_DisplayName & " (" & n.Node_Host & ").", RecordNumber)
                            End If
                        ' Matches on event ID only, as a whole-string comparison that ignores
                        ' case.
                        Case Is = 1
                            '==========
                            'Event ID Trigger
                            '==========
                            If StrComp(EventID, dr.Item("TriggerText"), CompareMethod.Text) = 0 Then
                                RaiseEventAlert(n.NodeID, 7, "Event Alert on " & n.Node_DisplayName, "An event containing the trigger (" & dr.Item("TriggerText") & ") has occurred on " & n.Node_DisplayName & " (" & n.Node_Host & ").", RecordNumber)
                            End If
                        ' Matches on source only, as a whole-string comparison that ignores case.
                        Case Is = 2
                            '==========
                            'Event Source
                            '==========
                            If StrComp(Source, dr.Item("TriggerText"), CompareMethod.Text) = 0 Then
                                RaiseEventAlert(n.NodeID, 7, "Event Alert on " & n.Node_DisplayName, "An event containing the trigger (" & dr.Item("TriggerText") & ") has occurred on " & n.Node_DisplayName & " (" & n.Node_Host & ").", RecordNumber)
                            End If
                        ' Matches a case-insensitive substring anywhere in the message.
                        Case Is = 3
                            '==========
                            'Event text
                            '==========
                            If InStr(Message, dr.Item("TriggerText"), CompareMethod.Text) <> 0 Then
                                RaiseEventAlert(n.NodeID, 7, "Event Alert on " & n.Node_DisplayName, "An event containing the trigger (" & dr.Item("TriggerText") & ") has occurred on " & n.Node_DisplayName & " (" & n.Node_Host & ").", RecordNumber)
                            End If
                    End Select
                Loop
            End If
            ' Closing the reader also closes the connection, because of CloseConnection.
            c.Dispose()
            dr.Close()
        Catch ex As Exception
            ' Event errors are logged at level 3. The connection is closed here because the normal
            ' path that closes it was skipped.
            SRLog(ex.Message, 3)
            x.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A single statement zeroes all four breach counters on every node, so each consecutive-breach
    ''' count starts again from nothing.
    ''' </summary>
    Public Sub ResetBreaches()
        Dim x As SqlConnection
        If My.Settings.Connect_Auth = True Then
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim c As SqlCommand
        Try
            x.Open()
            c = New SqlCommand("UPDATE Nodes SET Node_Breach1=0,Node_Breach2=0,Node_Breach3=0,Node_Breach4=0", x)
            c.ExecuteNonQuery()
            c.Dispose()
            x.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Queues the message rather than sending it by inserting a row into PostBox, stamped with
    ''' CurrentTime(). Attachments are stored as the list string it was given, and the chosen mail
    ''' server is stored with the row.
    ''' </summary>
    Public Sub submitEmail(ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String, ByVal Attachments As String, ByVal MailServer As String)
        Dim x As SqlConnection
        If My.Settings.Connect_Auth = True Then
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim c As SqlCommand
        Try
            x.Open()
            c = New SqlCommand("INSERT INTO PostBox (Submitted,ToAddress,Subject,Body,AttachmentList,MailServer) VALUES (@Submitted,@ToAddress,@Subject,@Body,@AttachmentList,@MailServer)", x)
            c.Parameters.AddWithValue("@Submitted", If(CurrentTime(), ""))
            ' A Nothing argument is stored as an empty string.
            c.Parameters.AddWithValue("@ToAddress", If(ToAddress, ""))
            c.Parameters.AddWithValue("@Subject", If(Subject, ""))
            c.Parameters.AddWithValue("@Body", If(Body, ""))
            c.Parameters.AddWithValue("@AttachmentList", If(Attachments, ""))
            c.Parameters.AddWithValue("@MailServer", If(MailServer, ""))
            c.ExecuteNonQuery()
            c.Dispose()
            x.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Tries servers of rank 1, 2 and 3 in turn. After a successful send Exit For stops the loop,
    ''' and after a failed send Continue For moves on to the next rank. A rank with no configured
    ''' server ends the attempts.
    ''' </summary>
    Public Sub SendImmediateEmail(ByVal ToAddress As String, ByVal Subject As String, ByVal Body As String, ByVal Attachments As String)
        Dim x As SqlConnection
        If My.Settings.Connect_Auth = True Then
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            x = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim c As SqlCommand
        Dim d As SqlDataReader
        Dim s As SmtpClient
        Dim n As NetworkCredential
        Dim m As MailMessage
        Dim f As String
        ' One SmtpClient is reused for every rank, so each rank overwrites host, port and
        ' credentials.
        s = New SmtpClient
        f = ""
        Dim intRank As Integer = 1
        Dim intAttach As Integer
        For intRank = 1 To 3
            x.Open()
            c = New SqlCommand("SELECT * FROM MailServers WHERE Rank = " & intRank, x)
            d = c.ExecuteReader(CommandBehavior.CloseConnection)
            If d.HasRows = True Then
                ' When several servers share a rank, each row overwrites the previous one, so the
                ' last row read is the one used.
                Do While d.Read = True
                    s.Host = d.Item("ServerAddress")
                    s.Port = d.Item("ServerPort")
                    f = d.Item("FromAddress")
                    ' The same SmtpClient serves every rank, so credentials are cleared when a
                    ' rank needs none.
                    If d.Item("RequireAuthentication") = 1 Then
                        n = New NetworkCredential(CStr(d.Item("Username")), CStr(d.Item("Password")))
                        s.Credentials = n
                    Else
                        s.Credentials = Nothing
                    End If
                Loop
            Else
                ' Only a missing primary server is logged. When rank 2 or 3 is missing after a
                ' failure, the loop ends with no further log entry.
                If intRank = 1 Then
                    SRLog("Email failed as no primary mail server is configured.", 0)
                End If
                d.Close()
                Exit For
            End If
            d.Close()
            c.Dispose()
            ' A fresh message is built for each rank, because the Finally block disposes the
            ' previous one.
            m = New MailMessage(f, ToAddress, Subject, Body)
            If Attachments <> "" Then
                ' Attachments is a pipe-separated list of file paths: "a.pdf|b.txt" gives two
                ' attachments, and a single path with no pipe gives one. InStr returns a position,
                ' so any nonzero value counts as true.
                If InStr(Attachments, "|") Then
                    Dim varAttachments() As String
                    Dim a As Attachment
                    'Split them
                    varAttachments = Split(Attachments, "|")
                    intAttach = 0
                    For intAttach = 0 To UBound(varAttachments)
                        a = New Attachment(varAttachments(intAttach))
                        m.Attachments.Add(a)
                    Next
                Else
                    Dim a As Attachment
                    a = New Attachment(Attachments)
                    m.Attachments.Add(a)
                End If
            End If
            ' The body is always sent as HTML.
            m.IsBodyHtml = True
            Try
                s.Send(m)
                SRLog("Email sent to " & ToAddress & " via " & s.Host & " with subject: " & Subject, 0)
            Catch ey As Exception
                SRLog("Email failed to " & ToAddress & " via " & s.Host & " with subject: " & Subject & " (" & ey.Message & ")", 0)
                ' Continue For skips the Exit For below so the next rank is tried. The Finally
                ' block still disposes the message first.
                Continue For
            Finally
                m.Dispose()
            End Try
            Exit For
        Next
    End Sub

    ''' <summary>
    ''' Scrolls the results list on frmAddNodes to its last item, then calls DoEvents so the form
    ''' can repaint while the calling work continues.
    ''' </summary>
    Public Sub ScrollDisc()
        frmAddNodes.lstResults.MakeItemVisible(frmAddNodes.lstResults.ItemCount - 1)
        My.Application.DoEvents()
    End Sub

End Module
