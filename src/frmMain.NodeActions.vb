' Handlers on the main form that act on the active node or export the explorer views. Two handlers
' list the node's Windows services or processes over WMI: each clears a local temporary table,
' copies every returned WMI object into it row by row, then reads the table back sorted by Caption
' and shows it in a modal viewer form. The node-based handlers share the same guards, in the same
' order: an active node must be selected, its record must not have class 2, and, when
' Monitoring_Dependency is on, it must answer a ping. The export handlers reuse the shared dlgSave
' dialog to write gcGroupExplorer or tlNodeExplorer to PDF, HTML or text. The remote-control
' handler launches mstsc.exe against the node's host.
Imports System.Data.SqlClient
Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lists the active node's services. The order is fixed: clear TempServices, query WMI, insert
    ''' each row, then read the table back. The viewer therefore shows only this run's rows, and
    ''' only if the WMI phase finished without an exception.
    ''' </summary>
    Private Sub cmdNodeServices_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeServices.ItemClick

        If ActiveNode = "" Then SRError("There is no active node.") : Exit Sub
        ' The node record is loaded by name; Node_Class, Node_Host and the credential fields used
        ' below all come from this lookup.
        Dim objNodeControl As New clsNode
        objNodeControl.GetRecordByName(ActiveNode)
        If objNodeControl.Node_Class = 2 Then SRError("The active node does not support this request.") : Exit Sub
        ' This is a nested single-line If, so the ping is sent only when Monitoring_Dependency is
        ' True; when it is False the node is contacted without any reachability check.
        If My.Settings.Monitoring_Dependency = True Then If objNodeControl.NodeUp() = False Then SRError("Node is not responding to ping - connection aborted.") : Exit Sub
        ' Both Catch blocks below and the normal path after the insert loop reset the cursor, so
        ' every exit after this point leaves the default cursor in place.
        Me.Cursor = Cursors.WaitCursor

        Dim objDB As SqlClient.SqlConnection
        Dim objDBCommand As SqlClient.SqlCommand
        Dim objDBAdapter As SqlClient.SqlDataAdapter
        Dim objDBData As DataSet

        ' Connect_Auth chooses between SQL authentication with the stored user name and password
        ' and Windows integrated security; both strings attach the same srdb2.mdf under the
        ' application's Data folder as a user instance.
        If My.Settings.Connect_Auth = True Then
            objDB = New SqlClient.SqlConnection("Data Source=" & _
                My.Settings.Connect_Server & "\" & _
                    My.Settings.Connect_Instance & ";AttachDbFilename=" & _
                    My.Application.Info.DirectoryPath & _
                    "\Data\srdb2.mdf;User ID=" & _
                    My.Settings.Connect_Username & ";Password=" & _
                    My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            objDB = New SqlClient.SqlConnection("Data Source=" & _
                My.Settings.Connect_Server & "\" & _
                    My.Settings.Connect_Instance & ";AttachDbFilename=" & _
                    My.Application.Info.DirectoryPath & _
                    "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        ' If the clear fails, the handler stops before contacting the node, so a stale
        ' TempServices is never shown as if it were new data.
        Try
            objDB.Open()
            'Clear the old data from the temporary table
            objDBCommand = New SqlCommand("DELETE FROM TempServices", objDB)
            objDBCommand.ExecuteNonQuery()
            objDBCommand.Dispose()
            ' The connection is closed here and reopened only after the WMI query has been issued,
            ' so it is not held open while the remote connection is being set up.
            objDB.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SRError(ex.Message)
            Exit Sub
        End Try

        Try

            'Initiate a query
            Dim objWMIService As Object = CreateObject("WbemScripting.SWbemLocator")
            Dim objWMIConnect As Object
            If StrComp(objNodeControl.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                objWMIConnect = objWMIService.ConnectServer(objNodeControl.Node_Host, "root\cimv2")
            Else
                ' The authority argument is "ntlmdomain:" followed by the node's domain; for
                ' example, domain LAB gives "ntlmdomain:LAB". The skipped argument is the locale.
                objWMIConnect = objWMIService.ConnectServer(objNodeControl.Node_Host, "root\cimv2", objNodeControl.Node_Username, objNodeControl.Node_Password, , "ntlmdomain:" & objNodeControl.Node_Domain)
            End If
            Dim objWMIQuery As Object = objWMIConnect.ExecQuery("SELECT * FROM Win32_Service")

            'Connect to the temporary table 
            objDB.Open()

            'Read the query back, writing it to the database by row instead of as one insert statement
            Dim objSRS As Object
            ' Each WMI object becomes one INSERT with its own parameterised command. An exception
            ' on any row jumps to the Catch below, which leaves the rows already inserted in
            ' TempServices and shows no viewer.
            For Each objSRS In objWMIQuery
                objDBCommand = New SqlCommand("INSERT INTO TempServices (Caption,Description,PathName,StartMode,State,Status) VALUES (@Caption,@Description,@PathName,@StartMode,@State,@Status)", objDB)
                ' Each property is trimmed and stripped of apostrophes before being stored; for
                ' example, " O'Brien Agent " is stored as "OBrien Agent".
                objDBCommand.Parameters.AddWithValue("@Caption", Replace(Trim(objSRS.Caption.ToString), "'", "") & "")
                objDBCommand.Parameters.AddWithValue("@Description", Replace(Trim(objSRS.Description.ToString), "'", "") & "")
                objDBCommand.Parameters.AddWithValue("@PathName", Replace(Trim(objSRS.PathName.ToString), "'", "") & "")
                objDBCommand.Parameters.AddWithValue("@StartMode", Replace(Trim(objSRS.StartMode.ToString), "'", "") & "")
                objDBCommand.Parameters.AddWithValue("@State", Replace(Trim(objSRS.State.ToString), "'", "") & "")
                objDBCommand.Parameters.AddWithValue("@Status", Replace(Trim(objSRS.Status.ToString), "'", "") & "")
                objDBCommand.ExecuteNonQuery()
                objDBCommand.Dispose()
            Next

            objDB.Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            ' Close is called even when the failure came before the connection was reopened;
            ' closing an already closed SqlConnection does nothing.
            objDB.Close()
            Me.Cursor = Cursors.Default
            SRError(ex.Message)
            Exit Sub
        End Try

        ' The connection is closed at this point; DataAdapter.Fill opens it for the query and
        ' closes it again afterwards.
        objDBAdapter = New SqlClient.SqlDataAdapter("SELECT * FROM TempServices ORDER BY Caption ASC", objDB)
        objDBData = New DataSet()
        objDBAdapter.Fill(objDBData)
        ' The first table of the filled DataSet becomes the grid's data source, and the dialog is
        ' shown modally, so this handler returns only after the viewer is closed.
        frmViewServices.gcServices.DataSource = objDBData.Tables(0)
        frmViewServices.Text = "Services on " & ActiveNode
        frmViewServices.ShowDialog()


    End Sub

    ''' <summary>
    ''' Every export handler follows the same pattern: configure the shared dlgSave, return on
    ''' Cancel, and export the control to the chosen path. Any exception, including one raised by
    ''' the export itself, is reported through SRError.
    ''' </summary>
    Private Sub cmdGroupExplorerPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupExplorerPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                ' With AddExtension set, a name typed without an extension gets the filter's
                ' extension, so "report" becomes "report.pdf".
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                ' The file name is cleared because dlgSave is shared, and otherwise the path from
                ' the previous export would be offered again.
                .FileName = ""
            End With
            If dlgSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcGroupExplorer.ExportToPdf(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdGroupExplorerHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupExplorerHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcGroupExplorer.ExportToHtml(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdGroupExplorerTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGroupExplorerTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            gcGroupExplorer.ExportToText(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same export flow as the group explorer handlers, applied to the tlNodeExplorer tree list.
    ''' </summary>
    Private Sub cmdNEExportPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNEExportPDF.Click
        Try
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            tlNodeExplorer.ExportToPdf(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdNEExportHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNEExportHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            tlNodeExplorer.ExportToHtml(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdNEExportTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNEExportTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If dlgSave.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
            tlNodeExplorer.ExportToText(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Expands every node in the node explorer tree; collapsing below is its inverse.
    ''' </summary>
    Private Sub cmdNEExpand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNEExpand.Click
        tlNodeExplorer.ExpandAll()
    End Sub

    Private Sub cmdNECollapse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNECollapse.Click
        tlNodeExplorer.CollapseAll()
    End Sub

    ''' <summary>
    ''' Same flow as the services handler, using TempProcesses and the Win32_Process class, with the
    ''' same guards, connection choice, row-by-row insert and Caption-sorted readback.
    ''' </summary>
    Private Sub cmdNodeProcesses_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeProcesses.ItemClick

        If ActiveNode = "" Then SRError("There is no active node.") : Exit Sub
        Dim objNodeControl As New clsNode
        objNodeControl.GetRecordByName(ActiveNode)
        If objNodeControl.Node_Class = 2 Then SRError("The active node does not support this request.") : Exit Sub
        If My.Settings.Monitoring_Dependency = True Then If objNodeControl.NodeUp() = False Then SRError("Node is not responding to ping - connection aborted.") : Exit Sub
        Me.Cursor = Cursors.WaitCursor

        Dim objDB As SqlClient.SqlConnection
        Dim objDBCommand As SqlClient.SqlCommand
        Dim objDBAdapter As SqlClient.SqlDataAdapter
        Dim objDBData As DataSet

        If My.Settings.Connect_Auth = True Then
            objDB = New SqlClient.SqlConnection("Data Source=" & _
                My.Settings.Connect_Server & "\" & _
                    My.Settings.Connect_Instance & ";AttachDbFilename=" & _
                    My.Application.Info.DirectoryPath & _
                    "\Data\srdb2.mdf;User ID=" & _
                    My.Settings.Connect_Username & ";Password=" & _
                    My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            objDB = New SqlClient.SqlConnection("Data Source=" & _
                My.Settings.Connect_Server & "\" & _
                    My.Settings.Connect_Instance & ";AttachDbFilename=" & _
                    My.Application.Info.DirectoryPath & _
                    "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            objDB.Open()
            'Clear the old data from the temporary table
            objDBCommand = New SqlCommand("DELETE FROM TempProcesses", objDB)
            objDBCommand.ExecuteNonQuery()
            objDBCommand.Dispose()
            objDB.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            SRError(ex.Message)
            Exit Sub
        End Try

        Try

            'Initiate a query
            Dim objWMIService As Object = CreateObject("WbemScripting.SWbemLocator")
            Dim objWMIConnect As Object
            ' As for services, a host equal to "localhost" in any letter case connects with no
            ' credentials, and any other host connects with the node's user, password and NTLM
            ' domain.
            If StrComp(objNodeControl.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                objWMIConnect = objWMIService.ConnectServer(objNodeControl.Node_Host, "root\cimv2")
            Else
                objWMIConnect = objWMIService.ConnectServer(objNodeControl.Node_Host, "root\cimv2", objNodeControl.Node_Username, objNodeControl.Node_Password, , "ntlmdomain:" & objNodeControl.Node_Domain)
            End If
            Dim objWMIQuery As Object = objWMIConnect.ExecQuery("SELECT * FROM Win32_Process")

            'Connect to the temporary table 
            objDB.Open()

            'Read the query back, writing it to the database by row instead of as one insert statement
            Dim objSRS As Object
            For Each objSRS In objWMIQuery
                ' The columns are filled from Caption, ProcessId, ParentProcessId, ExecutablePath,
                ' CommandLine and WorkingSetSize, one parameterised insert per process.
                objDBCommand = New SqlCommand("INSERT INTO TempProcesses (Caption,ProcessID,ParentProcessID,ExecutablePath,CommandLine,MemoryUsage) VALUES (@Caption,@ProcessID,@ParentProcessID,@ExecutablePath,@CommandLine,@MemoryUsage)", objDB)
                objDBCommand.Parameters.AddWithValue("@Caption", Replace(Trim(objSRS.Caption.ToString), "'", "") & "")
                ' Numeric properties are passed as their trimmed string text without the trailing
                ' empty-string concatenation used for the text columns.
                objDBCommand.Parameters.AddWithValue("@ProcessID", Replace(Trim(objSRS.ProcessId.ToString), "'", ""))
                objDBCommand.Parameters.AddWithValue("@ParentProcessID", Replace(Trim(objSRS.ParentProcessId.ToString), "'", ""))
                objDBCommand.Parameters.AddWithValue("@ExecutablePath", Replace(Trim(objSRS.ExecutablePath.ToString), "'", "") & "")
                objDBCommand.Parameters.AddWithValue("@CommandLine", Replace(Trim(objSRS.CommandLine.ToString), "'", "") & "")
                ' WorkingSetSize, which WMI reports in bytes, is stored in the MemoryUsage column.
                objDBCommand.Parameters.AddWithValue("@MemoryUsage", Replace(Trim(objSRS.WorkingSetSize.ToString), "'", ""))
                objDBCommand.ExecuteNonQuery()
                objDBCommand.Dispose()
            Next

            objDB.Close()
            Me.Cursor = Cursors.Default
        Catch ex As Exception
            objDB.Close()
            Me.Cursor = Cursors.Default
            SRError(ex.Message)
            Exit Sub
        End Try

        ' The table is read back sorted by Caption, so processes with the same image name appear
        ' next to each other.
        objDBAdapter = New SqlClient.SqlDataAdapter("SELECT * FROM TempProcesses ORDER BY Caption ASC", objDB)
        objDBData = New DataSet()
        objDBAdapter.Fill(objDBData)
        frmViewProcesses.gcProcesses.DataSource = objDBData.Tables(0)
        frmViewProcesses.Text = "Processes on " & ActiveNode
        frmViewProcesses.ShowDialog()

    End Sub

    ''' <summary>
    ''' Only the active-node check runs here; the node record is not loaded and no ping is sent
    ''' before the overrides dialog opens.
    ''' </summary>
    Private Sub cmdNodeOverrides_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdNodeOverrides.ItemClick
        If ActiveNode = "" Then SRError("There is no active node.") : Exit Sub
        'Show overrides form
        frmNodeOverrides.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts a Remote Desktop client to the active node after the same three guards used by the
    ''' WMI listing handlers.
    ''' </summary>
    Private Sub cmdControlNode_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdControlNode.ItemClick

        If ActiveNode = "" Then SRError("There is no active node.") : Exit Sub
        Dim objNodeControl As New clsNode
        objNodeControl.GetRecordByName(ActiveNode)
        If objNodeControl.Node_Class = 2 Then SRError("The active node does not support this request.") : Exit Sub
        If My.Settings.Monitoring_Dependency = True Then If objNodeControl.NodeUp() = False Then SRError("Node is not responding to ping - connection aborted.") : Exit Sub

        Dim objPopupControl As Integer = 0
        ' The MsgBoxResult is held as an Integer and compared with the vbCancel and vbYes
        ' constants below.
        objPopupControl = MsgBox("Connect to the server console?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "Confirm")
        ' Cancel starts no session.
        If objPopupControl = vbCancel Then Exit Sub
        Try
            ' Yes attaches to the server console session. No opens an ordinary full-screen
            ' session.
            If objPopupControl = vbYes Then
                Dim objShell As New ProcessStartInfo
                objShell.WindowStyle = ProcessWindowStyle.Normal
                objShell.FileName = "mstsc.exe"
                ' /v: names the host and /f requests full screen; the Yes branch also adds
                ' /console, which is the only difference between the two branches.
                objShell.Arguments = "/v:" & objNodeControl.Node_Host & " /f /console"
                Process.Start(objShell)
            Else
                Dim objShell As New ProcessStartInfo
                objShell.WindowStyle = ProcessWindowStyle.Normal
                objShell.FileName = "mstsc.exe"
                objShell.Arguments = "/v:" & objNodeControl.Node_Host & " /f"
                Process.Start(objShell)
            End If

        Catch ex As Exception
            ' Failures to start mstsc.exe, for example when it cannot be found, are reported here.
            ' Errors inside the Remote Desktop session itself are not seen by this handler.
            SRError(ex.Message)
        End Try

    End Sub

End Class
