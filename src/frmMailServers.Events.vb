' Edits up to three ranked SMTP server entries that live as rows of the MailServers table, with
' Rank 1, 2 and 3 tying each row to the primary, secondary or tertiary set of controls. When the
' form is shown it fills in defaults, reads every row and uses each row's Rank to pick which set
' of controls to fill. Accept from any tab runs one routine: it sanitizes and validates all three
' tiers, empties the table, inserts one row per tier that has a server address, then closes the
' form. The authentication checkboxes decide which credential boxes are enabled. The test-send
' buttons build an SmtpClient from a tier's current, unsaved fields, so a server can be tried
' before Accept.
Imports System.Data.SqlClient
Partial Public Class frmMailServers
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Form-related Functions"

    ''' <summary>
    ''' Any of the three Accept buttons ends up here. The order is: strip apostrophes, validate,
    ''' replace the table contents, then close. A database error is reported and the form stays
    ''' open with the user's entries, so Accept can save them again.
    ''' </summary>
    Public Sub AcceptButtonPressed()

        ' Sanitize - primary
        With txtPrimaryServer
            ' Apostrophes are removed from the text boxes themselves before validation runs, and the
            ' user sees the change. Passwords are kept as typed.
            .Text = Replace(.Text, "'", "")
        End With
        With txtPrimaryFromAddress
            .Text = Replace(.Text, "'", "")
        End With
        With txtPrimaryUsername
            .Text = Replace(.Text, "'", "")
        End With

        ' Sanitize - secondary
        With txtSecondaryServer
            .Text = Replace(.Text, "'", "")
        End With
        With txtSecondaryFromAddress
            .Text = Replace(.Text, "'", "")
        End With
        With txtSecondaryUsername
            .Text = Replace(.Text, "'", "")
        End With

        ' Sanitize - tertiary
        With txtTertiaryServer
            .Text = Replace(.Text, "'", "")
        End With
        With txtTertiaryFromAddress
            .Text = Replace(.Text, "'", "")
        End With
        With txtTertiaryUsername
            .Text = Replace(.Text, "'", "")
        End With


        ' Validate
        Dim ValidateString As String = ValidateForm()
        ' ValidateForm returns an empty string when every field passes; any other text is shown
        ' under the heading and the method returns. Because this check runs before the DELETE,
        ' invalid input never empties the table.
        If ValidateString <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & ValidateString)
            Return
        End If


        ' Save changes
        Dim myConn As SqlConnection
        ' Connection type
        If My.Settings.Connect_Auth = True Then
            ' Use SQL username and password
            myConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            ' Use Integrated Security
            myConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        ' One command variable serves the delete and all three inserts; each command is disposed
        ' before the next one replaces it. The connection is shared too: each block opens it and
        ' closes it again, and a second Close in Finally on an already closed SqlConnection does
        ' nothing.
        Dim myCmd As SqlCommand

        ' Delete old data
        Try
            myConn.Open()
            ' The whole table is emptied and rebuilt from the form, so every Accept saves all
            ' three tiers. A failure here is shown and nothing below runs.
            myCmd = New SqlCommand("DELETE FROM MailServers", myConn)
            ' The returned row count is not used, so an already empty table is not treated as an
            ' error.
            myCmd.ExecuteNonQuery()
            myCmd.Dispose()
            myConn.Close()
        Catch ex As Exception
            SRError(ex.Message)
            ' Returning here skips every insert, so the table is left exactly as the failed DELETE
            ' left it.
            Return
        Finally
            myConn.Close()
        End Try


        ' Write new data - Primary
        If txtPrimaryServer.Text <> "" Then
            ' A tier is written only when its server address is non-empty, so a cleared tier
            ' simply loses its row. Example: primary and tertiary filled, secondary blank gives
            ' rows with Rank 1 and 3 and none with Rank 2; on the next Shown the secondary
            ' controls keep their defaults.
            Try
                myConn.Open()
                ' Rank is a literal in the SQL rather than a parameter, and it is the value that
                ' Shown's Select Case uses to route the row back to this tier.
                myCmd = New SqlCommand("INSERT INTO MailServers (ServerAddress,ServerPort,FromAddress,RequireAuthentication,Username,Password,Rank) VALUES (@ServerAddress,@ServerPort,@FromAddress,@RequireAuthentication,@Username,@Password,1)", myConn)
                myCmd.Parameters.AddWithValue("@ServerAddress", txtPrimaryServer.Text)
                ' The port is bound as the typed text; AddWithValue types the parameter from the
                ' String value, so any conversion to the column's type happens in the database.
                myCmd.Parameters.AddWithValue("@ServerPort", txtPrimaryPort.Text)
                myCmd.Parameters.AddWithValue("@FromAddress", txtPrimaryFromAddress.Text)
                ' The checkbox state is passed through ToBin before binding, while every other
                ' value comes straight from the control text.
                myCmd.Parameters.AddWithValue("@RequireAuthentication", ToBin(chkPrimaryAuth.Checked))
                myCmd.Parameters.AddWithValue("@Username", txtPrimaryUsername.Text)
                ' Username and password are saved even when authentication is unchecked, because
                ' disabled boxes keep their text and are still read here.
                myCmd.Parameters.AddWithValue("@Password", txtPrimaryPassword.Text)
                myCmd.ExecuteNonQuery()
                myCmd.Dispose()
                myConn.Close()
            Catch ex As Exception
                SRError(ex.Message)
                ' By this point the DELETE has already run, so the table holds only the ranks
                ' written before the failure. The form stays open with all entries, and a second
                ' Accept rewrites every tier from scratch.
                Return
            Finally
                myConn.Close()
            End Try
        End If

        ' Write new data - Secondary
        If txtSecondaryServer.Text <> "" Then
            Try
                myConn.Open()
                ' Same pattern as the primary insert, with the secondary controls and a fixed Rank
                ' of 2.
                myCmd = New SqlCommand("INSERT INTO MailServers (ServerAddress,ServerPort,FromAddress,RequireAuthentication,Username,Password,Rank) VALUES (@ServerAddress,@ServerPort,@FromAddress,@RequireAuthentication,@Username,@Password,2)", myConn)
                myCmd.Parameters.AddWithValue("@ServerAddress", txtSecondaryServer.Text)
                myCmd.Parameters.AddWithValue("@ServerPort", txtSecondaryPort.Text)
                myCmd.Parameters.AddWithValue("@FromAddress", txtSecondaryFromAddress.Text)
                myCmd.Parameters.AddWithValue("@RequireAuthentication", ToBin(chkSecondaryAuth.Checked))
                myCmd.Parameters.AddWithValue("@Username", txtSecondaryUsername.Text)
                myCmd.Parameters.AddWithValue("@Password", txtSecondaryPassword.Text)
                myCmd.ExecuteNonQuery()
                myCmd.Dispose()
                myConn.Close()
            Catch ex As Exception
                SRError(ex.Message)
                ' A failure here leaves the Rank 1 row saved and the Rank 2 and 3 rows missing
                ' until Accept succeeds.
                Return
            Finally
                myConn.Close()
            End Try
        End If

        ' Write new data - Tertiary
        If txtTertiaryServer.Text <> "" Then
            Try
                myConn.Open()
                ' Same pattern again, with the tertiary controls and a fixed Rank of 3.
                myCmd = New SqlCommand("INSERT INTO MailServers (ServerAddress,ServerPort,FromAddress,RequireAuthentication,Username,Password,Rank) VALUES (@ServerAddress,@ServerPort,@FromAddress,@RequireAuthentication,@Username,@Password,3)", myConn)
                myCmd.Parameters.AddWithValue("@ServerAddress", txtTertiaryServer.Text)
                myCmd.Parameters.AddWithValue("@ServerPort", txtTertiaryPort.Text)
                myCmd.Parameters.AddWithValue("@FromAddress", txtTertiaryFromAddress.Text)
                myCmd.Parameters.AddWithValue("@RequireAuthentication", ToBin(chkTertiaryAuth.Checked))
                myCmd.Parameters.AddWithValue("@Username", txtTertiaryUsername.Text)
                myCmd.Parameters.AddWithValue("@Password", txtTertiaryPassword.Text)
                myCmd.ExecuteNonQuery()
                myCmd.Dispose()
                myConn.Close()
            Catch ex As Exception
                SRError(ex.Message)
                ' Ranks 1 and 2, when present, are already saved, so only the tertiary row is
                ' absent after this error.
                Return
            Finally
                myConn.Close()
            End Try
        End If


        ' Finished, close form
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each tab has its own Cancel button, and all of them route to the same CancelButtonPressed.
    ''' </summary>
    Private Sub cmdCancelPri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelPri.Click
        CancelButtonPressed()
    End Sub

    Private Sub cmdCancelSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelSec.Click
        CancelButtonPressed()
    End Sub

    Private Sub cmdCancelTer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelTer.Click
        CancelButtonPressed()
    End Sub

