' Lists the processes running on the active node in a grid, lets the user end the focused process,
' and exports the grid to text, spreadsheet, HTML or PDF files. RefreshProcesses is the one path
' that fills the grid. It loads the node's host and credentials, empties the TempProcesses table,
' queries Win32_Process over WMI, inserts one row per process, then binds the table, sorted by
' caption, to the grid. Terminating reads the focused row's caption and ID, asks WMI to end the
' matching process, and then calls RefreshProcesses so the grid shows the outcome.
Imports System.Data.SqlClient
Public Class frmViewProcesses

#Region "General"

    Private Sub frmViewProcesses_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Any column filter left from an earlier showing is removed, so every loaded process is
        ' visible when the form appears.
        Me.viewProcesses.ClearColumnsFilter()
    End Sub

#End Region

#Region "Control Panel"

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Call RefreshProcesses()
    End Sub

    Private Sub cmdTerminate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTerminate.Click
        Try

            ' Any exception while reading the focused row falls to the outer Catch and is reported
            ' through SRError, before any prompt is shown.
            Dim strCaption As String = Me.viewProcesses.GetRowCellValue(Me.viewProcesses.FocusedRowHandle, "Caption").ToString
            Dim strProcessID As String = Me.viewProcesses.GetRowCellValue(Me.viewProcesses.FocusedRowHandle, "ProcessID").ToString

            Dim intResultCode As Integer = 0

            intResultCode = MsgBox("Terminate '" & strCaption & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Confirm")

            If intResultCode = MsgBoxResult.Yes Then

                ' Collect node info
                Dim objNode As New clsNode
                ' The node record supplies the host, user name, password and domain used for the
                ' WMI connection below.
                objNode.GetRecordByName(ActiveNode)

                ' Collect connection information for WMI
                Me.Cursor = Cursors.WaitCursor

                ' This inner Try restores the cursor on a WMI failure and lets RefreshProcesses
                ' still run afterwards.
                Try

                    Dim objRoot As Object
                    Dim objServices As Object
                    Dim objDisks As Object
                    Dim objDisk As Object
                    Dim intReturnCode As Integer

                    objRoot = CreateObject("WbemScripting.SWbemLocator")

                    ' The comparison ignores case, so "LOCALHOST" also connects without
                    ' credentials. WMI does not accept explicit credentials for local connections.
                    If StrComp(objNode.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                        objServices = objRoot.ConnectServer(objNode.Node_Host, "root\cimv2")
                    Else
                        ' The skipped argument is the locale. The authority string selects NTLM
                        ' against the node's domain.
                        objServices = objRoot.ConnectServer(objNode.Node_Host, "root\cimv2", objNode.Node_Username, objNode.Node_Password, , "ntlmdomain:" & objNode.Node_Domain)
                    End If

                    ' The query matches both caption and ID, so a process ID reused by a different
                    ' program finds nothing. A non-numeric ID makes CLng throw into the inner
                    ' Catch. CLng also keeps only digits in the query text.
                    objDisks = objServices.ExecQuery("SELECT * FROM Win32_Process WHERE Caption = '" & EscapeWqlString(strCaption) & "' AND ProcessId = " & CLng(strProcessID).ToString())

                    ' If the process has already exited, the result set is empty and no message is
                    ' shown.
                    For Each objDisk In objDisks
                        intReturnCode = 0
                        ' Terminate returns a WMI status code, where 0 means success.
                        ' GetProcessTerminateResult turns the code into the text logged by SRInfo.
                        intReturnCode = objDisk.Terminate()

                        SRInfo("Process terminate request returned: " & GetProcessTerminateResult(intReturnCode))
                    Next

                    Me.Cursor = Cursors.Default
                Catch x As Exception
                    Me.Cursor = Cursors.Default
                    SRError(x.Message)
                End Try

                ' Reached after success or after an inner failure, so the grid reloads whenever
                ' the user confirmed.
                RefreshProcesses()

            End If

        Catch x As Exception
            SRError(x.Message)
        End Try
    End Sub

    Private Sub cmdExportTXT_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExportTXT.Click
        Try
            ' dlgSave is shared by all four exports. Each handler therefore resets the title and
            ' filter and clears FileName so an earlier export's name is not offered. AddExtension
            ' appends the filter's extension when the user types none.
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With

            ' Any result other than Cancel proceeds to write the file.
            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Me.gcProcesses.ExportToText(dlgSave.FileName)
            End If
        Catch x As Exception
            SRError(x.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog pattern as the text export, writing a spreadsheet instead.
    ''' </summary>
    Private Sub cmdExportXLS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExportXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Me.gcProcesses.ExportToXls(dlgSave.FileName)
            End If
        Catch x As Exception
            SRError(x.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog pattern, writing an HTML page.
    ''' </summary>
    Private Sub cmdExportHTML_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExportHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Me.gcProcesses.ExportToHtml(dlgSave.FileName)
            End If
        Catch x As Exception
            SRError(x.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog pattern, writing a PDF document.
    ''' </summary>
    Private Sub cmdExportPDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExportPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With

            If dlgSave.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                Me.gcProcesses.ExportToPdf(dlgSave.FileName)
            End If
        Catch x As Exception
            SRError(x.Message)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Backslashes are doubled before quotes are escaped, so the backslash added for a quote is not
    ''' doubled again. For example, O'Neil\x becomes O\'Neil\\x. In the other order it would become
    ''' O\\'Neil\\x, which ends the literal early.
    ''' </summary>
    Private Shared Function EscapeWqlString(ByVal value As String) As String
        Return value.Replace("\", "\\").Replace("'", "\'")
    End Function

    Private Sub gcProcesses_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles gcProcesses.MouseEnter
        ' Focusing on hover sends keyboard input to the grid without a click first.
        Me.gcProcesses.Focus()
    End Sub

    ''' <summary>
    ''' Runs in three stages, each with its own Try. A failure in the first or second stage exits
    ''' early. The grid stays bound to its previous in-memory table, so it keeps showing the old
    ''' list.
    ''' </summary>
    Public Sub RefreshProcesses()

        Me.Cursor = Cursors.WaitCursor

        Dim objNode As New clsNode
        objNode.GetRecordByName(ActiveNode)

        ' Clear current contents of TempProcesses table
        Dim sqlConnection As SqlClient.SqlConnection

        ' With Connect_Auth set, the SQL login from settings is used; otherwise Windows integrated
        ' security is used. Both attach Data\srdb2.mdf under the application folder as a user
        ' instance.
        If My.Settings.Connect_Auth = True Then
            sqlConnection = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlConnection = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            sqlConnection.Open()

            ' Rows from the previous refresh are removed, so the table holds only the snapshot
            ' taken below.
            Dim sqlCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand("DELETE FROM TempProcesses", sqlConnection)
            sqlCommand.ExecuteNonQuery()
            sqlCommand.Dispose()

            ' The connection is closed while WMI connects and is reopened just before the inserts.
            sqlConnection.Close()
        Catch x As Exception
            sqlConnection.Dispose()
            Me.Cursor = Cursors.Default
            SRError(x.Message)
            Exit Sub
        End Try

        ' Collect connection information for WMI
        Try

            Dim objRoot As Object
            Dim objServices As Object
            Dim objProcesses As Object
            Dim objProcess As Object

            objRoot = CreateObject("WbemScripting.SWbemLocator")

            If StrComp(objNode.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                objServices = objRoot.ConnectServer(objNode.Node_Host, "root\cimv2")
            Else
                objServices = objRoot.ConnectServer(objNode.Node_Host, "root\cimv2", objNode.Node_Username, objNode.Node_Password, , "ntlmdomain:" & objNode.Node_Domain)
            End If

            ' No filter is applied, so every process on the node is returned.
            objProcesses = objServices.ExecQuery("SELECT * FROM Win32_Process")

            sqlConnection.Open()

            ' Each process gets its own parameterized INSERT. Parameters keep quotes in captions
            ' or command lines from breaking the SQL.
            For Each objProcess In objProcesses

                Dim strSQL As String

                strSQL = "INSERT INTO TempProcesses (Caption,ProcessID,ParentProcessID,ExecutablePath,CommandLine,MemoryUsage) " & _
                         "VALUES (@Caption,@ProcessID,@ParentProcessID,@ExecutablePath,@CommandLine,@MemoryUsage)"

                Dim sqlCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, sqlConnection)
                sqlCommand.Parameters.AddWithValue("@Caption", Trim(objProcess.Caption.ToString))
                sqlCommand.Parameters.AddWithValue("@ProcessID", Trim(objProcess.ProcessId.ToString))
                sqlCommand.Parameters.AddWithValue("@ParentProcessID", Trim(objProcess.ParentProcessId.ToString))
                sqlCommand.Parameters.AddWithValue("@ExecutablePath", Trim(objProcess.ExecutablePath.ToString))
                sqlCommand.Parameters.AddWithValue("@CommandLine", Trim(objProcess.CommandLine.ToString))
                ' WorkingSetSize is in bytes and is stored in the MemoryUsage column.
                sqlCommand.Parameters.AddWithValue("@MemoryUsage", Trim(objProcess.WorkingSetSize.ToString))
                sqlCommand.ExecuteNonQuery()
                sqlCommand.Dispose()
            Next

            sqlConnection.Close()

        Catch x As Exception
            Me.Cursor = Cursors.Default
            sqlConnection.Dispose()
            SRError(x.Message)
            Exit Sub

        End Try

        ' Fill grid
        Try
            ' Clearing the data source and columns lets the grid build fresh columns from the new
            ' table's schema.
            Me.gcProcesses.DataSource = Nothing
            Me.viewProcesses.Columns.Clear()

            Dim sqlAdapter As SqlClient.SqlDataAdapter
            ' The connection is closed here, so Fill opens it and closes it again itself.
            sqlAdapter = New _
                    SqlClient.SqlDataAdapter("SELECT * FROM TempProcesses ORDER BY Caption ASC", sqlConnection)

            Dim datasetProcesses As New DataSet
            sqlAdapter.Fill(datasetProcesses)
            Me.gcProcesses.DataSource = datasetProcesses.Tables(0)

            Me.Cursor = Cursors.Default
        Catch x As Exception
            Me.Cursor = Cursors.Default
            SRError(x.Message)
        End Try

    End Sub

End Class
