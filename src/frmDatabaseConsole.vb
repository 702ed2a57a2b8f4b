' Runs typed SQL against the srdb2 database file attached from the Data folder under the
' application directory, shows query results in a grid and exports that grid to files.
' cmdExecute_Click builds a connection from saved settings. It fills the grid when the text starts
' with SELECT; otherwise it reports how many rows were affected. Pressing Enter in the command box
' goes through the same handler. The four export handlers share dlgSave and reset its title,
' filter and file name each time. Errors are shown through SRError instead of propagating.
Imports System.Data.SqlClient

Public Class frmDatabaseConsole

    Private Sub cmdExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExecute.Click
        ' An empty command returns before the grid is cleared, so earlier results stay visible.
        If txtCommand.Text = "" Then
            SRError("You have not entered a command.")
            Exit Sub
        End If

        ' The data source and columns are cleared first, so a failing or non-SELECT command leaves
        ' an empty grid instead of the last result's columns.
        gcResults.DataSource = Nothing
        viewResults.Columns.Clear()

        Try
            Dim sqlConn As SqlConnection
            ' Connect_Auth chooses between a user ID and password or integrated security. Both
            ' strings attach srdb2.mdf as a user instance.
            If My.Settings.Connect_Auth = True Then
                sqlConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Else
                sqlConn = New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            End If
            ' Only the first six characters are compared, ignoring case, so text with a leading
            ' space or starting with WITH takes the ExecuteNonQuery branch. Mid returns shorter
            ' text whole, so "sel" becomes "SEL" and does not match.
            If Mid(txtCommand.Text, 1, 6).ToUpper() = "SELECT" Then
                Dim sqlDA As SqlDataAdapter = New SqlDataAdapter(txtCommand.Text, sqlConn)
                Dim dSet As DataSet = New DataSet
                ' Fill opens and closes the connection itself. Only the first result table is
                ' bound, and any further tables are ignored.
                sqlDA.Fill(dSet)
                gcResults.DataSource = dSet.Tables(0)
            Else
                Dim numRecsAffected As Long = 0
                Dim sqlComm As SqlCommand = New SqlCommand(txtCommand.Text, sqlConn)
                Try
                    sqlConn.Open()
                    ' ExecuteNonQuery returns -1 for statements such as CREATE, so the message
                    ' then reads "-1 record(s) affected".
                    numRecsAffected = sqlComm.ExecuteNonQuery
                Finally
                    sqlComm.Dispose()
                    sqlConn.Close()
                End Try
                SRInfo(numRecsAffected & " record(s) affected")
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Shown runs each time the form is displayed, so the grid and the command box start empty.
    ''' </summary>
    Private Sub frmDatabaseConsole_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        gcResults.DataSource = Nothing
        viewResults.Columns.Clear()
        txtCommand.Text = ""
        txtCommand.Focus()
    End Sub

    Private Sub txtCommand_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCommand.KeyDown
        ' Enter goes through PerformClick, so the empty-command check still applies.
        If e.KeyCode = Keys.Enter Then
            cmdExecute.PerformClick()
        End If
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub cmdExportPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportPDF.Click
        Try
            ' FileName is cleared so the previous export name is not offered again. Choosing
            ' Cancel writes nothing.
            With dlgSave
                .Title = "Export PDF"
                .AddExtension = True
                .Filter = "PDF files (*.pdf)|*.pdf"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel) Then Exit Sub
            ' Exports whatever the grid currently shows, which is empty if no SELECT has
            ' succeeded.
            gcResults.ExportToPdf(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportHTML.Click
        Try
            With dlgSave
                .Title = "Export HTML"
                .AddExtension = True
                .Filter = "HTM files (*.htm)|*.htm"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel) Then Exit Sub
            gcResults.ExportToHtml(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportTXT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportTXT.Click
        Try
            With dlgSave
                .Title = "Export TXT"
                .AddExtension = True
                .Filter = "TXT files (*.txt)|*.txt"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel) Then Exit Sub
            gcResults.ExportToText(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub cmdExportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportXLS.Click
        Try
            With dlgSave
                .Title = "Export XLS"
                .AddExtension = True
                .Filter = "XLS files (*.xls)|*.xls"
                .FileName = ""
            End With
            If (dlgSave.ShowDialog = Windows.Forms.DialogResult.Cancel) Then Exit Sub
            gcResults.ExportToXls(dlgSave.FileName)
        Catch ex As Exception
            SRError(ex.Message)
        End Try
    End Sub

    Private Sub gcResults_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles gcResults.MouseEnter
        ' Pointing at the grid gives it focus, so keyboard and wheel input reach it without a
        ' click.
        gcResults.Focus()
    End Sub

    Private Sub txtCommand_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCommand.MouseEnter
        txtCommand.Focus()
    End Sub

End Class
