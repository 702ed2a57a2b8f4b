' Saves and inspects the breach and inventory state of a node held in clsNode. UpdateBreach opens
' a new connection to the srdb2 database file in the application's Data folder. It writes one of
' the four Node_Breach fields to the Nodes row whose NodeID matches, then closes the connection,
' on every call. SetPingableDeviceDefaults fills the inventory fields with placeholders for a host
' that is only pinged, and DebugNode writes the current field values to the console. UpdateBreach
' reads the in-memory Node_Breach value, so that value must be set before the call.
Imports System.Data.SqlClient

Partial Public Class clsNode

    ''' <summary>
    ''' Writes the in-memory value of the breach field that BreachID (1 to 4) selects to the
    ''' database. For example, BreachID 3 updates only column Node_Breach3 in the row whose NodeID
    ''' equals Me.NodeID and leaves the other three columns unchanged. Errors are not passed to the
    ''' caller; only their message goes to SRLog.
    ''' </summary>
    Sub UpdateBreach(BreachID As Integer)
        Try
            Dim sqlcmd As SqlCommand = Nothing
            Dim sqlconn As SqlConnection

            ' Connect_Auth chooses between a SQL login, using the stored username and password,
            ' and Windows integrated security. Both connection strings attach the same database
            ' file as a user instance.
            If My.Settings.Connect_Auth = True Then
                sqlconn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                sqlconn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;" & "User Instance=True;Initial Catalog=srdb2;")
            End If

            sqlconn.Open()
            ' The inner Try disposes the command and closes the connection even when the update
            ' throws, and this cleanup runs before the outer Catch logs the error.
            Try
                ' A BreachID outside 1 to 4 matches no case, so sqlcmd stays Nothing and the call
                ' below throws. Nothing is written, and the outer Catch logs that exception like
                ' any database error.
                Select Case BreachID
                    Case 1
                        sqlcmd = New SqlCommand("UPDATE Nodes SET Node_Breach1 = " & Me.Node_Breach1 & " WHERE NodeID = " & Me.NodeID, sqlconn)
                    Case 2
                        sqlcmd = New SqlCommand("UPDATE Nodes SET Node_Breach2 = " & Me.Node_Breach2 & " WHERE NodeID = " & Me.NodeID, sqlconn)
                    Case 3
                        sqlcmd = New SqlCommand("UPDATE Nodes SET Node_Breach3 = " & Me.Node_Breach3 & " WHERE NodeID = " & Me.NodeID, sqlconn)
                    Case 4
                        sqlcmd = New SqlCommand("UPDATE Nodes SET Node_Breach4 = " & Me.Node_Breach4 & " WHERE NodeID = " & Me.NodeID, sqlconn)
                End Select
                ' The number of affected rows is not checked, so a NodeID with no matching row
                ' completes without error.
                sqlcmd.ExecuteNonQuery()
            Finally
                If sqlcmd IsNot Nothing Then sqlcmd.Dispose()
                sqlconn.Close()
            End Try

        Catch ex As Exception
            SRLog(ex.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets NodeID to 0 and gives the inventory fields neutral placeholders: text fields become
    ''' "N/A", and counts and sizes become 0. GroupID, Node_Host, Node_DisplayName, the credentials
    ''' and the breach values are left alone, so the caller must set them separately.
    ''' </summary>
    Sub SetPingableDeviceDefaults()
        'To mark a node as a ping-only device, Node_Roles should = "N/A"
        NodeID = 0
        Node_Roles = "N/A"
        System_BIOSCaption = "N/A"
        System_BIOSSerialNumber = "N/A"
        System_Manufacturer = "N/A"
        System_Model = "N/A"
        System_SerialNumber = "N/A"
        System_SystemForm = "N/A"
        System_MachineType = "N/A"
        System_NumberOfLogicalProcessors = 0
        System_NumberOfProcessors = 0
        System_ProcessorDescription = "N/A"
        System_ProcessorManufacturer = "N/A"
        System_ProcessorDataWidth = 0
        System_ProcessorSpeed = 0
        System_TotalPhysicalMemory = 0
        System_MemoryArrays = "N/A"
        System_MemorySockets = "N/A"
        System_SerialPorts = "N/A"
        OS_Description = "N/A"
        OS_Version = "N/A"
        OS_ServicePackVersion = "N/A"
        ' The two date fields cannot hold "N/A", so they get the current local time instead.
        OS_InstallDate = Now
        OS_BootUpTime = Now
        OS_RegisteredUser = "N/A"
        OS_ProductCode = "N/A"
        ' The country code is numeric, so it gets 0 like the other counts rather than the text
        ' placeholder.
        OS_CountryCode = 0
        OS_CurrentTimezone = "N/A"
        OS_SystemDevice = "N/A"
        OS_WindowsDirectory = "N/A"
        Interfaces = "N/A"
        InstalledApplications = "N/A"
        InstalledPrinters = "N/A"
        LogicalDisks = "N/A"
        RemoveableDisks = "N/A"
        OpticalDrives = "N/A"
        VideoAdapters = "N/A"
        AudioAdapters = "N/A"
    End Sub

    ''' <summary>
    ''' Prints each field as a "Name = value" line in a fixed order: identifiers and settings first,
    ''' then System, OS and finally the device lists. The node is not changed and nothing is read
    ''' from the database.
    ''' </summary>
    Sub DebugNode()
        Console.WriteLine("NodeID = " & Me.NodeID)
        Console.WriteLine("GroupID = " & Me.GroupID)
        Console.WriteLine("AlertProfileID = " & Me.AlertProfileID)
        Console.WriteLine("ThresholdSetID = " & Me.ThresholdSetID)
        Console.WriteLine("Node_DisplayName = " & Me.Node_DisplayName)
        Console.WriteLine("Node_Host = " & Me.Node_Host)
        Console.WriteLine("Node_Domain = " & Me.Node_Domain)
        Console.WriteLine("Node_Username = " & Me.Node_Username)
        ' The password is printed as a fixed mask, so this output never shows its value.
        Console.WriteLine("Node_Password = ********")
        Console.WriteLine("Node_Class = " & Me.Node_Class)
        Console.WriteLine("Node_Monitored = " & Me.Node_Monitored)
        Console.WriteLine("Node_Added = " & Me.Node_Added)
        Console.WriteLine("Node_Updated = " & Me.Node_Updated)
        Console.WriteLine("Node_Roles = " & Me.Node_Roles)
        ' The four breach values are listed together right after Node_Roles, so they can be
        ' compared with what UpdateBreach last wrote.
        Console.WriteLine("Node_Breach1 = " & Me.Node_Breach1)
        Console.WriteLine("Node_Breach2 = " & Me.Node_Breach2)
        Console.WriteLine("Node_Breach3 = " & Me.Node_Breach3)
        Console.WriteLine("Node_Breach4 = " & Me.Node_Breach4)


        Console.WriteLine("System_BIOSCaption = " & Me.System_BIOSCaption)
        Console.WriteLine("System_BIOSSerialNumber = " & Me.System_BIOSSerialNumber)
        Console.WriteLine("System_Manufacturer = " & Me.System_Manufacturer)
        Console.WriteLine("System_Model = " & Me.System_Model)
        Console.WriteLine("System_SerialNumber = " & Me.System_SerialNumber)
        Console.WriteLine("System_SystemForm = " & Me.System_SystemForm)
        Console.WriteLine("System_MachineType = " & Me.System_MachineType)
        Console.WriteLine("System_NumberOfLogicalProcessors = " & Me.System_NumberOfLogicalProcessors)
        Console.WriteLine("System_NumberOfProcessors = " & Me.System_NumberOfProcessors)
        Console.WriteLine("System_ProcessorDescription = " & Me.System_ProcessorDescription)
        Console.WriteLine("System_ProcessorManufacturer = " & Me.System_ProcessorManufacturer)
        Console.WriteLine("System_ProcessorDataWidth = " & Me.System_ProcessorDataWidth)
        Console.WriteLine("System_ProcessorSpeed = " & Me.System_ProcessorSpeed)
        Console.WriteLine("System_TotalPhysicalMemory = " & Me.System_TotalPhysicalMemory)
        Console.WriteLine("System_MemoryArrays = " & Me.System_MemoryArrays)
        Console.WriteLine("System_MemorySockets = " & Me.System_MemorySockets)
        Console.WriteLine("System_SerialPorts = " & Me.System_SerialPorts)

        Console.WriteLine("OS_Description = " & Me.OS_Description)
        Console.WriteLine("OS_Version = " & Me.OS_Version)
        Console.WriteLine("OS_ServicePackVersion = " & Me.OS_ServicePackVersion)
        Console.WriteLine("OS_InstallDate = " & Me.OS_InstallDate)
        Console.WriteLine("OS_BootUpTime = " & Me.OS_BootUpTime)
        Console.WriteLine("OS_RegisteredUser = " & Me.OS_RegisteredUser)
        Console.WriteLine("OS_ProductCode = " & Me.OS_ProductCode)
        Console.WriteLine("OS_CountryCode = " & Me.OS_CountryCode)
        Console.WriteLine("OS_CurrentTimezone = " & Me.OS_CurrentTimezone)
        Console.WriteLine("OS_SystemDevice = " & Me.OS_SystemDevice)
        Console.WriteLine("OS_WindowsDirectory = " & Me.OS_WindowsDirectory)

        ' These device fields print "N/A" for a node that went through SetPingableDeviceDefaults.
        Console.WriteLine("Interfaces = " & Me.Interfaces)
        Console.WriteLine("InstalledApplications = " & Me.InstalledApplications)
        Console.WriteLine("InstalledPrinters = " & Me.InstalledPrinters)
        Console.WriteLine("LogicalDisks = " & Me.LogicalDisks)
        Console.WriteLine("RemoveableDisks = " & Me.RemoveableDisks)
        Console.WriteLine("OpticalDrives = " & Me.OpticalDrives)
        Console.WriteLine("VideoAdapters = " & Me.VideoAdapters)
        Console.WriteLine("AudioAdapters = " & Me.AudioAdapters)
    End Sub

End Class
