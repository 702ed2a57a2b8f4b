' Loads the events recorded for one node from a locally attached database into the main form's
' events grid, newest first. It then blanks the browser pane and calls EventViewClicked. Any
' exception is passed as a message to SRError instead of propagating.
Partial Module modFunctions
#Region "Tree"
    Public Sub BuildEventsView(ByVal NodeIn As clsNode)
        Try
            frmMain.viewEvents.ClearColumnsFilter()
            Dim sqlConnectionEvents As New SqlClient.SqlConnection
            ' With Connect_Auth set, the stored username and password are used; otherwise Windows
            ' integrated security. Both attach the Data\srdb2.mdf file under the application
            ' folder as a user instance.
            If My.Settings.Connect_Auth = True Then
                sqlConnectionEvents.ConnectionString = "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;"
            Else
                sqlConnectionEvents.ConnectionString = "Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;"
            End If

            ' Unbinding and clearing the columns lets the grid take its columns from the new
            ' table.
            frmMain.gcEvents.DataSource = Nothing
            frmMain.viewEvents.Columns.Clear()
            ' Style 121 gives yyyy-mm-dd hh:mi:ss.mmm text, so ordering by the Occurred alias
            ' still sorts chronologically. The inner join drops events whose type has no
            ' LU_EventType row.
            Dim daEvents As New SqlClient.SqlDataAdapter("SELECT CONVERT(varchar,HostEvents.Occurred,121) AS Occurred," & _
            "HostEvents.EventID AS EventID," & _
            "LU_EventType.Description AS Type," & _
            "HostEvents.EventSource AS Source," & _
            "HostEvents.EventLogFile AS Log," & _
            "HostEvents.EventMessage AS Message " & _
            "FROM HostEvents " & _
            "INNER JOIN LU_EventType ON HostEvents.EventType = LU_EventType.EventType " & _
            "WHERE HostEvents.NodeID = @NodeID" & _
            " ORDER BY Occurred DESC", sqlConnectionEvents)
            daEvents.SelectCommand.Parameters.AddWithValue("@NodeID", NodeIn.NodeID)
            Dim dsEvents As New DataSet
            ' Fill opens and closes the connection itself.
            daEvents.Fill(dsEvents)

            frmMain.gcEvents.DataSource = dsEvents.Tables(0)
            ' Navigating to about:blank clears whatever the browser pane showed before.
            frmMain.wbEvents.Navigate("about:blank")
            EventViewClicked()
        Catch ex As Exception
            SRError(ex.Message)

        End Try
    End Sub
#End Region

End Module
