' Handles the main form's chart print buttons, the data export and charting options menu items,
' and a periodic evaluation check. Each print handler stretches its own chart to the page and
' prints it, reporting any failure through SRError. A timer tick starts a background worker only
' when it is idle. When ProductCode fails validation, the worker refreshes DaysRunning and either
' shows the evaluation day in the title or marks the evaluation expired, shuts the Workers down
' and notifies the user.
Partial Public Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Printing"
    ''' <summary>
    ''' Every print handler below follows this pattern with its own chart. The size mode is set
    ''' before Print so the chart is printed stretched to the page, and any exception is replaced by
    ''' the same generic message, so its details are not shown.
    ''' </summary>
    Private Sub cmdCPUInstPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCPUInstPrint.Click
        Try
            chCPUInst.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chCPUInst.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdPagefilePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPagefilePrint.Click
        Try
            chPagefile.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chPagefile.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdCPUPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCPUPrint.Click
        Try
            chCPU.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chCPU.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdDiskTrendPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDiskTrendPrint.Click
        Try
            chDiskTrend.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chDiskTrend.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdMemoryPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMemoryPrint.Click
        Try
            chMemory.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chMemory.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdRoundtripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRoundtripPrint.Click
        Try
            chRoundTrip.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chRoundTrip.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdDisksPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDisksPrint.Click
        Try
            chDisks.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chDisks.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub

    Private Sub cmdAvailabilityPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAvailabilityPrint.Click
        Try
            chAvailability.OptionsPrint.SizeMode = DevExpress.XtraCharts.Printing.PrintSizeMode.Stretch
            chAvailability.Print()
        Catch ex As Exception
            SRError("An error occurred printing the document.")
        End Try
    End Sub
#End Region

    Private Sub cmdExportData_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdExportData.ItemClick
        ' The export dialog opens only when ActiveNode holds a value; otherwise the user gets an
        ' error and nothing else happens.
        If ActiveNode = "" Then
            SRError("There is no active node.")
            Exit Sub
        End If

        ' ShowDialog is modal, so this handler returns only after the export dialog closes.
        frmExport.ShowDialog()
    End Sub

    Private Sub cmdChartingOptions_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles cmdChartingOptions.ItemClick
        frmChartingOptions.ShowDialog()
    End Sub

    Private Sub tmDaysCounter_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmDaysCounter.Tick
        ' RunWorkerAsync throws if the worker is still running, so a tick that arrives during an
        ' earlier check is skipped, not queued.
        If bwDaysCounter.IsBusy <> True Then
            bwDaysCounter.RunWorkerAsync()
        End If
    End Sub

    Private Sub bwDaysCounter_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwDaysCounter.DoWork
        ' A valid product code skips the whole check, so a licensed copy never changes EvalExpired
        ' or the title here.
        If IsValidProductCode(ProductCode) = False Then
            ' This runs before DaysRunning is read, so the comparison below uses whatever value it
            ' leaves.
            SetDaysRunning()
            ' Values below 31 count as evaluation days. For example, DaysRunning 0 shows
            ' "Evaluation Day 1" and 30 shows "Evaluation Day 31", while 31 or more takes the
            ' expired branch.
            If DaysRunning < 31 Then
                EvalExpired = False
                ' In VB, + binds tighter than &, so DaysRunning + 1 is added numerically before it
                ' is joined to the text.
                Me.Text = "Dordalin Rex v2 - Evaluation Day " & DaysRunning + 1
            Else
                'Expired version of the product. Notify the user.
                EvalExpired = True
                ' Each later tick takes this branch again, so the shutdown and notifications
                ' repeat for as long as the timer keeps firing.
                Me.Text = "Dordalin Rex v2 - Expired"
                ' The Workers are stopped before any notification is attempted, so a failure while
                ' sending the e-mail cannot leave them running.
                WorkerShutdown()
                ' The administrator is e-mailed only when that setting is enabled; the on-screen
                ' notice below is shown whether or not it is.
                If My.Settings.AdminEmail_Enabled = True Then
                    SendImmediateEmail(My.Settings.AdminEmail_Address, "Dordalin Rex Administration", "Your evaluation has expired. The Workers will no longer function." & vbNewLine & "Please purchase a Dordalin Rex license to continue using the product.", "")
                End If
                SRInfo("Your evaluation has expired. The Workers will no longer function." & vbNewLine & "Please purchase a Dordalin Rex license to continue.")
            End If
        End If
    End Sub

End Class
