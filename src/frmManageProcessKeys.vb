' Keeps the process rules for the node named by ActiveNode, where each rule pairs a process name
' with a state held as the rgState radio group index. Showing the form, and each save, removal or
' clear, calls ClearForm, which reloads the node's names from the ProcessKeys table and resets the
' inputs. Picking a name loads its stored state. Saving passes node, name and state to
' clsProcessKey.PutRecord and reports the result string it returns. Removal deletes the row
' directly and clears the matching process alert, and browsing lists the node's running processes
' over WMI into frmBrowseProcesses.
Imports System.Data.SqlClient
Imports System.Reflection

Public Class frmManageProcessKeys

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Reloading comes first so names just saved or removed show up; the text is then emptied and
    ''' the state reset to the first option, index 0.
    ''' </summary>
    Public Sub ClearForm()

        LoadProcesses()

        With Me
            .lstProcess.Text = ""
            .rgState.SelectedIndex = 0
            .lstProcess.Focus()
        End With

    End Sub
    ''' <summary>
    ''' The node is looked up by ActiveNode so its NodeID can filter the query. The connection uses
    ''' a SQL login when Connect_Auth is true and Windows integrated security otherwise, attaching
    ''' Data\srdb2.mdf under the application directory as a user instance.
    ''' </summary>
    Public Sub LoadProcesses()

        lstProcess.Properties.Items.Clear()

        Dim cn As SqlConnection
        Dim cm As SqlCommand
        Dim dr As SqlDataReader
        Dim objNode As clsNode

        objNode = New clsNode

        objNode.GetRecordByName(ActiveNode)

        If My.Settings.Connect_Auth = True Then
            cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            cn.Open()
            cm = New SqlCommand("SELECT Process FROM ProcessKeys WHERE NodeID = " & objNode.NodeID, cn)
            ' With CloseConnection, closing the reader also closes the connection; Finally still
            ' closes cn for the path where an exception is thrown.
            dr = cm.ExecuteReader(CommandBehavior.CloseConnection)
            If dr.HasRows Then
                Do While dr.Read
                    lstProcess.Properties.Items.Add(dr.Item("Process"))
                Loop
            End If
            cm.Dispose()
            dr.Close()
        Catch ex As Exception
            SRError(ex.Message)
        Finally
            If dr IsNot Nothing Then dr.Close()
            If cm IsNot Nothing Then cm.Dispose()
            cn.Close()
        End Try

    End Sub

    Private Sub frmManageProcessKeys_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ClearForm()

    End Sub

    ''' <summary>
    ''' GetRecordByName fills State for the chosen name, and that value is used directly as the
    ''' radio index, so stored states must match rgState item positions.
    ''' </summary>
    Private Sub lstProcess_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstProcess.SelectedIndexChanged


        Dim objProcessKey As clsProcessKey

        objProcessKey = New clsProcessKey

        objProcessKey.GetRecordByName(lstProcess.Text)

        With Me
            .rgState.SelectedIndex = objProcessKey.State
        End With

    End Sub
    ''' <summary>
    ''' Returns an empty string when the form is complete, otherwise one bullet line per missing
    ''' field; an empty process name gives Chr(StyleBullet) &amp; " Process".
    ''' </summary>
    Public Function ValidateForm() As String

        ValidateForm = ""

        If lstProcess.Text = "" Then
            If ValidateForm = "" Then
                ValidateForm = ValidateForm & Chr(StyleBullet) & " Process"
            Else
                ValidateForm = ValidateForm & vbNewLine & Chr(StyleBullet) & " Process"
            End If
        End If

    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim strMsg As String


        With Me
            ' Single quotes are removed before validation, so a name typed as just "'" becomes
            ' empty and is rejected.
            .lstProcess.Text = Replace(.lstProcess.Text, "'", "")

        End With

        strMsg = ValidateForm()

        If strMsg <> "" Then

            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & strMsg)

        Else

            Dim objNode As clsNode
            Dim objProcessKey As clsProcessKey
            Dim x As String


            objNode = New clsNode

            objNode.GetRecordByName(ActiveNode)

            objProcessKey = New clsProcessKey
            With objProcessKey
                .NodeID = objNode.NodeID
                .Process = lstProcess.Text
                .State = rgState.SelectedIndex
            End With
            ' PutRecord answers "New", "Update" or "Cancel"; any other string is taken as error
            ' text and shown to the user.
            x = objProcessKey.PutRecord()

            Select Case x
                Case "New"
                    SRInfo("A new record was created")

                Case "Update"
                    SRInfo("An existing record was updated")

                Case "Cancel"
                    SRInfo("Record creation was cancelled")

                Case Else
                    SRInfo("The following error occurred: " & x)

            End Select

            ' Runs after every PutRecord outcome, error text included, so the list always reflects
            ' the table.
            ClearForm()

        End If

    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click

        Dim intChoice As Integer = 0

        ' MsgBox returns a MsgBoxResult, compared here as an integer against Yes.
        intChoice = MsgBox("Remove '" & lstProcess.Text & "'?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Confirm")

        If intChoice = MsgBoxResult.Yes Then


            Dim cn As SqlConnection
            Dim cm As SqlCommand
            Dim lngReturn As Long
            Dim objNode As clsNode

            objNode = New clsNode

            objNode.GetRecordByName(ActiveNode)

            If My.Settings.Connect_Auth = True Then
                cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                cn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If

            Try
                lngReturn = 0
                cn.Open()
                ' The process name goes in as a parameter, while NodeID comes from the node lookup
                ' above.
                cm = New SqlCommand("DELETE FROM ProcessKeys WHERE Process = @Process AND NodeID = " & objNode.NodeID, cn)
                cm.Parameters.AddWithValue("@Process", lstProcess.Text)
                lngReturn = cm.ExecuteNonQuery()
                cm.Dispose()
                cn.Close()

                SRInfo(lngReturn & " record(s) deleted")

                ' Runs whenever the delete does not throw, even when zero rows were removed; the
                ' alert title is built from the display name and the upper-cased process, e.g.
                ' "Process Alert on Server1 (NOTEPAD.EXE)".
                ClearAlert(objNode.NodeID, AlertType.ProcessAlert, "Process Alert on " & objNode.Node_DisplayName & " (" & lstProcess.Text.ToUpper & ")", "Cleared by removal of rule.")

            Catch ex As Exception
                SRError(ex.Message)
            Finally
                If cm IsNot Nothing Then cm.Dispose()
                cn.Close()
            End Try

            ClearForm()

        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        ClearForm()

    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        Dim objNode As clsNode

        objNode = New clsNode

        objNode.GetRecordByName(ActiveNode)

        ' Emptied first so results from an earlier browse are not kept.
        frmBrowseProcesses.lstProcesses.Items.Clear()

        Me.Cursor = Cursors.WaitCursor

        Try
            Dim objLocator As Object = CreateObject("WbemScripting.SWbemLocator")

            Dim objService As Object

            ' The host is compared case-insensitively; a local connection passes no credentials,
            ' since WMI does not accept alternate credentials on local connections.
            If StrComp(objNode.Node_Host, "localhost", CompareMethod.Text) = 0 Then
                objService = objLocator.ConnectServer(objNode.Node_Host, "root\cimv2")
            Else
                ' For remote hosts, the node's stored username and password are used with an NTLM
                ' authority built from its domain, and Missing.Value skips the locale argument.
                objService = objLocator.ConnectServer(objNode.Node_Host, "root\cimv2", objNode.Node_Username, objNode.Node_Password, Missing.Value, "ntlmdomain:" & objNode.Node_Domain)
            End If

            Dim objItems As Object = objService.ExecQuery("SELECT * FROM Win32_Process")
            For Each objItem As Object In objItems
                ' Names are added once per running instance, upper-cased, so a program running
                ' twice is listed twice.
                frmBrowseProcesses.lstProcesses.Items.Add(objItem.Name.ToString.ToUpper)
            Next

        Catch ex As Exception
            ' On failure the cursor is restored and the browse dialog is never shown.
            SRError(ex.Message)
            Me.Cursor = Cursors.Default
            Exit Sub
        End Try

        Me.Cursor = Cursors.Default

        ' Shown modally only after the list was filled without error.
        frmBrowseProcesses.ShowDialog()

    End Sub

End Class
