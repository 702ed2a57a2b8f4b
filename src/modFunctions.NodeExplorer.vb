' Shows one monitored node's stored details as a tree in the main form's node explorer, then loads
' that node's uncleared alerts into the alerts grid. BuildNodeExplorer rebuilds the tree from
' scratch on every call: first a root row, then section header rows under the root, then value
' rows under each header. Rows are added in unbound mode, and each row names its parent by numeric
' id. List-valued properties arrive as delimited strings, which are split here; each item is
' handed to a helper class for parsing. The alert grid is filled from a user-instance SQL Server
' database only when ActiveNode is set, and a failure in either stage is logged through SRLog
' instead of being rethrown.
Imports System.Data.SqlClient
Imports System.Net
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes

Imports DevExpress.XtraCharts

Partial Module modFunctions

#Region "Node Explorer Functions"

    ''' <summary>
    ''' Fills frmMain.tlNodeExplorer for NodeIn and rebinds frmMain.gcNodeAlerts; it returns nothing
    ''' and reports errors only through SRLog. The amount of detail depends on Node_Class: class 2
    ''' gets a short collection and connection summary, and every other class gets the full
    ''' inventory.
    ''' </summary>
    Public Sub BuildNodeExplorer(ByVal NodeIn As clsNode)
        Try
            ' Nodes.Clear runs before BeginUnboundLoad so the tree starts empty. The parent ids
            ' passed to AppendNode below assume the root created next gets id 0 and each later row
            ' takes the next id in turn.
            With frmMain.tlNodeExplorer
                .Nodes.Clear()
                ' Suspends tree updates while rows are added. The matching EndUnboundLoad appears
                ' at the end of this block and again in the Catch, so the tree is not left
                ' suspended after an error.
                .BeginUnboundLoad()

                ' Add node header info
                Select Case NodeIn.Node_Class
                    ' The root row's caption is the display name, and the class only selects image
                    ' index 0, 1 or 2; parent -1 makes the row top-level. A class outside 0 to 2
                    ' adds no root, so the Nodes(0) access near the end raises and the Catch
                    ' handles it.
                    Case 0 : .AppendNode(New Object() {NodeIn.Node_DisplayName, ""}, -1, 0, 0, -1)
                    Case 1 : .AppendNode(New Object() {NodeIn.Node_DisplayName, ""}, -1, 1, 1, -1)
                    Case 2 : .AppendNode(New Object() {NodeIn.Node_DisplayName, ""}, -1, 2, 2, -1)
                End Select

                ' Both branches begin with Collection Information and Connection Details sections,
                ' but this branch shows only the response-time breach count and the host string.
                If NodeIn.Node_Class = 2 Then
                    ' Segment mirrors the id of the most recently appended row, starting at 0 for
                    ' the root. Every AppendNode must be followed by exactly one Segment += 1;
                    ' otherwise every later parent id points at the wrong row.
                    Dim Segment As Integer = 0

                    ' Collection Information
                    .AppendNode(New Object() {"Collection Information", ""}, 0, 3, 3, -1)
                    Segment += 1
                    ' Captured right after the header is appended, so it holds that header's id (1
                    ' here). The rows below therefore become siblings under the header instead of
                    ' nesting under each other.
                    Dim szCollectionInformation As Integer = Segment
                    .AppendNode(New Object() {"Node Added", NodeIn.Node_Added}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Node Last Discovered", NodeIn.Node_Updated}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    ' IIf turns the Boolean into Yes/No text. Both arguments are literals, so IIf
                    ' evaluating both of them has no side effect here.
                    .AppendNode(New Object() {"Monitored", IIf(NodeIn.Node_Monitored = False, "No", "Yes")}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    ' Appends the literal "/3" to the stored count, so a count of 2 shows as
                    ' "2/3".
                    .AppendNode(New Object() {"Response Time Breaches", NodeIn.Node_Breach1 & "/3"}, szCollectionInformation, 19, 19, -1)
                    Segment += 1

                    ' Connection Details
                    .AppendNode(New Object() {"Connection Details", ""}, 0, 4, 4, -1)
                    Segment += 1
                    ' After the root, the Collection Information header and four value rows (ids 0
                    ' to 5), Segment is 6 here, which is the id of the Connection Details header.
                    Dim szConnectionDetails As Integer = Segment
                    .AppendNode(New Object() {"Host Connection String", NodeIn.Node_Host}, szConnectionDetails, 19, 19, -1)
                    Segment += 1
                Else
                    ' Full inventory for every class other than 2. The Collection Information,
                    ' Connection Details, System Information, Operating System, Processors and
                    ' Memory Configuration sections are always added; the other sections appear
                    ' only when their source string is not empty.
                    Dim Segment As Integer = 0

                    ' Collection Information
                    .AppendNode(New Object() {"Collection Information", ""}, 0, 3, 3, -1)
                    Segment += 1
                    Dim szCollectionInformation As Integer = Segment
                    .AppendNode(New Object() {"Node Added", NodeIn.Node_Added}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Node Last Discovered", NodeIn.Node_Updated}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Monitored", IIf(NodeIn.Node_Monitored = False, "No", "Yes")}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Response Time Breaches", NodeIn.Node_Breach1 & "/3"}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    ' The processor, memory and pagefile breach counts use the same "/3" suffix as
                    ' the response-time row.
                    .AppendNode(New Object() {"Processor Utilization Breaches", NodeIn.Node_Breach2 & "/3"}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Memory Utilization Breaches", NodeIn.Node_Breach3 & "/3"}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Pagefile Utilization Breaches", NodeIn.Node_Breach4 & "/3"}, szCollectionInformation, 19, 19, -1)
                    Segment += 1
                    ' SP_Interval is shown unchanged with a " seconds" suffix appended.
                    .AppendNode(New Object() {"Current Smart-Polling Interval", NodeIn.SP_Interval & " seconds"}, szCollectionInformation, 19, 19, -1)
                    Segment += 1

                    ' Connection Details
                    .AppendNode(New Object() {"Connection Details", ""}, 0, 4, 4, -1)
                    Segment += 1
                    Dim szConnectionDetails As Integer = Segment
                    .AppendNode(New Object() {"Host Connection String", NodeIn.Node_Host}, szConnectionDetails, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Domain", NodeIn.Node_Domain}, szConnectionDetails, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Username", NodeIn.Node_Username}, szConnectionDetails, 19, 19, -1)
                    Segment += 1

                    ' Node Roles
                    If NodeIn.Node_Roles <> "" Then
                        ' Added only when Node_Roles is non-empty, so a node without roles gets no
                        ' empty header and Segment is not advanced.
                        .AppendNode(New Object() {"Node Roles", ""}, 0, 5, 5, -1)
                        Segment += 1
                        Dim szNodeRoles As Integer = Segment
                        ' CompareMethod.Binary makes Split match "<LI>" case-sensitively, so
                        ' "<li>" would not separate entries.
                        Dim NodeRoles() As String = Split(NodeIn.Node_Roles, "<LI>", , CompareMethod.Binary)
                        ' Starts at index 1, so the text before the first "<LI>" is skipped. For
                        ' "<LI>A<LI>B", Split gives {"", "A", "B"}, which produces Role1 = A and
                        ' Role2 = B.
                        For ix As Integer = 1 To UBound(NodeRoles)
                            .AppendNode(New Object() {"Role" & ix.ToString, NodeRoles(ix)}, szNodeRoles, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' System Information
                    .AppendNode(New Object() {"System Information", ""}, 0, 6, 6, -1)
                    Segment += 1
                    Dim szSystemInformation As Integer = Segment
                    .AppendNode(New Object() {"BIOS", NodeIn.System_BIOSCaption}, szSystemInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"BIOS Serial Number", NodeIn.System_BIOSSerialNumber}, szSystemInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Manufacturer", NodeIn.System_Manufacturer}, szSystemInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Model", NodeIn.System_Model}, szSystemInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"System Form", NodeIn.System_SystemForm}, szSystemInformation, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Serial Number", NodeIn.System_SerialNumber}, szSystemInformation, 19, 19, -1)
                    Segment += 1

                    ' Serial Devices
                    If NodeIn.System_SerialPorts <> "" Then
                        ' Serial Devices uses header image 20; like roles, the section is skipped
                        ' entirely when System_SerialPorts is empty.
                        .AppendNode(New Object() {"Serial Devices", ""}, 0, 20, 20, -1)
                        Segment += 1
                        Dim szSerialDevices As Integer = Segment
                        ' Uses the same "<LI>" list format as roles, again skipping element 0.
                        Dim SerialDevices() As String = Split(NodeIn.System_SerialPorts, "<LI>", , CompareMethod.Binary)
                        For ix As Integer = 1 To UBound(SerialDevices)
                            ' Each item must contain "~|~" because index 1 is read next. An item
                            ' without it yields a one-element array, and the access throws into
                            ' the Catch, which leaves every later section unbuilt.
                            Dim sdRecord() As String = Split(SerialDevices(ix), "~|~")
                            ' The fields are shown reversed: for "x~|~y", the row caption is y and
                            ' the value column shows x.
                            .AppendNode(New Object() {sdRecord(1), sdRecord(0)}, szSerialDevices, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Operating System Information
                    .AppendNode(New Object() {"Operating System", ""}, 0, 7, 7, -1)
                    Segment += 1
                    Dim szOS_Information As Integer = Segment
                    .AppendNode(New Object() {"Description", NodeIn.OS_Description}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Version", NodeIn.OS_Version}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Service Pack Version", NodeIn.OS_ServicePackVersion}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Install Date/Time", NodeIn.OS_InstallDate}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Bootup Date/Time", NodeIn.OS_BootUpTime}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    ' Divides System_Uptime by 60 twice and rounds to two decimals, so 5400 shows
                    ' as "1.50 hours" and 7200 as "2.00 hours".
                    .AppendNode(New Object() {"System Uptime", FormatNumber((NodeIn.System_Uptime / 60 / 60), 2) & " hours"}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Product Code", NodeIn.OS_ProductCode}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Registered User", NodeIn.OS_RegisteredUser}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"System Device", NodeIn.OS_SystemDevice}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Windows Folder", NodeIn.OS_WindowsDirectory}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Current Timezone", NodeIn.OS_CurrentTimezone}, szOS_Information, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Country Code", NodeIn.OS_CountryCode}, szOS_Information, 19, 19, -1)
                    Segment += 1

                    ' Network Interfaces
                    If NodeIn.Interfaces <> "" Then
                        .AppendNode(New Object() {"Network Interfaces", ""}, 0, 8, 8, -1)
                        Segment += 1
                        Dim szNetworkInterfaces As Integer = Segment
                        ' Unlike the "<LI>" lists, "<BR>"-separated lists are read from index 0,
                        ' so every piece, including the first, becomes an entry.
                        Dim Interfaces() As String = Split(NodeIn.Interfaces, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(Interfaces)
                            ' clsInterface parses one interface record from its text, and its
                            ' properties feed the child rows below.
                            Dim ifRecord As New clsInterface(Interfaces(ix))
                            ' Each interface becomes a sub-header under Network Interfaces with
                            ' image 18, and its id is captured in szInterface. This gives three
                            ' levels: section, interface, property.
                            .AppendNode(New Object() {ifRecord.Description, ""}, szNetworkInterfaces, 18, 18, -1)
                            Segment += 1
                            Dim szInterface As Integer = Segment
                            .AppendNode(New Object() {"IP Addresses", ifRecord.IPAddress}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"MAC Address", ifRecord.MACAddress}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Service Name", ifRecord.ServiceName}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"DHCP Enabled", IIf(ifRecord.DHCPEnabled = False, "No", "Yes")}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"DHCP Server", ifRecord.DHCPServer}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"DNS Servers", ifRecord.DNSServers}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"WINS Primary", ifRecord.WINSPrimary}, szInterface, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"WINS Secondary", ifRecord.WINSSecondary}, szInterface, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Processors
                    .AppendNode(New Object() {"Processors", ""}, 0, 9, 9, -1)
                    Segment += 1
                    Dim szProcessors As Integer = Segment
                    .AppendNode(New Object() {"Name", NodeIn.System_ProcessorName}, szProcessors, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Description", NodeIn.System_ProcessorDescription}, szProcessors, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Manufacturer", NodeIn.System_ProcessorManufacturer}, szProcessors, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Data Width", NodeIn.System_ProcessorDataWidth & "bit"}, szProcessors, 19, 19, -1)
                    Segment += 1
                    ' FormatNumber with zero decimals rounds the value and adds the culture's
                    ' digit grouping, so 2400 shows as "2,400Mhz" with a comma separator.
                    .AppendNode(New Object() {"Maximum Speed", FormatNumber(NodeIn.System_ProcessorSpeed, 0) & "Mhz"}, szProcessors, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Number Of Processors", NodeIn.System_NumberOfProcessors}, szProcessors, 19, 19, -1)
                    Segment += 1

                    ' Memory Configuration
                    .AppendNode(New Object() {"Memory Configuration", ""}, 0, 10, 10, -1)
                    Segment += 1
                    Dim szMemoryConfiguration As Integer = Segment
                    ' Uses the same grouping with no decimals, so the byte count appears as a
                    ' whole number with thousands separators.
                    .AppendNode(New Object() {"Total Physical Memory", FormatNumber(NodeIn.System_TotalPhysicalMemory, 0) & " bytes"}, szMemoryConfiguration, 19, 19, -1)
                    Segment += 1
                    .AppendNode(New Object() {"Memory Arrays", NodeIn.System_MemoryArrays}, szMemoryConfiguration, 19, 19, -1)
                    Segment += 1
                    ' There is no emptiness check here. Split on an empty string returns one empty
                    ' element, so a single "Memory Sockets" row with a blank value is added even
                    ' when nothing is stored. Each socket becomes a sibling row with the same
                    ' caption.
                    Dim memSockets() As String = Split(NodeIn.System_MemorySockets, "<BR>", , CompareMethod.Binary)
                    For ix As Integer = 0 To UBound(memSockets)
                        .AppendNode(New Object() {"Memory Sockets", memSockets(ix)}, szMemoryConfiguration, 19, 19, -1)
                        Segment += 1
                    Next

                    ' Logical Disks
                    If NodeIn.LogicalDisks <> "" Then
                        .AppendNode(New Object() {"Logical Disks", ""}, 0, 11, 11, -1)
                        Segment += 1
                        Dim szLogicalDisks As Integer = Segment
                        ' Each "<BR>" piece is parsed by clsLogicalDisk, and each disk gets its
                        ' own sub-header with four property rows.
                        Dim LogicalDisks() As String = Split(NodeIn.LogicalDisks, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(LogicalDisks)
                            Dim ldRecord As New clsLogicalDisk(LogicalDisks(ix))
                            ' Drive sub-headers reuse their section's image index (11 here, 12 for
                            ' removable and 13 for optical drives) rather than image 18.
                            .AppendNode(New Object() {ldRecord.DriveLetter, ""}, szLogicalDisks, 11, 11, -1)
                            Segment += 1
                            Dim szLogicalDisk As Integer = Segment
                            .AppendNode(New Object() {"Filesystem", ldRecord.FileSystem}, szLogicalDisk, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Volume Label", ldRecord.VolumeLabel}, szLogicalDisk, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Volume Serial Number", ldRecord.VolumeSerialNumber}, szLogicalDisk, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Capacity", FormatNumber(ldRecord.Capacity, 0) & " bytes"}, szLogicalDisk, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Removeable Disks
                    If NodeIn.RemoveableDisks <> "" Then
                        .AppendNode(New Object() {"Removeable Disks", ""}, 0, 12, 12, -1)
                        Segment += 1
                        Dim szRemoveableDisks As Integer = Segment
                        Dim RemoveableDisks() As String = Split(NodeIn.RemoveableDisks, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(RemoveableDisks)
                            Dim ldRecord As New clsRemoveableDisk(RemoveableDisks(ix))
                            ' Same layout as logical disks, with each piece parsed by
                            ' clsRemoveableDisk.
                            .AppendNode(New Object() {ldRecord.DriveLetter, ""}, szRemoveableDisks, 12, 12, -1)
                            Segment += 1
                            Dim szRemoveableDisk As Integer = Segment
                            .AppendNode(New Object() {"Filesystem", ldRecord.FileSystem}, szRemoveableDisk, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Volume Label", ldRecord.VolumeLabel}, szRemoveableDisk, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Volume Serial Number", ldRecord.VolumeSerialNumber}, szRemoveableDisk, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Capacity", FormatNumber(ldRecord.Capacity, 0) & " bytes"}, szRemoveableDisk, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Optical Drives
                    If NodeIn.OpticalDrives <> "" Then
                        .AppendNode(New Object() {"Optical Drives", ""}, 0, 13, 13, -1)
                        Segment += 1
                        Dim szOpticalDrives As Integer = Segment
                        Dim OpticalDrives() As String = Split(NodeIn.OpticalDrives, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(OpticalDrives)
                            Dim ldRecord As New clsOpticalDrive(OpticalDrives(ix))
                            ' Optical drives show description, media type, load state and volume
                            ' details instead of filesystem and capacity.
                            .AppendNode(New Object() {ldRecord.DriveLetter, ""}, szOpticalDrives, 13, 13, -1)
                            Segment += 1
                            Dim szOpticalDrive As Integer = Segment
                            .AppendNode(New Object() {"Description", ldRecord.Description}, szOpticalDrive, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Media Type", ldRecord.MediaType}, szOpticalDrive, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Media Loaded", IIf(ldRecord.MediaLoaded = False, "No", "Yes")}, szOpticalDrive, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Volume Label", ldRecord.VolumeLabel}, szOpticalDrive, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Volume Serial Number", ldRecord.VolumeSerialNumber}, szOpticalDrive, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Video Adapters
                    If NodeIn.VideoAdapters <> "" Then
                        .AppendNode(New Object() {"Video Adapters", ""}, 0, 14, 14, -1)
                        Segment += 1
                        Dim szVideoAdapters As Integer = Segment
                        Dim VideoAdapters() As String = Split(NodeIn.VideoAdapters, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(VideoAdapters)
                            Dim vaRecord As New clsVideoAdapter(VideoAdapters(ix))
                            ' The adapter description serves both as the sub-header caption and as
                            ' the first child row under it.
                            .AppendNode(New Object() {vaRecord.Description, ""}, szVideoAdapters, 18, 18, -1)
                            Segment += 1
                            Dim szVideoAdapter As Integer = Segment
                            .AppendNode(New Object() {"Description", vaRecord.Description}, szVideoAdapter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Resolution", vaRecord.Resolution}, szVideoAdapter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Color Depth", vaRecord.ColorDepth & " bit"}, szVideoAdapter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Refresh Rate", vaRecord.RefreshRate & " Hertz"}, szVideoAdapter, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Audio Adapters
                    If NodeIn.AudioAdapters <> "" Then
                        .AppendNode(New Object() {"Audio Adapters", ""}, 0, 15, 15, -1)
                        Segment += 1
                        Dim szAudioAdapters As Integer = Segment
                        Dim AudioAdapters() As String = Split(NodeIn.AudioAdapters, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(AudioAdapters)
                            Dim aaRecord As New clsAudioAdapter(AudioAdapters(ix))
                            ' Audio adapters get one row each, with no property rows and no
                            ' captured parent id.
                            .AppendNode(New Object() {aaRecord.Description, ""}, szAudioAdapters, 18, 18, -1)
                            Segment += 1
                        Next
                    End If

                    ' Installed Printers
                    If NodeIn.InstalledPrinters <> "" Then
                        .AppendNode(New Object() {"Installed Printers", ""}, 0, 16, 16, -1)
                        Segment += 1
                        Dim szInstalledPrinters As Integer = Segment
                        Dim InstalledPrinters() As String = Split(NodeIn.InstalledPrinters, "<BR>", , CompareMethod.Binary)
                        For ix As Integer = 0 To UBound(InstalledPrinters)
                            Dim ipRecord As New clsInstalledPrinter(InstalledPrinters(ix))
                            ' Printer sub-headers use the printer name and image 16. The property
                            ' rows below, including four Yes/No flags produced by IIf, hang off
                            ' szInstalledPrinter.
                            .AppendNode(New Object() {ipRecord.Name, ""}, szInstalledPrinters, 16, 16, -1)
                            Segment += 1
                            Dim szInstalledPrinter As Integer = Segment
                            .AppendNode(New Object() {"Comment", ipRecord.Comment}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Default Printer", IIf(ipRecord.IsDefault = False, "No", "Yes")}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Driver Name", ipRecord.DriverName}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Local Printer", IIf(ipRecord.IsLocal = False, "No", "Yes")}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Port Name", ipRecord.PortName}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Server Name", ipRecord.ServerName}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Shared", IIf(ipRecord.IsShared = False, "No", "Yes")}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                            .AppendNode(New Object() {"Share Name", ipRecord.ShareName}, szInstalledPrinter, 19, 19, -1)
                            Segment += 1
                        Next
                    End If

                    ' Installed Applications
                    If NodeIn.InstalledApplications <> "" Then
                        .AppendNode(New Object() {"Installed Applications", ""}, 0, 17, 17, -1)
                        Segment += 1
                        Dim szInstalledApplications As Integer = Segment
                        ' Applications are laid out two per row, using both tree columns for names
                        ' instead of the caption/value split used elsewhere.
                        Dim InstalledApplications() As String = Split(NodeIn.InstalledApplications, "<BR>", , CompareMethod.Binary)
                        Dim nodeDisplay As String = ""
                        Dim appDisplay As String = ""
                        For ix As Integer = 0 To UBound(InstalledApplications)
                            Dim iaRecord As New clsInstalledApplication(InstalledApplications(ix))
                            ' nodeDisplay holds the first name of a pair until its partner
                            ' arrives; for A, B, C, the loop emits (A, B) and leaves C pending.
                            If nodeDisplay = "" Then
                                nodeDisplay = iaRecord.Application
                            Else
                                appDisplay = iaRecord.Application
                                ' Image index -1 gives these rows no image. Resetting both holders
                                ' afterwards starts the next pair cleanly.
                                .AppendNode(New Object() {nodeDisplay, appDisplay}, szInstalledApplications, -1, -1, -1)
                                Segment += 1
                                nodeDisplay = ""
                                appDisplay = ""
                            End If
                        Next
                        ' Flushes an odd leftover name, so for A, B, C the last row is (C, "").
                        If nodeDisplay <> "" Then
                            .AppendNode(New Object() {nodeDisplay, ""}, szInstalledApplications, -1, -1, -1)
                            Segment += 1
                        End If
                    End If
                End If

                ' Expand the root node
                .Nodes(0).Expanded = True

                ' Resume the UI
                .EndUnboundLoad()
            End With
        Catch ex As Exception
            ' Ends the unbound load opened above, so the tree repaints with whatever rows were
            ' added before the failure; only the exception message is passed to SRLog.
            frmMain.tlNodeExplorer.EndUnboundLoad()
            SRLog(ex.Message, 0)
        End Try

        ' The alert grid is refreshed only when the module-level ActiveNode string is non-empty;
        ' otherwise it keeps its previous contents. This step runs even if building the tree
        ' failed.
        If ActiveNode <> "" Then
            ' Create SQL connection
            Dim cnDatabase As SqlConnection
            ' Connect_Auth chooses between a SQL login built from the saved username and password
            ' and Windows integrated security. Both strings attach srdb2.mdf from the Data folder
            ' under the application directory as a user instance with catalog srdb2.
            If My.Settings.Connect_Auth = True Then
                ' Data Source is the server and instance joined by a backslash, so server "HOST"
                ' and instance "INST" give "HOST\INST".
                cnDatabase = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                cnDatabase = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                ' Fill the dataset for Node Alerts
                With frmMain
                    ' The grid is unbound and its columns cleared before rebinding, so no columns
                    ' from an earlier binding remain. If the query below fails, the grid is left
                    ' unbound.
                    .gcNodeAlerts.DataSource = Nothing
                    .viewNodeAlerts.Columns.Clear()
                    ' Selects only uncleared alerts for this node, joined to Nodes and Groups for
                    ' display names. Occurred is converted with style 121, a fixed-width,
                    ' year-first text timestamp, so ORDER BY on that text alias still sorts newest
                    ' first.
                    Dim cmdNodeAlerts As New SqlDataAdapter("SELECT CONVERT(varchar,Alerts.Occurred,121) AS Occurred,Groups.Name AS GroupName,Nodes.Node_DisplayName AS NodeName,Alerts.AlertSummary AS Summary,Alerts.AlertDetail AS Detail FROM Alerts INNER JOIN Nodes ON Alerts.NodeID = Nodes.NodeID INNER JOIN Groups ON Alerts.GroupID = Groups.GroupID WHERE Alerts.Cleared = 0 AND Alerts.NodeID = @NodeID ORDER BY Occurred DESC", cnDatabase)
                    ' NodeID is passed as a parameter rather than being concatenated into the SQL
                    ' text.
                    cmdNodeAlerts.SelectCommand.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
                    Dim dsNodeAlerts As New DataSet
                    ' The connection is never opened explicitly, because Fill opens a closed
                    ' connection and closes it again when done.
                    cmdNodeAlerts.Fill(dsNodeAlerts)
                    ' Fill places the result in the data set's first table, which becomes the
                    ' grid's data source.
                    .gcNodeAlerts.DataSource = dsNodeAlerts.Tables(0)
                End With
            Catch ex As Exception
                ' Connection and query failures are logged the same way as tree failures and are
                ' not rethrown, so the caller cannot tell whether the alerts loaded.
                SRLog(ex.Message, 0)
            End Try
        End If
    End Sub

#End Region

End Module
