<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitoringOptions
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitoringOptions))
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.rgVoice = New DevExpress.XtraEditors.RadioGroup
        Me.chkAudibleAlerts = New DevExpress.XtraEditors.CheckEdit
        Me.chkClearAlertsOnShutdown = New DevExpress.XtraEditors.CheckEdit
        Me.txtClearPurgeInterval = New DevExpress.XtraEditors.SpinEdit
        Me.chkClearPurgeEnabled = New DevExpress.XtraEditors.CheckEdit
        Me.txtPurgeInterval = New DevExpress.XtraEditors.SpinEdit
        Me.chkPurgeEnabled = New DevExpress.XtraEditors.CheckEdit
        Me.txtEventLogMirroring = New DevExpress.XtraEditors.SpinEdit
        Me.chkEventLogSecurity = New DevExpress.XtraEditors.CheckEdit
        Me.chkEventLogSystem = New DevExpress.XtraEditors.CheckEdit
        Me.chkEventLogApplication = New DevExpress.XtraEditors.CheckEdit
        Me.chkWorkstationsDefault = New DevExpress.XtraEditors.CheckEdit
        Me.chkDependency = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.rgVoice.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAudibleAlerts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClearAlertsOnShutdown.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtClearPurgeInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkClearPurgeEnabled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPurgeInterval.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPurgeEnabled.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEventLogMirroring.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEventLogSecurity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEventLogSystem.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEventLogApplication.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkWorkstationsDefault.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDependency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.cmdCancel)
        Me.lcMain.Controls.Add(Me.cmdAccept)
        Me.lcMain.Controls.Add(Me.rgVoice)
        Me.lcMain.Controls.Add(Me.chkAudibleAlerts)
        Me.lcMain.Controls.Add(Me.chkClearAlertsOnShutdown)
        Me.lcMain.Controls.Add(Me.txtClearPurgeInterval)
        Me.lcMain.Controls.Add(Me.chkClearPurgeEnabled)
        Me.lcMain.Controls.Add(Me.txtPurgeInterval)
        Me.lcMain.Controls.Add(Me.chkPurgeEnabled)
        Me.lcMain.Controls.Add(Me.txtEventLogMirroring)
        Me.lcMain.Controls.Add(Me.chkEventLogSecurity)
        Me.lcMain.Controls.Add(Me.chkEventLogSystem)
        Me.lcMain.Controls.Add(Me.chkEventLogApplication)
        Me.lcMain.Controls.Add(Me.chkWorkstationsDefault)
        Me.lcMain.Controls.Add(Me.chkDependency)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(344, 436)
        Me.lcMain.TabIndex = 0
        Me.lcMain.Text = "LayoutControl1"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(253, 401)
        Me.cmdCancel.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.StyleController = Me.lcMain
        Me.cmdCancel.TabIndex = 18
        Me.cmdCancel.Text = "Close"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(157, 401)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.lcMain
        Me.cmdAccept.TabIndex = 17
        Me.cmdAccept.Text = "Accept"
        '
        'rgVoice
        '
        Me.rgVoice.Location = New System.Drawing.Point(132, 361)
        Me.rgVoice.Name = "rgVoice"
        Me.rgVoice.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Female"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Male")})
        Me.rgVoice.Size = New System.Drawing.Size(203, 30)
        Me.rgVoice.StyleController = Me.lcMain
        Me.rgVoice.TabIndex = 16
        '
        'chkAudibleAlerts
        '
        Me.chkAudibleAlerts.Location = New System.Drawing.Point(7, 332)
        Me.chkAudibleAlerts.Name = "chkAudibleAlerts"
        Me.chkAudibleAlerts.Properties.Caption = "Sound an audible alert for new alerts"
        Me.chkAudibleAlerts.Size = New System.Drawing.Size(328, 18)
        Me.chkAudibleAlerts.StyleController = Me.lcMain
        Me.chkAudibleAlerts.TabIndex = 15
        '
        'chkClearAlertsOnShutdown
        '
        Me.chkClearAlertsOnShutdown.Location = New System.Drawing.Point(7, 303)
        Me.chkClearAlertsOnShutdown.Name = "chkClearAlertsOnShutdown"
        Me.chkClearAlertsOnShutdown.Properties.Caption = "Clear all alerts on shutdown"
        Me.chkClearAlertsOnShutdown.Size = New System.Drawing.Size(328, 18)
        Me.chkClearAlertsOnShutdown.StyleController = Me.lcMain
        Me.chkClearAlertsOnShutdown.TabIndex = 14
        '
        'txtClearPurgeInterval
        '
        Me.txtClearPurgeInterval.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtClearPurgeInterval.Location = New System.Drawing.Point(132, 272)
        Me.txtClearPurgeInterval.Name = "txtClearPurgeInterval"
        Me.txtClearPurgeInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtClearPurgeInterval.Properties.IsFloatValue = False
        Me.txtClearPurgeInterval.Properties.Mask.EditMask = "N00"
        Me.txtClearPurgeInterval.Properties.MaxValue = New Decimal(New Integer() {120, 0, 0, 0})
        Me.txtClearPurgeInterval.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtClearPurgeInterval.Size = New System.Drawing.Size(203, 20)
        Me.txtClearPurgeInterval.StyleController = Me.lcMain
        Me.txtClearPurgeInterval.TabIndex = 13
        '
        'chkClearPurgeEnabled
        '
        Me.chkClearPurgeEnabled.Location = New System.Drawing.Point(7, 243)
        Me.chkClearPurgeEnabled.Name = "chkClearPurgeEnabled"
        Me.chkClearPurgeEnabled.Properties.Caption = "Purge cleared alerts"
        Me.chkClearPurgeEnabled.Size = New System.Drawing.Size(328, 18)
        Me.chkClearPurgeEnabled.StyleController = Me.lcMain
        Me.chkClearPurgeEnabled.TabIndex = 12
        '
        'txtPurgeInterval
        '
        Me.txtPurgeInterval.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPurgeInterval.Location = New System.Drawing.Point(132, 212)
        Me.txtPurgeInterval.Name = "txtPurgeInterval"
        Me.txtPurgeInterval.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPurgeInterval.Properties.IsFloatValue = False
        Me.txtPurgeInterval.Properties.Mask.EditMask = "N00"
        Me.txtPurgeInterval.Properties.MaxValue = New Decimal(New Integer() {120, 0, 0, 0})
        Me.txtPurgeInterval.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtPurgeInterval.Size = New System.Drawing.Size(203, 20)
        Me.txtPurgeInterval.StyleController = Me.lcMain
        Me.txtPurgeInterval.TabIndex = 11
        '
        'chkPurgeEnabled
        '
        Me.chkPurgeEnabled.Location = New System.Drawing.Point(7, 183)
        Me.chkPurgeEnabled.Name = "chkPurgeEnabled"
        Me.chkPurgeEnabled.Properties.Caption = "Purge performance data"
        Me.chkPurgeEnabled.Size = New System.Drawing.Size(328, 18)
        Me.chkPurgeEnabled.StyleController = Me.lcMain
        Me.chkPurgeEnabled.TabIndex = 10
        '
        'txtEventLogMirroring
        '
        Me.txtEventLogMirroring.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtEventLogMirroring.Location = New System.Drawing.Point(132, 152)
        Me.txtEventLogMirroring.Name = "txtEventLogMirroring"
        Me.txtEventLogMirroring.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtEventLogMirroring.Properties.IsFloatValue = False
        Me.txtEventLogMirroring.Properties.Mask.EditMask = "N00"
        Me.txtEventLogMirroring.Properties.MaxValue = New Decimal(New Integer() {365, 0, 0, 0})
        Me.txtEventLogMirroring.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtEventLogMirroring.Size = New System.Drawing.Size(203, 20)
        Me.txtEventLogMirroring.StyleController = Me.lcMain
        Me.txtEventLogMirroring.TabIndex = 9
        '
        'chkEventLogSecurity
        '
        Me.chkEventLogSecurity.Location = New System.Drawing.Point(7, 123)
        Me.chkEventLogSecurity.Name = "chkEventLogSecurity"
        Me.chkEventLogSecurity.Properties.Caption = "Read the Security event log"
        Me.chkEventLogSecurity.Size = New System.Drawing.Size(328, 18)
        Me.chkEventLogSecurity.StyleController = Me.lcMain
        Me.chkEventLogSecurity.TabIndex = 8
        '
        'chkEventLogSystem
        '
        Me.chkEventLogSystem.Location = New System.Drawing.Point(7, 94)
        Me.chkEventLogSystem.Name = "chkEventLogSystem"
        Me.chkEventLogSystem.Properties.Caption = "Read the System event log"
        Me.chkEventLogSystem.Size = New System.Drawing.Size(328, 18)
        Me.chkEventLogSystem.StyleController = Me.lcMain
        Me.chkEventLogSystem.TabIndex = 7
        '
        'chkEventLogApplication
        '
        Me.chkEventLogApplication.Location = New System.Drawing.Point(7, 65)
        Me.chkEventLogApplication.Name = "chkEventLogApplication"
        Me.chkEventLogApplication.Properties.Caption = "Read the Application event log"
        Me.chkEventLogApplication.Size = New System.Drawing.Size(328, 18)
        Me.chkEventLogApplication.StyleController = Me.lcMain
        Me.chkEventLogApplication.TabIndex = 6
        '
        'chkWorkstationsDefault
        '
        Me.chkWorkstationsDefault.Location = New System.Drawing.Point(7, 36)
        Me.chkWorkstationsDefault.Name = "chkWorkstationsDefault"
        Me.chkWorkstationsDefault.Properties.Caption = "Monitor new workstations by default"
        Me.chkWorkstationsDefault.Size = New System.Drawing.Size(328, 18)
        Me.chkWorkstationsDefault.StyleController = Me.lcMain
        Me.chkWorkstationsDefault.TabIndex = 5
        '
        'chkDependency
        '
        Me.chkDependency.Location = New System.Drawing.Point(7, 7)
        Me.chkDependency.Name = "chkDependency"
        Me.chkDependency.Properties.Caption = "Monitor only nodes that answer ping"
        Me.chkDependency.Size = New System.Drawing.Size(328, 18)
        Me.chkDependency.StyleController = Me.lcMain
        Me.chkDependency.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.EmptySpaceItem1, Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(344, 436)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkDependency
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkWorkstationsDefault
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkEventLogApplication
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 58)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkEventLogSystem
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 87)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkEventLogSecurity
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 116)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtEventLogMirroring
        Me.LayoutControlItem6.CustomizationFormText = "Keep events (days):"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 145)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(342, 31)
        Me.LayoutControlItem6.Text = "Keep events (days):"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(120, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkPurgeEnabled
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 176)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtPurgeInterval
        Me.LayoutControlItem8.CustomizationFormText = "Older than (months):"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 205)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(342, 31)
        Me.LayoutControlItem8.Text = "Older than (months):"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(120, 20)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.chkClearPurgeEnabled
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 236)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtClearPurgeInterval
        Me.LayoutControlItem10.CustomizationFormText = "Older than (months):"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 265)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(342, 31)
        Me.LayoutControlItem10.Text = "Older than (months):"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(120, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkClearAlertsOnShutdown
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 296)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkAudibleAlerts
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 325)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(342, 29)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.rgVoice
        Me.LayoutControlItem13.CustomizationFormText = "Voice:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 354)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(342, 40)
        Me.LayoutControlItem13.Text = "Voice:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(120, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 394)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(150, 40)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cmdAccept
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(150, 394)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cmdCancel
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(246, 394)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'frmMonitoringOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 436)
        Me.Controls.Add(Me.lcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMonitoringOptions"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Monitoring Options"
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.rgVoice.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAudibleAlerts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClearAlertsOnShutdown.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtClearPurgeInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkClearPurgeEnabled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPurgeInterval.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPurgeEnabled.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEventLogMirroring.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEventLogSecurity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEventLogSystem.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEventLogApplication.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkWorkstationsDefault.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDependency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents rgVoice As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents chkAudibleAlerts As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkClearAlertsOnShutdown As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtClearPurgeInterval As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkClearPurgeEnabled As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtPurgeInterval As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkPurgeEnabled As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtEventLogMirroring As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkEventLogSecurity As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkEventLogSystem As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkEventLogApplication As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkWorkstationsDefault As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDependency As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
End Class