#End Region

#Region "Form Events"

    ''' <summary>
    ''' The order matters here. Defaults are set first and the database values overwrite them, so a
    ''' tier with no row keeps port 25 and blank fields.
    ''' </summary>
    Private Sub frmMailServers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Set default port values
        With Me
            ' 25 is the standard SMTP port; Clear restores this same value.
            .txtPrimaryPort.Text = "25"
            .txtSecondaryPort.Text = "25"
            .txtTertiaryPort.Text = "25"
        End With

        ' Set  default 'Send Test Email' boxes
        With Me
            ' The recipient boxes start empty, so a test send is refused until a To address is
            ' typed. Subject and body get fixed default text.
            .txtToPrimary.Text = ""
            .txtToSecondary.Text = ""
            .txtToTertiary.Text = ""
            .txtSubjectPrimary.Text = "Dordalin Rex Test Email"
            .txtSubjectSecondary.Text = "Dordalin Rex Test Email"
            .txtSubjectTertiary.Text = "Dordalin Rex Test Email"
            .txtBodyPrimary.Text = "This is a test email from Dordalin Rex"
            .txtBodySecondary.Text = "This is a test email from Dordalin Rex"
            .txtBodyTertiary.Text = "This is a test email from Dordalin Rex"
        End With

        ' Set field enabled/disabled status based on authentication
        EnableDisableForm()

        ' Query database for SMTP servers
        Dim myConn As SqlConnection
        ' Connection type
        If My.Settings.Connect_Auth = True Then
            ' Use SQL username and password
            myConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            ' Use Integrated Security
            myConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If
        ' The command and reader start as Nothing so they are declared before the Try and can be
        ' used after it.
        Dim myCmd As SqlCommand = Nothing
        Dim myReader As SqlDataReader = Nothing
        Try
            myConn.Open()
            myCmd = New SqlCommand("SELECT * FROM MailServers", myConn)
            ' With CloseConnection, closing the reader also closes the connection, so the success
            ' path needs no separate myConn.Close.
            myReader = myCmd.ExecuteReader(CommandBehavior.CloseConnection)
            ' When the table is empty the loop never runs, and every tier keeps the defaults set
            ' above.
            If myReader.HasRows Then
                Do While myReader.Read
                    ' Rank alone picks the tier; a row whose Rank is not 1, 2 or 3 matches no Case
                    ' and is skipped. If two rows share a rank, the one read later overwrites the
                    ' controls, and with no ORDER BY the read order is up to the database.
                    Select Case myReader("Rank")
                        Case 1
                            With Me
                                .txtPrimaryServer.Text = myReader("ServerAddress")
                                .txtPrimaryPort.Text = myReader("ServerPort")
                                .txtPrimaryFromAddress.Text = myReader("FromAddress")
                                ' A Checked value that differs from the current one raises
                                ' CheckedChanged, which reruns EnableDisableForm, so the
                                ' credential boxes follow the loaded setting.
                                .chkPrimaryAuth.Checked = myReader("RequireAuthentication")
                                .txtPrimaryUsername.Text = myReader("Username")
                                .txtPrimaryPassword.Text = myReader("Password")
                            End With
                        Case 2
                            With Me
                                .txtSecondaryServer.Text = myReader("ServerAddress")
                                .txtSecondaryPort.Text = myReader("ServerPort")
                                .txtSecondaryFromAddress.Text = myReader("FromAddress")
                                .chkSecondaryAuth.Checked = myReader("RequireAuthentication")
                                .txtSecondaryUsername.Text = myReader("Username")
                                .txtSecondaryPassword.Text = myReader("Password")
                            End With
                        Case 3
                            With Me
                                .txtTertiaryServer.Text = myReader("ServerAddress")
                                .txtTertiaryPort.Text = myReader("ServerPort")
                                .txtTertiaryFromAddress.Text = myReader("FromAddress")
                                .chkTertiaryAuth.Checked = myReader("RequireAuthentication")
                                .txtTertiaryUsername.Text = myReader("Username")
                                .txtTertiaryPassword.Text = myReader("Password")
                            End With
                    End Select
                Loop
            End If
            myCmd.Dispose()
            myReader.Close()
        Catch ex As Exception
            ' A load error is reported and the form stays open, keeping whatever tiers were filled
            ' before the failure.
            SRError(ex.Message)
        End Try

        ' Set focus on server address field
        txtPrimaryServer.Focus()

    End Sub

