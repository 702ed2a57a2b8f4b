' Sends queued email from the PostBox table and handles main-form commands that change the active
' group or node and switch monitoring on or off. The background worker takes one PostBox row per
' run, then walks mail server ranks 1 to 3, letting the row's MailServer value decide which ranks
' may be used, and loads host, port, sender and login for each allowed rank from MailServers. The
' row is deleted once it is sent, once its message cannot be built, once an allowed rank has no
' server, or once rank 3 fails; otherwise it stays queued for a later run. The command handlers
' act on ActiveGroup and ActiveNode, which the navigation handlers set, and write to Nodes and
' Alerts directly.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports System.THREADING
Imports System.ComponentModel
Imports System.Net
Imports System.Net.Mail

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles at most one queued message per run, so the worker has to be started again to drain
    ''' the rest of the PostBox table.
    ''' </summary>
    Private Sub bwPostbox_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwPostbox.DoWork

        ' These defaults stay in place if the PostBox read fails. An empty MailServer value
        ' matches no rank rule, so nothing is sent on that run.
        Dim PostboxMailTo As String = ""
        Dim PostboxMailBody As String = ""
        Dim PostboxMailSubject As String = ""
        Dim PostboxAttachmentList As String = ""
        Dim PostboxMailServer As String = ""
        Dim PostboxID As Long = 0
        Dim PostboxDateTime As DateTime = Now

        Dim SQLObject As SqlConnection
        ' Connect_Auth picks SQL login from settings over Windows integrated security. The same
        ' choice is rebuilt wherever a fresh connection is needed below.
        If My.Settings.Connect_Auth = True Then
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLObject.Open()
            Dim SQLCommand As New SqlCommand("SELECT TOP 1 * FROM PostBox", SQLObject)
            ' CloseConnection makes each reader's Close also close SQLObject. That is what lets
            ' the rank loop call Open on the same object again.
            Dim SRRecordset As SqlDataReader = SQLCommand.ExecuteReader(CommandBehavior.CloseConnection)
            ' An empty outbox ends the run here, before any mail server is touched.
            If SRRecordset.HasRows = True Then
                ' TOP 1 with no ORDER BY gives at most one row, and the server picks which one.
                Do While SRRecordset.Read() = True
                    PostboxID = SRRecordset("EmailID")
                    PostboxDateTime = SRRecordset("Submitted")
                    PostboxMailTo = SRRecordset("ToAddress")
                    PostboxMailSubject = SRRecordset("Subject")
                    PostboxMailBody = SRRecordset("Body")
                    PostboxAttachmentList = SRRecordset("AttachmentList")
                    PostboxMailServer = SRRecordset("MailServer")
                Loop
            Else
                SRRecordset.Close()
                Return
            End If
            SQLCommand.Dispose()
            SRRecordset.Close()
        Catch ex As Exception
            ' After an error the method does not return. It falls through to the rank loop with
            ' the default values.
            SQLObject.Close()
            SRError(ex.Message)
        End Try

        'Mail server
        Dim ClientObject As New SmtpClient
        Dim MailFrom As String = ""
        Dim MailServerCounter As Integer = 1

        ' The counter is used directly as the MailServers Rank: 1 primary, 2 secondary, 3
        ' tertiary.
        For MailServerCounter = 1 To 3

            Dim MailAllowed As Boolean = False
            ' For example, "Not Primary" allows ranks 2 and 3, and "Any" allows all three. A value
            ' not listed here allows no rank, so the row is neither sent nor deleted.
            Select Case PostboxMailServer
                Case "Any"
                    MailAllowed = True
                Case "Primary"
                    If MailServerCounter = 1 Then
                        MailAllowed = True
                    End If
                Case "Secondary"
                    If MailServerCounter = 2 Then
                        MailAllowed = True
                    End If
                Case "Tertiary"
                    If MailServerCounter = 3 Then
                        MailAllowed = True
                    End If
                Case "Not Primary"
                    If MailServerCounter <> 1 Then
                        MailAllowed = True
                    End If
                Case "Not Secondary"
                    If MailServerCounter <> 2 Then
                        MailAllowed = True
                    End If
                Case "Not Tertiary"
                    If MailServerCounter <> 3 Then
                        MailAllowed = True
                    End If
            End Select

            If MailAllowed = True Then

                Try
                    SQLObject.Open()
                Catch ex As Exception
                    ' If the database cannot be opened, the loop stops and the row stays queued.
                    Exit For
                End Try

                ' Only the rank number is put into this query text. It is always an integer from 1
                ' to 3.
                Dim SQLCommand As New SqlClient.SqlCommand("SELECT * FROM MailServers WHERE Rank = " & MailServerCounter, SQLObject)
                Dim SRRecordset As SqlDataReader = SQLCommand.ExecuteReader(CommandBehavior.CloseConnection)
                If SRRecordset.HasRows = True Then
                    ' If several rows share a rank, the values from the last row read are the ones
                    ' used.
                    Do While SRRecordset.Read() = True
                        ClientObject.Host = SRRecordset("ServerAddress")
                        ClientObject.Port = SRRecordset("ServerPort")
                        MailFrom = SRRecordset("FromAddress")
                        ' Credentials are set only when RequireAuthentication is 1, and cleared
                        ' otherwise, so an earlier rank's login is not sent to this server.
                        If SRRecordset("RequireAuthentication") = 1 Then
                            Dim MailCreds As NetworkCredential
                            MailCreds = New NetworkCredential(CStr(SRRecordset("Username")), CStr(SRRecordset("Password")))
                            ClientObject.Credentials = MailCreds
                        Else
                            ClientObject.Credentials = Nothing
                        End If
                    Loop
                Else
                    ' Any allowed rank that has no server row deletes the message and stops the
                    ' loop, so later ranks are not tried. Only a missing rank 1 is logged.
                    If MailServerCounter = 1 Then
                        SRLog("Email failed as no primary mail server is configured.", LogType.ProgramMessage)
                    End If
                    SRRecordset.Close()
                    ' A fresh connection object is used here for the delete.
                    If My.Settings.Connect_Auth = True Then
                        SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If

                    Try
                        SQLObject.Open()
                        SQLCommand = New SqlCommand("DELETE FROM PostBox WHERE EmailID = " & PostboxID, SQLObject)
                        SQLCommand.ExecuteNonQuery()
                        SQLCommand.Dispose()
                        SQLObject.Close()
                        SQLCommand.Dispose()
                    Catch ex As Exception
                        SRLog(ex.Message, LogType.ProgramMessage)
                    End Try

                    Exit For
                End If

                ' Closing the reader also closes the connection through CloseConnection, which the
                ' delete in the catch below relies on when it reopens SQLObject.
                SRRecordset.Close()
                SQLCommand.Dispose()

                ' The To value goes straight into MailMessage, so it must be a valid address
                ' string or the constructor throws and the row is removed from the outbox.
                Dim MailObject As MailMessage = Nothing
                Try
                    ' The constructor throws on an empty or malformed sender or recipient address.
                    MailObject = New MailMessage(MailFrom, PostboxMailTo, PostboxMailSubject, PostboxMailBody)
                Catch ex As Exception
                    SRLog("Email failed to " & PostboxMailTo & " with subject: " & PostboxMailSubject & " (" & ex.Message & ")", LogType.ProgramMessage)
                    Try
                        SQLObject.Open()
                        SQLCommand = New SqlCommand("DELETE FROM PostBox WHERE EmailID = @EmailID", SQLObject)
                        SQLCommand.Parameters.AddWithValue("@EmailID", PostboxID)
                        SQLCommand.ExecuteNonQuery()
                        SQLCommand.Dispose()
                        SQLObject.Close()
                    Catch exN As Exception
                        SRLog(exN.Message, LogType.ProgramMessage)
                    End Try
                    Exit For
                End Try

                Try
                    ' Entries are file paths separated by "|". For example, "a.pdf|b.txt" gives
                    ' two attachments. If any file cannot be loaded, the empty catch keeps the
                    ' ones already added and the mail still goes out.
                    If PostboxAttachmentList <> "" Then
                        If InStr(PostboxAttachmentList, "|") <> 0 Then
                            Dim Arr0 As Array = Split(PostboxAttachmentList, "|")
                            Dim Attach1 As Attachment
                            Dim Counter As Integer = 0
                            For Counter = 0 To UBound(Arr0)
                                Attach1 = New Attachment(Arr0(Counter))
                                MailObject.Attachments.Add(Attach1)
                            Next
                        Else
                            Dim Attach1 As Attachment
                            Attach1 = New Attachment(PostboxAttachmentList)
                            MailObject.Attachments.Add(Attach1)
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' The stored body is always sent as HTML.
                MailObject.IsBodyHtml = True

                Try
                    ' On success, the row is deleted through a new connection object, and the Exit
                    ' For below ends the loop.
                    ClientObject.Send(MailObject)
                    SRLog("Email sent to " & PostboxMailTo & " via " & ClientObject.Host & " with subject: " & PostboxMailSubject, LogType.ProgramMessage)
                    If My.Settings.Connect_Auth = True Then
                        SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If

                    Try
                        SQLObject.Open()

                        SQLCommand = New SqlCommand("DELETE FROM PostBox WHERE EmailID = " & PostboxID, SQLObject)
                        SQLCommand.ExecuteNonQuery()
                        SQLCommand.Dispose()
                        SQLObject.Close()
                        SQLCommand.Dispose()
                    Catch ex As Exception
                        SRLog(ex.Message, LogType.ProgramMessage)
                    End Try
                Catch ex As Exception
                    SRLog("Email failed to " & PostboxMailTo & " via " & ClientObject.Host & " with subject: " & PostboxMailSubject & " (" & ex.Message & ")", LogType.ProgramMessage)
                    ' Only a failure at rank 3 deletes the row. A failure at rank 1 or 2 moves on
                    ' to the next rank. If no later rank is allowed, for example with "Primary",
                    ' the row stays queued.
                    If MailServerCounter = 3 Then
                        If My.Settings.Connect_Auth = True Then
                            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                        Else
                            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                        End If

                        Try
                            SQLObject.Open()

                            SQLCommand = New SqlCommand("DELETE FROM PostBox WHERE EmailID = " & PostboxID, SQLObject)
                            SQLCommand.ExecuteNonQuery()
                            SQLCommand.Dispose()
                            SQLObject.Close()
                            SQLCommand.Dispose()
                        Catch exN As Exception
                            SRLog(exN.Message, LogType.ProgramMessage)
                        End Try
                    End If
                    ' Finally still runs before the next iteration, so each rank gets a new
                    ' MailMessage and the failed one is disposed.
                    Continue For
                Finally
                    ' MailObject cannot be Nothing here, because a failed constructor leaves
                    ' through Exit For before this Try is entered.
                    MailObject.Dispose()
                End Try
                ' Reached only after a successful send, so no further ranks are tried.
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Needs a selected group. It loads the group record by its caption and hands the output to the
    ''' group object's ToHTML.
    ''' </summary>
    Private Sub cmdGroupHTML_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupHTML.ItemClick

        If ActiveGroup = "" Then
            SRError("There is no active group.")
            Exit Sub
        End If

        Dim TheGroup As New clsGroup

        TheGroup.GetRecordByName(ActiveGroup)
        TheGroup.ToHTML()
    End Sub

    ''' <summary>
    ''' Changing the nav bar group clears the node selection, so node commands report that no node
    ''' is active until a link is clicked.
    ''' </summary>
    Private Sub navMain_ActiveGroupChanged(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarGroupEventArgs) Handles navMain.ActiveGroupChanged
        SetActiveGroup(navMain.ActiveGroup.Caption)
        SetActiveNode("")
    End Sub

    ''' <summary>
    ''' A link click sets both selections: the group from the link's parent group caption and the
    ''' node from the link caption.
    ''' </summary>
    Private Sub navMain_LinkClicked(ByVal sender As Object, ByVal e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles navMain.LinkClicked
        SetActiveGroup(e.Link.Group.Caption)
        SetActiveNode(e.Link.Caption)
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then sets Node_Monitored to 1 for the single node matched by its
    ''' name.
    ''' </summary>
    Private Sub cmdNodeStartMonitoring_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeStartMonitoring.ItemClick

        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        End If

        Dim ConfirmMsg As Integer = 0
        ConfirmMsg = MsgBox("Start monitoring '" & ActiveNode & "'?", vbQuestion + vbYesNo, "Confirm")
        If ConfirmMsg = vbNo Then
            Exit Sub
        End If

        Dim TheNode As New clsNode
        ' The node is looked up by display name to get the NodeID that the update needs.
        TheNode.GetRecordByName(ActiveNode)

        Dim SQLObject As System.Data.SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLObject.Open()
            Dim SQLCommand As New SqlCommand("UPDATE Nodes SET Node_Monitored=1 WHERE NodeID = " & TheNode.NodeID, SQLObject)
            SQLCommand.ExecuteNonQuery()
            SQLCommand.Dispose()
            SQLObject.Close()
            SRInfo("Monitoring started on " & ActiveNode)
            ' SetActiveNode is called again with the same name only after the update has
            ' succeeded.
            SetActiveNode(ActiveNode)
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the node's Node_Monitored flag and then marks its open alerts as cleared. These run
    ''' as two separate steps.
    ''' </summary>
    Private Sub cmdNodeStopMonitoring_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeStopMonitoring.ItemClick
        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        End If

        Dim ConfirmMsg As Integer = 0
        ConfirmMsg = MsgBox("Stop monitoring '" & ActiveNode & "'?", vbQuestion + vbYesNo, "Confirm")
        If ConfirmMsg = vbNo Then
            Exit Sub
        End If

        Dim TheNode As New clsNode
        TheNode.GetRecordByName(ActiveNode)

        Dim SQLObject As System.Data.SqlClient.SqlConnection

        If My.Settings.Connect_Auth = True Then
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLObject.Open()
            Dim SQLCommand As New SqlCommand("UPDATE Nodes SET Node_Monitored=0 WHERE NodeID = " & TheNode.NodeID, SQLObject)
            SQLCommand.ExecuteNonQuery()
            SQLCommand.Dispose()
            SQLObject.Close()
            SRInfo("Monitoring stopped on " & ActiveNode)
            SetActiveNode(ActiveNode)
        Catch ex As Exception
            SRError(ex.Message)
        End Try

        ' This step runs even if the flag update above failed. It reopens SQLObject, which the
        ' first step closed.
        Try
            SQLObject.Open()
            ' Only alerts with Cleared = 0 for this node are changed. They are stamped with
            ' CurrentTime() and a fixed note.
            Dim SQLCommand As New SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = '" & CurrentTime() & "', ClearedData = 'Cleared by monitoring stopped on node.' WHERE Cleared = 0 AND NodeID = " & TheNode.NodeID, SQLObject)
            SQLCommand.ExecuteNonQuery()
            SQLCommand.Dispose()
            SQLObject.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Sets Node_Monitored to 1 for every node whose GroupID matches the active group, in a single
    ''' update.
    ''' </summary>
    Private Sub cmdGroupStartMonitoring_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdGroupStartMonitoring.ItemClick
        If ActiveGroup = "" Then
            SRError("There is no active group.")
            Exit Sub
        End If

        Dim ConfirmMsg As Integer = 0
        ConfirmMsg = MsgBox("Start monitoring '" & ActiveGroup & "'?", vbQuestion + vbYesNo, "Confirm")
        If ConfirmMsg = vbNo Then
            Exit Sub
        End If

        Dim TheGroup As New clsGroup
        TheGroup.GetRecordByName(ActiveGroup)

        Dim SQLObject As System.Data.SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLObject = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            SQLObject.Open()
            Dim SQLCommand As New SqlCommand("UPDATE Nodes SET Node_Monitored=1 WHERE GroupID = " & TheGroup.GroupID, SQLObject)
            SQLCommand.ExecuteNonQuery()
            SQLCommand.Dispose()
            SQLObject.Close()
            SRInfo("Monitoring started on " & ActiveGroup)
            ' The group is set again and the node selection is cleared, in the same way a group
            ' change does.
            SetActiveGroup(ActiveGroup)
            SetActiveNode("")
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

End Class
