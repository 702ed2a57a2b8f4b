Imports DevExpress
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars
Imports System.Data.SqlClient

Imports System.Runtime.InteropServices
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Mirrors Windows event logs from monitored hosts into the HostEvents table, running on a
    ''' BackgroundWorker thread. Nodes rows with Node_Monitored = 1 and Node_Class below 2 are read
    ''' twice, once to count and once to walk, and each row is loaded as a clsNode by NodeId. Each
    ''' host may be pinged first and is then reached over late-bound WMI. Every enabled log is
    ''' either reloaded over a day window or read above the node's stored checkpoint, which
    ''' WriteAppID, WriteSysID or WriteSecID persists after that log's loop. Each reachable host
    ''' then triggers alert expiry and HostEvents pruning, and progress goes out through tagged
    ''' ReportProgress calls.
    ''' </summary>
    Private Sub bwEvents_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwEvents.DoWork

        ' The sender is the worker whose DoWork this is. ReportProgress on it raises
        ' ProgressChanged for the form, and it throws InvalidOperationException if the worker's
        ' WorkerReportsProgress is False.
        Dim logWorker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' One Ping instance serves every host and both attempts. Send is synchronous, so a host
        ' that does not answer holds the loop for up to Ping_PingTimeout plus
        ' Ping_SecondKnockTimeout milliseconds before the next host starts.
        Dim pingSender As New System.Net.NetworkInformation.Ping
        ' pingRun is a 0 or 1 flag for the current host. pingTime holds the round trip, in
        ' milliseconds, of the latest successful ping and is not reset between hosts.
        Dim pingRun As Integer = 0
        Dim pingTime As Integer = 0

        Try

            ' This connection serves only the node query. Every write below opens its own
            ' short-lived connection, so the reader left open on sqlCon never shares a connection
            ' with an insert or delete.
            Dim sqlCon As SqlConnection

            ' Connect_Auth True selects a SQL login built from Connect_Username and
            ' Connect_Password, and False selects Windows integrated security. Both variants
            ' attach Data\srdb2.mdf beneath the application folder as a user instance on
            ' Connect_Server\Connect_Instance.
            If My.Settings.Connect_Auth = True Then
                ' This connection string is repeated for every connection in this method. A change
                ' to the server, instance, database file or authentication must be made in every
                ' copy.
                sqlCon = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
            Else
                sqlCon = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            ' Opened once for both passes. The counting reader must be closed before the second
            ' ExecuteReader, because a connection without multiple active result sets allows only
            ' one open reader at a time.
            sqlCon.Open()

            ' The same command runs twice: once to count hosts for progress, and once to walk
            ' them. Both passes use the same DESC order by display name.
            Dim CMD As New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 ORDER BY Node_DisplayName DESC", sqlCon)
            ' HostReader only counts rows. iReader drives the per-host loop and owns the
            ' connection once it is opened.
            Dim HostReader As SqlDataReader
            Dim iReader As SqlDataReader

            ' get nodes

            HostReader = CMD.ExecuteReader
            ' hostCount is a Long, so the value boxed into the first ReportProgress is a Long,
            ' unlike the Integer 100 sent at the end.
            Dim hostCount As Long = 0
            ' With no monitored hosts the run ends here and no progress is reported at all.
            If HostReader.HasRows Then
                ' Rows are read but no column is used, because only the count matters. With 3
                ' matching nodes, hostCount ends at 3.
                While HostReader.Read()
                    hostCount += 1
                End While
            Else
                ' Both are closed by hand on this early exit, because the second reader that would
                ' close the connection is never opened.
                HostReader.Close()
                sqlCon.Close()
                Exit Sub
            End If
            ' Closing here frees the connection for the second pass on the same command.
            HostReader.Close()

            ' The percentage argument is used as a tag, not a percentage. 0 carries the host
            ' total, 1 carries the count of hosts handled so far, and 0 again with 100 marks the
            ' end.
            logWorker.ReportProgress(0, hostCount)

            ' Counts hosts handled in the second pass. It starts from 0, so the report after the
            ' first host carries 1.
            Dim hostIndex As Long = 0

            ' CloseConnection ties sqlCon to this reader, so closing iReader also closes the
            ' connection.
            iReader = CMD.ExecuteReader(CommandBehavior.CloseConnection)
            ' HasRows is checked again because the table can change between the two passes. If it
            ' is now empty, the loop is skipped but the final ReportProgress(0, 100) still runs.
            If iReader.HasRows Then
                ' Each iteration handles one host completely (ping, WMI and all logs) before the
                ' next row is read, so the reader stays open for the whole run.
                While iReader.Read()

                    ' This is reset for every host so that one host's successful ping cannot mark
                    ' the next host as up.
                    pingRun = 0

                    ' A fresh clsNode for each row keeps one host's checkpoints and credentials
                    ' from carrying over into the next.
                    Dim n As New clsNode

                    ' Only NodeId is taken from the reader. The host name, credentials,
                    ' OS_CurrentTimezone and the LastAppID, LastSysID and LastSecID checkpoints
                    ' all come from the record that GetRecordByID loads.
                    n.GetRecordByID(iReader("NodeId"))

                    'Reachability First
                    Dim nUp As Boolean = False

                    ' With dependency checking off, every host is treated as up and goes straight
                    ' to WMI.
                    If My.Settings.Monitoring_Dependency = True Then

                        ' First attempt, bounded by Ping_PingTimeout.
                        Try
                            ' The timeout is in milliseconds. A name that cannot be resolved
                            ' throws and is logged at level 1, and the host counts as not
                            ' answering.
                            Dim up As System.Net.NetworkInformation.PingReply = pingSender.Send(n.Node_Host, My.Settings.Ping_PingTimeout)
                            ' Status is compared by its enum name, so every status other than
                            ' Success, such as TimedOut, counts as no answer.
                            If up.Status.ToString = "Success" Then
                                pingRun = 1
                                ' RoundtripTime is a Long in milliseconds and is narrowed to
                                ' Integer here.
                                pingTime = up.RoundtripTime
                            Else
                                pingRun = 0
                            End If
                        Catch ex As Exception
                            ' In this method SRLog level 1 is used for ping failures, 2 for the
                            ' WMI locator, and 3 for log-pass and whole-run failures.
                            SRLog(ex.Message, 1)
                            pingRun = 0
                        End Try
                        ' The second attempt is made only after the first one failed, and it uses
                        ' its own timeout.
                        If pingRun = 0 And My.Settings.Ping_SecondKnockEnabled = True Then
                            Try

                                ' Second attempt. If it also fails or throws, pingRun stays 0 and
                                ' nUp stays False.
                                Dim up As System.Net.NetworkInformation.PingReply = pingSender.Send(n.Node_Host, My.Settings.Ping_SecondKnockTimeout)
                                If up.Status.ToString = "Success" Then
                                    pingRun = 1
                                    pingTime = up.RoundtripTime
                                Else
                                    pingRun = 0
                                End If
                            Catch ex As Exception
                                SRLog(ex.Message, 1)
                                pingRun = 0
                            End Try

                        End If

                        ' Example: the first attempt times out and the second succeeds, so pingRun
                        ' is 1 and the host goes on to WMI.
                        If pingRun = 1 Then
                            nUp = True
                        End If
                    Else
                        nUp = True
                    End If

                    ' A host that did not answer skips WMI and all log work, but it still advances
                    ' hostIndex below.
                    If nUp = True Then

                        ' CheckReachable is set True only after ConnectServer returns without
                        ' throwing.
                        Dim CheckReachable As Boolean = False

                        ' Declared As Object, so ConnectServer, ExecQuery and the event properties
                        ' are bound at run time through COM. A misspelled member fails only when
                        ' that line executes.
                        Dim objWMIService As Object

                        Try
                            ' If the locator cannot be created, objWMIService stays Nothing.
                            ' ConnectServer then throws below, and the host is skipped as
                            ' unreachable.
                            objWMIService = CreateObject("WbemScripting.SWbemLocator")
                        Catch ex As Exception
                            ' Logged at level 2, and execution continues into ConnectServer with
                            ' no locator.
                            SRLog(ex.Message, 2)
                        End Try

                        ' Holds the connection to root\cimv2 on the host. Every ExecQuery for the
                        ' three logs goes through it.
                        Dim objWMIServiceC As Object

                        Try

                            ' The host name is compared case-insensitively. A local WMI connection
                            ' is made without credentials, because WMI refuses user credentials
                            ' for local connections. Remote hosts get the node's username,
                            ' password and NTLM domain authority.
                            If StrComp(n.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                                ' connect to local
                                objWMIServiceC = objWMIService.ConnectServer(n.Node_Host, "root\cimv2")
                            Else
                                ' connect to remote
                                objWMIServiceC = objWMIService.ConnectServer(n.Node_Host, "root\cimv2", n.Node_Username, n.Node_Password, , "ntlmdomain:" + n.Node_Domain)
                            End If


                            CheckReachable = True
                        Catch ex As Exception
                            ' A failed connection is not logged. The host is skipped for this run,
                            ' and its stored checkpoints stay unchanged.
                            CheckReachable = False
                        End Try

                        If CheckReachable = True Then

                            ' One Try covers all three logs and the cleanup. A failure in the
                            ' Application pass therefore also skips System, Security, alert expiry
                            ' and pruning for this host. Checkpoints already written by earlier
                            ' logs stay written.
                            Try
                                Dim OS_TZ As Integer = 0

                                ' Only the text before the first ", " is used, converted to
                                ' Integer, as the offset suffix of the WMI datetime bounds. With
                                ' OS_TZ = 60 the bounds end in "+060", and with -300 in "-300". A
                                ' value that does not start with an integer throws here, and the
                                ' node's whole log pass is skipped and logged at level 3.
                                Dim TZ As Array = Split(n.OS_CurrentTimezone, ", ")
                                ' TZ is declared as Array, so TZ(0) is read late-bound and
                                ' converted to Integer by VB's string rules. An input of "60, x"
                                ' yields 60.
                                OS_TZ = TZ(0)
                                ' ToString("000") pads to at least three digits. An offset of 0
                                ' gives "+000" and 5 gives "+005", while 1000 gives four digits.
                                Dim TZ_Suffix As String = If(OS_TZ < 0, "-", "+") + Math.Abs(OS_TZ).ToString("000")

                                ' Each log is gated by its own setting. Within a host's pass, the
                                ' three are handled in the fixed order Application, System,
                                ' Security.
                                If My.Settings.EventLogApplication = True Then
                                    ' A checkpoint of zero means this log has no stored position
                                    ' for the node. The node's stored Application rows are deleted
                                    ' and the last EventLogMirroring days are reloaded. This
                                    ' branch never calls TestEvent, so a reload adds history
                                    ' without raising alerts.
                                    If n.LastAppID = 0 Then
                                        ' cnU is used for the delete and is then reassigned to a
                                        ' new connection for each inserted record.
                                        Dim cnU As SqlConnection
                                        Dim cnUC As SqlCommand

                                        If My.Settings.Connect_Auth = True Then
                                            cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                        Else
                                            cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                        End If

                                        ' Opened only for the delete and closed right after it.
                                        cnU.Open()

                                        ' The delete runs before the reload, so reading the window
                                        ' again does not store the same records twice. Rows of
                                        ' other logs and other nodes are kept.
                                        cnUC = New SqlCommand("DELETE FROM HostEvents WHERE NodeID = @NodeID AND EventLogFile = 'Application'", cnU)
                                        cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                        cnUC.ExecuteNonQuery()
                                        cnU.Close()

                                        ' The window runs from EventLogMirroring days before this
                                        ' machine's clock up to now, with the upper bound
                                        ' exclusive. Both bounds are tagged with the node's offset
                                        ' from OS_CurrentTimezone. Each kept record opens and
                                        ' closes its own connection.
                                        For Each i As Object In objWMIServiceC.ExecQuery("SELECT TimeWritten,EventType,EventCode,SourceName,Message,LogFile,RecordNumber FROM Win32_NTLogEvent WHERE Logfile = 'Application' AND TimeWritten >= '" + Format(DateAdd(DateInterval.Day, -My.Settings.EventLogMirroring, Date.Now), "yyyyMMddHHmmss.000000") + TZ_Suffix + "' AND TimeWritten < '" + Format(Date.Now, "yyyyMMddHHmmss.000000") + TZ_Suffix + "'")
                                            ' Only error, warning and information entries
                                            ' (EventType 1, 2 and 3) are stored from the
                                            ' Application and System logs.
                                            If i.EventType = 1 Or i.EventType = 2 Or i.EventType = 3 Then

                                                ' A new connection is built for every kept record,
                                                ' with the same authentication choice as above.
                                                If My.Settings.Connect_Auth = True Then
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                                Else
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                                End If

                                                cnU.Open()
                                                ' Try/Finally closes the connection even when the
                                                ' insert throws. The exception still leaves the loop
                                                ' and reaches the host-level Catch, so WriteAppID is
                                                ' skipped for this pass.
                                                Try

                                                    ' Every value is passed as a parameter, so message
                                                    ' text containing quotes or SQL syntax does not
                                                    ' change the statement.
                                                    cnUC = New SqlCommand("INSERT INTO HostEvents (NodeID,Occurred,EventID,EventType,EventSource,EventLogFile,EventMessage,RecordNumber) VALUES (@NodeID,@Occurred,@EventID,@EventType,@EventSource,@EventLogFile,@EventMessage,@RecordNumber)", cnU)
                                                    cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                                    ' TimeWritten arrives as WMI datetime text and is
                                                    ' trimmed before ConvertDateTime produces the
                                                    ' Occurred value. AddWithValue takes the parameter
                                                    ' type from whatever ConvertDateTime returns.
                                                    cnUC.Parameters.AddWithValue("@Occurred", ConvertDateTime(Trim(i.TimeWritten.ToString)))
                                                    ' CInt throws on an event code that does not fit in
                                                    ' an Integer, which would end this host's pass.
                                                    cnUC.Parameters.AddWithValue("@EventID", CInt(i.EventCode))
                                                    cnUC.Parameters.AddWithValue("@EventType", CInt(i.EventType))
                                                    cnUC.Parameters.AddWithValue("@EventSource", Trim(i.SourceName.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventLogFile", Trim(i.LogFile.ToString))
                                                    ' Apostrophes are stripped before storage, so the
                                                    ' stored message matches the text handed to
                                                    ' TestEvent.
                                                    cnUC.Parameters.AddWithValue("@EventMessage", Replace(Trim(i.Message.ToString), "'", ""))
                                                    ' RecordNumber is stored as a Long, the same width
                                                    ' used for the checkpoint comparisons.
                                                    cnUC.Parameters.AddWithValue("@RecordNumber", CLng(i.RecordNumber))
                                                    cnUC.ExecuteNonQuery()
                                                Finally
                                                    ' Closing in Finally releases each per-record
                                                    ' connection before the next record opens another.
                                                    cnU.Close()
                                                End Try

                                            End If

                                            ' The checkpoint advances past every record returned,
                                            ' including the ones the type filter skipped, so
                                            ' filtered entries are never read again.
                                            If CLng(i.RecordNumber) > n.LastAppID Then
                                                ' Example: if records 500, 503 and 501 are returned
                                                ' in that order, LastAppID ends at 503, because only
                                                ' a larger number replaces it.
                                                n.LastAppID = i.RecordNumber
                                            End If

                                        Next

                                        ' The checkpoint is persisted only after the loop
                                        ' finishes. If an exception is thrown mid-loop, the stored
                                        ' value stays where it was and the next pass reads those
                                        ' records again.
                                        n.WriteAppID()

                                    Else
                                        ' Incremental pass: it reads only records numbered above
                                        ' the checkpoint, with no time window. Each kept record is
                                        ' stored and then tested for alerts. With no new records
                                        ' the checkpoint is unchanged and is written back as is.
                                        For Each i As Object In objWMIServiceC.ExecQuery("SELECT TimeWritten,EventType,EventCode,SourceName,Message,LogFile,RecordNumber FROM Win32_NTLogEvent WHERE Logfile = 'Application' AND RecordNumber > " & n.LastAppID)
                                            ' The incremental pass keeps the same three event
                                            ' types as the reload.
                                            If i.EventType = 1 Or i.EventType = 2 Or i.EventType = 3 Then
                                                ' Each kept record gets its own connection, declared
                                                ' inside the loop in this branch.
                                                Dim cnU As SqlConnection

                                                If My.Settings.Connect_Auth = True Then
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                                Else
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                                End If

                                                cnU.Open()
                                                Try
                                                    ' Same insert as the reload pass, so rows from both
                                                    ' passes have identical columns.
                                                    Dim cnUC As New SqlCommand("INSERT INTO HostEvents (NodeID,Occurred,EventID,EventType,EventSource,EventLogFile,EventMessage,RecordNumber) VALUES (@NodeID,@Occurred,@EventID,@EventType,@EventSource,@EventLogFile,@EventMessage,@RecordNumber)", cnU)
                                                    cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                                    cnUC.Parameters.AddWithValue("@Occurred", ConvertDateTime(Trim(i.TimeWritten.ToString)))
                                                    cnUC.Parameters.AddWithValue("@EventID", CInt(i.EventCode))
                                                    cnUC.Parameters.AddWithValue("@EventType", CInt(i.EventType))
                                                    cnUC.Parameters.AddWithValue("@EventSource", Trim(i.SourceName.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventLogFile", Trim(i.LogFile.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventMessage", Replace(Trim(i.Message.ToString), "'", ""))
                                                    cnUC.Parameters.AddWithValue("@RecordNumber", CLng(i.RecordNumber))
                                                    cnUC.ExecuteNonQuery()
                                                Finally
                                                    cnU.Close()
                                                End Try

                                                ' The source and message passed for testing have
                                                ' single quotes removed. The stored EventSource
                                                ' keeps them, and the stored message has them
                                                ' removed too.
                                                TestEvent(n.NodeID, i.RecordNumber.ToString, i.EventCode.ToString, i.LogFile.ToString, Replace(Trim(i.SourceName.ToString), "'", ""), Replace(Trim(i.Message.ToString), "'", ""))

                                            End If
                                            ' The incremental pass also advances past filtered
                                            ' records, the same way the reload pass does.
                                            If CLng(i.RecordNumber) > n.LastAppID Then
                                                n.LastAppID = i.RecordNumber
                                            End If
                                        Next
                                        ' Example: with LastAppID 503 and new records 504 to 506
                                        ' returned, 506 is written, and the next pass asks only
                                        ' for RecordNumber > 506.
                                        n.WriteAppID()
                                    End If

                                End If

                                ' The System pass follows the Application pass step for step, with
                                ' its own LastSysID checkpoint and WriteSysID.
                                If My.Settings.EventLogSystem = True Then
                                    ' A checkpoint of zero reloads the System log the same way the
                                    ' Application reload works.
                                    If n.LastSysID = 0 Then

                                        Dim cnU As SqlConnection
                                        Dim cnUC As SqlCommand

                                        If My.Settings.Connect_Auth = True Then
                                            cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                        Else
                                            cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                        End If

                                        cnU.Open()

                                        ' Only this node's System rows are removed before the
                                        ' reload.
                                        cnUC = New SqlCommand("DELETE FROM HostEvents WHERE NodeID = @NodeID AND EventLogFile = 'System'", cnU)
                                        cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                        cnUC.ExecuteNonQuery()
                                        cnU.Close()

                                        ' Worked window: a run at 14:30 on day D with
                                        ' EventLogMirroring = 7 gives a lower bound of 14:30 on
                                        ' day D-7 and an upper bound of 14:30 on day D. Both
                                        ' bounds are in yyyyMMddHHmmss.000000 form followed by
                                        ' TZ_Suffix.
                                        For Each i As Object In objWMIServiceC.ExecQuery("SELECT TimeWritten,EventType,EventCode,SourceName,Message,LogFile,RecordNumber FROM Win32_NTLogEvent WHERE Logfile = 'System' AND TimeWritten >= '" + Format(DateAdd(DateInterval.Day, -My.Settings.EventLogMirroring, Date.Now), "yyyyMMddHHmmss.000000") + TZ_Suffix + "' AND TimeWritten < '" + Format(Date.Now, "yyyyMMddHHmmss.000000") + TZ_Suffix + "'")
                                            ' Types 1, 2 and 3 are kept, as in the Application
                                            ' pass.
                                            If i.EventType = 1 Or i.EventType = 2 Or i.EventType = 3 Then

                                                If My.Settings.Connect_Auth = True Then
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                                Else
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                                End If

                                                cnU.Open()
                                                Try

                                                    cnUC = New SqlCommand("INSERT INTO HostEvents (NodeID,Occurred,EventID,EventType,EventSource,EventLogFile,EventMessage,RecordNumber) VALUES (@NodeID,@Occurred,@EventID,@EventType,@EventSource,@EventLogFile,@EventMessage,@RecordNumber)", cnU)
                                                    cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                                    cnUC.Parameters.AddWithValue("@Occurred", ConvertDateTime(Trim(i.TimeWritten.ToString)))
                                                    cnUC.Parameters.AddWithValue("@EventID", CInt(i.EventCode))
                                                    cnUC.Parameters.AddWithValue("@EventType", CInt(i.EventType))
                                                    cnUC.Parameters.AddWithValue("@EventSource", Trim(i.SourceName.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventLogFile", Trim(i.LogFile.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventMessage", Replace(Trim(i.Message.ToString), "'", ""))
                                                    cnUC.Parameters.AddWithValue("@RecordNumber", CLng(i.RecordNumber))
                                                    cnUC.ExecuteNonQuery()
                                                Finally
                                                    cnU.Close()
                                                End Try

                                            End If

                                            If CLng(i.RecordNumber) > n.LastSysID Then
                                                n.LastSysID = i.RecordNumber
                                            End If

                                        Next

                                        ' Persisted only if the whole System reload loop finished.
                                        n.WriteSysID()

                                    Else
                                        ' The checkpoint number is concatenated into the WQL text.
                                        ' With LastSysID = 1200, the condition reads RecordNumber
                                        ' > 1200.
                                        For Each i As Object In objWMIServiceC.ExecQuery("SELECT TimeWritten,EventType,EventCode,SourceName,Message,LogFile,RecordNumber FROM Win32_NTLogEvent WHERE Logfile = 'System' AND RecordNumber > " & n.LastSysID)
                                            If i.EventType = 1 Or i.EventType = 2 Or i.EventType = 3 Then
                                                Dim cnU As SqlConnection

                                                If My.Settings.Connect_Auth = True Then
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                                Else
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                                End If

                                                cnU.Open()
                                                Try
                                                    Dim cnUC As New SqlCommand("INSERT INTO HostEvents (NodeID,Occurred,EventID,EventType,EventSource,EventLogFile,EventMessage,RecordNumber) VALUES (@NodeID,@Occurred,@EventID,@EventType,@EventSource,@EventLogFile,@EventMessage,@RecordNumber)", cnU)
                                                    cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                                    cnUC.Parameters.AddWithValue("@Occurred", ConvertDateTime(Trim(i.TimeWritten.ToString)))
                                                    cnUC.Parameters.AddWithValue("@EventID", CInt(i.EventCode))
                                                    cnUC.Parameters.AddWithValue("@EventType", CInt(i.EventType))
                                                    cnUC.Parameters.AddWithValue("@EventSource", Trim(i.SourceName.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventLogFile", Trim(i.LogFile.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventMessage", Replace(Trim(i.Message.ToString), "'", ""))
                                                    cnUC.Parameters.AddWithValue("@RecordNumber", CLng(i.RecordNumber))
                                                    cnUC.ExecuteNonQuery()
                                                Finally
                                                    cnU.Close()
                                                End Try

                                                ' Only incremental passes call TestEvent, once per
                                                ' kept record and after its row has been inserted.
                                                ' The record number and event code are passed as
                                                ' text.
                                                TestEvent(n.NodeID, i.RecordNumber.ToString, i.EventCode.ToString, i.LogFile.ToString, Replace(Trim(i.SourceName.ToString), "'", ""), Replace(Trim(i.Message.ToString), "'", ""))

                                            End If
                                            If CLng(i.RecordNumber) > n.LastSysID Then
                                                n.LastSysID = i.RecordNumber
                                            End If
                                        Next
                                        ' Written back even when no newer record was returned,
                                        ' which leaves the stored value as it was.
                                        n.WriteSysID()
                                    End If
                                End If

                                ' The Security pass uses the same split between reload and
                                ' incremental reads, with LastSecID and WriteSecID, but keeps
                                ' different event types.
                                If My.Settings.EventLogSecurity = True Then
                                    ' A checkpoint of zero reloads the Security log the same way
                                    ' the Application reload works.
                                    If n.LastSecID = 0 Then

                                        Dim cnU As SqlConnection
                                        Dim cnUC As SqlCommand

                                        If My.Settings.Connect_Auth = True Then
                                            cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                        Else
                                            cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                        End If

                                        cnU.Open()

                                        ' Only this node's Security rows are cleared before the
                                        ' reload.
                                        cnUC = New SqlCommand("DELETE FROM HostEvents WHERE NodeID = @NodeID AND EventLogFile = 'Security'", cnU)
                                        cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                        cnUC.ExecuteNonQuery()
                                        cnU.Close()

                                        ' The reload window is computed the same way as for the
                                        ' Application and System logs.
                                        For Each i As Object In objWMIServiceC.ExecQuery("SELECT TimeWritten,EventType,EventCode,SourceName,Message,LogFile,RecordNumber FROM Win32_NTLogEvent WHERE Logfile = 'Security' AND TimeWritten >= '" + Format(DateAdd(DateInterval.Day, -My.Settings.EventLogMirroring, Date.Now), "yyyyMMddHHmmss.000000") + TZ_Suffix + "' AND TimeWritten < '" + Format(Date.Now, "yyyyMMddHHmmss.000000") + TZ_Suffix + "'")
                                            ' The Security log keeps only audit success and audit
                                            ' failure entries (EventType 4 and 5), not types 1 to
                                            ' 3 as the other logs do.
                                            If i.EventType = 4 Or i.EventType = 5 Then

                                                If My.Settings.Connect_Auth = True Then
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                                Else
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                                End If

                                                cnU.Open()
                                                Try

                                                    cnUC = New SqlCommand("INSERT INTO HostEvents (NodeID,Occurred,EventID,EventType,EventSource,EventLogFile,EventMessage,RecordNumber) VALUES (@NodeID,@Occurred,@EventID,@EventType,@EventSource,@EventLogFile,@EventMessage,@RecordNumber)", cnU)
                                                    cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                                    cnUC.Parameters.AddWithValue("@Occurred", ConvertDateTime(Trim(i.TimeWritten.ToString)))
                                                    cnUC.Parameters.AddWithValue("@EventID", CInt(i.EventCode))
                                                    cnUC.Parameters.AddWithValue("@EventType", CInt(i.EventType))
                                                    cnUC.Parameters.AddWithValue("@EventSource", Trim(i.SourceName.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventLogFile", Trim(i.LogFile.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventMessage", Replace(Trim(i.Message.ToString), "'", ""))
                                                    cnUC.Parameters.AddWithValue("@RecordNumber", CLng(i.RecordNumber))
                                                    cnUC.ExecuteNonQuery()
                                                Finally
                                                    cnU.Close()
                                                End Try

                                            End If

                                            ' Example: a reload that returns only type 1 to 3
                                            ' records still moves LastSecID to the highest number
                                            ' seen, even though none of those records are stored.
                                            If CLng(i.RecordNumber) > n.LastSecID Then
                                                n.LastSecID = i.RecordNumber
                                            End If

                                        Next

                                        ' Persisted only after the Security reload loop completes.
                                        n.WriteSecID()

                                    Else
                                        ' Incremental Security read above LastSecID. A LastSecID
                                        ' of 0 never reaches this branch, because zero selects the
                                        ' reload.
                                        For Each i As Object In objWMIServiceC.ExecQuery("SELECT TimeWritten,EventType,EventCode,SourceName,Message,LogFile,RecordNumber FROM Win32_NTLogEvent WHERE Logfile = 'Security' AND RecordNumber > " & n.LastSecID)
                                            ' Only audit types 4 and 5 are kept, matching the
                                            ' Security reload.
                                            If i.EventType = 4 Or i.EventType = 5 Then
                                                Dim cnU As SqlConnection

                                                If My.Settings.Connect_Auth = True Then
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                                Else
                                                    cnU = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                                End If

                                                cnU.Open()
                                                Try
                                                    Dim cnUC As New SqlCommand("INSERT INTO HostEvents (NodeID,Occurred,EventID,EventType,EventSource,EventLogFile,EventMessage,RecordNumber) VALUES (@NodeID,@Occurred,@EventID,@EventType,@EventSource,@EventLogFile,@EventMessage,@RecordNumber)", cnU)
                                                    cnUC.Parameters.AddWithValue("@NodeID", n.NodeID)
                                                    cnUC.Parameters.AddWithValue("@Occurred", ConvertDateTime(Trim(i.TimeWritten.ToString)))
                                                    cnUC.Parameters.AddWithValue("@EventID", CInt(i.EventCode))
                                                    cnUC.Parameters.AddWithValue("@EventType", CInt(i.EventType))
                                                    cnUC.Parameters.AddWithValue("@EventSource", Trim(i.SourceName.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventLogFile", Trim(i.LogFile.ToString))
                                                    cnUC.Parameters.AddWithValue("@EventMessage", Replace(Trim(i.Message.ToString), "'", ""))
                                                    cnUC.Parameters.AddWithValue("@RecordNumber", CLng(i.RecordNumber))
                                                    cnUC.ExecuteNonQuery()
                                                Finally
                                                    cnU.Close()
                                                End Try

                                                ' Security audits that pass the filter are tested
                                                ' for alerts the same way as Application and System
                                                ' events.
                                                TestEvent(n.NodeID, i.RecordNumber.ToString, i.EventCode.ToString, i.LogFile.ToString, Replace(Trim(i.SourceName.ToString), "'", ""), Replace(Trim(i.Message.ToString), "'", ""))

                                            End If
                                            If CLng(i.RecordNumber) > n.LastSecID Then
                                                n.LastSecID = i.RecordNumber
                                            End If
                                        Next
                                        ' Written back even when nothing newer was read.
                                        n.WriteSecID()
                                    End If
                                End If

                                ' This cleanup runs for every host whose WMI connection succeeded
                                ' and whose log passes did not throw, even when all three log
                                ' settings are off.
                                Dim cnEv As SqlConnection
                                Dim cmEv As SqlCommand

                                If My.Settings.Connect_Auth = True Then
                                    cnEv = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                Else
                                    cnEv = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                End If

                                cnEv.Open()

                                ' This clears type 7 alerts for all nodes, not only the current
                                ' one. It runs once for each host that reaches this point.
                                ' DATEDIFF(day) counts midnight boundaries, so "> 7" clears an
                                ' alert from day D starting on day D+8. ClearedDateTime comes from
                                ' CurrentTime(), while the age test uses the database server's
                                ' GETDATE().
                                cmEv = New SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = @ClearedDateTime, ClearedData = 'Cleared by event expiration.' WHERE Cleared = 0 AND AlertClass = 7 AND DATEDIFF(day,Occurred,GETDATE()) > 7", cnEv)
                                cmEv.Parameters.AddWithValue("@ClearedDateTime", CurrentTime())
                                ' The update is repeated for each later reachable host in the same
                                ' run. Rows cleared by an earlier host no longer match Cleared =
                                ' 0.
                                cmEv.ExecuteNonQuery()
                                cnEv.Close()

                                Dim cnEvDel As SqlConnection
                                Dim cmEvDel As SqlCommand

                                If My.Settings.Connect_Auth = True Then
                                    cnEvDel = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                                Else
                                    cnEvDel = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                End If

                                cnEvDel.Open()
                                ' This prunes stored events of every node by calendar-day
                                ' boundaries crossed. With EventLogMirroring = 7, a row from day D
                                ' is removed starting on day D+8. It uses the same setting that
                                ' sizes the reload window.
                                cmEvDel = New SqlCommand("DELETE FROM HostEvents WHERE DATEDIFF(day,Occurred,GETDATE()) > @MirrorDays", cnEvDel)
                                ' AddWithValue infers the parameter type from the setting's value.
                                ' With EventLogMirroring = 0, every row dated before today is
                                ' deleted.
                                cmEvDel.Parameters.AddWithValue("@MirrorDays", My.Settings.EventLogMirroring)
                                cmEvDel.ExecuteNonQuery()
                                cnEvDel.Close()

                            Catch ex As Exception
                                ' Any failure in this host's log pass is logged with the display
                                ' name at level 3, and the loop moves on to the next host.
                                SRLog("Events on " + n.Node_DisplayName + " returned: " + ex.Message, 3)
                            End Try

                        End If

                    End If

                    ' Every monitored host is counted, whether it was reachable or not, so the
                    ' final index equals hostCount.
                    hostIndex += 1

                    ' Example with 3 hosts: the reports are (0, 3), (1, 1), (1, 2), (1, 3) and
                    ' finally (0, 100). The opening and closing reports share tag 0, and the first
                    ' carries a Long while the last carries an Integer.
                    logWorker.ReportProgress(1, hostIndex)

                End While
            End If


            ' Sent only after the loop finishes. Any exception from the node query onward skips it
            ' and goes to the Catch.
            logWorker.ReportProgress(0, 100)

            ' Disposing CMD leaves the open reader in place. The Close that follows ends the
            ' reader and, with it, sqlCon.
            CMD.Dispose()
            iReader.Close()

        Catch ex As Exception
            ' A failure outside the per-host pass, such as opening the node query, ends the whole
            ' run and is logged at level 3.
            SRLog(ex.Message, 3)
        End Try

    End Sub

End Class
