''' <summary>
''' Dialog to create, edit and remove the brandings that pages and reports are drawn with. A
''' branding is saved by name through clsBranding.PutRecord; 'Default' can be edited but not
''' removed. Colours are six hex digits RRGGBB without '#'.
''' </summary>
Public Class frmBrandingOptions

    ''' <summary>
    ''' Closing raises FormClosing, which refreshes the report page's branding list.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' ClearForm runs when the form is shown, from Clear, and after each save and each removal
    ''' attempt, so the name list is re-read after every change.
    ''' </summary>
    Public Sub ClearForm()

        ' The list is reloaded first so a branding just saved or removed shows up, or drops out.
        LoadBrandings()

        With Me
            .lstName.Text = ""
            .txtHTMLHeader.Text = ""
            .txtHTMLFooter.Text = ""
            .txtLogoImagePath.Text = ""
            ' Alignment is reset to index 0 rather than left unselected, so a new branding saves
            ' with LogoAlignLeft True unless it is changed.
            .rgLogoAlign.SelectedIndex = 0
            .txtBackgroundColor.Text = ""
            .txtLargeHeadingColor.Text = ""
            .txtMediumHeadingColor.Text = ""
            .txtSmallHeadingColor.Text = ""
            .txtNormalTextColor.Text = ""
            .txtSmallTextColor.Text = ""
            .txtTableHeadingBackgroundColor.Text = ""
            .txtTableHeadingTextColor.Text = ""
            .lstName.Focus()
        End With

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearForm()
    End Sub

    Public Sub LoadBrandings()

        ' The list is cleared before reading so repeated calls don't add the same names twice.
        lstName.Properties.Items.Clear()

        Dim dbConnect As SqlClient.SqlConnection
        ' Connect_Auth True builds a SQL Server login from the stored user name and password;
        ' False uses Windows integrated security. Both attach srdb2.mdf from the Data folder as a
        ' user instance.
        If My.Settings.Connect_Auth = True Then
            dbConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConnect.Open()
            Dim dbCommand As New SqlClient.SqlCommand("SELECT Name FROM Brandings ORDER BY Name ASC", dbConnect)
            ' With CloseConnection, closing dbReader below also closes dbConnect.
            Dim dbReader As SqlClient.SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)
            ' With no rows the list simply stays empty.
            If dbReader.HasRows Then
                While dbReader.Read
                    lstName.Properties.Items.Add(dbReader.Item("Name"))
                End While
            End If
            dbCommand.Dispose()
            dbReader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    Private Sub frmBrandingOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The report page lists the brandings too.
        LoadReportBrandings()
    End Sub

    Private Sub frmBrandingOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ClearForm()
    End Sub

    ''' <summary>
    ''' An empty result means the form can be saved. Only the name is required; colour fields are
    ''' not checked, so any text is stored once its '#' signs are removed.
    ''' </summary>
    Public Function ValidateForm() As String

        Dim strError As String = ""

        If Me.lstName.Text = "" Then
            strError = strError & Chr(modGlobal.StyleBullet) & " Branding Name"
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

        Dim objBranding As New clsBranding
        With objBranding
            .Name = Me.lstName.Text
            .HTMLHeader = Me.txtHTMLHeader.Text
            .HTMLFooter = Me.txtHTMLFooter.Text
            .LogoImagePath = Me.txtLogoImagePath.Text
            ' Index 0 = logo on the left.
            .LogoAlignLeft = (Me.rgLogoAlign.SelectedIndex = 0)
            ' Replace removes every '#', not only a leading one, so "#1A2B3C" and "1A2B3C" are
            ' both stored as "1A2B3C".
            .BackgroundColor = Replace(Me.txtBackgroundColor.Text, "#", "")
            .LargeHeadingColor = Replace(Me.txtLargeHeadingColor.Text, "#", "")
            .MediumHeadingColor = Replace(Me.txtMediumHeadingColor.Text, "#", "")
            .SmallHeadingColor = Replace(Me.txtSmallHeadingColor.Text, "#", "")
            .NormalTextColor = Replace(Me.txtNormalTextColor.Text, "#", "")
            .SmallTextColor = Replace(Me.txtSmallTextColor.Text, "#", "")
            .TableHeadingBackgroundColor = Replace(Me.txtTableHeadingBackgroundColor.Text, "#", "")
            .TableHeadingTextColor = Replace(Me.txtTableHeadingTextColor.Text, "#", "")
        End With

        ' PutRecord returns "New" or "Update" on success; any other text is reported below as the
        ' error.
        strReturn = objBranding.PutRecord()

        Select Case strReturn
            Case "New"
                SRInfo("A new record was created")
            Case "Update"
                SRInfo("An existing record was updated")
            Case Else
                SRInfo("The following error occurred: " & strReturn)
        End Select

        ' ClearForm runs whether the save worked or not.
        ClearForm()

    End Sub

    Private Sub lstName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstName.SelectedIndexChanged

        Dim objBranding As New clsBranding
        ' Only a name that GetRecordByName reports as "Success" fills the form. A newly typed name
        ' leaves the current fields in place, so they can be saved under that name.
        If objBranding.GetRecordByName(Me.lstName.Text) <> "Success" Then Exit Sub

        With Me
            .txtHTMLHeader.Text = objBranding.HTMLHeader
            .txtHTMLFooter.Text = objBranding.HTMLFooter
            .txtLogoImagePath.Text = objBranding.LogoImagePath
            ' This is the reverse of the save mapping: LogoAlignLeft True selects index 0, False
            ' selects index 1.
            .rgLogoAlign.SelectedIndex = IIf(objBranding.LogoAlignLeft, 0, 1)
            .txtBackgroundColor.Text = objBranding.BackgroundColor
            .txtLargeHeadingColor.Text = objBranding.LargeHeadingColor
            .txtMediumHeadingColor.Text = objBranding.MediumHeadingColor
            .txtSmallHeadingColor.Text = objBranding.SmallHeadingColor
            .txtNormalTextColor.Text = objBranding.NormalTextColor
            .txtSmallTextColor.Text = objBranding.SmallTextColor
            .txtTableHeadingBackgroundColor.Text = objBranding.TableHeadingBackgroundColor
            .txtTableHeadingTextColor.Text = objBranding.TableHeadingTextColor
        End With

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        ' Groups, reports and the alert pages fall back on 'Default', so it always stays.
        If Me.lstName.Text = "Default" Then
            SRError("The 'Default' Branding cannot be removed.")
            Exit Sub
        End If

        ' An empty name has nothing to remove.
        If Me.lstName.Text <> "" Then

            ' 6 is the Yes answer of a Yes/No message box.
            If MsgBox("Remove '" & Me.lstName.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm") = vbYes Then

                Dim dbConnect As SqlClient.SqlConnection
                If My.Settings.Connect_Auth = True Then
                    dbConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    dbConnect = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If
                Try
                    dbConnect.Open()
                    ' The branding is deleted by name. Records is 0 when that name was not stored.
                    Dim dbCommand As New SqlClient.SqlCommand("DELETE FROM Brandings WHERE Name = @Name", dbConnect)
                    dbCommand.Parameters.AddWithValue("@Name", Me.lstName.Text)
                    Dim Records As Long = dbCommand.ExecuteNonQuery()
                    dbCommand.Dispose()
                    dbConnect.Close()
                    SRInfo(Records & " record(s) deleted")
                Catch ex As Exception
                    SRError(ex.Message)
                End Try

                ' ClearForm runs after success or error, but not when the user answers No.
                ClearForm()

            End If

        End If

    End Sub

End Class
