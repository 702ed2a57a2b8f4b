' Renames a node's display name in the Nodes table of the local srdb2 database. The field starts
' with the current name. Accept strips apostrophes and rejects an empty name. It then checks for
' an existing row with the new name, asks for confirmation, updates the matching rows, logs the
' change, rebuilds the nav bar and closes the form.
Imports System.Data.SqlClient

Public Class frmRenameNode
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub frmRenameNode_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtNewName.Text = ActiveNode
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        'Remove offensive characters
        txtNewName.Text = Replace(txtNewName.Text, "'", "")

        ' Stripping runs first, so input made only of apostrophes, such as "''", becomes empty and
        ' is rejected here.
        If txtNewName.Text = "" Then
            SRError("You must enter a new name for the node.")
            Exit Sub
        End If

        Dim dupeCheck As Boolean = False

        Dim Connect As SqlConnection

        ' Connect_Auth picks a SQL login from settings; otherwise Windows integrated security is
        ' used. Both forms attach srdb2.mdf from the application's Data folder.
        If My.Settings.Connect_Auth = True Then
            Connect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            Connect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        'Error checking
        Try
            Connect.Open()
            Dim cmdCheck As SqlCommand = New SqlCommand("SELECT Node_DisplayName FROM Nodes WHERE Node_DisplayName = @NewName", Connect)
            cmdCheck.Parameters.AddWithValue("@NewName", txtNewName.Text)
            ' CloseConnection makes closing the reader also close Connect, so the same object can
            ' be reopened for the update.
            Dim drCheck As SqlDataReader = cmdCheck.ExecuteReader(CommandBehavior.CloseConnection)

            ' Any matching row counts as a duplicate; the name comparison follows the database's
            ' collation.
            If drCheck.HasRows Then
                dupeCheck = True
            End If

            cmdCheck.Dispose()
            drCheck.Close()
        Catch ex As Exception
            SRError(ex.Message)
            Exit Sub
        Finally
            Connect.Close()
        End Try

        ' If the check query fails, the rename is abandoned above.
        If dupeCheck = True Then
            SRError("A node of that name already exists.")
            Exit Sub
        End If

        Dim result As Integer = 0
        result = MsgBox("Rename '" & ActiveNode & "' to '" & txtNewName.Text & "'?", MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation, "Confirm")

        ' Any answer other than No goes ahead with the rename.
        If result = MsgBoxResult.No Then
            Exit Sub
        End If

        Try
            Connect.Open()
            ' Every row whose display name equals ActiveNode is renamed, not only one.
            Dim cmdRename As SqlCommand = New SqlCommand("UPDATE Nodes SET Node_DisplayName=@NewName WHERE Node_DisplayName = @OldName", Connect)
            cmdRename.Parameters.AddWithValue("@NewName", txtNewName.Text)
            cmdRename.Parameters.AddWithValue("@OldName", ActiveNode)
            cmdRename.ExecuteNonQuery()
            Connect.Close()
            SRLog("Node " & ActiveNode & " renamed to " & txtNewName.Text, 0)
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            Connect.Dispose()
        End Try

        ' Runs even when the update raised an error that SRError reported.
        BuildNavBar()
        Me.Close()
    End Sub

    Private Sub txtNewName_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNewName.KeyUp
        ' Enter in the name box acts like clicking Accept.
        If e.KeyCode = Keys.Enter Then
            cmdAccept.PerformClick()
        End If
    End Sub
End Class
