' Collects a list of node addresses, a group and optional credential override, then discovers each
' node in turn. Addresses can be typed, imported from a file with one entry per line, or generated
' as a run of 254 host addresses. Accept cleans the fields, checks them with ValidateForm, splits
' the comma list and passes each entry with the domain, username and password to a new clsNode.
' The Abort button sets abortAddNodes, which the loop checks before each node. Picking a group
' loads its stored credentials and ID, and the override checkbox decides whether those credential
' fields can be edited.
Imports System.IO
Imports System.Data.SqlClient
Public Class frmAddNodes

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub chkOverride_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOverride.CheckedChanged
        EnableDisableForm()
    End Sub

    ''' <summary>
    ''' Keeps the four credential controls in step with chkOverride, so they are editable only while
    ''' the override is ticked.
    ''' </summary>
    Public Sub EnableDisableForm()
        If chkOverride.Checked = True Then
            With Me
                .txtDomain.Enabled = True
                .txtUsername.Enabled = True
                .txtPassword.Enabled = True
                .chkShowPassword.Enabled = True
            End With
        Else
            With Me
                .txtDomain.Enabled = False
                .txtUsername.Enabled = False
                .txtPassword.Enabled = False
                .chkShowPassword.Enabled = False
            End With
        End If
    End Sub

    ''' <summary>
    ''' Runs on every close, whichever button or window action closed the form, so the report node
    ''' list is reloaded each time.
    ''' </summary>
    Private Sub frmAddNodes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Call LoadReportNodes()

    End Sub

    Private Sub frmAddNodes_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' When Rediscovering is set, the values already on the form are kept so they can be used
        ' for discovery below; otherwise the form is reset.
        If Not Rediscovering Then ClearForm()

        ' Called directly because ClearForm's change to chkOverride raises CheckedChanged only if
        ' the box was ticked, so the enabled state could otherwise be left stale.
        EnableDisableForm()

        ' Prepare form
        cmdAbort.Enabled = False

        ' Go to details tab
        tabCtrlMain.SelectedTabPage = tabDetails

        ' Clear discovery results list
        lstResults.Items.Clear()

        ' If Rediscovering then discover nodes
        If Rediscovering Then cmdAccept.PerformClick()

    End Sub

    ''' <summary>
    ''' Reads the chosen file line by line and replaces txtNodes with the entries joined by commas;
    ''' any error, such as the file being in use, is reported through SRError.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        Try

            ' Initialize variables
            Dim fs As FileStream
            Dim strData As String
            Dim strList As String
            Dim sr As StreamReader

            ' Set file name
            dlgOpenFile.FileName = ""

            ' Open file
            If dlgOpenFile.ShowDialog() = DialogResult.OK Then
                If Not dlgOpenFile.FileName = "" Then

                    ' Open file stream
                    fs = New FileStream(dlgOpenFile.FileName, FileMode.Open)

                    ' Open reader
                    sr = New StreamReader(fs)

                    ' Initialize variables
                    strData = ""
                    ' Each non-empty line is appended followed by a comma. In VB an empty string
                    ' equals Nothing, so blank lines are skipped, and the loop ends when ReadLine
                    ' returns Nothing at end of file.
                    strList = ""

                    ' Read lines
                    Do
                        ' Read line
                        strData = sr.ReadLine

                        ' Test if nothing has been read
                        If Not strData = Nothing Then
                            ' A line holding a list and a line holding one node both add to the list
                            strList = strList & strData & ","
                        End If
                    Loop Until strData Is Nothing

                    If Not strList = "" Then
                        ' Drops the trailing comma; for lines "a" and "b" strList is "a,b," (4
                        ' chars) and Mid keeps the first 3, giving "a,b".
                        txtNodes.Text = Mid(strList, 1, Len(strList) - 1) ' Harvest list and add to txtNodes textbox
                    End If

                    ' Close reader
                    sr.Close()

                    ' Close file stream
                    fs.Close()

                End If
            End If

        Catch ex As Exception

            SRError(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Runs discovery synchronously on the form's thread, one node after another, and also runs
    ''' automatically from the Shown handler when rediscovering.
    ''' </summary>
    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click

        ' Initialize variables
        Dim NodeArray As Array
        Dim intCounter As Long
        Dim strErrorMessage As String
        Dim nodObject As clsNode

        ' Clean fields
        With Me
            ' Single quotes are removed from every field but the password before validation and
            ' discovery, so an address containing one is used without it.
            .txtDomain.Text = Replace(.txtDomain.Text, "'", "")
            .txtUsername.Text = Replace(.txtUsername.Text, "'", "")
            .txtNodes.Text = Replace(.txtNodes.Text, "'", "")
        End With

        ' Validate form
        strErrorMessage = ValidateForm()

        ' ValidateForm returns an empty string only when every check passes; otherwise the text
        ' lists each failing field.
        If Not strErrorMessage = "" Then

            ' Report invalid form
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & strErrorMessage)

        Else

            ' Clear list
            lstResults.Items.Clear()

            ' Remove new lines from discovery list
            txtNodes.Text = Replace(txtNodes.Text, vbNewLine, "")

            ' Remove carriage returns from discovery list
            txtNodes.Text = Replace(txtNodes.Text, Chr(13), "")

            ' Convert node list into an array using the comma as an identifier
            NodeArray = Split(txtNodes.Text, ",")

            ' Go to results tab
            tabCtrlMain.SelectedTabPage = tabResults

            ' Enable the abort button
            cmdAbort.Enabled = True

            ' Suppress the abort flag
            abortAddNodes = False

            ' Disable close buttons
            cmdClose.Enabled = False
            ' Both close buttons stay disabled while the loop runs, so the form cannot be closed
            ' in the middle of discovery; they are enabled again after an abort or when the loop
            ' ends.
            cmdClose2.Enabled = False

            ' Display discovery message
            lstResults.Items.Add("Discovering " & UBound(NodeArray, 1) + 1 & " Node(s)", 0)
            ' Split returns an array with one more element than its upper bound, so "a,b,c" has
            ' UBound 2 and the message reads "Discovering 3 Node(s)".
            Call ScrollDisc()

            ' Loop through node list, discovering nodes
            intCounter = 0
            ' abortAddNodes is checked only at the start of each pass, so a node already being
            ' discovered is finished before the abort takes effect.
            For intCounter = 0 To UBound(NodeArray, 1)

                ' Abort if user clicked abort
                If abortAddNodes Then
                    lstResults.Items.Add("Aborted", 0)
                    Call ScrollDisc()
                    cmdClose.Enabled = True
                    cmdClose2.Enabled = True
                    ' After Exit For, the completion message and navbar rebuild below still run,
                    ' the same as after a full pass.
                    Exit For
                End If

                ' Discover node
                nodObject = New clsNode
                ' The credential fields are passed whether or not the override is ticked; with it
                ' unticked they hold the values loaded from the selected group.
                nodObject.DiscoverNode_frmAddNodes(NodeArray(intCounter), txtDomain.Text, txtUsername.Text, txtPassword.Text)

            Next

            ' Send discovery completed message
            SRInfo("Node discovery completed")

            ' Enable close button
            cmdClose.Enabled = True
            cmdClose2.Enabled = True

            ' Rebuild the navbar
            Call BuildNavBar()

        End If

    End Sub

    ''' <summary>
    ''' Builds one bullet line for each failed check, joining lines with vbNewLine and using the
    ''' character from StyleBullet. For example, an empty group and empty node list give two lines,
    ''' Group then Nodes.
    ''' </summary>
    Public Function ValidateForm() As String

        ' Initialize variables
        Dim strMessage As String

        ' Validate required fields
        strMessage = ""

        If lstGroup.Text = "" Then
            If strMessage = "" Then
                strMessage = strMessage & Chr(StyleBullet) & " Group"
            Else
                strMessage = strMessage & vbNewLine & Chr(StyleBullet) & " Group"
            End If
        End If

        ' Domain and username are required only when the override is ticked; the password is never
        ' checked.
        If chkOverride.Checked = True Then
            If txtDomain.Text = "" Then
                If strMessage = "" Then
                    strMessage = strMessage & Chr(StyleBullet) & " Domain"
                Else
                    strMessage = strMessage & vbNewLine & Chr(StyleBullet) & " Domain"
                End If
            End If
            If txtUsername.Text = "" Then
                If strMessage = "" Then
                    strMessage = strMessage & Chr(StyleBullet) & " Username"
                Else
                    strMessage = strMessage & vbNewLine & Chr(StyleBullet) & " Username"
                End If
            End If
        End If

        If txtNodes.Text = "" Then
            If strMessage = "" Then
                strMessage = strMessage & Chr(StyleBullet) & " Nodes"
            Else
                strMessage = strMessage & vbNewLine & Chr(StyleBullet) & " Nodes"
            End If
        End If

        ' Fails only when all three discard options are ticked; ticking one or two is accepted.
        If chkDiscardPingableDevices.Checked = True And chkDiscardWorkstations.Checked = True And chkDiscardServers.Checked = True Then
            If strMessage = "" Then
                strMessage = strMessage & Chr(StyleBullet) & " Cannot discard ALL node types"
            Else
                strMessage = strMessage & vbNewLine & Chr(StyleBullet) & " Cannot discard ALL node types"
            End If
        End If

        ' Return function
        Return strMessage

    End Function

    ''' <summary>
    ''' An empty PasswordChar shows the password as plain text and "*" masks it; any exception from
    ''' setting the property is ignored.
    ''' </summary>
    Private Sub chkShowPassword_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkShowPassword.CheckedChanged
        Try
            If chkShowPassword.Checked Then
                txtPassword.Properties.PasswordChar = ""
            Else
                txtPassword.Properties.PasswordChar = "*"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the group list from the database before resetting every input, then puts focus on
    ''' the group selector.
    ''' </summary>
    Public Sub ClearForm()

        ' Populate groups list
        LoadGroups()

        With Me
            .chkOverride.Checked = False
            .txtDomain.Text = ""
            .txtUsername.Text = ""
            .txtPassword.Text = ""
            .chkShowPassword.Checked = False
            .lstGroup.Text = ""
            .txtNodes.Text = ""
            .chkDiscardPingableDevices.Checked = False
            .chkDiscardWorkstations.Checked = False
            .chkDiscardServers.Checked = False
            .lstGroup.Focus()
        End With

    End Sub

    ''' <summary>
    ''' Fills the group dropdown with every Name from the Groups table, choosing SQL or Windows
    ''' authentication from My.Settings.Connect_Auth. CloseConnection makes closing the reader also
    ''' close the connection; errors go to SRError, leaving the list empty.
    ''' </summary>
    Public Sub LoadGroups()

        ' Initialize variables
        Dim Command As SqlCommand
        Dim Connection As SqlConnection
        Dim myReader As SqlDataReader

        ' Clear group list
        lstGroup.Properties.Items.Clear()

        ' Initialize database connection
        If My.Settings.Connect_Auth = True Then

            ' Use SQL authentication
            Connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else

            ' Use Windows authentication
            Connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        ' Attempt database connection
        Try
            Connection.Open()

            ' Put records into the group list
            Command = New SqlCommand("SELECT Name FROM Groups", Connection)
            myReader = Command.ExecuteReader(CommandBehavior.CloseConnection)
            If myReader.HasRows Then
                Do While myReader.Read
                    lstGroup.Properties.Items.Add(myReader("Name"))
                Loop
            End If
            Command.Dispose()
            myReader.Close()

        Catch ex As Exception

            ' Handle errors
            SRError(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected group's domain, username and password into the credential fields and
    ''' records its GroupID in fidAddNodesGroupID, which replaces any values typed there before.
    ''' </summary>
    Private Sub lstGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstGroup.SelectedIndexChanged
        Dim Group As New clsGroup
        Group.GetRecordByName(lstGroup.Text)
        With Me
            .txtDomain.Text = Group.Domain
            .txtUsername.Text = Group.Username
            .txtPassword.Text = Group.Password
            fidAddNodesGroupID = Group.GroupID
        End With
    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        ' Clear form
        ClearForm()

    End Sub

    ''' <summary>
    ''' Only sets the flag; the discovery loop in cmdAccept_Click is what stops.
    ''' </summary>
    Private Sub cmdAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbort.Click

        ' Set the abortAddNodes flag to true
        abortAddNodes = True

    End Sub

    Private Sub cmdGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGenerate.Click

        ' Initialize variables
        Dim strIP As String
        Dim strTemp As String
        Dim intCounter As Integer

        ' Initialize values
        strIP = ""

        ' Get network address
        strIP = InputBox("Enter the network address (e.g. 192.168.1.):", "Generate IP Addresses")

        ' A cancelled or empty InputBox returns "", so nothing is generated.
        If Not strIP = "" Then

            ' Initialize values
            strTemp = ""
            intCounter = 0

            ' Generate IP addresses

            For intCounter = 1 To 254
                ' The first address is written without a leading comma, and every later one is
                ' preceded by a comma.
                If strTemp = "" Then
                    strTemp = strIP & intCounter.ToString
                Else
                    strTemp = strTemp & "," & strIP & intCounter.ToString
                End If
            Next

            ' Add addresses to nodes list

            If txtNodes.Text = "" Then
                txtNodes.Text = strTemp
            Else
                ' Existing entries are kept and the generated range is added after a comma, so
                ' several ranges can be built up in turn.
                txtNodes.Text &= "," & strTemp
            End If

        End If

    End Sub

    Private Sub cmdClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose2.Click
        Me.Close()
    End Sub

    Private Sub cmdClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearList.Click

        txtNodes.Text = ""

    End Sub

    Private Sub lstResults_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstResults.MouseEnter
        ' Gives the results list focus as soon as the pointer enters it, so it can be scrolled
        ' with the mouse wheel without clicking it first.
        lstResults.Focus()
    End Sub
End Class
