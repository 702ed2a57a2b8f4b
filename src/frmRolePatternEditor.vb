' Maintains a comma-separated role pattern file at Resources\roles.pat under the application
' folder, where each line holds a service pattern followed by a role description. LoadPatterns
' fills the description list from the second field of every line, and choosing a description
' rescans the file to copy the matching pattern into the text box. Save and Remove both rewrite
' the file the same way: lines whose description does not match are copied into roles.pat1, that
' copy replaces the original, and the list is reloaded and the form cleared. Descriptions are
' matched case-insensitively.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmRolePatternEditor

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearForm()
    End Sub

    ''' <summary>
    ''' Resets both fields and returns focus to the description box, ready for the next entry.
    ''' </summary>
    Public Sub ClearForm()
        'Clears out the form entry points.
        lstDescription.Text = ""
        txtServicePattern.Text = ""
        lstDescription.Focus()
    End Sub

    Public Sub LoadPatterns()
        'Loads all default and user-generated patterns into the listbox.
        lstDescription.Properties.Items.Clear()
        Try
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\roles.pat") = True Then
                Using fsFile As New FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat", FileMode.Open)
                    Dim sFile As New StreamReader(fsFile)
                    Dim tmpString As String = ""
                    Do Until sFile.EndOfStream
                        tmpString = sFile.ReadLine
                        ' values(0) is the pattern and values(1) the description; a line without a
                        ' comma makes values(1) out of range, so the Catch reports the error and
                        ' later lines are not listed.
                        Dim values As Array = Split(tmpString, ",")
                        'Add role to list.
                        lstDescription.Properties.Items.Add(values(1))
                    Loop
                    sFile.Close()
                    fsFile.Close()
                End Using
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads first and then clears, so the list is filled but nothing starts out selected.
    ''' </summary>
    Private Sub frmRolePatternEditor_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        LoadPatterns()
        ClearForm()
    End Sub

    Private Sub lstDescription_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDescription.SelectedIndexChanged
        'Load pattern record value into txtServicePattern.
        Try
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\roles.pat") = True Then
                Using fsFile As New FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat", FileMode.Open)
                    Dim sFile As New StreamReader(fsFile)
                    Dim tmpString As String = ""
                    Do Until sFile.EndOfStream
                        tmpString = sFile.ReadLine
                        Dim values As Array = Split(tmpString, ",")
                        ' The loop does not stop at a match, so if several lines share a
                        ' description the last one wins; with "a,Admin" then "b,admin", choosing
                        ' Admin shows "b".
                        If StrComp(values(1), lstDescription.Text, CompareMethod.Text) = 0 Then txtServicePattern.Text = values(0)
                    Loop
                    sFile.Close()
                    fsFile.Close()
                End Using
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        If lstDescription.Text <> "" Then
            Dim result As Integer = 0
            ' MsgBox returns a MsgBoxResult, which is stored here as an Integer and compared
            ' against Yes below.
            result = MsgBox("Remove '" & lstDescription.Text & "'?", MsgBoxStyle.Exclamation + vbYesNo, "Confirm")

            If result = MsgBoxResult.Yes Then
                Try
                    If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\roles.pat") = True Then
                        Using fsFile As New FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat", FileMode.Open)
                            Dim sFile As New StreamReader(fsFile)
                            ' FileMode.Create truncates any roles.pat1 left over from an earlier
                            ' run, so the copy starts empty.
                            Using fsTemp As New FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat1", FileMode.Create)
                                Dim sTemp As New StreamWriter(fsTemp)
                                Dim tmpString As String = ""

                                Do Until sFile.EndOfStream
                                    tmpString = sFile.ReadLine
                                    Dim values As Array = Split(tmpString, ",")
                                    'This record does not match; write it out to the file.
                                    If StrComp(values(1), lstDescription.Text, CompareMethod.Text) <> 0 Then
                                        sTemp.WriteLine(tmpString)
                                    End If
                                Loop
                                ' The writer is closed here so its buffered lines are flushed and
                                ' both files are released before the delete and rename.
                                sFile.Close()
                                fsFile.Close()
                                sTemp.Close()
                                fsTemp.Close()
                            End Using
                        End Using
                        My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\Resources\roles.pat")
                        ' RenameFile takes only the new file name, so the rewritten copy takes the
                        ' original's place in the same folder.
                        My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\Resources\roles.pat1", "roles.pat")
                    End If
                    ' Reloads even when the file was missing, which simply leaves the list empty.
                    LoadPatterns()
                    ClearForm()
                Catch ex As Exception
                    SRError(ex.Message)
                End Try
            End If
        End If

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        With Me
            ' Apostrophes are stripped before validation, so a field holding only apostrophes
            ' becomes empty and is rejected.
            .lstDescription.Text = Replace(.lstDescription.Text, "'", "", , , CompareMethod.Binary)
            .txtServicePattern.Text = Replace(.txtServicePattern.Text, "'", "", , , CompareMethod.Binary)
        End With
        Dim problemString As String = ValidateForm()
        If problemString <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & problemString)
            Exit Sub
        End If
        Try
            ' Commas are removed because the comma separates the two fields; leaving one in would
            ' shift the description into a third field on the next read.
            lstDescription.Text = Replace(lstDescription.Text, ",", "", , , CompareMethod.Binary)
            txtServicePattern.Text = Replace(txtServicePattern.Text, ",", "", , , CompareMethod.Binary)
            If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\Resources\roles.pat") = True Then
                Using fsFile As New FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat", FileMode.Open)
                    Dim sFile As New StreamReader(fsFile)
                    Using fsTemp As New FileStream(My.Application.Info.DirectoryPath & "\Resources\roles.pat1", FileMode.Create)
                        Dim sTemp As New StreamWriter(fsTemp)
                        Dim tmpString As String = ""

                        Do Until sFile.EndOfStream
                            tmpString = sFile.ReadLine
                            Dim values As Array = Split(tmpString, ",")
                            'This record does not match; write it out to the file.
                            If StrComp(values(1), lstDescription.Text, CompareMethod.Text) <> 0 Then
                                sTemp.WriteLine(tmpString)
                            End If
                        Loop
                        ' The new or updated record is always written last, after every kept line.
                        sTemp.WriteLine(txtServicePattern.Text & "," & lstDescription.Text)
                        sFile.Close()
                        fsFile.Close()
                        sTemp.Close()
                        fsTemp.Close()
                    End Using
                End Using
                My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\Resources\roles.pat")
                My.Computer.FileSystem.RenameFile(My.Application.Info.DirectoryPath & "\Resources\roles.pat1", "roles.pat")

            Else
                ' With no file yet, a new one is created holding just this record and a line
                ' break.
                File.WriteAllText(My.Application.Info.DirectoryPath & "\Resources\roles.pat", txtServicePattern.Text & "," & lstDescription.Text & Environment.NewLine)
            End If
            LoadPatterns()
            ClearForm()
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Returns an empty string when both fields are filled; otherwise each empty field becomes a
    ''' bulleted entry, with entries joined by a line break, so leaving both fields empty gives the
    ''' Role Description entry on one line and the Service Pattern entry on the next.
    ''' </summary>
    Public Function ValidateForm() As String
        Dim problemString As String = ""

        If lstDescription.Text = "" Then
            ' The first problem is added without a leading newline, so the message never begins
            ' with a blank line.
            If problemString = "" Then problemString = problemString & Chr(modGlobal.StyleBullet) & " Role Description" Else problemString = problemString & vbNewLine & Chr(modGlobal.StyleBullet) & " Role Description"
        End If

        If txtServicePattern.Text = "" Then
            If problemString = "" Then problemString = problemString & Chr(modGlobal.StyleBullet) & " Service Pattern" Else problemString = problemString & vbNewLine & Chr(modGlobal.StyleBullet) & " Service Pattern"
        End If

        Return problemString

    End Function

End Class
