' Collects the details of a report group (name, description, default domain, username, password)
' and a branding, alert profile and threshold set, and saves them as a group record. When the form
' is shown, ClearForm reloads the three dropdowns from the database tables and resets every field.
' Accept strips apostrophes, validates, turns each dropdown name into its record ID through the
' matching class, and saves through clsGroup.PutRecord. Each way of closing the form triggers a
' reload of the report groups.
Imports System.Data.SqlClient

Public Class frmAddGroup

#Region "Private Events"
    Private Sub chkShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckedChanged
        Try
            ' Checked clears the mask character so the password shows as plain text; unchecked
            ' masks each character with an asterisk.
            If chkShowPassword.Checked = True Then
                txtPassword.Properties.PasswordChar = ""
            Else
                txtPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closing here still raises FormClosing, so the report group list is reloaded even when
    ''' nothing was saved.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clear the form.
    ''' </summary>
    Public Sub ClearForm()
        ' The loaders run before the fields are set, so the "Default" names set below are applied
        ' to lists holding the current database rows.
        Call LoadBrandings()
        Call LoadAlertProfiles()
        Call LoadThresholdSets()
        With Me
            .txtName.Text = ""
            .txtDescription.Text = ""
            .txtDomain.Text = ""
            .txtUsername.Text = ""
            .txtPassword.Text = ""
            .chkShowPassword.Checked = False
            ' The text, not an ID, is what cmdAccept_Click later looks up, so each list keeps a
            ' record name in its Text.
            .lstBranding.Text = "Default"
            .lstAlertProfile.Text = "Default"
            .lstThresholdSet.Text = "Default"

            .txtName.Focus()

        End With
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call ClearForm()
    End Sub

    ''' <summary>
    ''' Load the Branding dropdown.
    ''' </summary>
    Public Sub LoadBrandings()
        ' Emptying the list first keeps repeated calls from duplicating entries, since ClearForm
        ' reloads on every show and every Clear click.
        lstBranding.Properties.Items.Clear()

        Dim cnAuth As SqlConnection
        ' Connect_Auth True uses a SQL login with the stored username and password; otherwise
        ' Windows integrated security is used. Both attach the database file under the
        ' application's Data folder as a user instance.
        If My.Settings.Connect_Auth = True Then
            cnAuth = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cnAuth = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            cnAuth.Open()
            Dim cmdImport As New SqlCommand("SELECT Name FROM Brandings", cnAuth)
            ' CloseConnection ties the connection to the reader, so closing the reader below also
            ' closes cnAuth.
            Dim iReader As SqlDataReader = cmdImport.ExecuteReader(CommandBehavior.CloseConnection)
            ' With no rows the dropdown is left empty after the Clear above.
            If iReader.HasRows Then
                Do While iReader.Read
                    ' The query has no ORDER BY, so entries appear in whatever order the server
                    ' returns them.
                    lstBranding.Properties.Items.Add(iReader("Name"))
                Loop
            End If
            cmdImport.Dispose()
            iReader.Close()
        Catch ex As Exception
            ' An error is shown through SRError, and the list keeps any names added before the
            ' failure.
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Load the Alert Profile dropdown.
    ''' </summary>
    Public Sub LoadAlertProfiles()
        ' Same pattern as LoadBrandings, reading names from the AlertProfiles table.
        lstAlertProfile.Properties.Items.Clear()

        Dim cnAuth As SqlConnection
        If My.Settings.Connect_Auth = True Then
            cnAuth = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cnAuth = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            cnAuth.Open()
            Dim cmdImport As New SqlCommand("SELECT Name FROM AlertProfiles", cnAuth)
            Dim iReader As SqlDataReader = cmdImport.ExecuteReader(CommandBehavior.CloseConnection)
            If iReader.HasRows Then
                Do While iReader.Read
                    lstAlertProfile.Properties.Items.Add(iReader("Name"))
                Loop
            End If
            cmdImport.Dispose()
            iReader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Load the Threshold Set dropdown.
    ''' </summary>
    Public Sub LoadThresholdSets()
        ' Same pattern as LoadBrandings, reading names from the ThresholdSets table.
        lstThresholdSet.Properties.Items.Clear()

        Dim cnAuth As SqlConnection
        If My.Settings.Connect_Auth = True Then
            cnAuth = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cnAuth = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            cnAuth.Open()
            Dim cmdImport As New SqlCommand("SELECT Name FROM ThresholdSets", cnAuth)
            Dim iReader As SqlDataReader = cmdImport.ExecuteReader(CommandBehavior.CloseConnection)
            If iReader.HasRows Then
                Do While iReader.Read
                    lstThresholdSet.Properties.Items.Add(iReader("Name"))
                Loop
            End If
            cmdImport.Dispose()
            iReader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    Private Sub frmAddGroup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path, both after a successful save and on Cancel.
        Call LoadReportGroups()
    End Sub
    Private Sub frmAddGroup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown fires each time the form is displayed, so each display starts with fresh lists and
        ' empty fields.
        Call ClearForm()
    End Sub

    ''' <summary>
    ''' Validate input on the form.
    ''' </summary>
    ''' <returns>String containing any errors encountered. If empty string, then everything is OK.</returns>
    Public Function ValidateForm() As String
        ' Builds one bullet line per missing field, putting a newline before every entry but the
        ' first. Example: with Name and Username empty and Domain filled, the result is two lines,
        ' the StyleBullet character plus " Group Name", then the same bullet plus " Default
        ' Username". Description and password are never checked, so they may be empty.
        Dim sValidate As String = ""

        If txtName.Text = "" Then
            If sValidate = "" Then
                sValidate = sValidate & Chr(StyleBullet) & " Group Name"
            Else
                sValidate = sValidate & vbNewLine & Chr(StyleBullet) & " Group Name"
            End If
        End If

        If txtDomain.Text = "" Then
            If txtDomain.Text = "" Then
                If sValidate = "" Then
                    sValidate = sValidate & Chr(StyleBullet) & " Default Domain"
                Else
                    sValidate = sValidate & vbNewLine & Chr(StyleBullet) & " Default Domain"
                End If
            End If
        End If

        If txtUsername.Text = "" Then
            If sValidate = "" Then
                sValidate = sValidate & Chr(StyleBullet) & " Default Username"
            Else
                sValidate = sValidate & vbNewLine & Chr(StyleBullet) & " Default Username"
            End If
        End If

        ' An empty string means every checked field has text.
        Return sValidate
    End Function

    ''' <summary>
    ''' Create a new object based on the form and update the database accordingly.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        With Me
            ' Apostrophes are removed from every text field but the password and written back
            ' into the boxes before validation runs. A name made only of apostrophes therefore
            ' becomes empty and fails the Group Name check.
            .txtName.Text = Replace(.txtName.Text, "'", "")
            .txtDescription.Text = Replace(.txtDescription.Text, "'", "")
            .txtDomain.Text = Replace(.txtDomain.Text, "'", "")
            .txtUsername.Text = Replace(.txtUsername.Text, "'", "")
        End With

        ' Validation sees the apostrophe-free values already written back into the boxes.
        Dim sValid As String = ValidateForm()
        If sValid <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & sValid)
            ' The form stays open with the user's input kept so the listed fields can be filled
            ' in.
            Exit Sub
        End If

        Dim cBranding As New clsBranding
        ' Each dropdown's text is passed by name; the ID read below comes from the object these
        ' calls fill.
        cBranding.GetRecordByName(lstBranding.Text)

        Dim cAlert As New clsAlertProfile
        cAlert.GetRecordByName(lstAlertProfile.Text)

        Dim cThreshold As New clsThresholdSet
        cThreshold.GetRecordByName(lstThresholdSet.Text)

        Dim cGroup As New clsGroup
        With cGroup
            .Name = txtName.Text
            .Description = txtDescription.Text
            .Domain = txtDomain.Text
            .Username = txtUsername.Text
            .Password = txtPassword.Text
            .BrandingID = cBranding.BrandingID
            .AlertProfileID = cAlert.AlertProfileID
            .ThresholdSetID = cThreshold.ThresholdSetID
        End With

        ' PutRecord returns a status word or, in any other case, the text of an error.
        Dim sAction As String = cGroup.PutRecord
        Select Case sAction
            Case "New"
                SRInfo("A new record was created")
                ' The nav bar is rebuilt before Close, and Close then raises FormClosing, which
                ' reloads the report groups.
                BuildNavBar()
                Me.Close()
            Case "Update"
                SRInfo("An existing record was updated")
                BuildNavBar()
                Me.Close()
            ' Cancel and error results leave the form open so the input can be changed and
            ' accepted again.
            Case "Cancel"
                SRInfo("Record creation was cancelled")
            Case Else
                SRInfo("The following error occurred: " & sAction)
        End Select

    End Sub

#End Region

End Class
