' A form for keeping contact records: names from the Contacts table fill the drop-down list,
' choosing one fills the email and alternate fields through clsContact, and the buttons save,
' delete or reset. Save and Remove both end with ClearForm, which reloads the list from the
' database and blanks the fields, so the list matches the table after each change. Each database
' call builds its own connection from My.Settings. Closing the form calls LoadReportContacts.
Imports System.Data.SqlClient

Public Class frmManageContacts

#Region " Ye Shite "

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloads the list before blanking the fields so that names just saved or removed show at
    ''' once, then puts focus back on the name box for the next entry; the Shown handler also calls
    ''' this for the first fill.
    ''' </summary>
    Sub ClearForm()

        LoadContacts()

        Me.lstName.Text = ""
        Me.txtEmailAddress.Text = ""
        Me.txtAlternate1.Text = ""
        Me.txtAlternate2.Text = ""
        Me.txtAlternate3.Text = ""

        Me.lstName.Focus()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearForm()
    End Sub

    Public Sub LoadContacts()

        ' Clear list
        lstName.Properties.Items.Clear()

        ' Open Database
        Dim dbConnect As SqlConnection
        ' Connect_Auth picks a SQL login with the stored user name and password, otherwise Windows
        ' integrated security; both attach srdb2.mdf from the Data folder under the application
        ' directory as a user instance.
        If My.Settings.Connect_Auth Then
            dbConnect = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
        Else
            dbConnect = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Try
            dbConnect.Open()
            Dim dbCommand As New SqlCommand("SELECT Name FROM Contacts", dbConnect)
            ' CloseConnection makes closing the reader also close the connection; the Close in
            ' Finally then meets an already closed connection, which does nothing.
            Dim dbReader As SqlDataReader = dbCommand.ExecuteReader(CommandBehavior.CloseConnection)
            ' An empty table leaves the list empty without raising an error.
            If dbReader.HasRows Then
                While dbReader.Read
                    lstName.Properties.Items.Add(dbReader.Item("Name"))
                End While
            End If
            dbCommand.Dispose()
            dbReader.Close()
        Catch ex As Exception
            ' A failure part way through is shown to the user and leaves whatever names were
            ' already added in the list.
            SRError(ex.Message)
        Finally
            dbConnect.Close()
        End Try

    End Sub

    Private Sub frmManageContacts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close, whether or not anything was changed.
        LoadReportContacts()
    End Sub

    Private Sub frmManageContacts_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ClearForm()
    End Sub

    ''' <summary>
    ''' Returns an empty string when the form is valid, otherwise one bulleted line per missing
    ''' field joined by newlines; the inner test only decides whether a newline goes before the
    ''' entry. A blank name gives the bullet character followed by " Contact Name".
    ''' </summary>
    Public Function ValidateForm() As String

        Dim Error_Text As String = ""

        ' Contact Name
        If lstName.Text = "" Then
            If Error_Text = "" Then
                Error_Text = Error_Text & Chr(StyleBullet) & " Contact Name"
            Else
                Error_Text = Error_Text & vbNewLine & Chr(StyleBullet) & " Contact Name"
            End If
        End If

        ' Return
        Return Error_Text

    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' Apostrophes are stripped from every field before validation and written back to the
        ' controls, so a name typed as O'Brien is checked, saved and shown as OBrien.
        Dim Return_Text As String

        ' Clean Input
        Me.lstName.Text = Replace(Me.lstName.Text, "'", "")
        Me.txtEmailAddress.Text = Replace(Me.txtEmailAddress.Text, "'", "")
        Me.txtAlternate1.Text = Replace(Me.txtAlternate1.Text, "'", "")
        Me.txtAlternate2.Text = Replace(Me.txtAlternate2.Text, "'", "")
        Me.txtAlternate3.Text = Replace(Me.txtAlternate3.Text, "'", "")

        ' Validate
        Return_Text = ValidateForm()
        ' On failure nothing is saved and the typed values stay on the form for correction.
        If Return_Text <> "" Then
            SRError("The following fields are incomplete or incorrect:" + vbNewLine + vbNewLine + Return_Text)
            Exit Sub
        End If

        ' Save Record
        ' ~~~~~~~~~~~
        Dim clsContact As New clsContact
        With clsContact
            .Name = Me.lstName.Text
            .EmailAddress = Me.txtEmailAddress.Text
            .Alternate1 = Me.txtAlternate1.Text
            .Alternate2 = Me.txtAlternate2.Text
            .Alternate3 = Me.txtAlternate3.Text
        End With

        ' PutRecord's reply picks the message; any text other than New, Update or Cancel is shown
        ' as the error. ClearForm runs after all outcomes, so the form is reset even after an
        ' error.
        Return_Text = clsContact.PutRecord

        Select Case Return_Text
            Case Is = "New"
                SRInfo("A new record was created")
            Case Is = "Update"
                SRInfo("An existing record was updated")
            Case Is = "Cancel"
                SRInfo("Record creation was cancelled")
            Case Else
                SRInfo("The following error occurred: " + Return_Text)
        End Select

        ClearForm()

    End Sub

    Private Sub lstName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstName.SelectedIndexChanged

        Dim clsContact As New clsContact
        ' The fields are overwritten with whatever clsContact holds after the lookup by the
        ' displayed name.
        clsContact.GetRecordByName(lstName.Text)

        With Me
            .txtEmailAddress.Text = clsContact.EmailAddress
            .txtAlternate1.Text = clsContact.Alternate1
            .txtAlternate2.Text = clsContact.Alternate2
            .txtAlternate3.Text = clsContact.Alternate3
        End With

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        ' With no name entered the button does nothing.
        If lstName.Text <> "" Then

            Dim Result As Integer = 0
            Result = MsgBox("Remove '" + lstName.Text + "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirm")
            ' No or closing the box leaves the record alone.
            If Result = vbYes Then

                ' Open Database
                Dim dbConnect As SqlConnection
                If My.Settings.Connect_Auth Then
                    dbConnect = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;User ID=" + My.Settings.Connect_Username + ";Password=" + My.Settings.Connect_Password + ";User Instance=True;Initial Catalog=srdb2;")
                Else
                    dbConnect = New SqlConnection("Data Source=" + My.Settings.Connect_Server + "\" + My.Settings.Connect_Instance + ";AttachDbFilename=" + My.Application.Info.DirectoryPath + "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
                End If
                ' Process
                Try
                    Dim Records As Long = 0
                    dbConnect.Open()
                    ' The name goes in as a parameter, and every row with that exact name is
                    ' deleted; the reported count is 0 when nothing matched.
                    Dim dbCommand As New SqlCommand("DELETE FROM Contacts WHERE Name = @Name", dbConnect)
                    dbCommand.Parameters.AddWithValue("@Name", lstName.Text)
                    Records = dbCommand.ExecuteNonQuery
                    dbCommand.Dispose()
                    dbConnect.Close()
                    SRInfo(Records & " record(s) deleted")
                Catch ex As Exception
                    SRError(ex.Message)
                Finally
                    dbConnect.Close()
                End Try

                ' Sits outside the Try, so the form reloads whether the delete worked or failed.
                ClearForm()

            End If

        End If

    End Sub

#End Region

End Class
