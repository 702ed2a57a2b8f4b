' Maintains the EventTriggers table, where each row pairs a trigger text with a TriggerClass
' number taken from the rgMatchFields index. Showing the form calls ClearForm, which reloads the
' trigger list from the database and resets the inputs. Picking a list entry reads that trigger's
' class back into rgMatchFields. Saving first checks whether the text already exists, to choose
' between UPDATE and INSERT. Removing deletes the matching rows and marks open alerts that mention
' the trigger as cleared. Each operation builds and opens its own connection from the settings, so
' no connection is kept between calls.
Imports System.Data.SqlClient
Public Class frmEventTriggers

    ''' <summary>
    ''' Returns an empty string when the form is valid; otherwise it returns one bulleted line per
    ''' problem, which cmdSave_Click puts into its error message.
    ''' </summary>
    Function ValidateForm() As String
        'Verifies that all data in the form is correct for saving
        Dim sReturn As String

        sReturn = ""

        If lstTriggerText.Text = "" Then
            ' The first problem gets no leading newline, so the list does not begin with a blank
            ' line.
            If sReturn = "" Then
                sReturn = sReturn & Chr(StyleBullet) & " Trigger Text"
            Else
                sReturn = sReturn & vbNewLine & Chr(StyleBullet) & " Trigger Text"
            End If
        End If

        Return sReturn
    End Function

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Sub LoadTriggers()
        ' Clearing the items first lets ClearForm call this again after each save or remove
        ' without listing any trigger twice.
        lstTriggerText.Properties.Items.Clear()

        Dim myConnect As SqlConnection
        ' Connect_Auth picks between a SQL login built from the stored user name and password and
        ' Windows integrated security; both variants attach the srdb2.mdf file in the
        ' application's Data folder as a user instance.
        If My.Settings.Connect_Auth Then
            myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                "\" & My.Settings.Connect_Instance & ";" & _
                "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                "User ID=" & My.Settings.Connect_Username & ";" & _
                "Password=" & My.Settings.Connect_Password & ";" & "User Instance=True;Initial Catalog=srdb2;")
        Else
            myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
            "\" & My.Settings.Connect_Instance & ";" & _
            "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
            "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            myConnect.Open()
            Dim myCommand As New SqlCommand("SELECT TriggerText FROM EventTriggers", myConnect)

            ' CloseConnection makes closing the reader close the connection too; the Finally block
            ' still closes it when an exception skips the reader close.
            Dim myReader As SqlDataReader = myCommand.ExecuteReader(CommandBehavior.CloseConnection)

            If myReader.HasRows Then
                While myReader.Read()

                    lstTriggerText.Properties.Items.Add(myReader.Item("TriggerText"))

                End While
            End If
            myCommand.Dispose()
            myReader.Close()

        Catch ex As Exception
            ' On any failure the error is shown and the list keeps whatever items were added
            ' before the failure.
            SRError(ex.Message)
        Finally
            myConnect.Close()
        End Try
    End Sub

    Private Sub frmEventTriggers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ClearForm()
    End Sub

    Sub ClearForm()
        ' The list is reloaded before the text is blanked, so the combo ends up empty with the
        ' current items available for selection.
        LoadTriggers()
        lstTriggerText.Text = ""
        lstTriggerText.Focus()
        ' Index 0 is the default class that a new trigger gets unless the user picks another one.
        rgMatchFields.SelectedIndex = 0
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Save the data to the database
        'Verify All Fields Are Set
        'Is This an Edit or Insert Operation?
        'Insert Data
        With Me
            ' Single quotes are stripped before validation, so "it's" is saved as "its", and a
            ' text made only of quotes becomes empty and fails validation.
            .lstTriggerText.Text = Replace(.lstTriggerText.Text, "'", "")
        End With
        Dim sValidate As String = ValidateForm()

        If sValidate <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & sValidate)
        Else
            ' Stays False if the lookup below fails, in which case the save falls through to the
            ' INSERT branch.
            Dim bEdit As Boolean = False
            Dim myConnect As SqlConnection
            If My.Settings.Connect_Auth Then
                myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                    "\" & My.Settings.Connect_Instance & ";" & _
                    "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                    "User ID=" & My.Settings.Connect_Username & ";" & _
                    "Password=" & My.Settings.Connect_Password & ";" & "User Instance=True;Initial Catalog=srdb2;")
            Else
                myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                "\" & My.Settings.Connect_Instance & ";" & _
                "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                myConnect.Open()
                ' Any row with exactly this text means the save is an edit of that trigger's class
                ' rather than a new row.
                Dim myCommand As New SqlCommand("SELECT * FROM EventTriggers WHERE TriggerText = @TriggerText", myConnect)
                myCommand.Parameters.AddWithValue("@TriggerText", lstTriggerText.Text)
                Dim myReader As SqlDataReader = myCommand.ExecuteReader(CommandBehavior.CloseConnection)

                If myReader.HasRows Then
                    bEdit = True
                End If
                myCommand.Dispose()
                myReader.Close()
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                myConnect.Close()
            End Try

            Try
                ' The connection was closed in the Finally above and is reopened here for the
                ' write.
                myConnect.Open()

                If bEdit = True Then
                    Try
                        'EDIT EVENT TRIGGER

                        'Final Form Validates
                        Dim myCommand As New SqlCommand("UPDATE EventTriggers SET TriggerClass = " & _
                        rgMatchFields.SelectedIndex & " WHERE TriggerText = @TriggerText", myConnect)
                        myCommand.Parameters.AddWithValue("@TriggerText", lstTriggerText.Text)
                        myCommand.ExecuteNonQuery()
                        SRInfo("An existing record was updated")
                    Catch ex As Exception
                        SRError(ex.Message)
                    End Try
                Else
                    Try
                        'INSERT EVENT TRIGGER

                        'Final Form Validates
                        Dim myCommand As New SqlCommand("INSERT INTO EventTriggers (TriggerText,TriggerClass) VALUES(@TriggerText," & _
                        rgMatchFields.SelectedIndex & ")", myConnect)
                        myCommand.Parameters.AddWithValue("@TriggerText", lstTriggerText.Text)
                        myCommand.ExecuteNonQuery()
                        SRInfo("A new record was created")
                    Catch ex As Exception
                        SRError(ex.Message)
                    End Try
                End If
                myConnect.Close()
                ' Reloading after the write makes a newly inserted text appear in the list and
                ' resets the inputs.
                ClearForm()
            Catch ex As Exception
                SRError(ex.Message)
            End Try
        End If
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Dim iAnswer As Integer = 0
        ' MsgBox returns vbYes only when the user confirms; any other answer leaves the database
        ' and form unchanged.
        iAnswer = MsgBox("Remove '" & lstTriggerText.Text & "'?", vbYesNo + vbQuestion, "Confirm")
        If iAnswer = vbYes Then
            Dim myConnect As SqlConnection
            Dim myCommand As SqlCommand
            Dim iDeleted As Long

            If My.Settings.Connect_Auth Then
                myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                    "\" & My.Settings.Connect_Instance & ";" & _
                    "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                    "User ID=" & My.Settings.Connect_Username & ";" & _
                    "Password=" & My.Settings.Connect_Password & ";" & "User Instance=True;Initial Catalog=srdb2;")
            Else
                myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                "\" & My.Settings.Connect_Instance & ";" & _
                "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                iDeleted = 0
                myConnect.Open()
                myCommand = New SqlCommand("DELETE FROM EventTriggers WHERE TriggerText = @TriggerText", myConnect)
                myCommand.Parameters.AddWithValue("@TriggerText", lstTriggerText.Text)
                ' ExecuteNonQuery returns the number of rows removed, so a text not in the table
                ' reports "0 record(s) deleted" and processing still continues.
                iDeleted = myCommand.ExecuteNonQuery()
                myCommand.Dispose()
                myConnect.Close()
                SRInfo(iDeleted & " record(s) deleted")
            Catch ex As Exception
                SRError(ex.Message)
            End Try

            ' A fresh connection object is built for the alert update, separate from the one used
            ' by the delete.
            If My.Settings.Connect_Auth Then
                myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                    "\" & My.Settings.Connect_Instance & ";" & _
                    "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                    "User ID=" & My.Settings.Connect_Username & ";" & _
                    "Password=" & My.Settings.Connect_Password & ";" & "User Instance=True;Initial Catalog=srdb2;")
            Else
                myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                "\" & My.Settings.Connect_Instance & ";" & _
                "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            Try
                myConnect.Open()
                ' Marks open alerts raised by this trigger as cleared. The pattern is assembled in
                ' SQL around the parameter, so trigger "disk full" matches any AlertDetail
                ' containing "An event containing the trigger (disk full) has occurred". The
                ' filter also requires Cleared = 0 and AlertClass = 7, so already cleared alerts
                ' keep their original cleared time.
                myCommand = New SqlCommand("UPDATE Alerts SET Cleared = 1, ClearedDateTime = '" & _
                    CurrentTime() & "', ClearedData = 'Cleared by event trigger removal.' WHERE AlertDetail " & _
                    "LIKE '%An event containing the trigger (' + @TriggerText + ') has occurred%' " & _
                    "AND Cleared = 0 AND AlertClass = 7", myConnect)
                myCommand.Parameters.AddWithValue("@TriggerText", lstTriggerText.Text)
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                myConnect.Close()
            End Try

            ' Runs even if either database step failed, so the list is refreshed and the entry box
            ' is emptied either way.
            ClearForm()
        End If
    End Sub

    ''' <summary>
    ''' Loads the class stored for the chosen text into rgMatchFields, so a later save keeps that
    ''' class unless the user changes it.
    ''' </summary>
    Private Sub lstTriggerText_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstTriggerText.SelectedIndexChanged
        Dim myConnect As SqlConnection
        If My.Settings.Connect_Auth Then
            myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
                "\" & My.Settings.Connect_Instance & ";" & _
                "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
                "User ID=" & My.Settings.Connect_Username & ";" & _
                "Password=" & My.Settings.Connect_Password & ";" & "User Instance=True;Initial Catalog=srdb2;")
        Else
            myConnect = New SqlConnection("Data Source=" & My.Settings.Connect_Server & _
            "\" & My.Settings.Connect_Instance & ";" & _
            "AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;" & _
            "Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            myConnect.Open()
            Dim myCommand As New SqlCommand("SELECT * FROM EventTriggers WHERE TriggerText = @TriggerText", myConnect)
            myCommand.Parameters.AddWithValue("@TriggerText", lstTriggerText.Text)
            Dim myReader As SqlDataReader = myCommand.ExecuteReader(CommandBehavior.CloseConnection)

            ' With no matching row the radio selection is left as it was; if several rows match,
            ' the last one read decides the index.
            If myReader.HasRows Then
                While myReader.Read()

                    rgMatchFields.SelectedIndex = myReader.Item("TriggerClass")

                End While
            End If
            myCommand.Dispose()
            myReader.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            myConnect.Close()
        End Try
    End Sub
End Class
