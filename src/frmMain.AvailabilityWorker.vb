' Menu handlers on the main form show the log table in a grid, delete every log row after the user
' confirms, and open the contact, alert-profile and threshold-set dialogs. The background worker
' reads the monitored nodes twice: once to count them and once to ping each node. For each node it
' writes one PerfAvailability row and then passes the same result to TestAvailabilityResult. Each
' database access builds its own connection from the settings. Progress reports with percentage 0
' set the bar's maximum, and reports with percentage 1 carry the running count of processed nodes.
Imports System.Net.NetworkInformation
Imports System.Data.SqlClient
Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Menu Handling "

    ''' <summary>
    ''' Fills the log viewer's grid with every log entry, joined to its category description, newest
    ''' first, and then shows the viewer modally.
    ''' </summary>
    Private Sub cmdViewLogs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdViewLogs.ItemClick
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim SRData As SqlDataAdapter
            Dim SRConnection As SqlConnection
            ' When Connect_Auth is true the connection uses a SQL login from the settings,
            ' otherwise integrated security. Both forms attach Data\srdb2.mdf under the
            ' application folder as a user instance, and every handler below repeats this choice.
            If My.Settings.Connect_Auth = True Then
                SRConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                SRConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            ' Style 121 converts each time to fixed-width text with milliseconds, so sorting by
            ' the converted Occurred column still gives chronological order.
            SRData = New SqlDataAdapter("SELECT CONVERT(varchar,SRLog.Occurred,121) AS Occurred,LU_LogClass.Description AS Category,SRLog.Message FROM SRLog INNER JOIN LU_LogClass ON SRLog.LogClass = LU_LogClass.LogClass ORDER BY Occurred DESC", SRConnection)
            Dim SRDataSet As New DataSet()
            ' Fill opens the closed connection itself and closes it again when it finishes.
            SRData.Fill(SRDataSet)
            frmViewLog.gcLogs.DataSource = SRDataSet.Tables(0)
            ' ShowDialog blocks until the viewer closes, so the cursor is reset only after that.
            frmViewLog.ShowDialog()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' The cursor is restored on the error path too, before the message is shown.
            Me.Cursor = Cursors.Default
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdPurgeLogs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdPurgeLogs.ItemClick
        Dim PurgeResponse As Integer = 0
        ' Any answer other than Yes leaves the log untouched.
        PurgeResponse = MsgBox("Are you sure you wish to purge ALL log entries?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Confirm")
        If PurgeResponse = vbYes Then
            Dim SRConnection As SqlConnection
            If My.Settings.Connect_Auth = True Then
                SRConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                SRConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            Dim SRCommand As SqlCommand = Nothing
            Dim RecordCount As Long
            Try
                RecordCount = 0
                SRConnection.Open()
                SRCommand = New SqlCommand("DELETE FROM SRLog", SRConnection)
                ' ExecuteNonQuery returns the number of rows removed, so a table of 250 rows gives
                ' the message "250 record(s) deleted".
                RecordCount = SRCommand.ExecuteNonQuery
                SRCommand.Dispose()
                SRConnection.Close()
                SRInfo(RecordCount & " record(s) deleted")
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                ' Finally runs after success as well as failure, so the command is released and
                ' the connection closed even when the delete throws.
                If SRCommand IsNot Nothing Then SRCommand.Dispose()
                SRConnection.Close()
            End Try
        End If
    End Sub

    Private Sub cmdManageContacts_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdManageContacts.ItemClick
        frmManageContacts.ShowDialog()
    End Sub

    Private Sub cmdManageAlertProfiles_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdManageAlertProfiles.ItemClick
        frmAlertProfiles.ShowDialog()
    End Sub

    Private Sub cmdManageThresholdSets_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdManageThresholdSets.ItemClick
        frmThresholdSets.ShowDialog()
    End Sub

#End Region

