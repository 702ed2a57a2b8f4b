' Shows the Windows services of the currently selected node in a grid, lets the user start or stop
' the focused service, and exports the grid to PDF, HTML, text or XLS. RefreshServices runs in
' three steps: it empties the TempServices table, refills it from a WMI query of Win32_Service on
' the node, then binds the grid to that table sorted by caption. The start and stop handlers look
' up the node from ActiveNode and match the grid row to a WMI service by caption. They then call
' RefreshServices so the grid shows the new state.
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports System.Data.SqlClient

Public Class frmViewServices

    Private Sub cmdExportPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportPDF.Click
        Try
            ' The export handlers share the single dlgSave dialog, so each one resets title,
            ' filter and file name. A previous export's name therefore never carries over.
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            ' Any result other than Cancel is treated as confirmation, and the grid writes
            ' straight to the chosen path.
            If (dlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
                gcServices.ExportToPdf(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
                gcServices.ExportToHtml(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
                gcServices.ExportToText(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub frmViewServices_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Clears column filters each time the form is shown, so rows hidden by a filter from a
        ' previous session are visible again.
        viewServices.ClearColumnsFilter()
    End Sub

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        Try
            ' Reads the focused row's caption and state from the grid. Any failure here, such as
            ' no usable focused row, falls to the outer Catch and is reported.
            Dim svc As String = viewServices.GetRowCellValue(viewServices.FocusedRowHandle, "Caption").ToString
            Dim svcStatus As String = viewServices.GetRowCellValue(viewServices.FocusedRowHandle, "State").ToString
            ' The check compares exactly against the text "Running" in the grid's State column. A
            ' row whose state is, for example, "Start Pending" still goes on to the start request.
            If svcStatus = "Running" Then
                SRInfo("Service is already in a Running state")
                Exit Sub
            End If

            Dim node As New clsNode
            ' Loads the host, credentials and domain of the active node; these select how the WMI
            ' connection below is made.
            node.GetRecordByName(ActiveNode)

            Me.Cursor = Cursors.WaitCursor
            Try
                Dim objWMIService As Object = CreateObject("WbemScripting.SWbemLocator")
                Dim objSWbemServices As Object
                If StrComp(node.Node_Host, "localhost", vbTextCompare) = 0 Then
                    objSWbemServices = objWMIService.ConnectServer(node.Node_Host, "root\cimv2")
                Else
                    objSWbemServices = objWMIService.ConnectServer(node.Node_Host, "root\cimv2", node.Node_Username, node.Node_Password, , "ntlmdomain:" + node.Node_Domain)
                End If
                Dim objItems As Object = objSWbemServices.ExecQuery("SELECT * FROM Win32_Service")
                ' Scans every service rather than filtering in the query. Each service whose
                ' caption matches case-insensitively gets a start request and its own message, so
                ' duplicate captions produce several messages.
                For Each objItem In objItems
                    If StrComp(objItem.Caption, svc, vbTextCompare) = 0 Then
                        Dim errReturnCode As Integer = 0
                        ' StartService returns a numeric code, which GetServiceStartResult turns
                        ' into text for the user.
                        errReturnCode = objItem.StartService()

                        SRInfo("Service start request returned: " & GetServiceStartResult(errReturnCode))
                    End If
                Next
                Me.Cursor = Cursors.Default
            Catch exc As Exception
                ' The inner Catch restores the cursor and swallows the WMI error, so
                ' RefreshServices below still runs after a failed connection or request.
                Me.Cursor = Cursors.Default
                SRError(exc.Message)
            End Try
            RefreshServices()
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        Try
            Dim svc As String = viewServices.GetRowCellValue(viewServices.FocusedRowHandle, "Caption").ToString
            Dim svcStatus As String = viewServices.GetRowCellValue(viewServices.FocusedRowHandle, "State").ToString
            ' Same flow as cmdStart, mirrored: it skips only an exact "Stopped" state and sends
            ' StopService to each service with a matching caption.
            If svcStatus = "Stopped" Then
                SRInfo("Service is already in a Stopped state")
                Exit Sub
            End If

            Dim node As New clsNode
            node.GetRecordByName(ActiveNode)

            Me.Cursor = Cursors.WaitCursor
            Try
                Dim objWMIService As Object = CreateObject("WbemScripting.SWbemLocator")
                Dim objSWbemServices As Object
                If StrComp(node.Node_Host, "localhost", vbTextCompare) = 0 Then
                    objSWbemServices = objWMIService.ConnectServer(node.Node_Host, "root\cimv2")
                Else
                    objSWbemServices = objWMIService.ConnectServer(node.Node_Host, "root\cimv2", node.Node_Username, node.Node_Password, , "ntlmdomain:" + node.Node_Domain)
                End If
                Dim objItems As Object = objSWbemServices.ExecQuery("SELECT * FROM Win32_Service")
                For Each objItem In objItems
                    If StrComp(objItem.Caption, svc, vbTextCompare) = 0 Then
                        Dim errReturnCode As Integer = 0
                        ' StopService's numeric return code is translated by GetServiceStopResult
                        ' for the message.
                        errReturnCode = objItem.StopService()

                        SRInfo("Service stop request returned: " & GetServiceStopResult(errReturnCode))
                    End If
                Next
                Me.Cursor = Cursors.Default
            Catch exc As Exception
                Me.Cursor = Cursors.Default
                SRError(exc.Message)
            End Try
            RefreshServices()
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        Try
            Dim strStartupType As String
            strStartupType = viewServices.GetRowCellValue(viewServices.FocusedRowHandle, "StartMode").ToString

            ' Prefills the startup-type dialog with the focused row's StartMode text before
            ' showing it modally; this form does not refresh afterwards.
            frmStartUpType.lstStartupType.Text = strStartupType
            frmStartUpType.ShowDialog()
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        RefreshServices()
    End Sub

    Private Sub cmdExportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then
                gcServices.ExportToXls(dlgSave.FileName)
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Public so other forms can reload the list. It sets the wait cursor, and each exit path below
    ''' resets it.
    ''' </summary>
    Public Sub RefreshServices()
        Me.Cursor = Cursors.WaitCursor
        Dim newNode As New clsNode
        newNode.GetRecordByName(ActiveNode)

        Dim dbcTempServices As SqlConnection
        ' Connect_Auth chooses SQL login with the stored username and password; otherwise Windows
        ' integrated security is used. Either way the srdb2.mdf file under the application's Data
        ' folder is attached as a user instance. For example, server SRV and instance SQLEXPRESS
        ' give Data Source=SRV\SQLEXPRESS.
        If My.Settings.Connect_Auth = True Then
            dbcTempServices = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbcTempServices = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim dbcCmdTempServices As SqlCommand
        Try
            dbcTempServices.Open()
            ' Clears the previous node's rows first, so TempServices only ever holds one node's
            ' services. If this fails, the method stops before querying WMI.
            dbcCmdTempServices = New SqlCommand("DELETE FROM TempServices", dbcTempServices)
            dbcCmdTempServices.ExecuteNonQuery()
            dbcCmdTempServices.Dispose()

            dbcTempServices.Close()
        Catch ex As Exception
            dbcTempServices.Close()
            Me.Cursor = Cursors.Default
            SRError(ex.Message)
            Exit Sub
        End Try

        Try
            ' Uses the same localhost rule as the start and stop handlers to decide whether
            ' credentials are sent.
            Dim objWMIService2 As Object = CreateObject("WbemScripting.SWbemLocator")
            Dim objSWbemServices2 As Object
            If StrComp(newNode.Node_Host, "localhost", vbTextCompare) = 0 Then
                objSWbemServices2 = objWMIService2.ConnectServer(newNode.Node_Host, "root\cimv2")
            Else
                objSWbemServices2 = objWMIService2.ConnectServer(newNode.Node_Host, "root\cimv2", newNode.Node_Username, newNode.Node_Password, , "ntlmdomain:" + newNode.Node_Domain)
            End If
            Dim objItems2 As Object = objSWbemServices2.ExecQuery("SELECT * FROM Win32_Service")
            ' The connection is opened once and reused for every insert in the loop.
            dbcTempServices.Open()
            For Each objItem In objItems2
                ' A new parameterized command is built for each service and disposed after
                ' executing, so parameters never accumulate across rows.
                dbcCmdTempServices = New SqlCommand("INSERT INTO TempServices (Caption,Description,PathName,StartMode,State,Status) VALUES (@Caption,@Description,@PathName,@StartMode,@State,@Status)", dbcTempServices)
                ' Each field is read late-bound. A service whose value is Nothing is stored as an
                ' empty string.
                dbcCmdTempServices.Parameters.AddWithValue("@Caption", Trim(objItem.Caption & ""))
                dbcCmdTempServices.Parameters.AddWithValue("@Description", Trim(objItem.Description & ""))
                dbcCmdTempServices.Parameters.AddWithValue("@PathName", Trim(objItem.PathName & ""))
                dbcCmdTempServices.Parameters.AddWithValue("@StartMode", Trim(objItem.StartMode & ""))
                dbcCmdTempServices.Parameters.AddWithValue("@State", Trim(objItem.State & ""))
                dbcCmdTempServices.Parameters.AddWithValue("@Status", Trim(objItem.Status & ""))
                dbcCmdTempServices.ExecuteNonQuery()
                dbcCmdTempServices.Dispose()

            Next
            dbcTempServices.Close()
        Catch exc As Exception
            ' On a failure partway through the loop, rows already inserted stay in the table, but
            ' the grid is not rebound and keeps showing the earlier data.
            If dbcCmdTempServices IsNot Nothing Then dbcCmdTempServices.Dispose()
            dbcTempServices.Close()
            Me.Cursor = Cursors.Default
            SRError(exc.Message)
            Exit Sub
        End Try
        Try
            ' Unbinding and clearing columns before rebinding lets the grid generate its columns
            ' fresh from the new table's schema.
            gcServices.DataSource = Nothing
            viewServices.Columns.Clear()

            Dim dbaTempServices As New SqlDataAdapter("SELECT * FROM TempServices ORDER BY Caption ASC", dbcTempServices)
            Dim dstTempServices As New DataSet
            ' Fill opens and closes the closed connection by itself. Sorting by Caption gives the
            ' grid its alphabetical order.
            dbaTempServices.Fill(dstTempServices)

            gcServices.DataSource = dstTempServices.Tables(0)

            Me.Cursor = Cursors.Default
        Catch exc As Exception
            Me.Cursor = Cursors.Default
            SRError(exc.Message)
        End Try
    End Sub

    Private Sub gcServices_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcServices.MouseEnter
        ' Focusing the grid when the mouse enters it lets the mouse wheel scroll it without a
        ' click first.
        gcServices.Focus()
    End Sub
End Class
