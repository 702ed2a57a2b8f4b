''' <summary>
''' Lets the user view and edit the chart settings held in My.Settings: the 3D choice, chart width
''' and height, and the marker options. When the form is shown, its controls are filled from those
''' settings. Accept writes the control values back and closes the form, while Close leaves the
''' settings untouched. The marker frequency and unit controls are enabled only while the
''' use-defaults box is unchecked, and that rule is applied both on load and on every change of the
''' box.
''' </summary>
Public Class frmChartingOptions
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmChartingOptions_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            With Me
                'load everything from settings
                .rgChart3D.SelectedIndex = My.Settings.Chart_3D
                .seChartWidth.Value = My.Settings.ChartWidth
                .seChartHeight.Value = My.Settings.ChartHeight
                .chkUseDefaults.Checked = My.Settings.ChartMarkerDefault
                .seMarkerFrequency.Value = My.Settings.ChartMarkerFrequency
                .lstMarkerUnits.Text = My.Settings.ChartMarkerUnit
            End With

            ' This repeats the enable rule because setting Checked above raises CheckedChanged
            ' only when the value actually changes.
            If chkUseDefaults.Checked = True Then
                'disable markers
                seMarkerFrequency.Enabled = False
                lstMarkerUnits.Enabled = False
            Else
                'enable markers
                seMarkerFrequency.Enabled = True
                lstMarkerUnits.Enabled = True
            End If
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        Try
            With Me
                'write all settings
                My.Settings.Chart_3D = .rgChart3D.SelectedIndex
                ' CInt rounds any fractional part, with halves going to the even number, so 2.5
                ' becomes 2.
                My.Settings.ChartWidth = CInt(.seChartWidth.Value)
                My.Settings.ChartHeight = CInt(.seChartHeight.Value)
                My.Settings.ChartMarkerDefault = .chkUseDefaults.Checked
                My.Settings.ChartMarkerFrequency = CInt(.seMarkerFrequency.Value)
                My.Settings.ChartMarkerUnit = .lstMarkerUnits.Text

                ' This is reached only if every assignment succeeds, so a failure reports the
                ' error and leaves the form open.
                .Close()
            End With
        Catch ex As Exception
            SRError(ex.Message)
        End Try

    End Sub

    Private Sub chkUseDefaults_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseDefaults.CheckedChanged
        If chkUseDefaults.Checked = True Then
            'disable markers
            seMarkerFrequency.Enabled = False
            lstMarkerUnits.Enabled = False
        Else
            'enable markers
            seMarkerFrequency.Enabled = True
            lstMarkerUnits.Enabled = True
        End If
    End Sub
End Class
