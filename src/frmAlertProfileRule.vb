' A dialog for entering one alert profile rule. When shown, it fills the contact list with names
' from the Contacts table of a local database file. On accept it checks that six fields have text,
' then rebuilds the rule grid on frmAlertProfiles. To do that it copies every row already in that
' grid into clsAlertProfileRule objects, adds the new rule last and sets the list as
' gcRules.DataSource.
Imports System.Data.SqlClient

Public Class frmAlertProfileRule
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmAlertProfileRule_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        LoadContacts()
    End Sub

    ''' <summary>
    ''' Returns an empty string when all six fields have text. Otherwise it returns one bulleted
    ''' line per blank field, in field order, joined by newlines with no leading newline. For
    ''' example, a blank Start Time and a blank Contact give two lines, Start Time then Contact.
    ''' </summary>
    Public Function ValidateForm() As String
        Dim myReturn As String = ""
        If lstStartTime.Text = "" Then
            ' The emptiness test decides whether a newline separator is needed, so only the first
            ' entry goes without one.
            If myReturn = "" Then
                myReturn &= Chr(StyleBullet) & " Start Time"
            Else
                myReturn &= vbNewLine & Chr(StyleBullet) & " Start Time"
            End If
        End If

        If lstEndTime.Text = "" Then
            If myReturn = "" Then
                myReturn &= Chr(StyleBullet) & " End Time"
            Else
                myReturn &= vbNewLine & Chr(StyleBullet) & " End Time"
            End If
        End If

        If lstContact.Text = "" Then
            If myReturn = "" Then
                myReturn &= Chr(StyleBullet) & " Contact"
            Else
                myReturn &= vbNewLine & Chr(StyleBullet) & " Contact"
            End If
        End If

        If lstAlertDays.Text = "" Then
            If myReturn = "" Then
                myReturn &= Chr(StyleBullet) & " Alert Days"
            Else
                myReturn &= vbNewLine & Chr(StyleBullet) & " Alert Days"
            End If
        End If

        If lstAlertTypes.Text = "" Then
            If myReturn = "" Then
                myReturn &= Chr(StyleBullet) & " Alert Types"
            Else
                myReturn &= vbNewLine & Chr(StyleBullet) & " Alert Types"
            End If
        End If

        If lstMailServer.Text = "" Then
            If myReturn = "" Then
                myReturn &= Chr(StyleBullet) & " Mail Server"
            Else
                myReturn &= vbNewLine & Chr(StyleBullet) & " Mail Server"
            End If
        End If

        Return myReturn
    End Function

    Public Sub LoadContacts()
        ' Clearing first keeps repeated Shown events from adding the same names twice.
        lstContact.Properties.Items.Clear()

        Dim Connection As SqlConnection
        ' Connect_Auth picks a SQL login with the stored username and password; otherwise Windows
        ' integrated security is used. Both attach srdb2.mdf from the application's Data folder as
        ' a user instance.
        If My.Settings.Connect_Auth = True Then
            Connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
        Else
            Connection = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
        End If

        Try
            Connection.Open()
            Dim Command As New SqlCommand("SELECT Name FROM Contacts", Connection)
            ' CloseConnection closes the connection when the reader closes. The Finally block also
            ' closes it, so it ends closed on both the success and the error path.
            Dim Reader As SqlDataReader = Command.ExecuteReader(CommandBehavior.CloseConnection)
            If Reader.HasRows Then
                Do While Reader.Read()
                    lstContact.Properties.Items.Add(Reader("Name"))
                Loop
            End If
            Command.Dispose()
            Reader.Close()
        Catch MyError As Exception
            ' On failure the list keeps whatever names were added before the error.
            SRError(MyError.Message)
        Finally
            Connection.Close()
        End Try
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Dim MyValidation As String = ValidateForm()
        ' A non-empty message means at least one field is blank. The form stays open so the user
        ' can fill it in.
        If MyValidation <> "" Then
            SRError("The following fields are incomplete or incorrect:" & vbNewLine & vbNewLine & MyValidation)
            Exit Sub
        End If

        Try
            Dim mySource As New ArrayList

            ' The grid's data source is replaced as a whole, so the existing rows are read back by
            ' column name to keep earlier rules. SendEmail and ExecuteCommand go through CInt, so
            ' they must hold numeric values.
            If frmAlertProfiles.GridView1.RowCount > 0 Then
                For xx As Integer = 0 To frmAlertProfiles.GridView1.RowCount - 1
                    mySource.Add(New clsAlertProfileRule(frmAlertProfiles.GridView1.GetRowCellValue(xx, "StartTime").ToString, frmAlertProfiles.GridView1.GetRowCellValue(xx, "EndTime").ToString, frmAlertProfiles.GridView1.GetRowCellValue(xx, "Contact").ToString, frmAlertProfiles.GridView1.GetRowCellValue(xx, "AlertTypes").ToString, frmAlertProfiles.GridView1.GetRowCellValue(xx, "AlertDays").ToString, CInt(frmAlertProfiles.GridView1.GetRowCellValue(xx, "SendEmail")), CInt(frmAlertProfiles.GridView1.GetRowCellValue(xx, "ExecuteCommand")), CStr(frmAlertProfiles.GridView1.GetRowCellValue(xx, "MailServer"))))
                Next
            End If
            ' Arguments follow the same constructor order as the copied rows, with AlertTypes
            ' before AlertDays. The checkbox states pass through ToBin in the SendEmail and
            ' ExecuteCommand positions.
            mySource.Add(New clsAlertProfileRule(lstStartTime.Text, lstEndTime.Text, lstContact.Text, lstAlertTypes.Text, lstAlertDays.Text, ToBin(chkSendEmail.Checked), ToBin(chkExecuteCommand.Checked), lstMailServer.Text))
            frmAlertProfiles.gcRules.DataSource = mySource
        Catch MyError As Exception
            SRError(MyError.Message)
        End Try
        ' This runs even after an exception. Because the DataSource assignment is the last step in
        ' the Try, a failure leaves the grid unchanged and the entered rule is discarded.
        Me.Close()
    End Sub
End Class
