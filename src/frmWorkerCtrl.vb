Partial Public Class frmWorkerCtrl
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWorkerCtrl))
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip7 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem6 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem28 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip8 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem29 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem8 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.tabCtrlMain = New DevExpress.XtraTab.XtraTabControl
        Me.tabAvailability = New DevExpress.XtraTab.XtraTabPage
        Me.lcAvailability = New DevExpress.XtraLayout.LayoutControl
        Me.tbAvailability = New DevExpress.XtraEditors.TrackBarControl
        Me.cmdStopAvailability = New DevExpress.XtraEditors.SimpleButton
        Me.cmdStartAvailability = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoAvailability = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labIntervalAvailability = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabMonitoring = New DevExpress.XtraTab.XtraTabPage
        Me.lcMonitoring = New DevExpress.XtraLayout.LayoutControl
        Me.cmdResetSmartPolling = New DevExpress.XtraEditors.SimpleButton
        Me.chkSmartPolling = New DevExpress.XtraEditors.CheckEdit
        Me.tbMonitoring = New DevExpress.XtraEditors.TrackBarControl
        Me.cmdStopMonitoring = New DevExpress.XtraEditors.SimpleButton
        Me.cmdStartMonitoring = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoMonitoring = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labIntervalMonitoring = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabEvents = New DevExpress.XtraTab.XtraTabPage
        Me.lcEvents = New DevExpress.XtraLayout.LayoutControl
        Me.tbEvents = New DevExpress.XtraEditors.TrackBarControl
        Me.cmdStopEvents = New DevExpress.XtraEditors.SimpleButton
        Me.cmdStartEvents = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoEvents = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labIntervalEvents = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabDiscovery = New DevExpress.XtraTab.XtraTabPage
        Me.lcDiscovery = New DevExpress.XtraLayout.LayoutControl
        Me.tbDiscovery = New DevExpress.XtraEditors.TrackBarControl
        Me.cmdStopDiscovery = New DevExpress.XtraEditors.SimpleButton
        Me.cmdStartDiscovery = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoDiscovery = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labIntervalDiscovery = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabCleanup = New DevExpress.XtraTab.XtraTabPage
        Me.lcCleanup = New DevExpress.XtraLayout.LayoutControl
        Me.tbCleanup = New DevExpress.XtraEditors.TrackBarControl
        Me.cmdStopCleanup = New DevExpress.XtraEditors.SimpleButton
        Me.cmdStartCleanup = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoCleanup = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labIntervalCleanup = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabReporting = New DevExpress.XtraTab.XtraTabPage
        Me.lcReporting = New DevExpress.XtraLayout.LayoutControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.cmdStopReporting = New DevExpress.XtraEditors.SimpleButton
        Me.cmdStartReporting = New DevExpress.XtraEditors.SimpleButton
        Me.chkAutoReporting = New DevExpress.XtraEditors.CheckEdit
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.tabCtrlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCtrlMain.SuspendLayout()
        Me.tabAvailability.SuspendLayout()
        CType(Me.lcAvailability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcAvailability.SuspendLayout()
        CType(Me.tbAvailability, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAvailability.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoAvailability.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labIntervalAvailability, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMonitoring.SuspendLayout()
        CType(Me.lcMonitoring, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMonitoring.SuspendLayout()
        CType(Me.chkSmartPolling.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbMonitoring, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbMonitoring.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoMonitoring.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labIntervalMonitoring, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEvents.SuspendLayout()
        CType(Me.lcEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcEvents.SuspendLayout()
        CType(Me.tbEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbEvents.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoEvents.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labIntervalEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabDiscovery.SuspendLayout()
        CType(Me.lcDiscovery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcDiscovery.SuspendLayout()
        CType(Me.tbDiscovery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbDiscovery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoDiscovery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labIntervalDiscovery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCleanup.SuspendLayout()
        CType(Me.lcCleanup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcCleanup.SuspendLayout()
        CType(Me.tbCleanup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCleanup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkAutoCleanup.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labIntervalCleanup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabReporting.SuspendLayout()
        CType(Me.lcReporting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcReporting.SuspendLayout()
        CType(Me.chkAutoReporting.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.cmdCancel)
        Me.lcMain.Controls.Add(Me.cmdAccept)
        Me.lcMain.Controls.Add(Me.tabCtrlMain)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(423, 241)
        Me.lcMain.TabIndex = 0
        Me.lcMain.Text = "LayoutControl1"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(332, 210)
        Me.cmdCancel.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.StyleController = Me.lcMain
        Me.cmdCancel.TabIndex = 6
        Me.cmdCancel.Text = "Close"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(236, 210)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.lcMain
        Me.cmdAccept.TabIndex = 5
        Me.cmdAccept.Text = "Accept"
        '
        'tabCtrlMain
        '
        Me.tabCtrlMain.Location = New System.Drawing.Point(7, 7)
        Me.tabCtrlMain.Name = "tabCtrlMain"
        Me.tabCtrlMain.SelectedTabPage = Me.tabAvailability
        Me.tabCtrlMain.Size = New System.Drawing.Size(410, 192)
        Me.tabCtrlMain.TabIndex = 4
        Me.tabCtrlMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabAvailability, Me.tabMonitoring, Me.tabEvents, Me.tabDiscovery, Me.tabCleanup, Me.tabReporting})
        Me.tabCtrlMain.Text = "XtraTabControl1"
        '
        'tabAvailability
        '
        Me.tabAvailability.Controls.Add(Me.lcAvailability)
        Me.tabAvailability.Name = "tabAvailability"
        Me.tabAvailability.Size = New System.Drawing.Size(401, 162)
        Me.tabAvailability.Text = "Availability"
        '
        'lcAvailability
        '
        Me.lcAvailability.Controls.Add(Me.tbAvailability)
        Me.lcAvailability.Controls.Add(Me.cmdStopAvailability)
        Me.lcAvailability.Controls.Add(Me.cmdStartAvailability)
        Me.lcAvailability.Controls.Add(Me.chkAutoAvailability)
        Me.lcAvailability.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcAvailability.Location = New System.Drawing.Point(0, 0)
        Me.lcAvailability.Name = "lcAvailability"
        Me.lcAvailability.Root = Me.LayoutControlGroup2
        Me.lcAvailability.Size = New System.Drawing.Size(401, 162)
        Me.lcAvailability.TabIndex = 0
        Me.lcAvailability.Text = "LayoutControl1"
        '
        'tbAvailability
        '
        Me.tbAvailability.EditValue = 30
        Me.tbAvailability.Location = New System.Drawing.Point(119, 72)
        Me.tbAvailability.Name = "tbAvailability"
        Me.tbAvailability.Properties.LargeChange = 30
        Me.tbAvailability.Properties.Maximum = 300
        Me.tbAvailability.Properties.Minimum = 30
        Me.tbAvailability.Properties.SmallChange = 30
        Me.tbAvailability.Properties.TickFrequency = 30
        Me.tbAvailability.Size = New System.Drawing.Size(276, 45)
        Me.tbAvailability.StyleController = Me.lcAvailability
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = resources.GetString("ToolTipItem1.Text")
        SuperToolTip10.Items.Add(ToolTipTitleItem1)
        SuperToolTip10.Items.Add(ToolTipItem1)
        Me.tbAvailability.SuperTip = SuperToolTip10
        Me.tbAvailability.TabIndex = 7
        Me.tbAvailability.Value = 30
        '
        'cmdStopAvailability
        '
        Me.cmdStopAvailability.Location = New System.Drawing.Point(203, 36)
        Me.cmdStopAvailability.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopAvailability.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopAvailability.Name = "cmdStopAvailability"
        Me.cmdStopAvailability.Size = New System.Drawing.Size(185, 25)
        Me.cmdStopAvailability.StyleController = Me.lcAvailability
        Me.cmdStopAvailability.TabIndex = 6
        Me.cmdStopAvailability.Text = "Stop Worker"
        '
        'cmdStartAvailability
        '
        Me.cmdStartAvailability.Location = New System.Drawing.Point(7, 36)
        Me.cmdStartAvailability.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartAvailability.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartAvailability.Name = "cmdStartAvailability"
        Me.cmdStartAvailability.Size = New System.Drawing.Size(185, 25)
        Me.cmdStartAvailability.StyleController = Me.lcAvailability
        Me.cmdStartAvailability.TabIndex = 5
        Me.cmdStartAvailability.Text = "Start Worker"
        '
        'chkAutoAvailability
        '
        Me.chkAutoAvailability.Location = New System.Drawing.Point(7, 7)
        Me.chkAutoAvailability.Name = "chkAutoAvailability"
        Me.chkAutoAvailability.Properties.Caption = "Start Automatically"
        Me.chkAutoAvailability.Size = New System.Drawing.Size(388, 18)
        Me.chkAutoAvailability.StyleController = Me.lcAvailability
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "Instructs Dordalin Rex to automatically start the Availability Worker."
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        SuperToolTip3.Items.Add(ToolTipItem23)
        Me.chkAutoAvailability.SuperTip = SuperToolTip3
        Me.chkAutoAvailability.TabIndex = 4
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.labIntervalAvailability})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(401, 162)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkAutoAvailability
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(399, 29)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdStartAvailability
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(196, 36)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdStopAvailability
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(196, 29)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(203, 36)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'labIntervalAvailability
        '
        Me.labIntervalAvailability.Control = Me.tbAvailability
        Me.labIntervalAvailability.CustomizationFormText = "LayoutControlItem7"
        Me.labIntervalAvailability.Location = New System.Drawing.Point(0, 65)
        Me.labIntervalAvailability.Name = "labIntervalAvailability"
        Me.labIntervalAvailability.Size = New System.Drawing.Size(399, 95)
        Me.labIntervalAvailability.Text = "Interval (30 seconds):"
        Me.labIntervalAvailability.TextLocation = DevExpress.Utils.Locations.Left
        Me.labIntervalAvailability.TextSize = New System.Drawing.Size(107, 20)
        '
        'tabMonitoring
        '
        Me.tabMonitoring.Controls.Add(Me.lcMonitoring)
        Me.tabMonitoring.Name = "tabMonitoring"
        Me.tabMonitoring.Size = New System.Drawing.Size(401, 161)
        Me.tabMonitoring.Text = "Monitoring"
        '
        'lcMonitoring
        '
        Me.lcMonitoring.Controls.Add(Me.cmdResetSmartPolling)
        Me.lcMonitoring.Controls.Add(Me.chkSmartPolling)
        Me.lcMonitoring.Controls.Add(Me.tbMonitoring)
        Me.lcMonitoring.Controls.Add(Me.cmdStopMonitoring)
        Me.lcMonitoring.Controls.Add(Me.cmdStartMonitoring)
        Me.lcMonitoring.Controls.Add(Me.chkAutoMonitoring)
        Me.lcMonitoring.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMonitoring.Location = New System.Drawing.Point(0, 0)
        Me.lcMonitoring.Name = "lcMonitoring"
        Me.lcMonitoring.Root = Me.LayoutControlGroup3
        Me.lcMonitoring.Size = New System.Drawing.Size(401, 161)
        Me.lcMonitoring.TabIndex = 0
        Me.lcMonitoring.Text = "LayoutControl1"
        '
        'cmdResetSmartPolling
        '
        Me.cmdResetSmartPolling.Location = New System.Drawing.Point(310, 128)
        Me.cmdResetSmartPolling.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdResetSmartPolling.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdResetSmartPolling.Name = "cmdResetSmartPolling"
        Me.cmdResetSmartPolling.Size = New System.Drawing.Size(85, 25)
        Me.cmdResetSmartPolling.StyleController = Me.lcMonitoring
        Me.cmdResetSmartPolling.TabIndex = 9
        Me.cmdResetSmartPolling.Text = "Reset All Nodes"
        '
        'chkSmartPolling
        '
        Me.chkSmartPolling.Location = New System.Drawing.Point(7, 128)
        Me.chkSmartPolling.Name = "chkSmartPolling"
        Me.chkSmartPolling.Properties.Caption = "Enable Smart-Polling"
        Me.chkSmartPolling.Size = New System.Drawing.Size(292, 18)
        Me.chkSmartPolling.StyleController = Me.lcMonitoring
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = resources.GetString("ToolTipItem3.Text")
        SuperToolTip4.Items.Add(ToolTipTitleItem3)
        SuperToolTip4.Items.Add(ToolTipItem24)
        Me.chkSmartPolling.SuperTip = SuperToolTip4
        Me.chkSmartPolling.TabIndex = 8
        '
        'tbMonitoring
        '
        Me.tbMonitoring.EditValue = 60
        Me.tbMonitoring.Location = New System.Drawing.Point(119, 72)
        Me.tbMonitoring.Name = "tbMonitoring"
        Me.tbMonitoring.Properties.LargeChange = 30
        Me.tbMonitoring.Properties.Maximum = 300
        Me.tbMonitoring.Properties.Minimum = 60
        Me.tbMonitoring.Properties.SmallChange = 30
        Me.tbMonitoring.Properties.TickFrequency = 30
        Me.tbMonitoring.Size = New System.Drawing.Size(276, 45)
        Me.tbMonitoring.StyleController = Me.lcMonitoring
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = resources.GetString("ToolTipItem4.Text")
        SuperToolTip5.Items.Add(ToolTipTitleItem4)
        SuperToolTip5.Items.Add(ToolTipItem25)
        Me.tbMonitoring.SuperTip = SuperToolTip5
        Me.tbMonitoring.TabIndex = 7
        Me.tbMonitoring.Value = 60
        '
        'cmdStopMonitoring
        '
        Me.cmdStopMonitoring.Location = New System.Drawing.Point(203, 36)
        Me.cmdStopMonitoring.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopMonitoring.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopMonitoring.Name = "cmdStopMonitoring"
        Me.cmdStopMonitoring.Size = New System.Drawing.Size(185, 25)
        Me.cmdStopMonitoring.StyleController = Me.lcMonitoring
        Me.cmdStopMonitoring.TabIndex = 6
        Me.cmdStopMonitoring.Text = "Stop Worker"
        '
        'cmdStartMonitoring
        '
        Me.cmdStartMonitoring.Location = New System.Drawing.Point(7, 36)
        Me.cmdStartMonitoring.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartMonitoring.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartMonitoring.Name = "cmdStartMonitoring"
        Me.cmdStartMonitoring.Size = New System.Drawing.Size(185, 25)
        Me.cmdStartMonitoring.StyleController = Me.lcMonitoring
        Me.cmdStartMonitoring.TabIndex = 5
        Me.cmdStartMonitoring.Text = "Start Worker"
        '
        'chkAutoMonitoring
        '
        Me.chkAutoMonitoring.Location = New System.Drawing.Point(7, 7)
        Me.chkAutoMonitoring.Name = "chkAutoMonitoring"
        Me.chkAutoMonitoring.Properties.Caption = "Start Automatically"
        Me.chkAutoMonitoring.Size = New System.Drawing.Size(388, 18)
        Me.chkAutoMonitoring.StyleController = Me.lcMonitoring
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        ToolTipItem26.LeftIndent = 6
        ToolTipItem26.Text = "Instructs Dordalin Rex to automatically start the Monitoring Worker."
        SuperToolTip6.Items.Add(ToolTipTitleItem5)
        SuperToolTip6.Items.Add(ToolTipItem26)
        Me.chkAutoMonitoring.SuperTip = SuperToolTip6
        Me.chkAutoMonitoring.TabIndex = 4
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.labIntervalMonitoring, Me.LayoutControlItem14, Me.LayoutControlItem18})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(401, 161)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkAutoMonitoring
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(399, 29)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdStartMonitoring
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(196, 36)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cmdStopMonitoring
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(196, 29)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(203, 36)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'labIntervalMonitoring
        '
        Me.labIntervalMonitoring.Control = Me.tbMonitoring
        Me.labIntervalMonitoring.CustomizationFormText = "Interval (30 seconds):"
        Me.labIntervalMonitoring.Location = New System.Drawing.Point(0, 65)
        Me.labIntervalMonitoring.Name = "labIntervalMonitoring"
        Me.labIntervalMonitoring.Size = New System.Drawing.Size(399, 56)
        Me.labIntervalMonitoring.Text = "Interval (60 seconds):"
        Me.labIntervalMonitoring.TextLocation = DevExpress.Utils.Locations.Left
        Me.labIntervalMonitoring.TextSize = New System.Drawing.Size(107, 20)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.chkSmartPolling
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 121)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(303, 38)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cmdResetSmartPolling
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(303, 121)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(96, 38)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'tabEvents
        '
        Me.tabEvents.Controls.Add(Me.lcEvents)
        Me.tabEvents.Name = "tabEvents"
        Me.tabEvents.Size = New System.Drawing.Size(401, 161)
        Me.tabEvents.Text = "Events"
        '
        'lcEvents
        '
        Me.lcEvents.Controls.Add(Me.tbEvents)
        Me.lcEvents.Controls.Add(Me.cmdStopEvents)
        Me.lcEvents.Controls.Add(Me.cmdStartEvents)
        Me.lcEvents.Controls.Add(Me.chkAutoEvents)
        Me.lcEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcEvents.Location = New System.Drawing.Point(0, 0)
        Me.lcEvents.Name = "lcEvents"
        Me.lcEvents.Root = Me.LayoutControlGroup4
        Me.lcEvents.Size = New System.Drawing.Size(401, 161)
        Me.lcEvents.TabIndex = 0
        Me.lcEvents.Text = "LayoutControl1"
        '
        'tbEvents
        '
        Me.tbEvents.EditValue = 60
        Me.tbEvents.Location = New System.Drawing.Point(119, 72)
        Me.tbEvents.Name = "tbEvents"
        Me.tbEvents.Properties.LargeChange = 30
        Me.tbEvents.Properties.Maximum = 300
        Me.tbEvents.Properties.Minimum = 60
        Me.tbEvents.Properties.SmallChange = 30
        Me.tbEvents.Properties.TickFrequency = 30
        Me.tbEvents.Size = New System.Drawing.Size(276, 45)
        Me.tbEvents.StyleController = Me.lcEvents
        ToolTipTitleItem6.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = CType(resources.GetObject("ToolTipTitleItem6.Image"), System.Drawing.Image)
        ToolTipTitleItem6.Text = "Dordalin Rex"
        ToolTipItem27.LeftIndent = 6
        ToolTipItem27.Text = resources.GetString("ToolTipItem6.Text")
        SuperToolTip7.Items.Add(ToolTipTitleItem6)
        SuperToolTip7.Items.Add(ToolTipItem27)
        Me.tbEvents.SuperTip = SuperToolTip7
        Me.tbEvents.TabIndex = 7
        Me.tbEvents.Value = 60
        '
        'cmdStopEvents
        '
        Me.cmdStopEvents.Location = New System.Drawing.Point(203, 36)
        Me.cmdStopEvents.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopEvents.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopEvents.Name = "cmdStopEvents"
        Me.cmdStopEvents.Size = New System.Drawing.Size(185, 25)
        Me.cmdStopEvents.StyleController = Me.lcEvents
        Me.cmdStopEvents.TabIndex = 6
        Me.cmdStopEvents.Text = "Stop Worker"
        '
        'cmdStartEvents
        '
        Me.cmdStartEvents.Location = New System.Drawing.Point(7, 36)
        Me.cmdStartEvents.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartEvents.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartEvents.Name = "cmdStartEvents"
        Me.cmdStartEvents.Size = New System.Drawing.Size(185, 25)
        Me.cmdStartEvents.StyleController = Me.lcEvents
        Me.cmdStartEvents.TabIndex = 5
        Me.cmdStartEvents.Text = "Start Worker"
        '
        'chkAutoEvents
        '
        Me.chkAutoEvents.Location = New System.Drawing.Point(7, 7)
        Me.chkAutoEvents.Name = "chkAutoEvents"
        Me.chkAutoEvents.Properties.Caption = "Start Automatically"
        Me.chkAutoEvents.Size = New System.Drawing.Size(388, 18)
        Me.chkAutoEvents.StyleController = Me.lcEvents
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        ToolTipItem28.LeftIndent = 6
        ToolTipItem28.Text = "Instructs Dordalin Rex to automatically start the Events Worker."
        SuperToolTip8.Items.Add(ToolTipTitleItem7)
        SuperToolTip8.Items.Add(ToolTipItem28)
        Me.chkAutoEvents.SuperTip = SuperToolTip8
        Me.chkAutoEvents.TabIndex = 4
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.labIntervalEvents})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(401, 161)
        Me.LayoutControlGroup4.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.chkAutoEvents
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(399, 29)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.cmdStartEvents
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(196, 36)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cmdStopEvents
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(196, 29)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(203, 36)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'labIntervalEvents
        '
        Me.labIntervalEvents.Control = Me.tbEvents
        Me.labIntervalEvents.CustomizationFormText = "Interval (30 seconds):"
        Me.labIntervalEvents.Location = New System.Drawing.Point(0, 65)
        Me.labIntervalEvents.Name = "labIntervalEvents"
        Me.labIntervalEvents.Size = New System.Drawing.Size(399, 94)
        Me.labIntervalEvents.Text = "Interval (60 seconds):"
        Me.labIntervalEvents.TextLocation = DevExpress.Utils.Locations.Left
        Me.labIntervalEvents.TextSize = New System.Drawing.Size(107, 20)
        '
        'tabDiscovery
        '
        Me.tabDiscovery.Controls.Add(Me.lcDiscovery)
        Me.tabDiscovery.Name = "tabDiscovery"
        Me.tabDiscovery.Size = New System.Drawing.Size(401, 161)
        Me.tabDiscovery.Text = "Discovery"
        '
        'lcDiscovery
        '
        Me.lcDiscovery.Controls.Add(Me.tbDiscovery)
        Me.lcDiscovery.Controls.Add(Me.cmdStopDiscovery)
        Me.lcDiscovery.Controls.Add(Me.cmdStartDiscovery)
        Me.lcDiscovery.Controls.Add(Me.chkAutoDiscovery)
        Me.lcDiscovery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcDiscovery.Location = New System.Drawing.Point(0, 0)
        Me.lcDiscovery.Name = "lcDiscovery"
        Me.lcDiscovery.Root = Me.LayoutControlGroup5
        Me.lcDiscovery.Size = New System.Drawing.Size(401, 161)
        Me.lcDiscovery.TabIndex = 0
        Me.lcDiscovery.Text = "LayoutControl1"
        '
        'tbDiscovery
        '
        Me.tbDiscovery.EditValue = 6
        Me.tbDiscovery.Location = New System.Drawing.Point(107, 72)
        Me.tbDiscovery.Name = "tbDiscovery"
        Me.tbDiscovery.Properties.LargeChange = 4
        Me.tbDiscovery.Properties.Maximum = 168
        Me.tbDiscovery.Properties.Minimum = 4
        Me.tbDiscovery.Properties.SmallChange = 4
        Me.tbDiscovery.Properties.TickFrequency = 4
        Me.tbDiscovery.Size = New System.Drawing.Size(288, 45)
        Me.tbDiscovery.StyleController = Me.lcDiscovery
        ToolTipTitleItem8.Appearance.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = CType(resources.GetObject("ToolTipTitleItem8.Image"), System.Drawing.Image)
        ToolTipTitleItem8.Text = "Dordalin Rex"
        ToolTipItem29.LeftIndent = 6
        ToolTipItem29.Text = "Configures how often the Discovery Worker will run."
        SuperToolTip2.Items.Add(ToolTipTitleItem8)
        SuperToolTip2.Items.Add(ToolTipItem29)
        Me.tbDiscovery.SuperTip = SuperToolTip2
        Me.tbDiscovery.TabIndex = 7
        Me.tbDiscovery.Value = 6
        '
        'cmdStopDiscovery
        '
        Me.cmdStopDiscovery.Location = New System.Drawing.Point(203, 36)
        Me.cmdStopDiscovery.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopDiscovery.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopDiscovery.Name = "cmdStopDiscovery"
        Me.cmdStopDiscovery.Size = New System.Drawing.Size(185, 25)
        Me.cmdStopDiscovery.StyleController = Me.lcDiscovery
        Me.cmdStopDiscovery.TabIndex = 6
        Me.cmdStopDiscovery.Text = "Stop Worker"
        '
        'cmdStartDiscovery
        '
        Me.cmdStartDiscovery.Location = New System.Drawing.Point(7, 36)
        Me.cmdStartDiscovery.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartDiscovery.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartDiscovery.Name = "cmdStartDiscovery"
        Me.cmdStartDiscovery.Size = New System.Drawing.Size(185, 25)
        Me.cmdStartDiscovery.StyleController = Me.lcDiscovery
        Me.cmdStartDiscovery.TabIndex = 5
        Me.cmdStartDiscovery.Text = "Start Worker"
        '
        'chkAutoDiscovery
        '
        Me.chkAutoDiscovery.Location = New System.Drawing.Point(7, 7)
        Me.chkAutoDiscovery.Name = "chkAutoDiscovery"
        Me.chkAutoDiscovery.Properties.Caption = "Start Automatically"
        Me.chkAutoDiscovery.Size = New System.Drawing.Size(388, 18)
        Me.chkAutoDiscovery.StyleController = Me.lcDiscovery
        ToolTipTitleItem9.Appearance.Image = CType(resources.GetObject("resource.Image8"), System.Drawing.Image)
        ToolTipTitleItem9.Appearance.Options.UseImage = True
        ToolTipTitleItem9.Image = CType(resources.GetObject("ToolTipTitleItem9.Image"), System.Drawing.Image)
        ToolTipTitleItem9.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Instructs Dordalin Rex to automatically start the Discovery Worker."
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem2)
        Me.chkAutoDiscovery.SuperTip = SuperToolTip9
        Me.chkAutoDiscovery.TabIndex = 4
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.labIntervalDiscovery})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(401, 161)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Text = "LayoutControlGroup5"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.chkAutoDiscovery
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(399, 29)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cmdStartDiscovery
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(196, 36)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cmdStopDiscovery
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(196, 29)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(203, 36)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'labIntervalDiscovery
        '
        Me.labIntervalDiscovery.Control = Me.tbDiscovery
        Me.labIntervalDiscovery.CustomizationFormText = "Interval (7 days):"
        Me.labIntervalDiscovery.Location = New System.Drawing.Point(0, 65)
        Me.labIntervalDiscovery.Name = "labIntervalDiscovery"
        Me.labIntervalDiscovery.Size = New System.Drawing.Size(399, 94)
        Me.labIntervalDiscovery.Text = "Interval (12 hours):"
        Me.labIntervalDiscovery.TextLocation = DevExpress.Utils.Locations.Left
        Me.labIntervalDiscovery.TextSize = New System.Drawing.Size(95, 20)
        '
        'tabCleanup
        '
        Me.tabCleanup.Controls.Add(Me.lcCleanup)
        Me.tabCleanup.Name = "tabCleanup"
        Me.tabCleanup.Size = New System.Drawing.Size(401, 161)
        Me.tabCleanup.Text = "Cleanup"
        '
        'lcCleanup
        '
        Me.lcCleanup.Controls.Add(Me.tbCleanup)
        Me.lcCleanup.Controls.Add(Me.cmdStopCleanup)
        Me.lcCleanup.Controls.Add(Me.cmdStartCleanup)
        Me.lcCleanup.Controls.Add(Me.chkAutoCleanup)
        Me.lcCleanup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcCleanup.Location = New System.Drawing.Point(0, 0)
        Me.lcCleanup.Name = "lcCleanup"
        Me.lcCleanup.Root = Me.LayoutControlGroup6
        Me.lcCleanup.Size = New System.Drawing.Size(401, 161)
        Me.lcCleanup.TabIndex = 0
        Me.lcCleanup.Text = "LayoutControl1"
        '
        'tbCleanup
        '
        Me.tbCleanup.EditValue = 1
        Me.tbCleanup.Location = New System.Drawing.Point(111, 72)
        Me.tbCleanup.Name = "tbCleanup"
        Me.tbCleanup.Properties.Maximum = 30
        Me.tbCleanup.Properties.Minimum = 1
        Me.tbCleanup.Size = New System.Drawing.Size(284, 45)
        Me.tbCleanup.StyleController = Me.lcCleanup
        ToolTipTitleItem10.Appearance.Image = CType(resources.GetObject("resource.Image9"), System.Drawing.Image)
        ToolTipTitleItem10.Appearance.Options.UseImage = True
        ToolTipTitleItem10.Image = CType(resources.GetObject("ToolTipTitleItem10.Image"), System.Drawing.Image)
        ToolTipTitleItem10.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Configures how often the Cleanup Worker will run. In general, this setting should" & _
            " not need to be changed. It is included for debugging purposes only."
        SuperToolTip11.Items.Add(ToolTipTitleItem10)
        SuperToolTip11.Items.Add(ToolTipItem3)
        Me.tbCleanup.SuperTip = SuperToolTip11
        Me.tbCleanup.TabIndex = 7
        Me.tbCleanup.Value = 1
        '
        'cmdStopCleanup
        '
        Me.cmdStopCleanup.Location = New System.Drawing.Point(203, 36)
        Me.cmdStopCleanup.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopCleanup.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopCleanup.Name = "cmdStopCleanup"
        Me.cmdStopCleanup.Size = New System.Drawing.Size(185, 25)
        Me.cmdStopCleanup.StyleController = Me.lcCleanup
        Me.cmdStopCleanup.TabIndex = 6
        Me.cmdStopCleanup.Text = "Stop Worker"
        '
        'cmdStartCleanup
        '
        Me.cmdStartCleanup.Location = New System.Drawing.Point(7, 36)
        Me.cmdStartCleanup.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartCleanup.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartCleanup.Name = "cmdStartCleanup"
        Me.cmdStartCleanup.Size = New System.Drawing.Size(185, 25)
        Me.cmdStartCleanup.StyleController = Me.lcCleanup
        Me.cmdStartCleanup.TabIndex = 5
        Me.cmdStartCleanup.Text = "Start Worker"
        '
        'chkAutoCleanup
        '
        Me.chkAutoCleanup.Location = New System.Drawing.Point(7, 7)
        Me.chkAutoCleanup.Name = "chkAutoCleanup"
        Me.chkAutoCleanup.Properties.Caption = "Start Automatically"
        Me.chkAutoCleanup.Size = New System.Drawing.Size(388, 18)
        Me.chkAutoCleanup.StyleController = Me.lcCleanup
        ToolTipTitleItem11.Appearance.Image = CType(resources.GetObject("resource.Image10"), System.Drawing.Image)
        ToolTipTitleItem11.Appearance.Options.UseImage = True
        ToolTipTitleItem11.Image = CType(resources.GetObject("ToolTipTitleItem11.Image"), System.Drawing.Image)
        ToolTipTitleItem11.Text = "Dordalin Rex"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Instructs Dordalin Rex to automatically start the Cleanup Worker."
        SuperToolTip1.Items.Add(ToolTipTitleItem11)
        SuperToolTip1.Items.Add(ToolTipItem4)
        Me.chkAutoCleanup.SuperTip = SuperToolTip1
        Me.chkAutoCleanup.TabIndex = 4
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.labIntervalCleanup})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(401, 161)
        Me.LayoutControlGroup6.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Text = "LayoutControlGroup6"
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.chkAutoCleanup
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem19"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(399, 29)
        Me.LayoutControlItem19.Text = "LayoutControlItem19"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.cmdStartCleanup
        Me.LayoutControlItem20.CustomizationFormText = "LayoutControlItem20"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(196, 36)
        Me.LayoutControlItem20.Text = "LayoutControlItem20"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextToControlDistance = 0
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.cmdStopCleanup
        Me.LayoutControlItem21.CustomizationFormText = "LayoutControlItem21"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(196, 29)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(203, 36)
        Me.LayoutControlItem21.Text = "LayoutControlItem21"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem21.TextToControlDistance = 0
        Me.LayoutControlItem21.TextVisible = False
        '
        'labIntervalCleanup
        '
        Me.labIntervalCleanup.Control = Me.tbCleanup
        Me.labIntervalCleanup.CustomizationFormText = "Interval (10 minutes):"
        Me.labIntervalCleanup.Location = New System.Drawing.Point(0, 65)
        Me.labIntervalCleanup.Name = "labIntervalCleanup"
        Me.labIntervalCleanup.Size = New System.Drawing.Size(399, 94)
        Me.labIntervalCleanup.Text = "Interval (1 minutes):"
        Me.labIntervalCleanup.TextLocation = DevExpress.Utils.Locations.Left
        Me.labIntervalCleanup.TextSize = New System.Drawing.Size(99, 20)
        '
        'tabReporting
        '
        Me.tabReporting.Controls.Add(Me.lcReporting)
        Me.tabReporting.Name = "tabReporting"
        Me.tabReporting.Size = New System.Drawing.Size(401, 161)
        Me.tabReporting.Text = "Reporting"
        '
        'lcReporting
        '
        Me.lcReporting.Controls.Add(Me.LabelControl1)
        Me.lcReporting.Controls.Add(Me.cmdStopReporting)
        Me.lcReporting.Controls.Add(Me.cmdStartReporting)
        Me.lcReporting.Controls.Add(Me.chkAutoReporting)
        Me.lcReporting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcReporting.Location = New System.Drawing.Point(0, 0)
        Me.lcReporting.Name = "lcReporting"
        Me.lcReporting.Root = Me.LayoutControlGroup7
        Me.lcReporting.Size = New System.Drawing.Size(401, 161)
        Me.lcReporting.TabIndex = 0
        Me.lcReporting.Text = "LayoutControl1"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(7, 72)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(375, 13)
        Me.LabelControl1.StyleController = Me.lcReporting
        Me.LabelControl1.TabIndex = 7
        Me.LabelControl1.Text = "The Reporting Worker interval is handled internally for scheduling purposes."
        '
        'cmdStopReporting
        '
        Me.cmdStopReporting.Location = New System.Drawing.Point(203, 36)
        Me.cmdStopReporting.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopReporting.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStopReporting.Name = "cmdStopReporting"
        Me.cmdStopReporting.Size = New System.Drawing.Size(185, 25)
        Me.cmdStopReporting.StyleController = Me.lcReporting
        Me.cmdStopReporting.TabIndex = 6
        Me.cmdStopReporting.Text = "Stop Worker"
        '
        'cmdStartReporting
        '
        Me.cmdStartReporting.Location = New System.Drawing.Point(7, 36)
        Me.cmdStartReporting.MaximumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartReporting.MinimumSize = New System.Drawing.Size(185, 25)
        Me.cmdStartReporting.Name = "cmdStartReporting"
        Me.cmdStartReporting.Size = New System.Drawing.Size(185, 25)
        Me.cmdStartReporting.StyleController = Me.lcReporting
        Me.cmdStartReporting.TabIndex = 5
        Me.cmdStartReporting.Text = "Start Worker"
        '
        'chkAutoReporting
        '
        Me.chkAutoReporting.Location = New System.Drawing.Point(7, 7)
        Me.chkAutoReporting.Name = "chkAutoReporting"
        Me.chkAutoReporting.Properties.Caption = "Start Automatically"
        Me.chkAutoReporting.Size = New System.Drawing.Size(388, 18)
        Me.chkAutoReporting.StyleController = Me.lcReporting
        ToolTipTitleItem12.Appearance.Image = CType(resources.GetObject("resource.Image11"), System.Drawing.Image)
        ToolTipTitleItem12.Appearance.Options.UseImage = True
        ToolTipTitleItem12.Image = CType(resources.GetObject("ToolTipTitleItem12.Image"), System.Drawing.Image)
        ToolTipTitleItem12.Text = "Dordalin Rex"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Instructs Dordalin Rex to automatically start the Reporting Worker."
        SuperToolTip12.Items.Add(ToolTipTitleItem12)
        SuperToolTip12.Items.Add(ToolTipItem5)
        Me.chkAutoReporting.SuperTip = SuperToolTip12
        Me.chkAutoReporting.TabIndex = 4
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem10})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(401, 161)
        Me.LayoutControlGroup7.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup7.Text = "LayoutControlGroup7"
        Me.LayoutControlGroup7.TextVisible = False
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.chkAutoReporting
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem23"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(399, 29)
        Me.LayoutControlItem23.Text = "LayoutControlItem23"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.cmdStartReporting
        Me.LayoutControlItem24.CustomizationFormText = "LayoutControlItem24"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(196, 36)
        Me.LayoutControlItem24.Text = "LayoutControlItem24"
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.cmdStopReporting
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(196, 29)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(203, 36)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.LabelControl1
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 65)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(399, 94)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem1, Me.LayoutControlItem2, Me.LayoutControlItem3})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(423, 241)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.tabCtrlMain
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(421, 203)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 203)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(229, 36)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdAccept
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(229, 203)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdCancel
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(325, 203)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'frmWorkerCtrl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(423, 241)
        Me.Controls.Add(Me.lcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorkerCtrl"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Worker Control"
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.tabCtrlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCtrlMain.ResumeLayout(False)
        Me.tabAvailability.ResumeLayout(False)
        CType(Me.lcAvailability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcAvailability.ResumeLayout(False)
        CType(Me.tbAvailability.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAvailability, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoAvailability.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labIntervalAvailability, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMonitoring.ResumeLayout(False)
        CType(Me.lcMonitoring, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMonitoring.ResumeLayout(False)
        CType(Me.chkSmartPolling.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbMonitoring.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbMonitoring, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoMonitoring.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labIntervalMonitoring, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEvents.ResumeLayout(False)
        CType(Me.lcEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcEvents.ResumeLayout(False)
        CType(Me.tbEvents.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbEvents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoEvents.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labIntervalEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabDiscovery.ResumeLayout(False)
        CType(Me.lcDiscovery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcDiscovery.ResumeLayout(False)
        CType(Me.tbDiscovery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbDiscovery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoDiscovery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labIntervalDiscovery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCleanup.ResumeLayout(False)
        CType(Me.lcCleanup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcCleanup.ResumeLayout(False)
        CType(Me.tbCleanup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCleanup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkAutoCleanup.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labIntervalCleanup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabReporting.ResumeLayout(False)
        CType(Me.lcReporting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcReporting.ResumeLayout(False)
        CType(Me.chkAutoReporting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
