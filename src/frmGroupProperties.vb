' Drives a dialog that edits the properties of the group named by ActiveGroup. When the form is
' shown, it fills three dropdowns with the Name column of the Brandings, AlertProfiles and
' ThresholdSets tables. It then loads the group record and puts into each dropdown the name found
' for the group's stored ID. On accept, single quotes are stripped from the text fields and
' ValidateForm checks them. The chosen names are then looked up back into IDs, and the group is
' written with PutRecord. The three loaders run first, so the dropdowns hold their choices before
' the group's linked names are set into them.
Imports System.Data.SqlClient

Public Class frmGroupProperties

    Public Sub LoadBrandings()

        ' Clearing first keeps repeated calls from adding the same names twice.
        lstBranding.Properties.Items.Clear()

        Dim SqlConnection1 As SQLConnection
        ' When Connect_Auth is True, the connection string uses the stored username and password;
        ' otherwise it uses Windows integrated security. Both strings attach srdb2.mdf from the
        ' Data folder beside the application as a user instance.
        If My.Settings.Connect_Auth = True Then
            SqlConnection1 = New SQLConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SqlConnection1 = New SQLConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Dim SqlCommand1 As SQLCommand
        Dim SQLDataReader1 As SQLDataReader

        Try
            SqlConnection1.Open()
            SqlCommand1 = New SQLCommand("SELECT Name FROM Brandings", SqlConnection1)
            ' With CloseConnection, closing the reader also closes the connection. The Finally
            ' block disposes the connection in every case, including when Open or the query
            ' throws.
            SQLDataReader1 = SqlCommand1.ExecuteReader(CommandBehavior.CloseConnection)
            ' With no rows, the list stays empty and no error is reported.
            If SQLDataReader1.HasRows = True Then
                Do While SQLDataReader1.Read = True
                    ' Each row's Name is added as it is, in whatever order the server returns,
                    ' because the query has no ORDER BY.
                    Me.lstBranding.Properties.Items.Add(SQLDataReader1("Name"))
                Loop
            End If
            SqlCommand1.Dispose()
            SQLDataReader1.Close()
        Catch ex As Exception
            ' A failure is reported through SRError with only the exception message. Any names
            ' added before the failure stay in the list.
            SRError(ex.Message)
        Finally
            SqlConnection1.Dispose()
        End Try

    End Sub

    Public Sub LoadAlertProfiles()

        lstAlertProfile.Properties.Items.Clear()

        Dim SqlConnection1 As SQLConnection
        If My.Settings.Connect_Auth = True Then
            SqlConnection1 = New SQLConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SqlConnection1 = New SQLConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Dim SqlCommand1 As SQLCommand
        Dim SQLDataReader1 As SQLDataReader

        Try
            SqlConnection1.Open()
            ' Same pattern as LoadBrandings, reading the AlertProfiles table into lstAlertProfile.
            SqlCommand1 = New SQLCommand("SELECT Name FROM AlertProfiles", SqlConnection1)
            SQLDataReader1 = SqlCommand1.ExecuteReader(CommandBehavior.CloseConnection)
            If SQLDataReader1.HasRows = True Then
                Do While SQLDataReader1.Read = True
                    Me.lstAlertProfile.Properties.Items.Add(SQLDataReader1("Name"))
                Loop
            End If
            SqlCommand1.Dispose()
            SQLDataReader1.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            SqlConnection1.Dispose()
        End Try

    End Sub

    Public Sub LoadThresholdSets()

        lstThresholdSet.Properties.Items.Clear()

        Dim SqlConnection1 As SQLConnection
        If My.Settings.Connect_Auth = True Then
            SqlConnection1 = New SQLConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            SqlConnection1 = New SQLConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Dim SqlCommand1 As SQLCommand
        Dim SQLDataReader1 As SQLDataReader

        Try
            SqlConnection1.Open()
            ' Same pattern again, reading the ThresholdSets table into lstThresholdSet.
            SqlCommand1 = New SQLCommand("SELECT Name FROM ThresholdSets", SqlConnection1)
            SQLDataReader1 = SqlCommand1.ExecuteReader(CommandBehavior.CloseConnection)
            If SQLDataReader1.HasRows = True Then
                Do While SQLDataReader1.Read = True
                    Me.lstThresholdSet.Properties.Items.Add(SQLDataReader1("Name"))
                Loop
            End If
            SqlCommand1.Dispose()
            SQLDataReader1.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            SqlConnection1.Dispose()
        End Try

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closes without saving; nothing has been written to the database at this point.
        Me.Close()

    End Sub

    Private Sub frmGroupProperties_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Initialise
        LoadBrandings()
        LoadAlertProfiles()
        LoadThresholdSets()

        'Load Database Record
        Dim ThisGroup As New clsGroup
        ' Fetches the group by the name held in ActiveGroup. The fields below show whatever values
        ' that object holds afterwards.
        ThisGroup.GetRecordByName(ActiveGroup)

        'Populate Form
        With Me
            .txtDescription.Text = ThisGroup.Description
            .txtDomain.Text = ThisGroup.Domain
            .txtUsername.Text = ThisGroup.Username
            .txtPassword.Text = ThisGroup.Password
        End With

        'Link Objects
        Dim ThisBranding As New clsBranding
        ' Each linked record is fetched by the ID stored on the group, and its Name is written as
        ' the dropdown text. The selection therefore matches by name, not by list index.
        ThisBranding.GetRecordByID(ThisGroup.BrandingID)
        Me.lstBranding.Text = ThisBranding.Name
        Dim ThisAlertProfile As New clsAlertProfile
        ThisAlertProfile.GetRecordByID(ThisGroup.AlertProfileID)
        Me.lstAlertProfile.Text = ThisAlertProfile.Name
        Dim ThisThresholdSet As New clsThresholdSet
        ThisThresholdSet.GetRecordByID(ThisGroup.ThresholdSetID)
        Me.lstThresholdSet.Text = ThisThresholdSet.Name

        Me.txtDescription.Focus()

    End Sub

    Private Sub chkShowPassword_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckedChanged
        Try
            If Me.chkShowPassword.Checked Then
                ' ChrW(0) as the password character shows the text in clear; unchecking the box
                ' puts back the asterisk mask.
                Me.txtPassword.Properties.PasswordChar = ChrW(0)
            Else
                Me.txtPassword.Properties.PasswordChar = "*"c
            End If
        Catch ex As Exception

        End Try

    End Sub



    Public Function ValidateForm() As String

        ' Builds one bullet line per missing field, joined by new lines; an empty result means the
        ' form passed. For example, with Domain and Username both blank, the result is two lines:
        ' a bullet with Default Domain, then a bullet with Default Username.
        Dim failstring As String = ""

        If Me.txtDomain.Text = "" Then
            If Me.txtDomain.Text = "" Then
                ' The first entry gets no leading newline, so the list does not start with a blank
                ' line.
                If failstring = "" Then
                    failstring = failstring & Chr(StyleBullet) & " Default Domain"
                Else
                    failstring = failstring & vbNewLine & Chr(StyleBullet) & " Default Domain"
                End If
            End If
        End If

        ' Only the domain and username are checked here; the description, password and the three
        ' dropdowns are not.
        If Me.txtUsername.Text = "" Then
            If failstring = "" Then
                failstring = failstring & Chr(StyleBullet) & " Default Username"
            Else
                failstring = failstring & vbNewLine & Chr(StyleBullet) & " Default Username"
            End If
        End If

        Return failstring

    End Function

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        'Sanitize Inputs To Prevent SQL Injection
        With Me
            ' The quotes are removed from the text boxes themselves, so the user sees the edited
            ' text if validation then fails. The password box is not changed.
            .txtDescription.Text = Replace(.txtDescription.Text, "'", "")
            .txtDomain.Text = Replace(.txtDomain.Text, "'", "")
            .txtUsername.Text = Replace(.txtUsername.Text, "'", "")
        End With

        'Validate User Input
        Dim sFailString As String = Me.ValidateForm()

        ' A non-empty fail string stops the save and lists the missing fields under a heading.
        If sFailString <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & sFailString)
            Exit Sub
        End If

        'Create Objects To Commit
        Dim cBrand As New clsBranding
        ' The names chosen in the dropdowns are looked up back into records, and the IDs read from
        ' these objects are what the group stores.
        cBrand.GetRecordByName(Me.lstBranding.Text)

        Dim cAlert As New clsAlertProfile
        cAlert.GetRecordByName(Me.lstAlertProfile.Text)

        Dim cThresh As New clsThresholdSet
        cThresh.GetRecordByName(Me.lstThresholdSet.Text)

        Dim cGroup As New clsGroup
        With cGroup
            ' The name comes from ActiveGroup rather than from a field on the form, so this dialog
            ' never changes the group's name.
            .Name = ActiveGroup
            .Description = Me.txtDescription.Text
            .Domain = Me.txtDomain.Text
            .Username = Me.txtUsername.Text
            .Password = Me.txtPassword.Text
            .BrandingID = cBrand.BrandingID
            .AlertProfileID = cAlert.AlertProfileID
            .ThresholdSetID = cThresh.ThresholdSetID
        End With

        'Commit To Database
        Dim retval As String = cGroup.PutRecord
        Select Case retval
            Case "New"
                SRInfo("A new record was created")
                BuildNavBar()
                Me.Close()
            Case "Update"
                SRInfo("An existing record was updated")
                BuildNavBar()
                Me.Close()
            Case "Cancel"
                SRInfo("Record creation was cancelled")
            Case Else
                SRInfo("The following error occurred: " & retval)
        End Select


    End Sub

End Class
