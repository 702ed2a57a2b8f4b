<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlertProfileRule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlertProfileRule))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.lstMailServer = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lstContact = New DevExpress.XtraEditors.ComboBoxEdit
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.chkExecuteCommand = New DevExpress.XtraEditors.CheckEdit
        Me.chkSendEmail = New DevExpress.XtraEditors.CheckEdit
        Me.lstAlertTypes = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lstAlertDays = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lstEndTime = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lstStartTime = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lstMailServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstContact.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkExecuteCommand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSendEmail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstAlertTypes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstAlertDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstEndTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstStartTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.lstMailServer)
        Me.LayoutControl1.Controls.Add(Me.lstContact)
        Me.LayoutControl1.Controls.Add(Me.cmdClose)
        Me.LayoutControl1.Controls.Add(Me.cmdAccept)
        Me.LayoutControl1.Controls.Add(Me.chkExecuteCommand)
        Me.LayoutControl1.Controls.Add(Me.chkSendEmail)
        Me.LayoutControl1.Controls.Add(Me.lstAlertTypes)
        Me.LayoutControl1.Controls.Add(Me.lstAlertDays)
        Me.LayoutControl1.Controls.Add(Me.lstEndTime)
        Me.LayoutControl1.Controls.Add(Me.lstStartTime)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(218, 283)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'lstMailServer
        '
        Me.lstMailServer.Location = New System.Drawing.Point(71, 162)
        Me.lstMailServer.Name = "lstMailServer"
        Me.lstMailServer.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstMailServer.Properties.Items.AddRange(New Object() {"Any", "Primary", "Secondary", "Tertiary", "Not Primary", "Not Secondary", "Not Tertiary"})
        Me.lstMailServer.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstMailServer.Size = New System.Drawing.Size(141, 20)
        Me.lstMailServer.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "The mail server through which notifications should be sent."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.lstMailServer.SuperTip = SuperToolTip1
        Me.lstMailServer.TabIndex = 13
        '
        'lstContact
        '
        Me.lstContact.Location = New System.Drawing.Point(71, 69)
        Me.lstContact.Name = "lstContact"
        Me.lstContact.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstContact.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstContact.Size = New System.Drawing.Size(141, 20)
        Me.lstContact.StyleController = Me.LayoutControl1
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "The contact to whom notifications will be sent."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.lstContact.SuperTip = SuperToolTip2
        Me.lstContact.TabIndex = 12
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(127, 251)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.StyleController = Me.LayoutControl1
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "Close"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(31, 251)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.LayoutControl1
        Me.cmdAccept.TabIndex = 10
        Me.cmdAccept.Text = "Accept"
        '
        'chkExecuteCommand
        '
        Me.chkExecuteCommand.Location = New System.Drawing.Point(7, 222)
        Me.chkExecuteCommand.Name = "chkExecuteCommand"
        Me.chkExecuteCommand.Properties.Caption = "Execute Command"
        Me.chkExecuteCommand.Size = New System.Drawing.Size(205, 18)
        Me.chkExecuteCommand.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "If checked, the command specified in the Alert Profile will be executed for this c" & _
            "ontact."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.chkExecuteCommand.SuperTip = SuperToolTip3
        Me.chkExecuteCommand.TabIndex = 9
        '
        'chkSendEmail
        '
        Me.chkSendEmail.Location = New System.Drawing.Point(7, 193)
        Me.chkSendEmail.Name = "chkSendEmail"
        Me.chkSendEmail.Properties.Caption = "Send Email Notifications"
        Me.chkSendEmail.Size = New System.Drawing.Size(205, 18)
        Me.chkSendEmail.StyleController = Me.LayoutControl1
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "If checked, this contact will receive email notifications."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.chkSendEmail.SuperTip = SuperToolTip4
        Me.chkSendEmail.TabIndex = 8
        '
        'lstAlertTypes
        '
        Me.lstAlertTypes.Location = New System.Drawing.Point(71, 131)
        Me.lstAlertTypes.Name = "lstAlertTypes"
        Me.lstAlertTypes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstAlertTypes.Properties.Items.AddRange(New Object() {"All Nodes", "Hosts", "IP Devices"})
        Me.lstAlertTypes.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstAlertTypes.Size = New System.Drawing.Size(141, 20)
        Me.lstAlertTypes.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Specifies the type of notifications that this contact should receive."
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.lstAlertTypes.SuperTip = SuperToolTip5
        Me.lstAlertTypes.TabIndex = 7
        '
        'lstAlertDays
        '
        Me.lstAlertDays.Location = New System.Drawing.Point(71, 100)
        Me.lstAlertDays.Name = "lstAlertDays"
        Me.lstAlertDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstAlertDays.Properties.Items.AddRange(New Object() {"All Week", "Mon - Fri", "Sat - Sun"})
        Me.lstAlertDays.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstAlertDays.Size = New System.Drawing.Size(141, 20)
        Me.lstAlertDays.StyleController = Me.LayoutControl1
        ToolTipTitleItem6.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = CType(resources.GetObject("ToolTipTitleItem6.Image"), System.Drawing.Image)
        ToolTipTitleItem6.Text = "Dordalin Rex"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Specifies the days on which notifications can be sent."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.lstAlertDays.SuperTip = SuperToolTip6
        Me.lstAlertDays.TabIndex = 6
        '
        'lstEndTime
        '
        Me.lstEndTime.Location = New System.Drawing.Point(71, 38)
        Me.lstEndTime.Name = "lstEndTime"
        Me.lstEndTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstEndTime.Properties.Items.AddRange(New Object() {"00:00", "00:30", "01:00", "01:30", "02:00", "02:30", "03:00", "03:30", "04:00", "04:30", "05:00", "05:30", "06:00", "06:30", "07:00", "07:30", "08:00", "08:30", "09:00", "09:30", "10:00", "10:30", "11:00", "11:30", "12:00", "12:30", "13:00", "13:30", "14:00", "14:30", "15:00", "15:30", "16:00", "16:30", "17:00", "17:30", "18:00", "18:30", "19:00", "19:30", "20:00", "20:30", "21:00", "21:30", "22:00", "22:30", "23:00", "23:30"})
        Me.lstEndTime.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstEndTime.Size = New System.Drawing.Size(141, 20)
        Me.lstEndTime.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "The time at which notifications to this contact will end."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.lstEndTime.SuperTip = SuperToolTip7
        Me.lstEndTime.TabIndex = 5
        '
        'lstStartTime
        '
        Me.lstStartTime.Location = New System.Drawing.Point(71, 7)
        Me.lstStartTime.Name = "lstStartTime"
        Me.lstStartTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstStartTime.Properties.Items.AddRange(New Object() {"00:00", "00:30", "01:00", "01:30", "02:00", "02:30", "03:00", "03:30", "04:00", "04:30", "05:00", "05:30", "06:00", "06:30", "07:00", "07:30", "08:00", "08:30", "09:00", "09:30", "10:00", "10:30", "11:00", "11:30", "12:00", "12:30", "13:00", "13:30", "14:00", "14:30", "15:00", "15:30", "16:00", "16:30", "17:00", "17:30", "18:00", "18:30", "19:00", "19:30", "20:00", "20:30", "21:00", "21:30", "22:00", "22:30", "23:00", "23:30"})
        Me.lstStartTime.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstStartTime.Size = New System.Drawing.Size(141, 20)
        Me.lstStartTime.StyleController = Me.LayoutControl1
        ToolTipTitleItem8.Appearance.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = CType(resources.GetObject("ToolTipTitleItem8.Image"), System.Drawing.Image)
        ToolTipTitleItem8.Text = "Dordalin Rex"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "The time at which notifications to this contact will begin."
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.lstStartTime.SuperTip = SuperToolTip8
        Me.lstStartTime.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.EmptySpaceItem1, Me.LayoutControlItem9, Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(218, 283)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lstStartTime
        Me.LayoutControlItem1.CustomizationFormText = "Start Time:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem1.Text = "Start Time:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(59, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lstEndTime
        Me.LayoutControlItem2.CustomizationFormText = "End Time:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem2.Text = "End Time:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(59, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.lstAlertDays
        Me.LayoutControlItem3.CustomizationFormText = "Alert Days:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem3.Text = "Alert Days:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(59, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.lstAlertTypes
        Me.LayoutControlItem4.CustomizationFormText = "Alert Types:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 124)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem4.Text = "Alert Types:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(59, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkSendEmail
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 186)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(216, 29)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkExecuteCommand
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 215)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(216, 29)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdAccept
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(24, 244)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(96, 37)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdClose
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(120, 244)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 37)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 244)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(24, 37)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.lstContact
        Me.LayoutControlItem9.CustomizationFormText = "Contact:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem9.Text = "Contact:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(59, 20)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.lstMailServer
        Me.LayoutControlItem10.CustomizationFormText = "Mail Server:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 155)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(216, 31)
        Me.LayoutControlItem10.Text = "Mail Server:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(59, 20)
        '
        'frmAlertProfileRule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(218, 283)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAlertProfileRule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Alert Profile Rule"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.lstMailServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstContact.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkExecuteCommand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSendEmail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstAlertTypes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstAlertDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstEndTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstStartTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkExecuteCommand As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkSendEmail As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lstAlertTypes As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lstAlertDays As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lstEndTime As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lstStartTime As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lstContact As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lstMailServer As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
End Class
