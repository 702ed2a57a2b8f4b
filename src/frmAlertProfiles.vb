''' <summary>
''' Dialog to create, edit and remove alert profiles (clsAlertProfile) and their rules. The rules
''' are shown in gcRules as clsAlertProfileRule rows; frmAlertProfileRule adds one by rebinding
''' gcRules. On save the profile's AlertProfileRules rows are replaced by the grid's rows, in the
''' columns that Notifications reads. 'Default' can be edited but not removed.
''' </summary>
Public Class frmAlertProfiles

    ''' <summary>
    ''' Edits to the fields or the rule grid that have not been saved are dropped on close; only
    ''' cmdSave_Click writes them.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ClearForm runs when the form is shown, from Clear, and after each save and each removal
    ''' attempt, so the name list is re-read after every change.
    ''' </summary>
    Public Sub ClearForm()

        ' The list is reloaded first so a profile just saved or removed shows up, or drops out.
        LoadAlertProfiles()

        With Me
            .lstName.Text = ""
            .txtEmailSubject.Text = ""
            .txtEmailBody.Text = ""
            .txtCommandExe.Text = ""
            .txtCommandArguments.Text = ""
            ' A new empty list leaves GridView1 with zero rows, so a name typed next starts with
            ' no rules and SaveRules would store none for it.
            .gcRules.DataSource = New ArrayList
            ' Focus goes back to the name box so a profile can be picked or typed straight away.
            .lstName.Focus()
        End With

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearForm()
    End Sub

    Private Sub frmAlertProfiles_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ClearForm()
    End Sub

    Public Sub LoadAlertProfiles()

        ' The list is cleared before reading so repeated calls don't add the same names twice.
        Me.lstName.Properties.Items.Clear()

        Dim c_Con As SqlClient.SqlConnection
        ' Connect_Auth True builds a SQL Server login from the stored user name and password;
        ' False uses Windows integrated security. Both attach srdb2.mdf from the Data folder
        ' beside the program as a user instance.
        If My.Settings.Connect_Auth = True Then
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            c_Con.Open()
            Dim c_List As New SqlClient.SqlCommand("SELECT Name FROM AlertProfiles ORDER BY Name ASC", c_Con)
            ' With CloseConnection, closing c_DR below also closes c_Con, so no separate Close is
            ' needed on success.
            Dim c_DR As SqlClient.SqlDataReader = c_List.ExecuteReader(CommandBehavior.CloseConnection)
            Do While c_DR.Read()
                Me.lstName.Properties.Items.Add(c_DR("Name"))
            Loop
            c_List.Dispose()
            c_DR.Close()
        Catch ex As Exception
            ' On an error the message is shown and the list keeps the names read before the
            ' failure.
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills gcRules with the profile's rules. The contact is shown by name, as the rule dialog
    ''' adds it.
    ''' </summary>
    Public Sub LoadRules(ByVal AlertProfileID As Long)

        ' mySource is bound below even if the query fails, so the grid then shows the rules read
        ' before the error, or none.
        Dim mySource As New ArrayList

        Dim c_Con As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            c_Con.Open()
            Dim c_List As New SqlClient.SqlCommand("SELECT * FROM AlertProfileRules WHERE AlertProfileID = @AlertProfileID", c_Con)
            c_List.Parameters.AddWithValue("@AlertProfileID", AlertProfileID)
            Dim c_DR As SqlClient.SqlDataReader = c_List.ExecuteReader(CommandBehavior.CloseConnection)
            Do While c_DR.Read()
                Dim objContact As New clsContact
                ' The grid keeps the contact's name, not its ID; SaveRules turns the name back
                ' into a ContactID with GetRecordByName.
                objContact.GetRecordByID(c_DR("ContactID"))
                ' The arguments go in the order opens, closes, contact, alert types, alert days,
                ' send email, execute command, mail server, the same order RuleAt uses for
                ' StartTime through MailServer. Only the two flags pass through ToBin.
                mySource.Add(New clsAlertProfileRule(c_DR("WindowOpens"), c_DR("WindowCloses"), objContact.Name, c_DR("AlertTypes"), c_DR("AlertDays"), ToBin(c_DR("SendEmail")), ToBin(c_DR("ExecuteCommand")), c_DR("MailServer")))
            Loop
            c_List.Dispose()
            c_DR.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

        ' A new list is bound rather than the old one changed, so the grid shows the loaded rules.
        Me.gcRules.DataSource = mySource

    End Sub

    ''' <summary>
    ''' The rule shown in a row of GridView1, read by field name as frmAlertProfileRule reads it.
    ''' </summary>
    Private Function RuleAt(ByVal RowHandle As Integer) As clsAlertProfileRule
        With Me.GridView1
            ' SaveRules and cmdRemoveRule both read rows through here. The first five cells become
            ' text with ToString, the two flags become integers with CInt, and MailServer becomes
            ' text with CStr.
            Return New clsAlertProfileRule(.GetRowCellValue(RowHandle, "StartTime").ToString, .GetRowCellValue(RowHandle, "EndTime").ToString, .GetRowCellValue(RowHandle, "Contact").ToString, .GetRowCellValue(RowHandle, "AlertTypes").ToString, .GetRowCellValue(RowHandle, "AlertDays").ToString, CInt(.GetRowCellValue(RowHandle, "SendEmail")), CInt(.GetRowCellValue(RowHandle, "ExecuteCommand")), CStr(.GetRowCellValue(RowHandle, "MailServer")))
        End With
    End Function

    ''' <summary>
    ''' Replaces the profile's AlertProfileRules rows by the rows of the grid. WindowOpens and
    ''' WindowCloses take the rule's start and end time, ContactID the ID of the contact named.
    ''' </summary>
    Public Sub SaveRules(ByVal AlertProfileID As Long)

        Dim c_Con As SqlClient.SqlConnection
        If My.Settings.Connect_Auth = True Then
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            c_Con.Open()
            ' Deleting first and then inserting each grid row makes the stored rules equal the
            ' grid. A rule removed in the grid is gone from the table, and an empty grid leaves
            ' the profile with no rules.
            Dim c_Save As New SqlClient.SqlCommand("DELETE FROM AlertProfileRules WHERE AlertProfileID = @AlertProfileID", c_Con)
            c_Save.Parameters.AddWithValue("@AlertProfileID", AlertProfileID)
            c_Save.ExecuteNonQuery()
            c_Save.Dispose()
            ' Row handles 0 to RowCount - 1 are read in turn. With zero rows the loop never runs,
            ' and only the DELETE takes effect.
            For xx As Integer = 0 To Me.GridView1.RowCount - 1
                Dim objRule As clsAlertProfileRule = RuleAt(xx)
                Dim objContact As New clsContact
                ' ContactID for the insert comes from the contact found by the name shown in the
                ' row.
                objContact.GetRecordByName(objRule.Contact)
                ' Each row gets a new command on the same open connection, so parameters from one
                ' row never carry over to the next.
                c_Save = New SqlClient.SqlCommand("INSERT INTO AlertProfileRules (AlertProfileID,ContactID,AlertDays,WindowOpens,WindowCloses,AlertTypes,SendEmail,ExecuteCommand,MailServer) VALUES (@AlertProfileID,@ContactID,@AlertDays,@WindowOpens,@WindowCloses,@AlertTypes,@SendEmail,@ExecuteCommand,@MailServer)", c_Con)
                c_Save.Parameters.AddWithValue("@AlertProfileID", AlertProfileID)
                c_Save.Parameters.AddWithValue("@ContactID", objContact.ContactID)
                c_Save.Parameters.AddWithValue("@AlertDays", objRule.AlertDays)
                c_Save.Parameters.AddWithValue("@WindowOpens", objRule.StartTime)
                c_Save.Parameters.AddWithValue("@WindowCloses", objRule.EndTime)
                ' Notifications matches 'IPDevices', which the rule dialog offers as 'IP Devices'.
                c_Save.Parameters.AddWithValue("@AlertTypes", Replace(objRule.AlertTypes, "IP Devices", "IPDevices"))
                ' The flags are written as integers.
                c_Save.Parameters.AddWithValue("@SendEmail", CInt(objRule.SendEmail))
                c_Save.Parameters.AddWithValue("@ExecuteCommand", CInt(objRule.ExecuteCommand))
                c_Save.Parameters.AddWithValue("@MailServer", objRule.MailServer)
                c_Save.ExecuteNonQuery()
                c_Save.Dispose()
            Next
            ' The connection is closed here because this method opens no reader with
            ' CloseConnection.
            c_Con.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' An empty result means the form can be saved. Otherwise it holds one bullet line per missing
    ''' field, and only the name is checked.
    ''' </summary>
    Public Function ValidateForm() As String

        Dim strError As String = ""

        If Me.lstName.Text = "" Then
            strError = strError & Chr(modGlobal.StyleBullet) & " Alert Profile Name"
        End If

        Return strError

    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim strReturn As String

        ' Single quotes are stripped before validation and save, so "Joe's" is stored as "Joes". A
        ' name made only of quotes becomes empty and fails validation.
        Me.lstName.Text = Replace(Me.lstName.Text, "'", "")

        strReturn = ValidateForm()
        If strReturn <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & strReturn)
            Exit Sub
        End If

        ' Only the name and the four text fields go into the profile row; the rules are written
        ' separately by SaveRules.
        Dim objProfile As New clsAlertProfile
        With objProfile
            .Name = Me.lstName.Text
            .EmailSubject = Me.txtEmailSubject.Text
            .EmailBody = Me.txtEmailBody.Text
            .CommandExe = Me.txtCommandExe.Text
            .CommandArguments = Me.txtCommandArguments.Text
        End With

        strReturn = objProfile.PutRecord()

        ' PutRecord returns "New", "Update" or an error text, and the rules are saved only for the
        ' first two.
        Select Case strReturn
            Case "New", "Update"
                ' PutRecord does not read the new ID back, so the profile is found again by name.
                objProfile.GetRecordByName(objProfile.Name)
                ' SaveRules runs after the profile row exists, because it needs that row's ID.
                SaveRules(objProfile.AlertProfileID)
                SRInfo(IIf(strReturn = "New", "A new record was created", "An existing record was updated"))
            Case Else
                ' On an error the grid's rules are not saved, and ClearForm below discards them.
                SRInfo("The following error occurred: " & strReturn)
        End Select

        ' ClearForm runs whether the save worked or not.
        ClearForm()

    End Sub

    Private Sub lstName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstName.SelectedIndexChanged

        Dim objProfile As New clsAlertProfile
        ' The result of GetRecordByName is not checked here. The branch below tells a stored
        ' profile from a new name by whether Name came back empty.
        objProfile.GetRecordByName(Me.lstName.Text)

        With Me
            .txtEmailSubject.Text = objProfile.EmailSubject
            .txtEmailBody.Text = objProfile.EmailBody
            .txtCommandExe.Text = objProfile.CommandExe
            .txtCommandArguments.Text = objProfile.CommandArguments
        End With

        ' A name that is not stored yet starts with no rules.
        If objProfile.Name = "" Then
            Me.gcRules.DataSource = New ArrayList
        Else
            LoadRules(objProfile.AlertProfileID)
        End If

    End Sub

    Private Sub cmdAddRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddRule.Click
        ' The rule dialog appends its rule to gcRules; it is stored when the profile is saved.
        frmAlertProfileRule.ShowDialog()
    End Sub

    Private Sub cmdRemoveRule_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveRule.Click

        ' A negative handle means no row has focus, for example in an empty grid, so nothing is
        ' removed.
        If Me.GridView1.FocusedRowHandle < 0 Then Exit Sub

        ' A new list is bound, as frmAlertProfileRule does, so the grid shows the change.
        Dim mySource As New ArrayList
        ' Every row except the focused one is copied, in order. With three rows and row 1 focused,
        ' rows 0 and 2 remain. The table changes only when the profile is saved.
        For xx As Integer = 0 To Me.GridView1.RowCount - 1
            If xx <> Me.GridView1.FocusedRowHandle Then mySource.Add(RuleAt(xx))
        Next
        Me.gcRules.DataSource = mySource

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        ' Groups are offered 'Default' when they are added (frmAddGroup), so it always stays.
        If Me.lstName.Text = "Default" Then
            SRError("The 'Default' Alert Profile cannot be removed.")
            Exit Sub
        End If

        ' An empty name has nothing to remove.
        If Me.lstName.Text <> "" Then

            ' 6 is the Yes answer of a Yes/No message box.
            If MsgBox("Remove '" & Me.lstName.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = vbYes Then

                Dim objProfile As New clsAlertProfile
                ' The profile is looked up by name to get its ID, so its rules can be deleted
                ' before the profile row.
                objProfile.GetRecordByName(Me.lstName.Text)

                Dim c_Con As SqlClient.SqlConnection
                If My.Settings.Connect_Auth = True Then
                    c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    c_Con = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If
                Try
                    c_Con.Open()
                    Dim c_Delete As SqlClient.SqlCommand
                    ' A name that is not found leaves the ID at 0, and no rules are touched.
                    If objProfile.AlertProfileID <> 0 Then
                        c_Delete = New SqlClient.SqlCommand("DELETE FROM AlertProfileRules WHERE AlertProfileID = @AlertProfileID", c_Con)
                        c_Delete.Parameters.AddWithValue("@AlertProfileID", objProfile.AlertProfileID)
                        c_Delete.ExecuteNonQuery()
                        c_Delete.Dispose()
                    End If
                    ' The profile row is deleted by name, not by ID, so this runs even when the
                    ' lookup found nothing. lngDeleted counts only profile rows, which is 0 if the
                    ' name was not stored.
                    c_Delete = New SqlClient.SqlCommand("DELETE FROM AlertProfiles WHERE Name = @Name", c_Con)
                    c_Delete.Parameters.AddWithValue("@Name", Me.lstName.Text)
                    Dim lngDeleted As Long = c_Delete.ExecuteNonQuery()
                    c_Delete.Dispose()
                    c_Con.Close()
                    SRInfo(lngDeleted & " record(s) deleted")
                Catch ex As Exception
                    SRError(ex.Message)
                End Try

                ' ClearForm runs after success or error, but not when the user answers No.
                ClearForm()

            End If

        End If

    End Sub

End Class
