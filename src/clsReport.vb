' Loads and saves one row of the Reports table through fields that mirror its columns. Each
' database method builds its own connection to the attached local database file, choosing a SQL
' login or integrated security from the application settings. Loading is keyed by ReportID or by
' Name and copies every column into the fields. Saving looks the report up by Name, then either
' updates the found row or inserts a new one, and both commands share the parameter list from
' AddFieldParameters. FinalPath and AttachmentList are never read from or written to the table.
Imports System.Data.SqlClient
Public Class clsReport
    Public ReportID As Long = 0
    Public Name As String = ""
    Public GroupID As Long = 0
    Public NodeID As Long = 0
    Public BrandingID As Long = 0
    Public Type As Integer = 0
    Public Period As Integer = 0
    Public Starting As String = ""
    Public Ending As String = ""
    Public SaveAs As Integer = 0
    Public SaveTo As String = ""
    Public Email As Integer = 0
    Public EmailContacts As String = ""
    Public Subject As String = ""
    Public Comment As String = ""
    Public FinalPath As String = ""
    Public AttachmentList As String = ""

    ''' <summary>
    ''' Appends a file name to the pipe-separated AttachmentList, and the first name gets no leading
    ''' separator, so adding "a.pdf" and then "b.xls" gives "a.pdf|b.xls".
    ''' </summary>
    Public Sub AddAttachment(ByVal Filename As String)
        If AttachmentList = "" Then
            AttachmentList = Filename
        Else
            AttachmentList = AttachmentList & "|" & Filename
        End If
    End Sub

    Public Sub GetRecordByID(ByVal IDIn As Long)
        Dim mySQLConn As SqlConnection
        ' When Connect_Auth is True, the stored user name and password are used as a SQL login;
        ' otherwise Windows integrated security is used. Both forms attach srdb2.mdf from the Data
        ' folder under the application directory as a user instance.
        If My.Settings.Connect_Auth = True Then
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            mySQLConn.Open()
            Dim mySQLComm As New SqlCommand("SELECT * FROM Reports WHERE ReportID = @ReportID", mySQLConn)
            mySQLComm.Parameters.AddWithValue("@ReportID", IDIn)
            Dim mySQLDR As SqlDataReader
            ' CloseConnection ties the connection to the reader, so closing the reader below also
            ' closes the connection.
            mySQLDR = mySQLComm.ExecuteReader(CommandBehavior.CloseConnection)

            If mySQLDR.HasRows = True Then
                ' If several rows come back, each one overwrites the fields, so the last row read
                ' wins.
                Do While mySQLDR.Read()
                    ReportID = mySQLDR("ReportID")
                    Name = mySQLDR("Name")
                    GroupID = mySQLDR("GroupID")
                    NodeID = mySQLDR("NodeID")
                    BrandingID = mySQLDR("BrandingID")
                    Type = mySQLDR("Type")
                    Period = mySQLDR("Period")
                    Starting = mySQLDR("Starting")
                    Ending = mySQLDR("Ending")
                    SaveAs = mySQLDR("SaveAs")
                    SaveTo = mySQLDR("SaveTo")
                    Email = mySQLDR("Email")
                    EmailContacts = mySQLDR("EmailContacts")
                    Subject = mySQLDR("Subject")
                    Comment = mySQLDR("Comment")
                Loop
            Else
                ' When no row matches, only ReportID is reset to 0 and the other fields keep their
                ' earlier values, so callers test ReportID to see whether the load found anything.
                ReportID = 0
            End If

            mySQLComm.Dispose()
            mySQLDR.Close()
        Catch ex As Exception
            ' Errors go to SRError instead of to the caller, so fields read before a failing
            ' column keep their new values.
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the fourteen column parameters shared by the insert and update commands. String fields
    ''' that are Nothing are sent as empty strings, because a parameter whose value is Nothing is
    ''' sent without a value and the command then fails for a missing parameter.
    ''' </summary>
    Private Sub AddFieldParameters(ByVal mySQLComm As SqlCommand)
        mySQLComm.Parameters.AddWithValue("@Name", If(Name, ""))
        mySQLComm.Parameters.AddWithValue("@GroupID", GroupID)
        mySQLComm.Parameters.AddWithValue("@NodeID", NodeID)
        mySQLComm.Parameters.AddWithValue("@BrandingID", BrandingID)
        mySQLComm.Parameters.AddWithValue("@Type", Type)
        mySQLComm.Parameters.AddWithValue("@Period", Period)
        mySQLComm.Parameters.AddWithValue("@Starting", If(Starting, ""))
        mySQLComm.Parameters.AddWithValue("@Ending", If(Ending, ""))
        mySQLComm.Parameters.AddWithValue("@SaveAs", SaveAs)
        mySQLComm.Parameters.AddWithValue("@SaveTo", If(SaveTo, ""))
        mySQLComm.Parameters.AddWithValue("@Email", Email)
        mySQLComm.Parameters.AddWithValue("@EmailContacts", If(EmailContacts, ""))
        mySQLComm.Parameters.AddWithValue("@Subject", If(Subject, ""))
        mySQLComm.Parameters.AddWithValue("@Comment", If(Comment, ""))
    End Sub

    ''' <summary>
    ''' Saves the report as an insert-or-update keyed by Name. It returns "Update", "New" or, on
    ''' failure, the exception message, so callers must compare the returned text. The ReportID
    ''' field plays no part in finding the row.
    ''' </summary>
    Public Function PutRecord() As String
        Dim mySQLConn As SqlConnection
        If My.Settings.Connect_Auth = True Then
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Dim Action As Boolean = False
        Dim ID As Long = 0

        Try
            mySQLConn.Open()
            ' This lookup by Name decides the action; if duplicate names exist, the ID of the last
            ' row read is the one that gets updated.
            Dim mySQLComm As New SqlCommand("SELECT * FROM Reports WHERE Name = @Name", mySQLConn)
            mySQLComm.Parameters.AddWithValue("@Name", If(Name, ""))
            Dim mySQLDR As SqlDataReader
            mySQLDR = mySQLComm.ExecuteReader(CommandBehavior.CloseConnection)

            If mySQLDR.HasRows = True Then
                Action = True
                Do While mySQLDR.Read()
                    ID = mySQLDR("ReportID")
                Loop
            End If

            mySQLComm.Dispose()
            mySQLDR.Close()
        Catch ex As Exception
            Return ex.Message
        End Try

        Try
            ' The reader above closed the connection, so it is opened again for the write.
            mySQLConn.Open()
            If Action = True Then 'Do Update
                Try
                    ' Name is not in the SET list because the row was found by that name; the
                    ' @Name parameter added by AddFieldParameters simply goes unreferenced.
                    Dim mySQLComm As New SqlCommand("UPDATE Reports SET GroupID=@GroupID, NodeID=@NodeID, BrandingID=@BrandingID, Type=@Type,Period=@Period,Starting=@Starting,Ending=@Ending,SaveAs=@SaveAs,SaveTo=@SaveTo,Email=@Email,EmailContacts=@EmailContacts,Subject=@Subject,Comment=@Comment WHERE ReportID = @ReportID", mySQLConn)
                    AddFieldParameters(mySQLComm)
                    mySQLComm.Parameters.AddWithValue("@ReportID", ID)
                    mySQLComm.ExecuteNonQuery()
                    Return "Update"
                Catch ex As Exception
                    Return ex.Message
                End Try
            Else 'Do Insert
                Try
                    ' The new row's ReportID is not read back, so this object's ReportID is
                    ' unchanged after an insert.
                    Dim mySQLComm As New SqlCommand("INSERT INTO Reports (Name,GroupID,NodeID,BrandingID,Type,Period,Starting,Ending,SaveAs,SaveTo,Email,EmailContacts,Subject,Comment) VALUES(@Name,@GroupID,@NodeID,@BrandingID,@Type,@Period,@Starting,@Ending,@SaveAs,@SaveTo,@Email,@EmailContacts,@Subject,@Comment)", mySQLConn)
                    AddFieldParameters(mySQLComm)
                    mySQLComm.ExecuteNonQuery()
                    Return "New"
                Catch ex As Exception
                    Return ex.Message
                End Try
            End If

        Catch ex As Exception
            Return ex.Message
        Finally
            ' Dispose runs on every exit from this block, including the returns inside the nested
            ' Try blocks.
            mySQLConn.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Performs the same load as GetRecordByID but matches on Name, searching for an empty string
    ''' when the name is Nothing. If names are duplicated, the last row returned fills the fields;
    ''' if none match, ReportID becomes 0.
    ''' </summary>
    Public Sub GetRecordByName(ByVal NameIn As String)
        Dim mySQLConn As SqlConnection
        If My.Settings.Connect_Auth = True Then
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            mySQLConn.Open()
            Dim mySQLComm As New SqlCommand("SELECT * FROM Reports WHERE Name = @Name", mySQLConn)
            mySQLComm.Parameters.AddWithValue("@Name", If(NameIn, ""))
            Dim mySQLDR As SqlDataReader
            mySQLDR = mySQLComm.ExecuteReader(CommandBehavior.CloseConnection)

            If mySQLDR.HasRows = True Then
                Do While mySQLDR.Read()
                    ReportID = mySQLDR("ReportID")
                    Name = mySQLDR("Name")
                    GroupID = mySQLDR("GroupID")
                    NodeID = mySQLDR("NodeID")
                    BrandingID = mySQLDR("BrandingID")
                    Type = mySQLDR("Type")
                    Period = mySQLDR("Period")
                    Starting = mySQLDR("Starting")
                    Ending = mySQLDR("Ending")
                    SaveAs = mySQLDR("SaveAs")
                    SaveTo = mySQLDR("SaveTo")
                    Email = mySQLDR("Email")
                    EmailContacts = mySQLDR("EmailContacts")
                    Subject = mySQLDR("Subject")
                    Comment = mySQLDR("Comment")
                Loop
            Else
                ReportID = 0
            End If

            mySQLComm.Dispose()
            mySQLDR.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub
End Class
