' Builds an HTML report of one node's stored inventory and shows it in the main form's browser
' tab. ToHTML loads the node's group to get a branding ID, loads that branding, and opens a
' clsHTMLOutput on a .htm file in fldWork named after the node. The page is one outer table in
' which each section is a row: a 30% heading cell and a 70% cell holding a nested table. Nodes
' whose Node_Class is 2 get only collection and host details. All other nodes get the full system,
' OS, hardware, network and software inventory, with multi-item fields split on "<BR>" and parsed
' one item at a time. Most values pass through EncodeHtml, and the wait cursor set at the start is
' restored on both the success path and the error path.
Imports System.Data.SqlClient
Imports System.Net

Partial Public Class clsNode

#Region " Public Subs "

    ''' <summary>
    ''' Writes the report file, points the main browser at it and switches to the browser tab;
    ''' returns nothing. Any exception inside the Try is caught, the cursor is reset and only its
    ''' message is passed to SRError. A failure anywhere before the navigation step therefore leaves
    ''' the browser showing whatever it showed before.
    ''' </summary>
    Public Sub ToHTML()

        Try

            ' The wait cursor is set on frmMain itself. Both the normal exit and the Catch assign
            ' Cursors.Default, so any new exit path added here must restore it too.
            frmMain.Cursor = Cursors.WaitCursor

            Dim tmpGroup As New clsGroup

            ' The group is loaded before the branding because the branding ID comes from the group
            ' record. Swapping these two steps would pass an unloaded BrandingID.
            tmpGroup.GetRecordByID(Me.GroupID)

            Dim tmpBranding As New clsBranding

            tmpBranding.GetRecordByID(tmpGroup.BrandingID)

            ' The output path is fldWork, a backslash, the display name and ".htm". For example,
            ' display name "SRV01" maps to fldWork\SRV01.htm, so two nodes with the same display
            ' name map to the same path.
            Dim tmpHTMLOut As New clsHTMLOutput(fldWork & "\" & Me.Node_DisplayName & ".htm", tmpBranding, False)

            ' Only the value 2 selects the short layout; every other Node_Class value falls
            ' through to Case Else and gets the full report.
            Select Case Me.Node_Class

                Case 2

                    With tmpHTMLOut

                        ' The header is written before any body content and the footer last. Every
                        ' StartTable in between is matched by an EndTable before the cell that
                        ' contains it is closed.
                        .CreateHTMLHeader()
                        .LargeHeading(Me.Node_DisplayName)
                        ' This outer table stays open across all section rows and is closed only
                        ' by the EndTable just before the footer.
                        .StartTable(90, 0, 5, 0)

                        '//Node Collection Info
                        .PlainText("<tr>")
                        ' Each section follows the same shape: "<tr>", a 30% heading cell, a 70%
                        ' cell holding a nested table, then "</td>" and "</tr>".
                        .PlainText("<td width='30%' class='tableHeadingSection'>Collection Information</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        ' Node_Added and Node_Updated are joined by plain string concatenation
                        ' rather than through EncodeHtml, so they appear in their default string
                        ' form.
                        .TableRecord("<td width='35%' class='smallTextBold'>Node Added:</td><td width='65%' class='smallText'>" & Me.Node_Added & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Node Last Updated:</td><td width='65%' class='smallText'>" & Me.Node_Updated & "</td>")
                        ' The value is compared with False, so anything not equal to False shows
                        ' as "Yes". IIf evaluates both arms, which is harmless here because both
                        ' are constants.
                        .TableRecord("<td width='35%' class='smallTextBold'>Monitored:</td><td width='65%' class='smallText'>" & IIf(Me.Node_Monitored = False, "No", "Yes") & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        '//Connection Info
                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>Connection Details</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        ' In this short layout only the host string is shown; domain and username
                        ' appear only in the full report.
                        .TableRecord("<td width='35%' class='smallTextBold'>Host Connection String:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.Node_Host) & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        ' Closes the outer table opened after the heading, leaving the footer as
                        ' the last output.
                        .EndTable()

                        .CreateHTMLFooter()

                    End With

                ' The section order in the full report is fixed. Roles, serial devices,
                ' interfaces, disks, drives, adapters, printers and applications are emitted only
                ' when their source string is non-empty. The collection, connection, system, OS,
                ' processor and memory sections always appear, even when their values are blank.
                Case Else

                    With tmpHTMLOut

                        .CreateHTMLHeader()
                        .LargeHeading(Me.Node_DisplayName)
                        ' Only the full report carries the "Node Summary" subheading under the
                        ' display name.
                        .MediumHeading("Node Summary")
                        .StartTable(90, 0, 5, 0)

                        '//Node Collection Info
                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>Collection Information</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        .TableRecord("<td width='35%' class='smallTextBold'>Node Added:</td><td width='65%' class='smallText'>" & Me.Node_Added & "</td>")
                        ' This layout labels the same Node_Updated value "Last Discovered",
                        ' whereas the short layout calls it "Last Updated".
                        .TableRecord("<td width='35%' class='smallTextBold'>Node Last Discovered:</td><td width='65%' class='smallText'>" & Me.Node_Updated & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Monitored:</td><td width='65%' class='smallText'>" & IIf(Me.Node_Monitored = False, "No", "Yes") & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        '//Connection Info
                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>Connection Details</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        .TableRecord("<td width='35%' class='smallTextBold'>Host Connection String:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.Node_Host) & "</td>")
                        ' Domain and username are encoded, so characters such as "<" or "&" in
                        ' them render as text instead of being read as markup.
                        .TableRecord("<td width='35%' class='smallTextBold'>Domain:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.Node_Domain) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Username:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.Node_Username) & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        '//Node Role Info

                        If Me.Node_Roles <> "" Then

                            ' The whole roles row, heading included, is skipped when Node_Roles is
                            ' empty, so no empty section appears.
                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Node Roles</td>")
                            .PlainText("<td width='70%'>")

                            .StartTable(100, 0, 1, 0)
                            ' Node_Roles holds items each introduced by a raw "<LI>" marker. The
                            ' value is encoded first, so every marker reaches this point as
                            ' "&lt;LI&gt;". Only that encoded marker is then swapped for a real
                            ' "<br>" tag. Reversing the order would let EncodeHtml escape the
                            ' inserted tags. The Replace is case-sensitive, so a lowercase "<li>"
                            ' marker stays visible as text. Mid(..., 5) drops the first four
                            ' characters, which is the "<br>" produced by the leading marker. For
                            ' example, "<LI>DNS<LI>DHCP" becomes "DNS<br>DHCP".
                            .TableRecord("<td width='35%' class='smallTextBold'>Node Roles:</td><td width='65%' class='smallText'>" & Mid(Replace(EncodeHtml(Me.Node_Roles), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                            .EndTable()

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//System Info

                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>System Information</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        ' These system rows are always written. EncodeHtml turns Nothing or DBNull
                        ' into "", so a missing value gives an empty cell rather than an exception
                        ' or literal text.
                        .TableRecord("<td width='35%' class='smallTextBold'>BIOS:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_BIOSCaption) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>BIOS Serial Number:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_BIOSSerialNumber) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_Manufacturer) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Model:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_Model) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>System Form:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_SystemForm) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Serial Number:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_SerialNumber) & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        ' The serial devices row exists only when System_SerialPorts has content.
                        If Me.System_SerialPorts <> "" Then

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Serial Devices</td>")
                            .PlainText("<td width='70%'>")

                            .StartTable(100, 0, 1, 0)
                            ' Two replacements follow the encoding: "~|~" becomes " on ", and each
                            ' encoded "&lt;LI&gt;" marker becomes "<br>". Mid(..., 5) then drops
                            ' the leading "<br>". For example, "<LI>COM1~|~Modem" encodes to
                            ' "&lt;LI&gt;COM1~|~Modem", which becomes "<br>COM1 on Modem" and
                            ' finally "COM1 on Modem". HtmlEncode leaves "~" and "|" alone, so the
                            ' "~|~" pattern still matches after encoding.
                            .TableRecord("<td width='35%' class='smallTextBold'>Serial Devices:</td><td width='65%' class='smallText'>" & Mid(Replace(Replace(EncodeHtml(Me.System_SerialPorts), "~|~", " on "), "&lt;LI&gt;", "<br>"), 5) & "</td>")
                            .EndTable()

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//OS Information

                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>Operating System</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_Description) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Version:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_Version) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Service Pack Version:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_ServicePackVersion) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Install Date/Time:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_InstallDate) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Bootup Date/Time:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_BootUpTime) & "</td>")
                        ' System_Uptime is divided by 3600 and labelled hours, which treats it as
                        ' seconds; for example, 90000 becomes "25.00 hours". FormatNumber with 2
                        ' digits always shows two decimals.
                        .TableRecord("<td width='35%' class='smallTextBold'>System Uptime:</td><td width='65%' class='smallText'>" & FormatNumber(Me.System_Uptime / 60 / 60, 2) & " hours</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Product Code:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_ProductCode) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Registered User:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_RegisteredUser) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>System Device:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_SystemDevice) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Windows Folder:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_WindowsDirectory) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Current Timezone:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_CurrentTimezone) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Country Code:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.OS_CountryCode) & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        '//Network Interface info
                        If Me.Interfaces <> "" Then

                            ' The interfaces section splits Me.Interfaces into one string per
                            ' interface and hands each piece to the clsInterface constructor. The
                            ' fields read afterwards come from that object.
                            Dim strInterfaces() As String
                            Dim tmpInterface As clsInterface
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Network Interfaces</td>")
                            .PlainText("<td width='70%'>")

                            ' Split uses a case-sensitive match by default, so only an upper-case
                            ' "<BR>" separates items. Splitting an empty string would still give
                            ' one empty element, which is why the enclosing If checks for ""
                            ' first. A trailing "<BR>" yields a final empty element, and that
                            ' element is still passed to the constructor.
                            strInterfaces = Split(Me.Interfaces, "<BR>")
                            ' UBound gives the last index, so the loop visits every element from
                            ' 0. The guard above ensures there is at least one element.
                            For intI = 0 To UBound(strInterfaces)

                                tmpInterface = New clsInterface(strInterfaces(intI))

                                ' Each interface gets its own nested table followed by a "<br />"
                                ' spacer. All interfaces share the single 70% cell of one section
                                ' row.
                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.Description) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>IP Addresses:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.IPAddress) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>MAC Address:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.MACAddress) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Service Name:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.ServiceName) & "</td>")
                                ' DHCPEnabled is shown as Yes or No with the same rule as
                                ' Monitored: anything not equal to False reads "Yes".
                                .TableRecord("<td class='smallTextBold' width='35%'>DHCP Enabled:</td><td class='smallText' width='65%'>" & IIf(tmpInterface.DHCPEnabled = False, "No", "Yes") & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>DHCP Server:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.DHCPServer) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>DNS Servers:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.DNSServers) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>WINS Primary:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.WINSPrimary) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>WINS Secondary:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpInterface.WINSSecondary) & "</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//Processor Information

                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>Processors</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        .TableRecord("<td width='35%' class='smallTextBold'>Name:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_ProcessorName) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Description:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_ProcessorDescription) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Manufacturer:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_ProcessorManufacturer) & "</td>")
                        ' "bit" is appended with no space, so a width of 64 renders as "64bit".
                        ' EncodeHtml converts the value with CStr first.
                        .TableRecord("<td width='35%' class='smallTextBold'>Data Width:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_ProcessorDataWidth) & "bit</td>")
                        ' FormatNumber with 0 decimals applies the default digit grouping, so 2400
                        ' shows as "2,400Mhz" under a culture that groups with commas.
                        .TableRecord("<td width='35%' class='smallTextBold'>Maximum Speed:</td><td width='65%' class='smallText'>" & FormatNumber(Me.System_ProcessorSpeed, 0) & "Mhz</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Number Of Processors:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_NumberOfProcessors) & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        '//Memory Information

                        .PlainText("<tr>")
                        .PlainText("<td width='30%' class='tableHeadingSection'>Memory Configuration</td>")
                        .PlainText("<td width='70%'>")

                        .StartTable(100, 0, 1, 0)
                        ' Memory is shown in raw bytes with grouping; for example, 8589934592
                        ' becomes "8,589,934,592 bytes".
                        .TableRecord("<td width='35%' class='smallTextBold'>Total Physical Memory:</td><td width='65%' class='smallText'>" & FormatNumber(Me.System_TotalPhysicalMemory, 0) & " bytes</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Memory Arrays:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_MemoryArrays) & "</td>")
                        .TableRecord("<td width='35%' class='smallTextBold'>Memory Sockets:</td><td width='65%' class='smallText'>" & EncodeHtml(Me.System_MemorySockets) & "</td>")
                        .EndTable()

                        .PlainText("</td>")
                        .PlainText("</tr>")

                        '//Logical Disks information
                        If Me.LogicalDisks <> "" Then

                            ' Logical disks follow the interface pattern: split on "<BR>", one
                            ' clsLogicalDisk per piece, one nested table plus spacer per disk.
                            ' These locals are scoped to their If block, so reusing the same names
                            ' in later blocks is legal.
                            Dim strDisks() As String
                            Dim tmpDisk As clsLogicalDisk
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Logical Disks</td>")
                            .PlainText("<td width='70%'>")

                            strDisks = Split(Me.LogicalDisks, "<BR>")
                            For intI = 0 To UBound(strDisks)

                                ' Each piece is handed to clsLogicalDisk's constructor, and the
                                ' row values come from the object it builds.
                                tmpDisk = New clsLogicalDisk(strDisks(intI))

                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.DriveLetter) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.FileSystem) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.VolumeLabel) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.VolumeSerialNumber) & "</td>")
                                ' Capacity goes through FormatNumber rather than EncodeHtml, so it
                                ' is treated as a number and grouped, e.g. 500107862016 becomes
                                ' "500,107,862,016 bytes".
                                .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(tmpDisk.Capacity, 0) & " bytes</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//Removeable Disks information
                        If Me.RemoveableDisks <> "" Then

                            ' Removable disks use the same split-and-table pattern with
                            ' clsRemoveableDisk, and their rows show the same fields as the
                            ' logical disks.
                            Dim strDisks() As String
                            Dim tmpDisk As clsRemoveableDisk
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Removeable Disks</td>")
                            .PlainText("<td width='70%'>")

                            strDisks = Split(Me.RemoveableDisks, "<BR>")
                            For intI = 0 To UBound(strDisks)

                                ' Each piece is handed to clsRemoveableDisk's constructor; the
                                ' rows below read only from that object.
                                tmpDisk = New clsRemoveableDisk(strDisks(intI))

                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.DriveLetter) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Filesystem:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.FileSystem) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.VolumeLabel) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDisk.VolumeSerialNumber) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Capacity:</td><td class='smallText' width='65%'>" & FormatNumber(tmpDisk.Capacity, 0) & " bytes</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If


                        '//Optical Drives information
                        If Me.OpticalDrives <> "" Then

                            ' Optical drives repeat the pattern with clsOpticalDrive, one nested
                            ' table per drive.
                            Dim strDrives() As String
                            Dim tmpDrive As clsOpticalDrive
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Optical Drives</td>")
                            .PlainText("<td width='70%'>")

                            strDrives = Split(Me.OpticalDrives, "<BR>")
                            For intI = 0 To UBound(strDrives)

                                tmpDrive = New clsOpticalDrive(strDrives(intI))

                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Drive Letter:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDrive.DriveLetter) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDrive.Description) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Media Type:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDrive.MediaType) & "</td>")
                                ' MediaLoaded uses the IIf Yes/No rule, so any value not equal to
                                ' False reads "Yes".
                                .TableRecord("<td class='smallTextBold' width='35%'>Media Loaded:</td><td class='smallText' width='65%'>" & IIf(tmpDrive.MediaLoaded = False, "No", "Yes") & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Volume Label:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDrive.VolumeLabel) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Volume Serial Number:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpDrive.VolumeSerialNumber) & "</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//Video Adapter information
                        If Me.VideoAdapters <> "" Then

                            ' Video adapters repeat the pattern with clsVideoAdapter. Resolution,
                            ' color depth and refresh rate are all encoded as text rather than
                            ' formatted as numbers.
                            Dim strAdapters() As String
                            Dim tmpAdapter As clsVideoAdapter
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Video Adapters</td>")
                            .PlainText("<td width='70%'>")

                            strAdapters = Split(Me.VideoAdapters, "<BR>")
                            For intI = 0 To UBound(strAdapters)

                                tmpAdapter = New clsVideoAdapter(strAdapters(intI))

                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpAdapter.Description) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Resolution:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpAdapter.Resolution) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Color Depth:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpAdapter.ColorDepth) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Refresh Rate:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpAdapter.RefreshRate) & "</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//Audio Adapter information
                        If Me.AudioAdapters <> "" Then

                            ' Audio adapters repeat the pattern but show only a description row,
                            ' so each adapter's table has a single row.
                            Dim strAdapters() As String
                            Dim tmpAdapter As clsAudioAdapter
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Audio Adapters</td>")
                            .PlainText("<td width='70%'>")

                            strAdapters = Split(Me.AudioAdapters, "<BR>")
                            For intI = 0 To UBound(strAdapters)

                                tmpAdapter = New clsAudioAdapter(strAdapters(intI))

                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Description:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpAdapter.Description) & "</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//Printer information
                        If Me.InstalledPrinters <> "" Then

                            ' Printers repeat the pattern with clsInstalledPrinter and the widest
                            ' per-item table in the report.
                            Dim strPrinters() As String
                            Dim tmpPrinter As clsInstalledPrinter
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Installed Printers</td>")
                            .PlainText("<td width='70%'>")

                            strPrinters = Split(Me.InstalledPrinters, "<BR>")
                            For intI = 0 To UBound(strPrinters)

                                tmpPrinter = New clsInstalledPrinter(strPrinters(intI))

                                .StartTable(100, 0, 1, 0)
                                .TableRecord("<td class='smallTextBold' width='35%'>Name:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpPrinter.Name) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Comment:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpPrinter.Comment) & "</td>")
                                ' IsDefault, IsLocal and IsShared each use the IIf rule that
                                ' anything not equal to False reads "Yes".
                                .TableRecord("<td class='smallTextBold' width='35%'>Default Printer:</td><td class='smallText' width='65%'>" & IIf(tmpPrinter.IsDefault = False, "No", "Yes") & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Driver Name:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpPrinter.DriverName) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Local Printer:</td><td class='smallText' width='65%'>" & IIf(tmpPrinter.IsLocal = False, "No", "Yes") & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Port Name:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpPrinter.PortName) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Server Name:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpPrinter.ServerName) & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Shared:</td><td class='smallText' width='65%'>" & IIf(tmpPrinter.IsShared = False, "No", "Yes") & "</td>")
                                .TableRecord("<td class='smallTextBold' width='35%'>Share Name:</td><td class='smallText' width='65%'>" & EncodeHtml(tmpPrinter.ShareName) & "</td>")
                                .EndTable()

                                .PlainText("<br />")

                            Next

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '/Installed Application info
                        If Me.InstalledApplications <> "" Then

                            ' Installed applications are laid out two per row. strA holds a name
                            ' waiting for its right-hand partner and strB holds that partner just
                            ' long enough to write the row.
                            Dim strApplications() As String
                            Dim strA As String = ""
                            Dim strB As String = ""
                            Dim tmpApplication As clsInstalledApplication
                            Dim intI As Integer = 0

                            .PlainText("<tr>")
                            .PlainText("<td width='30%' class='tableHeadingSection'>Installed Applications</td>")
                            .PlainText("<td width='70%'>")

                            strApplications = Split(Me.InstalledApplications, "<BR>")
                            ' Unlike the other lists, all applications share one nested table
                            ' opened before the loop. That table has no "<br />" spacers between
                            ' entries.
                            .StartTable(100, 0, 1, 0)
                            For intI = 0 To UBound(strApplications)

                                tmpApplication = New clsInstalledApplication(strApplications(intI))

                                ' An empty strA means the left slot is free. An application whose
                                ' encoded name is empty leaves strA empty, so the next name takes
                                ' the left slot and that entry leaves no blank cell. A non-empty
                                ' name followed by an empty one does produce a row with an empty
                                ' right cell.
                                If strA = "" Then
                                    strA = EncodeHtml(tmpApplication.Application)
                                Else
                                    strB = EncodeHtml(tmpApplication.Application)
                                    ' Once both names are held, the row is written and both
                                    ' holders are cleared, so the next name starts a new row.
                                    .TableRecord("<td class='extraSmallText' width='50%'>" & strA & "</td><td class='extraSmallText' width='50%'>" & strB & "</td>")
                                    strA = ""
                                    strB = ""
                                End If

                            Next

                            ' An odd count leaves one name in strA, which gets a row with a blank
                            ' right cell. For example, five applications give rows (1,2), (3,4)
                            ' and (5, blank).
                            If strA <> "" Then .TableRecord("<td class='extraSmallText' width='50%'>" & strA & "</td><td class='smallText' width='50%'> </td>")

                            ' Closes the shared applications table before its section cell and row
                            ' are closed.
                            .EndTable()

                            .PlainText("</td>")
                            .PlainText("</tr>")

                        End If

                        '//Finish up the table
                        .EndTable()

                        ' The footer follows the EndTable that closes the outer table, and that
                        ' order keeps the nesting balanced.
                        .CreateHTMLFooter()

                    End With

            End Select

            ' Navigation uses the filename reported by the output object, not a path rebuilt here,
            ' and runs after either layout. The tab is switched afterwards so the browser page is
            ' the one brought forward.
            frmMain.wbMain.Navigate(tmpHTMLOut.HTMLFilename)
            frmMain.tabCtrlMain.SelectedTabPage = frmMain.tabBrowser

            ' Restores the cursor on the success path, matching the wait cursor set at the start.
            frmMain.Cursor = Cursors.Default

        Catch ex As Exception

            ' Restores the cursor before reporting, so an error does not leave frmMain showing the
            ' wait cursor.
            frmMain.Cursor = Cursors.Default

            ' Only ex.Message reaches SRError, so the exception type and stack trace are not
            ' passed on.
            SRError(ex.Message)

        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Returns "" for Nothing or DBNull; otherwise it converts the value with CStr and escapes it
    ''' with WebUtility.HtmlEncode. For example, "A&amp;B &lt;x&gt;" becomes "A&amp;amp;B
    ''' &amp;lt;x&amp;gt;". A value CStr cannot convert throws, and inside ToHTML that exception
    ''' lands in its Catch. The method is Shared and reads no instance state.
    ''' </summary>
    Private Shared Function EncodeHtml(ByVal value As Object) As String
        If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
        Return WebUtility.HtmlEncode(CStr(value))
    End Function

End Class