#End Region

#Region "Fields"

    ''' <summary>
    ''' All three authentication checkboxes call the same routine, which refreshes all three tiers
    ''' rather than only the one that changed.
    ''' </summary>
    Private Sub chkPrimaryAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrimaryAuth.CheckedChanged
        EnableDisableForm()
    End Sub

    Private Sub chkSecondaryAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecondaryAuth.CheckedChanged
        EnableDisableForm()
    End Sub

    Private Sub chkTertiaryAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTertiaryAuth.CheckedChanged
        EnableDisableForm()
    End Sub

    ''' <summary>
    ''' Enabled state is recomputed for every tier from its checkbox alone, so the method gives the
    ''' same result however often or in whatever order it is called. Disabling a box does not clear
    ''' its text, so the earlier values come back when authentication is checked again.
    ''' </summary>
    Public Sub EnableDisableForm()

        With Me
            If .chkPrimaryAuth.Checked Then
                .txtPrimaryUsername.Enabled = True
                .txtPrimaryPassword.Enabled = True
            Else
                .txtPrimaryUsername.Enabled = False
                .txtPrimaryPassword.Enabled = False
            End If
            If .chkSecondaryAuth.Checked Then
                .txtSecondaryUsername.Enabled = True
                .txtSecondaryPassword.Enabled = True
            Else
                .txtSecondaryUsername.Enabled = False
                .txtSecondaryPassword.Enabled = False
            End If
            If .chkTertiaryAuth.Checked Then
                .txtTertiaryUsername.Enabled = True
                .txtTertiaryPassword.Enabled = True
            Else
                .txtTertiaryUsername.Enabled = False
                .txtTertiaryPassword.Enabled = False
            End If
        End With

    End Sub

    ''' <summary>
    ''' All three Accept buttons run one routine, so pressing Accept on any tab saves all three
    ''' tiers together.
    ''' </summary>
    Private Sub cmdAcceptPri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAcceptPri.Click
        AcceptButtonPressed()
    End Sub

    Private Sub cmdAcceptSec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAcceptSec.Click
        AcceptButtonPressed()
    End Sub

    Private Sub cmdAcceptTer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAcceptTer.Click
        AcceptButtonPressed()
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Resets the primary tier to the same defaults Shown uses. Setting Checked to False fires
    ''' CheckedChanged if the box was checked, which disables the credential boxes. Nothing touches
    ''' the database until Accept, where the empty server address means no Rank 1 row is written.
    ''' </summary>
    Private Sub cmdClearPrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearPrimary.Click
        With Me
            .txtPrimaryServer.Text = ""
            .txtPrimaryPort.Text = "25"
            .txtPrimaryFromAddress.Text = ""
            .chkPrimaryAuth.Checked = False
            .txtPrimaryUsername.Text = ""
            .txtPrimaryPassword.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Same reset for the secondary tier; the Rank 2 row goes away only on the next Accept.
    ''' </summary>
    Private Sub cmdClearSecondary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearSecondary.Click
        With Me
            .txtSecondaryServer.Text = ""
            .txtSecondaryPort.Text = "25"
            .txtSecondaryFromAddress.Text = ""
            .chkSecondaryAuth.Checked = False
            .txtSecondaryUsername.Text = ""
            .txtSecondaryPassword.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' Same reset for the tertiary tier; the Rank 3 row goes away only on the next Accept.
    ''' </summary>
    Private Sub cmdClearTertiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearTertiary.Click
        With Me
            .txtTertiaryServer.Text = ""
            .txtTertiaryPort.Text = "25"
            .txtTertiaryFromAddress.Text = ""
            .chkTertiaryAuth.Checked = False
            .txtTertiaryUsername.Text = ""
            .txtTertiaryPassword.Text = ""
        End With
    End Sub

    ''' <summary>
    ''' In VB, assigning Nothing to a Char property gives the null character, which the editor takes
    ''' as "no masking", so the password shows as plain text. Unchecking puts the asterisk mask
    ''' back. Any exception is swallowed, and the mask stays as it was.
    ''' </summary>
    Private Sub chkPrimaryShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrimaryShow.CheckedChanged
        Try
            If chkPrimaryShow.Checked = True Then
                txtPrimaryPassword.Properties.PasswordChar = Nothing
            Else
                txtPrimaryPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception
            ' ignore
        End Try
    End Sub

    ''' <summary>
    ''' Same show/mask toggle for the secondary password box.
    ''' </summary>
    Private Sub chkSecondaryShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSecondaryShow.CheckedChanged
        Try
            If chkSecondaryShow.Checked = True Then
                Me.txtSecondaryPassword.Properties.PasswordChar = Nothing
            Else
                Me.txtSecondaryPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception
            ' ignore
        End Try
    End Sub

    ''' <summary>
    ''' Same show/mask toggle for the tertiary password box.
    ''' </summary>
    Private Sub chkTertiaryShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTertiaryShow.CheckedChanged
        Try
            If chkTertiaryShow.Checked = True Then
                Me.txtTertiaryPassword.Properties.PasswordChar = Nothing
            Else
                Me.txtTertiaryPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception
            ' ignore
        End Try
    End Sub

#End Region

#Region "Send Test Email"

    ''' <summary>
    ''' Sends using the primary tier's current on-screen values, saved or not. Only To and Server
    ''' Address are checked up front; other bad input fails inside the Try and is reported there.
    ''' For example, an empty From address makes the MailMessage constructor throw, and port text
    ''' "abc" makes CInt throw.
    ''' </summary>
    Private Sub cmdSendPrimary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendPrimary.Click

        ' Validate
        If txtToPrimary.Text = "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & Chr(StyleBullet) & " To")
            Return
        ElseIf txtPrimaryServer.Text = "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & Chr(StyleBullet) & " Server Address")
            Return
        Else

            ' Send it
            Dim MySmtp As System.Net.Mail.SmtpClient = Nothing
            Dim ErrorMessage As String
            Dim EMessage As System.Net.Mail.MailMessage = Nothing

            Try

                MySmtp = New System.Net.Mail.SmtpClient
                ErrorMessage = ""

                ' Server Details
                MySmtp.Host = txtPrimaryServer.Text
                ' Port text "25" becomes 25. Non-numeric text throws before any connection is
                ' attempted.
                MySmtp.Port = CInt(txtPrimaryPort.Text)
                ' Create mail message
                EMessage = New System.Net.Mail.MailMessage(txtPrimaryFromAddress.Text, txtToPrimary.Text, txtSubjectPrimary.Text, txtBodyPrimary.Text)
                ' The body is sent as HTML, so line breaks typed in the body box do not show as
                ' breaks once the message is rendered.
                EMessage.IsBodyHtml = True

                ' Credentials
                If chkPrimaryAuth.Checked = True Then
                    Dim SMTPCredential As New System.Net.NetworkCredential(txtPrimaryUsername.Text, txtPrimaryPassword.Text)
                    MySmtp.Credentials = SMTPCredential
                End If

                ' Send message
                MySmtp.Send(EMessage)
                ' Send is synchronous, so this message appears only after the server accepts the
                ' mail, and the form waits until then.
                SRInfo("Test message has been sent to " & txtToPrimary.Text)

            Catch ex As Exception
                SRError("An error (" & ex.Message & ") occurred during mail send.")
            Finally
                ' Both objects are disposed whichever step failed; the Nothing checks cover a
                ' failure that happens before one of them is created.
                If EMessage IsNot Nothing Then EMessage.Dispose()
                If MySmtp IsNot Nothing Then MySmtp.Dispose()
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Same test-send flow as the primary tab, with the secondary tier's fields and its own
    ''' recipient, subject and body boxes.
    ''' </summary>
    Private Sub cmdSendSecondary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSendSecondary.Click

        ' Validate
        If txtToSecondary.Text = "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & Chr(StyleBullet) & " To")
            Return
        ElseIf txtSecondaryServer.Text = "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & Chr(StyleBullet) & " Server Address")
            Return
        Else

            ' Send it
            Dim MySmtp As System.Net.Mail.SmtpClient = Nothing
            Dim ErrorMessage As String
            Dim EMessage As System.Net.Mail.MailMessage = Nothing

            Try

                MySmtp = New System.Net.Mail.SmtpClient
                ErrorMessage = ""

                ' Server Details
                MySmtp.Host = txtSecondaryServer.Text
                ' Non-numeric port text throws here and is reported by the Catch below.
                MySmtp.Port = CInt(txtSecondaryPort.Text)
                ' Create mail message
                EMessage = New System.Net.Mail.MailMessage(txtSecondaryFromAddress.Text, txtToSecondary.Text, txtSubjectSecondary.Text, txtBodySecondary.Text)
                EMessage.IsBodyHtml = True

                ' Credentials
                If chkSecondaryAuth.Checked = True Then
                    Dim SMTPCredential As New System.Net.NetworkCredential(txtSecondaryUsername.Text, txtSecondaryPassword.Text)
                    MySmtp.Credentials = SMTPCredential
                End If

                ' Send message
                MySmtp.Send(EMessage)
                SRInfo("Test message has been sent to " & txtToSecondary.Text)

            Catch ex As Exception
                SRError("An error (" & ex.Message & ") occurred during mail send.")
            Finally
                If EMessage IsNot Nothing Then EMessage.Dispose()
                If MySmtp IsNot Nothing Then MySmtp.Dispose()
            End Try

        End If

    End Sub
    ''' <summary>
    ''' Same test-send flow, driven by the txtSendTertiary click and using the tertiary tier's
    ''' fields.
    ''' </summary>
    Private Sub txtSendTertiary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSendTertiary.Click

        ' Validate
        If txtToTertiary.Text = "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & Chr(StyleBullet) & " To")
            Return
        ElseIf txtTertiaryServer.Text = "" Then
            SRError("The following fields are incomplete or incorrect:" & vbCrLf & vbCrLf & Chr(StyleBullet) & " Server Address")
            Return
        Else

            ' Send it
            Dim MySmtp As System.Net.Mail.SmtpClient = Nothing
            Dim ErrorMessage As String
            Dim EMessage As System.Net.Mail.MailMessage = Nothing

            Try

                MySmtp = New System.Net.Mail.SmtpClient
                ErrorMessage = ""

                ' Server Details
                MySmtp.Host = txtTertiaryServer.Text
                ' As on the other tabs, the port text must convert with CInt, or the send is
                ' abandoned and reported.
                MySmtp.Port = CInt(txtTertiaryPort.Text)
                ' Create mail message
                EMessage = New System.Net.Mail.MailMessage(txtTertiaryFromAddress.Text, txtToTertiary.Text, txtSubjectTertiary.Text, txtBodyTertiary.Text)
                EMessage.IsBodyHtml = True

                ' Credentials
                If chkTertiaryAuth.Checked = True Then
                    Dim SMTPCredential As New System.Net.NetworkCredential(txtTertiaryUsername.Text, txtTertiaryPassword.Text)
                    MySmtp.Credentials = SMTPCredential
                End If

                ' Send message
                MySmtp.Send(EMessage)
                SRInfo("Test message has been sent to " & txtToTertiary.Text)

            Catch ex As Exception
                SRError("An error (" & ex.Message & ") occurred during mail send.")
            Finally
                ' Disposal mirrors the other two tabs, so no SmtpClient or MailMessage stays open
                ' after a failed send.
                If EMessage IsNot Nothing Then EMessage.Dispose()
                If MySmtp IsNot Nothing Then MySmtp.Dispose()
            End Try

        End If

    End Sub

#End Region

End Class
