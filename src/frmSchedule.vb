Public Class frmSchedule

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This runs on every close, through Close or after Accept, so the report schedule is rebuilt
    ''' even when nothing was saved.
    ''' </summary>
    Private Sub frmSchedule_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call BuildReportSchedule()
    End Sub

    Private Sub frmSchedule_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        rgFrequency.SelectedIndex = 0
        lstNamedDay.Enabled = False
        lstMonthDay.Enabled = False
        ' These defaults must match list items exactly because both lists disable typed text.
        lstNamedDay.Text = "Monday"
        lstMonthDay.Text = "1"
    End Sub

    Private Sub rgFrequency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rgFrequency.SelectedIndexChanged
        ' These indexes follow the order of the rgFrequency items (0 every day, 1 named day, 2
        ' month day), and cmdAccept_Click relies on the same order.
        Select Case rgFrequency.SelectedIndex
            Case 0
                lstMonthDay.Enabled = False
                lstNamedDay.Enabled = False
            Case 1
                lstMonthDay.Enabled = False
                lstNamedDay.Enabled = True
            Case 2
                lstMonthDay.Enabled = True
                lstNamedDay.Enabled = False
        End Select
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Dim DBReport As New clsReport

        'retrieve the identified report
        Call DBReport.GetRecordByName(My.Forms.frmMain.lstReportName.Text)

        Dim ReturnValue As String
        Dim DBSchedule As clsSchedule
        Dim NamedDay As String

        'if a valid report was retrieved
        If DBReport.ReportID <> 0 Then
            'set work variables
            DBSchedule = New clsSchedule
            'tie the schedule to the proper report
            DBSchedule.ReportID = DBReport.ReportID

            'set the run time
            DBSchedule.RunTime = Format(dtRunTime.Time, "HH:mm").ToString

            'if the run condition is set to every day
            If rgFrequency.SelectedIndex = 0 Then
                'set the schedule code to zero
                DBSchedule.ScheduleCode = 0
            End If

            'if the run condition is set to month day
            If rgFrequency.SelectedIndex = 2 Then
                'set the schedule code to the designated day number of the month
                DBSchedule.ScheduleCode = CInt(lstMonthDay.Text)
            End If

            'if the run condition is set to named day
            If rgFrequency.SelectedIndex = 1 Then
                'set the schedule code to the designated named day code
                NamedDay = lstNamedDay.Text
                ' Named days use codes 41 to 47 (Monday 41, Sunday 47) so they never overlap every
                ' day (0) or a month day (1 to 31), and ScheduleCode alone shows the frequency.
                ' The text must match a lstNamedDay item exactly, as any other text sets no code
                ' here.
                Select Case NamedDay
                    Case "Monday"
                        DBSchedule.ScheduleCode = 41
                    Case "Tuesday"
                        DBSchedule.ScheduleCode = 42
                    Case "Wednesday"
                        DBSchedule.ScheduleCode = 43
                    Case "Thursday"
                        DBSchedule.ScheduleCode = 44
                    Case "Friday"
                        DBSchedule.ScheduleCode = 45
                    Case "Saturday"
                        DBSchedule.ScheduleCode = 46
                    Case "Sunday"
                        DBSchedule.ScheduleCode = 47
                End Select

            End If

            'write the record and capture the return value
            ReturnValue = DBSchedule.PutRecord

            'determine what the return value indicates
            Select Case ReturnValue
                Case "New"
                    Call SRInfo("A new record was created")
                Case "Update"
                    Call SRInfo("An existing record was updated")
                Case "Cancel"
                    Call SRInfo("Record creation was cancelled")
                Case Else
                    Call SRInfo("The following error occurred: " & ReturnValue)
            End Select

            ' Closing here also rebuilds the schedule through FormClosing.
            Me.Close()
        End If
    End Sub

End Class
