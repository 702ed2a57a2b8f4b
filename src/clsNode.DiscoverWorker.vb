' Discovers a Windows host over WMI, fills this node's inventory fields from what it finds, then
' saves the node. DiscoverNode_Worker first copies the group's alert profile and threshold set
' onto the node. It then checks reachability with NodeUp and connects to root\cimv2, retrying once
' with a shortened domain when the domain contains a dot. A host that neither passes NodeUp nor
' accepts a connection is left unsaved, a reachable host without WMI is saved as a ping-only class
' 2 node, and a connected host is queried class by class, each query in its own Try so one failure
' does not stop the rest. Multi-item results are stored as strings whose fields are joined by
' "~|~" and whose records are joined by "<BR>" or prefixed with "<LI>", and the roles text
' gathered first decides whether the node is saved as class 0 or class 1.
Partial Public Class clsNode

    ''' <summary>
    ''' Runs the whole discovery in one pass and returns nothing; every result lands in the node's
    ''' own properties. PutRecord is called at most once, on one of three paths: ping-only, server
    ''' or workstation. Each early Exit Sub before the ping-only branch returns without calling
    ''' PutRecord.
    ''' </summary>
    Sub DiscoverNode_Worker()
        '----------------------------------------------------------------------------------------''
        'Purpose: Pulls various server details from the monitored host
        '
        'Inputs:  None
        '
        'Outputs: None
        '
        'Written: 2007-06-07
        'Updated: 2007-06-07
        '----------------------------------------------------------------------------------------''
        Dim objWMIService, objWMIService2, objItems As Object
        ' Late-bound, so property names such as DomainRole or Caption are resolved at run time; a
        ' missing or unreadable property shows up as an exception inside the surrounding Try
        ' rather than at compile time.
        Dim objItem As Object
        Dim sComment As String
        ' bConnected and bNodeUp together choose the path after the connection attempts: down and
        ' unconnected exits, up and unconnected becomes ping-only, and any connected node gets
        ' full discovery whether or not NodeUp passed.
        Dim bConnected As Boolean = False
        Dim bNodeUp As Boolean = False
        ' Set only when the first connection fails and the domain contains a dot; it triggers the
        ' single retry with the shortened domain.
        Dim IsDomain As Boolean
        Dim alertProfile As New clsGroup
        ' Counts field read failures inside a query block; it is reset to 0 before each block.
        Dim intBIOSQueryFailures As Integer = 0

        IsDomain = False

        'Pull down the node's group settings
        alertProfile.GetRecordByID(GroupID)

        'Copy the Alert Profile details locally for use in the poller

        'Set local variables to match the default alert profile
        GroupID = alertProfile.GroupID
        AlertProfileID = alertProfile.AlertProfileID
        ThresholdSetID = alertProfile.ThresholdSetID

        'Mark the node as updated
        Node_Updated = CurrentTime()

        Try
            ' If the locator cannot be created, the error is logged and objWMIService stays
            ' Nothing; the ConnectServer call below then throws, and that is handled as a failed
            ' connection.
            objWMIService = CreateObject("WbemScripting.SWbemLocator")         'Load WMI Service
        Catch ex As Exception
            SRLog(ex.Message, LogType.System)
        End Try

        ' With Monitoring_Dependency on, a node that fails NodeUp is abandoned here without trying
        ' WMI; with it off, WMI is still tried, and a successful connection leads to full
        ' discovery.
        If NodeUp() Then
            bNodeUp = True
        Else
            If My.Settings.Monitoring_Dependency Then
                Exit Sub
            End If
        End If

        'Try to connect to the WMI server
        Try
            ' WMI does not accept user credentials for a connection to the local machine, so
            ' "localhost", compared ignoring case, connects as the calling account; any other host
            ' passes the stored username, password and an ntlmdomain authority.
            If StrComp(Me.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                objWMIService2 = objWMIService.ConnectServer(Me.Node_Host, "root\cimv2")
            Else
                ' The skipped argument leaves the locale at its default; a domain of "sales" gives
                ' the authority "ntlmdomain:sales".
                objWMIService2 = objWMIService.ConnectServer(Me.Node_Host, "root\cimv2", Me.Node_Username, Me.Node_Password, , "ntlmdomain:" & Me.Node_Domain)
            End If
            bConnected = True
        Catch ex As Exception

            'See if we can find the machine if it's a domain resource
            If InStr(Me.Node_Domain, ".") Then
                IsDomain = True
            End If
        End Try

        If IsDomain Then
            ' Keeps only the text before the first dot: for "sales.example" InStr gives 6 and Mid
            ' takes 5 characters, "sales". The short form stays in Node_Domain, so the display
            ' name and PutRecord see it too.
            Me.Node_Domain = Mid(Me.Node_Domain, 1, InStr(Me.Node_Domain, ".") - 1)

            ' Repeats the same connection with the short domain; a failure here is swallowed and
            ' leaves bConnected False.
            Try

                If StrComp(Me.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                    objWMIService2 = objWMIService.ConnectServer(Me.Node_Host, "root\cimv2")
                Else
                    objWMIService2 = objWMIService.ConnectServer(Me.Node_Host, "root\cimv2", Me.Node_Username, Me.Node_Password, , "ntlmdomain:" & Me.Node_Domain)
                End If

                bConnected = True
            Catch ex As Exception

            End Try
        End If

        'End the discovery process if we cannot connect to the server, and it's offline.
        If Not bNodeUp Then
            ' Neither reachable nor connected, so nothing is saved.
            If Not bConnected Then
                Exit Sub
            End If
        End If


        If bNodeUp Then

            'If our initial connection fails, we need to set the node to a ping-only class with
            'all ping-only defaults (no alerts, include in Internet stats, etc)
            If Not bConnected Then
                ' Class 2 marks a node that passed NodeUp but could not be inventoried; its
                ' display name joins host and domain with an underscore, so "srv01" and "sales"
                ' give "srv01_sales".
                Me.Node_Class = 2
                Me.Node_Monitored = True
                Me.Node_DisplayName = Me.Node_Host & "_" & Me.Node_Domain
                ' Runs after the fields above are set, so any of them it also sets ends up with
                ' its value.
                SetPingableDeviceDefaults()

                sComment = PutRecord

                Exit Sub
            End If

        End If

        'Pull AD Roles
        If bConnected Then
            Try
                ' Node_Roles is cleared before the loop so roles from an earlier discovery do not
                ' pile up, since every match below appends to it.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_ComputerSystem")
                Me.Node_Roles = ""
                For Each objItem In objItems
                    ' DomainRole values 0 to 5 map to the labels below and any other value adds
                    ' nothing. Each label gets an "<LI>" prefix, and the two "Workstation" labels
                    ' are what the class decision at the end looks for.
                    Select Case objItem.DomainRole
                        Case 0                  'Determine whether it's a member or standalone server
                            Me.Node_Roles = Me.Node_Roles & "<LI>Standalone Workstation"
                        Case 1
                            Me.Node_Roles = Me.Node_Roles & "<LI>Member Workstation"
                        Case 2
                            Me.Node_Roles = Me.Node_Roles & "<LI>Standalone Server"
                        Case 3
                            Me.Node_Roles = Me.Node_Roles & "<LI>Member Server"
                        Case 4
                            Me.Node_Roles = Me.Node_Roles & "<LI>Backup Domain Controller"
                        Case 5
                            Me.Node_Roles = Me.Node_Roles & "<LI>Primary Domain Controller"
                    End Select


                    Dim intRoles As Integer = 0
                    ' Every entry of the Roles array equal to "sqlserver", ignoring case, adds a
                    ' database label. If Roles comes back as Nothing, UBound throws and the outer
                    ' Catch replaces all roles with "Unavailable".
                    For intRoles = 0 To UBound(objItem.Roles)
                        'Find other Roles
                        If StrComp(objItem.Roles(intRoles).ToString, "sqlserver", CompareMethod.Text) = 0 Then
                            Me.Node_Roles = Me.Node_Roles & "<LI>" & "SQL Database Server"
                        End If
                    Next
                Next

                'FEATURE:  See if we can find any third party scripted Roles
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_Service")
                ' roles.pat is reopened and read from its start for every service on the host;
                ' without the file this loop adds nothing.
                For Each objItem In objItems
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\roles.pat") Then
                        Using fs As New System.IO.FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
                            Using fr As New System.IO.StreamReader(fs)
                                Do While fr.EndOfStream = False                         'Cycle through every line in the file
                                    Dim strLine As String
                                    Dim aryServiceName As Array

                                    strLine = fr.ReadLine

                                    ' Each line is read as "pattern,label": field 0 is looked for
                                    ' anywhere in the service caption, ignoring case, and field 1
                                    ' is the role label. A line without a comma throws when its
                                    ' pattern matches, because index 1 does not exist, and the
                                    ' outer Catch then sets the roles to "Unavailable".
                                    aryServiceName = Split(strLine, ",")                'Parse out the buffer into an array

                                    If InStr(objItem.Caption.ToString, aryServiceName(0), CompareMethod.Text) Then
                                        'we found a match!
                                        If InStr(Me.Node_Roles, aryServiceName(1), CompareMethod.Text) = 0 Then
                                            Me.Node_Roles += "<LI>" & aryServiceName(1)
                                        End If
                                    End If
                                Loop

                                'Kill file handles open
                                fr.Close()
                                fs.Close()
                            End Using
                        End Using
                    End If

                Next


            Catch ex As Exception
                'There was an error with the query.  This may pertain to AD roles, or general services.  Either way,
                'There was an issue
                Me.Node_Roles = "Unavailable"
                ' A failure in either query discards the roles gathered so far; "Unavailable"
                ' contains no "workstation", so such a node is later classed as a server.
                SRLog(ex.Message, LogType.System)
            End Try

            'Get the node's name
            Try
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_ComputerSystem")
                Me.Node_DisplayName = ""

                ' If the query returns more than one row, the last row's name is kept.
                For Each objItem In objItems
                    'Check to see if we're using a Fully Qualified Domain Name
                    'Rather than just a hostname
                    If InStr(Me.Node_Domain, ".") Then
                        ' The name plus the first label of the domain, lowercased, with
                        ' apostrophes removed. For example, Name "SRV01 " with domain
                        ' "Sales.Example" gives "srv01.sales"; after the retry the domain has no
                        ' dot and the other branch gives the same result.
                        Me.Node_DisplayName = Replace(StrConv(Trim(objItem.Name.ToString) & "." & Mid(Me.Node_Domain, 1, InStr(Me.Node_Domain, ".") - 1), VbStrConv.Lowercase), "'", "")
                        'NODE_DISPLAYNAME is the root name here
                    Else                  'Only a hostname
                        Me.Node_DisplayName = Replace(StrConv(Trim(objItem.Name.ToString) & "." & Me.Node_Domain, VbStrConv.Lowercase), "'", "")
                        'NODE_DISPLAYNAME is the root name here
                    End If

                Next

            Catch ex As Exception
                ' Appends the next value from Rnd, a fraction between 0 and 1, so repeated
                ' failures are unlikely to share one display name.
                Me.Node_DisplayName = "Unavailable" & Rnd(1000000).ToString
                SRLog(ex.Message, LogType.System)
            End Try


            intBIOSQueryFailures = 0
            Try
                ' Each field has its own Try, so one unreadable property falls back to
                ' "Unavailable" or 0 without losing the others. IIf evaluates both branches, so
                ' each property is read twice and a failure in either read lands in the Catch.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_BIOS")
                For Each objItem In objItems
                    Try
                        System_BIOSCaption = IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString))
                    Catch ex As Exception
                        System_BIOSCaption = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        System_BIOSSerialNumber = IIf(Trim(objItem.SerialNumber.ToString) = "", "Unavailable", Trim(objItem.SerialNumber.ToString))
                    Catch ex As Exception
                        System_BIOSSerialNumber = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' Gets the same BIOS SerialNumber value that System_BIOSSerialNumber gets.
                        System_SerialNumber = IIf(Trim(objItem.SerialNumber.ToString) = "", "Unavailable", Trim(objItem.SerialNumber.ToString))
                    Catch ex As Exception
                        System_SerialNumber = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try
                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            intBIOSQueryFailures = 0
            Try
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_ComputerSystem")
                For Each objItem In objItems

                    Try
                        System_Manufacturer = IIf(Trim(objItem.Manufacturer.ToString) = "", "Unavailable", Trim(objItem.Manufacturer.ToString))
                    Catch ex As Exception
                        System_Manufacturer = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        System_Model = IIf(Trim(objItem.Model.ToString) = "", "Unavailable", Trim(objItem.Model.ToString))
                    Catch ex As Exception
                        System_Model = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' PCSystemTypeConv turns the numeric PCSystemType into text, and an empty
                        ' result is stored as "Unavailable".
                        System_SystemForm = IIf(PCSystemTypeConv(objItem.PCSystemType) = "", "Unavailable", PCSystemTypeConv(objItem.PCSystemType))
                    Catch ex As Exception
                        System_SystemForm = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        System_MachineType = IIf(Trim(objItem.SystemType.ToString) = "", "Unavailable", Trim(objItem.SystemType.ToString))
                    Catch ex As Exception
                        System_MachineType = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' Numeric fields fall back to 0 rather than "Unavailable"; when the value
                        ' is not blank, the raw WMI value is stored, not the trimmed string.
                        System_NumberOfLogicalProcessors = IIf(Trim(objItem.NumberOfLogicalProcessors.ToString) = "", 0, objItem.NumberOfLogicalProcessors)
                    Catch ex As Exception
                        System_NumberOfLogicalProcessors = 0
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        System_NumberOfProcessors = IIf(Trim(objItem.NumberOfProcessors.ToString) = "", 0, objItem.NumberOfProcessors)
                    Catch ex As Exception
                        System_NumberOfProcessors = 0
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' TotalPhysicalMemory is reported by WMI in bytes and is stored unchanged.
                        System_TotalPhysicalMemory = IIf(Trim(objItem.TotalPhysicalMemory.ToString) = "", 0, objItem.TotalPhysicalMemory)
                    Catch ex As Exception
                        System_TotalPhysicalMemory = 0
                        intBIOSQueryFailures += 1
                    End Try

                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            intBIOSQueryFailures = 0
            Try
                ' With several processors the loop runs once for each, and every field keeps the
                ' last processor's value.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_Processor")
                For Each objItem In objItems
                    Try
                        System_ProcessorName = IIf(Trim(objItem.Name.ToString) = "", "Unavailable", Trim(objItem.Name.ToString))
                        Dim intTemp As Integer
                        intTemp = 0
                        ' Collapses runs of spaces, longest first: a run of 13 spaces becomes 1
                        ' plus 3, that is 4, at the 10 step, then 1 at the 4 step. Going from long
                        ' to short lets the remainder of one replacement be caught by a later
                        ' step.
                        For intTemp = 10 To 2 Step -1
                            System_ProcessorName = Replace(System_ProcessorName, StrDup(intTemp, " "), " ")
                        Next
                    Catch ex As Exception
                        System_ProcessorName = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        System_ProcessorDescription = IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString))
                    Catch ex As Exception
                        System_ProcessorDescription = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        System_ProcessorManufacturer = IIf(Trim(objItem.Manufacturer.ToString) = "", "Unavailable", Trim(objItem.Manufacturer.ToString))
                    Catch ex As Exception
                        System_ProcessorManufacturer = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' The DataWidth property, e.g. 32 or 64, is what is stored as the data
                        ' width.
                        System_ProcessorDataWidth = IIf(Trim(objItem.DataWidth.ToString) = "", 0, objItem.DataWidth)
                    Catch ex As Exception
                        System_ProcessorDataWidth = 0
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' MaxClockSpeed is the WMI maximum speed in megahertz.
                        System_ProcessorSpeed = IIf(Trim(objItem.MaxClockSpeed.ToString) = "", 0, objItem.MaxClockSpeed)
                    Catch ex As Exception
                        System_ProcessorSpeed = 0
                        intBIOSQueryFailures += 1
                    End Try

                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            Try
                System_MemoryArrays = ""
                ' Each array becomes "<Tag> has <MemoryDevices> slots/sockets." and arrays are
                ' joined by "<BR>"; Tags "A" and "B" with 4 and 2 devices give "A has 4
                ' slots/sockets.<BR>B has 2 slots/sockets.".
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_PhysicalMemoryArray")
                For Each objItem In objItems
                    If System_MemoryArrays = "" Then
                        System_MemoryArrays = Trim(objItem.Tag) & " has " & Trim(objItem.MemoryDevices) & " slots/sockets."
                    Else
                        System_MemoryArrays = System_MemoryArrays & "<BR>" & Trim(objItem.Tag) & " has " & Trim(objItem.MemoryDevices) & " slots/sockets."
                    End If

                Next

                System_MemorySockets = ""


                ' Each module becomes "locator (size) speedMhz", with the speed part dropped when
                ' Speed is blank, and modules are joined by "<BR>". Capacity goes to ConvertMemory
                ' as a string. This and the array query share one Try, so a failure in the array
                ' query also skips the modules.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_PhysicalMemory")
                For Each objItem In objItems
                    If System_MemorySockets = "" Then
                        If Trim(objItem.Speed.ToString) <> "" Then
                            System_MemorySockets = Trim(objItem.DeviceLocator.ToString) & " (" & ConvertMemory(Trim(objItem.Capacity.ToString)) & ") " & Trim(objItem.Speed.ToString) & "Mhz"
                        Else
                            System_MemorySockets = Trim(objItem.DeviceLocator.ToString) & " (" & ConvertMemory(Trim(objItem.Capacity.ToString)) & ")"
                        End If
                    Else
                        If Trim(objItem.Speed.ToString) <> "" Then
                            System_MemorySockets = System_MemorySockets & "<BR>" & Trim(objItem.DeviceLocator.ToString) & " (" & ConvertMemory(Trim(objItem.Capacity.ToString)) & ") " & Trim(objItem.Speed.ToString) & "Mhz"
                        Else
                            System_MemorySockets = System_MemorySockets & "<BR>" & Trim(objItem.DeviceLocator.ToString) & " (" & ConvertMemory(Trim(objItem.Capacity.ToString)) & ")"
                        End If
                    End If
                Next
            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            'How about Serial ports!
            System_SerialPorts = ""
            Try
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_SerialPort")
                For Each objItem In objItems
                    ' Each port adds "<LI>caption~|~device ID"; a failure ends the loop silently
                    ' and keeps the ports already added.
                    System_SerialPorts += "<LI>" & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" & IIf(Trim(objItem.DeviceID.ToString) = "", "Unavailable", Trim(objItem.DeviceID.ToString))
                Next
            Catch ex As Exception
                'Do nothing on a fail
            End Try

            intBIOSQueryFailures = 0
            Try
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_OperatingSystem")
                For Each objItem In objItems

                    Try
                        OS_Description = IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString))
                    Catch ex As Exception
                        OS_Description = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        OS_Version = IIf(Trim(objItem.Version.ToString) = "", "Unavailable", Trim(objItem.Version.ToString))
                    Catch ex As Exception
                        OS_Version = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' Joins the major and minor service pack numbers with a dot: 2 and 0 give
                        ' "2.0", and a blank part becomes "Unavailable" on its own, for example
                        ' "Unavailable.0".
                        OS_ServicePackVersion = IIf(Trim(objItem.ServicePackMajorVersion.ToString) = "", "Unavailable", Trim(objItem.ServicePackMajorVersion.ToString)) & "." & IIf(Trim(objItem.ServicePackMinorVersion.ToString) = "", "Unavailable", Trim(objItem.ServicePackMinorVersion.ToString))
                    Catch ex As Exception
                        OS_ServicePackVersion = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' ConvertDateTime turns the WMI date value into a date. On failure the
                        ' current time is stored, so a failed read looks like an install or boot
                        ' happening now.
                        OS_InstallDate = ConvertDateTime(objItem.InstallDate)
                    Catch ex As Exception
                        OS_InstallDate = Now
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        OS_BootUpTime = ConvertDateTime(objItem.LastBootUpTime)
                    Catch ex As Exception
                        OS_BootUpTime = Now
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        OS_RegisteredUser = IIf(Trim(objItem.RegisteredUser.ToString) = "", "Unavailable", Trim(objItem.RegisteredUser.ToString))
                    Catch ex As Exception
                        OS_RegisteredUser = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        OS_ProductCode = IIf(Trim(objItem.SerialNumber.ToString) = "", "Unavailable", Trim(objItem.SerialNumber.ToString))
                    Catch ex As Exception
                        OS_ProductCode = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' IIf evaluates CInt even when the value is blank, and CInt of an empty
                        ' string throws, so a blank country code reaches the Catch and becomes 0
                        ' that way.
                        OS_CountryCode = IIf(Trim(objItem.CountryCode.ToString) = "", 0, CInt(objItem.CountryCode.ToString))
                    Catch ex As Exception
                        OS_CountryCode = 0
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        ' Holds the numeric CurrentTimezone value as text; the Win32_TimeZone
                        ' query below appends to it.
                        OS_CurrentTimezone = IIf(Trim(objItem.CurrentTimezone.ToString) = "", "Unavailable", Trim(objItem.CurrentTimezone.ToString))
                    Catch ex As Exception
                        OS_CurrentTimezone = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        OS_SystemDevice = IIf(Trim(objItem.SystemDevice.ToString) = "", "Unavailable", Trim(objItem.SystemDevice.ToString))
                    Catch ex As Exception
                        OS_SystemDevice = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try

                    Try
                        OS_WindowsDirectory = IIf(Trim(objItem.WindowsDirectory.ToString) = "", "Unavailable", Trim(objItem.WindowsDirectory.ToString))
                    Catch ex As Exception
                        OS_WindowsDirectory = "Unavailable"
                        intBIOSQueryFailures += 1
                    End Try
                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try


            Try
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_TimeZone")
                For Each objItem In objItems
                    ' Appends ", " and each time zone caption, so "-300" becomes "-300,
                    ' <caption>". If the assignment above was not reached, the caption is appended
                    ' to whatever the field already held. Failures here are ignored.
                    OS_CurrentTimezone = OS_CurrentTimezone & ", " & Trim(objItem.Caption.ToString)
                Next
            Catch ex As Exception

            End Try


            ' Cleared before the query, so a failed query leaves it empty rather than keeping an
            ' earlier discovery's adapters.
            Interfaces = ""

            Try
                ' Only IP-enabled adapters are read. Each becomes an eleven-field "~|~" record:
                ' two constant 0 fields, description, IP addresses, MAC address, DHCP flag through
                ' ToBin, DHCP server, DNS servers, primary and secondary WINS servers and service
                ' name.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled=TRUE")

                For Each objItem In objItems
                    Dim temp1 As String
                    Dim temp2 As String

                    'Parse out fields for proper string storage
                    temp1 = ""
                    ' Joins the DNS server list with ", ". If the list cannot be read, the bounds
                    ' calls throw, the error is ignored and temp1 stays empty, which is stored as
                    ' "Unavailable".
                    Try
                        Dim intTemp As Integer = 0
                        For intTemp = LBound(objItem.DNSServerSearchOrder) To UBound(objItem.DNSServerSearchOrder)
                            If temp1 = "" Then
                                temp1 = objItem.DNSServerSearchOrder(intTemp)
                            Else
                                temp1 += ", " & objItem.DNSServerSearchOrder(intTemp)
                            End If

                        Next

                    Catch ex As Exception

                    End Try

                    temp2 = ""
                    ' Same join for IPAddress, which can hold several addresses for one adapter.
                    Try
                        Dim intTemp As Integer = 0
                        For intTemp = LBound(objItem.IPAddress) To UBound(objItem.IPAddress)
                            If temp2 = "" Then
                                temp2 = objItem.IPAddress(intTemp)
                            Else
                                temp2 += ", " & objItem.IPAddress(intTemp)
                            End If

                        Next

                    Catch ex As Exception

                    End Try

                    ' An empty Interfaces marks the first record. If building an adapter's record
                    ' throws, that adapter is skipped; when it was the first, Interfaces stays
                    ' empty and the next adapter is written as the first record, without a leading
                    ' "<BR>".
                    If Interfaces = "" Then      'Check to see if this is the first pass
                        'There are no other records, so we must set the initial value.  We're setting the device key to
                        'the value of 0 because we're only using one device at the moment
                        Try

                            Interfaces = "0" & "~|~" & "0" & "~|~" _
                                    & IIf(Trim(objItem.Description.ToString) = "", "Unavailable", Trim(objItem.Description.ToString)) & "~|~" _
                                    & IIf(temp2 = "", "Unavailable", temp2) & "~|~" _
                                    & IIf(Trim(objItem.MACAddress.ToString) = "", "Unavailable", Trim(objItem.MACAddress.ToString)) & "~|~" _
                                    & ToBin(CBool(objItem.DHCPEnabled)) & "~|~" _
                                    & IIf(Trim(objItem.DHCPServer.ToString) = "", "Unavailable", Trim(objItem.DHCPServer.ToString)) & "~|~" _
                                    & IIf(temp1 = "", "Unavailable", temp1) & "~|~" _
                                    & IIf(Trim(objItem.WINSPrimaryServer.ToString) = "", "Unavailable", Trim(objItem.WINSPrimaryServer.ToString)) & "~|~" _
                                    & IIf(Trim(objItem.WINSSecondaryServer.ToString) = "", "Unavailable", Trim(objItem.WINSSecondaryServer.ToString)) & "~|~" _
                                    & IIf(Trim(objItem.ServiceName.ToString) = "", "Unavailable", Trim(objItem.ServiceName.ToString))


                        Catch ex As Exception
                            'Do nothing, this error can happen when Dordalin doesn't have access to registry, because:
                            'A) It's not authenticating properly
                            'B) Remote Registry Services are either DISABLED or DNR
                        End Try
                    Else                            'We already have some records, so we just need to add to them
                        Try

                            'Now we're just appending to the list

                            Interfaces += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                                    & IIf(Trim(objItem.Description.ToString) = "", "Unavailable", Trim(objItem.Description.ToString)) & "~|~" _
                                    & IIf(temp2 = "", "Unavailable", temp2) & "~|~" _
                                    & IIf(Trim(objItem.MACAddress.ToString) = "", "Unavailable", Trim(objItem.MACAddress.ToString)) & "~|~" _
                                    & ToBin(CBool(objItem.DHCPEnabled)) & "~|~" _
                                    & IIf(Trim(objItem.DHCPServer.ToString) = "", "Unavailable", Trim(objItem.DHCPServer.ToString)) & "~|~" _
                                    & IIf(temp1 = "", "Unavailable", temp1) & "~|~" _
                                    & IIf(Trim(objItem.WINSPrimaryServer.ToString) = "", "Unavailable", Trim(objItem.WINSPrimaryServer.ToString)) & "~|~" _
                                    & IIf(Trim(objItem.WINSSecondaryServer.ToString) = "", "Unavailable", Trim(objItem.WINSSecondaryServer.ToString)) & "~|~" _
                                    & IIf(Trim(objItem.ServiceName.ToString) = "", "Unavailable", Trim(objItem.ServiceName.ToString))
                        Catch ex As Exception
                            'Do nothing, this error can happen when Dordalin doesn't have access to registry, because:
                            'A) It's not authenticating properly
                            'B) Remote Registry Services are either DISABLED or DNR
                        End Try
                    End If

                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            InstalledPrinters = ""
            Try
                ' Printer records use eleven fields: two 0 fields, caption, comment, Default,
                ' driver, Local, port, server name, Shared and share name, with the three flags
                ' passed through ToBin. There is no Try for each printer, so one unreadable
                ' printer ends the loop and the printers after it are not recorded.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_Printer")
                For Each objItem In objItems
                    If InstalledPrinters = "" Then      'Check to see if this is the first pass
                        InstalledPrinters = "0" & "~|~" & "0" & "~|~" _
                                    & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" _
                                    & IIf(Trim(objItem.Comment.ToString) = "", "Unavailable", Trim(objItem.Comment.ToString)) & "~|~" _
                                    & ToBin(CBool(objItem.Default)) & "~|~" _
                                    & IIf(Trim(objItem.DriverName.ToString) = "", "Unavailable", Trim(objItem.DriverName.ToString)) & "~|~" _
                                    & ToBin(CBool(objItem.Local)) & "~|~" _
                                    & IIf(Trim(objItem.PortName.ToString) = "", "Unavailable", Trim(objItem.PortName.ToString)) & "~|~" _
                                    & IIf(Trim(objItem.ServerName.ToString) = "", "Unavailable", Trim(objItem.ServerName.ToString)) & "~|~" _
                                    & ToBin(CBool(objItem.Shared)) & "~|~" _
                                    & IIf(Trim(objItem.ShareName.ToString) = "", "Unavailable", Trim(objItem.ShareName.ToString))
                    Else
                        'Append to existing records
                        InstalledPrinters += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                             & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" _
                             & IIf(Trim(objItem.Comment.ToString) = "", "Unavailable", Trim(objItem.Comment.ToString)) & "~|~" _
                             & ToBin(CBool(objItem.Default)) & "~|~" _
                             & IIf(Trim(objItem.DriverName.ToString) = "", "Unavailable", Trim(objItem.DriverName.ToString)) & "~|~" _
                             & ToBin(CBool(objItem.Local)) & "~|~" _
                             & IIf(Trim(objItem.PortName.ToString) = "", "Unavailable", Trim(objItem.PortName.ToString)) & "~|~" _
                             & IIf(Trim(objItem.ServerName.ToString) = "", "Unavailable", Trim(objItem.ServerName.ToString)) & "~|~" _
                             & ToBin(CBool(objItem.Shared)) & "~|~" _
                             & IIf(Trim(objItem.ShareName.ToString) = "", "Unavailable", Trim(objItem.ShareName.ToString))
                    End If
                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            'Drives (only for formatted drives)
            LogicalDisks = ""
            Try
                ' DriveType 3 selects local fixed disks. Each record has seven fields: two 0
                ' fields, drive letter, file system in upper case, volume name, volume serial
                ' number and Size, with 0 for a blank size; a caption "C:" gives the letter "C".
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_LogicalDisk WHERE DriveType = '3'")
                For Each objItem In objItems
                    ' A blank caption skips the disk, so it produces no record.
                    If Trim(objItem.Caption.ToString) <> "" Then                'Only write records for the entity is the caption (drive letter) isn't null
                        If LogicalDisks = "" Then
                            LogicalDisks = "0" & "~|~" & "0" & "~|~" _
                                  & IIf(Left(Trim(objItem.Caption.ToString), 1) = "", "?", Left(Trim(objItem.Caption.ToString), 1)) & "~|~" _
                                  & IIf(Trim(objItem.FileSystem.ToString.ToUpper) = "", "Unavailable", Trim(objItem.FileSystem.ToString.ToUpper)) & "~|~" _
                                  & IIf(Trim(objItem.VolumeName.ToString) = "", "Unavailable", Trim(objItem.VolumeName.ToString)) & "~|~" _
                                  & IIf(Trim(objItem.VolumeSerialNumber.ToString) = "", "Unavailable", Trim(objItem.VolumeSerialNumber.ToString)) & "~|~" _
                                  & IIf(objItem.Size.ToString = "", 0, objItem.Size)
                        Else
                            LogicalDisks += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                                   & IIf(Left(Trim(objItem.Caption.ToString), 1) = "", "?", Left(Trim(objItem.Caption.ToString), 1)) & "~|~" _
                                   & IIf(Trim(objItem.FileSystem.ToString.ToUpper) = "", "Unavailable", Trim(objItem.FileSystem.ToString.ToUpper)) & "~|~" _
                                   & IIf(Trim(objItem.VolumeName.ToString) = "", "Unavailable", Trim(objItem.VolumeName.ToString)) & "~|~" _
                                   & IIf(Trim(objItem.VolumeSerialNumber.ToString) = "", "Unavailable", Trim(objItem.VolumeSerialNumber.ToString)) & "~|~" _
                                   & IIf(objItem.Size.ToString = "", 0, objItem.Size)
                        End If
                    End If
                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            'Removable drives
            RemoveableDisks = ""
            Try
                ' DriveType 2 selects removable disks, written in the same seven-field layout as
                ' the fixed disks.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_LogicalDisk WHERE DriveType = '2'")
                For Each objItem In objItems
                    If Trim(objItem.Caption.ToString) <> "" Then                'Only write records for the entity is the caption (drive letter) isn't null
                        If Me.RemoveableDisks = "" Then
                            Me.RemoveableDisks = "0" & "~|~" & "0" & "~|~" _
                                  & IIf(Left(Trim(objItem.Caption.ToString), 1) = "", "?", Left(Trim(objItem.Caption.ToString), 1)) & "~|~" _
                                  & IIf(Trim(objItem.FileSystem.ToString.ToUpper) = "", "Unavailable", Trim(objItem.FileSystem.ToString.ToUpper)) & "~|~" _
                                  & IIf(Trim(objItem.VolumeName.ToString) = "", "Unavailable", Trim(objItem.VolumeName.ToString)) & "~|~" _
                                  & IIf(Trim(objItem.VolumeSerialNumber.ToString) = "", "Unavailable", Trim(objItem.VolumeSerialNumber.ToString)) & "~|~" _
                                  & IIf(objItem.Size.ToString = "", 0, objItem.Size)
                        Else
                            Me.RemoveableDisks += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                                   & IIf(Left(Trim(objItem.Caption.ToString), 1) = "", "?", Left(Trim(objItem.Caption.ToString), 1)) & "~|~" _
                                   & IIf(Trim(objItem.FileSystem.ToString.ToUpper) = "", "Unavailable", Trim(objItem.FileSystem.ToString.ToUpper)) & "~|~" _
                                   & IIf(Trim(objItem.VolumeName.ToString) = "", "Unavailable", Trim(objItem.VolumeName.ToString)) & "~|~" _
                                   & IIf(Trim(objItem.VolumeSerialNumber.ToString) = "", "Unavailable", Trim(objItem.VolumeSerialNumber.ToString)) & "~|~" _
                                   & IIf(objItem.Size.ToString = "", 0, objItem.Size)
                        End If
                    End If
                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            'Optical Drives
            OpticalDrives = ""
            Try
                ' Optical records hold two 0 fields, caption, drive letter, media type, the
                ' media-loaded flag through ToBin (0 when blank), volume name and serial number. A
                ' drive with a blank Drive value is skipped.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_CDROMDrive")

                For Each objItem In objItems
                    If Trim(objItem.Drive.ToString) <> "" Then                'Only write records for the entity is the caption (drive letter) isn't null

                        If OpticalDrives = "" Then
                            OpticalDrives = "0" & "~|~" & "0" & "~|~" _
                             & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" _
                             & IIf(Left(Trim(objItem.Drive.ToString), 1) = "", "?", Left(Trim(objItem.Drive.ToString), 1)) & "~|~" _
                             & IIf(Trim(objItem.MediaType.ToString) = "", "Unavailable", Trim(objItem.MediaType.ToString)) & "~|~" _
                             & IIf(CStr(objItem.MediaLoaded.ToString) = "", 0, ToBin(CBool(objItem.MediaLoaded))) & "~|~" _
                             & IIf(Trim(objItem.VolumeName.ToString) = "", "Unavailable", Trim(objItem.VolumeName.ToString)) & "~|~" _
                             & IIf(Trim(objItem.VolumeSerialNumber.ToString) = "", "Unavailable", Trim(objItem.VolumeSerialNumber.ToString))

                        Else
                            OpticalDrives += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                         & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" _
                         & IIf(Left(Trim(objItem.Drive.ToString), 1) = "", "?", Left(Trim(objItem.Drive.ToString), 1)) & "~|~" _
                         & IIf(Trim(objItem.MediaType.ToString) = "", "Unavailable", Trim(objItem.MediaType.ToString)) & "~|~" _
                         & IIf(CStr(objItem.MediaLoaded.ToString) = "", 0, ToBin(CBool(objItem.MediaLoaded))) & "~|~" _
                         & IIf(Trim(objItem.VolumeName.ToString) = "", "Unavailable", Trim(objItem.VolumeName.ToString)) & "~|~" _
                         & IIf(Trim(objItem.VolumeSerialNumber.ToString) = "", "Unavailable", Trim(objItem.VolumeSerialNumber.ToString))
                        End If
                    End If
                Next
            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            VideoAdapters = ""
            Try
                ' Each display configuration becomes caption, resolution, bits per pixel and
                ' refresh frequency; width 1024 and height 768 give "1024x768", and a blank
                ' dimension becomes "0".
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_DisplayConfiguration")

                For Each objItem In objItems
                    If VideoAdapters = "" Then
                        VideoAdapters = "0" & "~|~" & "0" & "~|~" _
                             & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" _
                            & IIf(Trim(objItem.PelsWidth.ToString) = "", "0", Trim(objItem.PelsWidth.ToString)) & "x" & IIf(Trim(objItem.PelsHeight.ToString) = "", "0", Trim(objItem.PelsHeight.ToString)) & "~|~" _
                            & IIf(Trim(objItem.BitsPerPel.ToString) = "", 0, objItem.BitsPerPel) & "~|~" _
                            & IIf(Trim(objItem.DisplayFrequency.ToString) = "", 0, objItem.DisplayFrequency)
                    Else
                        VideoAdapters += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                         & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString)) & "~|~" _
                         & IIf(Trim(objItem.PelsWidth.ToString) = "", "0", Trim(objItem.PelsWidth.ToString)) & "x" & IIf(Trim(objItem.PelsHeight.ToString) = "", "0", Trim(objItem.PelsHeight.ToString)) & "~|~" _
                         & IIf(Trim(objItem.BitsPerPel.ToString) = "", 0, objItem.BitsPerPel) & "~|~" _
                         & IIf(Trim(objItem.DisplayFrequency.ToString) = "", 0, objItem.DisplayFrequency)
                    End If

                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            AudioAdapters = ""
            Try
                ' Audio records carry only the two 0 fields and the device caption.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_SoundDevice")

                For Each objItem In objItems
                    If AudioAdapters = "" Then
                        AudioAdapters = "0" & "~|~" & "0" & "~|~" _
                             & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString))
                    Else
                        AudioAdapters += "<BR>" & "0" & "~|~" & "0" & "~|~" _
                         & IIf(Trim(objItem.Caption.ToString) = "", "Unavailable", Trim(objItem.Caption.ToString))
                    End If

                Next

            Catch ex As Exception
                SRLog(ex.Message, LogType.System)
            End Try

            'How long has this system been online?
            Try
                ' SystemUpTime from this performance class is in seconds. If it stays 0, because
                ' no row came back or the row reported 0, uptime becomes the seconds from
                ' OS_BootUpTime to now through WMIDateStringToDate and DateDiff. Any failure
                ' leaves 0.
                objItems = objWMIService2.ExecQuery("SELECT * FROM Win32_PerfFormattedData_PerfOS_System")

                System_Uptime = 0
                For Each objItem In objItems
                    System_Uptime = CLng(objItem.SystemUpTime)
                Next

                If System_Uptime = 0 Then
                    System_Uptime = DateDiff("s", WMIDateStringToDate(OS_BootUpTime), Date.Now)
                End If

            Catch ex As Exception
                System_Uptime = 0

            End Try

            'If the roles mention "workstation", it's a workstation class item.  If not, it's a server class item
            If InStr(Me.Node_Roles, "workstation", CompareMethod.Text) = 0 Then               'We have a server
                Me.Node_Class = 0
                Me.Node_Monitored = True
                sComment = PutRecord

            Else
                Me.Node_Class = 1
                Me.Node_Monitored = My.Settings.Monitoring_WorkstationsDefault         'Use the workstation monitoring default
                sComment = PutRecord
            End If

        End If


    End Sub


End Class
