''' <summary>
''' Holds one row of the Contacts table, which is a name with an email address and three alternates,
''' and reads or writes it in the srdb2 database attached from the application's Data folder. The
''' two loader subs fill the public fields from a row chosen by ContactID or by Name and report
''' errors only through SRError. PutRecord uses Name as the key to update an existing row or insert
''' a new one, and returns a status string. Each method opens its own connection, using the same
''' My.Settings choice between SQL credentials and integrated security.
''' </summary>
Public Class clsContact
    ''' <summary>
    ''' Stays 0 until a row is loaded. GetRecordByID resets it to 0 when no row matches, which is
    ''' the only sign of a miss that method gives.
    ''' </summary>
    Public ContactID As Long = 0
    Public Name As String = ""
    Public EmailAddress As String = ""
    Public Alternate1 As String = ""
    Public Alternate2 As String = ""
    Public Alternate3 As String = ""

#Region "Get Methods"
    ''' <summary>
    ''' Loads the contact whose ContactID equals IDIn into the fields. Nothing is returned, so
    ''' callers check ContactID afterwards. Exceptions, such as a DBNull column failing conversion,
    ''' are passed to SRError rather than raised.
    ''' </summary>
    Public Sub GetRecordByID(ByVal IDIn As Long)
        Dim sqlCmd As System.Data.SqlClient.SqlCommand
        Dim sqlConnect As System.Data.SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            sqlConnect.Open()
            sqlCmd = New System.Data.SqlClient.SqlCommand("SELECT * FROM Contacts WHERE ContactID = " & IDIn, sqlConnect)
            Dim reader As System.Data.SqlClient.SqlDataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                While reader.Read
                    Me.ContactID = reader.Item("ContactID")
                    Me.Name = reader.Item("Name")
                    Me.EmailAddress = reader.Item("EmailAddress")
                    Me.Alternate1 = reader.Item("Alternate1")
                    Me.Alternate2 = reader.Item("Alternate2")
                    Me.Alternate3 = reader.Item("Alternate3")
                End While
            Else
                ' Only ContactID is cleared; Name, EmailAddress and the alternates keep the values
                ' they held before.
                Me.ContactID = 0
            End If
            sqlCmd.Dispose()
            ' Closing the reader also closes the connection, because of CloseConnection.
            reader.Close()
        Catch ex As Exception
            ' The reader may not exist if Open or ExecuteReader threw, so the connection is closed
            ' directly here.
            sqlConnect.Close()
            SRError(ex.Message)
        End Try
    End Sub
#End Region
#Region "Put Methods"
    ''' <summary>
    ''' Finds an existing ContactID by Name, then either runs an UPDATE and returns "Update" or runs
    ''' an INSERT and returns "New". Any exception's message is returned in place of a status.
    ''' </summary>
    Public Function PutRecord() As String
        Dim sqlCmd As System.Data.SqlClient.SqlCommand
        Dim sqlConnect As System.Data.SqlClient.SqlConnection
        Dim found As Boolean = False
        Dim rid As Long = 0
        If My.Settings.Connect_Auth = True Then
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try 'Does the record exist?
            sqlConnect.Open()
            sqlCmd = New System.Data.SqlClient.SqlCommand("SELECT * FROM Contacts WHERE Name = @Name", sqlConnect)
            sqlCmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
            Dim reader As System.Data.SqlClient.SqlDataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                found = True
                While reader.Read
                    ' With duplicate names, only the last ContactID read is kept and updated.
                    rid = reader.Item("ContactID")
                End While
            End If
            sqlCmd.Dispose()
            reader.Close()
        Catch ex As Exception
            Return ex.Message
        End Try
        Try 'Add/update the record
            ' Closing the reader above also closed the connection, so it must be reopened before
            ' the write.
            sqlConnect.Open()
            If found = True Then 'update the record
                Try
                    ' Name is not in the SET list because it is the key the row was found by. rid
                    ' is a Long, so only its number is appended.
                    sqlCmd = New System.Data.SqlClient.SqlCommand("UPDATE Contacts SET EmailAddress=@EmailAddress,Alternate1=@Alternate1,Alternate2=@Alternate2,Alternate3=@Alternate3 WHERE ContactID = " & rid, sqlConnect)
                    sqlCmd.Parameters.AddWithValue("@EmailAddress", If(Me.EmailAddress, ""))
                    sqlCmd.Parameters.AddWithValue("@Alternate1", If(Me.Alternate1, ""))
                    sqlCmd.Parameters.AddWithValue("@Alternate2", If(Me.Alternate2, ""))
                    sqlCmd.Parameters.AddWithValue("@Alternate3", If(Me.Alternate3, ""))
                    sqlCmd.ExecuteNonQuery()
                    ' The outer Finally still closes the connection after this return.
                    Return "Update"
                Catch e As Exception
                    Return e.Message
                End Try
            End If
            ' Reached only when no matching name was found, since the update branch returns on
            ' both success and failure.
            Try 'create the record
                sqlCmd = New System.Data.SqlClient.SqlCommand("INSERT INTO Contacts (Name,EmailAddress,Alternate1,Alternate2,Alternate3) VALUES(@Name,@EmailAddress,@Alternate1,@Alternate2,@Alternate3)", sqlConnect)
                sqlCmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
                sqlCmd.Parameters.AddWithValue("@EmailAddress", If(Me.EmailAddress, ""))
                sqlCmd.Parameters.AddWithValue("@Alternate1", If(Me.Alternate1, ""))
                sqlCmd.Parameters.AddWithValue("@Alternate2", If(Me.Alternate2, ""))
                sqlCmd.Parameters.AddWithValue("@Alternate3", If(Me.Alternate3, ""))
                sqlCmd.ExecuteNonQuery()
                ' ContactID is not read back after the insert, so it keeps its earlier value.
                Return "New"
            Catch e As Exception
                Return e.Message
            End Try
        Catch ex As Exception
            Return ex.Message
        Finally
            sqlConnect.Close()
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Unlike GetRecordByID, a name with no matching row changes nothing, not even ContactID, so a
    ''' miss shows only if the caller set ContactID to 0 beforehand. With several matches, the last
    ''' row read fills the fields.
    ''' </summary>
    Public Sub GetRecordByName(ByVal NameIn As String)
        Dim sqlCmd As System.Data.SqlClient.SqlCommand
        Dim sqlConnect As System.Data.SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            sqlConnect.Open()
            sqlCmd = New System.Data.SqlClient.SqlCommand("SELECT * FROM Contacts WHERE Name = @Name", sqlConnect)
            ' Nothing is sent as an empty string, so it matches rows whose Name is empty.
            sqlCmd.Parameters.AddWithValue("@Name", If(NameIn, ""))
            Dim reader As System.Data.SqlClient.SqlDataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                While reader.Read
                    Me.ContactID = reader.Item("ContactID")
                    Me.Name = reader.Item("Name")
                    Me.EmailAddress = reader.Item("EmailAddress")
                    Me.Alternate1 = reader.Item("Alternate1")
                    Me.Alternate2 = reader.Item("Alternate2")
                    Me.Alternate3 = reader.Item("Alternate3")
                End While
            End If
            sqlCmd.Dispose()
            reader.Close()
        Catch ex As Exception
            sqlConnect.Close()
            SRError(ex.Message)
        End Try
    End Sub

End Class
