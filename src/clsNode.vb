' Holds one node's data in public fields and keeps a few of its counters and IDs in step with the
' Nodes table, one column per call. Each Read and Write method opens its own connection to
' srdb2.mdf under the application's Data folder and runs one statement keyed on the NodeID field.
' Any exception goes to SRLog and is not rethrown. Write methods push the current field value into
' the row. Read methods return the stored value without assigning it to the field, so NodeID must
' be set first and copying a result back is the caller's step.
Imports System.Data.SqlClient

Partial Public Class clsNode

    ''' <summary>
    ''' Key of the Nodes row that every Read and Write method targets; at its default of 0 the
    ''' statements only touch a row whose NodeID is 0.
    ''' </summary>
    Public NodeID As Long = 0
    Public GroupID As Long = 0
    Public AlertProfileID As Long = 0
    Public ThresholdSetID As Long = 0
    ''' <summary>
    ''' Starts at 180 and is sent unchanged by WriteSPInterval; no method in this file reads it back
    ''' from the table.
    ''' </summary>
    Public SP_Interval As Integer = 180
    ''' <summary>
    ''' Sent by WriteSPPasses; ReadSPPasses returns the stored count but leaves this field as it is.
    ''' </summary>
    Public SP_Passes As Integer = 0
    ''' <summary>
    ''' Each of these three IDs is written to its own Nodes column by WriteAppID, WriteSysID and
    ''' WriteSecID; ReadAppID and ReadSysID return stored values without updating these fields.
    ''' </summary>
    Public LastAppID As Long = 0
    Public LastSysID As Long = 0
    Public LastSecID As Long = 0
    Public Node_DisplayName As String = ""
    Public Node_Host As String = ""
    Public Node_Domain As String = ""
    Public Node_Username As String = ""
    Public Node_Password As String = ""
    Public Node_Class As Integer = 0
    Public Node_Monitored As Boolean = False
    ''' <summary>
    ''' With no initializer these Date fields hold the Date default (midnight, 1 January of year 1)
    ''' until assigned.
    ''' </summary>
    Public Node_Added As Date
    Public Node_Updated As Date
    Public Node_Roles As String = ""
    Public Node_Breach1 As Integer = 0
    Public Node_Breach2 As Integer = 0
    Public Node_Breach3 As Integer = 0
    Public Node_Breach4 As Integer = 0

    Public System_BIOSCaption As String = ""
    Public System_BIOSSerialNumber As String = ""
    Public System_Manufacturer As String = ""
    Public System_Model As String = ""
    Public System_SerialNumber As String = ""
    Public System_SystemForm As String = ""
    Public System_MachineType As String = ""
    Public System_NumberOfLogicalProcessors As Integer = 0
    Public System_NumberOfProcessors As Integer = 0
    Public System_ProcessorName As String = ""
    Public System_ProcessorDescription As String = ""
    Public System_ProcessorManufacturer As String = ""
    Public System_ProcessorDataWidth As Integer = 0
    Public System_ProcessorSpeed As Integer = 0
    Public System_TotalPhysicalMemory As Long = 0
    Public System_MemoryArrays As String = ""
    Public System_MemorySockets As String = ""
    Public System_SerialPorts As String = ""
    ''' <summary>
    ''' The only field of this group that a method below persists, through WriteSystemUptime.
    ''' </summary>
    Public System_Uptime As Long = 0

    Public OS_Description As String = ""
    Public OS_Version As String = ""
    Public OS_ServicePackVersion As String = ""
    Public OS_InstallDate As Date
    Public OS_BootUpTime As Date
    Public OS_RegisteredUser As String = ""
    Public OS_ProductCode As String = ""
    Public OS_CountryCode As Integer = 0
    Public OS_CurrentTimezone As String = ""
    Public OS_SystemDevice As String = ""
    Public OS_WindowsDirectory As String = ""

    ''' <summary>
    ''' Each of these is kept as a single string; none of the methods below write them to the table.
    ''' </summary>
    Public Interfaces As String = ""
    Public InstalledApplications As String = ""
    Public InstalledPrinters As String = ""
    Public LogicalDisks As String = ""
    Public RemoveableDisks As String = ""
    Public OpticalDrives As String = ""
    Public VideoAdapters As String = ""
    Public AudioAdapters As String = ""

    ''' <summary>
    ''' Writes the System_Uptime field into the Nodes row for NodeID; when no row matches, the
    ''' UPDATE changes nothing and raises no error.
    ''' </summary>
    Public Sub WriteSystemUptime()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        ' Both connection strings attach the same srdb2.mdf from the application's Data folder as
        ' a user instance and differ only in how the login is supplied.
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            ' Integrated security logs in as the current Windows account, so Connect_Username and
            ' Connect_Password are not used on this branch.
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            ' Opening inside the Try means a missing file or unreachable server is logged rather
            ' than thrown to the caller.
            dbConn.Open()
            ' The numbers are joined into the SQL text: with System_Uptime 3600 and NodeID 7 the
            ' statement is UPDATE Nodes SET System_Uptime = 3600 WHERE NodeID = 7.
            dbCmd = New SqlClient.SqlCommand("UPDATE Nodes SET System_Uptime = " & System_Uptime & " WHERE NodeID = " & NodeID, dbConn)
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()
            dbConn.Close()
        Catch ex As Exception
            ' Only the message text is passed on, with a second argument of 0 as in every method
            ' here; the caller gets no signal that the write failed.
            SRLog(ex.Message, 0)
        Finally
            ' Runs on success and on failure; Close on an already closed SqlConnection does
            ' nothing, so closing twice is harmless.
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Declared without As, so it returns Object: the stored LastAppID on success, the Integer 0
    ''' when NodeID has no row, and Nothing after a logged exception. The LastAppID field is not
    ''' changed.
    ''' </summary>
    Public Function ReadAppID()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        Dim dbDR As SqlClient.SqlDataReader
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("SELECT LastAppID FROM Nodes WHERE NodeID = " & NodeID, dbConn)
            ' CloseConnection ties the connection's lifetime to the reader, and the Finally block
            ' closes the connection as well.
            dbDR = dbCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If dbDR.HasRows = True Then
                ' Returns inside the first Read, so if several rows shared a NodeID only the first
                ' would count.
                Do While dbDR.Read
                    ' The value is fetched before Finally closes the connection; NodeID 5 with
                    ' LastAppID 42 yields 42, and a NULL column yields DBNull.Value.
                    Return dbDR("LastAppID")
                Loop
            Else
                ' A missing row gives 0, the same as a stored 0, so callers cannot tell the two
                ' apart.
                Return 0
            End If
            dbCmd.Dispose()
            dbDR.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Stores the LastAppID field in the row for NodeID; ReadAppID never sets this field, so it
    ''' holds whatever was last assigned to it.
    ''' </summary>
    Public Sub WriteAppID()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("UPDATE Nodes SET LastAppID = " & LastAppID & " WHERE NodeID = " & NodeID, dbConn)
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()
            dbConn.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as ReadAppID for the LastSysID column: Object result, 0 when no row matches,
    ''' Nothing after a logged exception.
    ''' </summary>
    Public Function ReadSysID()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        Dim dbDR As SqlClient.SqlDataReader
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("SELECT LastSysID FROM Nodes WHERE NodeID = " & NodeID, dbConn)
            dbDR = dbCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If dbDR.HasRows = True Then
                Do While dbDR.Read
                    ' Only the first matching row is used; a NULL column comes back as
                    ' DBNull.Value.
                    Return dbDR("LastSysID")
                Loop
            Else
                Return 0
            End If
            dbCmd.Dispose()
            dbDR.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Writes the LastSysID field to the node's row; a missing row is left alone without error.
    ''' </summary>
    Public Sub WriteSysID()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("UPDATE Nodes SET LastSysID = " & LastSysID & " WHERE NodeID = " & NodeID, dbConn)
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()
            dbConn.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the LastSecID field the same way; no method in this file reads LastSecID back from
    ''' the table.
    ''' </summary>
    Public Sub WriteSecID()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("UPDATE Nodes SET LastSecID = " & LastSecID & " WHERE NodeID = " & NodeID, dbConn)
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()
            dbConn.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored SP_Passes as Object, 0 when no row matches, Nothing after a logged
    ''' exception; the SP_Passes field is left untouched.
    ''' </summary>
    Public Function ReadSPPasses()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        Dim dbDR As SqlClient.SqlDataReader
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("SELECT SP_Passes FROM Nodes WHERE NodeID = " & NodeID, dbConn)
            dbDR = dbCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If dbDR.HasRows = True Then
                Do While dbDR.Read
                    ' The first row read decides the result; a NULL column comes back as
                    ' DBNull.Value.
                    Return dbDR("SP_Passes")
                Loop
            Else
                Return 0
            End If
            dbCmd.Dispose()
            dbDR.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Function

    ''' <summary>
    ''' Persists SP_Passes; with SP_Passes 3 and NodeID 12 the statement is UPDATE Nodes SET
    ''' SP_Passes = 3 WHERE NodeID = 12.
    ''' </summary>
    Public Sub WriteSPPasses()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            dbCmd = New SqlClient.SqlCommand("UPDATE Nodes SET SP_Passes = " & SP_Passes & " WHERE NodeID = " & NodeID, dbConn)
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()
            dbConn.Close()
        Catch ex As Exception
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Persists SP_Interval, which is 180 unless changed, so calling this on a fresh object writes
    ''' 180 into the row.
    ''' </summary>
    Public Sub WriteSPInterval()
        Dim dbCmd As SqlClient.SqlCommand
        Dim dbConn As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then ' SQL Server Authentication
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConn = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConn.Open()
            ' Integer concatenation gives plain digits, so the default produces UPDATE Nodes SET
            ' SP_Interval = 180 WHERE NodeID = followed by the node's key.
            dbCmd = New SqlClient.SqlCommand("UPDATE Nodes SET SP_Interval = " & SP_Interval & " WHERE NodeID = " & NodeID, dbConn)
            dbCmd.ExecuteNonQuery()
            dbCmd.Dispose()
            dbConn.Close()
        Catch ex As Exception
            ' A failure leaves the stored interval as it was, and only the message is logged.
            SRLog(ex.Message, 0)
        Finally
            dbConn.Close()
        End Try
    End Sub

End Class
