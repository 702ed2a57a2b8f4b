' Builds, loads and saves a single group record in a SQL Server database file attached from the
' application's Data folder, and renders a branded HTML report of every node in that group.
' GetRecordByID and GetRecordByName fill the public fields from the Groups table. PutRecord writes
' those fields back, deciding between update and insert by looking the group up by Name, and can
' also push credentials and profile IDs down to the group's nodes. ToHTML uses GroupID and
' BrandingID to select nodes and styling, writes the page, then shows it in the main form's
' browser tab. Each method opens and closes its own connection built from My.Settings, so the
' public fields are the only state the methods share.
Imports System.Data.SqlClient

''' <summary>
''' The public fields mirror one row of Groups. They hold their defaults until a lookup finds a row,
''' and a lookup that finds nothing leaves whatever values were there before.
''' </summary>
Public Class clsGroup
    ''' <summary>
    ''' ToHTML selects nodes by this value, but PutRecord ignores it and matches on Name instead.
    ''' After an insert it is not read back, so it keeps its old value.
    ''' </summary>
    Public GroupID As Long = 0
    ''' <summary>
    ''' Name serves as the lookup key for GetRecordByName and PutRecord. It also becomes the
    ''' report's file name in ToHTML, so its characters end up in a file path.
    ''' </summary>
    Public Name As String = ""
    Public Description As String = ""
    Public Domain As String = ""
    Public Username As String = ""
    Public Password As String = ""
    ''' <summary>
    ''' Selects the branding that ToHTML passes to the HTML writer. PutRecord stores it on the group
    ''' only, not on the nodes.
    ''' </summary>
    Public BrandingID As Long = 0
    ''' <summary>
    ''' PutRecord copies this and ThresholdSetID onto every node of the group when the user agrees.
    ''' Both are concatenated into SQL as numbers.
    ''' </summary>
    Public AlertProfileID As Long = 0
    Public ThresholdSetID As Long = 0

    ''' <summary>
    ''' Queries the group's nodes ordered by class and display name, loads each one fully through
    ''' clsNode, and appends one outer table per node. After the loop it closes the document and
    ''' opens it in the form's browser. If the group has no nodes, nothing is written and the
    ''' browser tab is left unchanged.
    ''' </summary>
    Public Sub ToHTML()
        Try
            ' Each exit path restores the default cursor: the no-rows return, the normal end, and
            ' the outer Catch.
            frmMain.Cursor = Cursors.WaitCursor
            Dim MyBranding As New clsBranding
            ' The branding must be loaded before the writer is built, because clsHTMLOutput
            ' receives it in its constructor.
            MyBranding.GetRecordByID(BrandingID)
            ' The output path is the work folder, then the group name, then ".htm". For example,
            ' Name "Servers" gives fldWork\Servers.htm, so a second report for the same group
            ' targets the same file.
            Dim myOutput As New clsHTMLOutput(fldWork & "\" & Name & ".htm", MyBranding, False)
            Dim mySQLConnection As SqlConnection
            ' When Connect_Auth is True, a SQL login from settings is used; otherwise integrated
            ' Windows security is used. Both variants attach the same .mdf under the application
            ' directory as a user instance.
            If My.Settings.Connect_Auth = True Then
                mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            Try
                ' Opening happens inside the inner Try so that the Finally below closes the
                ' connection even when the query fails.
                mySQLConnection.Open()
                ' Ordering by Node_Class first groups nodes of the same class together,
                ' alphabetical by display name within each class. GroupID is a Long, so only its
                ' digits enter the query text.
                Dim mySQLCommand As New SqlCommand("SELECT * FROM Nodes WHERE GroupID=" & CStr(GroupID) & " ORDER BY Node_Class,Node_DisplayName", mySQLConnection)
                ' With CloseConnection, closing the reader also closes the connection. The Finally
                ' close then covers the paths where the reader is never closed.
                Dim myReader As SqlDataReader = mySQLCommand.ExecuteReader(CommandBehavior.CloseConnection)
                ' HasRows is checked before writing the header, so an empty group produces no HTML
                ' output and returns early at the Else branch.
                If myReader.HasRows = True Then
                    myOutput.CreateHTMLHeader()
                    myOutput.LargeHeading(HtmlText(Name) & ": Group Summary")
                    Do While myReader.Read
                        Dim myNode As New clsNode
                        ' Only NodeID is read from this row. Every displayed field comes from the
                        ' clsNode record loaded by ID, not from the reader's other columns.
                        myNode.GetRecordByID(CLng(myReader.Item("NodeID")))
                        ' Class 2 nodes get a short block with collection information and host
                        ' only; every other class value gets the full inventory below.
                        Select Case myNode.Node_Class
                            Case 2
                                With myOutput
                                    .MediumHeading(HtmlText(myNode.Node_DisplayName))
                                    ' Each node is wrapped in one outer table whose rows contain
                                    ' nested inner tables. Every StartTable here must be matched
                                    ' by an EndTable, and this outer one is closed at the end of
                                    ' its Case.
                                    .StartTable(90, 0, 5, 0)
                                    .PlainText("<tr>")
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Collection Information</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    ' Dates pass through CStr, not HtmlText, so their text follows
                                    ' the current culture's date format.
                                    .TableRecord("<td width='35%' class='smallTextBold'>Node Added:</td><td width='65%' class='smallText'>" & CStr(myNode.Node_Added) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Node Last Updated:</td><td width='65%' class='smallText'>" & CStr(myNode.Node_Updated) & "</td>")
                                    ' A Monitored value of 0 shows "No", and any other value shows
                                    ' "Yes". IIf returns Object, hence the CStr around it.
                                    .TableRecord("<td width='35%' class='smallTextBold'>Monitored:</td><td width='65%' class='smallText'>" & CStr(IIf(myNode.Node_Monitored = 0, "No", "Yes")) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>")
                                    .PlainText("<tr>") 'BEGIN CONNECTION DETAILS
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Connection Details</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td width='35%' class='smallTextBold'>Host Connection String:</td><td width='65%' class='smallText'>" & HtmlText(myNode.Node_Host) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>") 'END CONNECTION DETAILS
                                    .EndTable()
                                End With
                            Case Else
                                With myOutput
                                    .MediumHeading(HtmlText(myNode.Node_DisplayName))
                                    .StartTable(90, 0, 5, 0)
                                    .PlainText("<tr>")
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Collection Information</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td width='35%' class='smallTextBold'>Node Added:</td><td width='65%' class='smallText'>" & CStr(myNode.Node_Added) & "</td>")
                                    ' This branch shows the same Node_Updated value as class 2,
                                    ' but labels it "Last Discovered".
                                    .TableRecord("<td width='35%' class='smallTextBold'>Node Last Discovered:</td><td width='65%' class='smallText'>" & CStr(myNode.Node_Updated) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Monitored:</td><td width='65%' class='smallText'>" & CStr(IIf(myNode.Node_Monitored = 0, "No", "Yes")) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>")
                                    .PlainText("<tr>") 'BEGIN CONNECTION DETAILS
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Connection Details</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td width='35%' class='smallTextBold'>Host Connection String:</td><td width='65%' class='smallText'>" & HtmlText(myNode.Node_Host) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Domain:</td><td width='65%' class='smallText'>" & HtmlText(myNode.Node_Domain) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Username:</td><td width='65%' class='smallText'>" & HtmlText(myNode.Node_Username) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>") 'END CONNECTION DETAILS
                                    ' Optional sections appear only for non-empty strings. VB
                                    ' treats Nothing as equal to "", so a node with no roles data
                                    ' skips the section too.
                                    If myNode.Node_Roles <> "" Then
                                        .PlainText("<tr>") 'BEGIN ROLES
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Node Roles</td>")
                                        .PlainText("<td width='70%'>")
                                        .StartTable(100, 0, 1, 0)
                                        ' Escaping runs first, so each "<LI>" separator is matched
                                        ' here in its escaped form "&lt;LI&gt;" and only then
                                        ' turned into a real "<br>". Reversing the order would
                                        ' escape the inserted tags. Mid(..., 5) drops the leading
                                        ' "<br>" left by the first separator. For example,
                                        ' "<LI>A<LI>B" becomes "&lt;LI&gt;A&lt;LI&gt;B", then
                                        ' "<br>A<br>B", then "A<br>B". The match is
                                        ' case-sensitive, so only an upper-case "LI" is converted.
                                        .TableRecord("<td width='35%' class='smallTextBold'>Node Roles:</td><td width='65%' class='smallText'>" & Mid(Replace(HtmlText(myNode.Node_Roles), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                                        .EndTable()
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END ROLES
                                    End If
                                    .PlainText("<tr>") 'BEGIN SYSTEM INFORMATION
                                    .PlainText("<td width='30%' class='tableHeadingSection'>System Information</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td width='35%' class='smallTextBold'>BIOS:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_BIOSCaption) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>BIOS Serial Number:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_BIOSSerialNumber) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_Manufacturer) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Model:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_Model) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>System Form:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_SystemForm) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Serial Number:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_SerialNumber) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>") 'END SYSTEM INFORMATION
                                    If myNode.System_SerialPorts <> "" Then
                                        .PlainText("<tr>") 'BEGIN SERIAL DEVICES
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Serial Devices</td>")
                                        .PlainText("<td width='70%'>")
                                        .StartTable(100, 0, 1, 0)
                                        ' The "~|~" marker contains nothing HtmlText changes, so
                                        ' it survives escaping and is replaced before the "<LI>"
                                        ' conversion. For example, "<LI>COM1~|~Modem" becomes
                                        ' "&lt;LI&gt;COM1 on Modem", then "<br>COM1 on Modem", and
                                        ' Mid trims that to "COM1 on Modem".
                                        .TableRecord("<td width='35%' class='smallTextBold'>Serial Devices:</td><td width='65%' class='smallText'>" & Mid(Replace(Replace(HtmlText(myNode.System_SerialPorts), "~|~", " on "), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                                        .EndTable()
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END SERIAL DEVICES
                                    End If
                                    .PlainText("<tr>") 'BEGIN OPERATING SYSTEM
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Operating System</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_Description) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Version:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_Version) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Service Pack Version:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_ServicePackVersion) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Install Date/Time:</td><td width='65%' class='smallText'>" & CStr(myNode.OS_InstallDate) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Bootup Date/Time:</td><td width='65%' class='smallText'>" & CStr(myNode.OS_BootUpTime) & "</td>")
                                    ' System_Uptime is treated as seconds and divided by 3600. For
                                    ' example, 90000 becomes 25.00 hours, with group separators
                                    ' from the current culture.
                                    .TableRecord("<td width='35%' class='smallTextBold'>System Uptime:</td><td width='65%' class='smallText'>" & FormatNumber(myNode.System_Uptime / 60 / 60, 2) & " hours</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Product Code:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_ProductCode) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Registered User:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_RegisteredUser) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>System Device:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_SystemDevice) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Windows Folder:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_WindowsDirectory) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Current Timezone:</td><td width='65%' class='smallText'>" & HtmlText(myNode.OS_CurrentTimezone) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Country Code:</td><td width='65%' class='smallText'>" & CStr(myNode.OS_CountryCode) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>") 'END OPERATING SYSTEM
                                    If myNode.Interfaces <> "" Then
                                        .PlainText("<tr>") 'BEGIN NETWORK INTERFACES
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Network Interfaces</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Split matches "<BR>" case-sensitively. Because the
                                        ' string is non-empty here, the array has at least one
                                        ' element and the loop runs at least once. "a<BR>b" yields
                                        ' two interfaces; a trailing "<BR>" yields an empty last
                                        ' entry that is still parsed.
                                        Dim Interfaces As String() = Split(myNode.Interfaces, "<BR>")
                                        ' Assigning Nothing to an Integer gives 0. Each section
                                        ' declares its own Count inside its If block, so the names
                                        ' do not collide.
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(Interfaces)
                                            ' Each entry is parsed by the clsInterface constructor
                                            ' and gets its own inner table, followed by a "<br />"
                                            ' spacer so consecutive interfaces stay visually
                                            ' separate.
                                            Dim myInterface As New clsInterface(Interfaces(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.Description) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>IP Addresses:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.IPAddress) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>MAC Address:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.MACAddress) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Service Name:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.ServiceName) & "</td>")
                                            ' DHCPEnabled follows the same rule as Monitored: 0
                                            ' shows "No", and anything else shows "Yes".
                                            .TableRecord("<td class='smallTextBold' width='35%'>DHCP Enabled:</td><td class='smallText' width='65%'>" & CStr(IIf(myInterface.DHCPEnabled = 0, "No", "Yes")) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>DHCP Server:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.DHCPServer) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>DNS Servers:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.DNSServers) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>WINS Primary:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.WINSPrimary) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>WINS Secondary:</td><td class='smallText' width='65%'>" & HtmlText(myInterface.WINSSecondary) & "</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END NETWORK INTERFACES
                                    End If
                                    .PlainText("<tr>") 'BEGIN PROCESSORS
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Processors</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_ProcessorDescription) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_ProcessorManufacturer) & "</td>")
                                    ' Data width gets a "bit" suffix with no space. Speed is
                                    ' formatted with no decimals, so 2400 shows as "2,400Mhz"
                                    ' under a culture that uses comma grouping.
                                    .TableRecord("<td width='35%' class='smallTextBold'>Data Width:</td><td width='65%' class='smallText'>" & CStr(myNode.System_ProcessorDataWidth) & "bit</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Maximum Speed:</td><td width='65%' class='smallText'>" & FormatNumber(myNode.System_ProcessorSpeed, 0) & "Mhz</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Number Of Processors:</td><td width='65%' class='smallText'>" & CStr(myNode.System_NumberOfProcessors) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>") 'END PROCESSORS
                                    .PlainText("<tr>") 'BEGIN MEMORY CONFIGURATION
                                    .PlainText("<td width='30%' class='tableHeadingSection'>Memory Configuration</td>")
                                    .PlainText("<td width='70%'>")
                                    .StartTable(100, 0, 1, 0)
                                    ' The byte count is shown unscaled, with group separators and
                                    ' no decimals; for example, 8589934592 becomes "8,589,934,592
                                    ' bytes".
                                    .TableRecord("<td width='35%' class='smallTextBold'>Total Physical Memory:</td><td width='65%' class='smallText'>" & FormatNumber(myNode.System_TotalPhysicalMemory, 0) & " bytes</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Memory Arrays:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_MemoryArrays) & "</td>")
                                    .TableRecord("<td width='35%' class='smallTextBold'>Memory Sockets:</td><td width='65%' class='smallText'>" & HtmlText(myNode.System_MemorySockets) & "</td>")
                                    .EndTable()
                                    .PlainText("</td>")
                                    .PlainText("</tr>") 'END MEMORY
                                    If myNode.LogicalDisks <> "" Then
                                        .PlainText("<tr>") 'BEGIN LOGICAL DISKS
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Logical Disks</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Logical disk entries use the same "<BR>" split-and-parse
                                        ' pattern, with clsLogicalDisk reading each piece.
                                        ' Capacity is shown as whole bytes.
                                        Dim LogicalDisks As String() = Split(myNode.LogicalDisks, "<BR>")
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(LogicalDisks)
                                            Dim myLogicalDisk As New clsLogicalDisk(LogicalDisks(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(myLogicalDisk.DriveLetter) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & HtmlText(myLogicalDisk.FileSystem) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(myLogicalDisk.VolumeLabel) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(myLogicalDisk.VolumeSerialNumber) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(myLogicalDisk.Capacity, 0) & " bytes</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END LOGICAL DISKS
                                    End If
                                    If myNode.RemoveableDisks <> "" Then
                                        .PlainText("<tr>") 'BEGIN REMOVEABLE DISK
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Removeable Disks</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Removeable disk entries are parsed by clsRemoveableDisk
                                        ' and shown with the same fields as logical disks.
                                        Dim RemoveableDisks As String() = Split(myNode.RemoveableDisks, "<BR>")
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(RemoveableDisks)
                                            Dim myRemoveableDisk As New clsRemoveableDisk(RemoveableDisks(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(myRemoveableDisk.DriveLetter) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & HtmlText(myRemoveableDisk.FileSystem) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(myRemoveableDisk.VolumeLabel) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(myRemoveableDisk.VolumeSerialNumber) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(myRemoveableDisk.Capacity, 0) & " bytes</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END REMOVEABLE DISK
                                    End If
                                    If myNode.OpticalDrives <> "" Then
                                        .PlainText("<tr>") 'BEGIN OPTICAL DRIVES
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Optical Drives</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Optical drive entries are parsed by clsOpticalDrive.
                                        ' MediaLoaded maps 0 to "No" and any other value to "Yes".
                                        Dim OpticalDrives As String() = Split(myNode.OpticalDrives, "<BR>")
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(OpticalDrives)
                                            Dim myOpticalDrive As New clsOpticalDrive(OpticalDrives(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & HtmlText(myOpticalDrive.DriveLetter) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(myOpticalDrive.Description) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Media Type:</td><td class='smallText' width='65%'>" & HtmlText(myOpticalDrive.MediaType) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Media Loaded:</td><td class='smallText' width='65%'>" & CStr(IIf(myOpticalDrive.MediaLoaded = 0, "No", "Yes")) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & HtmlText(myOpticalDrive.VolumeLabel) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & HtmlText(myOpticalDrive.VolumeSerialNumber) & "</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END OPTICAL DRIVES
                                    End If
                                    If myNode.VideoAdapters <> "" Then
                                        .PlainText("<tr>") 'BEGIN VIDEO ADAPTERS
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Video Adapters</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Video adapter entries are parsed by clsVideoAdapter.
                                        ' Resolution, colour depth and refresh rate are escaped as
                                        ' text rather than formatted as numbers.
                                        Dim VideoAdapters As String() = Split(myNode.VideoAdapters, "<BR>")
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(VideoAdapters)
                                            Dim myVideoAdapter As New clsVideoAdapter(VideoAdapters(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(myVideoAdapter.Description) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Resolution:</td><td class='smallText' width='65%'>" & HtmlText(myVideoAdapter.Resolution) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Color Depth:</td><td class='smallText' width='65%'>" & HtmlText(myVideoAdapter.ColorDepth) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Refresh Rate:</td><td class='smallText' width='65%'>" & HtmlText(myVideoAdapter.RefreshRate) & "</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END VIDEO ADAPTERS
                                    End If
                                    If myNode.AudioAdapters <> "" Then
                                        .PlainText("<tr>") 'BEGIN AUDIO ADAPTERS
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Audio Adapters</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Audio adapter entries are parsed by clsAudioAdapter, and
                                        ' only the description is shown for each one.
                                        Dim AudioAdapters As String() = Split(myNode.AudioAdapters, "<BR>")
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(AudioAdapters)
                                            Dim myAudioAdapter As New clsAudioAdapter(AudioAdapters(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & HtmlText(myAudioAdapter.Description) & "</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END AUDIO ADAPTERS
                                    End If
                                    If myNode.InstalledPrinters <> "" Then
                                        .PlainText("<tr>") 'BEGIN INSTALLED PRINTERS
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Installed Printers</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Printer entries are parsed by clsInstalledPrinter. The
                                        ' default, local and shared flags each map 0 to "No" and
                                        ' anything else to "Yes".
                                        Dim InstalledPrinters As String() = Split(myNode.InstalledPrinters, "<BR>")
                                        Dim Count As Integer = Nothing
                                        For Count = 0 To UBound(InstalledPrinters)
                                            Dim myInstalledPrinter As New clsInstalledPrinter(InstalledPrinters(Count))
                                            .StartTable(100, 0, 1, 0)
                                            .TableRecord("<td class='smallTextBold' width='35%'>Name:</td><td class='smallText' width='65%'>" & HtmlText(myInstalledPrinter.Name) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Comment:</td><td class='smallText' width='65%'>" & HtmlText(myInstalledPrinter.Comment) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Default Printer:</td><td class='smallText' width='65%'>" & CStr(IIf(myInstalledPrinter.IsDefault = 0, "No", "Yes")) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Driver Name:</td><td class='smallText' width='65%'>" & HtmlText(myInstalledPrinter.DriverName) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Local Printer:</td><td class='smallText' width='65%'>" & CStr(IIf(myInstalledPrinter.IsLocal = 0, "No", "Yes")) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Port Name:</td><td class='smallText' width='65%'>" & HtmlText(myInstalledPrinter.PortName) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Server Name:</td><td class='smallText' width='65%'>" & HtmlText(myInstalledPrinter.ServerName) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Shared:</td><td class='smallText' width='65%'>" & CStr(IIf(myInstalledPrinter.IsShared = 0, "No", "Yes")) & "</td>")
                                            .TableRecord("<td class='smallTextBold' width='35%'>Share Name:</td><td class='smallText' width='65%'>" & HtmlText(myInstalledPrinter.ShareName) & "</td>")
                                            .EndTable()
                                            .PlainText("<br />")
                                        Next
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END INSTALLED PRINTERS
                                    End If
                                    If myNode.InstalledApplications <> "" Then
                                        .PlainText("<tr>") 'BEGIN INSTALLED APPLICATIONS
                                        .PlainText("<td width='30%' class='tableHeadingSection'>Installed Applications</td>")
                                        .PlainText("<td width='70%'>")
                                        ' Applications are laid out two per row in a single inner
                                        ' table, instead of one table per entry like the other
                                        ' lists.
                                        Dim InstalledApplications As String() = Split(myNode.InstalledApplications, "<BR>")
                                        Dim Count As Integer = 0
                                        Dim LeftCell As String = ""
                                        Dim RightCell As String = ""
                                        .StartTable(100, 0, 1, 0)
                                        For Count = 0 To UBound(InstalledApplications)
                                            Dim myInterstalledApplication As New clsInstalledApplication(InstalledApplications(Count))
                                            ' An empty LeftCell means no application is waiting
                                            ' for a partner. With A, B and C, A waits, B completes
                                            ' the row "A | B", C waits, and the check after the
                                            ' loop emits C alone. An entry whose name escapes to
                                            ' "" leaves LeftCell empty, so the following entry
                                            ' takes the left cell in its place.
                                            If LeftCell = "" Then
                                                LeftCell = HtmlText(myInterstalledApplication.Application)
                                            Else
                                                RightCell = HtmlText(myInterstalledApplication.Application)
                                                .TableRecord("<td class='extraSmallText' width='50%'>" & LeftCell & "</td><td class='extraSmallText' width='50%'>" & RightCell & "</td>")
                                                LeftCell = ""
                                                RightCell = ""
                                            End If
                                        Next
                                        If LeftCell <> "" Then
                                            ' This handles an odd count. The leftover application
                                            ' is paired with a blank right cell.
                                            .TableRecord("<td class='extraSmallText' width='50%'>" & LeftCell & "</td><td class='smallText' width='50%'> </td>")
                                        End If
                                        .EndTable()
                                        .PlainText("</td>")
                                        .PlainText("</tr>") 'END INSTALLED APPLICATIONS
                                    End If
                                    ' Closes the outer per-node table opened at the start of this
                                    ' Case Else branch.
                                    .EndTable()
                                End With
                        End Select
                    Loop
                    ' The footer is written only on the path where the header was written, after
                    ' every row has been processed.
                    myOutput.CreateHTMLFooter()
                Else
                    frmMain.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' These run only when no exception occurs. On failure the Finally still closes the
                ' connection.
                mySQLCommand.Dispose()
                myReader.Close()
            Catch myException As Exception
                ' After reporting, execution continues past the End Try, so the browser still
                ' navigates to whatever was written before the failure.
                SRError(myException.Message)
            Finally
                mySQLConnection.Close()
            End Try
            ' The generated file is loaded into the main form's browser control, and that tab is
            ' brought to the front.
            frmMain.wbMain.Navigate(myOutput.HTMLFilename)
            frmMain.tabCtrlMain.SelectedTabPage = frmMain.tabBrowser
            frmMain.Cursor = Cursors.Default
        Catch myException As Exception
            frmMain.Cursor = Cursors.Default
            SRError(myException.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills every field from the Groups row with this ID. With no match, the fields stay as they
    ''' were. A DBNull in a column makes CStr or CLng throw, so fields before that column take the
    ''' new values, later ones keep the old ones, and SRError reports the message.
    ''' </summary>
    Public Sub GetRecordByID(ByVal IDIn As Long)
        Dim mySQLConnection As SqlConnection
        If My.Settings.Connect_Auth = True Then
            mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            mySQLConnection.Open()
            ' IDIn is a Long, so only its digits are concatenated into the query.
            Dim mySQLCommand As New SqlCommand("SELECT * FROM Groups WHERE GroupID = " & CStr(IDIn), mySQLConnection)
            Dim myReader As SqlDataReader = mySQLCommand.ExecuteReader(CommandBehavior.CloseConnection)
            If myReader.HasRows = True Then
                ' If several rows matched, the loop would leave the last row's values in the
                ' fields.
                Do While myReader.Read
                    GroupID = CLng(myReader.Item("GroupID"))
                    Name = CStr(myReader.Item("Name"))
                    Description = CStr(myReader.Item("Description"))
                    Domain = CStr(myReader.Item("Domain"))
                    Username = CStr(myReader.Item("Username"))
                    Password = CStr(myReader.Item("Password"))
                    BrandingID = CLng(myReader.Item("BrandingID"))
                    AlertProfileID = CLng(myReader.Item("AlertProfileID"))
                    ThresholdSetID = CLng(myReader.Item("ThresholdSetID"))
                Loop
            End If
            mySQLCommand.Dispose()
            myReader.Close()
        Catch myException As Exception
            SRError(myException.Message)
        Finally
            mySQLConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as GetRecordByID, but matches on Name through a parameter. If(NameIn, "")
    ''' turns Nothing into an empty string, so the parameter always carries a value.
    ''' </summary>
    Public Sub GetRecordByName(ByVal NameIn As String)
        Dim mySQLConnection As SqlConnection
        If My.Settings.Connect_Auth = True Then
            mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            mySQLConnection.Open()
            Dim mySQLCommand As New SqlCommand("SELECT * FROM Groups WHERE Name = @Name", mySQLConnection)
            mySQLCommand.Parameters.AddWithValue("@Name", If(NameIn, ""))
            Dim myReader As SqlDataReader = mySQLCommand.ExecuteReader(CommandBehavior.CloseConnection)
            If myReader.HasRows = True Then
                Do While myReader.Read
                    GroupID = CLng(myReader.Item("GroupID"))
                    Name = CStr(myReader.Item("Name"))
                    Description = CStr(myReader.Item("Description"))
                    Domain = CStr(myReader.Item("Domain"))
                    Username = CStr(myReader.Item("Username"))
                    Password = CStr(myReader.Item("Password"))
                    BrandingID = CLng(myReader.Item("BrandingID"))
                    AlertProfileID = CLng(myReader.Item("AlertProfileID"))
                    ThresholdSetID = CLng(myReader.Item("ThresholdSetID"))
                Loop
            End If
            mySQLCommand.Dispose()
            myReader.Close()
        Catch myException As Exception
            SRError(myException.Message)
        Finally
            mySQLConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the fields and returns a status string: "New" after an insert, "Update" after an
    ''' update, "Cancel" when the user declines, or an exception message on failure. Callers must
    ''' compare the returned text to tell these cases apart. The method runs in two phases on one
    ''' connection: a lookup by Name, then the write.
    ''' </summary>
    Public Function PutRecord() As String
        Dim mySQLConnection As SqlConnection
        Dim mySQLCommand As SqlCommand
        Dim Exists As Boolean = False
        Dim ID As Long = 0
        If My.Settings.Connect_Auth = True Then
            mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConnection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            mySQLConnection.Open()
            ' Existence is decided by Name, not GroupID. Saving after changing Name therefore
            ' inserts a new group rather than renaming the existing one.
            mySQLCommand = New SqlCommand("SELECT * FROM Groups WHERE Name = @Name", mySQLConnection)
            mySQLCommand.Parameters.AddWithValue("@Name", If(Name, ""))
            Dim myReader As SqlDataReader = mySQLCommand.ExecuteReader(CommandBehavior.CloseConnection)
            If myReader.HasRows = True Then
                Exists = True
                ' With duplicate names, ID ends up holding the GroupID of the last matching row.
                Do While myReader.Read
                    ID = CLng(myReader.Item("GroupID"))
                Loop
            End If
            mySQLCommand.Dispose()
            myReader.Close()
        Catch SQLException As Exception
            Return SQLException.Message
        End Try
        Try
            ' The reader was opened with CloseConnection, and closing it at the end of the first
            ' phase closed the connection, so it must be opened again here.
            mySQLConnection.Open()
            If Exists = True Then
                Dim DialogResult As Integer = 0
                ' This is a modal prompt. Answering No returns "Cancel" before anything is
                ' written, including node changes.
                DialogResult = MsgBox("Overwrite existing group properties?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirm")
                If DialogResult = vbYes Then
                    Try
                        ' Name is not in the SET list because it is the matching key. The three
                        ' IDs are concatenated as numbers, while the text fields go through
                        ' parameters, with Nothing replaced by "".
                        mySQLCommand = New SqlCommand("UPDATE Groups SET Description=@Description,Domain=@Domain,Username=@Username,Password=@Password,BrandingID=" & CStr(BrandingID) & ",AlertProfileID=" & CStr(AlertProfileID) & ",ThresholdSetID=" & CStr(ThresholdSetID) & " WHERE GroupID = " & CStr(ID), mySQLConnection)
                        mySQLCommand.Parameters.AddWithValue("@Description", If(Description, ""))
                        mySQLCommand.Parameters.AddWithValue("@Domain", If(Domain, ""))
                        mySQLCommand.Parameters.AddWithValue("@Username", If(Username, ""))
                        mySQLCommand.Parameters.AddWithValue("@Password", If(Password, ""))
                        mySQLCommand.ExecuteNonQuery()
                    Catch SQLException As Exception
                        Return SQLException.Message
                    End Try
                Else
                    Return "Cancel"
                End If
                ' This second prompt is reached only after the group row has been written.
                ' Answering No still returns "Update", and a failure in the node update falls to
                ' the outer Catch after the group change is already saved.
                DialogResult = MsgBox("Overwrite child node properties?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirm")
                If DialogResult = vbYes Then
                    ' Copies the group's domain, credentials and the two profile IDs onto every
                    ' node with this GroupID, replacing their own values. BrandingID is not copied
                    ' to nodes.
                    mySQLCommand = New SqlCommand("UPDATE Nodes SET Node_Domain=@Domain,Node_Username=@Username,Node_Password=@Password,AlertProfileID=" & CStr(AlertProfileID) & ",ThresholdSetID=" & CStr(ThresholdSetID) & " WHERE GroupID = " & CStr(ID), mySQLConnection)
                    mySQLCommand.Parameters.AddWithValue("@Domain", If(Domain, ""))
                    mySQLCommand.Parameters.AddWithValue("@Username", If(Username, ""))
                    mySQLCommand.Parameters.AddWithValue("@Password", If(Password, ""))
                    mySQLCommand.ExecuteNonQuery()
                End If
                SRLog("Group " & Name & " updated.", 0)
                Return "Update"
            Else
                Try
                    ' Name is included here because this is a new row. GroupID is not supplied,
                    ' and the new row's ID is not read back into this object.
                    mySQLCommand = New SqlCommand("INSERT INTO Groups (Name,Description,Domain,Username,Password,BrandingID,AlertProfileID,ThresholdSetID) VALUES(@Name,@Description,@Domain,@Username,@Password," & CStr(BrandingID) & ",'" & CStr(AlertProfileID) & "'," & CStr(ThresholdSetID) & ")", mySQLConnection)
                    mySQLCommand.Parameters.AddWithValue("@Name", If(Name, ""))
                    mySQLCommand.Parameters.AddWithValue("@Description", If(Description, ""))
                    mySQLCommand.Parameters.AddWithValue("@Domain", If(Domain, ""))
                    mySQLCommand.Parameters.AddWithValue("@Username", If(Username, ""))
                    mySQLCommand.Parameters.AddWithValue("@Password", If(Password, ""))
                    mySQLCommand.ExecuteNonQuery()
                    SRLog("Group " & Name & " created.", 0)
                    Return "New"
                Catch SQLException As Exception
                    Return SQLException.Message
                End Try
            End If
        Catch SQLException As Exception
            Return SQLException.Message
        Finally
            ' This Finally runs on every return from the second phase, including the Return
            ' statements inside the nested Try blocks.
            mySQLConnection.Close()
        End Try
    End Function

    ''' <summary>
    ''' Escapes the five HTML-significant characters so database text cannot form markup.
    ''' Convert.ToString maps Nothing and DBNull to "". "&amp;" is replaced first so the entities
    ''' added afterwards are not escaped again. For example, Tom &amp; "Jerry" becomes Tom &amp;amp;
    ''' &amp;quot;Jerry&amp;quot;.
    ''' </summary>
    Private Shared Function HtmlText(ByVal value As Object) As String
        Dim text As String = Convert.ToString(value)
        Return text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;").Replace("'", "&#39;")
    End Function

End Class
