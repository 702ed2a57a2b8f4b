''' <summary>
''' Shown modally by frmMain_Load before anything touches the database. It keeps the server,
''' instance, authentication and login in the Connect_* settings that every connection string
''' reads. With Startup_Connect ("Use Stored Connection Settings" in frmSystemOptions) it goes on
''' with the stored values without asking.
''' </summary>
Public Class frmDatabaseConnection

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Nothing is saved, so the program goes on with the stored settings.
        Me.Close()
    End Sub

    Private Sub frmDatabaseConnection_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A modal form whose DialogResult is set during Load closes before the user can answer.
        If My.Settings.Startup_Connect = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Exit Sub
        End If

        Try
            With Me
                .txtServer.Text = My.Settings.Connect_Server
                .txtInstance.Text = My.Settings.Connect_Instance
                ' Index 0 = Windows authentication, 1 = SQL Server login (Connect_Auth True).
                .rgAuthentication.SelectedIndex = IIf(My.Settings.Connect_Auth, 1, 0)
                .txtUsername.Text = My.Settings.Connect_Username
                .txtPassword.Text = My.Settings.Connect_Password
            End With
        Catch ex As Exception
            SRError(ex.Message)
        End Try

        ' Setting an unchanged index raises no event, so the fields are enabled here as well.
        rgAuthentication_SelectedIndexChanged(Me, EventArgs.Empty)

    End Sub

    Private Sub rgAuthentication_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgAuthentication.SelectedIndexChanged
        ' The user name and password are only used with a SQL Server login.
        Me.txtUsername.Enabled = (Me.rgAuthentication.SelectedIndex = 1)
        Me.txtPassword.Enabled = (Me.rgAuthentication.SelectedIndex = 1)
    End Sub

    Public Function ValidateForm() As String

        Dim strError As String = ""

        If Trim(Me.txtServer.Text) = "" Then
            strError = strError & Chr(modGlobal.StyleBullet) & " Server"
        End If

        If Trim(Me.txtInstance.Text) = "" Then
            If strError = "" Then
                strError = strError & Chr(modGlobal.StyleBullet) & " Instance"
            Else
                strError = strError & vbNewLine & Chr(modGlobal.StyleBullet) & " Instance"
            End If
        End If

        Return strError

    End Function

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        Dim strError As String = ValidateForm()

        If strError <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & strError)
            Exit Sub
        End If

        Try
            With Me
                My.Settings.Connect_Server = Trim(.txtServer.Text)
                My.Settings.Connect_Instance = Trim(.txtInstance.Text)
                My.Settings.Connect_Auth = (.rgAuthentication.SelectedIndex = 1)
                My.Settings.Connect_Username = .txtUsername.Text
                My.Settings.Connect_Password = .txtPassword.Text
            End With
        Catch ex As Exception
            SRError(ex.Message)
        End Try

        Me.Close()

    End Sub

End Class