#Region " Background Ping "

    ''' <summary>
    ''' Runs on the worker thread, so it only talks to the form through ReportProgress.
    ''' </summary>
    Private Sub bwAvailability_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwAvailability.DoWork
        Dim worker As ComponentModel.BackgroundWorker = CType(sender, ComponentModel.BackgroundWorker)
        Dim SRPing As New Ping
        Dim PingSuccess As Integer = 0
        Dim PingResult As PingReply
        Dim CurrentRoundTripTime As Integer = 0
        Dim SRConnection As SqlConnection = Nothing
        Try
            If My.Settings.Connect_Auth = True Then
                SRConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                SRConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            SRConnection.Open()
            ' The same command is executed twice: first to count the rows for the progress bar,
            ' then to walk them.
            Dim SRCommand As SqlCommand = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 ORDER BY Node_DisplayName", SRConnection)
            Dim SRReader As SqlDataReader = SRCommand.ExecuteReader
            Dim RecordCount As Long = 0
            If SRReader.HasRows Then
                Do While SRReader.Read
                    RecordCount += 1
                Loop
            Else
                SRReader.Close()
                ' With no monitored nodes the method leaves before any progress report, but
                ' Finally still closes the connection and disposes the Ping.
                Exit Sub
            End If
            SRReader.Close()
            'Load progbar
            worker.ReportProgress(0, RecordCount)
            Dim RecordProcessed As Long = 0
            ' CloseConnection makes closing this reader also close SRConnection. While this reader
            ' is open on that connection, the insert below opens its own second connection.
            Dim SRReader2 As SqlDataReader = SRCommand.ExecuteReader(CommandBehavior.CloseConnection)
            If SRReader2.HasRows Then
                Do While SRReader2.Read
                    PingSuccess = 0
                    CurrentRoundTripTime = 0
                    Dim SRNode As New clsNode
                    ' The node's host and id are loaded by the NodeId column of the current row.
                    SRNode.GetRecordByID(SRReader2("NodeId"))
                    Try
                        'Send a ping to NODENAME
                        PingResult = SRPing.Send(SRNode.Node_Host, My.Settings.Ping_PingTimeout)
                        If PingResult.Status.ToString = "Success" Then
                            PingSuccess = 1
                            CurrentRoundTripTime = PingResult.RoundtripTime
                        Else
                            PingSuccess = 0
                        End If
                    Catch wex As Exception
                        SRLog(wex.Message, LogClass.Exception)
                        PingSuccess = 0
                    End Try

                    'Handle Second Knock
                    If PingSuccess = 0 And My.Settings.Ping_SecondKnockEnabled = True Then
                        Try
                            'Send a ping to NODENAME
                            PingResult = SRPing.Send(SRNode.Node_Host, My.Settings.Ping_SecondKnockTimeout)
                            If PingResult.Status.ToString = "Success" Then
                                PingSuccess = 1
                                CurrentRoundTripTime = PingResult.RoundtripTime
                            Else
                                PingSuccess = 0
                            End If
                        Catch wex As Exception
                            SRLog(wex.Message, LogClass.Exception)
                            PingSuccess = 0
                        End Try
                    End If
                    'Bump roundtrip by 1 if it is 0 but ping passed
                    If CurrentRoundTripTime = 0 And PingSuccess = 1 Then
                        CurrentRoundTripTime = 1
                    End If
                    'Record result in database
                    Dim SRConnection2 As SqlConnection
                    If My.Settings.Connect_Auth = True Then
                        SRConnection2 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                    Else
                        SRConnection2 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                    End If
                    ' There is no Catch here, so a failed insert jumps to the outer handler, which
                    ' logs it and ends the whole run; the remaining nodes are not pinged.
                    Try
                        SRConnection2.Open()
                        Dim SRPerfInsertCommand As New SqlCommand("INSERT INTO PerfAvailability (NodeID,Reading,Result,RoundTripTime) VALUES (@NodeID,@Reading,@Result,@RoundTripTime)", SRConnection2)
                        SRPerfInsertCommand.Parameters.AddWithValue("@NodeID", SRNode.NodeID)
                        ' The reading time comes from CurrentTime(), not from the moment the ping
                        ' returned.
                        SRPerfInsertCommand.Parameters.AddWithValue("@Reading", CurrentTime())
                        SRPerfInsertCommand.Parameters.AddWithValue("@Result", PingSuccess)
                        SRPerfInsertCommand.Parameters.AddWithValue("@RoundTripTime", CurrentRoundTripTime)
                        SRPerfInsertCommand.ExecuteNonQuery()
                    Finally
                        SRConnection2.Close()
                    End Try
                    ' Called only after the row has been stored, with the same success flag and
                    ' round-trip time.
                    TestAvailabilityResult(SRNode.NodeID, PingSuccess, CurrentRoundTripTime)

                    'Update progbar
                    RecordProcessed += 1
                    ' Percentage 1 marks UserState as the processed count. With 12 nodes the label
                    ' steps from 1 to 12.
                    worker.ReportProgress(1, RecordProcessed)
                Loop
            End If
            ' Sends percentage 0 again, so the maximum becomes 100 and the label returns to 0 once
            ' the pass ends.
            worker.ReportProgress(0, 100)
            SRCommand.Dispose()
            ' Closing this reader also closes SRConnection through CloseConnection.
            SRReader2.Close()
        Catch ex As Exception
            ' Any failure, including one from the insert, ends the pass and is only logged.
            SRLog(ex.Message, LogClass.Exception)
        Finally
            ' This covers the early exit and exceptions thrown before the second reader closed the
            ' connection.
            If SRConnection IsNot Nothing Then SRConnection.Close()
            SRPing.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. Percentage 0 resets the range from the node count, and any other
    ''' value shows the processed count.
    ''' </summary>
    Private Sub bwAvailability_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bwAvailability.ProgressChanged
        Try
            If e.ProgressPercentage = 0 Then
                ' UserState is an Object, so this assignment relies on implicit conversion of the
                ' boxed count.
                progAvailability.Maximum = e.UserState
                progAvailability.Minimum = 0
                labProgAvailability.EditValue = 0
            Else
                labProgAvailability.EditValue = e.UserState
            End If
        Catch ex As Exception
            ' A failed UI update is logged rather than thrown back into the worker.
            SRLog(ex.Message, LogClass.Exception)
        End Try
    End Sub

#End Region

End Class
