' Loads and saves one row of the AlertProfiles table into the public fields of this class. Each
' method builds its own connection to the srdb2.mdf file in the application's Data folder, which
' is attached as a user instance. GetRecordByID and GetRecordByName copy a matching row into the
' fields. PutRecord writes the fields back, updating the row that has the same Name or inserting a
' new one. The loaders report failures through SRError, while PutRecord returns the error text in
' place of its status word.
Imports System.Data.SqlClient

Public Class clsAlertProfile
	''' <summary>
	''' The fields keep these defaults until a load finds a row. PutRecord never reads
	''' AlertProfileID and matches rows on Name instead.
	''' </summary>
	Public AlertProfileID As Long = 0
	Public Name As String = ""
	Public EmailSubject As String = ""
	Public EmailBody As String = ""
	Public CommandExe As String = ""
	Public CommandArguments As String = ""
	
	Public Sub GetRecordByID(ByVal IDIn As Long)
		Dim cmd As SqlCommand
		Dim sqr As SqlDataReader
		Dim conn As SqlConnection
		' Connect_Auth chooses between a SQL login (True) and Windows integrated security. With
		' Connect_Server "." and Connect_Instance "SQLEXPRESS", the data source becomes
		' .\SQLEXPRESS.
		If My.Settings.Connect_Auth = True Then
			conn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
		Else
			conn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
		End If
		Try
			conn.Open()
			cmd = New SqlCommand("SELECT * FROM AlertProfiles WHERE AlertProfileID = " & IDIn, conn)
			' CloseConnection makes the reader own the connection, so closing the reader also
			' closes conn.
			sqr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
			If sqr.HasRows Then
				' If several rows match, each read overwrites the fields and the last row wins. If
				' no row matches, every field keeps its earlier value.
				While sqr.Read()
					' Each column converts implicitly to the field's type. A DBNull value fails
					' that conversion and jumps to the catch, and the fields already assigned stay
					' changed.
					Me.AlertProfileID = sqr("AlertProfileID")
					Me.Name = sqr("Name")
					Me.EmailSubject = sqr("EmailSubject")
					Me.EmailBody = sqr("EmailBody")
					Me.CommandExe = sqr("CommandExe")
					Me.CommandArguments = sqr("CommandArguments")
				End While
			End If
			cmd.Dispose()
			sqr.Close()
		Catch excpt As Exception
			conn.Close()
			SRError(excpt.Message)
		End Try
	End Sub
	
	Public Function PutRecord() As String
		Dim cmd As SqlCommand
		Dim sqr As SqlDataReader
		Dim conn As SqlConnection
		' IDFound records whether a row with this Name exists, and IDIn holds its key for the
		' UPDATE.
		Dim IDFound As Boolean = False
		Dim IDIn As Long = 0
		If My.Settings.Connect_Auth = True Then
			conn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
		Else
			conn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
		End If
		' Get ID if it already exists
		Try
			conn.Open()
			cmd = New SqlCommand("SELECT * FROM AlertProfiles WHERE Name = @Name", conn)
			' A Nothing Name is sent as an empty string, so it matches a row whose Name is empty.
			cmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
			sqr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
			If sqr.HasRows Then
				IDFound = True
				While sqr.Read()
					' When names repeat, the key of the last row read is the one that gets
					' updated.
					IDIn = sqr("AlertProfileID")
				End While
			End If
			cmd.Dispose()
			sqr.Close()
		Catch excpt As Exception
			' The lookup failed, so nothing is written and the message goes back to the caller.
			Return excpt.Message
		End Try
		' Insert or Update as needed
		Try
			' Closing the reader in the lookup phase closed the connection, so it must be opened
			' again here.
			conn.Open()
			If IDFound = True Then
				' Update existing profile
				Try
					cmd = New SqlCommand("UPDATE AlertProfiles SET " _
					& "Name=@Name," _
					& "EmailSubject=@EmailSubject," _
					& "EmailBody=@EmailBody," _
					& "CommandExe=@CommandExe," _
					& "CommandArguments=@CommandArguments " _
					& "WHERE AlertProfileID = " & IDIn, conn)
					cmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
					cmd.Parameters.AddWithValue("@EmailSubject", If(Me.EmailSubject, ""))
					cmd.Parameters.AddWithValue("@EmailBody", If(Me.EmailBody, ""))
					cmd.Parameters.AddWithValue("@CommandExe", If(Me.CommandExe, ""))
					cmd.Parameters.AddWithValue("@CommandArguments", If(Me.CommandArguments, ""))
					cmd.ExecuteNonQuery()
					' Callers can tell success apart from an error message by the exact strings
					' "Update" and "New".
					Return "Update"
				Catch excpt As Exception
					Return excpt.Message
				End Try
			Else
				' Insert new profile
				Try
					' AlertProfileID is left out of the column list, so its value comes from the
					' table itself.
					cmd = New SqlCommand("INSERT INTO AlertProfiles " _
					& "(Name,EmailSubject,EmailBody,CommandExe,CommandArguments) " _
					& "VALUES (@Name,@EmailSubject," _
					& "@EmailBody," _
					& "@CommandExe,@CommandArguments)", conn)
					cmd.Parameters.AddWithValue("@Name", If(Me.Name, ""))
					cmd.Parameters.AddWithValue("@EmailSubject", If(Me.EmailSubject, ""))
					cmd.Parameters.AddWithValue("@EmailBody", If(Me.EmailBody, ""))
					cmd.Parameters.AddWithValue("@CommandExe", If(Me.CommandExe, ""))
					cmd.Parameters.AddWithValue("@CommandArguments", If(Me.CommandArguments, ""))
					cmd.ExecuteNonQuery()
					Return "New"
				Catch excpt As Exception
					Return excpt.Message
				End Try
			End If
		Catch excpt As Exception
			Return excpt.Message
		Finally
			conn.Close()
		End Try
	End Function

	
	''' <summary>
	''' Works like GetRecordByID but looks the row up by Name through a parameter. A Nothing NameIn
	''' searches for an empty name.
	''' </summary>
	Public Sub GetRecordByName(ByVal NameIn As String)
		Dim cmd As SqlCommand
		Dim sqr As SqlDataReader
		Dim conn As SqlConnection
		If My.Settings.Connect_Auth = True Then
			conn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
		Else
			conn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
		End If
		Try
			conn.Open()
			cmd = New SqlCommand("SELECT * FROM AlertProfiles WHERE Name = @Name", conn)
			cmd.Parameters.AddWithValue("@Name", If(NameIn, ""))
			sqr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
			If sqr.HasRows Then
				While sqr.Read()
					Me.AlertProfileID = sqr("AlertProfileID")
					Me.Name = sqr("Name")
					Me.EmailSubject = sqr("EmailSubject")
					Me.EmailBody = sqr("EmailBody")
					Me.CommandExe = sqr("CommandExe")
					Me.CommandArguments = sqr("CommandArguments")
				End While
			End If
			cmd.Dispose()
			sqr.Close()
		Catch excpt As Exception
			' The connection is not closed here before the message is passed to SRError.
			SRError(excpt.Message)
		End Try
	End Sub
End Class
