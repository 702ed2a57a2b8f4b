' Loads one node record and its inventory from the srdb2 database file into the members of
' clsNode. GetRecordByID first copies each column of the matching Nodes row into a matching
' member. It then runs one query per child table: interfaces, installed applications, printers,
' logical, removable and optical drives, and video and audio adapters. Each child query flattens
' its rows into one string member, with fields joined by "~|~" and rows joined by "<BR>". All
' sections share one connection, and each runs in its own Try, so a failure is logged through
' SRLog and the remaining sections still run.
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class clsNode

#Region "Populate From DB"

    ''' <summary>
    ''' Fills this instance for the node whose NodeID equals IDIn, and reports nothing back to the
    ''' caller. If no Nodes row matches, the scalar members keep whatever values they had before.
    ''' The string members are never cleared here, so a second call on the same instance appends its
    ''' rows after the first call's rows.
    ''' </summary>
    Public Sub GetRecordByID(ByVal IDIn As Long)

        Dim cmd As SqlCommand
        Dim dataReader As SqlDataReader
        Dim sqlConnection1 As SqlConnection

        ' When Connect_Auth is True, the connection uses the SQL login stored in settings;
        ' otherwise it uses integrated Windows security. Both forms attach Data\srdb2.mdf under
        ' the application's directory as a user instance on the configured server and instance.
        If My.Settings.Connect_Auth = True Then
            sqlConnection1 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnection1 = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            ' The connection is reopened for every section because each earlier reader was opened
            ' with CloseConnection, so closing that reader closed the connection. Each section
            ' closes the connection, normally or in its Catch, before the next Open runs, since
            ' Open on a connection that is still open throws.
            sqlConnection1.Open()

            cmd = New SqlCommand("SELECT * FROM Nodes WHERE NodeID = @NodeID", sqlConnection1)
            ' The ID is passed as a parameter rather than concatenated into the SQL. AddWithValue
            ' takes the parameter type from the Long argument.
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            ' CloseConnection ties the connection's lifetime to this reader, which is what lets
            ' the next section call Open again after this reader is closed.
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            ' With no matching row, the loop body never runs and no member is assigned.
            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: NODES********************************************
                    Me.NodeID = dataReader.Item("NodeID")
                    ' Each Item call returns an Object, which is converted to the member's type on
                    ' assignment, so this implicit conversion needs Option Strict Off. If any
                    ' conversion throws, the Catch logs it and skips the remaining assignments in
                    ' this row, while members assigned before the failure keep their new values.
                    Me.GroupID = dataReader.Item("GroupID")
                    Me.AlertProfileID = dataReader.Item("AlertProfileID")
                    Me.ThresholdSetID = dataReader.Item("ThresholdSetID")
                    Me.SP_Interval = dataReader.Item("SP_Interval")
                    Me.SP_Passes = dataReader.Item("SP_Passes")
                    Me.LastAppID = dataReader.Item("LastAppID")
                    Me.LastSysID = dataReader.Item("LastSysID")
                    Me.LastSecID = dataReader.Item("LastSecID")
                    Me.Node_DisplayName = dataReader.Item("Node_DisplayName")
                    Me.Node_Host = dataReader.Item("Node_Host")
                    Me.Node_Domain = dataReader.Item("Node_Domain")
                    Me.Node_Username = dataReader.Item("Node_Username")
                    Me.Node_Password = dataReader.Item("Node_Password")
                    Me.Node_Class = dataReader.Item("Node_Class")
                    Me.Node_Monitored = dataReader.Item("Node_Monitored")
                    Me.Node_Added = dataReader.Item("Node_Added")
                    Me.Node_Updated = dataReader.Item("Node_Updated")
                    Me.Node_Roles = dataReader.Item("Node_Roles")
                    Me.Node_Breach1 = dataReader.Item("Node_Breach1")
                    Me.Node_Breach2 = dataReader.Item("Node_Breach2")
                    Me.Node_Breach3 = dataReader.Item("Node_Breach3")
                    Me.Node_Breach4 = dataReader.Item("Node_Breach4")
                    Me.System_BIOSCaption = dataReader.Item("System_BIOSCaption")
                    Me.System_BIOSSerialNumber = dataReader.Item("System_BIOSSerialNumber")
                    Me.System_Manufacturer = dataReader.Item("System_Manufacturer")
                    Me.System_Model = dataReader.Item("System_Model")
                    Me.System_SerialNumber = dataReader.Item("System_SerialNumber")
                    Me.System_SystemForm = dataReader.Item("System_SystemForm")
                    Me.System_MachineType = dataReader.Item("System_MachineType")
                    Me.System_NumberOfLogicalProcessors = dataReader.Item("System_NumberOfLogicalProcessors")
                    Me.System_NumberOfProcessors = dataReader.Item("System_NumberOfProcessors")
                    Me.System_ProcessorName = dataReader.Item("System_ProcessorName")
                    Me.System_ProcessorDescription = dataReader.Item("System_ProcessorDescription")
                    Me.System_ProcessorManufacturer = dataReader.Item("System_ProcessorManufacturer")
                    Me.System_ProcessorDataWidth = dataReader.Item("System_ProcessorDataWidth")
                    Me.System_ProcessorSpeed = dataReader.Item("System_ProcessorSpeed")
                    Me.System_TotalPhysicalMemory = dataReader.Item("System_TotalPhysicalMemory")
                    Me.System_MemoryArrays = dataReader.Item("System_MemoryArrays")
                    Me.System_MemorySockets = dataReader.Item("System_MemorySockets")
                    Me.System_SerialPorts = dataReader.Item("System_SerialPorts")
                    Me.System_Uptime = dataReader.Item("System_Uptime")
                    Me.OS_Description = dataReader.Item("OS_Description")
                    Me.OS_Version = dataReader.Item("OS_Version")
                    Me.OS_ServicePackVersion = dataReader.Item("OS_ServicePackVersion")
                    Me.OS_InstallDate = dataReader.Item("OS_InstallDate")
                    Me.OS_BootUpTime = dataReader.Item("OS_BootUpTime")
                    Me.OS_RegisteredUser = dataReader.Item("OS_RegisteredUser")
                    Me.OS_ProductCode = dataReader.Item("OS_ProductCode")
                    Me.OS_CountryCode = dataReader.Item("OS_CountryCode")
                    Me.OS_CurrentTimezone = dataReader.Item("OS_CurrentTimezone")
                    Me.OS_SystemDevice = dataReader.Item("OS_SystemDevice")
                    Me.OS_WindowsDirectory = dataReader.Item("OS_WindowsDirectory")

                Loop
            End If

            ' Closing the reader also closes the connection because of CloseConnection, so the
            ' connection is shut before the next section opens it.
            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            ' Only the exception message is logged, and execution falls through to the next
            ' section. A failure here therefore does not stop the child tables from loading. This
            ' Close is what keeps the next Open from throwing when the reader was never closed
            ' normally.
            SRLog(ex.Message, 0)
            sqlConnection1.Close()
        End Try


        Try
            sqlConnection1.Open()

            ' The ORDER BY fixes the order in which interfaces appear in the flattened string.
            cmd = New SqlCommand("SELECT * FROM Interfaces WHERE NodeID = @NodeID ORDER BY Description", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: Interfaces********************************************
                    If Me.Interfaces = "" Then
                        ' The first row is written without a leading separator. If Interfaces is a
                        ' String holding Nothing, it also takes this branch, because VB compares
                        ' Nothing as equal to "". Each row has eleven fields in this fixed order,
                        ' starting with InterfaceID and NodeID, and readers of the string rely on
                        ' that order. For example, two interfaces on node 5 give
                        ' "1~|~5~|~...<BR>2~|~5~|~...".
                        Me.Interfaces = dataReader.Item("InterfaceID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description") & "~|~" & dataReader.Item("IPAddress") & "~|~" & dataReader.Item("MACAddress") & "~|~" & dataReader.Item("DHCPEnabled") & "~|~" & dataReader.Item("DHCPServer") & "~|~" & dataReader.Item("DNSServers") & "~|~" & dataReader.Item("WINSPrimary") & "~|~" & dataReader.Item("WINSSecondary") & "~|~" & dataReader.Item("ServiceName")
                    Else
                        ' Every row after the first is appended with "<BR>" in front of it. If a
                        ' read fails partway through the loop, the rows appended so far stay in
                        ' Interfaces.
                        Me.Interfaces += "<BR>" & dataReader.Item("InterfaceID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description") & "~|~" & dataReader.Item("IPAddress") & "~|~" & dataReader.Item("MACAddress") & "~|~" & dataReader.Item("DHCPEnabled") & "~|~" & dataReader.Item("DHCPServer") & "~|~" & dataReader.Item("DNSServers") & "~|~" & dataReader.Item("WINSPrimary") & "~|~" & dataReader.Item("WINSSecondary") & "~|~" & dataReader.Item("ServiceName")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            ' Closes the connection the failed reader left open, so the applications section can
            ' open it again.
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' The applications are sorted by name, and that order is kept in the string.
            cmd = New SqlCommand("SELECT * FROM InstalledApplications WHERE NodeID = @NodeID ORDER BY Application", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: InstalledApplications********************************************
                    If Me.InstalledApplications = "" Then
                        ' Each application row has only two fields, NodeID and Application. For
                        ' example, two applications give "5~|~AppA<BR>5~|~AppB".
                        Me.InstalledApplications = dataReader.Item("NodeID") & "~|~" & dataReader.Item("Application")
                    Else
                        Me.InstalledApplications += "<BR>" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Application")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            ' This Close has the same role as in the earlier Catch blocks: it leaves the
            ' connection ready for the printers section's Open.
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' Printers are ordered by Name before they are flattened.
            cmd = New SqlCommand("SELECT * FROM InstalledPrinters WHERE NodeID = @NodeID ORDER BY Name", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: InstalledPrinters********************************************
                    If Me.InstalledPrinters = "" Then
                        ' Each printer row has eleven fields, from PrinterID through ShareName.
                        ' The flag columns, such as IsDefault, IsLocal and IsShared, become their
                        ' string form through the & operator.
                        Me.InstalledPrinters = dataReader.Item("PrinterID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Name") & "~|~" & dataReader.Item("Comment") & "~|~" & dataReader.Item("IsDefault") & "~|~" & dataReader.Item("DriverName") & "~|~" & dataReader.Item("IsLocal") & "~|~" & dataReader.Item("PortName") & "~|~" & dataReader.Item("ServerName") & "~|~" & dataReader.Item("IsShared") & "~|~" & dataReader.Item("ShareName")
                    Else
                        ' Later printers are appended after "<BR>", in the same field order as the
                        ' first printer.
                        Me.InstalledPrinters += "<BR>" & dataReader.Item("PrinterID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Name") & "~|~" & dataReader.Item("Comment") & "~|~" & dataReader.Item("IsDefault") & "~|~" & dataReader.Item("DriverName") & "~|~" & dataReader.Item("IsLocal") & "~|~" & dataReader.Item("PortName") & "~|~" & dataReader.Item("ServerName") & "~|~" & dataReader.Item("IsShared") & "~|~" & dataReader.Item("ShareName")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' Logical disks are ordered by drive letter, so the string lists drives in that order.
            cmd = New SqlCommand("SELECT * FROM LogicalDisks WHERE NodeID = @NodeID ORDER BY DriveLetter", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: LogicalDisks********************************************
                    If Me.LogicalDisks = "" Then
                        ' Each disk row has seven fields, ending with VolumeSerialNumber and
                        ' Capacity. Capacity is written as its string form, with no unit added.
                        Me.LogicalDisks = dataReader.Item("LogicalDiskID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("DriveLetter") & "~|~" & dataReader.Item("FileSystem") & "~|~" & dataReader.Item("VolumeLabel") & "~|~" & dataReader.Item("VolumeSerialNumber") & "~|~" & dataReader.Item("Capacity")
                    Else
                        ' Later disks are appended after "<BR>", so the number of rows equals the
                        ' number of "<BR>" markers plus one whenever the string is not empty.
                        Me.LogicalDisks += "<BR>" & dataReader.Item("LogicalDiskID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("DriveLetter") & "~|~" & dataReader.Item("FileSystem") & "~|~" & dataReader.Item("VolumeLabel") & "~|~" & dataReader.Item("VolumeSerialNumber") & "~|~" & dataReader.Item("Capacity")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' The RemoveableDisks table and member names are used exactly as spelled in the
            ' schema. The query must match those names.
            cmd = New SqlCommand("SELECT * FROM RemoveableDisks WHERE NodeID = @NodeID ORDER BY DriveLetter", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: RemoveableDisks********************************************
                    If Me.RemoveableDisks = "" Then
                        ' The row layout matches LogicalDisks, with seven fields, except that the
                        ' first field is RemoveableDiskID.
                        Me.RemoveableDisks = dataReader.Item("RemoveableDiskID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("DriveLetter") & "~|~" & dataReader.Item("FileSystem") & "~|~" & dataReader.Item("VolumeLabel") & "~|~" & dataReader.Item("VolumeSerialNumber") & "~|~" & dataReader.Item("Capacity")
                    Else
                        ' Later removable disks are appended after "<BR>", in the same seven-field
                        ' layout.
                        Me.RemoveableDisks += "<BR>" & dataReader.Item("RemoveableDiskID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("DriveLetter") & "~|~" & dataReader.Item("FileSystem") & "~|~" & dataReader.Item("VolumeLabel") & "~|~" & dataReader.Item("VolumeSerialNumber") & "~|~" & dataReader.Item("Capacity")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' Optical drives are also ordered by drive letter.
            cmd = New SqlCommand("SELECT * FROM OpticalDrives WHERE NodeID = @NodeID ORDER BY DriveLetter", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: OpticalDrives********************************************
                    If Me.OpticalDrives = "" Then
                        ' Each optical drive row has eight fields. Description comes before
                        ' DriveLetter, which differs from the disk layouts, so code that splits
                        ' this string must use this order.
                        Me.OpticalDrives = dataReader.Item("OpticalDriveID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description") & "~|~" & dataReader.Item("DriveLetter") & "~|~" & dataReader.Item("MediaType") & "~|~" & dataReader.Item("MediaLoaded") & "~|~" & dataReader.Item("VolumeLabel") & "~|~" & dataReader.Item("VolumeSerialNumber")
                    Else
                        ' Later optical drives are appended after "<BR>", in the same eight-field
                        ' order.
                        Me.OpticalDrives += "<BR>" & dataReader.Item("OpticalDriveID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description") & "~|~" & dataReader.Item("DriveLetter") & "~|~" & dataReader.Item("MediaType") & "~|~" & dataReader.Item("MediaLoaded") & "~|~" & dataReader.Item("VolumeLabel") & "~|~" & dataReader.Item("VolumeSerialNumber")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' Video adapters are ordered by Description.
            cmd = New SqlCommand("SELECT * FROM VideoAdapters WHERE NodeID = @NodeID ORDER BY Description", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: VideoAdapters********************************************
                    If Me.VideoAdapters = "" Then
                        ' Each video adapter row has seven fields: ID, NodeID, Description,
                        ' Resolution, ColorDepth, RefreshRate and Memory, in that order.
                        Me.VideoAdapters = dataReader.Item("VideoAdapterID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description") & "~|~" & dataReader.Item("Resolution") & "~|~" & dataReader.Item("ColorDepth") & "~|~" & dataReader.Item("RefreshRate") & "~|~" & dataReader.Item("Memory")
                    Else
                        ' Later video adapters are appended after "<BR>", in the same seven-field
                        ' order.
                        Me.VideoAdapters += "<BR>" & dataReader.Item("VideoAdapterID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description") & "~|~" & dataReader.Item("Resolution") & "~|~" & dataReader.Item("ColorDepth") & "~|~" & dataReader.Item("RefreshRate") & "~|~" & dataReader.Item("Memory")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            sqlConnection1.Close()
        End Try

        Try
            sqlConnection1.Open()

            ' This is the last section. After it, the connection has been closed either by its
            ' reader or by its Catch.
            cmd = New SqlCommand("SELECT * FROM AudioAdapters WHERE NodeID = @NodeID ORDER BY Description", sqlConnection1)
            cmd.Parameters.AddWithValue("@NodeID", IDIn)
            dataReader = cmd.ExecuteReader(CommandBehavior.CloseConnection)

            If dataReader.HasRows = True Then
                Do While dataReader.Read()

                    '********************************************TABLE: AudioAdapters********************************************
                    If Me.AudioAdapters = "" Then
                        ' Each audio adapter row has only three fields: AudioAdapterID, NodeID and
                        ' Description.
                        Me.AudioAdapters = dataReader.Item("AudioAdapterID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description")
                    Else
                        ' Later audio adapters are appended after "<BR>", with the same three
                        ' fields.
                        Me.AudioAdapters += "<BR>" & dataReader.Item("AudioAdapterID") & "~|~" & dataReader.Item("NodeID") & "~|~" & dataReader.Item("Description")
                    End If

                Loop
            End If

            cmd.Dispose()
            dataReader.Close()


        Catch ex As Exception
            SRLog(ex.Message, 0)
            ' A failure here is logged like the others. Any audio rows already appended stay in
            ' AudioAdapters, and the method then returns normally.
            sqlConnection1.Close()
        End Try

    End Sub


#End Region

End Class
