Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports System.IO.File
Imports DevExpress.XtraCharts

Public Class frmNodeOverrides

    ''' <summary>
    ''' Refills the alert profile combo with every Name from AlertProfiles, in the order the reader
    ''' returns them. The Shown handler calls it before putting the node's current profile name into
    ''' the combo text.
    ''' </summary>
    Sub LoadAlertProfiles()

        'clear the combobox
        Me.lstAlertProfile.Properties.Items.Clear()

        'get the info
        Dim cnConnect As SqlConnection
        ' When Connect_Auth is set, the connection logs in with the stored user name and password;
        ' otherwise it uses Windows integrated security. Either way it attaches srdb2.mdf from the
        ' Data folder beside the executable as a user instance.
        If My.Settings.Connect_Auth = True Then
            cnConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cnConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            cnConnect.Open()
            Dim cmCommand As New SqlCommand("SELECT Name FROM AlertProfiles", cnConnect)
            Dim dr As SqlDataReader
            ' CloseConnection makes closing the reader also close the connection, so in the normal
            ' path the Finally block's Close finds the connection already closed.
            dr = cmCommand.ExecuteReader(CommandBehavior.CloseConnection)
            ' An empty table leaves the combo with no items and raises no error.
            If dr.HasRows() Then
                While dr.Read()
                    Me.lstAlertProfile.Properties.Items.Add(dr("Name"))
                End While
            End If
            cmCommand.Dispose()
            dr.Close()
        Catch ex As Exception
            ' Any failure, from opening the connection to reading a row, is only reported; items
            ' added before the failure stay in the combo.
            SRError(ex.Message)
        Finally
            cnConnect.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Follows the same pattern as LoadAlertProfiles, filling the threshold set combo from the Name
    ''' column of ThresholdSets.
    ''' </summary>
    Sub LoadThresholdSets()

        'clear the combobox
        Me.lstThresholdSet.Properties.Items.Clear()

        'get the info
        Dim cnConnect As SqlConnection
        If My.Settings.Connect_Auth = True Then
            cnConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cnConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            cnConnect.Open()
            Dim cmCommand As New SqlCommand("SELECT Name FROM ThresholdSets", cnConnect)
            Dim dr As SqlDataReader
            dr = cmCommand.ExecuteReader(CommandBehavior.CloseConnection)
            If dr.HasRows() Then
                While dr.Read()
                    Me.lstThresholdSet.Properties.Items.Add(dr("Name"))
                End While
            End If
            cmCommand.Dispose()
            dr.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            cnConnect.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Loads both combos, then reads the node named by ActiveNode and shows its credentials and the
    ''' names of its current alert profile and threshold set.
    ''' </summary>
    Private Sub frmNodeOverrides_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Both lists are filled before the node's values are written into the combo text below.
        LoadAlertProfiles()
        LoadThresholdSets()

        'make sure we can modify the form
        With Me
            ' The fields are enabled unconditionally first, so only the class check below decides
            ' whether the credential fields end up editable.
            .txtDomain.Enabled = True
            .txtUsername.Enabled = True
            .txtPassword.Enabled = True
            .chkShowPassword.Enabled = True 'enable or disable the checkbox, not the password diplay
        End With

        'get the node and use the alert profile id to fetch the alertobjects belonging to the "real" alert profile
        Dim fetchedNode As New clsNode
        fetchedNode.GetRecordByName(ActiveNode)

        If fetchedNode.Node_Class = 2 Then
            'readonly form, this node is part of a group, some properties cannot be overridden
            With Me
                .txtDomain.Enabled = False
                .txtUsername.Enabled = False
                .txtPassword.Enabled = False
                .chkShowPassword.Enabled = False 'disable the checkbox, not the pw display.
            End With
        End If

        Dim fetchedProfile As New clsAlertProfile
        ' The node stores ids while the combos hold names, so each id is resolved to its record to
        ' get the name to display.
        fetchedProfile.GetRecordByID(fetchedNode.AlertProfileID)

        Dim fetchedSet As New clsThresholdSet
        fetchedSet.GetRecordByID(fetchedNode.ThresholdSetID)

        'now fill the form
        With Me
            .txtDomain.Text = fetchedNode.Node_Domain
            .txtUsername.Text = fetchedNode.Node_Username
            .txtPassword.Text = fetchedNode.Node_Password
            .lstAlertProfile.Text = fetchedProfile.Name
            .lstThresholdSet.Text = fetchedSet.Name
        End With

        ' Because Checked was just set to False, the branch below applies the "*" mask when the
        ' form opens.
        Me.chkShowPassword.Checked = False
        Try
            If Me.chkShowPassword.Checked = True Then
                Me.txtPassword.Properties.PasswordChar = ""
            Else
                Me.txtPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception
            'oops
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves the edited credentials and the chosen profile and threshold set back to the node row,
    ''' and closes the form only after the update succeeds.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        'clean & validate everything before executing save
        With Me
            ' Single quotes are stripped before validation, so a domain typed as nothing but
            ' quotes becomes empty and is then rejected by ValidateForm.
            .txtDomain.Text = Strings.Replace(.txtDomain.Text, "'", "")
            .txtUsername.Text = Strings.Replace(.txtUsername.Text, "'", "")
        End With

        ' An empty result means every checked field passed; otherwise the returned bullet list is
        ' shown and nothing is saved.
        Dim strErrors As String = ValidateForm()
        If strErrors <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & strErrors)
            Exit Sub
        End If

        'get the new object ids
        Dim fetchedProfile As New clsAlertProfile
        ' The combos hold names, so the profile and set are looked up by name to get the ids that
        ' the Nodes table stores.
        fetchedProfile.GetRecordByName(Me.lstAlertProfile.Text)
        Dim fetchedSet As New clsThresholdSet
        fetchedSet.GetRecordByName(Me.lstThresholdSet.Text)

        'save the record
        Dim cnConnect As SqlConnection
        If My.Settings.Connect_Auth = True Then
            cnConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cnConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            cnConnect.Open()
            ' The row is matched by display name, using the same ActiveNode value the Shown
            ' handler used to load the node.
            Dim cmCommand As New SqlCommand("UPDATE Nodes SET Node_Domain=@Domain,Node_Username=@Username,Node_Password=@Password,AlertProfileID=@AlertProfileID,ThresholdSetID=@ThresholdSetID WHERE Node_DisplayName=@DisplayName", cnConnect)
            cmCommand.Parameters.AddWithValue("@Domain", Me.txtDomain.Text)
            cmCommand.Parameters.AddWithValue("@Username", Me.txtUsername.Text)
            cmCommand.Parameters.AddWithValue("@Password", Me.txtPassword.Text)
            cmCommand.Parameters.AddWithValue("@AlertProfileID", fetchedProfile.AlertProfileID)
            cmCommand.Parameters.AddWithValue("@ThresholdSetID", fetchedSet.ThresholdSetID)
            ' If substitutes an empty string when ActiveNode is Nothing.
            cmCommand.Parameters.AddWithValue("@DisplayName", If(ActiveNode, ""))
            cmCommand.ExecuteNonQuery()
            cmCommand.Dispose()
            cnConnect.Close()
            ' The log entry and the confirmation run only after ExecuteNonQuery returns without an
            ' exception.
            SRLog("Node " & ActiveNode & " overrides applied.", 0)
            SRInfo("An existing record was updated")
        Catch ex As Exception
            ' Exit Sub skips the Close at the end, leaving the form open with the user's edits so
            ' the save can be retried; the Finally block still runs first.
            SRError(ex.Message)
            Exit Sub
        Finally
            cnConnect.Close()
        End Try

        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns an empty string when Domain and Username are both filled, otherwise one bullet line
    ''' for each empty field; the password is not checked.
    ''' </summary>
    Function ValidateForm() As String

        ValidateForm = ""

        If Me.txtDomain.Text = "" Then
            If txtDomain.Text = "" Then
                ' The first entry is added without a leading line break and later ones are
                ' prefixed with vbCrLf. With both fields empty, the result is the Domain bullet, a
                ' line break, then the Username bullet.
                If ValidateForm = "" Then
                    ValidateForm = ValidateForm & Chr(StyleBullet) & " Domain"
                Else
                    ValidateForm = ValidateForm & vbCrLf & Chr(StyleBullet) & " Domain"
                End If
            End If
        End If

        If Me.txtUsername.Text = "" Then
            If ValidateForm = "" Then
                ValidateForm = ValidateForm & Chr(StyleBullet) & " Username"
            Else
                ValidateForm = ValidateForm & vbCrLf & Chr(StyleBullet) & " Username"
            End If
        End If

        Return ValidateForm

    End Function

    ''' <summary>
    ''' An empty PasswordChar shows the password as typed, while "*" masks each character; the
    ''' handler runs on every toggle of the checkbox.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckedChanged
        Try
            If Me.chkShowPassword.Checked = True Then
                Me.txtPassword.Properties.PasswordChar = ""
            Else
                Me.txtPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception
            'oops
        End Try
    End Sub
End Class
