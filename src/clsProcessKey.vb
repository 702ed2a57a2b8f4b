' Reads and writes rows of the ProcessKeys table, where each row links a node ID and a process
' name to an integer state; the public fields act as the record. Every method builds its own
' connection to the srdb2 database file, attached from the Data folder beside the program. A
' setting chooses SQL login or Windows authentication. GetRecordByID and GetRecordByName load a
' matching row into the fields. PutRecord saves the fields, updating the State of an existing row
' with the same node and process, or inserting a new row. Lookup errors go to SRError, while
' PutRecord returns the error text.
Imports System.Data.SqlClient

Public Class clsProcessKey

    ''' <summary>
    ''' A lookup that finds no row leaves these fields untouched, so they keep their defaults or
    ''' values from an earlier call on the same instance.
    ''' </summary>
    Public ProcessKeyID As Long = 0
    Public NodeID As Long = 0
    Public Process As String = ""
    Public State As Integer = 0

    Public Sub GetRecordByID(ByVal IDIn As Long)

        Dim SRDB As SqlConnection
        ' When Connect_Auth is True, the user name and password come from settings; otherwise
        ' Windows integrated security is used. Both forms attach the same mdf file as a user
        ' instance.
        If My.Settings.Connect_Auth = True Then
            SRDB = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SRDB = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim Query As SqlCommand

        Try

            SRDB.Open()

            Query = New SqlCommand("SELECT * FROM ProcessKeys WHERE ProcessKeyID = @ProcessKeyID", SRDB)
            Query.Parameters.AddWithValue("@ProcessKeyID", IDIn)

            Dim Reader As SqlDataReader
            ' CloseConnection ties the connection to the reader, so Reader.Close below also closes
            ' SRDB.
            Reader = Query.ExecuteReader(CommandBehavior.CloseConnection)

            If Reader.HasRows Then

                ' If several rows matched, each would overwrite the fields in turn, leaving the
                ' last row read.
                Do While Reader.Read()

                    ' Column values are converted implicitly to the field types. A DBNull throws
                    ' into the catch, after any earlier fields were already assigned.
                    ProcessKeyID = Reader("ProcessKeyID")
                    NodeID = Reader("NodeID")
                    Process = Reader("Process")
                    State = Reader("State")

                Loop

            End If

            Query.Dispose()
            Reader.Close()

        Catch ex As Exception
            Call SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Returns "Update" or "New" on success, or otherwise an exception message. Callers must
    ''' compare the returned text to tell success from failure.
    ''' </summary>
    Public Function PutRecord() As String

        Dim SRDB As SqlConnection
        If My.Settings.Connect_Auth = True Then
            SRDB = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SRDB = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim Query As SqlCommand
        Dim Update As Boolean = False : Dim UpdateIndex As Long = 0

        Try

            SRDB.Open()

            ' Looks for an existing row by node and process. If(Process, "") sends an empty string
            ' when Process is Nothing.
            Query = New SqlCommand("SELECT * FROM ProcessKeys WHERE NodeID = @NodeID AND Process = @Process", SRDB)
            Query.Parameters.AddWithValue("@NodeID", NodeID)
            Query.Parameters.AddWithValue("@Process", If(Process, ""))

            Dim Reader As SqlDataReader
            Reader = Query.ExecuteReader(CommandBehavior.CloseConnection)

            If Reader.HasRows Then

                Update = True

                Do While Reader.Read()
                    ' With duplicate node and process rows, the last ProcessKeyID read is the one
                    ' updated.
                    UpdateIndex = Reader("ProcessKeyID")
                Loop

            End If

            Query.Dispose()
            ' Closing the reader also closed the connection, which is why the write step opens it
            ' again.
            Reader.Close()

        Catch ex As Exception
            ' A failed lookup returns here, before any write is tried.
            Return ex.Message
        End Try

        Try

            SRDB.Open()

            If Update = True Then

                Try

                    ' Only State changes, because NodeID and Process already match the found row.
                    Query = New SqlCommand("UPDATE ProcessKeys SET State = @State WHERE ProcessKeyID = @ProcessKeyID", SRDB)
                    Query.Parameters.AddWithValue("@State", State)
                    Query.Parameters.AddWithValue("@ProcessKeyID", UpdateIndex)
                    Query.ExecuteNonQuery()

                    Return "Update"

                Catch ex As Exception
                    Return ex.Message
                End Try

            Else

                Try

                    Query = New SqlCommand("INSERT INTO ProcessKeys (NodeID,Process,State) VALUES(@NodeID,@Process,@State)", SRDB)
                    Query.Parameters.AddWithValue("@NodeID", NodeID)
                    Query.Parameters.AddWithValue("@Process", If(Process, ""))
                    Query.Parameters.AddWithValue("@State", State)
                    Query.ExecuteNonQuery()

                    Return "New"

                Catch ex As Exception
                    Return ex.Message
                End Try

            End If

        Catch ex As Exception
            Return ex.Message
        Finally
            ' Runs after either branch, including after its Return, so the write connection is
            ' closed on success and on error.
            SRDB.Close()
        End Try

    End Function

    ''' <summary>
    ''' Matches on the process name alone, across all nodes. When several nodes share the name, the
    ''' last row read fills every field, NodeID included.
    ''' </summary>
    Public Sub GetRecordByName(ByVal ProcessIn As String)

        Dim SRDB As SqlConnection
        If My.Settings.Connect_Auth = True Then
            SRDB = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SRDB = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim Query As SqlCommand

        Try

            SRDB.Open()

            Query = New SqlCommand("SELECT * FROM ProcessKeys WHERE Process = @Process", SRDB)
            Query.Parameters.AddWithValue("@Process", If(ProcessIn, ""))

            Dim Reader As SqlDataReader
            Reader = Query.ExecuteReader(CommandBehavior.CloseConnection)

            If Reader.HasRows Then

                Do While Reader.Read()

                    ProcessKeyID = Reader("ProcessKeyID")
                    NodeID = Reader("NodeID")
                    Process = Reader("Process")
                    State = Reader("State")

                Loop

            End If

            Query.Dispose()
            Reader.Close()

        Catch ex As Exception
            ' On failure the message goes to SRError, and the fields keep whatever was assigned
            ' before the error.
            Call SRError(ex.Message)
        End Try

    End Sub

End Class
