''' <summary>
''' Dialog that gathers the Recipients and AddComment values for a send. When shown, it clears both
''' input boxes and both values, then refills the contact list from the Contacts table. Accept first
''' takes any typed addresses. It then appends the email address of each selected contact, joining
''' all addresses with commas, and copies the comment. The form closes only when at least one
''' recipient was found. Cancel closes it with both values still empty from the reset in Shown.
''' </summary>
Public Class frmRecipients

    Public Sub LoadContacts()
        lstContacts.Items.Clear()

        Dim sqlCmd As SqlClient.SqlCommand
        Dim sqlCon As SqlClient.SqlConnection
        ' Connect_Auth chooses between a username and password login and integrated security. Both
        ' connections attach srdb2.mdf from the Data folder beside the application.
        If My.Settings.Connect_Auth = True Then
            sqlCon = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            sqlCon = New SqlClient.SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        Dim sqlReader As SqlClient.SqlDataReader
        Try
            sqlCon.Open()
            sqlCmd = New SqlClient.SqlCommand("SELECT Name FROM Contacts", sqlCon)
            sqlReader = sqlCmd.ExecuteReader(CommandBehavior.CloseConnection)
            If sqlReader.HasRows Then
                Do While sqlReader.Read
                    lstContacts.Items.Add(sqlReader.Item("Name"))
                Loop
            End If
            sqlCmd.Dispose()
            sqlReader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub frmRecipients_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtManual.Text = ""
        txtComment.Text = ""
        LoadContacts()
        ' Because the values are reset here, closing the form with Cancel leaves Recipients empty.
        Recipients = ""
        AddComment = ""
        txtComment.Focus()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub


    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        ' Single quotes are removed from both boxes before their text is copied into Recipients
        ' and AddComment.
        txtComment.Text = Replace(txtComment.Text, "'", "")
        txtManual.Text = Replace(txtManual.Text, "'", "")
        Recipients = ""
        AddComment = ""

        Dim strAddrs As Array
        Dim i As Integer
        If txtManual.Text <> "" Then
            ' Splitting and rejoining keeps the text as typed, apart from a leading empty piece.
            ' For example, ",a@x" gives "" and "a@x". The empty first piece leaves Recipients at
            ' "", so the result is just "a@x".
            If InStr(txtManual.Text, ",") = 0 Then
                Recipients = txtManual.Text
            Else
                strAddrs = Split(txtManual.Text, ",")
                i = 0
                For i = 0 To UBound(strAddrs)
                    If Recipients = "" Then
                        Recipients = strAddrs(i)
                    Else
                        Recipients += "," & strAddrs(i)
                    End If
                Next
            End If
        End If

        Dim objContact As clsContact

        If lstContacts.SelectedItems.Count <> 0 Then
            Dim x As Integer
            For x = 0 To lstContacts.SelectedItems.Count - 1
                objContact = New clsContact
                ' Each selected name is looked up through clsContact. Its EmailAddress is appended
                ' after any typed addresses.
                objContact.GetRecordByName(lstContacts.SelectedItems(x))
                If Recipients = "" Then
                    Recipients = objContact.EmailAddress
                Else
                    Recipients = Recipients & "," & objContact.EmailAddress
                End If
            Next
        End If

        If txtComment.Text <> "" Then
            AddComment = txtComment.Text
        End If

        ' The form stays open when there are neither typed addresses nor selected contacts.
        If Recipients = "" Then
            SRError("You have not specified any recipients.")
            Exit Sub
        End If

        Me.Close()

    End Sub
End Class
