' Loads and saves one row of the ReportsSchedule table, which links a ReportID to a run time and a
' schedule code. Both database methods open their own connection to the attached local database,
' using the same settings-driven choice between SQL login and integrated security. Each method
' closes that connection in a Finally block. PutRecord treats a row with the same report, run time
' and schedule code as the existing record, and otherwise inserts a new one.
Imports System.Data.SqlClient
Public Class clsSchedule
    Public ScheduleID As Long = 0
    Public ReportID As Long = 0
    ''' <summary>
    ''' RunTime starts as Nothing, unlike the other fields, so the save code sends it as an empty
    ''' string when it has not been set.
    ''' </summary>
    Public RunTime As String
    Public ScheduleCode As Integer = 0

    ''' <summary>
    ''' Fills the fields from the row with the given ScheduleID. When no row matches, the fields
    ''' keep their earlier values, so on a fresh object ScheduleID stays 0 after a miss.
    ''' </summary>
    Public Sub GetRecordByID(ByVal IDIn As Long)
        Dim mySQLConn As SqlConnection
        If My.Settings.Connect_Auth = True Then
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            mySQLConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            mySQLConn.Open()
            Dim mySQLComm As New SqlCommand("SELECT * FROM ReportsSchedule WHERE ScheduleID = @ScheduleID", mySQLConn)
            mySQLComm.Parameters.AddWithValue("@ScheduleID", IDIn)
            Dim mySQLDR As SqlDataReader
            ' Closing the reader closes the connection through CloseConnection, and the Close in
            ' Finally also covers the error path.
            mySQLDR = mySQLComm.ExecuteReader(CommandBehavior.CloseConnection)

            If mySQLDR.HasRows = True Then
                Do While mySQLDR.Read()
                    ScheduleID = mySQLDR("ScheduleID")
                    ReportID = mySQLDR("ReportID")
                    RunTime = mySQLDR("RunTime")
                    ScheduleCode = mySQLDR("ScheduleCode")
                Loop
            End If

            mySQLComm.Dispose()
            mySQLDR.Close()
        Catch ex As Exception
            ' Errors are reported through SRError and not returned, so fields read before a
            ' failing column keep their new values.
            SRError(ex.Message)
        Finally
            mySQLConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns "Update", "New" or the exception message. The lookup matches on all three value
    ''' columns and ignores ScheduleID, so a schedule whose RunTime changed is inserted as a new row
    ''' beside the old one. For example, if ReportID 4 at "08:00" with code 1 exists, saving
    ''' ReportID 4 at "09:00" with code 1 returns "New". A match only rewrites the same values onto
    ''' the found row.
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
            Dim mySQLComm As New SqlCommand("SELECT * FROM ReportsSchedule WHERE ReportID = @ReportID AND RunTime = @RunTime AND ScheduleCode = @ScheduleCode", mySQLConn)
            mySQLComm.Parameters.AddWithValue("@ReportID", ReportID)
            mySQLComm.Parameters.AddWithValue("@RunTime", If(RunTime, ""))
            mySQLComm.Parameters.AddWithValue("@ScheduleCode", ScheduleCode)
            Dim mySQLDR As SqlDataReader
            mySQLDR = mySQLComm.ExecuteReader(CommandBehavior.CloseConnection)

            If mySQLDR.HasRows = True Then
                Action = True
                Do While mySQLDR.Read()
                    ' If several rows match, the ScheduleID of the last one read is the one that
                    ' gets updated.
                    ID = mySQLDR("ScheduleID")
                Loop
            End If

            mySQLComm.Dispose()
            mySQLDR.Close()
        Catch ex As Exception
            ' The connection is closed before returning because on this path the reader that would
            ' close it may never have been created.
            mySQLConn.Close()
            Return ex.Message
        End Try

        Try
            ' Reopened because closing the reader above also closed the connection.
            mySQLConn.Open()
            If Action = True Then 'Do Update
                Try
                    Dim mySQLComm As New SqlCommand("UPDATE ReportsSchedule SET ReportID=@ReportID, RunTime=@RunTime, ScheduleCode=@ScheduleCode WHERE ScheduleID = @ScheduleID", mySQLConn)
                    mySQLComm.Parameters.AddWithValue("@ReportID", ReportID)
                    mySQLComm.Parameters.AddWithValue("@RunTime", If(RunTime, ""))
                    mySQLComm.Parameters.AddWithValue("@ScheduleCode", ScheduleCode)
                    mySQLComm.Parameters.AddWithValue("@ScheduleID", ID)
                    mySQLComm.ExecuteNonQuery()
                    Return "Update"
                Catch ex As Exception
                    Return ex.Message
                End Try
            Else 'Do Insert
                Try
                    Dim mySQLComm As New SqlCommand("INSERT INTO ReportsSchedule (ReportID,RunTime,ScheduleCode) VALUES(@ReportID,@RunTime,@ScheduleCode)", mySQLConn)
                    mySQLComm.Parameters.AddWithValue("@ReportID", ReportID)
                    mySQLComm.Parameters.AddWithValue("@RunTime", If(RunTime, ""))
                    mySQLComm.Parameters.AddWithValue("@ScheduleCode", ScheduleCode)
                    mySQLComm.ExecuteNonQuery()
                    Return "New"
                Catch ex As Exception
                    Return ex.Message
                End Try
            End If

        Catch ex As Exception
            Return ex.Message
        Finally
            ' Runs after each return in the nested blocks as well, so the connection is closed on
            ' every exit from here.
            mySQLConn.Close()
        End Try

    End Function
End Class
