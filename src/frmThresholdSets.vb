''' <summary>
''' Windows form for keeping named threshold sets, each holding an include checkbox per monitored
''' category and a trackbar limit for response time, processor, memory, pagefile and disk. Showing
''' the form, Clear, Save and a confirmed Remove all end in ClearForm, which reloads the name list
''' from the ThresholdSets table and resets every control. Picking a name loads that record through
''' clsThresholdSet.GetRecordByName into the controls. Save copies the controls into a new
''' clsThresholdSet and reports the string PutRecord returns. Remove deletes the row by name, then
''' clears open alerts for nodes that carried the set's ID, which must be read before the delete.
''' </summary>
Public Class frmThresholdSets

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reloads the list before resetting, so a name just saved or removed is reflected at once;
    ''' response time resets to 100 while the percentage trackbars reset to 0.
    ''' </summary>
    Public Sub ClearForm()

        Call LoadThresholdSets()
        With Me
            .lstThresholdSet.Text = ""
            .chkResponseTime.Checked = False
            .tbResponseTime.Value = 100
            .chkProcessor.Checked = False
            .tbProcessor.Value = 0
            .chkMemory.Checked = False
            .tbMemory.Value = 0
            .chkPagefile.Checked = False
            .tbPagefile.Value = 0
            .chkDisk.Checked = False
            .tbDisk.Value = 0
            .chkService.Checked = False
            .chkEvent.Checked = False
            .chkProcess.Checked = False
            .lstThresholdSet.Focus()
        End With

    End Sub

    ''' <summary>
    ''' Fills the name list from the database; Items are cleared first so repeated calls after each
    ''' save or remove never duplicate entries.
    ''' </summary>
    Public Sub LoadThresholdSets()

        Dim c_List As SqlClient.SqlCommand
        Dim c_Con As SqlClient.SqlConnection
        Dim c_DR As SqlClient.SqlDataReader

        Me.lstThresholdSet.Properties.Items.Clear()

        ' Connect_Auth True means a SQL login from settings, otherwise Windows integrated
        ' security; both attach Data\srdb2.mdf under the application folder as a user instance.
        If My.Settings.Connect_Auth = True Then
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try

            c_Con.Open()

            ' 'Default' is left out of the list so it cannot be picked; a typed 'Default' is still
            ' caught by Save and Remove.
            c_List = New SqlClient.SqlCommand("SELECT Name FROM ThresholdSets WHERE Name <> 'Default'", c_Con)

            ' With CloseConnection, closing the reader below also closes c_Con, so no separate
            ' Close is needed.
            c_DR = c_List.ExecuteReader(CommandBehavior.CloseConnection)

            ' On an empty table no rows are read and the list stays empty.
            If c_DR.HasRows = True Then

                Do While (c_DR.Read())

                    Call lstThresholdSet.Properties.Items.Add(c_DR("Name"))

                Loop

            End If

            c_List.Dispose()
            c_DR.Close()

        Catch ex As Exception

            Call SRError(ex.Message)

        End Try

    End Sub

    Private Sub frmThresholdSets_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        Call ClearForm()

    End Sub

    ''' <summary>
    ''' Returns one bullet-prefixed line per missing field, or an empty string when the form is
    ''' valid; the branch on strError decides whether a newline separator is needed, so further
    ''' checks can follow the same pattern.
    ''' </summary>
    Public Function ValidateForm() As String

        Dim strError As String = ""

        If (Me.lstThresholdSet.Text = "") Then
            If strError = "" Then
                strError = strError & Chr(modGlobal.StyleBullet) & " Threshold Set Name"
            Else
                strError = strError & vbNewLine & Chr(modGlobal.StyleBullet) & " Threshold Set Name"
            End If
        End If

        Return strError

    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim varReturn As String
        Dim v_ThresholdSet As clsThresholdSet
        Dim strError As String

        ' Checked before anything else so the protected set is refused without touching the
        ' database.
        If Me.lstThresholdSet.Text = "Default" Then
            Call SRError("The 'Default' Threshold Set cannot be modified.")
            Exit Sub
        End If

        With Me
            ' Apostrophes are removed from the name and written back to the box, so the stored
            ' name is what the user sees, e.g. "Bob's set" becomes "Bobs set".
            .lstThresholdSet.Text = Replace(.lstThresholdSet.Text, "'", "")
        End With

        ' Runs after the stripping, so a name made only of apostrophes, such as "''", becomes
        ' empty and is reported as missing.
        strError = ValidateForm()
        If strError <> "" Then
            Call SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & strError)
            Exit Sub
        End If

        ' A fresh object is filled purely from the controls; the name is the only identifying
        ' value set here before PutRecord is called.
        v_ThresholdSet = New clsThresholdSet
        With v_ThresholdSet
            .Name = Me.lstThresholdSet.Text
            .ResponseInclude = Me.chkResponseTime.Checked
            .ResponseLimit = Me.tbResponseTime.Value
            .ProcessorInclude = Me.chkProcessor.Checked
            .ProcessorLimit = Me.tbProcessor.Value
            .MemoryInclude = Me.chkMemory.Checked
            .MemoryLimit = Me.tbMemory.Value
            .PagefileInclude = Me.chkPagefile.Checked
            .PagefileLimit = Me.tbPagefile.Value
            .DiskInclude = Me.chkDisk.Checked
            .DiskLimit = Me.tbDisk.Value
            .ServicesInclude = Me.chkService.Checked
            .EventsInclude = Me.chkEvent.Checked
            .ProcessesInclude = Me.chkProcess.Checked
        End With

        varReturn = v_ThresholdSet.PutRecord()

        ' PutRecord's result is matched against three known words; any other string is shown as
        ' the error text.
        Select Case varReturn
            Case "New"
                Call SRInfo("A new record was created")
            Case "Update"
                Call SRInfo("An existing record was updated")
            Case "Cancel"
                Call SRInfo("Record creation was cancelled")
            Case Else
                Call SRInfo("The following error occurred: " & varReturn)
        End Select

        ' Resetting afterwards also reloads the list, so a newly created name appears in it.
        Call ClearForm()

    End Sub

    ''' <summary>
    ''' Whatever text the list holds is looked up by name and every include flag and limit is copied
    ''' into the matching control.
    ''' </summary>
    Private Sub lstThresholdSet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstThresholdSet.SelectedIndexChanged

        Dim v_ThresholdSet As New clsThresholdSet
        v_ThresholdSet.GetRecordByName(Me.lstThresholdSet.Text)

        With Me
            .chkResponseTime.Checked = v_ThresholdSet.ResponseInclude
            .tbResponseTime.Value = v_ThresholdSet.ResponseLimit
            .chkProcessor.Checked = v_ThresholdSet.ProcessorInclude
            .tbProcessor.Value = v_ThresholdSet.ProcessorLimit
            .chkMemory.Checked = v_ThresholdSet.MemoryInclude
            .tbMemory.Value = v_ThresholdSet.MemoryLimit
            .chkPagefile.Checked = v_ThresholdSet.PagefileInclude
            .tbPagefile.Value = v_ThresholdSet.PagefileLimit
            .chkDisk.Checked = v_ThresholdSet.DiskInclude
            .tbDisk.Value = v_ThresholdSet.DiskLimit
            .chkService.Checked = v_ThresholdSet.ServicesInclude
            .chkEvent.Checked = v_ThresholdSet.EventsInclude
            .chkProcess.Checked = v_ThresholdSet.ProcessesInclude
        End With

    End Sub

    ''' <summary>
    ''' The protected set is refused, and an empty name makes the button do nothing.
    ''' </summary>
    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        If Me.lstThresholdSet.Text = "Default" Then
            Call SRError("The 'Default' Threshold Set cannot be removed.")
            Exit Sub
        End If

        If Me.lstThresholdSet.Text <> "" Then

            Dim varMsgBox As Integer
            varMsgBox = 0
            ' MsgBox returns the button pressed, compared to vbYes below.
            varMsgBox = MsgBox("Remove '" & Me.lstThresholdSet.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")

            ' Any answer other than Yes leaves the set and its alerts untouched.
            If varMsgBox = vbYes Then

                Dim c_Delete As SqlClient.SqlCommand
                Dim c_Alerts As SqlClient.SqlCommand
                Dim c_Con As SqlClient.SqlConnection
                Dim c_Con_Alerts As SqlClient.SqlConnection
                Dim v_ThresholdSet As clsThresholdSet
                Dim lngDeleted As Long
                Dim lngClearAlert As Long
                Dim c_DR As SqlClient.SqlDataReader

                If My.Settings.Connect_Auth = True Then
                    c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If
                ' The record is fetched before the delete because its ThresholdSetID is needed
                ' afterwards to find nodes, and the row is gone once deleted.
                v_ThresholdSet = New clsThresholdSet
                v_ThresholdSet.GetRecordByName(Me.lstThresholdSet.Text)

                Try
                    lngDeleted = 0
                    c_Con.Open()
                    ' The name is passed as a parameter; if no row matches, ExecuteNonQuery
                    ' returns 0 and "0 record(s) deleted" is reported.
                    c_Delete = New SqlClient.SqlCommand("DELETE FROM ThresholdSets WHERE Name = @Name", c_Con)
                    c_Delete.Parameters.AddWithValue("@Name", Me.lstThresholdSet.Text)
                    lngDeleted = c_Delete.ExecuteNonQuery()
                    c_Delete.Dispose()
                    c_Con.Close()
                    Call SRInfo(lngDeleted & " record(s) deleted")
                Catch ex As Exception
                    Call SRError(ex.Message)
                End Try

                ' This block runs even when the delete above failed, since that Catch only reports
                ' the error.
                Try

                    c_Con.Open()
                    ' c_Delete is reused here for a query listing every node whose ThresholdSetID
                    ' matches the removed set.
                    c_Delete = New SqlClient.SqlCommand("SELECT NodeID FROM Nodes WHERE ThresholdSetID = @ThresholdSetID", c_Con)
                    c_Delete.Parameters.AddWithValue("@ThresholdSetID", v_ThresholdSet.ThresholdSetID)
                    ' The open reader keeps c_Con busy until it is closed, so each alert update
                    ' below needs its own connection.
                    c_DR = c_Delete.ExecuteReader(CommandBehavior.CloseConnection)

                    If c_DR.HasRows Then

                        Do While (c_DR.Read())

                            ' A second connection is built with the same settings rule as c_Con
                            ' and opened and closed once per node.
                            If My.Settings.Connect_Auth = True Then
                                c_Con_Alerts = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                            Else
                                c_Con_Alerts = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                            End If

                            lngClearAlert = 0
                            c_Con_Alerts.Open()
                            ' Only uncleared alerts (Cleared = 0) are changed, stamped with
                            ' CurrentTime() and a fixed note; the Nodes rows themselves keep their
                            ' ThresholdSetID.
                            c_Alerts = New SqlClient.SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = @ClearedDateTime, ClearedData = 'Cleared by Threshold Set deletion.' WHERE NodeID = @NodeID AND Cleared = 0", c_Con_Alerts)
                            c_Alerts.Parameters.AddWithValue("@ClearedDateTime", CurrentTime())
                            c_Alerts.Parameters.AddWithValue("@NodeID", c_DR("NodeID"))
                            lngClearAlert = c_Alerts.ExecuteNonQuery()
                            c_Alerts.Dispose()
                            c_Con_Alerts.Close()

                            ' One message per node, so three matching nodes give three messages,
                            ' including "0 alerts(s)" for a node with no open alerts.
                            Call SRInfo(lngClearAlert & " alerts(s) were cleared.")

                        Loop

                    End If

                    ' Closing the reader also closes c_Con because of CloseConnection.
                    c_Delete.Dispose()
                    c_DR.Close()

                Catch ex As Exception
                    Call SRError(ex.Message)
                End Try

                ' Only reached on Yes, so a declined confirmation leaves the form as it was.
                Call ClearForm()

            End If

        End If

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        Call ClearForm()

    End Sub

    Private Sub tbResponseTime_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbResponseTime.EditValueChanged
        ' Pads to four characters by prefixing one "0" when the value string has three or fewer
        ' characters: 100 shows "0100ms", 2500 shows "2500ms".
        Me.labResponseTime.Text = "Breach > " & IIf(Len(Me.tbResponseTime.Value.ToString) > 3, Me.tbResponseTime.Value.ToString, "0" & Me.tbResponseTime.Value.ToString) & "ms"
    End Sub

    Private Sub tbProcessor_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbProcessor.EditValueChanged
        ' Prefixes "0" when the value has one digit: 5 shows "05%", 75 stays "75%".
        Me.labProcessor.Text = "Breach > " & IIf(Len(Me.tbProcessor.Value.ToString) > 1, Me.tbProcessor.Value.ToString, "0" & Me.tbProcessor.Value.ToString) & "%"
    End Sub

    Private Sub tbMemory_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbMemory.EditValueChanged
        Me.labMemory.Text = "Breach > " & IIf(Len(Me.tbMemory.Value.ToString) > 1, Me.tbMemory.Value.ToString, "0" & Me.tbMemory.Value.ToString) & "%"
    End Sub

    Private Sub tbPagefile_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbPagefile.EditValueChanged
        Me.labPagefile.Text = "Breach > " & IIf(Len(Me.tbPagefile.Value.ToString) > 1, Me.tbPagefile.Value.ToString, "0" & Me.tbPagefile.Value.ToString) & "%"
    End Sub

    Private Sub tbDisk_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbDisk.EditValueChanged
        ' Same one-digit padding as the other percentage labels, but this label reads "Alert"
        ' rather than "Breach".
        Me.labDisk.Text = "Alert > " & IIf(Len(Me.tbDisk.Value.ToString) > 1, Me.tbDisk.Value.ToString, "0" & Me.tbDisk.Value.ToString) & "%"
    End Sub

    ''' <summary>
    ''' Only the eight include checkboxes change; trackbar limits keep their values.
    ''' </summary>
    Private Sub cmdCheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckAll.Click

        With Me
            .chkDisk.Checked = True
            .chkEvent.Checked = True
            .chkMemory.Checked = True
            .chkPagefile.Checked = True
            .chkProcess.Checked = True
            .chkProcessor.Checked = True
            .chkResponseTime.Checked = True
            .chkService.Checked = True
        End With

    End Sub

    ''' <summary>
    ''' Mirror of Check All; limits are left unchanged so re-checking a category restores its
    ''' previous value.
    ''' </summary>
    Private Sub cmdUncheckAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUncheckAll.Click

        With Me
            .chkDisk.Checked = False
            .chkEvent.Checked = False
            .chkMemory.Checked = False
            .chkPagefile.Checked = False
            .chkProcess.Checked = False
            .chkProcessor.Checked = False
            .chkResponseTime.Checked = False
            .chkService.Checked = False
        End With

    End Sub

End Class
