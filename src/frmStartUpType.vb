''' <summary>
''' Changes the start mode of the service selected in frmViewServices on the machine named by
''' ActiveNode. The Accept click reads the focused grid row's caption and loads the node's
''' connection details. It then connects to WMI and changes the start mode of each Win32_Service
''' whose caption matches. Finally it reports the result, refreshes the services view and closes the
''' form.
''' </summary>
Public Class frmStartUpType
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try
            'Collect all the required information
            Dim strSvc As String = frmViewServices.viewServices.GetRowCellValue(frmViewServices.viewServices.FocusedRowHandle, "Caption").ToString

            Dim objNode As New clsNode
            objNode.GetRecordByName(ActiveNode)

            Cursor = Cursors.WaitCursor

            Try
                'Connect to WMI
                Dim objWMI As Object = CreateObject("WbemScripting.SWbemLocator") 'Connect to WMI
                Dim objSWbem As Object
                ' Only a host of "localhost", in any case, connects without credentials; any other
                ' host passes the node's username, password and an "ntlmdomain:" authority.
                If StrComp(objNode.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                    objSWbem = objWMI.ConnectServer(objNode.Node_Host, "root\cimv2")
                Else
                    objSWbem = objWMI.ConnectServer(objNode.Node_Host, "root\cimv2", objNode.Node_Username, objNode.Node_Password, , "ntlmdomain:" & objNode.Node_Domain)
                End If

                'Query all the services on the system
                Dim objSvc As Object = objSWbem.ExecQuery("SELECT * FROM Win32_Service")
                For Each svc In objSvc
                    ' The loop does not stop at the first match, so every service whose caption
                    ' matches ignoring case is changed.
                    If StrComp(svc.Caption, strSvc, CompareMethod.Text) = 0 Then

                        'Change the start type
                        Dim intStart As Integer = 0
                        ' "Auto" maps to WMI's "Automatic"; any other text leaves the sub early,
                        ' skipping the refresh and leaving the form open.
                        Select Case lstStartupType.Text
                            Case "Auto"
                                intStart = svc.ChangeStartMode("Automatic")
                            Case "Manual"
                                intStart = svc.ChangeStartMode("Manual")
                            Case "Disabled"
                                intStart = svc.ChangeStartMode("Disabled")
                            Case Else
                                Cursor = Cursors.Default
                                SRError("That is not a valid start type.")
                                Exit Sub
                        End Select

                        'Did the StartType change succeed?
                        SRInfo("Service change request returned: " & GetServiceChangeResult(intStart))
                    End If
                Next

                Cursor = Cursors.Default
            Catch ex As Exception
                Cursor = Cursors.Default
                SRError(ex.Message)
            End Try

            'Refresh the services view
            frmViewServices.RefreshServices()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

        Me.Close()
    End Sub
End Class
