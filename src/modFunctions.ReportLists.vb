' Fills the report screen's drop-down lists on frmMain from the srdb2 database and then resets
' that screen. Each loader clears its list, opens its own connection to the srdb2.mdf file under
' the application's Data folder, reads one name column and adds each row in the order read. The
' Connect_Auth setting picks between a SQL login built from the saved username and password and
' Windows integrated security; both branches run the same query. ClearReportForm runs the loaders
' first and only then resets the other inputs, so the lists are refilled before any default text
' is applied.
Imports System.Data.SqlTypes
Imports System.Data.sqlclient

Partial Module modFunctions
#Region "Reports User Interface"
    ''' <summary>
    ''' Adds no placeholder entry and sets no default text. The query has no ORDER BY, so names
    ''' appear in whatever order the server returns them. ClearReportForm blanks the name text after
    ''' this runs.
    ''' </summary>
    Public Sub LoadReports()
        frmMain.lstReportName.Properties.Items.Clear()
        If My.Settings.Connect_Auth Then
            ' The connection string is built by concatenation: server "." and instance
            ' "SQLEXPRESS" give "Data Source=.\SQLEXPRESS", and AttachDbFilename becomes the
            ' program directory plus "\Data\srdb2.mdf".
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                Dim cmd2 As New SqlCommand("SELECT Name FROM Reports", conn2)
                ' With CloseConnection, closing dr2 also closes conn2. The later Close in Finally
                ' then acts on an already closed connection, which SqlConnection accepts. That
                ' Close still matters when an exception skips dr2.Close.
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                ' On an empty table the list stays empty. The loop alone would give the same
                ' result.
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportName.Properties.Items.Add(dr2.Item("Name"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
            Catch ex As Exception
                ' Failures in Open, ExecuteReader or Read all land here. Items added before the
                ' failure stay in the list, so an error partway through reading leaves a partial
                ' list.
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        Else
            ' This branch is the same as the one above except that it connects as the Windows
            ' account running the program instead of a named login.
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                Dim cmd2 As New SqlCommand("SELECT Name FROM Reports", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportName.Properties.Items.Add(dr2.Item("Name"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        End If
    End Sub
    Public Sub LoadReportGroups()
        frmMain.lstReportGroup.Properties.Items.Clear()
        ' "<None>" is added before any database rows, so it is always the first entry. It survives
        ' an empty Groups table or a failed query.
        frmMain.lstReportGroup.Properties.Items.Add("<None>")
        If My.Settings.Connect_Auth Then
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                ' ORDER BY Name sorts the groups alphabetically after the fixed "<None>" entry.
                Dim cmd2 As New SqlCommand("SELECT Name FROM Groups ORDER BY Name", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportGroup.Properties.Items.Add(dr2.Item("Name"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
                ' The default selection is only applied after every row has been read without
                ' error. If an exception occurs, the box keeps whatever text it had before.
                frmMain.lstReportGroup.Text = "<None>"
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        Else
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                Dim cmd2 As New SqlCommand("SELECT Name FROM Groups ORDER BY Name", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportGroup.Properties.Items.Add(dr2.Item("Name"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
                frmMain.lstReportGroup.Text = "<None>"
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Works like LoadReportGroups, but reads node display names into the node list.
    ''' </summary>
    Public Sub LoadReportNodes()
        frmMain.lstReportNode.Properties.Items.Clear()
        frmMain.lstReportNode.Properties.Items.Add("<None>")
        If My.Settings.Connect_Auth Then
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                ' Sorting by Node_Class first groups nodes by class before name. A class 0 node
                ' named "Zeta" therefore lists above a class 1 node named "Alpha".
                Dim cmd2 As New SqlCommand("SELECT Node_DisplayName FROM Nodes ORDER BY Node_Class,Node_DisplayName", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportNode.Properties.Items.Add(dr2.Item("Node_DisplayName"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
                ' Resets the node choice to the placeholder only after a successful read, matching
                ' the group list.
                frmMain.lstReportNode.Text = "<None>"
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        Else
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                Dim cmd2 As New SqlCommand("SELECT Node_DisplayName FROM Nodes ORDER BY Node_Class,Node_DisplayName", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportNode.Properties.Items.Add(dr2.Item("Node_DisplayName"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
                frmMain.lstReportNode.Text = "<None>"
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Unlike groups and nodes, there is no "&lt;None&gt;" entry, so an empty Brandings table
    ''' leaves the list empty.
    ''' </summary>
    Public Sub LoadReportBrandings()
        frmMain.lstReportBranding.Properties.Items.Clear()
        If My.Settings.Connect_Auth Then
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;User ID=" & My.Settings.Connect_Username & ";Password=" & My.Settings.Connect_Password & ";User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                Dim cmd2 As New SqlCommand("SELECT Name FROM Brandings ORDER BY Name ASC", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportBranding.Properties.Items.Add(dr2.Item("Name"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
                ' The text "Default" is assigned whether or not a branding with that name was
                ' read. The box shows it either way.
                frmMain.lstReportBranding.Text = "Default"
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        Else
            Dim conn2 As New SqlConnection("Data Source=" & My.Settings.Connect_Server & "\" & My.Settings.Connect_Instance & ";AttachDbFilename=" & My.Application.Info.DirectoryPath & "\Data\srdb2.mdf;Integrated Security=True;User Instance=True;Initial Catalog=srdb2;")
            Try
                conn2.Open()
                ' ORDER BY Name ASC lists the brandings alphabetically.
                Dim cmd2 As New SqlCommand("SELECT Name FROM Brandings ORDER BY Name ASC", conn2)
                Dim dr2 As SqlDataReader = cmd2.ExecuteReader(CommandBehavior.CloseConnection)
                If dr2.HasRows Then
                    While dr2.Read
                        frmMain.lstReportBranding.Properties.Items.Add(dr2.Item("Name"))
                    End While
                End If
                cmd2.Dispose()
                dr2.Close()
                frmMain.lstReportBranding.Text = "Default"
            Catch ex As Exception
                SRError(ex.Message)
            Finally
                conn2.Close()
            End Try
        End If
    End Sub
    Public Sub ClearReportForm()
        With frmMain
            ' The lists are reloaded before the field resets below. Each reload clears its own
            ' list and, on success, sets its own default text, so none of them depends on the
            ' state left by an earlier report.
            LoadReportContacts()
            LoadReportGroups()
            LoadReportNodes()
            LoadReportBrandings()
            LoadReports()
            ' LoadReports sets no text of its own, so the report name is blanked here after its
            ' list is refilled.
            .lstReportName.Text = ""
            ' Both radio groups return to their first option.
            .rgReportType.SelectedIndex = 0
            .rgReportPeriod.SelectedIndex = 0
            ' The four start and end date and time pickers are disabled together when the period
            ' selection is reset.
            .dtReportStartDate.Enabled = False
            .dtReportStartTime.Enabled = False
            .dtReportEndDate.Enabled = False
            .dtReportEndTime.Enabled = False
            ' Save-to and e-mail are both unchecked and their text fields emptied, so no earlier
            ' path, subject or comment carries into the next report.
            .chkReportSaveAs.Checked = False
            .txtReportSaveTo.Text = ""
            .chkReportEmail.Checked = False
            .txtReportSubject.Text = ""
            .txtReportComment.Text = ""
            ' Focus is set last so that it lands on the report name after all the reloading and
            ' resetting is done.
            .lstReportName.Focus()
        End With
    End Sub
#End Region
End Module
