''' <summary>
''' Holds one row of the Brandings table in public fields and moves it to and from the srdb2
''' database, which is attached from the Data folder under the application directory. The two Get
''' methods fill the fields from a row chosen by ID or by Name and report "Success" or "Fail".
''' PutRecord writes the fields back, using Name as the key to decide between updating the existing
''' row and inserting a new one. Each method builds its own connection from My.Settings, using SQL
''' login credentials when Connect_Auth is True and Windows integrated security otherwise.
''' </summary>
Public Class clsBranding
    ''' <summary>
    ''' Stays 0 until a Get method loads a row. PutRecord never reads it, because it finds the row
    ''' by Name instead.
    ''' </summary>
    Public BrandingID As Long = 0
    Public Name As String = ""
    Public HTMLHeader As String = ""
    Public HTMLFooter As String = ""
    Public LogoImagePath As String = ""
    Public LogoAlignLeft As Boolean = True
    Public BackgroundColor As String = ""
    Public LargeHeadingColor As String = ""
    Public MediumHeadingColor As String = ""
    Public SmallHeadingColor As String = ""
    Public NormalTextColor As String = ""
    Public SmallTextColor As String = ""
    Public TableHeadingBackgroundColor As String = ""
    Public TableHeadingTextColor As String = ""

#Region "Get Methods"
    ''' <summary>
    ''' Loads the branding whose BrandingID equals IDIn into the fields and returns "Success". It
    ''' returns "Fail" when no row matches or when any step throws. A miss leaves the fields
    ''' untouched, but an exception partway through the copy leaves the fields assigned before it
    ''' already overwritten.
    ''' </summary>
    Public Function GetRecordByID(ByVal IDIn As Long) As String
        Dim sqlCmd As System.Data.SqlClient.SqlCommand
        Dim sqlConnect As System.Data.SqlClient.SqlConnection
        ' Both branches attach the same srdb2.mdf as a user instance. They differ only in passing
        ' User ID and Password versus Integrated Security.
        If My.Settings.Connect_Auth = True Then
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            sqlConnect.Open()
            ' IDIn is a Long, so its decimal digits are appended to the SQL text; for example, 7
            ' yields WHERE BrandingID = 7.
            sqlCmd = New System.Data.SqlClient.SqlCommand("SELECT * FROM Brandings WHERE BrandingID = " & IDIn, sqlConnect)
            ' CloseConnection ties the connection to the reader, so each reader.Close() below also
            ' closes sqlConnect. That is why the success and no-row paths never close the
            ' connection directly.
            Dim reader As System.Data.SqlClient.SqlDataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                ' Each row read overwrites every field, so if several rows matched, the last one
                ' read would win.
                While reader.Read
                    ' reader.Item returns Object, and these lines rely on implicit conversion. A
                    ' DBNull in any column fails the conversion and lands in the Catch, so the
                    ' method returns "Fail".
                    Me.BrandingID = reader.Item("BrandingID")
                    Me.Name = reader.Item("Name")
                    Me.HTMLHeader = reader.Item("HTMLHeader")
                    Me.HTMLFooter = reader.Item("HTMLFooter")
                    Me.LogoImagePath = reader.Item("LogoImagePath")
                    Me.LogoAlignLeft = reader.Item("LogoAlignLeft")
                    Me.BackgroundColor = reader.Item("BackgroundColor")
                    Me.LargeHeadingColor = reader.Item("LargeHeadingColor")
                    Me.MediumHeadingColor = reader.Item("MediumHeadingColor")
                    Me.SmallHeadingColor = reader.Item("SmallHeadingColor")
                    Me.NormalTextColor = reader.Item("NormalTextColor")
                    Me.SmallTextColor = reader.Item("SmallTextColor")
                    Me.TableHeadingBackgroundColor = reader.Item("TableHeadingBackgroundColor")
                    Me.TableHeadingTextColor = reader.Item("TableHeadingTextColor")
                End While
            Else
                ' Closing the reader also closes the connection before this early return.
                reader.Close()
                Return "Fail"
            End If
            sqlCmd.Dispose()
            reader.Close()
            Return "Success"
        Catch ex As Exception
            ' The reader may not exist when Open or ExecuteReader threw, so the connection is
            ' closed directly rather than through CloseConnection.
            SRError(ex.Message)
            sqlConnect.Close()
            Return "Fail"
        End Try
    End Function
    ''' <summary>
    ''' Follows the same flow and returns the same results as GetRecordByID, but matches on Name
    ''' through a parameter. If several rows share the name, the fields end up holding the last one
    ''' read.
    ''' </summary>
    Public Function GetRecordByName(ByVal NameIn As String) As String
        Dim sqlCmd As System.Data.SqlClient.SqlCommand
        Dim sqlConnect As System.Data.SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            sqlConnect.Open()
            sqlCmd = New System.Data.SqlClient.SqlCommand("SELECT * FROM Brandings WHERE Name = @Name", sqlConnect)
            ' A Nothing NameIn is sent as an empty string, so the lookup then finds rows whose
            ' Name is empty.
            sqlCmd.Parameters.AddWithValue("@Name", If(NameIn, ""))
            Dim reader As System.Data.SqlClient.SqlDataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                While reader.Read
                    Me.BrandingID = reader.Item("BrandingID")
                    Me.Name = reader.Item("Name")
                    Me.HTMLHeader = reader.Item("HTMLHeader")
                    Me.HTMLFooter = reader.Item("HTMLFooter")
                    Me.LogoImagePath = reader.Item("LogoImagePath")
                    Me.LogoAlignLeft = reader.Item("LogoAlignLeft")
                    Me.BackgroundColor = reader.Item("BackgroundColor")
                    Me.LargeHeadingColor = reader.Item("LargeHeadingColor")
                    Me.MediumHeadingColor = reader.Item("MediumHeadingColor")
                    Me.SmallHeadingColor = reader.Item("SmallHeadingColor")
                    Me.NormalTextColor = reader.Item("NormalTextColor")
                    Me.SmallTextColor = reader.Item("SmallTextColor")
                    Me.TableHeadingBackgroundColor = reader.Item("TableHeadingBackgroundColor")
                    Me.TableHeadingTextColor = reader.Item("TableHeadingTextColor")
                End While
            Else
                reader.Close()
                Return "Fail"
            End If
            sqlCmd.Dispose()
            reader.Close()
            Return "Success"
        Catch ex As Exception
            SRError(ex.Message)
            sqlConnect.Close()
            Return "Fail"
        End Try
    End Function
#End Region
#Region "Put Methods"
    ''' <summary>
    ''' Saves the fields under Me.Name. It returns "Update" when a row with that name existed and
    ''' was updated, "New" when one was inserted, or an exception's message otherwise, so callers
    ''' must compare against those two strings to tell success from failure.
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
            sqlCmd = New System.Data.SqlClient.SqlCommand("SELECT * FROM Brandings WHERE Name = @Name", sqlConnect)
            sqlCmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
            Dim reader As System.Data.SqlClient.SqlDataReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If reader.HasRows = True Then
                found = True
                While reader.Read
                    ' With duplicate names, rid ends as the ID of the last row read, and only that
                    ' row is updated below.
                    rid = reader.Item("BrandingID")
                End While
            End If
            sqlCmd.Dispose()
            reader.Close()
        Catch ex As Exception
            Return ex.Message
        End Try
        Try 'Add/update the record
            ' Closing the reader above also closed the connection through CloseConnection. Without
            ' this reopen, the UPDATE or INSERT would run on a closed connection and throw.
            sqlConnect.Open()
            If found = True Then 'update the record
                Try
                    ' Name is left out of the SET list because it is the key the row was found by.
                    ' The row is addressed by the numeric rid, and LogoAlignLeft is spliced in as
                    ' BoolToBin's text while every string field goes through a parameter.
                    sqlCmd = New System.Data.SqlClient.SqlCommand("UPDATE Brandings SET HTMLHeader=@HTMLHeader,HTMLFooter=@HTMLFooter,LogoImagePath=@LogoImagePath,LogoAlignLeft=" & BoolToBin(Me.LogoAlignLeft) & ",BackgroundColor=@BackgroundColor,LargeHeadingColor=@LargeHeadingColor,MediumHeadingColor=@MediumHeadingColor,SmallHeadingColor=@SmallHeadingColor,NormalTextColor=@NormalTextColor,SmallTextColor=@SmallTextColor,TableHeadingBackgroundColor=@TableHeadingBackgroundColor,TableHeadingTextColor=@TableHeadingTextColor WHERE BrandingID = " & rid, sqlConnect)
                    ' Each parameter replaces Nothing with an empty string, because AddWithValue
                    ' given Nothing would leave the parameter unsupplied and the command would
                    ' fail.
                    sqlCmd.Parameters.AddWithValue("@HTMLHeader", If(Me.HTMLHeader, ""))
                    sqlCmd.Parameters.AddWithValue("@HTMLFooter", If(Me.HTMLFooter, ""))
                    sqlCmd.Parameters.AddWithValue("@LogoImagePath", If(Me.LogoImagePath, ""))
                    sqlCmd.Parameters.AddWithValue("@BackgroundColor", If(Me.BackgroundColor, ""))
                    sqlCmd.Parameters.AddWithValue("@LargeHeadingColor", If(Me.LargeHeadingColor, ""))
                    sqlCmd.Parameters.AddWithValue("@MediumHeadingColor", If(Me.MediumHeadingColor, ""))
                    sqlCmd.Parameters.AddWithValue("@SmallHeadingColor", If(Me.SmallHeadingColor, ""))
                    sqlCmd.Parameters.AddWithValue("@NormalTextColor", If(Me.NormalTextColor, ""))
                    sqlCmd.Parameters.AddWithValue("@SmallTextColor", If(Me.SmallTextColor, ""))
                    sqlCmd.Parameters.AddWithValue("@TableHeadingBackgroundColor", If(Me.TableHeadingBackgroundColor, ""))
                    sqlCmd.Parameters.AddWithValue("@TableHeadingTextColor", If(Me.TableHeadingTextColor, ""))
                    sqlCmd.ExecuteNonQuery()
                    ' Returning from inside this nested Try still runs the outer Finally, so the
                    ' connection is closed after the update.
                    Return "Update"
                Catch e As Exception
                    Return e.Message
                End Try
            End If
            ' Reached only when no row with this Name was found, since the update branch returns
            ' on both success and failure.
            Try 'create the record
                ' The column list and the VALUES list must stay in the same order. The fifth value
                ' is BoolToBin's text for LogoAlignLeft, not a parameter.
                sqlCmd = New System.Data.SqlClient.SqlCommand("INSERT INTO Brandings (Name,HTMLHeader,HTMLFooter,LogoImagePath,LogoAlignLeft,BackgroundColor,LargeHeadingColor,MediumHeadingColor,SmallHeadingColor,NormalTextColor,SmallTextColor,TableHeadingBackgroundColor,TableHeadingTextColor) VALUES(@Name,@HTMLHeader,@HTMLFooter,@LogoImagePath," & BoolToBin(Me.LogoAlignLeft) & ",@BackgroundColor,@LargeHeadingColor,@MediumHeadingColor,@SmallHeadingColor,@NormalTextColor,@SmallTextColor,@TableHeadingBackgroundColor,@TableHeadingTextColor)", sqlConnect)
                sqlCmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
                sqlCmd.Parameters.AddWithValue("@HTMLHeader", If(Me.HTMLHeader, ""))
                sqlCmd.Parameters.AddWithValue("@HTMLFooter", If(Me.HTMLFooter, ""))
                sqlCmd.Parameters.AddWithValue("@LogoImagePath", If(Me.LogoImagePath, ""))
                sqlCmd.Parameters.AddWithValue("@BackgroundColor", If(Me.BackgroundColor, ""))
                sqlCmd.Parameters.AddWithValue("@LargeHeadingColor", If(Me.LargeHeadingColor, ""))
                sqlCmd.Parameters.AddWithValue("@MediumHeadingColor", If(Me.MediumHeadingColor, ""))
                sqlCmd.Parameters.AddWithValue("@SmallHeadingColor", If(Me.SmallHeadingColor, ""))
                sqlCmd.Parameters.AddWithValue("@NormalTextColor", If(Me.NormalTextColor, ""))
                sqlCmd.Parameters.AddWithValue("@SmallTextColor", If(Me.SmallTextColor, ""))
                sqlCmd.Parameters.AddWithValue("@TableHeadingBackgroundColor", If(Me.TableHeadingBackgroundColor, ""))
                sqlCmd.Parameters.AddWithValue("@TableHeadingTextColor", If(Me.TableHeadingTextColor, ""))
                sqlCmd.ExecuteNonQuery()
                ' Nothing reads the new identity back, so after "New" this object still holds its
                ' previous BrandingID.
                Return "New"
            Catch e As Exception
                Return e.Message
            End Try
        Catch ex As Exception
            Return ex.Message
        Finally
            ' Runs for every return in the second phase, including the nested Update, New and
            ' error returns.
            sqlConnect.Close()
        End Try
    End Function
#End Region

End Class
