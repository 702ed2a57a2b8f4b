<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGroupProperties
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
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGroupProperties))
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
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.labDefaultUsername = New DevExpress.XtraLayout.LayoutControlItem
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.lstBranding = New DevExpress.XtraEditors.ComboBoxEdit
        Me.chkShowPassword = New DevExpress.XtraEditors.CheckEdit
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.lstThresholdSet = New DevExpress.XtraEditors.ComboBoxEdit
        Me.lstAlertProfile = New DevExpress.XtraEditors.ComboBoxEdit
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtDomain = New DevExpress.XtraEditors.TextEdit
        Me.txtDescription = New DevExpress.XtraEditors.MemoEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.labGroupDescription = New DevExpress.XtraLayout.LayoutControlItem
        Me.labDefaultDomain = New DevExpress.XtraLayout.LayoutControlItem
        Me.labDefaultPassword = New DevExpress.XtraLayout.LayoutControlItem
        Me.labAlertProfile = New DevExpress.XtraLayout.LayoutControlItem
        Me.labThresholdSet = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.labDefaultUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.lstBranding.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstThresholdSet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstAlertProfile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDomain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labGroupDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labDefaultDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labDefaultPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labAlertProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labThresholdSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labDefaultUsername
        '
        Me.labDefaultUsername.Control = Me.txtUsername
        Me.labDefaultUsername.CustomizationFormText = "Default Username:"
        Me.labDefaultUsername.Location = New System.Drawing.Point(0, 153)
        Me.labDefaultUsername.Name = "labDefaultUsername"
        Me.labDefaultUsername.Size = New System.Drawing.Size(353, 31)
        Me.labDefaultUsername.Text = "Default Username:"
        Me.labDefaultUsername.TextLocation = DevExpress.Utils.Locations.Left
        Me.labDefaultUsername.TextSize = New System.Drawing.Size(90, 20)
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(102, 160)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(247, 20)
        Me.txtUsername.StyleController = Me.lcMain
        ToolTipTitleItem8.Appearance.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = CType(resources.GetObject("ToolTipTitleItem8.Image"), System.Drawing.Image)
        ToolTipTitleItem8.Text = "Dordalin Rex"
        SuperToolTip5.Items.Add(ToolTipTitleItem8)
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "Enter the username for an account that can be used to access this group's domain." & _
            " There is no need to specify the domain name (e.g. DOMAIN\username). This value " & _
            "can be overridden on individual nodes."
        SuperToolTip5.Items.Add(ToolTipItem24)
        Me.txtUsername.SuperTip = SuperToolTip5
        Me.txtUsername.TabIndex = 7
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.lstBranding)
        Me.lcMain.Controls.Add(Me.chkShowPassword)
        Me.lcMain.Controls.Add(Me.cmdCancel)
        Me.lcMain.Controls.Add(Me.cmdAccept)
        Me.lcMain.Controls.Add(Me.lstThresholdSet)
        Me.lcMain.Controls.Add(Me.lstAlertProfile)
        Me.lcMain.Controls.Add(Me.txtPassword)
        Me.lcMain.Controls.Add(Me.txtUsername)
        Me.lcMain.Controls.Add(Me.txtDomain)
        Me.lcMain.Controls.Add(Me.txtDescription)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(355, 375)
        Me.lcMain.TabIndex = 1
        '
        'lstBranding
        '
        Me.lstBranding.Location = New System.Drawing.Point(102, 251)
        Me.lstBranding.Name = "lstBranding"
        Me.lstBranding.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstBranding.Properties.Sorted = True
        Me.lstBranding.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstBranding.Size = New System.Drawing.Size(247, 20)
        Me.lstBranding.StyleController = Me.lcMain
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Specify the Branding that will be applied to nodes within this group."
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.lstBranding.SuperTip = SuperToolTip1
        Me.lstBranding.TabIndex = 14
        '
        'chkShowPassword
        '
        Me.chkShowPassword.Location = New System.Drawing.Point(7, 222)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Properties.Caption = "Show Password Characters"
        Me.chkShowPassword.Size = New System.Drawing.Size(342, 18)
        Me.chkShowPassword.StyleController = Me.lcMain
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Removes the mask from the password field to enable you to confirm that you have e" & _
            "ntered the password correctly."
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.chkShowPassword.SuperTip = SuperToolTip2
        Me.chkShowPassword.TabIndex = 13
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(264, 344)
        Me.cmdCancel.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.StyleController = Me.lcMain
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "Close"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(168, 344)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.lcMain
        Me.cmdAccept.TabIndex = 11
        Me.cmdAccept.Text = "Accept"
        '
        'lstThresholdSet
        '
        Me.lstThresholdSet.Location = New System.Drawing.Point(102, 313)
        Me.lstThresholdSet.Name = "lstThresholdSet"
        Me.lstThresholdSet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstThresholdSet.Properties.Sorted = True
        Me.lstThresholdSet.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstThresholdSet.Size = New System.Drawing.Size(247, 20)
        Me.lstThresholdSet.StyleController = Me.lcMain
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Specify the Threshold Set that will be applied to nodes within this group. This v" & _
            "alue can be overridden on individual nodes."
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.lstThresholdSet.SuperTip = SuperToolTip3
        Me.lstThresholdSet.TabIndex = 10
        '
        'lstAlertProfile
        '
        Me.lstAlertProfile.Location = New System.Drawing.Point(102, 282)
        Me.lstAlertProfile.Name = "lstAlertProfile"
        Me.lstAlertProfile.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstAlertProfile.Properties.Sorted = True
        Me.lstAlertProfile.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstAlertProfile.Size = New System.Drawing.Size(247, 20)
        Me.lstAlertProfile.StyleController = Me.lcMain
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Specify the Alert Profile that will be applied to nodes within this group. This v" & _
            "alue can be overridden on individual nodes."
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.lstAlertProfile.SuperTip = SuperToolTip4
        Me.lstAlertProfile.TabIndex = 9
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(102, 191)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(247, 20)
        Me.txtPassword.StyleController = Me.lcMain
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        SuperToolTip6.Items.Add(ToolTipTitleItem5)
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Enter the password for the account defined above. This value can be overridden on" & _
            " individual nodes."
        SuperToolTip6.Items.Add(ToolTipItem5)
        Me.txtPassword.SuperTip = SuperToolTip6
        Me.txtPassword.TabIndex = 8
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(102, 129)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(247, 20)
        Me.txtDomain.StyleController = Me.lcMain
        ToolTipTitleItem6.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = CType(resources.GetObject("ToolTipTitleItem6.Image"), System.Drawing.Image)
        ToolTipTitleItem6.Text = "Dordalin Rex"
        SuperToolTip7.Items.Add(ToolTipTitleItem6)
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Enter the default Windows domain name that nodes within this group belong to. This" & _
            " value can be overridden on individual nodes."
        SuperToolTip7.Items.Add(ToolTipItem6)
        Me.txtDomain.SuperTip = SuperToolTip7
        Me.txtDomain.TabIndex = 6
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(102, 7)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(247, 111)
        Me.txtDescription.StyleController = Me.lcMain
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        SuperToolTip8.Items.Add(ToolTipTitleItem7)
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Optional description for the group. This information appears on reports and other" & _
            " Dordalin Rex output."
        SuperToolTip8.Items.Add(ToolTipItem7)
        Me.txtDescription.SuperTip = SuperToolTip8
        Me.txtDescription.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.labGroupDescription, Me.labDefaultDomain, Me.labDefaultUsername, Me.labDefaultPassword, Me.labAlertProfile, Me.labThresholdSet, Me.EmptySpaceItem1, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem1, Me.LayoutControlItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(355, 375)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'labGroupDescription
        '
        Me.labGroupDescription.Control = Me.txtDescription
        Me.labGroupDescription.CustomizationFormText = "Group Description:"
        Me.labGroupDescription.Location = New System.Drawing.Point(0, 0)
        Me.labGroupDescription.Name = "labGroupDescription"
        Me.labGroupDescription.Size = New System.Drawing.Size(353, 122)
        Me.labGroupDescription.Text = "Group Description:"
        Me.labGroupDescription.TextLocation = DevExpress.Utils.Locations.Left
        Me.labGroupDescription.TextSize = New System.Drawing.Size(90, 20)
        '
        'labDefaultDomain
        '
        Me.labDefaultDomain.Control = Me.txtDomain
        Me.labDefaultDomain.CustomizationFormText = "Default Domain:"
        Me.labDefaultDomain.Location = New System.Drawing.Point(0, 122)
        Me.labDefaultDomain.Name = "labDefaultDomain"
        Me.labDefaultDomain.Size = New System.Drawing.Size(353, 31)
        Me.labDefaultDomain.Text = "Default Domain:"
        Me.labDefaultDomain.TextLocation = DevExpress.Utils.Locations.Left
        Me.labDefaultDomain.TextSize = New System.Drawing.Size(90, 20)
        '
        'labDefaultPassword
        '
        Me.labDefaultPassword.Control = Me.txtPassword
        Me.labDefaultPassword.CustomizationFormText = "Default Password:"
        Me.labDefaultPassword.Location = New System.Drawing.Point(0, 184)
        Me.labDefaultPassword.Name = "labDefaultPassword"
        Me.labDefaultPassword.Size = New System.Drawing.Size(353, 31)
        Me.labDefaultPassword.Text = "Default Password:"
        Me.labDefaultPassword.TextLocation = DevExpress.Utils.Locations.Left
        Me.labDefaultPassword.TextSize = New System.Drawing.Size(90, 20)
        '
        'labAlertProfile
        '
        Me.labAlertProfile.Control = Me.lstAlertProfile
        Me.labAlertProfile.CustomizationFormText = "Alert Profile:"
        Me.labAlertProfile.Location = New System.Drawing.Point(0, 275)
        Me.labAlertProfile.Name = "labAlertProfile"
        Me.labAlertProfile.Size = New System.Drawing.Size(353, 31)
        Me.labAlertProfile.Text = "Alert Profile:"
        Me.labAlertProfile.TextLocation = DevExpress.Utils.Locations.Left
        Me.labAlertProfile.TextSize = New System.Drawing.Size(90, 20)
        '
        'labThresholdSet
        '
        Me.labThresholdSet.Control = Me.lstThresholdSet
        Me.labThresholdSet.CustomizationFormText = "Threshold Set:"
        Me.labThresholdSet.Location = New System.Drawing.Point(0, 306)
        Me.labThresholdSet.Name = "labThresholdSet"
        Me.labThresholdSet.Size = New System.Drawing.Size(353, 31)
        Me.labThresholdSet.Text = "Threshold Set:"
        Me.labThresholdSet.TextLocation = DevExpress.Utils.Locations.Left
        Me.labThresholdSet.TextSize = New System.Drawing.Size(90, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 337)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(161, 36)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdAccept
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(161, 337)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdCancel
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(257, 337)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkShowPassword
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 215)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(353, 29)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.lstBranding
        Me.LayoutControlItem2.CustomizationFormText = "Branding:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 244)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(353, 31)
        Me.LayoutControlItem2.Text = "Branding:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(90, 20)
        '
        'frmGroupProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(355, 375)
        Me.Controls.Add(Me.lcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGroupProperties"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Group Properties"
        CType(Me.labDefaultUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.lstBranding.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstThresholdSet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstAlertProfile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDomain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labGroupDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labDefaultDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labDefaultPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labAlertProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labThresholdSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labDefaultUsername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents chkShowPassword As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lstThresholdSet As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lstAlertProfile As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDomain As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDescription As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents labGroupDescription As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labDefaultDomain As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labDefaultPassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labAlertProfile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labThresholdSet As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lstBranding As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
End Class
