<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddNodes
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
        Me.components = New System.ComponentModel.Container
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddNodes))
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem6 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem8 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.tabCtrlMain = New DevExpress.XtraTab.XtraTabControl
        Me.tabDetails = New DevExpress.XtraTab.XtraTabPage
        Me.lcDetails = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClearList = New DevExpress.XtraEditors.SimpleButton
        Me.chkDiscardServers = New DevExpress.XtraEditors.CheckEdit
        Me.chkDiscardPingableDevices = New DevExpress.XtraEditors.CheckEdit
        Me.cmdGenerate = New DevExpress.XtraEditors.SimpleButton
        Me.chkShowPassword = New DevExpress.XtraEditors.CheckEdit
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.chkDiscardWorkstations = New DevExpress.XtraEditors.CheckEdit
        Me.cmdImport = New DevExpress.XtraEditors.SimpleButton
        Me.txtNodes = New DevExpress.XtraEditors.MemoEdit
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.txtPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtUsername = New DevExpress.XtraEditors.TextEdit
        Me.txtDomain = New DevExpress.XtraEditors.TextEdit
        Me.chkOverride = New DevExpress.XtraEditors.CheckEdit
        Me.lstGroup = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.labGroup = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labDomain = New DevExpress.XtraLayout.LayoutControlItem
        Me.labUsername = New DevExpress.XtraLayout.LayoutControlItem
        Me.labPassword = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labNodes = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabResults = New DevExpress.XtraTab.XtraTabPage
        Me.lcResults = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClose2 = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAbort = New DevExpress.XtraEditors.SimpleButton
        Me.lstResults = New DevExpress.XtraEditors.ImageListBoxControl
        Me.imgResults = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dlgOpenFile = New System.Windows.Forms.OpenFileDialog
        CType(Me.tabCtrlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCtrlMain.SuspendLayout()
        Me.tabDetails.SuspendLayout()
        CType(Me.lcDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcDetails.SuspendLayout()
        CType(Me.chkDiscardServers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDiscardPingableDevices.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkShowPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDiscardWorkstations.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNodes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDomain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkOverride.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstGroup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labDomain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labNodes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabResults.SuspendLayout()
        CType(Me.lcResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcResults.SuspendLayout()
        CType(Me.lstResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabCtrlMain
        '
        Me.tabCtrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlMain.Location = New System.Drawing.Point(0, 0)
        Me.tabCtrlMain.Name = "tabCtrlMain"
        Me.tabCtrlMain.SelectedTabPage = Me.tabDetails
        Me.tabCtrlMain.Size = New System.Drawing.Size(420, 458)
        Me.tabCtrlMain.TabIndex = 0
        Me.tabCtrlMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabDetails, Me.tabResults})
        Me.tabCtrlMain.Text = "XtraTabControl1"
        '
        'tabDetails
        '
        Me.tabDetails.Controls.Add(Me.lcDetails)
        Me.tabDetails.Name = "tabDetails"
        Me.tabDetails.Size = New System.Drawing.Size(411, 428)
        Me.tabDetails.Text = "Details"
        '
        'lcDetails
        '
        Me.lcDetails.Controls.Add(Me.cmdClearList)
        Me.lcDetails.Controls.Add(Me.chkDiscardServers)
        Me.lcDetails.Controls.Add(Me.chkDiscardPingableDevices)
        Me.lcDetails.Controls.Add(Me.cmdGenerate)
        Me.lcDetails.Controls.Add(Me.chkShowPassword)
        Me.lcDetails.Controls.Add(Me.cmdClear)
        Me.lcDetails.Controls.Add(Me.chkDiscardWorkstations)
        Me.lcDetails.Controls.Add(Me.cmdImport)
        Me.lcDetails.Controls.Add(Me.txtNodes)
        Me.lcDetails.Controls.Add(Me.cmdClose)
        Me.lcDetails.Controls.Add(Me.cmdAccept)
        Me.lcDetails.Controls.Add(Me.txtPassword)
        Me.lcDetails.Controls.Add(Me.txtUsername)
        Me.lcDetails.Controls.Add(Me.txtDomain)
        Me.lcDetails.Controls.Add(Me.chkOverride)
        Me.lcDetails.Controls.Add(Me.lstGroup)
        Me.lcDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcDetails.Location = New System.Drawing.Point(0, 0)
        Me.lcDetails.Name = "lcDetails"
        Me.lcDetails.Root = Me.LayoutControlGroup1
        Me.lcDetails.Size = New System.Drawing.Size(411, 428)
        Me.lcDetails.TabIndex = 0
        Me.lcDetails.Text = "LayoutControl1"
        '
        'cmdClearList
        '
        Me.cmdClearList.Location = New System.Drawing.Point(320, 261)
        Me.cmdClearList.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearList.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearList.Name = "cmdClearList"
        Me.cmdClearList.Size = New System.Drawing.Size(85, 25)
        Me.cmdClearList.StyleController = Me.lcDetails
        Me.cmdClearList.TabIndex = 20
        Me.cmdClearList.Text = "Clear"
        '
        'chkDiscardServers
        '
        Me.chkDiscardServers.Location = New System.Drawing.Point(7, 368)
        Me.chkDiscardServers.Name = "chkDiscardServers"
        Me.chkDiscardServers.Properties.Caption = "Discard Servers"
        Me.chkDiscardServers.Size = New System.Drawing.Size(398, 18)
        Me.chkDiscardServers.StyleController = Me.lcDetails
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "If Servers are discovered, Dordalin Rex will not save them to the database."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkDiscardServers.SuperTip = SuperToolTip1
        Me.chkDiscardServers.TabIndex = 19
        '
        'chkDiscardPingableDevices
        '
        Me.chkDiscardPingableDevices.Location = New System.Drawing.Point(7, 310)
        Me.chkDiscardPingableDevices.Name = "chkDiscardPingableDevices"
        Me.chkDiscardPingableDevices.Properties.Caption = "Discard Pingable Devices"
        Me.chkDiscardPingableDevices.Size = New System.Drawing.Size(398, 18)
        Me.chkDiscardPingableDevices.StyleController = Me.lcDetails
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "If Pingable Devices are discovered, Dordalin Rex will not save them to the da" & _
            "tabase."
        ToolTipTitleItem3.LeftIndent = 6
        ToolTipTitleItem3.Text = "Definitions: A Pingable Device is any node that responds to ping but does not res" & _
            "pond to WMI requests."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        SuperToolTip2.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip2.Items.Add(ToolTipTitleItem3)
        Me.chkDiscardPingableDevices.SuperTip = SuperToolTip2
        Me.chkDiscardPingableDevices.TabIndex = 17
        '
        'cmdGenerate
        '
        Me.cmdGenerate.Location = New System.Drawing.Point(320, 225)
        Me.cmdGenerate.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdGenerate.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdGenerate.Name = "cmdGenerate"
        Me.cmdGenerate.Size = New System.Drawing.Size(85, 25)
        Me.cmdGenerate.StyleController = Me.lcDetails
        Me.cmdGenerate.TabIndex = 16
        Me.cmdGenerate.Text = "Generate"
        '
        'chkShowPassword
        '
        Me.chkShowPassword.Location = New System.Drawing.Point(7, 160)
        Me.chkShowPassword.Name = "chkShowPassword"
        Me.chkShowPassword.Properties.Caption = "Show Password Characters"
        Me.chkShowPassword.Size = New System.Drawing.Size(398, 18)
        Me.chkShowPassword.StyleController = Me.lcDetails
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Removes the mask from the password field to enable you to confirm that you have e" & _
            "ntered the password correctly."
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.chkShowPassword.SuperTip = SuperToolTip3
        Me.chkShowPassword.TabIndex = 15
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(7, 397)
        Me.cmdClear.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClear.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(85, 25)
        Me.cmdClear.StyleController = Me.lcDetails
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Clear this form."
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.cmdClear.SuperTip = SuperToolTip4
        Me.cmdClear.TabIndex = 14
        Me.cmdClear.Text = "Clear"
        '
        'chkDiscardWorkstations
        '
        Me.chkDiscardWorkstations.Location = New System.Drawing.Point(7, 339)
        Me.chkDiscardWorkstations.Name = "chkDiscardWorkstations"
        Me.chkDiscardWorkstations.Properties.Caption = "Discard Workstations"
        Me.chkDiscardWorkstations.Size = New System.Drawing.Size(398, 18)
        Me.chkDiscardWorkstations.StyleController = Me.lcDetails
        ToolTipTitleItem6.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = CType(resources.GetObject("ToolTipTitleItem6.Image"), System.Drawing.Image)
        ToolTipTitleItem6.Text = "Dordalin Rex"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "If Workstations are discovered, Dordalin Rex will not save them to the databas" & _
            "e."
        SuperToolTip5.Items.Add(ToolTipTitleItem6)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.chkDiscardWorkstations.SuperTip = SuperToolTip5
        Me.chkDiscardWorkstations.TabIndex = 18
        '
        'cmdImport
        '
        Me.cmdImport.Location = New System.Drawing.Point(320, 189)
        Me.cmdImport.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdImport.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(85, 25)
        Me.cmdImport.StyleController = Me.lcDetails
        Me.cmdImport.TabIndex = 12
        Me.cmdImport.Text = "Import"
        '
        'txtNodes
        '
        Me.txtNodes.Location = New System.Drawing.Point(64, 189)
        Me.txtNodes.Name = "txtNodes"
        Me.txtNodes.Size = New System.Drawing.Size(245, 110)
        Me.txtNodes.StyleController = Me.lcDetails
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = resources.GetString("ToolTipItem6.Text")
        SuperToolTip6.Items.Add(ToolTipTitleItem7)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.txtNodes.SuperTip = SuperToolTip6
        Me.txtNodes.TabIndex = 11
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(320, 397)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.StyleController = Me.lcDetails
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "Close"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(224, 397)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.lcDetails
        Me.cmdAccept.TabIndex = 9
        Me.cmdAccept.Text = "Accept"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(64, 129)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(341, 20)
        Me.txtPassword.StyleController = Me.lcDetails
        ToolTipTitleItem8.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = CType(resources.GetObject("ToolTipTitleItem8.Image"), System.Drawing.Image)
        ToolTipTitleItem8.Text = "Dordalin Rex"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Enter the password that should be used to connect to these nodes."
        SuperToolTip7.Items.Add(ToolTipTitleItem8)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.txtPassword.SuperTip = SuperToolTip7
        Me.txtPassword.TabIndex = 8
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(64, 98)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(341, 20)
        Me.txtUsername.StyleController = Me.lcDetails
        ToolTipTitleItem9.Appearance.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipTitleItem9.Appearance.Options.UseImage = True
        ToolTipTitleItem9.Image = CType(resources.GetObject("ToolTipTitleItem9.Image"), System.Drawing.Image)
        ToolTipTitleItem9.Text = "Dordalin Rex"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Enter the username that should be used to connect to these nodes."
        SuperToolTip8.Items.Add(ToolTipTitleItem9)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.txtUsername.SuperTip = SuperToolTip8
        Me.txtUsername.TabIndex = 7
        '
        'txtDomain
        '
        Me.txtDomain.Location = New System.Drawing.Point(64, 67)
        Me.txtDomain.Name = "txtDomain"
        Me.txtDomain.Size = New System.Drawing.Size(341, 20)
        Me.txtDomain.StyleController = Me.lcDetails
        ToolTipTitleItem10.Appearance.Image = CType(resources.GetObject("resource.Image8"), System.Drawing.Image)
        ToolTipTitleItem10.Appearance.Options.UseImage = True
        ToolTipTitleItem10.Image = CType(resources.GetObject("ToolTipTitleItem10.Image"), System.Drawing.Image)
        ToolTipTitleItem10.Text = "Dordalin Rex"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Enter the Windows domain name that should be used to connect to these nodes."
        SuperToolTip9.Items.Add(ToolTipTitleItem10)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.txtDomain.SuperTip = SuperToolTip9
        Me.txtDomain.TabIndex = 6
        '
        'chkOverride
        '
        Me.chkOverride.Location = New System.Drawing.Point(7, 38)
        Me.chkOverride.Name = "chkOverride"
        Me.chkOverride.Properties.Caption = "Override Authentication Details"
        Me.chkOverride.Size = New System.Drawing.Size(398, 18)
        Me.chkOverride.StyleController = Me.lcDetails
        ToolTipTitleItem11.Appearance.Image = CType(resources.GetObject("resource.Image9"), System.Drawing.Image)
        ToolTipTitleItem11.Appearance.Options.UseImage = True
        ToolTipTitleItem11.Image = CType(resources.GetObject("ToolTipTitleItem11.Image"), System.Drawing.Image)
        ToolTipTitleItem11.Text = "Dordalin Rex"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Check this box if you wish to override the domain, username, and password that wi" & _
            "ll be use to authenticate to these nodes."
        SuperToolTip10.Items.Add(ToolTipTitleItem11)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.chkOverride.SuperTip = SuperToolTip10
        Me.chkOverride.TabIndex = 5
        '
        'lstGroup
        '
        Me.lstGroup.Location = New System.Drawing.Point(64, 7)
        Me.lstGroup.Name = "lstGroup"
        Me.lstGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstGroup.Properties.Sorted = True
        Me.lstGroup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstGroup.Size = New System.Drawing.Size(341, 20)
        Me.lstGroup.StyleController = Me.lcDetails
        ToolTipTitleItem12.Appearance.Image = CType(resources.GetObject("resource.Image10"), System.Drawing.Image)
        ToolTipTitleItem12.Appearance.Options.UseImage = True
        ToolTipTitleItem12.Image = CType(resources.GetObject("ToolTipTitleItem12.Image"), System.Drawing.Image)
        ToolTipTitleItem12.Text = "Dordalin Rex"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Select the group that nodes will be added to. This field is required."
        SuperToolTip11.Items.Add(ToolTipTitleItem12)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.lstGroup.SuperTip = SuperToolTip11
        Me.lstGroup.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.labGroup, Me.LayoutControlItem2, Me.labDomain, Me.labUsername, Me.labPassword, Me.EmptySpaceItem1, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.labNodes, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.LayoutControlItem5, Me.LayoutControlItem4, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem14})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(411, 428)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'labGroup
        '
        Me.labGroup.Control = Me.lstGroup
        Me.labGroup.CustomizationFormText = "LayoutControlItem1"
        Me.labGroup.Location = New System.Drawing.Point(0, 0)
        Me.labGroup.Name = "labGroup"
        Me.labGroup.Size = New System.Drawing.Size(409, 31)
        Me.labGroup.Text = "Group:"
        Me.labGroup.TextLocation = DevExpress.Utils.Locations.Left
        Me.labGroup.TextSize = New System.Drawing.Size(52, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkOverride
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(409, 29)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'labDomain
        '
        Me.labDomain.Control = Me.txtDomain
        Me.labDomain.CustomizationFormText = "LayoutControlItem3"
        Me.labDomain.Location = New System.Drawing.Point(0, 60)
        Me.labDomain.Name = "labDomain"
        Me.labDomain.Size = New System.Drawing.Size(409, 31)
        Me.labDomain.Text = "Domain:"
        Me.labDomain.TextLocation = DevExpress.Utils.Locations.Left
        Me.labDomain.TextSize = New System.Drawing.Size(52, 20)
        '
        'labUsername
        '
        Me.labUsername.Control = Me.txtUsername
        Me.labUsername.CustomizationFormText = "LayoutControlItem4"
        Me.labUsername.Location = New System.Drawing.Point(0, 91)
        Me.labUsername.Name = "labUsername"
        Me.labUsername.Size = New System.Drawing.Size(409, 31)
        Me.labUsername.Text = "Username:"
        Me.labUsername.TextLocation = DevExpress.Utils.Locations.Left
        Me.labUsername.TextSize = New System.Drawing.Size(52, 20)
        '
        'labPassword
        '
        Me.labPassword.Control = Me.txtPassword
        Me.labPassword.CustomizationFormText = "LayoutControlItem5"
        Me.labPassword.Location = New System.Drawing.Point(0, 122)
        Me.labPassword.Name = "labPassword"
        Me.labPassword.Size = New System.Drawing.Size(409, 31)
        Me.labPassword.Text = "Password:"
        Me.labPassword.TextLocation = DevExpress.Utils.Locations.Left
        Me.labPassword.TextSize = New System.Drawing.Size(52, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(96, 390)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(121, 36)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdAccept
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(217, 390)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdClose
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(313, 390)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'labNodes
        '
        Me.labNodes.Control = Me.txtNodes
        Me.labNodes.CustomizationFormText = "Nodes:"
        Me.labNodes.Location = New System.Drawing.Point(0, 182)
        Me.labNodes.Name = "labNodes"
        Me.labNodes.Size = New System.Drawing.Size(313, 121)
        Me.labNodes.Text = "Nodes:"
        Me.labNodes.TextLocation = DevExpress.Utils.Locations.Left
        Me.labNodes.TextSize = New System.Drawing.Size(52, 20)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(313, 290)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(96, 13)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdImport
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(313, 182)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdClear
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 390)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkShowPassword
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 153)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(409, 29)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdGenerate
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(313, 218)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkDiscardPingableDevices
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 303)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(409, 29)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkDiscardWorkstations
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 332)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(409, 29)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkDiscardServers
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 361)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(409, 29)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cmdClearList
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(313, 254)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.lcResults)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Size = New System.Drawing.Size(411, 428)
        Me.tabResults.Text = "Results"
        '
        'lcResults
        '
        Me.lcResults.Controls.Add(Me.cmdClose2)
        Me.lcResults.Controls.Add(Me.cmdAbort)
        Me.lcResults.Controls.Add(Me.lstResults)
        Me.lcResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcResults.Location = New System.Drawing.Point(0, 0)
        Me.lcResults.Name = "lcResults"
        Me.lcResults.Root = Me.LayoutControlGroup2
        Me.lcResults.Size = New System.Drawing.Size(411, 428)
        Me.lcResults.TabIndex = 0
        Me.lcResults.Text = "LayoutControl1"
        '
        'cmdClose2
        '
        Me.cmdClose2.Location = New System.Drawing.Point(320, 397)
        Me.cmdClose2.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose2.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose2.Name = "cmdClose2"
        Me.cmdClose2.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose2.StyleController = Me.lcResults
        Me.cmdClose2.TabIndex = 6
        Me.cmdClose2.Text = "Close"
        '
        'cmdAbort
        '
        Me.cmdAbort.Enabled = False
        Me.cmdAbort.Location = New System.Drawing.Point(224, 397)
        Me.cmdAbort.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAbort.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAbort.Name = "cmdAbort"
        Me.cmdAbort.Size = New System.Drawing.Size(85, 25)
        Me.cmdAbort.StyleController = Me.lcResults
        Me.cmdAbort.TabIndex = 5
        Me.cmdAbort.Text = "Abort"
        '
        'lstResults
        '
        Me.lstResults.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lstResults.ImageList = Me.imgResults
        Me.lstResults.Location = New System.Drawing.Point(7, 7)
        Me.lstResults.Name = "lstResults"
        Me.lstResults.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.lstResults.Size = New System.Drawing.Size(398, 379)
        Me.lstResults.StyleController = Me.lcResults
        Me.lstResults.TabIndex = 4
        '
        'imgResults
        '
        Me.imgResults.ImageStream = CType(resources.GetObject("imgResults.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem3, Me.LayoutControlItem8, Me.LayoutControlItem13})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(411, 428)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lstResults
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(409, 390)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 390)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(217, 36)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdAbort
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(217, 390)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cmdClose2
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(313, 390)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'dlgOpenFile
        '
        Me.dlgOpenFile.FileName = "OpenFileDialog1"
        '
        'frmAddNodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 458)
        Me.Controls.Add(Me.tabCtrlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddNodes"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Node(s)"
        CType(Me.tabCtrlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCtrlMain.ResumeLayout(False)
        Me.tabDetails.ResumeLayout(False)
        CType(Me.lcDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcDetails.ResumeLayout(False)
        CType(Me.chkDiscardServers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDiscardPingableDevices.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkShowPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDiscardWorkstations.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNodes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDomain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkOverride.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstGroup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labDomain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labNodes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabResults.ResumeLayout(False)
        CType(Me.lcResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcResults.ResumeLayout(False)
        CType(Me.lstResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabCtrlMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabResults As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lcDetails As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtDomain As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkOverride As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lstGroup As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents labGroup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labDomain As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labUsername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labPassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcResults As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents lstResults As DevExpress.XtraEditors.ImageListBoxControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtNodes As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents labNodes As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imgResults As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents dlgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkShowPassword As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdAbort As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdGenerate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkDiscardServers As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDiscardWorkstations As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDiscardPingableDevices As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClearList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
End Class
