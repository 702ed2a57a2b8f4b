' Runs one monitoring pass on a BackgroundWorker thread. It selects monitored nodes from the local
' srdb2 database, can ping each one first, and for each node it reaches it reads uptime,
' processor, memory, pagefile, disk, service and process data over WMI. Each reading is saved to
' its Perf table through a short-lived connection and then passed to the matching Test, RaiseAlert
' or ClearAlert routine. The form-level MonitoringPass counter and each node's stored SP_Interval
' and SP_Passes fields drive smart polling, so successive runs query different sets of nodes.
' Progress goes out as the total node count, then a running count, then a final value of 100.
Imports System.Data.SqlClient
Imports DevExpress.XtraCharts
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel
Imports System.Net.NetworkInformation
Imports System.Threading


Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Exceptions inside each per-node section are caught there, so one failing check does not stop
    ''' the others. An exception that reaches the outer Catch is logged with SRLog and ends the run
    ''' for all remaining nodes.
    ''' </summary>
    Private Sub bwMonitoring_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwMonitoring.DoWork

        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ' One Ping instance serves every node and both knocks. PingCheck is reset to 0 for each
        ' node and becomes 1 only after a successful reply.
        Dim Ping As New Ping
        Dim PingReply As PingReply
        Dim PingCheck = 0
        Dim PingResult = 0

        ' Declared outside the Try so the Finally block can close it even when Open or the query
        ' fails. It stays Nothing if building the connection fails.
        Dim DBConn As SqlConnection = Nothing
        Try
            ' Connect_Auth chooses a SQL login from the saved username and password. Otherwise
            ' Windows integrated security is used. Both strings attach Data\srdb2.mdf under the
            ' application folder as a user instance on the configured server and instance, and
            ' every connection below rebuilds these same two strings.
            If My.Settings.Connect_Auth = True Then
                DBConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                DBConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            DBConn.Open()
            Dim NodeSelect As SqlCommand
            ' Smart polling spreads nodes over a five-run cycle by their SP_Interval. For example,
            ' a node at 60 is checked on every run, a node at 180 on runs 3, 4 and 5, and a node
            ' at 300 only on run 5.
            If My.Settings.SmartPolling = True Then
                ' MonitoringPass goes 1 to 5 and then wraps back to 1. Only the values 1 to 5
                ' select a command. With any other value NodeSelect stays Nothing, and
                ' ExecuteReader throws into the outer Catch.
                Select Case MonitoringPass
                    Case 1
                        NodeSelect = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 AND SP_Interval < 120 ORDER BY Node_DisplayName ASC", DBConn)
                        MonitoringPass += 1
                    Case 2
                        NodeSelect = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 AND SP_Interval < 180 ORDER BY Node_DisplayName ASC", DBConn)
                        MonitoringPass += 1
                    Case 3
                        NodeSelect = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 AND SP_Interval < 240 ORDER BY Node_DisplayName ASC", DBConn)
                        MonitoringPass += 1
                    Case 4
                        NodeSelect = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 AND SP_Interval < 300 ORDER BY Node_DisplayName ASC", DBConn)
                        MonitoringPass += 1
                    Case 5
                        NodeSelect = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 ORDER BY Node_DisplayName ASC", DBConn)
                        MonitoringPass = 1
                End Select
            Else
                ' Without smart polling, every monitored node with Node_Class below 2 is checked
                ' on every run.
                NodeSelect = New SqlCommand("SELECT * FROM Nodes WHERE Node_Monitored=1 AND Node_Class<2 ORDER BY Node_DisplayName ASC", DBConn)
            End If

            ' This first read only counts rows, so the total can be reported before any work
            ' starts. The query then runs again below, so rows changed between the two executions
            ' can make the count differ from the number of nodes processed.
            Dim NodeList As SqlDataReader = NodeSelect.ExecuteReader
            Dim NodeCount As Long = 0
            If NodeList.HasRows Then
                Do While NodeList.Read
                    NodeCount += 1
                Loop
            Else
                ' With no matching nodes the run stops here and sends no progress report. The
                ' Finally block still closes DBConn.
                Exit Sub
            End If
            ' The reader must be closed before the same command runs again on this connection. The
            ' connection string does not enable MARS, and without it a connection allows only one
            ' open reader at a time.
            NodeList.Close()
            ' Percentage 0 carries the node total as the user state.
            worker.ReportProgress(0, NodeCount)

            Dim NodeProcessed As Long = 0
            ' CloseConnection ties DBConn to this reader, so closing NodeReader also closes the
            ' connection.
            Dim NodeReader As SqlDataReader = NodeSelect.ExecuteReader(CommandBehavior.CloseConnection)
            If NodeReader.HasRows Then
                Do While NodeReader.Read
                    'LIST OF ALL SERVERS TO MONITOR
                    PingCheck = 0
                    ' The node is reloaded by its ID, so every field used below comes from
                    ' clsNode.GetRecordByID and not from the reader row.
                    Dim Node As New clsNode
                    Node.GetRecordByID(CType(NodeReader("NodeId"), Long))
                    ' SP_Passes is cleared and saved before the checks run. The value read back
                    ' after the checks decides which way the polling interval moves.
                    Node.SP_Passes = 0
                    Node.WriteSPPasses()
                    Dim Monitor As Boolean = False
                    ' With Monitoring_Dependency on, only nodes that answer a ping are queried.
                    ' With it off, every node is queried, and an unreachable host just fails the
                    ' WMI connection.
                    If My.Settings.Monitoring_Dependency = True Then
                        Try
                            PingReply = Ping.Send(Node.Node_Host, My.Settings.Ping_PingTimeout)
                            ' Comparing the status text with "Success" matches IPStatus.Success.
                            ' An exception from Send, such as a host name that does not resolve,
                            ' is logged and counts as no reply.
                            If PingReply.Status.ToString = "Success" Then
                                PingCheck = 1
                                PingResult = CInt(PingReply.RoundtripTime)
                            Else
                                PingCheck = 0
                            End If
                        Catch ox As Exception
                            SRLog(ox.Message, 1)
                            PingCheck = 0
                        End Try
                        ' The second knock is a single retry with its own timeout setting. It is
                        ' tried only when the first ping failed.
                        If PingCheck = 0 And My.Settings.Ping_SecondKnockEnabled = True Then
                            Try
                                PingReply = Ping.Send(Node.Node_Host, My.Settings.Ping_SecondKnockTimeout)
                                If PingReply.Status.ToString = "Success" Then
                                    PingCheck = 1
                                    PingResult = CInt(PingReply.RoundtripTime)
                                Else
                                    PingCheck = 0
                                End If
                            Catch ox As Exception
                                SRLog(ox.Message, 1)
                                PingCheck = 0
                            End Try
                        End If
                        ' Monitor becomes True only when one of the two pings succeeded. Otherwise
                        ' the node skips all WMI checks, but it is still counted as processed and
                        ' its interval is still adjusted.
                        If PingCheck = 1 Then
                            Monitor = True
                        End If
                    Else
                        Monitor = True
                    End If
                    '*************************************************
                    If Monitor = True Then


                        ''''''''''''''''''''''''''''''''''''''''''''''''''''
                        '*** BUILD THE WMI CONNECTION SCOPE
                        Dim _objLocator As Object
                        ' These are late-bound COM objects, so every member call on them is
                        ' resolved at run time.
                        Dim MC As Object
                        Dim objQS As Object
                        Dim gc As Boolean = False
                        Try
                            ' If the locator cannot be created, _objLocator stays Nothing.
                            ' ConnectServer then throws and gc stays False, so the node's checks
                            ' are skipped.
                            _objLocator = CreateObject("WbemScripting.SWbemLocator")
                        Catch wlx As Exception
                            SRLog(wlx.Message, 2)
                        End Try
                        Try
                            ' "localhost" is matched case-insensitively and connects as the
                            ' current user, because WMI rejects explicit credentials on local
                            ' connections. Other hosts use the node's stored username and password
                            ' with an "ntlmdomain:" authority, and the omitted argument is the
                            ' locale.
                            If StrComp(Node.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                                MC = _objLocator.ConnectServer(Node.Node_Host, "root\cimv2")
                            Else
                                MC = _objLocator.ConnectServer(Node.Node_Host, "root\cimv2", _
                                                                        Node.Node_Username, _
                                                                        Node.Node_Password, , _
                                                                        "ntlmdomain:" & Node.Node_Domain)
                            End If
                            gc = True
                        Catch wscx As Exception
                            ' A failed connection is not logged. The node simply gets no readings
                            ' this run.
                            gc = False
                        End Try
                        Dim Process As Object
                        If gc = True Then
                            '**********************************************************************************************************************
                            '************* SYSTEM UPTIME INQUIRY **********************************************************************************
                            '**********************************************************************************************************************
                            '*****************************************************
                            Try
                                ' The loop keeps the boot time of the last instance returned.
                                objQS = MC.ExecQuery("SELECT * FROM Win32_OperatingSystem")
                                For Each Process In objQS
                                    Node.OS_BootUpTime = ConvertDateTime(Process.LastBootUpTime)
                                Next
                                objQS = MC.ExecQuery("SELECT * FROM Win32_PerfFormattedData_PerfOS_System")
                                ' Reset to 0 so that a zero after the loop means the performance
                                ' class returned no value.
                                Node.System_Uptime = 0
                                For Each Process In objQS
                                    Node.System_Uptime = Process.SystemUpTime
                                Next
                                If Node.System_Uptime = 0 Then
                                    ' Fallback: the seconds from the parsed boot time until now.
                                    ' For example, a machine booted two hours ago gives 7200.
                                    Node.System_Uptime = DateDiff("s", WMIDateStringToDate(Node.OS_BootUpTime), Date.Now)
                                End If
                            Catch sutx As Exception
                                ' Any exception leaves uptime at 0. WriteSystemUptime below still
                                ' runs, so 0 is saved when the query fails.
                                Node.System_Uptime = 0
                            End Try
                            Node.WriteSystemUptime()

                            '*****************************************************************************************************************
                            '************** CPU PROCESSOR PERFORMANCE ************************************************************************
                            '*****************************************************************************************************************
                            '***************************************************
                            Try
                                ' Per-CPU load values are joined into a comma list. For example,
                                ' two processors at 40 and 60 give "40,60".
                                Dim ProcInstances As String = ""
                                Dim ProcAvgPer As Integer = 0
                                objQS = MC.ExecQuery("SELECT * FROM Win32_Processor")
                                For Each Process In objQS
                                    If ProcInstances = "" Then
                                        ProcInstances = CStr(Process.LoadPercentage.ToString)
                                    Else
                                        ProcInstances = ProcInstances & "," & Process.LoadPercentage.ToString
                                    End If
                                Next
                                ' A list with no comma is a single value that can be parsed
                                ' directly. If no Win32_Processor instance is returned, the string
                                ' stays empty, CInt throws, and the processor section is logged
                                ' and skipped.
                                If InStr(ProcInstances, ",", CompareMethod.Text) = 0 Then
                                    ProcAvgPer = CInt(ProcInstances)
                                Else
                                    Dim ProcIndex As Integer = 0
                                    Dim ProcInstArray As Array
                                    ProcInstArray = Split(ProcInstances, ",", , CompareMethod.Binary)
                                    For ProcIndex = 0 To UBound(ProcInstArray)
                                        ProcAvgPer += CInt(ProcInstArray(ProcIndex))
                                    Next
                                    ' The sum is divided by the number of entries, and assigning
                                    ' the Double to an Integer rounds it. For example, "40,60"
                                    ' gives 100 / 2 = 50, and "33,34" gives 67 / 2 = 33.5, which
                                    ' rounds to the even 34.
                                    ProcAvgPer = ProcAvgPer / (UBound(ProcInstArray) + 1)
                                End If
                                ' Each section opens its own connection for its insert and closes
                                ' it in Finally. The insert runs before the test, so a failed
                                ' insert also skips TestProcessorResult.
                                Dim PerfConnect As SqlConnection
                                If My.Settings.Connect_Auth = True Then
                                    PerfConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                                Else
                                    PerfConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                End If
                                PerfConnect.Open()
                                Try
                                    ' LoadPer holds the average, while Instances keeps the raw
                                    ' per-CPU list.
                                    Dim ProcComm As New SqlCommand("INSERT INTO PerfProcessor (NodeID,Reading,LoadPer,Instances) VALUES (@NodeID,@Reading,@LoadPer,@Instances)", PerfConnect)
                                    ProcComm.Parameters.AddWithValue("@NodeID", Node.NodeID)
                                    ProcComm.Parameters.AddWithValue("@Reading", CurrentTime())
                                    ProcComm.Parameters.AddWithValue("@LoadPer", ProcAvgPer)
                                    ProcComm.Parameters.AddWithValue("@Instances", ProcInstances)
                                    ProcComm.ExecuteNonQuery()
                                Finally
                                    PerfConnect.Close()
                                End Try
                                TestProcessorResult(Node.NodeID, ProcAvgPer)
                            Catch cpux As Exception
                                SRLog("Processor on " & Node.Node_DisplayName & " returned: " & cpux.Message, 2)
                            End Try
                            '*****************************************************************************************************************
                            '************** MEMORY PERFORMANCE LEVEL *************************************************************************
                            '*****************************************************************************************************************
                            '*******************************
                            Try
                                ' Memory use is tried from three sources in turn. Each later
                                ' source is used only while MemPer is still 0, and the empty Catch
                                ' blocks let a failing source fall through to the next one.
                                Dim MemPer As Integer = 0
                                Try
                                    objQS = MC.ExecQuery("SELECT * FROM Win32_PerfRawData_PerfOS_Memory")
                                    For Each Process In objQS
                                        ' Used percentage = (total − available) × 100 / total. For
                                        ' example, 8589934592 total bytes with 2147483648
                                        ' available gives 75.
                                        MemPer += ((Node.System_TotalPhysicalMemory - Process.AvailableBytes) * 100) / Node.System_TotalPhysicalMemory
                                    Next
                                Catch mpx As Exception

                                End Try
                                ' Zero stands for "no reading", so a true 0% result also moves on
                                ' to the next source.
                                If MemPer = 0 Then
                                    Try
                                        objQS = MC.ExecQuery("SELECT * FROM Win32_PerfFormattedData_PerfOS_Memory")
                                        For Each Process In objQS
                                            MemPer += ((Node.System_TotalPhysicalMemory - Process.AvailableBytes) * 100) / Node.System_TotalPhysicalMemory
                                        Next
                                    Catch mtx As Exception

                                    End Try
                                End If
                                If MemPer = 0 Then
                                    Try
                                        Dim MemUsed As Long = 0
                                        objQS = MC.ExecQuery("SELECT * FROM Win32_OperatingSystem")
                                        For Each Process In objQS
                                            ' FreePhysicalMemory is reported in kilobytes, so it
                                            ' is multiplied by 1024 to get bytes, the same unit as
                                            ' System_TotalPhysicalMemory. For example, 2097152 KB
                                            ' free out of 8 GB total gives 75.
                                            MemUsed = Process.FreePhysicalMemory * 1024
                                            MemPer += ((Node.System_TotalPhysicalMemory - MemUsed) * 100) / Node.System_TotalPhysicalMemory
                                        Next
                                    Catch mtx As Exception

                                    End Try
                                End If
                                Dim PerfConnect As SqlConnection
                                If My.Settings.Connect_Auth = True Then
                                    PerfConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                                Else
                                    PerfConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                End If
                                PerfConnect.Open()
                                Try
                                    Dim MemComm As New SqlCommand("INSERT INTO PerfMemory (NodeID,Reading,LoadPer) VALUES (@NodeID,@Reading,@LoadPer)", PerfConnect)
                                    MemComm.Parameters.AddWithValue("@NodeID", Node.NodeID)
                                    MemComm.Parameters.AddWithValue("@Reading", CurrentTime())
                                    MemComm.Parameters.AddWithValue("@LoadPer", MemPer)
                                    MemComm.ExecuteNonQuery()
                                Finally
                                    PerfConnect.Close()
                                End Try
                                ' If all three sources fail, 0 is saved and passed to
                                ' TestMemoryResult.
                                TestMemoryResult(Node.NodeID, MemPer)
                            Catch memx As Exception
                                SRLog("Memory on " & Node.Node_DisplayName & " returned: " & memx.Message, 2)
                            End Try
                            '*****************************************************************************************************************
                            '************** PAGEFILE PERFORMANCE LEVEL ***********************************************************************
                            '*****************************************************************************************************************
                            '******************************
                            Try
                                ' CurrentUsage and AllocatedBaseSize are both in megabytes. For
                                ' example, 1024 used of 4096 allocated gives 25. Each pagefile
                                ' instance overwrites SwapPer, so only the last one returned is
                                ' stored. With no pagefile, 0 is stored.
                                Dim SwapPer As Integer = 0
                                objQS = MC.ExecQuery("SELECT * FROM Win32_PageFileUsage")
                                For Each Process In objQS
                                    SwapPer = (Process.CurrentUsage * 100) / (Process.AllocatedBaseSize)
                                Next
                                Dim PerfConnect As SqlConnection
                                If My.Settings.Connect_Auth = True Then
                                    PerfConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                                Else
                                    PerfConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                End If
                                PerfConnect.Open()
                                Try
                                    Dim PageComm As New SqlCommand("INSERT INTO PerfPagefile (NodeID,Reading,LoadPer) VALUES (@NodeID,@Reading,@LoadPer)", PerfConnect)
                                    PageComm.Parameters.AddWithValue("@NodeID", Node.NodeID)
                                    PageComm.Parameters.AddWithValue("@Reading", CurrentTime())
                                    PageComm.Parameters.AddWithValue("@LoadPer", SwapPer)
                                    PageComm.ExecuteNonQuery()
                                Finally
                                    PerfConnect.Close()
                                End Try
                                TestPagefileResult(Node.NodeID, SwapPer)
                            Catch pgx As Exception
                                SRLog("Pagefile on " & Node.Node_DisplayName & " returned: " & pgx.Message, 2)
                            End Try
                            '*****************************************************************************************************************
                            '*****************************************************************************************************************
                            '************** LOGICAL DISK PERFORMANCE *************************************************************************
                            '*****************************************************************************************************************
                            Try
                                Dim DiskFreeSpace As Long
                                Dim DiskSize As Long
                                Dim DiskLoad As Integer = 0
                                ' DriveType 3 limits the query to local fixed disks.
                                objQS = MC.ExecQuery("SELECT * FROM Win32_LogicalDisk WHERE DriveType  = '3'")

                                Dim LogicalDiskCheck As SqlConnection
                                If My.Settings.Connect_Auth = True Then
                                    LogicalDiskCheck = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                                Else
                                    LogicalDiskCheck = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                End If
                                LogicalDiskCheck.Open()

                                ' The LogicalDisks rows list which drive letters are tracked for
                                ' this node. Drives not listed are ignored, and with no rows
                                ' nothing is written.
                                Dim ldcomm As New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = @NodeID", LogicalDiskCheck)
                                ldcomm.Parameters.AddWithValue("@NodeID", Node.NodeID)
                                Dim ldreader As SqlDataReader = ldcomm.ExecuteReader(CommandBehavior.CloseConnection)
                                If ldreader.HasRows Then
                                    ' A second connection is needed for the inserts because
                                    ' LogicalDiskCheck stays busy with ldreader. It is opened and
                                    ' closed around each single insert.
                                    Dim ContextConnect As SqlConnection
                                    If My.Settings.Connect_Auth = True Then
                                        ContextConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                                    Else
                                        ContextConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                    End If
                                    Do While ldreader.Read
                                        ' For every configured row, the whole WMI disk set is
                                        ' walked again. The first character of the uppercased
                                        ' caption is compared with DriveLetter, so a caption of
                                        ' "C:" matches a row whose letter is "C".
                                        For Each Process In objQS
                                            Try
                                                DiskSize = Process.Size.ToString
                                                DiskFreeSpace = Process.FreeSpace.ToString
                                                ' Used percentage of the disk, worked out for each
                                                ' disk before the letter test. For example, a Size
                                                ' of 100 with a FreeSpace of 25 gives 75. An
                                                ' exception for one disk closes ContextConnect in
                                                ' the Catch, and the loop moves on to the next disk.
                                                DiskLoad = ((DiskSize - DiskFreeSpace) * 100) / DiskSize
                                                If Mid(Process.Caption.ToString.ToUpper, 1, 1) = ldreader("DriveLetter") Then
                                                    ContextConnect.Open()
                                                    Dim DiskComm As New SqlCommand("INSERT INTO PerfDisk (LogicalDiskID,Reading,FreeSpace) VALUES (@LogicalDiskID,@Reading,@FreeSpace)", ContextConnect)
                                                    DiskComm.Parameters.AddWithValue("@LogicalDiskID", ldreader("LogicalDiskID"))
                                                    DiskComm.Parameters.AddWithValue("@Reading", CurrentTime())
                                                    ' Free space is stored in bytes as WMI reports it.
                                                    ' The load percentage goes only to TestDiskResult.
                                                    DiskComm.Parameters.AddWithValue("@FreeSpace", DiskFreeSpace)
                                                    DiskComm.ExecuteNonQuery()
                                                    DiskComm.Dispose()
                                                    ContextConnect.Close()
                                                    TestDiskResult(Node.NodeID, ldreader("DriveLetter"), DiskLoad)
                                                End If
                                            Catch dsx As Exception
                                                ContextConnect.Close()
                                            End Try
                                        Next
                                    Loop
                                End If
                                ' Closing ldreader also closes LogicalDiskCheck through
                                ' CloseConnection.
                                ldreader.Close()
                                ldcomm.Dispose()
                            Catch dxl As Exception
                                SRLog("Logical Disks on " & Node.Node_DisplayName & " returned: " & dxl.Message, 2)
                            End Try
                            '*****************************************************************************************************************
                            '************** SERVICE STATE AUDIT ******************************************************************************
                            '*****************************************************************************************************************
                            Try
                                ' Every service is passed to TestService with its trimmed caption,
                                ' start mode and state. No filtering happens here.
                                objQS = MC.ExecQuery("Select * from Win32_Service")
                                For Each Process In objQS
                                    TestService(Node.NodeID, Trim(Process.Caption.ToString), CStr(Process.StartMode), CStr(Process.State))
                                Next
                            Catch svx As Exception
                                SRLog("Services on " & Node.Node_DisplayName & " returned: " & svx.Message, 2)
                            End Try
                            ' Process checks run only for nodes that have a threshold set whose
                            ' ProcessesInclude flag is on.
                            If Not Node.ThresholdSetID = 0 Then
                                Dim ProcSet As New clsThresholdSet
                                ProcSet.GetRecordByID(Node.ThresholdSetID)
                                If ProcSet.ProcessesInclude = True Then
                                    Dim ProcConnect As SqlConnection
                                    If My.Settings.Connect_Auth = True Then
                                        ProcConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                                    Else
                                        ProcConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                                    End If
                                    Try
                                        ProcConnect.Open()
                                        ' Each ProcessKeys row gives a process name and the
                                        ' expected State used in the decision below.
                                        Dim pscheck As New SqlCommand("SELECT * FROM ProcessKeys WHERE NodeID = @NodeID", ProcConnect)
                                        pscheck.Parameters.AddWithValue("@NodeID", Node.NodeID)
                                        Dim ProcReader As SqlDataReader = pscheck.ExecuteReader(CommandBehavior.CloseConnection)
                                        If ProcReader.HasRows Then
                                            ' The running-process list is fetched once per node,
                                            ' and only when the node has process keys.
                                            objQS = MC.ExecQuery("Select * from Win32_Process")
                                            Do While ProcReader.Read
                                                Dim ProcFound As Boolean = False
                                                For Each Process In objQS
                                                    ' Matching is case-insensitive against the trimmed
                                                    ' caption. For example, a key of "notepad.exe"
                                                    ' matches a running "Notepad.exe".
                                                    If StrComp(ProcReader("Process").ToString.ToUpper, Trim(Process.Caption.ToString.ToUpper), CompareMethod.Text) = 0 Then
                                                        ProcFound = True
                                                    End If
                                                Next
                                                ' State 0 means the process should be running: found
                                                ' clears the alert and missing raises it. Any other
                                                ' State reverses this. Both branches use type 8 and
                                                ' the same title, so a clear applies to the same
                                                ' alert a raise created.
                                                If ProcFound = True Then
                                                    If ProcReader("State") = 0 Then
                                                        'Clear Alert
                                                        ClearAlert(Node.NodeID, 8, "Process Alert on " & Node.Node_DisplayName & " (" & ProcReader("Process").ToString.ToUpper & ")", "Cleared by process running.")
                                                    Else
                                                        'RaiseAlert
                                                        RaiseAlert(Node.NodeID, 8, "Process Alert on " & Node.Node_DisplayName & " (" & ProcReader("Process").ToString.ToUpper & ")", "Process " & ProcReader("Process").ToString.ToUpper & " on " & Node.Node_DisplayName & " (" & Node.Node_Host & ") is running.")
                                                    End If
                                                Else
                                                    If ProcReader("State") = 0 Then
                                                        'RaiseAlert
                                                        RaiseAlert(Node.NodeID, 8, "Process Alert on " & Node.Node_DisplayName & " (" & ProcReader("Process").ToString.ToUpper & ")", "Process " & ProcReader("Process").ToString.ToUpper & " on " & Node.Node_DisplayName & " (" & Node.Node_Host & ") is not running.")
                                                    Else
                                                        'ClearAlert
                                                        ClearAlert(Node.NodeID, 8, "Process Alert on " & Node.Node_DisplayName & " (" & ProcReader("Process").ToString.ToUpper & ")", "Cleared by process not running.")
                                                    End If
                                                End If
                                            Loop
                                        End If
                                        ' On success, ProcConnect is closed by ProcReader.Close
                                        ' through CloseConnection. On error, the Catch closes it.
                                        pscheck.Dispose()
                                        ProcReader.Close()
                                    Catch prcx As Exception
                                        ProcConnect.Close()
                                        SRLog("Processes on " & Node.Node_DisplayName & " returned: " & prcx.Message, 2)
                                    End Try
                                End If
                            End If
                        End If
                    End If
                    ' Every node is counted, including nodes skipped by the ping or by a failed
                    ' WMI connection.
                    NodeProcessed += 1
                    worker.ReportProgress(1, NodeProcessed)

                    ' Smart polling moves the node's interval one step after each check. A node
                    ' whose stored SP_Passes is above zero after its checks is polled more often,
                    ' and any other node is polled less often.
                    If My.Settings.SmartPolling = True Then
                        Dim SPPasses As Integer = CInt(Node.ReadSPPasses)
                        Dim IncValue As Integer = 0
                        If SPPasses > 0 Then
                            ' Stepping down: 300 becomes 240, 240 becomes 180, 180 becomes 120,
                            ' and 120 and 60 become 60. Any other stored interval leaves IncValue
                            ' at 0 and saves 0, which every pass's filter includes.
                            Select Case Node.SP_Interval
                                Case 60
                                    IncValue = 60
                                Case 120
                                    IncValue = 60
                                Case 180
                                    IncValue = 120
                                Case 240
                                    IncValue = 180
                                Case 300
                                    IncValue = 240
                            End Select
                            Node.SP_Interval = IncValue
                            Node.WriteSPInterval()
                        Else
                            ' Stepping up: 60 becomes 120, 120 becomes 180, 180 becomes 240, and
                            ' 240 and 300 become 300. For example, a quiet node at 180 moves to
                            ' 240 and is then queried only on runs 4 and 5.
                            Select Case Node.SP_Interval
                                Case 60
                                    IncValue = 120
                                Case 120
                                    IncValue = 180
                                Case 180
                                    IncValue = 240
                                Case 240
                                    IncValue = 300
                                Case 300
                                    IncValue = 300
                            End Select
                            Node.SP_Interval = IncValue
                            Node.WriteSPInterval()
                        End If
                    End If
                Loop
            End If
            ' The final report sends 100 with percentage 0 once all nodes have been processed.
            worker.ReportProgress(0, 100)
            NodeSelect.Dispose()
            NodeReader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 2)
        Finally
            ' DBConn may already be closed through NodeReader. Calling Close again on a closed
            ' SqlConnection is allowed.
            If DBConn IsNot Nothing Then DBConn.Close()
        End Try

    End Sub


End Class
