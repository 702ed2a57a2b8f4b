' Saves one node's collected inventory to the srdb2 database, either updating the existing Nodes
' row or inserting a new one. PutRecord first looks the node up by display name, then writes the
' Nodes row and its child tables on one connection. Each child list arrives as a single string
' with entries separated by "<BR>", and a per-type class parses each entry into the column values.
' Logical disks are matched and updated in place, while the other child tables are deleted and
' rewritten. The method returns "Update", "New" or the text of the exception that stopped it.
Imports System.Data.SqlClient

Partial Public Class clsNode

#Region "Methods"

    ''' <summary>
    ''' The returned string is a status as well as an error channel: "Update" and "New" mean
    ''' success, and any other value is an exception message. Exceptions are not passed to the
    ''' caller, because every failure path sets ErrorMessage and jumps to ExitPoint.
    ''' </summary>
    Public Function PutRecord() As String
        ' Replace any quotes in values that will be jamming an sql command. (eg; some motherboard manufacturers leave single quotes in the BIOS serial number)
        Interfaces = Replace(Interfaces, "'", "")
        ' Each assignment writes the stripped text back to the node's own member, so the object
        ' still holds the quote-free lists after the call returns. Only these eight list strings
        ' are stripped; the scalar members are sent as they are.
        InstalledApplications = Replace(InstalledApplications, "'", "")
        InstalledPrinters = Replace(InstalledPrinters, "'", "")
        LogicalDisks = Replace(LogicalDisks, "'", "")
        RemoveableDisks = Replace(RemoveableDisks, "'", "")
        OpticalDrives = Replace(OpticalDrives, "'", "")
        VideoAdapters = Replace(VideoAdapters, "'", "")
        AudioAdapters = Replace(AudioAdapters, "'", "")

        ' Declare variables to use in doing an update/insert to the database
        Dim SQLCommander As SqlCommand
        ' The connection is created on each call and closed at ExitPoint, so no connection lives
        ' beyond this method.
        Dim SQLConnector As SqlConnection
        Dim NodeExists As Boolean = False
        ' NodeID stays 0 when no Nodes row matches. It is read only in the update branch, which
        ' runs only after a match was found.
        Dim NodeID As Long = 0
        ' Every path to ExitPoint assigns ErrorMessage first, with either a status word or an
        ' exception message, so the returned value is always set.
        Dim ErrorMessage As String

        ' Open a database connection
        If My.Settings.Connect_Auth = True Then
            ' When Connect_Auth is True, a SQL login is built from the stored username and
            ' password; otherwise the Else branch uses Windows integrated security. Both strings
            ' attach srdb2.mdf from the Data folder beside the application as a user instance, so
            ' that file must be at that path for Open to succeed.
            SQLConnector = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SQLConnector = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            ' If this fails, for example because the server can't be reached, the Catch below
            ' returns the exception text before any table is read or written.
            SQLConnector.Open()

            ' Nodes are matched by display name alone, and only the NodeID column of the result is
            ' used.
            SQLCommander = New SqlCommand("SELECT * FROM Nodes WHERE Node_DisplayName = @Node_DisplayName", SQLConnector)
            SQLCommander.Parameters.AddWithValue("@Node_DisplayName", Node_DisplayName & "")

            ' CommandBehavior.CloseConnection means that closing this reader also closes
            ' SQLConnector. That is why the connection is opened again before the write phase
            ' begins.
            Dim datReader As SqlDataReader = SQLCommander.ExecuteReader(CommandBehavior.CloseConnection)
            ' HasRows alone decides whether the node is updated or inserted later on.
            If datReader.HasRows Then
                NodeExists = True
            End If
            ' When several rows share the display name, each Read overwrites NodeID, so the last
            ' row returned is the one that gets updated.
            Do While datReader.Read()
                NodeID = datReader("NodeID")
            Loop

            SQLCommander.Dispose()
            ' Because of the CloseConnection flag, this Close also closes the connection.
            datReader.Close()
        Catch Ex As Exception
            ErrorMessage = Ex.Message
            ' Jumping to ExitPoint skips the write phase entirely, so a failed lookup never goes
            ' on to insert a second copy of the node.
            GoTo ExitPoint
        End Try

        Try
            ' This reopens the connection that the lookup reader closed. If the Open throws, the
            ' outermost Catch reports the message.
            SQLConnector.Open()

            ' NodeExists picks the whole branch. A match leads to an update of the Nodes row plus
            ' a rebuild of its child tables, and no match leads to an insert followed by fresh
            ' child rows.
            If NodeExists = True Then

                ' Node already exists, so do an update...
                Try
                    ' Add this node into the database
                    SQLCommander = New SqlCommand("UPDATE Nodes SET System_Uptime=" & System_Uptime & ",GroupID=" & GroupID & ",AlertProfileID=" & AlertProfileID & ",ThresholdSetID=" & ThresholdSetID & ",SP_Interval=" & SP_Interval & ",SP_Passes=" & SP_Passes & ",LastAppID=" & LastAppID & ",LastSysID=" & LastSysID & ",LastSecID=" & LastSecID & ",Node_DisplayName=@Node_DisplayName,Node_Host=@Node_Host,Node_Domain=@Node_Domain,Node_Username=@Node_Username,Node_Password=@Node_Password,Node_Class=" & Node_Class & ",Node_Monitored=" & ToBin(Node_Monitored) & ",Node_Updated=@Node_Updated,Node_Roles=@Node_Roles,Node_Breach1=" & Node_Breach1 & ",Node_Breach2=" & Node_Breach2 & ",Node_Breach3=" & Node_Breach3 & ",Node_Breach4=" & Node_Breach4 & ",System_BIOSCaption=@System_BIOSCaption,System_BIOSSerialNumber=@System_BIOSSerialNumber,System_Manufacturer=@System_Manufacturer,System_Model=@System_Model,System_SerialNumber=@System_SerialNumber,System_SystemForm=@System_SystemForm,System_MachineType=@System_MachineType,System_NumberOfLogicalProcessors=" & System_NumberOfLogicalProcessors & ",System_NumberOfProcessors=" & System_NumberOfProcessors & ",System_ProcessorName=@System_ProcessorName,System_ProcessorDescription=@System_ProcessorDescription,System_ProcessorManufacturer=@System_ProcessorManufacturer,System_ProcessorDataWidth=" & System_ProcessorDataWidth & ",System_ProcessorSpeed=" & System_ProcessorSpeed & ",System_TotalPhysicalMemory=" & System_TotalPhysicalMemory & ",System_MemoryArrays=@System_MemoryArrays,System_MemorySockets=@System_MemorySockets,System_SerialPorts=@System_SerialPorts,OS_Description=@OS_Description,OS_Version=@OS_Version,OS_ServicePackVersion=@OS_ServicePackVersion,OS_InstallDate=@OS_InstallDate,OS_BootUpTime=@OS_BootUpTime,OS_RegisteredUser=@OS_RegisteredUser,OS_ProductCode=@OS_ProductCode,OS_CountryCode=" & OS_CountryCode & ",OS_CurrentTimeZone=@OS_CurrentTimeZone,OS_SystemDevice=@OS_SystemDevice,OS_WindowsDirectory=@OS_WindowsDirectory WHERE NodeID = " & NodeID, SQLConnector)
                    ' Numeric and flag columns are joined into the UPDATE text as literals, while
                    ' text columns go through the named parameters added here. Each parameter name
                    ' must match a placeholder in the command text. Appending an empty string
                    ' turns a Nothing member into an empty string, so AddWithValue always receives
                    ' a String.
                    SQLCommander.Parameters.AddWithValue("@Node_DisplayName", Node_DisplayName & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Host", Node_Host & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Domain", Node_Domain & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Username", Node_Username & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Password", Node_Password & "")
                    ' Node_Updated takes the text that CurrentTime returns. Node_Added is not in
                    ' this statement, so it keeps the value written when the node was first
                    ' inserted.
                    SQLCommander.Parameters.AddWithValue("@Node_Updated", CurrentTime() & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Roles", Node_Roles & "")
                    SQLCommander.Parameters.AddWithValue("@System_BIOSCaption", System_BIOSCaption & "")
                    SQLCommander.Parameters.AddWithValue("@System_BIOSSerialNumber", System_BIOSSerialNumber & "")
                    SQLCommander.Parameters.AddWithValue("@System_Manufacturer", System_Manufacturer & "")
                    SQLCommander.Parameters.AddWithValue("@System_Model", System_Model & "")
                    SQLCommander.Parameters.AddWithValue("@System_SerialNumber", System_SerialNumber & "")
                    SQLCommander.Parameters.AddWithValue("@System_SystemForm", System_SystemForm & "")
                    SQLCommander.Parameters.AddWithValue("@System_MachineType", System_MachineType & "")
                    SQLCommander.Parameters.AddWithValue("@System_ProcessorName", System_ProcessorName & "")
                    SQLCommander.Parameters.AddWithValue("@System_ProcessorDescription", System_ProcessorDescription & "")
                    SQLCommander.Parameters.AddWithValue("@System_ProcessorManufacturer", System_ProcessorManufacturer & "")
                    SQLCommander.Parameters.AddWithValue("@System_MemoryArrays", System_MemoryArrays & "")
                    SQLCommander.Parameters.AddWithValue("@System_MemorySockets", System_MemorySockets & "")
                    SQLCommander.Parameters.AddWithValue("@System_SerialPorts", System_SerialPorts & "")
                    SQLCommander.Parameters.AddWithValue("@OS_Description", OS_Description & "")
                    SQLCommander.Parameters.AddWithValue("@OS_Version", OS_Version & "")
                    SQLCommander.Parameters.AddWithValue("@OS_ServicePackVersion", OS_ServicePackVersion & "")
                    ' Format renders these dates as text in year-month-day order with a 24-hour
                    ' clock, so an evening boot shows hour 19 rather than 07. The text is passed
                    ' as a string parameter, not as a date value.
                    SQLCommander.Parameters.AddWithValue("@OS_InstallDate", Format(OS_InstallDate, "yyyy-MM-dd HH:mm:ss"))
                    SQLCommander.Parameters.AddWithValue("@OS_BootUpTime", Format(OS_BootUpTime, "yyyy-MM-dd HH:mm:ss"))
                    SQLCommander.Parameters.AddWithValue("@OS_RegisteredUser", OS_RegisteredUser & "")
                    SQLCommander.Parameters.AddWithValue("@OS_ProductCode", OS_ProductCode & "")
                    SQLCommander.Parameters.AddWithValue("@OS_CurrentTimeZone", OS_CurrentTimezone & "")
                    SQLCommander.Parameters.AddWithValue("@OS_SystemDevice", OS_SystemDevice & "")
                    SQLCommander.Parameters.AddWithValue("@OS_WindowsDirectory", OS_WindowsDirectory & "")
                    ' The Nodes row is updated before any child table is touched, so if this
                    ' statement fails the child rows stay as they were and the inner Catch returns
                    ' the message.
                    SQLCommander.ExecuteNonQuery()

                    ' Wipe the related tables completely clean for this node (saves all the fancypants checking for exists or modify/insert/delete operations)
                    SQLCommander = New SqlCommand("DELETE FROM Interfaces WHERE NodeID=" & NodeID, SQLConnector)
                    ' The delete runs even when the new list is empty, so a node that now reports
                    ' no interfaces ends up with none stored.
                    SQLCommander.ExecuteNonQuery()
                    ' This guard matters because splitting an empty string yields one empty entry,
                    ' which would otherwise become a blank row.
                    If Not Interfaces = "" Then
                        ' Example: "A<BR>B<BR>C" splits into three entries and UBound is 2, so the
                        ' loop runs for i = 0, 1 and 2 and inserts three rows. The separator is
                        ' matched case-sensitively, so a lowercase "<br>" would leave the text as
                        ' a single entry.
                        Dim InterfaceArray As Array = Split(Interfaces, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(InterfaceArray)
                            ' clsInterface parses one entry, and its properties supply the column
                            ' values. DHCPEnabled goes through ToBin, and the result is placed
                            ' directly in the statement text.
                            Dim NewInterface As New clsInterface(InterfaceArray(i))
                            ' All interface rows are tied to the NodeID found by the lookup, which
                            ' is the same Nodes row updated above.
                            SQLCommander = New SqlCommand("INSERT INTO Interfaces (NodeID,Description,IPAddress,MACAddress,DHCPEnabled,DHCPServer,DNSServers,WINSPrimary,WINSSecondary,ServiceName) VALUES (" & NodeID & ",@Description,@IPAddress,@MACAddress," & ToBin(NewInterface.DHCPEnabled) & ",@DHCPServer,@DNSServers,@WINSPrimary,@WINSSecondary,@ServiceName)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewInterface.Description & "")
                            SQLCommander.Parameters.AddWithValue("@IPAddress", NewInterface.IPAddress & "")
                            SQLCommander.Parameters.AddWithValue("@MACAddress", NewInterface.MACAddress & "")
                            SQLCommander.Parameters.AddWithValue("@DHCPServer", NewInterface.DHCPServer & "")
                            SQLCommander.Parameters.AddWithValue("@DNSServers", NewInterface.DNSServers & "")
                            SQLCommander.Parameters.AddWithValue("@WINSPrimary", NewInterface.WINSPrimary & "")
                            SQLCommander.Parameters.AddWithValue("@WINSSecondary", NewInterface.WINSSecondary & "")
                            SQLCommander.Parameters.AddWithValue("@ServiceName", NewInterface.ServiceName & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Installed applications follow the same pattern of deleting and reinserting,
                    ' with one row per entry holding only the Application text.
                    SQLCommander = New SqlCommand("DELETE FROM InstalledApplications WHERE NodeID=" & NodeID, SQLConnector)
                    SQLCommander.ExecuteNonQuery()
                    If Not InstalledApplications = "" Then
                        Dim AppsArray As Array = Split(InstalledApplications, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(AppsArray)
                            ' Each entry is handed whole to clsInstalledApplication, and only its
                            ' Application property is stored.
                            Dim NewInstalledApp As New clsInstalledApplication(AppsArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO InstalledApplications (NodeID,Application) VALUES (" & NodeID & ",@Application)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Application", NewInstalledApp.Application & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Printer rows are rebuilt the same way. IsDefault, IsLocal and IsShared pass
                    ' through ToBin into the statement text, while the names, comment and port are
                    ' parameters.
                    SQLCommander = New SqlCommand("DELETE FROM InstalledPrinters WHERE NodeID=" & NodeID, SQLConnector)
                    SQLCommander.ExecuteNonQuery()
                    If Not InstalledPrinters = "" Then
                        Dim PrintersArray As Array = Split(InstalledPrinters, "<BR>")
                        Dim i As Integer = 0
                        ' One INSERT is sent per printer entry, so a list of n entries costs n
                        ' round trips to the server after the delete.
                        For i = 0 To UBound(PrintersArray)
                            Dim NewInstalledPrinter As New clsInstalledPrinter(PrintersArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO InstalledPrinters (NodeID,Name,Comment,IsDefault,DriverName,IsLocal,PortName,ServerName,IsShared,ShareName) VALUES (" & NodeID & ",@Name,@Comment," & ToBin(NewInstalledPrinter.IsDefault) & ",@DriverName," & ToBin(NewInstalledPrinter.IsLocal) & ",@PortName,@ServerName," & ToBin(NewInstalledPrinter.IsShared) & ",@ShareName)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Name", NewInstalledPrinter.Name & "")
                            SQLCommander.Parameters.AddWithValue("@Comment", NewInstalledPrinter.Comment & "")
                            SQLCommander.Parameters.AddWithValue("@DriverName", NewInstalledPrinter.DriverName & "")
                            SQLCommander.Parameters.AddWithValue("@PortName", NewInstalledPrinter.PortName & "")
                            SQLCommander.Parameters.AddWithValue("@ServerName", NewInstalledPrinter.ServerName & "")
                            SQLCommander.Parameters.AddWithValue("@ShareName", NewInstalledPrinter.ShareName & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' At this point we need to be a bit cleverer, because we want to keep disk stats for each storage resource historically & can't just blanket delete the related records and start again each time.
                    If Not LogicalDisks = "" Then
                        ' No delete comes before this block. A disk missing from the new list
                        ' keeps its existing row, and an empty LogicalDisks string leaves all of
                        ' the node's disk rows unchanged.
                        Dim DisksArray As Array = Split(LogicalDisks, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(DisksArray)
                            Dim NewLogicalDisk As New clsLogicalDisk(DisksArray(i))
                            ' tmpIdent is reset to 0 for every disk, and 0 means that no existing
                            ' row was found.
                            Dim tmpIdent As Long = 0
                            ' Does this drive already exist? (we look for this node's mounted drive with the same letter & serial number)
                            SQLCommander = New SqlCommand("SELECT LogicalDiskID FROM LogicalDisks WHERE NodeID = @NodeID AND DriveLetter = @DriveLetter AND VolumeSerialNumber = @VolumeSerialNumber", SQLConnector)
                            ' The lookup matches this node's rows only, so a cloned machine with
                            ' the same letter and serial keeps its own disk row. If several rows
                            ' match, the loop below keeps the last LogicalDiskID read.
                            SQLCommander.Parameters.AddWithValue("@NodeID", NodeID)
                            SQLCommander.Parameters.AddWithValue("@DriveLetter", NewLogicalDisk.DriveLetter & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewLogicalDisk.VolumeSerialNumber & "")
                            ' This reader is opened without CloseConnection, so closing it below
                            ' leaves the connection open for the insert or update that follows. It
                            ' has to be closed before that command runs, because the connection
                            ' carries only one open reader at a time.
                            Dim datReader As SqlDataReader = SQLCommander.ExecuteReader()
                            If datReader.HasRows Then
                                Do While datReader.Read()
                                    tmpIdent = datReader("LogicalDiskID")
                                Loop
                            End If
                            ' The reader is closed on both the match and no-match paths before the
                            ' next command is created.
                            datReader.Close()

                            ' Example: a C: volume whose serial is already stored for this node
                            ' has its row updated in place. A new letter, or a changed serial such
                            ' as after a reformat, finds no match and gets a fresh row.
                            If tmpIdent = 0 Then
                                ' Capacity is placed as text in the VALUES list, while the string
                                ' columns are passed as parameters.
                                SQLCommander = New SqlCommand("INSERT INTO LogicalDisks (NodeID,DriveLetter,FileSystem,VolumeLabel,VolumeSerialNumber,Capacity) VALUES (" & NodeID & ",@DriveLetter,@FileSystem,@VolumeLabel,@VolumeSerialNumber," & NewLogicalDisk.Capacity & ")", SQLConnector)
                                SQLCommander.Parameters.AddWithValue("@DriveLetter", NewLogicalDisk.DriveLetter & "")
                                SQLCommander.Parameters.AddWithValue("@FileSystem", NewLogicalDisk.FileSystem & "")
                                SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewLogicalDisk.VolumeLabel & "")
                                SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewLogicalDisk.VolumeSerialNumber & "")
                                SQLCommander.ExecuteNonQuery()
                            Else
                                ' Update the existing record (by LogicalDiskID!) to handle cases where changes may occur (device paths for volumes, etc)
                                SQLCommander = New SqlCommand("UPDATE LogicalDisks SET NodeID=" & NodeID & ",DriveLetter=@DriveLetter,FileSystem=@FileSystem,VolumeLabel=@VolumeLabel,VolumeSerialNumber=@VolumeSerialNumber,Capacity=" & NewLogicalDisk.Capacity & " WHERE LogicalDiskID=" & tmpIdent, SQLConnector)
                                ' This refreshes the matched disk row's details while keeping
                                ' its LogicalDiskID, so anything keyed on that ID stays attached
                                ' to it.
                                SQLCommander.Parameters.AddWithValue("@DriveLetter", NewLogicalDisk.DriveLetter & "")
                                ' NodeID, DriveLetter and VolumeSerialNumber are written back with
                                ' the values that matched in the lookup, so in practice
                                ' FileSystem, VolumeLabel and Capacity are the columns that
                                ' change.
                                SQLCommander.Parameters.AddWithValue("@FileSystem", NewLogicalDisk.FileSystem & "")
                                SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewLogicalDisk.VolumeLabel & "")
                                SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewLogicalDisk.VolumeSerialNumber & "")
                                SQLCommander.ExecuteNonQuery()
                            End If
                        Next
                    End If

                    ' Unlike logical disks, removable disks are deleted and reinserted on every
                    ' update, so none of their earlier rows survive.
                    SQLCommander = New SqlCommand("DELETE FROM RemoveableDisks WHERE NodeID=" & NodeID, SQLConnector)
                    SQLCommander.ExecuteNonQuery()
                    If Not RemoveableDisks = "" Then
                        Dim FloppysArray As Array = Split(RemoveableDisks, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(FloppysArray)
                            Dim NewRemoveableDisk As New clsRemoveableDisk(FloppysArray(i))
                            ' Capacity is placed directly into the VALUES text, while the letter,
                            ' file system, label and serial are parameters.
                            SQLCommander = New SqlCommand("INSERT INTO RemoveableDisks (NodeID,DriveLetter,FileSystem,VolumeLabel,VolumeSerialNumber,Capacity) VALUES (" & NodeID & ",@DriveLetter,@FileSystem,@VolumeLabel,@VolumeSerialNumber," & NewRemoveableDisk.Capacity & ")", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@DriveLetter", NewRemoveableDisk.DriveLetter & "")
                            SQLCommander.Parameters.AddWithValue("@FileSystem", NewRemoveableDisk.FileSystem & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewRemoveableDisk.VolumeLabel & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewRemoveableDisk.VolumeSerialNumber & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Optical drives follow the same pattern, with MediaLoaded passed through
                    ' ToBin into the statement text.
                    SQLCommander = New SqlCommand("DELETE FROM OpticalDrives WHERE NodeID=" & NodeID, SQLConnector)
                    SQLCommander.ExecuteNonQuery()
                    If Not OpticalDrives = "" Then
                        Dim OpticalArray As Array = Split(OpticalDrives, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(OpticalArray)
                            Dim NewOpticalDrive As New clsOpticalDrive(OpticalArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO OpticalDrives (NodeID,Description,DriveLetter,MediaType,MediaLoaded,VolumeLabel,VolumeSerialNumber) VALUES (" & NodeID & ",@Description,@DriveLetter,@MediaType," & ToBin(NewOpticalDrive.MediaLoaded) & ",@VolumeLabel,@VolumeSerialNumber)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewOpticalDrive.Description & "")
                            SQLCommander.Parameters.AddWithValue("@DriveLetter", NewOpticalDrive.DriveLetter & "")
                            SQLCommander.Parameters.AddWithValue("@MediaType", NewOpticalDrive.MediaType & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewOpticalDrive.VolumeLabel & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewOpticalDrive.VolumeSerialNumber & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' For video adapters, Description and Resolution are parameters, while
                    ' ColorDepth, RefreshRate and Memory are placed directly into the statement as
                    ' text.
                    SQLCommander = New SqlCommand("DELETE FROM VideoAdapters WHERE NodeID=" & NodeID, SQLConnector)
                    SQLCommander.ExecuteNonQuery()
                    If Not VideoAdapters = "" Then
                        Dim VideoAdaptersArray As Array = Split(VideoAdapters, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(VideoAdaptersArray)
                            Dim NewVideoAdapter As New clsVideoAdapter(VideoAdaptersArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO VideoAdapters (NodeID,Description,Resolution,ColorDepth,RefreshRate,Memory) VALUES (" & NodeID & ",@Description,@Resolution," & NewVideoAdapter.ColorDepth & "," & NewVideoAdapter.RefreshRate & "," & NewVideoAdapter.Memory & ")", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewVideoAdapter.Description & "")
                            SQLCommander.Parameters.AddWithValue("@Resolution", NewVideoAdapter.Resolution & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Audio adapters store only a description per entry, after the node's earlier
                    ' rows are deleted.
                    SQLCommander = New SqlCommand("DELETE FROM AudioAdapters WHERE NodeID=" & NodeID, SQLConnector)
                    SQLCommander.ExecuteNonQuery()
                    If Not AudioAdapters = "" Then
                        Dim AudioAdaptersArray As Array = Split(AudioAdapters, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(AudioAdaptersArray)
                            Dim NewAudioAdapter As New clsAudioAdapter(AudioAdaptersArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO AudioAdapters (NodeID,Description) VALUES (" & NodeID & ",@Description)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewAudioAdapter.Description & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Log that this happened
                    SRLog("Node " & Node_DisplayName & " updated.", 0)
                    ' The log call is reached only after every child table has been written, and
                    ' "Update" becomes the method's result.
                    ErrorMessage = "Update"
                    ' Leaving through ExitPoint closes the connection on success the same way as
                    ' on failure.
                    GoTo ExitPoint
                Catch Ex As Exception
                    ' No transaction wraps these statements, so nothing already executed is undone
                    ' here. A failure part-way through leaves the Nodes row updated and only the
                    ' child tables before the failing step rebuilt.
                    ErrorMessage = Ex.Message
                    GoTo ExitPoint
                End Try

            Else

                ' This is a new node - insert it into the database...
                Try
                    ' Add this node into the database
                    SQLCommander = New SqlCommand("INSERT INTO Nodes (System_Uptime,GroupID,AlertProfileID,ThresholdSetID,SP_Interval,SP_Passes,LastAppID,LastSysID,LastSecID,Node_DisplayName,Node_Host,Node_Domain,Node_Username,Node_Password,Node_Class,Node_Monitored,Node_Added,Node_Updated,Node_Roles,Node_Breach1,Node_Breach2,Node_Breach3,Node_Breach4,System_BIOSCaption,System_BIOSSerialNumber,System_Manufacturer,System_Model,System_SerialNumber,System_SystemForm,System_MachineType,System_NumberOfLogicalProcessors,System_NumberOfProcessors,System_ProcessorName,System_ProcessorDescription,System_ProcessorManufacturer,System_ProcessorDataWidth,System_ProcessorSpeed,System_TotalPhysicalMemory,System_MemoryArrays,System_MemorySockets,System_SerialPorts,OS_Description,OS_Version,OS_ServicePackVersion,OS_InstallDate,OS_BootUpTime,OS_RegisteredUser,OS_ProductCode,OS_CountryCode,OS_CurrentTimezone,OS_SystemDevice,OS_WindowsDirectory) VALUES (" & System_Uptime & "," & GroupID & "," & AlertProfileID & "," & ThresholdSetID & "," & SP_Interval & "," & SP_Passes & "," & LastAppID & "," & LastSysID & "," & LastSecID & ",@Node_DisplayName,@Node_Host,@Node_Domain,@Node_Username,@Node_Password," & Node_Class & "," & ToBin(Node_Monitored) & ",@Node_Added,@Node_Updated,@Node_Roles," & Node_Breach1 & "," & Node_Breach2 & "," & Node_Breach3 & "," & Node_Breach4 & ",@System_BIOSCaption,@System_BIOSSerialNumber,@System_Manufacturer,@System_Model,@System_SerialNumber,@System_SystemForm,@System_MachineType," & System_NumberOfLogicalProcessors & "," & System_NumberOfProcessors & ",@System_ProcessorName,@System_ProcessorDescription,@System_ProcessorManufacturer," & System_ProcessorDataWidth & "," & System_ProcessorSpeed & "," & System_TotalPhysicalMemory & ",@System_MemoryArrays,@System_MemorySockets,@System_SerialPorts,@OS_Description,@OS_Version,@OS_ServicePackVersion,@OS_InstallDate,@OS_BootUpTime,@OS_RegisteredUser,@OS_ProductCode," & OS_CountryCode & ",@OS_CurrentTimezone,@OS_SystemDevice,@OS_WindowsDirectory)", SQLConnector)
                    ' The insert follows the same split as the update, with numbers and ToBin
                    ' results placed as literals and text passed as parameters. Node_Added is set
                    ' only in this branch.
                    SQLCommander.Parameters.AddWithValue("@Node_DisplayName", Node_DisplayName & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Host", Node_Host & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Domain", Node_Domain & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Username", Node_Username & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Password", Node_Password & "")
                    ' Node_Added and Node_Updated each call CurrentTime separately rather than
                    ' sharing one value.
                    SQLCommander.Parameters.AddWithValue("@Node_Added", CurrentTime() & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Updated", CurrentTime() & "")
                    SQLCommander.Parameters.AddWithValue("@Node_Roles", Node_Roles & "")
                    SQLCommander.Parameters.AddWithValue("@System_BIOSCaption", System_BIOSCaption & "")
                    SQLCommander.Parameters.AddWithValue("@System_BIOSSerialNumber", System_BIOSSerialNumber & "")
                    SQLCommander.Parameters.AddWithValue("@System_Manufacturer", System_Manufacturer & "")
                    SQLCommander.Parameters.AddWithValue("@System_Model", System_Model & "")
                    SQLCommander.Parameters.AddWithValue("@System_SerialNumber", System_SerialNumber & "")
                    SQLCommander.Parameters.AddWithValue("@System_SystemForm", System_SystemForm & "")
                    SQLCommander.Parameters.AddWithValue("@System_MachineType", System_MachineType & "")
                    SQLCommander.Parameters.AddWithValue("@System_ProcessorName", System_ProcessorName & "")
                    SQLCommander.Parameters.AddWithValue("@System_ProcessorDescription", System_ProcessorDescription & "")
                    SQLCommander.Parameters.AddWithValue("@System_ProcessorManufacturer", System_ProcessorManufacturer & "")
                    SQLCommander.Parameters.AddWithValue("@System_MemoryArrays", System_MemoryArrays & "")
                    SQLCommander.Parameters.AddWithValue("@System_MemorySockets", System_MemorySockets & "")
                    SQLCommander.Parameters.AddWithValue("@System_SerialPorts", System_SerialPorts & "")
                    SQLCommander.Parameters.AddWithValue("@OS_Description", OS_Description & "")
                    SQLCommander.Parameters.AddWithValue("@OS_Version", OS_Version & "")
                    SQLCommander.Parameters.AddWithValue("@OS_ServicePackVersion", OS_ServicePackVersion & "")
                    SQLCommander.Parameters.AddWithValue("@OS_InstallDate", Format(OS_InstallDate, "yyyy-MM-dd HH:mm:ss"))
                    SQLCommander.Parameters.AddWithValue("@OS_BootUpTime", Format(OS_BootUpTime, "yyyy-MM-dd HH:mm:ss"))
                    SQLCommander.Parameters.AddWithValue("@OS_RegisteredUser", OS_RegisteredUser & "")
                    SQLCommander.Parameters.AddWithValue("@OS_ProductCode", OS_ProductCode & "")
                    SQLCommander.Parameters.AddWithValue("@OS_CurrentTimezone", OS_CurrentTimezone & "")
                    SQLCommander.Parameters.AddWithValue("@OS_SystemDevice", OS_SystemDevice & "")
                    SQLCommander.Parameters.AddWithValue("@OS_WindowsDirectory", OS_WindowsDirectory & "")
                    ' The child tables need the new row's NodeID, so this insert must succeed
                    ' before any of them are written.
                    SQLCommander.ExecuteNonQuery()

                    ' Retrieve the new nodeID for this node
                    Dim NewNodeID As Long = 0
                    ' The new NodeID is found by display name again, in the same way as the first
                    ' lookup. If several rows carry that name, the last one read wins.
                    SQLCommander = New SqlCommand("SELECT NodeID FROM Nodes WHERE Node_DisplayName = @Node_DisplayName", SQLConnector)
                    SQLCommander.Parameters.AddWithValue("@Node_DisplayName", Node_DisplayName & "")
                    ' This reader is opened without CloseConnection, so closing it keeps the
                    ' connection available for the child inserts.
                    Dim datReader As SqlDataReader = SQLCommander.ExecuteReader()
                    If datReader.HasRows Then
                        Do While datReader.Read()
                            NewNodeID = datReader("NodeID")
                        Loop
                    End If
                    ' If no row came back, NewNodeID stays 0 and the child rows below are written
                    ' with that value.
                    datReader.Close()

                    ' A new node has no child rows yet, so each list goes straight to INSERT with
                    ' no delete or lookup. The same empty-string guard and "<BR>" split apply.
                    If Not Interfaces = "" Then
                        Dim InterfaceArray As Array = Split(Interfaces, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(InterfaceArray)
                            Dim NewInterface As New clsInterface(InterfaceArray(i))
                            ' Every child row in this branch uses NewNodeID, not NodeID, which is
                            ' still 0 here.
                            SQLCommander = New SqlCommand("INSERT INTO Interfaces (NodeID,Description,IPAddress,MACAddress,DHCPEnabled,DHCPServer,DNSServers,WINSPrimary,WINSSecondary,ServiceName) VALUES (" & NewNodeID & ",@Description,@IPAddress,@MACAddress," & ToBin(NewInterface.DHCPEnabled) & ",@DHCPServer,@DNSServers,@WINSPrimary,@WINSSecondary,@ServiceName)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewInterface.Description & "")
                            SQLCommander.Parameters.AddWithValue("@IPAddress", NewInterface.IPAddress & "")
                            SQLCommander.Parameters.AddWithValue("@MACAddress", NewInterface.MACAddress & "")
                            SQLCommander.Parameters.AddWithValue("@DHCPServer", NewInterface.DHCPServer & "")
                            SQLCommander.Parameters.AddWithValue("@DNSServers", NewInterface.DNSServers & "")
                            SQLCommander.Parameters.AddWithValue("@WINSPrimary", NewInterface.WINSPrimary & "")
                            SQLCommander.Parameters.AddWithValue("@WINSSecondary", NewInterface.WINSSecondary & "")
                            SQLCommander.Parameters.AddWithValue("@ServiceName", NewInterface.ServiceName & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Applications for a new node are inserted one row per entry, with the same
                    ' guard against an empty list.
                    If Not InstalledApplications = "" Then
                        Dim AppsArray As Array = Split(InstalledApplications, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(AppsArray)
                            Dim NewInstalledApp As New clsInstalledApplication(AppsArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO InstalledApplications (NodeID,Application) VALUES (" & NewNodeID & ",@Application)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Application", NewInstalledApp.Application & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    If Not InstalledPrinters = "" Then
                        Dim PrintersArray As Array = Split(InstalledPrinters, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(PrintersArray)
                            Dim NewInstalledPrinter As New clsInstalledPrinter(PrintersArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO InstalledPrinters (NodeID,Name,Comment,IsDefault,DriverName,IsLocal,PortName,ServerName,IsShared,ShareName) VALUES (" & NewNodeID & ",@Name,@Comment," & ToBin(NewInstalledPrinter.IsDefault) & ",@DriverName," & ToBin(NewInstalledPrinter.IsLocal) & ",@PortName,@ServerName," & ToBin(NewInstalledPrinter.IsShared) & ",@ShareName)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Name", NewInstalledPrinter.Name & "")
                            SQLCommander.Parameters.AddWithValue("@Comment", NewInstalledPrinter.Comment & "")
                            SQLCommander.Parameters.AddWithValue("@DriverName", NewInstalledPrinter.DriverName & "")
                            SQLCommander.Parameters.AddWithValue("@PortName", NewInstalledPrinter.PortName & "")
                            SQLCommander.Parameters.AddWithValue("@ServerName", NewInstalledPrinter.ServerName & "")
                            SQLCommander.Parameters.AddWithValue("@ShareName", NewInstalledPrinter.ShareName & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Logical disks are inserted outright here. The match-and-update logic runs
                    ' only on later calls, once the node already exists.
                    If Not LogicalDisks = "" Then
                        Dim DisksArray As Array = Split(LogicalDisks, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(DisksArray)
                            Dim NewLogicalDisk As New clsLogicalDisk(DisksArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO LogicalDisks (NodeID,DriveLetter,FileSystem,VolumeLabel,VolumeSerialNumber,Capacity) VALUES (" & NewNodeID & ",@DriveLetter,@FileSystem,@VolumeLabel,@VolumeSerialNumber," & NewLogicalDisk.Capacity & ")", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@DriveLetter", NewLogicalDisk.DriveLetter & "")
                            SQLCommander.Parameters.AddWithValue("@FileSystem", NewLogicalDisk.FileSystem & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewLogicalDisk.VolumeLabel & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewLogicalDisk.VolumeSerialNumber & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    If Not RemoveableDisks = "" Then
                        Dim FloppysArray As Array = Split(RemoveableDisks, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(FloppysArray)
                            Dim NewRemoveableDisk As New clsRemoveableDisk(FloppysArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO RemoveableDisks (NodeID,DriveLetter,FileSystem,VolumeLabel,VolumeSerialNumber,Capacity) VALUES (" & NewNodeID & ",@DriveLetter,@FileSystem,@VolumeLabel,@VolumeSerialNumber," & NewRemoveableDisk.Capacity & ")", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@DriveLetter", NewRemoveableDisk.DriveLetter & "")
                            SQLCommander.Parameters.AddWithValue("@FileSystem", NewRemoveableDisk.FileSystem & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewRemoveableDisk.VolumeLabel & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewRemoveableDisk.VolumeSerialNumber & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    If Not OpticalDrives = "" Then
                        Dim OpticalArray As Array = Split(OpticalDrives, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(OpticalArray)
                            Dim NewOpticalDrive As New clsOpticalDrive(OpticalArray(i))
                            ' MediaLoaded is passed through ToBin as in the update branch, so both
                            ' branches store that flag the same way.
                            SQLCommander = New SqlCommand("INSERT INTO OpticalDrives (NodeID,Description,DriveLetter,MediaType,MediaLoaded,VolumeLabel,VolumeSerialNumber) VALUES (" & NewNodeID & ",@Description,@DriveLetter,@MediaType," & ToBin(NewOpticalDrive.MediaLoaded) & ",@VolumeLabel,@VolumeSerialNumber)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewOpticalDrive.Description & "")
                            SQLCommander.Parameters.AddWithValue("@DriveLetter", NewOpticalDrive.DriveLetter & "")
                            SQLCommander.Parameters.AddWithValue("@MediaType", NewOpticalDrive.MediaType & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeLabel", NewOpticalDrive.VolumeLabel & "")
                            SQLCommander.Parameters.AddWithValue("@VolumeSerialNumber", NewOpticalDrive.VolumeSerialNumber & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    If Not VideoAdapters = "" Then
                        Dim VideoAdaptersArray As Array = Split(VideoAdapters, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(VideoAdaptersArray)
                            Dim NewVideoAdapter As New clsVideoAdapter(VideoAdaptersArray(i))
                            ' ColorDepth, RefreshRate and Memory are placed into the statement as
                            ' text, exactly as when an existing node is updated.
                            SQLCommander = New SqlCommand("INSERT INTO VideoAdapters (NodeID,Description,Resolution,ColorDepth,RefreshRate,Memory) VALUES (" & NewNodeID & ",@Description,@Resolution," & NewVideoAdapter.ColorDepth & "," & NewVideoAdapter.RefreshRate & "," & NewVideoAdapter.Memory & ")", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewVideoAdapter.Description & "")
                            SQLCommander.Parameters.AddWithValue("@Resolution", NewVideoAdapter.Resolution & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    If Not AudioAdapters = "" Then
                        Dim AudioAdaptersArray As Array = Split(AudioAdapters, "<BR>")
                        Dim i As Integer = 0
                        For i = 0 To UBound(AudioAdaptersArray)
                            Dim NewAudioAdapter As New clsAudioAdapter(AudioAdaptersArray(i))
                            SQLCommander = New SqlCommand("INSERT INTO AudioAdapters (NodeID,Description) VALUES (" & NewNodeID & ",@Description)", SQLConnector)
                            SQLCommander.Parameters.AddWithValue("@Description", NewAudioAdapter.Description & "")
                            SQLCommander.ExecuteNonQuery()
                        Next
                    End If

                    ' Log that this happened
                    SRLog("Node " & Node_DisplayName & " created.", 0)
                    ' "New" tells the caller that a Nodes row was created.
                    ErrorMessage = "New"
                    GoTo ExitPoint

                Catch Ex As Exception
                    ' As in the update branch, rows already inserted are kept. A failure after the
                    ' Nodes insert leaves the node in place, so the next call finds it by display
                    ' name and takes the update path.
                    ErrorMessage = Ex.Message
                    GoTo ExitPoint
                End Try
            End If
        Catch Ex As Exception
            ' This catches failures outside the inner blocks, mainly the reopening of the
            ' connection.
            ErrorMessage = Ex.Message
            GoTo ExitPoint
        End Try

ExitPoint:
        ' Close runs on every path, including when the first reader already closed the connection
        ' or the connection never opened. SqlConnection.Close does not throw on a connection that
        ' is already closed.
        SQLConnector.Close()
        Return ErrorMessage
    End Function

#End Region

End Class
