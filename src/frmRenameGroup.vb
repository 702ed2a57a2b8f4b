' Renames the active group through a small dialog that opens with the current group name already
' filled in. On accept it strips apostrophes, rejects a blank name, and queries the Groups table
' for a row that already has the new name. If there is none and the user confirms, it updates the
' row matching the old name, logs the change, rebuilds the navigation bar and closes. Pressing
' Enter in the name box runs the same accept path.
Imports System.Data.SqlClient

Public Class frmRenameGroup

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmRenameGroup_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Because the box starts with the current name, accepting it unchanged finds the group's
        ' own row and is rejected as a duplicate.
        Me.txtNewName.Text = ActiveGroup
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        'Remove unwanted characters
        Me.txtNewName.Text = Replace(Me.txtNewName.Text, "'", "")

        'Stop if the field was left blank
        If txtNewName.Text = "" Then
            ' The blank check runs after apostrophes are removed, so a name typed as "''" also
            ' ends here.
            SRError("You must enter a new name for the group.")
            Exit Sub
        End If

        Dim srdbConn As SqlConnection
        Dim GroupCommand As SqlCommand
        Dim GroupReader As SqlDataReader

        Dim lGroupAlreadyExists As Boolean = False

        'Initialize SQL Connection object
        If My.Settings.Connect_Auth = True Then
            ' When Connect_Auth is True, this uses a SQL login built from the stored username and
            ' password; otherwise it uses Windows integrated security. Both attach Data\srdb2.mdf
            ' under the application folder as a user instance.
            srdbConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & _
                           My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & _
                           My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            srdbConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & _
                           My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & _
                           "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        'Check for conflicting group names
        Try
            srdbConn.Open()
            GroupCommand = New SqlCommand("SELECT Name FROM Groups WHERE Name = @Name", srdbConn)
            GroupCommand.Parameters.AddWithValue("@Name", txtNewName.Text)
            ' CloseConnection ties the connection to the reader, and Finally closes it as well, so
            ' the same object can be opened again for the update.
            GroupReader = GroupCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If GroupReader.HasRows Then
                lGroupAlreadyExists = True
            End If

            GroupCommand.Dispose()
            GroupReader.Close()
        Catch ex As Exception
            ' On failure the rename is abandoned, as no uniqueness check was made.
            SRError(ex.Message)
            Exit Sub
        Finally
            srdbConn.Close()
        End Try

        'Stop if a group with the same name already exists
        If lGroupAlreadyExists Then
            SRError("A group of that name already exists.")
            Exit Sub
        End If

        'Display action message to user
        Dim iMsgResult As Integer = 0
        iMsgResult = MsgBox("Rename '" & ActiveGroup & "' to '" & txtNewName.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Confirm")

        ' Answering No returns without closing, so the user can try another name.
        If iMsgResult = vbNo Then

            'Cancel and return
            Exit Sub

        Else

            'Execute SQL command
            Try
                srdbConn.Open()
                GroupCommand = New SqlCommand("UPDATE Groups SET Name = @NewName WHERE Name = @OldName", srdbConn)
                GroupCommand.Parameters.AddWithValue("@NewName", txtNewName.Text)
                GroupCommand.Parameters.AddWithValue("@OldName", ActiveGroup)
                GroupCommand.ExecuteNonQuery()
                srdbConn.Close()
                SRLog("Group " & ActiveGroup & " renamed to " & txtNewName.Text, 0)
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                srdbConn.Dispose()
            End Try
        End If
        ' This runs whether the update succeeded or failed, so the navigation bar always reflects
        ' what the table now holds.
        BuildNavBar()
        Me.Close()

    End Sub

    Private Sub txtNewName_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtNewName.KeyUp
        If e.KeyCode = Keys.Enter Then
            cmdAccept.PerformClick()
        End If
    End Sub

End Class
