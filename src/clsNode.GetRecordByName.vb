' Loads one node record from the local srdb2 database by its display name, then fills the node's
' hardware and software inventory properties from eight related tables. The Nodes query runs first
' because every later query filters on the NodeID it sets. Each section opens the shared
' connection, reads with CommandBehavior.CloseConnection and closes the reader, which also closes
' the connection so the next section can open it again. Child rows are flattened into one string
' per property, with fields joined by "~|~" and rows joined by "<BR>". A failure in any section is
' logged through SRLog, and the remaining sections still run.
Imports System.Data.SqlClient

Partial Public Class clsNode

#Region "Data get and set -------------------------------------------------------------------------------------------------------------------------------"

    ''' <summary>
    ''' Fills this instance in place and returns nothing, so callers read the results from its
    ''' properties afterwards. If no node matches NameIn, the node properties keep whatever values
    ''' they held before, and the child queries run against that earlier NodeID.
    ''' </summary>
    Public Sub GetRecordByName(ByVal NameIn As String)
        'creates a connection to the database
        Dim SR_Connection As SqlConnection
        ' Connect_Auth chooses the login: True sends the stored SQL user name and password, and
        ' anything else uses Windows integrated security. Both forms attach srdb2.mdf from the
        ' Data folder under the application directory as a user instance.
        If My.Settings.Connect_Auth = True Then
            SR_Connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance _
              & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" _
              & "User ID=" & My.Settings.Connect_Username & ";" _
              & "Password=" & My.Settings.Connect_Password & ";" _
              & "User Instance=True;Initial Catalog=srdb2;")
        Else
            SR_Connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance _
              & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" _
              & "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        'creates the command object
        Dim SR_Command As SqlCommand
        'creates a datareader for the returned data
        Dim SR_Reader As SqlDataReader

        'opens the connection
        Try
            ' This is the first Open of the connection; every later section reopens it because
            ' closing each reader closes the connection too.
            SR_Connection.Open()
            SR_Command = New SqlCommand("SELECT * FROM Nodes WHERE Node_DisplayName = @NodeDisplayName", SR_Connection)
            ' The display name goes in as a parameter rather than being joined into the SQL text.
            ' A Nothing argument is sent as an empty string, so it matches only nodes whose
            ' display name is empty.
            SR_Command.Parameters.AddWithValue("@NodeDisplayName", If(NameIn, ""))
            ' CloseConnection ties the connection's lifetime to the reader. The reader's Close at
            ' the end of this block shuts the connection, so the next section's Open does not fail
            ' on an already open connection.
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                ' Each matching row overwrites every property, so if several nodes share a display
                ' name, the last row read wins. The query has no ORDER BY, so which row that is
                ' depends on the database.
                While SR_Reader.Read
                    'sets all the variables to the values from the database
                    NodeID = SR_Reader("NodeID")
                    ' Values come from the reader as Object and are converted implicitly to each
                    ' property's type on assignment.
                    GroupID = SR_Reader("GroupID")
                    AlertProfileID = SR_Reader("AlertProfileID")
                    ThresholdSetID = SR_Reader("ThresholdSetID")
                    SP_Interval = SR_Reader("SP_Interval")
                    SP_Passes = SR_Reader("SP_Passes")
                    LastAppID = SR_Reader("LastAppID")
                    LastSysID = SR_Reader("LastSysID")
                    LastSecID = SR_Reader("LastSecID")

                    'node data
                    Node_DisplayName = SR_Reader("Node_DisplayName")
                    Node_Host = SR_Reader("Node_Host")
                    Node_Domain = SR_Reader("Node_Domain")
                    Node_Username = SR_Reader("Node_Username")
                    Node_Password = SR_Reader("Node_Password")
                    Node_Class = SR_Reader("Node_Class")
                    Node_Monitored = SR_Reader("Node_Monitored")
                    Node_Added = SR_Reader("Node_Added")
                    Node_Updated = SR_Reader("Node_Updated")
                    Node_Roles = SR_Reader("Node_Roles")
                    Node_Breach1 = SR_Reader("Node_Breach1")
                    Node_Breach2 = SR_Reader("Node_Breach2")
                    Node_Breach3 = SR_Reader("Node_Breach3")
                    Node_Breach4 = SR_Reader("Node_Breach4")

                    'system
                    System_BIOSCaption = SR_Reader("System_BIOSCaption")
                    System_BIOSSerialNumber = SR_Reader("System_BIOSSerialNumber")
                    System_Manufacturer = SR_Reader("System_Manufacturer")
                    System_Model = SR_Reader("System_Model")
                    System_SerialNumber = SR_Reader("System_SerialNumber")
                    System_SystemForm = SR_Reader("System_SystemForm")
                    System_MachineType = SR_Reader("System_MachineType")
                    System_NumberOfLogicalProcessors = SR_Reader("System_NumberOfLogicalProcessors")
                    System_NumberOfProcessors = SR_Reader("System_NumberOfProcessors")
                    System_ProcessorName = SR_Reader("System_ProcessorName")
                    System_ProcessorDescription = SR_Reader("System_ProcessorDescription")
                    System_ProcessorManufacturer = SR_Reader("System_ProcessorManufacturer")
                    System_ProcessorDataWidth = SR_Reader("System_ProcessorDataWidth")
                    System_ProcessorSpeed = SR_Reader("System_ProcessorSpeed")
                    System_TotalPhysicalMemory = SR_Reader("System_TotalPhysicalMemory")
                    System_MemoryArrays = SR_Reader("System_MemoryArrays")
                    System_MemorySockets = SR_Reader("System_MemorySockets")
                    System_SerialPorts = SR_Reader("System_SerialPorts")
                    System_Uptime = SR_Reader("System_Uptime")

                    'OS
                    OS_Description = SR_Reader("OS_Description")
                    OS_Version = SR_Reader("OS_Version")
                    OS_ServicePackVersion = SR_Reader("OS_ServicePackVersion")
                    OS_InstallDate = SR_Reader("OS_InstallDate")
                    OS_BootUpTime = SR_Reader("OS_BootUpTime")
                    OS_RegisteredUser = SR_Reader("OS_RegisteredUser")
                    OS_ProductCode = SR_Reader("OS_ProductCode")
                    OS_CountryCode = SR_Reader("OS_CountryCode")
                    OS_CurrentTimezone = SR_Reader("OS_CurrentTimezone")
                    OS_SystemDevice = SR_Reader("OS_SystemDevice")
                    OS_WindowsDirectory = SR_Reader("OS_WindowsDirectory")
                End While
            End If
            SR_Command.Dispose()
            ' Closing the reader also closes the connection because of CloseConnection, which
            ' leaves it ready for the Open in the interfaces section.
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
            ' Closing here covers a failure after Open but before the reader was closed, so the
            ' interfaces section can still open the connection.
            SR_Connection.Close()
        End Try

        'gets interfaces
        Try
            ' Runs even when the node query failed or matched nothing, in which case NodeID holds
            ' its earlier value.
            SR_Connection.Open()
            ' NodeID is joined into the SQL text as a literal, so a NodeID of 5 yields WHERE
            ' NodeID = 5. ORDER BY Description fixes the order of the rows inside the Interfaces
            ' string.
            SR_Command = New SqlCommand("SELECT * FROM Interfaces WHERE NodeID = " & NodeID & " ORDER BY Description", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    ' In Visual Basic, a Nothing string compares equal to "", so the first row
                    ' takes this branch whether Interfaces starts as Nothing or empty. New rows
                    ' are appended to any text already present, so a second call on the same
                    ' instance adds to the earlier list rather than replacing it.
                    If Interfaces = "" Then
                        ' Each interface row holds eleven fields in this fixed order, so a field's
                        ' position identifies it. For example, two rows for node 5 give
                        ' "1~|~5~|~LAN~|~...<BR>2~|~5~|~WiFi~|~...", with "<BR>" placed only
                        ' between rows.
                        Interfaces = SR_Reader("InterfaceID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description") & "~|~" & SR_Reader("IPAddress") _
                              & "~|~" & SR_Reader("MACAddress") & "~|~" & SR_Reader("DHCPEnabled") & "~|~" & SR_Reader("DHCPServer") & "~|~" & SR_Reader("DNSServers") _
                              & "~|~" & SR_Reader("WINSPrimary") & "~|~" & SR_Reader("WINSSecondary") & "~|~" & SR_Reader("ServiceName")
                    Else
                        ' Same field list as the first-row branch; only the leading "<BR>"
                        ' differs, so both branches must change together.
                        Interfaces += "<BR>" & SR_Reader("InterfaceID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description") & "~|~" & SR_Reader("IPAddress") _
                              & "~|~" & SR_Reader("MACAddress") & "~|~" & SR_Reader("DHCPEnabled") & "~|~" & SR_Reader("DHCPServer") & "~|~" & SR_Reader("DNSServers") _
                              & "~|~" & SR_Reader("WINSPrimary") & "~|~" & SR_Reader("WINSSecondary") & "~|~" & SR_Reader("ServiceName")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'get installed applications
        Try
            SR_Connection.Open()
            ' Installed applications carry only NodeID and Application, two fields per row, sorted
            ' by application name.
            SR_Command = New SqlCommand("SELECT * FROM InstalledApplications WHERE NodeID = " & NodeID & " ORDER BY Application", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    ' Same first-row test as for interfaces: an empty or Nothing value starts the
                    ' list, and anything else gets "<BR>" before the new row.
                    If InstalledApplications = "" Then
                        InstalledApplications = SR_Reader("NodeID") & "~|~" & SR_Reader("Application")
                    Else
                        InstalledApplications += "<BR>" & SR_Reader("NodeID") & "~|~" & SR_Reader("Application")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'gets installed printers
        Try
            SR_Connection.Open()
            ' Printer rows are sorted by Name and flattened into eleven fields each, starting with
            ' PrinterID and NodeID.
            SR_Command = New SqlCommand("SELECT * FROM InstalledPrinters WHERE NodeID = " & NodeID & " ORDER BY Name", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    If InstalledPrinters = "" Then
                        ' Boolean-like columns such as IsDefault, IsLocal and IsShared are turned
                        ' into text by the & operator, so they appear in the string as their text
                        ' form.
                        InstalledPrinters = SR_Reader("PrinterID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Name") & "~|~" & SR_Reader("Comment") _
                              & "~|~" & SR_Reader("IsDefault") & "~|~" & SR_Reader("DriverName") & "~|~" & SR_Reader("IsLocal") & "~|~" & SR_Reader("PortName") _
                              & "~|~" & SR_Reader("ServerName") & "~|~" & SR_Reader("IsShared") & "~|~" & SR_Reader("ShareName")
                    Else
                        InstalledPrinters += "<BR>" & SR_Reader("PrinterID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Name") & "~|~" & SR_Reader("Comment") _
                              & "~|~" & SR_Reader("IsDefault") & "~|~" & SR_Reader("DriverName") & "~|~" & SR_Reader("IsLocal") & "~|~" & SR_Reader("PortName") _
                              & "~|~" & SR_Reader("ServerName") & "~|~" & SR_Reader("IsShared") & "~|~" & SR_Reader("ShareName")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'get Logical disks
        Try
            SR_Connection.Open()
            ' Logical and removable disks share the same seven-field layout, differing only in the
            ' leading ID column, and both are sorted by drive letter.
            SR_Command = New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = " & NodeID & " ORDER BY DriveLetter", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    If LogicalDisks = "" Then
                        LogicalDisks = SR_Reader("LogicalDiskID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("DriveLetter") & "~|~" & SR_Reader("FileSystem") _
                              & "~|~" & SR_Reader("VolumeLabel") & "~|~" & SR_Reader("VolumeSerialNumber") & "~|~" & SR_Reader("Capacity")
                    Else
                        LogicalDisks += "<BR>" & SR_Reader("LogicalDiskID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("DriveLetter") & "~|~" & SR_Reader("FileSystem") _
                              & "~|~" & SR_Reader("VolumeLabel") & "~|~" & SR_Reader("VolumeSerialNumber") & "~|~" & SR_Reader("Capacity")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'get removeable disks
        Try
            SR_Connection.Open()
            ' Same layout as LogicalDisks, with the RemoveableDisks table's own ID leading each
            ' row.
            SR_Command = New SqlCommand("SELECT * FROM RemoveableDisks WHERE NodeID = " & NodeID & " ORDER BY DriveLetter", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    If RemoveableDisks = "" Then
                        RemoveableDisks = SR_Reader("RemoveableDiskID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("DriveLetter") & "~|~" & SR_Reader("FileSystem") _
                              & "~|~" & SR_Reader("VolumeLabel") & "~|~" & SR_Reader("VolumeSerialNumber") & "~|~" & SR_Reader("Capacity")
                    Else
                        RemoveableDisks += "<BR>" & SR_Reader("RemoveableDiskID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("DriveLetter") & "~|~" & SR_Reader("FileSystem") _
                              & "~|~" & SR_Reader("VolumeLabel") & "~|~" & SR_Reader("VolumeSerialNumber") & "~|~" & SR_Reader("Capacity")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'gets optical drives
        Try
            SR_Connection.Open()
            ' Optical drives give eight fields per row; unlike the disk layouts, Description comes
            ' before DriveLetter here.
            SR_Command = New SqlCommand("SELECT * FROM OpticalDrives WHERE NodeID = " & NodeID & " ORDER BY DriveLetter", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    If OpticalDrives = "" Then
                        OpticalDrives = SR_Reader("OpticalDriveID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description") & "~|~" & SR_Reader("DriveLetter") _
                              & "~|~" & SR_Reader("MediaType") & "~|~" & SR_Reader("MediaLoaded") & "~|~" & SR_Reader("VolumeLabel") & "~|~" & SR_Reader("VolumeSerialNumber")
                    Else
                        OpticalDrives += "<BR>" & SR_Reader("OpticalDriveID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description") & "~|~" & SR_Reader("DriveLetter") _
                              & "~|~" & SR_Reader("MediaType") & "~|~" & SR_Reader("MediaLoaded") & "~|~" & SR_Reader("VolumeLabel") & "~|~" & SR_Reader("VolumeSerialNumber")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'gets video adapters
        Try
            SR_Connection.Open()
            ' Video adapters give seven fields per row, sorted by description, with Resolution,
            ' ColorDepth, RefreshRate and Memory after the ID, NodeID and Description.
            SR_Command = New SqlCommand("SELECT * FROM VideoAdapters WHERE NodeID = " & NodeID & " ORDER BY Description", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    If VideoAdapters = "" Then
                        VideoAdapters = SR_Reader("VideoAdapterID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description") & "~|~" & SR_Reader("Resolution") _
                              & "~|~" & SR_Reader("ColorDepth") & "~|~" & SR_Reader("RefreshRate") & "~|~" & SR_Reader("Memory")
                    Else
                        VideoAdapters += "<BR>" & SR_Reader("VideoAdapterID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description") & "~|~" & SR_Reader("Resolution") _
                              & "~|~" & SR_Reader("ColorDepth") & "~|~" & SR_Reader("RefreshRate") & "~|~" & SR_Reader("Memory")
                    End If
                End While
            End If
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

        'gets audio adapters
        Try
            SR_Connection.Open()
            ' Audio adapters have the smallest layout, three fields per row: ID, NodeID and
            ' Description.
            SR_Command = New SqlCommand("SELECT * FROM AudioAdapters WHERE NodeID = " & NodeID & " ORDER BY Description", SR_Connection)
            SR_Reader = SR_Command.ExecuteReader(CommandBehavior.CloseConnection)
            If SR_Reader.HasRows = True Then
                While SR_Reader.Read
                    If AudioAdapters = "" Then
                        AudioAdapters = SR_Reader("AudioAdapterID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description")
                    Else
                        AudioAdapters += "<BR>" & SR_Reader("AudioAdapterID") & "~|~" & SR_Reader("NodeID") & "~|~" & SR_Reader("Description")
                    End If
                End While
            End If
            ' Closing this last reader leaves the connection closed when the method finishes
            ' without error.
            SR_Command.Dispose()
            SR_Reader.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try

    End Sub

#End Region

End Class
