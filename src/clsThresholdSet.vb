' Loads and saves one named set of monitoring limits and on/off flags in the ThresholdSets table
' of a SQL Server database file attached from the Data folder beside the application.
' GetRecordByID and GetRecordByName copy a matching row into the public fields. PutRecord writes
' the fields back, updating the row whose Name matches or inserting a new one. Each method builds
' its own connection from My.Settings, so no connection is shared between calls. The load methods
' pass failures to SRError, whereas PutRecord returns the error text in place of its status word.
Imports System.Data.SqlClient

Public Class clsThresholdSet
    ''' <summary>
    ''' Zero until a load fills it. PutRecord never writes it to the table, and never sets it after
    ''' an insert.
    ''' </summary>
    Public ThresholdSetID As Long = 0
    Public Name As String = ""
    Public ResponseInclude As Boolean = False
    ''' <summary>
    ''' A new set saves ResponseLimit 100, every other limit 0 and every Include flag False unless
    ''' these fields are changed first.
    ''' </summary>
    Public ResponseLimit As Long = 100
    Public ProcessorInclude As Boolean = False
    Public ProcessorLimit As Integer = 0
    Public MemoryInclude As Boolean = False
    Public MemoryLimit As Integer = 0
    Public PagefileInclude As Boolean = False
    Public PagefileLimit As Integer = 0
    Public DiskInclude As Boolean = False
    Public DiskLimit As Integer = 0
    Public ServicesInclude As Boolean = False
    Public EventsInclude As Boolean = False
    Public ProcessesInclude As Boolean = False

    ''' <summary>
    ''' Fills the fields from the row with this ID. When no row matches, every field keeps its
    ''' current value, and since nothing is returned the caller only sees the unchanged object.
    ''' </summary>
    Sub GetRecordByID(ByVal IDIn As Long)
        Dim objcmd As SqlCommand
        Dim objcon As SqlConnection
        ' Connect_Auth True selects a SQL login with the stored user name and password; otherwise
        ' integrated security is used. Both forms attach Data\srdb2.mdf from the application
        ' directory as a user instance.
        If My.Settings.Connect_Auth = True Then
            objcon = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            objcon = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim objdatareader As SqlDataReader
        Try
            objcon.Open()
            ' IDIn is a Long, so its decimal text is spliced into the query; for example, 12 gives
            ' WHERE ThresholdSetID = 12.
            objcmd = New SqlCommand("SELECT * FROM ThresholdSets WHERE ThresholdSetID = " & IDIn, objcon)
            ' CloseConnection makes closing the reader close objcon too. The Close in Finally
            ' still runs for paths that fail before the reader is closed.
            objdatareader = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
            If objdatareader.HasRows Then
                ' If several rows were returned, each would overwrite the fields in turn, and the
                ' last one read would win.
                While objdatareader.Read
                    ThresholdSetID = CLng(objdatareader.Item("ThresholdSetID"))
                    ' Assigned without an explicit conversion, so the column value is converted to
                    ' String implicitly.
                    Name = objdatareader.Item("Name")
                    ResponseInclude = CBool(objdatareader.Item("ResponseInclude"))
                    ResponseLimit = CLng(objdatareader.Item("ResponseLimit"))
                    ProcessorInclude = CBool(objdatareader.Item("ProcessorInclude"))
                    ProcessorLimit = CInt(objdatareader.Item("ProcessorLimit"))
                    MemoryInclude = CBool(objdatareader.Item("MemoryInclude"))
                    MemoryLimit = CInt(objdatareader.Item("MemoryLimit"))
                    PagefileInclude = CBool(objdatareader.Item("PagefileInclude"))
                    PagefileLimit = CInt(objdatareader.Item("PagefileLimit"))
                    DiskInclude = CBool(objdatareader.Item("DiskInclude"))
                    DiskLimit = CInt(objdatareader.Item("DiskLimit"))
                    ServicesInclude = CBool(objdatareader.Item("ServicesInclude"))
                    EventsInclude = CBool(objdatareader.Item("EventsInclude"))
                    ProcessesInclude = CBool(objdatareader.Item("ProcessesInclude"))
                End While
            End If
            objcmd.Dispose()
            objdatareader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            objcon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Saves the fields and returns "Update" when a row with the same Name existed, "New" when a
    ''' row was inserted, or an exception's message if a step fails. It works in two phases on one
    ''' connection object: a lookup by Name, then the write.
    ''' </summary>
    Function PutRecord() As String
        Dim bRecordFlag As Boolean = False
        Dim nRecordID As Long = 0
        Dim objcmd As SqlCommand
        Dim objcon As SqlConnection
        If My.Settings.Connect_Auth = True Then
            objcon = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            objcon = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim objdatareader As SqlDataReader
        Try
            objcon.Open()
            objcmd = New SqlCommand("SELECT * FROM ThresholdSets WHERE Name = @Name", objcon)
            ' If(Name, "") sends an empty string instead of Nothing when Name is unset, so the
            ' lookup and the later write use the same value.
            objcmd.Parameters.AddWithValue("@Name", If(Name, ""))
            objdatareader = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
            If objdatareader.HasRows Then
                bRecordFlag = True
                ' With duplicate names, nRecordID ends as the last ID read. For example, rows 3
                ' and 7 both named "Default" give nRecordID 7, and only row 7 is updated.
                While objdatareader.Read
                    nRecordID = CLng(objdatareader.Item("ThresholdSetID"))
                End While
            End If
            objcmd.Dispose()
            objdatareader.Close()
        Catch ex As Exception
            Return ex.Message
        End Try
        Try
            ' Reopened because closing the reader, opened with CloseConnection, closed objcon at
            ' the end of the lookup.
            objcon.Open()
            If bRecordFlag = True Then '1
                Try
                    ' Include flags are passed through ToBin and limits go in as their numeric
                    ' text; only Name is a parameter. The target row is chosen by the ID found in
                    ' the lookup, not by Name.
                    objcmd = New SqlCommand("UPDATE ThresholdSets SET Name=@Name,ResponseInclude=" & ToBin(ResponseInclude) & ",ResponseLimit=" & ResponseLimit & ",ProcessorInclude=" & ToBin(ProcessorInclude) & ",ProcessorLimit=" & ProcessorLimit & "," & _
                    "MemoryInclude=" & ToBin(MemoryInclude) & ",MemoryLimit=" & MemoryLimit & ",PagefileInclude=" & ToBin(PagefileInclude) & ",PagefileLimit=" & PagefileLimit & ",DiskInclude=" & ToBin(DiskInclude) & ",DiskLimit=" & DiskLimit & "," & _
                    "ServicesInclude=" & ToBin(ServicesInclude) & ",EventsInclude=" & ToBin(EventsInclude) & ",ProcessesInclude=" & ToBin(ProcessesInclude) & " WHERE ThresholdSetID = " & nRecordID, objcon)
                    objcmd.Parameters.AddWithValue("@Name", If(Name, ""))
                    objcmd.ExecuteNonQuery()
                    Return "Update"
                Catch ex As Exception
                    Return ex.Message
                End Try
            Else '1
                Try
                    ' ThresholdSetID is not in the column list, and this object's ThresholdSetID
                    ' field stays as it was. GetRecordByName can reload the row to obtain its ID.
                    objcmd = New SqlCommand("INSERT INTO ThresholdSets (Name,ResponseInclude,ResponseLimit,ProcessorInclude,ProcessorLimit,MemoryInclude,MemoryLimit,PagefileInclude,PagefileLimit,DiskInclude,DiskLimit,ServicesInclude,EventsInclude,ProcessesInclude) VALUES(" & _
                    "@Name," & ToBin(ResponseInclude) & "," & ResponseLimit & "," & ToBin(ProcessorInclude) & "," & ProcessorLimit & "," & ToBin(MemoryInclude) & "," & MemoryLimit & "," & ToBin(PagefileInclude) & "," & PagefileLimit & "," & ToBin(DiskInclude) & "," & DiskLimit & "," & _
                    ToBin(ServicesInclude) & "," & ToBin(EventsInclude) & "," & ToBin(ProcessesInclude) & ")", objcon)
                    objcmd.Parameters.AddWithValue("@Name", If(Name, ""))
                    objcmd.ExecuteNonQuery()
                    Return "New"
                Catch ex As Exception
                    Return ex.Message
                End Try
            End If '1
        Catch ex As Exception
            Return ex.Message
        Finally
            ' Runs after either Return in the write phase and after a failure, closing the
            ' reopened connection.
            objcon.Close()
        End Try
    End Function

    ''' <summary>
    ''' Works like GetRecordByID but matches on Name through a parameter, treating Nothing as an
    ''' empty string. No match leaves the fields unchanged, and errors go to SRError.
    ''' </summary>
    Sub GetRecordByName(ByVal NameIn As String)
        Dim objcmd As SqlCommand
        Dim objcon As SqlConnection
        If My.Settings.Connect_Auth = True Then
            objcon = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            objcon = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim objdatareader As SqlDataReader
        Try
            objcon.Open()
            objcmd = New SqlCommand("SELECT * FROM ThresholdSets WHERE Name = @Name", objcon)
            objcmd.Parameters.AddWithValue("@Name", If(NameIn, ""))
            objdatareader = objcmd.ExecuteReader(CommandBehavior.CloseConnection)
            If objdatareader.HasRows Then
                While objdatareader.Read
                    ThresholdSetID = CLng(objdatareader.Item("ThresholdSetID"))
                    ' Replaced with the stored value, so after a load Name holds the table's text
                    ' rather than NameIn as passed.
                    Name = objdatareader.Item("Name")
                    ResponseInclude = CBool(objdatareader.Item("ResponseInclude"))
                    ResponseLimit = CLng(objdatareader.Item("ResponseLimit"))
                    ProcessorInclude = CBool(objdatareader.Item("ProcessorInclude"))
                    ProcessorLimit = CInt(objdatareader.Item("ProcessorLimit"))
                    MemoryInclude = CBool(objdatareader.Item("MemoryInclude"))
                    MemoryLimit = CInt(objdatareader.Item("MemoryLimit"))
                    PagefileInclude = CBool(objdatareader.Item("PagefileInclude"))
                    PagefileLimit = CInt(objdatareader.Item("PagefileLimit"))
                    DiskInclude = CBool(objdatareader.Item("DiskInclude"))
                    DiskLimit = CInt(objdatareader.Item("DiskLimit"))
                    ServicesInclude = CBool(objdatareader.Item("ServicesInclude"))
                    EventsInclude = CBool(objdatareader.Item("EventsInclude"))
                    ProcessesInclude = CBool(objdatareader.Item("ProcessesInclude"))
                End While
            End If
            objcmd.Dispose()
            objdatareader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            objcon.Close()
        End Try
    End Sub

End Class
