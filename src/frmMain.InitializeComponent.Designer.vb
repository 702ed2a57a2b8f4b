' frmMain's InitializeComponent: creates the controls and components that frmMain.designer.vb declares and joins them.
Partial Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.DefaultLookAndFeel = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.rcMain = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.rpSystem = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rsbMain = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.tabCtrlMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tabNode = New DevExpress.XtraTab.XtraTabPage()
        Me.tabCtrlNode = New DevExpress.XtraTab.XtraTabControl()
        Me.tabNodeExplorer = New DevExpress.XtraTab.XtraTabPage()
        Me.tabNodeAtAGlance = New DevExpress.XtraTab.XtraTabPage()
        Me.tabGroup = New DevExpress.XtraTab.XtraTabPage()
        Me.tabNodeEvents = New DevExpress.XtraTab.XtraTabPage()
        Me.tabCtrlGroup = New DevExpress.XtraTab.XtraTabControl()
        Me.tabGroupExplorer = New DevExpress.XtraTab.XtraTabPage()
        Me.tabGroupAtAGlance = New DevExpress.XtraTab.XtraTabPage()
        Me.tabNotifications = New DevExpress.XtraTab.XtraTabPage()
        Me.tabReporting = New DevExpress.XtraTab.XtraTabPage()
        Me.tabCtrlReporting = New DevExpress.XtraTab.XtraTabControl()
        Me.tabReportingDefinitions = New DevExpress.XtraTab.XtraTabPage()
        Me.tabReportingSchedule = New DevExpress.XtraTab.XtraTabPage()
        Me.labSelection = New DevExpress.XtraBars.BarStaticItem()
        Me.progMain = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.niMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.components.Add(Me.niMain)
        Me.rpGroups = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpNotifications = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.img_rcSmall = New DevExpress.Utils.ImageCollection(Me.components)
        Me.img_rcLarge = New DevExpress.Utils.ImageCollection(Me.components)
        Me.rpgWorkers = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgLogs = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgOptions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.img_navLarge = New DevExpress.Utils.ImageCollection(Me.components)
        Me.img_navSmall = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DefaultToolTipController = New DevExpress.Utils.DefaultToolTipController(Me.components)
        Me.rpNodes = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.tabCtrlNotifications = New DevExpress.XtraTab.XtraTabControl()
        Me.tabNotificationsActive = New DevExpress.XtraTab.XtraTabPage()
        Me.tabNotificationsRecent = New DevExpress.XtraTab.XtraTabPage()
        Me.tlNodeExplorer = New DevExpress.XtraTreeList.TreeList()
        Me.labProgAvailability = New DevExpress.XtraBars.BarEditItem()
        Me.progAvailability = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.labProgMonitoring = New DevExpress.XtraBars.BarEditItem()
        Me.progMonitoring = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.labProgEvents = New DevExpress.XtraBars.BarEditItem()
        Me.progEvents = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.labProgDiscovery = New DevExpress.XtraBars.BarEditItem()
        Me.progDiscovery = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.labProgCleanup = New DevExpress.XtraBars.BarEditItem()
        Me.progCleanup = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.labProgReporting = New DevExpress.XtraBars.BarEditItem()
        Me.progReporting = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.cmdWorkerControl = New DevExpress.XtraBars.BarButtonItem()
        Me.tmAvailability = New System.Windows.Forms.Timer(Me.components)
        Me.tmMonitoring = New System.Windows.Forms.Timer(Me.components)
        Me.tmEvents = New System.Windows.Forms.Timer(Me.components)
        Me.tmDiscovery = New System.Windows.Forms.Timer(Me.components)
        Me.tmCleanup = New System.Windows.Forms.Timer(Me.components)
        Me.tmReporting = New System.Windows.Forms.Timer(Me.components)
        Me.bwAvailability = New System.ComponentModel.BackgroundWorker()
        Me.bwMonitoring = New System.ComponentModel.BackgroundWorker()
        Me.bwEvents = New System.ComponentModel.BackgroundWorker()
        Me.bwDiscovery = New System.ComponentModel.BackgroundWorker()
        Me.bwCleanup = New System.ComponentModel.BackgroundWorker()
        Me.bwReporting = New System.ComponentModel.BackgroundWorker()
        Me.cmdViewLogs = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPurgeLogs = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdSystemOptions = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPingOptions = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdMonitoringOptions = New DevExpress.XtraBars.BarButtonItem()
        Me.progHealth = New DevExpress.XtraEditors.Repository.RepositoryItemProgressBar()
        Me.cmdMailServers = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdGroupAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdGroupRemove = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdGroupProperties = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdGroupRename = New DevExpress.XtraBars.BarButtonItem()
        Me.rpgGroupManagement = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgGroupOutput = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgNodeManagement = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgNodeOutput = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdGroupStartMonitoring = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdGroupStopMonitoring = New DevExpress.XtraBars.BarButtonItem()
        Me.rpgGroupMonitoring = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpgNodeMonitoring = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdNodeAdd = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeRemove = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeRename = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeStartMonitoring = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeStopMonitoring = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdGroupHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeHTML = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdBrandingOptions = New DevExpress.XtraBars.BarButtonItem()
        Me.pgAbout = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdDordalinRex = New DevExpress.XtraBars.BarButtonItem()
        Me.tlcObject = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.tlcData = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.imgNodeExplorer = New DevExpress.Utils.ImageCollection(Me.components)
        Me.pgActions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdRolePatternEditor = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeOverrides = New DevExpress.XtraBars.BarButtonItem()
        Me.tabBrowser = New DevExpress.XtraTab.XtraTabPage()
        Me.lcBrowser = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.cmdBrowserGo = New DevExpress.XtraEditors.SimpleButton()
        Me.txtURL = New DevExpress.XtraEditors.TextEdit()
        Me.cmdBrowserEmail = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBrowserSave = New DevExpress.XtraEditors.SimpleButton()
        Me.wbMain = New System.Windows.Forms.WebBrowser()
        Me.cmdBrowserPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdBrowserForward = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.imgBrowser = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdPingNode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdRebootNode = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdNodeServices = New DevExpress.XtraBars.BarButtonItem()
        Me.gcGroupExplorer = New DevExpress.XtraGrid.GridControl()
        Me.viewGroupExplorer = New DevExpress.XtraGrid.Views.Layout.LayoutView()
        Me.LayoutViewCard1 = New DevExpress.XtraGrid.Views.Layout.LayoutViewCard()
        Me.cmGroupExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdGroupExplorerPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGroupExplorerHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGroupExplorerTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmNodeExplorer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdNEExportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNEExportHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNEExportTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNEExpand = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNECollapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdNodeProcesses = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdManageProcessKeys = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdControlNode = New DevExpress.XtraBars.BarButtonItem()
        Me.rpgAlertManagement = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdManageContacts = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdManageAlertProfiles = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdManageThresholdSets = New DevExpress.XtraBars.BarButtonItem()
        Me.cmChAvailability = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChDisks = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChCPU = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChMemory = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChRoundtrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChDiskTrend = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChCPUInst = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmChPagefile = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportSnapshot8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRediscover = New DevExpress.XtraBars.BarButtonItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.chGroupAlerts24Hours = New DevExpress.XtraCharts.ChartControl()
        Me.tmPostbox = New System.Windows.Forms.Timer(Me.components)
        Me.bwPostbox = New System.ComponentModel.BackgroundWorker()
        Me.navMain = New DevExpress.XtraNavBar.NavBarControl()
        Me.chGroupHealth = New DevExpress.XtraCharts.ChartControl()
        Me.imgGroupExplorer = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ttcGeneral = New DevExpress.Utils.ToolTipController(Me.components)
        Me.lcNodeAtAGlance = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.chDiskTrend = New DevExpress.XtraCharts.ChartControl()
        Me.chDisks = New DevExpress.XtraCharts.ChartControl()
        Me.chPagefile = New DevExpress.XtraCharts.ChartControl()
        Me.chMemory = New DevExpress.XtraCharts.ChartControl()
        Me.chCPUInst = New DevExpress.XtraCharts.ChartControl()
        Me.chCPU = New DevExpress.XtraCharts.ChartControl()
        Me.chRoundTrip = New DevExpress.XtraCharts.ChartControl()
        Me.chAvailability = New DevExpress.XtraCharts.ChartControl()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tmAlertsRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcEvents = New DevExpress.XtraGrid.GridControl()
        Me.viewEvents = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.wbEvents = New System.Windows.Forms.WebBrowser()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcAlerts = New DevExpress.XtraGrid.GridControl()
        Me.viewAlerts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.wbAlerts = New System.Windows.Forms.WebBrowser()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.gcRecentAlerts = New DevExpress.XtraGrid.GridControl()
        Me.viewRecentAlerts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.wbRecentAlerts = New System.Windows.Forms.WebBrowser()
        Me.cmdEmailSnapshot6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEmailSnapshot1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmNodeEvents = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmBrowser = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdBrowserCMBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBrowserCMForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBrowserCMPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBrowserCMSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBrowserCMEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmWBEvents = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdCMEventsWBBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEventsWBForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEventsWBPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEventsWBSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEventsWBEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmWBAlerts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdCMAlertsWBBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMAlertsWBForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMAlertsWBPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMAlertsWBSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMAlertsWBEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmWBRecentAlerts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdCMRecentAlertsWBBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMRecentAlertsWBForward = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMRecentAlertsWBPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMRecentAlertsWBSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMRecentAlertsWBEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeEventsExportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeEventsExportHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeEventsExportTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdClearAlerts = New DevExpress.XtraBars.BarButtonItem()
        Me.rpgAlertActions = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.cmdEventTriggers = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdPurgeClearedAlerts = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdCMEventsWBCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMAlertsWBCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMRecentAlertsWBCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdBrowserCMCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAlertsToExternal = New DevExpress.XtraBars.BarButtonItem()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.gcGroupAlerts = New DevExpress.XtraGrid.GridControl()
        Me.viewGroupAlerts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdDatabaseConsole = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdRegistration = New DevExpress.XtraBars.BarButtonItem()
        Me.chGroupStress = New DevExpress.XtraCharts.ChartControl()
        Me.ToolTipController1 = New DevExpress.Utils.ToolTipController(Me.components)
        Me.cmGroupAlerts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdG1ExportImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdG1EmailImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmGroupHealth = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdG2ExportImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdG2EmailImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmGroupStress = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdG3ExportImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdG3EmailImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.lcRunReports = New DevExpress.XtraLayout.LayoutControl()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.dlgFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.lcNodeExplorer = New DevExpress.XtraLayout.LayoutControl()
        Me.gcNodeAlerts = New DevExpress.XtraGrid.GridControl()
        Me.viewNodeAlerts = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.chkReportSaveAs = New DevExpress.XtraEditors.CheckEdit()
        Me.dtReportEndTime = New DevExpress.XtraEditors.TimeEdit()
        Me.dtReportEndDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtReportStartTime = New DevExpress.XtraEditors.TimeEdit()
        Me.dtReportStartDate = New DevExpress.XtraEditors.DateEdit()
        Me.rgReportPeriod = New DevExpress.XtraEditors.RadioGroup()
        Me.rgReportType = New DevExpress.XtraEditors.RadioGroup()
        Me.lstReportNode = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lstReportGroup = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lstReportName = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmdReportSchedule = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReportRunNow = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReportRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdReportSave = New DevExpress.XtraEditors.SimpleButton()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.txtReportComment = New DevExpress.XtraEditors.TextEdit()
        Me.txtReportSubject = New DevExpress.XtraEditors.TextEdit()
        Me.lstReportContacts = New DevExpress.XtraEditors.CheckedListBoxControl()
        Me.chkReportEmail = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdReportBrowse = New DevExpress.XtraEditors.SimpleButton()
        Me.txtReportSaveTo = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem38 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem39 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem40 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdReportClear = New DevExpress.XtraEditors.SimpleButton()
        Me.LayoutControlItem41 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.tabNodeEventSummary = New DevExpress.XtraTab.XtraTabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.chNodeEventSummary = New DevExpress.XtraCharts.ChartControl()
        Me.wbNodeEventSummary = New System.Windows.Forms.WebBrowser()
        Me.cmEventSummary = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdEvSummExImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEvSummEmImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmWBEventSummary = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdCMEvSumBack = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEvSumFor = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEvSumPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEvSumSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEvSumCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCMEvSumEmail = New System.Windows.Forms.ToolStripMenuItem()
        Me.imgSchedule = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmAlerts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExpAlertsPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExpAlertsHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExpAlertsTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmRecentAlerts = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExpRAlertsPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExpRAlertsHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExpRAlertsTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExpAlertsXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExpRAlertsXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGroupExplorerXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeEventsExportXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNEExportXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmGroupAlertsList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdGAlListPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGAlListHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGAlListTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGAlListXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmNodeAlertsList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdNAlListPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNAlListHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNAlListTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNAlListXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlSchedule = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.cmReportSchedule = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdSRDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdSRExpand = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdSRCollapse = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdG2PrintImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdG3PrintImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeExplorerPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeAlertsListPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGroupAlertsListPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAlertsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRecentAlertsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdEventsSummaryPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGroupAlertsChPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdGroupExplorerPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdNodeEventsPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCPUInstPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdPagefilePrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCPUPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDiskTrendPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdMemoryPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdRoundtripPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDisksPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdAvailabilityPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportData = New DevExpress.XtraBars.BarButtonItem()
        Me.cmdChartingOptions = New DevExpress.XtraBars.BarButtonItem()
        Me.tmDaysCounter = New System.Windows.Forms.Timer(Me.components)
        Me.bwDaysCounter = New System.ComponentModel.BackgroundWorker()
        Me.lstReportBranding = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LayoutControlItem42 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmdBrowserBack = New DevExpress.XtraEditors.SimpleButton()
        'Bar items
        Me.labSelection.Caption = "Active Group: <> Active Node: <>"
        Me.labSelection.Name = "labSelection"
        Me.labProgAvailability.Caption = "Availability"
        Me.labProgAvailability.Edit = Me.progAvailability
        Me.labProgAvailability.EditValue = 0
        Me.labProgAvailability.Name = "labProgAvailability"
        Me.labProgAvailability.Width = 80
        Me.labProgMonitoring.Caption = "Monitoring"
        Me.labProgMonitoring.Edit = Me.progMonitoring
        Me.labProgMonitoring.EditValue = 0
        Me.labProgMonitoring.Name = "labProgMonitoring"
        Me.labProgMonitoring.Width = 80
        Me.labProgEvents.Caption = "Events"
        Me.labProgEvents.Edit = Me.progEvents
        Me.labProgEvents.EditValue = 0
        Me.labProgEvents.Name = "labProgEvents"
        Me.labProgEvents.Width = 80
        Me.labProgDiscovery.Caption = "Discovery"
        Me.labProgDiscovery.Edit = Me.progDiscovery
        Me.labProgDiscovery.EditValue = 0
        Me.labProgDiscovery.Name = "labProgDiscovery"
        Me.labProgDiscovery.Width = 80
        Me.labProgCleanup.Caption = "Cleanup"
        Me.labProgCleanup.Edit = Me.progCleanup
        Me.labProgCleanup.EditValue = 0
        Me.labProgCleanup.Name = "labProgCleanup"
        Me.labProgCleanup.Width = 80
        Me.labProgReporting.Caption = "Reporting"
        Me.labProgReporting.Edit = Me.progReporting
        Me.labProgReporting.EditValue = 0
        Me.labProgReporting.Name = "labProgReporting"
        Me.labProgReporting.Width = 80
        Me.cmdWorkerControl.Caption = "Worker Control"
        Me.cmdWorkerControl.Name = "cmdWorkerControl"
        Me.cmdViewLogs.Caption = "View Logs"
        Me.cmdViewLogs.Name = "cmdViewLogs"
        Me.cmdPurgeLogs.Caption = "Purge Logs"
        Me.cmdPurgeLogs.Name = "cmdPurgeLogs"
        Me.cmdDatabaseConsole.Caption = "Database Console"
        Me.cmdDatabaseConsole.Name = "cmdDatabaseConsole"
        Me.cmdSystemOptions.Caption = "System Options"
        Me.cmdSystemOptions.Name = "cmdSystemOptions"
        Me.cmdPingOptions.Caption = "Ping Options"
        Me.cmdPingOptions.Name = "cmdPingOptions"
        Me.cmdMonitoringOptions.Caption = "Monitoring Options"
        Me.cmdMonitoringOptions.Name = "cmdMonitoringOptions"
        Me.cmdMailServers.Caption = "Mail Servers"
        Me.cmdMailServers.Name = "cmdMailServers"
        Me.cmdBrandingOptions.Caption = "Branding Options"
        Me.cmdBrandingOptions.Name = "cmdBrandingOptions"
        Me.cmdChartingOptions.Caption = "Charting Options"
        Me.cmdChartingOptions.Name = "cmdChartingOptions"
        Me.cmdRolePatternEditor.Caption = "Role Pattern Editor"
        Me.cmdRolePatternEditor.Name = "cmdRolePatternEditor"
        Me.cmdRegistration.Caption = "Registration"
        Me.cmdRegistration.Name = "cmdRegistration"
        Me.cmdDordalinRex.Caption = "About Dordalin Rex"
        Me.cmdDordalinRex.Name = "cmdDordalinRex"
        Me.cmdGroupAdd.Caption = "Add Group"
        Me.cmdGroupAdd.Name = "cmdGroupAdd"
        Me.cmdGroupRemove.Caption = "Remove Group"
        Me.cmdGroupRemove.Name = "cmdGroupRemove"
        Me.cmdGroupRename.Caption = "Rename Group"
        Me.cmdGroupRename.Name = "cmdGroupRename"
        Me.cmdGroupProperties.Caption = "Group Properties"
        Me.cmdGroupProperties.Name = "cmdGroupProperties"
        Me.cmdGroupStartMonitoring.Caption = "Start Monitoring"
        Me.cmdGroupStartMonitoring.Name = "cmdGroupStartMonitoring"
        Me.cmdGroupStopMonitoring.Caption = "Stop Monitoring"
        Me.cmdGroupStopMonitoring.Name = "cmdGroupStopMonitoring"
        Me.cmdGroupHTML.Caption = "To HTML"
        Me.cmdGroupHTML.Name = "cmdGroupHTML"
        Me.cmdNodeAdd.Caption = "Add Nodes"
        Me.cmdNodeAdd.Name = "cmdNodeAdd"
        Me.cmdNodeRemove.Caption = "Remove Node"
        Me.cmdNodeRemove.Name = "cmdNodeRemove"
        Me.cmdNodeRename.Caption = "Rename Node"
        Me.cmdNodeRename.Name = "cmdNodeRename"
        Me.cmdRediscover.Caption = "Rediscover"
        Me.cmdRediscover.Name = "cmdRediscover"
        Me.cmdNodeOverrides.Caption = "Overrides"
        Me.cmdNodeOverrides.Name = "cmdNodeOverrides"
        Me.cmdNodeStartMonitoring.Caption = "Start Monitoring"
        Me.cmdNodeStartMonitoring.Name = "cmdNodeStartMonitoring"
        Me.cmdNodeStopMonitoring.Caption = "Stop Monitoring"
        Me.cmdNodeStopMonitoring.Name = "cmdNodeStopMonitoring"
        Me.cmdManageProcessKeys.Caption = "Process Keys"
        Me.cmdManageProcessKeys.Name = "cmdManageProcessKeys"
        Me.cmdPingNode.Caption = "Ping"
        Me.cmdPingNode.Name = "cmdPingNode"
        Me.cmdRebootNode.Caption = "Reboot"
        Me.cmdRebootNode.Name = "cmdRebootNode"
        Me.cmdNodeServices.Caption = "Services"
        Me.cmdNodeServices.Name = "cmdNodeServices"
        Me.cmdNodeProcesses.Caption = "Processes"
        Me.cmdNodeProcesses.Name = "cmdNodeProcesses"
        Me.cmdControlNode.Caption = "Remote Control"
        Me.cmdControlNode.Name = "cmdControlNode"
        Me.cmdNodeHTML.Caption = "To HTML"
        Me.cmdNodeHTML.Name = "cmdNodeHTML"
        Me.cmdExportData.Caption = "Export Data"
        Me.cmdExportData.Name = "cmdExportData"
        Me.cmdManageContacts.Caption = "Contacts"
        Me.cmdManageContacts.Name = "cmdManageContacts"
        Me.cmdManageAlertProfiles.Caption = "Alert Profiles"
        Me.cmdManageAlertProfiles.Name = "cmdManageAlertProfiles"
        Me.cmdManageThresholdSets.Caption = "Threshold Sets"
        Me.cmdManageThresholdSets.Name = "cmdManageThresholdSets"
        Me.cmdEventTriggers.Caption = "Event Triggers"
        Me.cmdEventTriggers.Name = "cmdEventTriggers"
        Me.cmdClearAlerts.Caption = "Clear Alerts"
        Me.cmdClearAlerts.Name = "cmdClearAlerts"
        Me.cmdPurgeClearedAlerts.Caption = "Purge Cleared Alerts"
        Me.cmdPurgeClearedAlerts.Name = "cmdPurgeClearedAlerts"
        Me.cmdAlertsToExternal.Caption = "External Alerts"
        Me.cmdAlertsToExternal.Name = "cmdAlertsToExternal"
        Me.progMain.Name = "progMain"
        Me.progHealth.Name = "progHealth"
        Me.progAvailability.Name = "progAvailability"
        Me.progMonitoring.Name = "progMonitoring"
        Me.progEvents.Name = "progEvents"
        Me.progDiscovery.Name = "progDiscovery"
        Me.progCleanup.Name = "progCleanup"
        Me.progReporting.Name = "progReporting"
        'rcMain
        Me.rcMain.Images = Me.img_rcSmall
        Me.rcMain.LargeImages = Me.img_rcLarge
        Me.rcMain.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.labSelection, Me.labProgAvailability, Me.labProgMonitoring, Me.labProgEvents, Me.labProgDiscovery, Me.labProgCleanup, Me.labProgReporting, Me.cmdWorkerControl, Me.cmdViewLogs, Me.cmdPurgeLogs, Me.cmdDatabaseConsole, Me.cmdSystemOptions, Me.cmdPingOptions, Me.cmdMonitoringOptions, Me.cmdMailServers, Me.cmdBrandingOptions, Me.cmdChartingOptions, Me.cmdRolePatternEditor, Me.cmdRegistration, Me.cmdDordalinRex, Me.cmdGroupAdd, Me.cmdGroupRemove, Me.cmdGroupRename, Me.cmdGroupProperties, Me.cmdGroupStartMonitoring, Me.cmdGroupStopMonitoring, Me.cmdGroupHTML, Me.cmdNodeAdd, Me.cmdNodeRemove, Me.cmdNodeRename, Me.cmdRediscover, Me.cmdNodeOverrides, Me.cmdNodeStartMonitoring, Me.cmdNodeStopMonitoring, Me.cmdManageProcessKeys, Me.cmdPingNode, Me.cmdRebootNode, Me.cmdNodeServices, Me.cmdNodeProcesses, Me.cmdControlNode, Me.cmdNodeHTML, Me.cmdExportData, Me.cmdManageContacts, Me.cmdManageAlertProfiles, Me.cmdManageThresholdSets, Me.cmdEventTriggers, Me.cmdClearAlerts, Me.cmdPurgeClearedAlerts, Me.cmdAlertsToExternal})
        Me.rcMain.Name = "rcMain"
        Me.rcMain.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rpSystem, Me.rpGroups, Me.rpNodes, Me.rpNotifications})
        Me.rcMain.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.progMain, Me.progHealth, Me.progAvailability, Me.progMonitoring, Me.progEvents, Me.progDiscovery, Me.progCleanup, Me.progReporting})
        Me.rcMain.StatusBar = Me.rsbMain
        'rpSystem
        Me.rpSystem.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgWorkers, Me.rpgLogs, Me.rpgOptions, Me.pgAbout})
        Me.rpSystem.Name = "rpSystem"
        Me.rpSystem.Text = "System"
        'rpgWorkers
        Me.rpgWorkers.ItemLinks.Add(Me.cmdWorkerControl)
        Me.rpgWorkers.Name = "rpgWorkers"
        Me.rpgWorkers.Text = "Workers"
        'rpgLogs
        Me.rpgLogs.ItemLinks.Add(Me.cmdViewLogs)
        Me.rpgLogs.ItemLinks.Add(Me.cmdPurgeLogs)
        Me.rpgLogs.ItemLinks.Add(Me.cmdDatabaseConsole)
        Me.rpgLogs.Name = "rpgLogs"
        Me.rpgLogs.Text = "Logs"
        'rpgOptions
        Me.rpgOptions.ItemLinks.Add(Me.cmdSystemOptions)
        Me.rpgOptions.ItemLinks.Add(Me.cmdPingOptions)
        Me.rpgOptions.ItemLinks.Add(Me.cmdMonitoringOptions)
        Me.rpgOptions.ItemLinks.Add(Me.cmdMailServers)
        Me.rpgOptions.ItemLinks.Add(Me.cmdBrandingOptions)
        Me.rpgOptions.ItemLinks.Add(Me.cmdChartingOptions)
        Me.rpgOptions.ItemLinks.Add(Me.cmdRolePatternEditor)
        Me.rpgOptions.Name = "rpgOptions"
        Me.rpgOptions.Text = "Options"
        'pgAbout
        Me.pgAbout.ItemLinks.Add(Me.cmdRegistration)
        Me.pgAbout.ItemLinks.Add(Me.cmdDordalinRex)
        Me.pgAbout.Name = "pgAbout"
        Me.pgAbout.Text = "About"
        'rpGroups
        Me.rpGroups.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgGroupManagement, Me.rpgGroupMonitoring, Me.rpgGroupOutput})
        Me.rpGroups.Name = "rpGroups"
        Me.rpGroups.Text = "Groups"
        'rpgGroupManagement
        Me.rpgGroupManagement.ItemLinks.Add(Me.cmdGroupAdd)
        Me.rpgGroupManagement.ItemLinks.Add(Me.cmdGroupRemove)
        Me.rpgGroupManagement.ItemLinks.Add(Me.cmdGroupRename)
        Me.rpgGroupManagement.ItemLinks.Add(Me.cmdGroupProperties)
        Me.rpgGroupManagement.Name = "rpgGroupManagement"
        Me.rpgGroupManagement.Text = "Management"
        'rpgGroupMonitoring
        Me.rpgGroupMonitoring.ItemLinks.Add(Me.cmdGroupStartMonitoring)
        Me.rpgGroupMonitoring.ItemLinks.Add(Me.cmdGroupStopMonitoring)
        Me.rpgGroupMonitoring.Name = "rpgGroupMonitoring"
        Me.rpgGroupMonitoring.Text = "Monitoring"
        'rpgGroupOutput
        Me.rpgGroupOutput.ItemLinks.Add(Me.cmdGroupHTML)
        Me.rpgGroupOutput.Name = "rpgGroupOutput"
        Me.rpgGroupOutput.Text = "Output"
        'rpNodes
        Me.rpNodes.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgNodeManagement, Me.rpgNodeMonitoring, Me.pgActions, Me.rpgNodeOutput})
        Me.rpNodes.Name = "rpNodes"
        Me.rpNodes.Text = "Nodes"
        'rpgNodeManagement
        Me.rpgNodeManagement.ItemLinks.Add(Me.cmdNodeAdd)
        Me.rpgNodeManagement.ItemLinks.Add(Me.cmdNodeRemove)
        Me.rpgNodeManagement.ItemLinks.Add(Me.cmdNodeRename)
        Me.rpgNodeManagement.ItemLinks.Add(Me.cmdRediscover)
        Me.rpgNodeManagement.ItemLinks.Add(Me.cmdNodeOverrides)
        Me.rpgNodeManagement.Name = "rpgNodeManagement"
        Me.rpgNodeManagement.Text = "Management"
        'rpgNodeMonitoring
        Me.rpgNodeMonitoring.ItemLinks.Add(Me.cmdNodeStartMonitoring)
        Me.rpgNodeMonitoring.ItemLinks.Add(Me.cmdNodeStopMonitoring)
        Me.rpgNodeMonitoring.ItemLinks.Add(Me.cmdManageProcessKeys)
        Me.rpgNodeMonitoring.Name = "rpgNodeMonitoring"
        Me.rpgNodeMonitoring.Text = "Monitoring"
        'pgActions
        Me.pgActions.ItemLinks.Add(Me.cmdPingNode)
        Me.pgActions.ItemLinks.Add(Me.cmdRebootNode)
        Me.pgActions.ItemLinks.Add(Me.cmdNodeServices)
        Me.pgActions.ItemLinks.Add(Me.cmdNodeProcesses)
        Me.pgActions.ItemLinks.Add(Me.cmdControlNode)
        Me.pgActions.Name = "pgActions"
        Me.pgActions.Text = "Actions"
        'rpgNodeOutput
        Me.rpgNodeOutput.ItemLinks.Add(Me.cmdNodeHTML)
        Me.rpgNodeOutput.ItemLinks.Add(Me.cmdExportData)
        Me.rpgNodeOutput.Name = "rpgNodeOutput"
        Me.rpgNodeOutput.Text = "Output"
        'rpNotifications
        Me.rpNotifications.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpgAlertManagement, Me.rpgAlertActions})
        Me.rpNotifications.Name = "rpNotifications"
        Me.rpNotifications.Text = "Notifications"
        'rpgAlertManagement
        Me.rpgAlertManagement.ItemLinks.Add(Me.cmdManageContacts)
        Me.rpgAlertManagement.ItemLinks.Add(Me.cmdManageAlertProfiles)
        Me.rpgAlertManagement.ItemLinks.Add(Me.cmdManageThresholdSets)
        Me.rpgAlertManagement.ItemLinks.Add(Me.cmdEventTriggers)
        Me.rpgAlertManagement.Name = "rpgAlertManagement"
        Me.rpgAlertManagement.Text = "Management"
        'rpgAlertActions
        Me.rpgAlertActions.ItemLinks.Add(Me.cmdClearAlerts)
        Me.rpgAlertActions.ItemLinks.Add(Me.cmdPurgeClearedAlerts)
        Me.rpgAlertActions.ItemLinks.Add(Me.cmdAlertsToExternal)
        Me.rpgAlertActions.Name = "rpgAlertActions"
        Me.rpgAlertActions.Text = "Actions"
        'rsbMain
        Me.rsbMain.ItemLinks.Add(Me.labSelection)
        Me.rsbMain.ItemLinks.Add(Me.labProgAvailability)
        Me.rsbMain.ItemLinks.Add(Me.labProgMonitoring)
        Me.rsbMain.ItemLinks.Add(Me.labProgEvents)
        Me.rsbMain.ItemLinks.Add(Me.labProgDiscovery)
        Me.rsbMain.ItemLinks.Add(Me.labProgCleanup)
        Me.rsbMain.ItemLinks.Add(Me.labProgReporting)
        Me.rsbMain.Name = "rsbMain"
        Me.rsbMain.Ribbon = Me.rcMain
        'SplitContainerControl1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.navMain)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.tabCtrlMain)
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1280, 670)
        Me.SplitContainerControl1.SplitterPosition = 220
        'navMain
        Me.navMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.navMain.LargeImages = Me.img_navLarge
        Me.navMain.Name = "navMain"
        Me.navMain.SmallImages = Me.img_navSmall
        'tabCtrlMain
        Me.tabCtrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlMain.Name = "tabCtrlMain"
        Me.tabCtrlMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabNode, Me.tabGroup, Me.tabNotifications, Me.tabReporting, Me.tabBrowser})
        'tabNode
        Me.tabNode.Controls.Add(Me.tabCtrlNode)
        Me.tabNode.Name = "tabNode"
        Me.tabNode.Text = "Node"
        'tabGroup
        Me.tabGroup.Controls.Add(Me.tabCtrlGroup)
        Me.tabGroup.Name = "tabGroup"
        Me.tabGroup.Text = "Group"
        'tabNotifications
        Me.tabNotifications.Controls.Add(Me.tabCtrlNotifications)
        Me.tabNotifications.Name = "tabNotifications"
        Me.tabNotifications.Text = "Notifications"
        'tabReporting
        Me.tabReporting.Controls.Add(Me.tabCtrlReporting)
        Me.tabReporting.Name = "tabReporting"
        Me.tabReporting.Text = "Reporting"
        'tabBrowser
        Me.tabBrowser.Controls.Add(Me.lcBrowser)
        Me.tabBrowser.Name = "tabBrowser"
        Me.tabBrowser.Text = "Browser"
        'tabCtrlNode
        Me.tabCtrlNode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlNode.Name = "tabCtrlNode"
        Me.tabCtrlNode.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabNodeExplorer, Me.tabNodeAtAGlance, Me.tabNodeEvents, Me.tabNodeEventSummary})
        'tabNodeExplorer
        Me.tabNodeExplorer.Controls.Add(Me.lcNodeExplorer)
        Me.tabNodeExplorer.Name = "tabNodeExplorer"
        Me.tabNodeExplorer.Text = "Explorer"
        'tabNodeAtAGlance
        Me.tabNodeAtAGlance.Controls.Add(Me.lcNodeAtAGlance)
        Me.tabNodeAtAGlance.Name = "tabNodeAtAGlance"
        Me.tabNodeAtAGlance.Text = "At A Glance"
        'tabNodeEvents
        Me.tabNodeEvents.Controls.Add(Me.TableLayoutPanel2)
        Me.tabNodeEvents.Name = "tabNodeEvents"
        Me.tabNodeEvents.Text = "Events"
        'tabNodeEventSummary
        Me.tabNodeEventSummary.Controls.Add(Me.TableLayoutPanel5)
        Me.tabNodeEventSummary.Name = "tabNodeEventSummary"
        Me.tabNodeEventSummary.Text = "Event Summary"
        'tabCtrlGroup
        Me.tabCtrlGroup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlGroup.Name = "tabCtrlGroup"
        Me.tabCtrlGroup.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabGroupExplorer, Me.tabGroupAtAGlance})
        'tabGroupExplorer
        Me.tabGroupExplorer.Controls.Add(Me.gcGroupExplorer)
        Me.tabGroupExplorer.Name = "tabGroupExplorer"
        Me.tabGroupExplorer.Text = "Explorer"
        'tabGroupAtAGlance
        Me.tabGroupAtAGlance.Controls.Add(Me.LayoutControl1)
        Me.tabGroupAtAGlance.Name = "tabGroupAtAGlance"
        Me.tabGroupAtAGlance.Text = "At A Glance"
        'tabCtrlNotifications
        Me.tabCtrlNotifications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlNotifications.Name = "tabCtrlNotifications"
        Me.tabCtrlNotifications.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabNotificationsActive, Me.tabNotificationsRecent})
        'tabNotificationsActive
        Me.tabNotificationsActive.Controls.Add(Me.TableLayoutPanel3)
        Me.tabNotificationsActive.Name = "tabNotificationsActive"
        Me.tabNotificationsActive.Text = "Active Alerts"
        'tabNotificationsRecent
        Me.tabNotificationsRecent.Controls.Add(Me.TableLayoutPanel4)
        Me.tabNotificationsRecent.Name = "tabNotificationsRecent"
        Me.tabNotificationsRecent.Text = "Recent Alerts"
        'tabCtrlReporting
        Me.tabCtrlReporting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlReporting.Name = "tabCtrlReporting"
        Me.tabCtrlReporting.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabReportingDefinitions, Me.tabReportingSchedule})
        'tabReportingDefinitions
        Me.tabReportingDefinitions.Controls.Add(Me.lcRunReports)
        Me.tabReportingDefinitions.Name = "tabReportingDefinitions"
        Me.tabReportingDefinitions.Text = "Definitions"
        'tabReportingSchedule
        Me.tabReportingSchedule.Controls.Add(Me.tlSchedule)
        Me.tabReportingSchedule.Name = "tabReportingSchedule"
        Me.tabReportingSchedule.Text = "Schedule"
        'TableLayoutPanel1
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TableLayoutPanel1.Controls.Add(Me.chGroupAlerts24Hours, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chGroupHealth, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chGroupStress, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        'TableLayoutPanel2
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.gcEvents, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.wbEvents, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        'TableLayoutPanel3
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.gcAlerts, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.wbAlerts, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        'TableLayoutPanel4
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.gcRecentAlerts, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.wbRecentAlerts, 0, 1)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        'TableLayoutPanel5
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.chNodeEventSummary, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.wbNodeEventSummary, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        'lcBrowser
        Me.lcBrowser.Controls.Add(Me.cmdBrowserBack)
        Me.lcBrowser.Controls.Add(Me.cmdBrowserForward)
        Me.lcBrowser.Controls.Add(Me.txtURL)
        Me.lcBrowser.Controls.Add(Me.cmdBrowserGo)
        Me.lcBrowser.Controls.Add(Me.cmdBrowserPrint)
        Me.lcBrowser.Controls.Add(Me.cmdBrowserSave)
        Me.lcBrowser.Controls.Add(Me.cmdBrowserEmail)
        Me.lcBrowser.Controls.Add(Me.wbMain)
        Me.lcBrowser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcBrowser.Name = "lcBrowser"
        Me.lcBrowser.Root = Me.LayoutControlGroup1
        'LayoutControlGroup1
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem2, Me.LayoutControlItem1, Me.LayoutControlItem6, Me.LayoutControlItem4, Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1200, 700)
        Me.LayoutControlGroup1.TextVisible = False
        Me.LayoutControlItem8.Control = Me.cmdBrowserBack
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(90, 36)
        Me.LayoutControlItem8.TextVisible = False
        Me.LayoutControlItem7.Control = Me.cmdBrowserForward
        Me.LayoutControlItem7.Location = New System.Drawing.Point(90, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(90, 36)
        Me.LayoutControlItem7.TextVisible = False
        Me.LayoutControlItem2.Control = Me.txtURL
        Me.LayoutControlItem2.Location = New System.Drawing.Point(180, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(660, 36)
        Me.LayoutControlItem2.Text = "Address:"
        Me.LayoutControlItem1.Control = Me.cmdBrowserGo
        Me.LayoutControlItem1.Location = New System.Drawing.Point(840, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(90, 36)
        Me.LayoutControlItem1.TextVisible = False
        Me.LayoutControlItem6.Control = Me.cmdBrowserPrint
        Me.LayoutControlItem6.Location = New System.Drawing.Point(930, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(90, 36)
        Me.LayoutControlItem6.TextVisible = False
        Me.LayoutControlItem4.Control = Me.cmdBrowserSave
        Me.LayoutControlItem4.Location = New System.Drawing.Point(1020, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(90, 36)
        Me.LayoutControlItem4.TextVisible = False
        Me.LayoutControlItem3.Control = Me.cmdBrowserEmail
        Me.LayoutControlItem3.Location = New System.Drawing.Point(1110, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(90, 36)
        Me.LayoutControlItem3.TextVisible = False
        Me.LayoutControlItem5.Control = Me.wbMain
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 36)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(1200, 664)
        Me.LayoutControlItem5.TextVisible = False
        'lcNodeAtAGlance
        Me.lcNodeAtAGlance.Controls.Add(Me.chAvailability)
        Me.lcNodeAtAGlance.Controls.Add(Me.chRoundTrip)
        Me.lcNodeAtAGlance.Controls.Add(Me.chCPU)
        Me.lcNodeAtAGlance.Controls.Add(Me.chCPUInst)
        Me.lcNodeAtAGlance.Controls.Add(Me.chMemory)
        Me.lcNodeAtAGlance.Controls.Add(Me.chPagefile)
        Me.lcNodeAtAGlance.Controls.Add(Me.chDisks)
        Me.lcNodeAtAGlance.Controls.Add(Me.chDiskTrend)
        Me.lcNodeAtAGlance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcNodeAtAGlance.Name = "lcNodeAtAGlance"
        Me.lcNodeAtAGlance.Root = Me.LayoutControlGroup2
        'LayoutControlGroup2
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem15, Me.LayoutControlItem14, Me.LayoutControlItem13, Me.LayoutControlItem12, Me.LayoutControlItem11, Me.LayoutControlItem10, Me.LayoutControlItem9})
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(1200, 700)
        Me.LayoutControlGroup2.TextVisible = False
        Me.LayoutControlItem16.Control = Me.chAvailability
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem16.Text = "Availability"
        Me.LayoutControlItem15.Control = Me.chRoundTrip
        Me.LayoutControlItem15.Location = New System.Drawing.Point(600, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem15.Text = "Response Time"
        Me.LayoutControlItem14.Control = Me.chCPU
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 175)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem14.Text = "Processor"
        Me.LayoutControlItem13.Control = Me.chCPUInst
        Me.LayoutControlItem13.Location = New System.Drawing.Point(600, 175)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem13.Text = "Processor Instances"
        Me.LayoutControlItem12.Control = Me.chMemory
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 350)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem12.Text = "Memory"
        Me.LayoutControlItem11.Control = Me.chPagefile
        Me.LayoutControlItem11.Location = New System.Drawing.Point(600, 350)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem11.Text = "Pagefile"
        Me.LayoutControlItem10.Control = Me.chDisks
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 525)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem10.Text = "Disks"
        Me.LayoutControlItem9.Control = Me.chDiskTrend
        Me.LayoutControlItem9.Location = New System.Drawing.Point(600, 525)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(600, 175)
        Me.LayoutControlItem9.Text = "Disk Trend"
        'LayoutControl1
        Me.LayoutControl1.Controls.Add(Me.TableLayoutPanel1)
        Me.LayoutControl1.Controls.Add(Me.gcGroupAlerts)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup3
        'LayoutControlGroup3
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.LayoutControlItem18})
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(1200, 700)
        Me.LayoutControlGroup3.TextVisible = False
        Me.LayoutControlItem17.Control = Me.TableLayoutPanel1
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(1200, 400)
        Me.LayoutControlItem17.TextVisible = False
        Me.LayoutControlItem18.Control = Me.gcGroupAlerts
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 400)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(1200, 300)
        Me.LayoutControlItem18.Text = "Alerts"
        'lcNodeExplorer
        Me.lcNodeExplorer.Controls.Add(Me.tlNodeExplorer)
        Me.lcNodeExplorer.Controls.Add(Me.gcNodeAlerts)
        Me.lcNodeExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcNodeExplorer.Name = "lcNodeExplorer"
        Me.lcNodeExplorer.Root = Me.LayoutControlGroup5
        'LayoutControlGroup5
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem32, Me.LayoutControlItem33})
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(1200, 700)
        Me.LayoutControlGroup5.TextVisible = False
        Me.LayoutControlItem32.Control = Me.tlNodeExplorer
        Me.LayoutControlItem32.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(1200, 450)
        Me.LayoutControlItem32.TextVisible = False
        Me.LayoutControlItem33.Control = Me.gcNodeAlerts
        Me.LayoutControlItem33.Location = New System.Drawing.Point(0, 450)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(1200, 250)
        Me.LayoutControlItem33.Text = "Alerts"
        'lcRunReports
        Me.lcRunReports.Controls.Add(Me.lstReportName)
        Me.lcRunReports.Controls.Add(Me.rgReportType)
        Me.lcRunReports.Controls.Add(Me.rgReportPeriod)
        Me.lcRunReports.Controls.Add(Me.lstReportGroup)
        Me.lcRunReports.Controls.Add(Me.lstReportNode)
        Me.lcRunReports.Controls.Add(Me.lstReportBranding)
        Me.lcRunReports.Controls.Add(Me.dtReportStartDate)
        Me.lcRunReports.Controls.Add(Me.dtReportStartTime)
        Me.lcRunReports.Controls.Add(Me.dtReportEndDate)
        Me.lcRunReports.Controls.Add(Me.dtReportEndTime)
        Me.lcRunReports.Controls.Add(Me.chkReportSaveAs)
        Me.lcRunReports.Controls.Add(Me.txtReportSaveTo)
        Me.lcRunReports.Controls.Add(Me.cmdReportBrowse)
        Me.lcRunReports.Controls.Add(Me.chkReportEmail)
        Me.lcRunReports.Controls.Add(Me.txtReportSubject)
        Me.lcRunReports.Controls.Add(Me.txtReportComment)
        Me.lcRunReports.Controls.Add(Me.lstReportContacts)
        Me.lcRunReports.Controls.Add(Me.cmdReportSave)
        Me.lcRunReports.Controls.Add(Me.cmdReportRemove)
        Me.lcRunReports.Controls.Add(Me.cmdReportClear)
        Me.lcRunReports.Controls.Add(Me.cmdReportRunNow)
        Me.lcRunReports.Controls.Add(Me.cmdReportSchedule)
        Me.lcRunReports.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcRunReports.Name = "lcRunReports"
        Me.lcRunReports.Root = Me.LayoutControlGroup4
        'LayoutControlGroup4
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem28, Me.LayoutControlItem25, Me.LayoutControlItem24, Me.LayoutControlItem27, Me.LayoutControlItem26, Me.LayoutControlItem42, Me.LayoutControlItem23, Me.LayoutControlItem22, Me.LayoutControlItem21, Me.LayoutControlItem20, Me.LayoutControlItem19, Me.LayoutControlItem40, Me.LayoutControlItem39, Me.LayoutControlItem38, Me.LayoutControlItem36, Me.LayoutControlItem35, Me.LayoutControlItem37, Me.LayoutControlItem34, Me.LayoutControlItem31, Me.LayoutControlItem41, Me.LayoutControlItem30, Me.LayoutControlItem29, Me.EmptySpaceItem1})
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(1200, 700)
        Me.LayoutControlGroup4.TextVisible = False
        Me.LayoutControlItem28.Control = Me.lstReportName
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(1200, 31)
        Me.LayoutControlItem28.Text = "Report Name:"
        Me.LayoutControlItem25.Control = Me.rgReportType
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(600, 217)
        Me.LayoutControlItem25.Text = "Report Type:"
        Me.LayoutControlItem24.Control = Me.rgReportPeriod
        Me.LayoutControlItem24.Location = New System.Drawing.Point(600, 31)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(600, 217)
        Me.LayoutControlItem24.Text = "Period:"
        Me.LayoutControlItem27.Control = Me.lstReportGroup
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 248)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(400, 31)
        Me.LayoutControlItem27.Text = "Group:"
        Me.LayoutControlItem26.Control = Me.lstReportNode
        Me.LayoutControlItem26.Location = New System.Drawing.Point(400, 248)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(400, 31)
        Me.LayoutControlItem26.Text = "Node:"
        Me.LayoutControlItem42.Control = Me.lstReportBranding
        Me.LayoutControlItem42.Location = New System.Drawing.Point(800, 248)
        Me.LayoutControlItem42.Name = "LayoutControlItem42"
        Me.LayoutControlItem42.Size = New System.Drawing.Size(400, 31)
        Me.LayoutControlItem42.Text = "Branding:"
        Me.LayoutControlItem23.Control = Me.dtReportStartDate
        Me.LayoutControlItem23.Location = New System.Drawing.Point(0, 279)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(300, 31)
        Me.LayoutControlItem23.Text = "Start Date:"
        Me.LayoutControlItem22.Control = Me.dtReportStartTime
        Me.LayoutControlItem22.Location = New System.Drawing.Point(300, 279)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(300, 31)
        Me.LayoutControlItem22.Text = "Start Time:"
        Me.LayoutControlItem21.Control = Me.dtReportEndDate
        Me.LayoutControlItem21.Location = New System.Drawing.Point(600, 279)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(300, 31)
        Me.LayoutControlItem21.Text = "End Date:"
        Me.LayoutControlItem20.Control = Me.dtReportEndTime
        Me.LayoutControlItem20.Location = New System.Drawing.Point(900, 279)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(300, 31)
        Me.LayoutControlItem20.Text = "End Time:"
        Me.LayoutControlItem19.Control = Me.chkReportSaveAs
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 310)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(200, 36)
        Me.LayoutControlItem19.TextVisible = False
        Me.LayoutControlItem40.Control = Me.txtReportSaveTo
        Me.LayoutControlItem40.Location = New System.Drawing.Point(200, 310)
        Me.LayoutControlItem40.Name = "LayoutControlItem40"
        Me.LayoutControlItem40.Size = New System.Drawing.Size(900, 36)
        Me.LayoutControlItem40.Text = "Folder:"
        Me.LayoutControlItem39.Control = Me.cmdReportBrowse
        Me.LayoutControlItem39.Location = New System.Drawing.Point(1100, 310)
        Me.LayoutControlItem39.Name = "LayoutControlItem39"
        Me.LayoutControlItem39.Size = New System.Drawing.Size(100, 36)
        Me.LayoutControlItem39.TextVisible = False
        Me.LayoutControlItem38.Control = Me.chkReportEmail
        Me.LayoutControlItem38.Location = New System.Drawing.Point(0, 346)
        Me.LayoutControlItem38.Name = "LayoutControlItem38"
        Me.LayoutControlItem38.Size = New System.Drawing.Size(200, 31)
        Me.LayoutControlItem38.TextVisible = False
        Me.LayoutControlItem36.Control = Me.txtReportSubject
        Me.LayoutControlItem36.Location = New System.Drawing.Point(200, 346)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(1000, 31)
        Me.LayoutControlItem36.Text = "Subject:"
        Me.LayoutControlItem35.Control = Me.txtReportComment
        Me.LayoutControlItem35.Location = New System.Drawing.Point(0, 377)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(1200, 31)
        Me.LayoutControlItem35.Text = "Comment:"
        Me.LayoutControlItem37.Control = Me.lstReportContacts
        Me.LayoutControlItem37.Location = New System.Drawing.Point(0, 408)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(1200, 256)
        Me.LayoutControlItem37.Text = "Contacts:"
        Me.LayoutControlItem34.Control = Me.cmdReportSave
        Me.LayoutControlItem34.Location = New System.Drawing.Point(0, 664)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(100, 36)
        Me.LayoutControlItem34.TextVisible = False
        Me.LayoutControlItem31.Control = Me.cmdReportRemove
        Me.LayoutControlItem31.Location = New System.Drawing.Point(100, 664)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(100, 36)
        Me.LayoutControlItem31.TextVisible = False
        Me.LayoutControlItem41.Control = Me.cmdReportClear
        Me.LayoutControlItem41.Location = New System.Drawing.Point(200, 664)
        Me.LayoutControlItem41.Name = "LayoutControlItem41"
        Me.LayoutControlItem41.Size = New System.Drawing.Size(100, 36)
        Me.LayoutControlItem41.TextVisible = False
        Me.LayoutControlItem30.Control = Me.cmdReportRunNow
        Me.LayoutControlItem30.Location = New System.Drawing.Point(300, 664)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(100, 36)
        Me.LayoutControlItem30.TextVisible = False
        Me.LayoutControlItem29.Control = Me.cmdReportSchedule
        Me.LayoutControlItem29.Location = New System.Drawing.Point(400, 664)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(100, 36)
        Me.LayoutControlItem29.TextVisible = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(500, 664)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(700, 36)
        'gcGroupExplorer
        Me.gcGroupExplorer.ContextMenuStrip = Me.cmGroupExplorer
        Me.gcGroupExplorer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcGroupExplorer.MainView = Me.viewGroupExplorer
        Me.gcGroupExplorer.Name = "gcGroupExplorer"
        Me.gcGroupExplorer.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewGroupExplorer})
        'viewGroupExplorer
        Me.viewGroupExplorer.GridControl = Me.gcGroupExplorer
        Me.viewGroupExplorer.Name = "viewGroupExplorer"
        Me.viewGroupExplorer.OptionsBehavior.Editable = False
        Me.viewGroupExplorer.TemplateCard = Me.LayoutViewCard1
        'LayoutViewCard1
        Me.LayoutViewCard1.Name = "LayoutViewCard1"
        'gcEvents
        Me.gcEvents.ContextMenuStrip = Me.cmNodeEvents
        Me.gcEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEvents.MainView = Me.viewEvents
        Me.gcEvents.Name = "gcEvents"
        Me.gcEvents.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewEvents, Me.GridView2})
        'viewEvents
        Me.viewEvents.GridControl = Me.gcEvents
        Me.viewEvents.Name = "viewEvents"
        Me.viewEvents.OptionsBehavior.Editable = False
        'GridView2
        Me.GridView2.GridControl = Me.gcEvents
        Me.GridView2.Name = "GridView2"
        'gcAlerts
        Me.gcAlerts.ContextMenuStrip = Me.cmAlerts
        Me.gcAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcAlerts.MainView = Me.viewAlerts
        Me.gcAlerts.Name = "gcAlerts"
        Me.gcAlerts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewAlerts, Me.GridView6})
        'viewAlerts
        Me.viewAlerts.GridControl = Me.gcAlerts
        Me.viewAlerts.Name = "viewAlerts"
        Me.viewAlerts.OptionsBehavior.Editable = False
        'GridView6
        Me.GridView6.GridControl = Me.gcAlerts
        Me.GridView6.Name = "GridView6"
        'gcRecentAlerts
        Me.gcRecentAlerts.ContextMenuStrip = Me.cmRecentAlerts
        Me.gcRecentAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcRecentAlerts.MainView = Me.viewRecentAlerts
        Me.gcRecentAlerts.Name = "gcRecentAlerts"
        Me.gcRecentAlerts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewRecentAlerts, Me.GridView4})
        'viewRecentAlerts
        Me.viewRecentAlerts.GridControl = Me.gcRecentAlerts
        Me.viewRecentAlerts.Name = "viewRecentAlerts"
        Me.viewRecentAlerts.OptionsBehavior.Editable = False
        'GridView4
        Me.GridView4.GridControl = Me.gcRecentAlerts
        Me.GridView4.Name = "GridView4"
        'gcGroupAlerts
        Me.gcGroupAlerts.ContextMenuStrip = Me.cmGroupAlertsList
        Me.gcGroupAlerts.MainView = Me.viewGroupAlerts
        Me.gcGroupAlerts.Name = "gcGroupAlerts"
        Me.gcGroupAlerts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewGroupAlerts, Me.GridView3})
        'viewGroupAlerts
        Me.viewGroupAlerts.GridControl = Me.gcGroupAlerts
        Me.viewGroupAlerts.Name = "viewGroupAlerts"
        Me.viewGroupAlerts.OptionsBehavior.Editable = False
        'GridView3
        Me.GridView3.GridControl = Me.gcGroupAlerts
        Me.GridView3.Name = "GridView3"
        'gcNodeAlerts
        Me.gcNodeAlerts.ContextMenuStrip = Me.cmNodeAlertsList
        Me.gcNodeAlerts.MainView = Me.viewNodeAlerts
        Me.gcNodeAlerts.Name = "gcNodeAlerts"
        Me.gcNodeAlerts.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewNodeAlerts, Me.GridView5})
        'viewNodeAlerts
        Me.viewNodeAlerts.GridControl = Me.gcNodeAlerts
        Me.viewNodeAlerts.Name = "viewNodeAlerts"
        Me.viewNodeAlerts.OptionsBehavior.Editable = False
        'GridView5
        Me.GridView5.GridControl = Me.gcNodeAlerts
        Me.GridView5.Name = "GridView5"
        'tlNodeExplorer
        Me.tlNodeExplorer.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.tlcObject, Me.tlcData})
        Me.tlNodeExplorer.ContextMenuStrip = Me.cmNodeExplorer
        Me.tlNodeExplorer.Name = "tlNodeExplorer"
        Me.tlNodeExplorer.OptionsBehavior.Editable = False
        Me.tlNodeExplorer.SelectImageList = Me.imgNodeExplorer
        Me.tlcObject.Caption = "Object"
        Me.tlcObject.FieldName = "Object"
        Me.tlcObject.Name = "tlcObject"
        Me.tlcObject.Visible = True
        Me.tlcObject.VisibleIndex = 0
        Me.tlcData.Caption = "Data"
        Me.tlcData.FieldName = "Data"
        Me.tlcData.Name = "tlcData"
        Me.tlcData.Visible = True
        Me.tlcData.VisibleIndex = 1
        'tlSchedule
        Me.tlSchedule.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn1, Me.TreeListColumn2, Me.TreeListColumn3})
        Me.tlSchedule.ContextMenuStrip = Me.cmReportSchedule
        Me.tlSchedule.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlSchedule.Name = "tlSchedule"
        Me.tlSchedule.OptionsBehavior.Editable = False
        Me.tlSchedule.SelectImageList = Me.imgSchedule
        Me.TreeListColumn1.Caption = "Schedule"
        Me.TreeListColumn1.FieldName = "Schedule"
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        Me.TreeListColumn2.Caption = "Report"
        Me.TreeListColumn2.FieldName = "Report"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 1
        Me.TreeListColumn3.Caption = "Schedule ID"
        Me.TreeListColumn3.FieldName = "ScheduleID"
        Me.TreeListColumn3.Name = "TreeListColumn3"
        'wbMain
        Me.wbMain.ContextMenuStrip = Me.cmBrowser
        Me.wbMain.IsWebBrowserContextMenuEnabled = False
        Me.wbMain.Name = "wbMain"
        'chGroupAlerts24Hours
        Me.chGroupAlerts24Hours.ContextMenuStrip = Me.cmGroupAlerts
        Me.chGroupAlerts24Hours.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chGroupAlerts24Hours.Name = "chGroupAlerts24Hours"
        'chGroupHealth
        Me.chGroupHealth.ContextMenuStrip = Me.cmGroupHealth
        Me.chGroupHealth.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chGroupHealth.Name = "chGroupHealth"
        'chDiskTrend
        Me.chDiskTrend.ContextMenuStrip = Me.cmChDiskTrend
        Me.chDiskTrend.Name = "chDiskTrend"
        'chDisks
        Me.chDisks.ContextMenuStrip = Me.cmChDisks
        Me.chDisks.Name = "chDisks"
        'chPagefile
        Me.chPagefile.ContextMenuStrip = Me.cmChPagefile
        Me.chPagefile.Name = "chPagefile"
        'chMemory
        Me.chMemory.ContextMenuStrip = Me.cmChMemory
        Me.chMemory.Name = "chMemory"
        'chCPUInst
        Me.chCPUInst.ContextMenuStrip = Me.cmChCPUInst
        Me.chCPUInst.Name = "chCPUInst"
        'chCPU
        Me.chCPU.ContextMenuStrip = Me.cmChCPU
        Me.chCPU.Name = "chCPU"
        'chRoundTrip
        Me.chRoundTrip.ContextMenuStrip = Me.cmChRoundtrip
        Me.chRoundTrip.Name = "chRoundTrip"
        'chAvailability
        Me.chAvailability.ContextMenuStrip = Me.cmChAvailability
        Me.chAvailability.Name = "chAvailability"
        'wbEvents
        Me.wbEvents.ContextMenuStrip = Me.cmWBEvents
        Me.wbEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbEvents.IsWebBrowserContextMenuEnabled = False
        Me.wbEvents.Name = "wbEvents"
        'wbAlerts
        Me.wbAlerts.ContextMenuStrip = Me.cmWBAlerts
        Me.wbAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbAlerts.IsWebBrowserContextMenuEnabled = False
        Me.wbAlerts.Name = "wbAlerts"
        'wbRecentAlerts
        Me.wbRecentAlerts.ContextMenuStrip = Me.cmWBRecentAlerts
        Me.wbRecentAlerts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbRecentAlerts.IsWebBrowserContextMenuEnabled = False
        Me.wbRecentAlerts.Name = "wbRecentAlerts"
        'chGroupStress
        Me.chGroupStress.ContextMenuStrip = Me.cmGroupStress
        Me.chGroupStress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chGroupStress.Name = "chGroupStress"
        'chNodeEventSummary
        Me.chNodeEventSummary.ContextMenuStrip = Me.cmEventSummary
        Me.chNodeEventSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chNodeEventSummary.Name = "chNodeEventSummary"
        'wbNodeEventSummary
        Me.wbNodeEventSummary.ContextMenuStrip = Me.cmWBEventSummary
        Me.wbNodeEventSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbNodeEventSummary.IsWebBrowserContextMenuEnabled = False
        Me.wbNodeEventSummary.Name = "wbNodeEventSummary"
        'Buttons and editors
        Me.cmdBrowserBack.Name = "cmdBrowserBack"
        Me.cmdBrowserBack.Text = "Back"
        Me.cmdBrowserForward.Name = "cmdBrowserForward"
        Me.cmdBrowserForward.Text = "Forward"
        Me.cmdBrowserGo.Name = "cmdBrowserGo"
        Me.cmdBrowserGo.Text = "Go"
        Me.cmdBrowserPrint.Name = "cmdBrowserPrint"
        Me.cmdBrowserPrint.Text = "Print"
        Me.cmdBrowserSave.Name = "cmdBrowserSave"
        Me.cmdBrowserSave.Text = "Save"
        Me.cmdBrowserEmail.Name = "cmdBrowserEmail"
        Me.cmdBrowserEmail.Text = "E-mail"
        Me.cmdReportSave.Name = "cmdReportSave"
        Me.cmdReportSave.Text = "Save"
        Me.cmdReportRemove.Name = "cmdReportRemove"
        Me.cmdReportRemove.Text = "Remove"
        Me.cmdReportClear.Name = "cmdReportClear"
        Me.cmdReportClear.Text = "Clear"
        Me.cmdReportRunNow.Name = "cmdReportRunNow"
        Me.cmdReportRunNow.Text = "Run Now"
        Me.cmdReportSchedule.Name = "cmdReportSchedule"
        Me.cmdReportSchedule.Text = "Schedule"
        Me.cmdReportBrowse.Name = "cmdReportBrowse"
        Me.cmdReportBrowse.Text = "Browse..."
        Me.txtURL.Name = "txtURL"
        Me.txtReportSaveTo.Name = "txtReportSaveTo"
        Me.txtReportSubject.Name = "txtReportSubject"
        Me.txtReportComment.Name = "txtReportComment"
        Me.lstReportContacts.Name = "lstReportContacts"
        Me.chkReportSaveAs.Name = "chkReportSaveAs"
        Me.chkReportSaveAs.Properties.Caption = "Save To Folder"
        Me.chkReportEmail.Name = "chkReportEmail"
        Me.chkReportEmail.Properties.Caption = "E-mail To Contacts"
        Me.lstReportName.Name = "lstReportName"
        Me.lstReportName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstReportGroup.Name = "lstReportGroup"
        Me.lstReportGroup.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstReportGroup.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstReportNode.Name = "lstReportNode"
        Me.lstReportNode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstReportNode.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstReportBranding.Name = "lstReportBranding"
        Me.lstReportBranding.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstReportBranding.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.dtReportStartDate.EditValue = Nothing
        Me.dtReportStartDate.Name = "dtReportStartDate"
        Me.dtReportStartDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtReportEndDate.EditValue = Nothing
        Me.dtReportEndDate.Name = "dtReportEndDate"
        Me.dtReportEndDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtReportStartTime.EditValue = New Date(2008, 1, 1, 0, 0, 0, 0)
        Me.dtReportStartTime.Name = "dtReportStartTime"
        Me.dtReportStartTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtReportEndTime.EditValue = New Date(2008, 1, 1, 0, 0, 0, 0)
        Me.dtReportEndTime.Name = "dtReportEndTime"
        Me.dtReportEndTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.rgReportType.Name = "rgReportType"
        Me.rgReportType.Properties.Columns = 1
        Me.rgReportType.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Group Health Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Node Health Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Server Inventory Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Workstation Inventory Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Group CPU Utilization Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Group Memory Utilization Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Group Pagefile Utilization Report"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Group Availability Report")})
        Me.rgReportType.SelectedIndex = 0
        Me.rgReportPeriod.Name = "rgReportPeriod"
        Me.rgReportPeriod.Properties.Columns = 2
        Me.rgReportPeriod.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Today Only"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Yesterday Only"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "This Week To Date"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Previous Week"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "This Month To Date"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Previous Month"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Last 3 Months"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Last 6 Months"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "This Year To Date"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Full Year"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Customized Range")})
        Me.rgReportPeriod.SelectedIndex = 0
        'cmGroupExplorer
        Me.cmGroupExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdGroupExplorerPDF, Me.cmdGroupExplorerHTML, Me.cmdGroupExplorerTXT, Me.cmdGroupExplorerXLS, Me.cmdGroupExplorerPrint})
        Me.cmGroupExplorer.Name = "cmGroupExplorer"
        Me.cmdGroupExplorerPDF.Name = "cmdGroupExplorerPDF"
        Me.cmdGroupExplorerPDF.Text = "Export PDF"
        Me.cmdGroupExplorerHTML.Name = "cmdGroupExplorerHTML"
        Me.cmdGroupExplorerHTML.Text = "Export HTML"
        Me.cmdGroupExplorerTXT.Name = "cmdGroupExplorerTXT"
        Me.cmdGroupExplorerTXT.Text = "Export TXT"
        Me.cmdGroupExplorerXLS.Name = "cmdGroupExplorerXLS"
        Me.cmdGroupExplorerXLS.Text = "Export XLS"
        Me.cmdGroupExplorerPrint.Name = "cmdGroupExplorerPrint"
        Me.cmdGroupExplorerPrint.Text = "Print"
        'cmNodeExplorer
        Me.cmNodeExplorer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNEExpand, Me.cmdNECollapse, Me.ToolStripSeparator1, Me.cmdNEExportPDF, Me.cmdNEExportHTML, Me.cmdNEExportTXT, Me.cmdNEExportXLS, Me.cmdNodeExplorerPrint})
        Me.cmNodeExplorer.Name = "cmNodeExplorer"
        Me.cmdNEExpand.Name = "cmdNEExpand"
        Me.cmdNEExpand.Text = "Expand All"
        Me.cmdNECollapse.Name = "cmdNECollapse"
        Me.cmdNECollapse.Text = "Collapse All"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.cmdNEExportPDF.Name = "cmdNEExportPDF"
        Me.cmdNEExportPDF.Text = "Export PDF"
        Me.cmdNEExportHTML.Name = "cmdNEExportHTML"
        Me.cmdNEExportHTML.Text = "Export HTML"
        Me.cmdNEExportTXT.Name = "cmdNEExportTXT"
        Me.cmdNEExportTXT.Text = "Export TXT"
        Me.cmdNEExportXLS.Name = "cmdNEExportXLS"
        Me.cmdNEExportXLS.Text = "Export XLS"
        Me.cmdNodeExplorerPrint.Name = "cmdNodeExplorerPrint"
        Me.cmdNodeExplorerPrint.Text = "Print"
        'cmChAvailability
        Me.cmChAvailability.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot1, Me.cmdEmailSnapshot1, Me.cmdAvailabilityPrint})
        Me.cmChAvailability.Name = "cmChAvailability"
        Me.cmdExportSnapshot1.Name = "cmdExportSnapshot1"
        Me.cmdExportSnapshot1.Text = "Save As Image"
        Me.cmdEmailSnapshot1.Name = "cmdEmailSnapshot1"
        Me.cmdEmailSnapshot1.Text = "E-mail Image"
        Me.cmdAvailabilityPrint.Name = "cmdAvailabilityPrint"
        Me.cmdAvailabilityPrint.Text = "Print"
        'cmChDisks
        Me.cmChDisks.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot2, Me.cmdEmailSnapshot2, Me.cmdDisksPrint})
        Me.cmChDisks.Name = "cmChDisks"
        Me.cmdExportSnapshot2.Name = "cmdExportSnapshot2"
        Me.cmdExportSnapshot2.Text = "Save As Image"
        Me.cmdEmailSnapshot2.Name = "cmdEmailSnapshot2"
        Me.cmdEmailSnapshot2.Text = "E-mail Image"
        Me.cmdDisksPrint.Name = "cmdDisksPrint"
        Me.cmdDisksPrint.Text = "Print"
        'cmChCPU
        Me.cmChCPU.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot3, Me.cmdEmailSnapshot3, Me.cmdCPUPrint})
        Me.cmChCPU.Name = "cmChCPU"
        Me.cmdExportSnapshot3.Name = "cmdExportSnapshot3"
        Me.cmdExportSnapshot3.Text = "Save As Image"
        Me.cmdEmailSnapshot3.Name = "cmdEmailSnapshot3"
        Me.cmdEmailSnapshot3.Text = "E-mail Image"
        Me.cmdCPUPrint.Name = "cmdCPUPrint"
        Me.cmdCPUPrint.Text = "Print"
        'cmChMemory
        Me.cmChMemory.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot4, Me.cmdEmailSnapshot4, Me.cmdMemoryPrint})
        Me.cmChMemory.Name = "cmChMemory"
        Me.cmdExportSnapshot4.Name = "cmdExportSnapshot4"
        Me.cmdExportSnapshot4.Text = "Save As Image"
        Me.cmdEmailSnapshot4.Name = "cmdEmailSnapshot4"
        Me.cmdEmailSnapshot4.Text = "E-mail Image"
        Me.cmdMemoryPrint.Name = "cmdMemoryPrint"
        Me.cmdMemoryPrint.Text = "Print"
        'cmChRoundtrip
        Me.cmChRoundtrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot5, Me.cmdEmailSnapshot5, Me.cmdRoundtripPrint})
        Me.cmChRoundtrip.Name = "cmChRoundtrip"
        Me.cmdExportSnapshot5.Name = "cmdExportSnapshot5"
        Me.cmdExportSnapshot5.Text = "Save As Image"
        Me.cmdEmailSnapshot5.Name = "cmdEmailSnapshot5"
        Me.cmdEmailSnapshot5.Text = "E-mail Image"
        Me.cmdRoundtripPrint.Name = "cmdRoundtripPrint"
        Me.cmdRoundtripPrint.Text = "Print"
        'cmChDiskTrend
        Me.cmChDiskTrend.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot6, Me.cmdEmailSnapshot6, Me.cmdDiskTrendPrint})
        Me.cmChDiskTrend.Name = "cmChDiskTrend"
        Me.cmdExportSnapshot6.Name = "cmdExportSnapshot6"
        Me.cmdExportSnapshot6.Text = "Save As Image"
        Me.cmdEmailSnapshot6.Name = "cmdEmailSnapshot6"
        Me.cmdEmailSnapshot6.Text = "E-mail Image"
        Me.cmdDiskTrendPrint.Name = "cmdDiskTrendPrint"
        Me.cmdDiskTrendPrint.Text = "Print"
        'cmChCPUInst
        Me.cmChCPUInst.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot7, Me.cmdEmailSnapshot7, Me.cmdCPUInstPrint})
        Me.cmChCPUInst.Name = "cmChCPUInst"
        Me.cmdExportSnapshot7.Name = "cmdExportSnapshot7"
        Me.cmdExportSnapshot7.Text = "Save As Image"
        Me.cmdEmailSnapshot7.Name = "cmdEmailSnapshot7"
        Me.cmdEmailSnapshot7.Text = "E-mail Image"
        Me.cmdCPUInstPrint.Name = "cmdCPUInstPrint"
        Me.cmdCPUInstPrint.Text = "Print"
        'cmChPagefile
        Me.cmChPagefile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportSnapshot8, Me.cmdEmailSnapshot8, Me.cmdPagefilePrint})
        Me.cmChPagefile.Name = "cmChPagefile"
        Me.cmdExportSnapshot8.Name = "cmdExportSnapshot8"
        Me.cmdExportSnapshot8.Text = "Save As Image"
        Me.cmdEmailSnapshot8.Name = "cmdEmailSnapshot8"
        Me.cmdEmailSnapshot8.Text = "E-mail Image"
        Me.cmdPagefilePrint.Name = "cmdPagefilePrint"
        Me.cmdPagefilePrint.Text = "Print"
        'cmNodeEvents
        Me.cmNodeEvents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNodeEventsExportPDF, Me.cmdNodeEventsExportHTML, Me.cmdNodeEventsExportTXT, Me.cmdNodeEventsExportXLS, Me.cmdNodeEventsPrint})
        Me.cmNodeEvents.Name = "cmNodeEvents"
        Me.cmdNodeEventsExportPDF.Name = "cmdNodeEventsExportPDF"
        Me.cmdNodeEventsExportPDF.Text = "Export PDF"
        Me.cmdNodeEventsExportHTML.Name = "cmdNodeEventsExportHTML"
        Me.cmdNodeEventsExportHTML.Text = "Export HTML"
        Me.cmdNodeEventsExportTXT.Name = "cmdNodeEventsExportTXT"
        Me.cmdNodeEventsExportTXT.Text = "Export TXT"
        Me.cmdNodeEventsExportXLS.Name = "cmdNodeEventsExportXLS"
        Me.cmdNodeEventsExportXLS.Text = "Export XLS"
        Me.cmdNodeEventsPrint.Name = "cmdNodeEventsPrint"
        Me.cmdNodeEventsPrint.Text = "Print"
        'cmBrowser
        Me.cmBrowser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdBrowserCMBack, Me.cmdBrowserCMForward, Me.cmdBrowserCMPrint, Me.cmdBrowserCMSaveAs, Me.cmdBrowserCMCopy, Me.cmdBrowserCMEmail})
        Me.cmBrowser.Name = "cmBrowser"
        Me.cmdBrowserCMBack.Name = "cmdBrowserCMBack"
        Me.cmdBrowserCMBack.Text = "Back"
        Me.cmdBrowserCMForward.Name = "cmdBrowserCMForward"
        Me.cmdBrowserCMForward.Text = "Forward"
        Me.cmdBrowserCMPrint.Name = "cmdBrowserCMPrint"
        Me.cmdBrowserCMPrint.Text = "Print"
        Me.cmdBrowserCMSaveAs.Name = "cmdBrowserCMSaveAs"
        Me.cmdBrowserCMSaveAs.Text = "Save As"
        Me.cmdBrowserCMCopy.Name = "cmdBrowserCMCopy"
        Me.cmdBrowserCMCopy.Text = "Copy"
        Me.cmdBrowserCMEmail.Name = "cmdBrowserCMEmail"
        Me.cmdBrowserCMEmail.Text = "E-mail"
        'cmWBEvents
        Me.cmWBEvents.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCMEventsWBBack, Me.cmdCMEventsWBForward, Me.cmdCMEventsWBPrint, Me.cmdCMEventsWBSaveAs, Me.cmdCMEventsWBCopy, Me.cmdCMEventsWBEmail})
        Me.cmWBEvents.Name = "cmWBEvents"
        Me.cmdCMEventsWBBack.Name = "cmdCMEventsWBBack"
        Me.cmdCMEventsWBBack.Text = "Back"
        Me.cmdCMEventsWBForward.Name = "cmdCMEventsWBForward"
        Me.cmdCMEventsWBForward.Text = "Forward"
        Me.cmdCMEventsWBPrint.Name = "cmdCMEventsWBPrint"
        Me.cmdCMEventsWBPrint.Text = "Print"
        Me.cmdCMEventsWBSaveAs.Name = "cmdCMEventsWBSaveAs"
        Me.cmdCMEventsWBSaveAs.Text = "Save As"
        Me.cmdCMEventsWBCopy.Name = "cmdCMEventsWBCopy"
        Me.cmdCMEventsWBCopy.Text = "Copy"
        Me.cmdCMEventsWBEmail.Name = "cmdCMEventsWBEmail"
        Me.cmdCMEventsWBEmail.Text = "E-mail"
        'cmWBAlerts
        Me.cmWBAlerts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCMAlertsWBBack, Me.cmdCMAlertsWBForward, Me.cmdCMAlertsWBPrint, Me.cmdCMAlertsWBSaveAs, Me.cmdCMAlertsWBCopy, Me.cmdCMAlertsWBEmail})
        Me.cmWBAlerts.Name = "cmWBAlerts"
        Me.cmdCMAlertsWBBack.Name = "cmdCMAlertsWBBack"
        Me.cmdCMAlertsWBBack.Text = "Back"
        Me.cmdCMAlertsWBForward.Name = "cmdCMAlertsWBForward"
        Me.cmdCMAlertsWBForward.Text = "Forward"
        Me.cmdCMAlertsWBPrint.Name = "cmdCMAlertsWBPrint"
        Me.cmdCMAlertsWBPrint.Text = "Print"
        Me.cmdCMAlertsWBSaveAs.Name = "cmdCMAlertsWBSaveAs"
        Me.cmdCMAlertsWBSaveAs.Text = "Save As"
        Me.cmdCMAlertsWBCopy.Name = "cmdCMAlertsWBCopy"
        Me.cmdCMAlertsWBCopy.Text = "Copy"
        Me.cmdCMAlertsWBEmail.Name = "cmdCMAlertsWBEmail"
        Me.cmdCMAlertsWBEmail.Text = "E-mail"
        'cmWBRecentAlerts
        Me.cmWBRecentAlerts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCMRecentAlertsWBBack, Me.cmdCMRecentAlertsWBForward, Me.cmdCMRecentAlertsWBPrint, Me.cmdCMRecentAlertsWBSaveAs, Me.cmdCMRecentAlertsWBCopy, Me.cmdCMRecentAlertsWBEmail})
        Me.cmWBRecentAlerts.Name = "cmWBRecentAlerts"
        Me.cmdCMRecentAlertsWBBack.Name = "cmdCMRecentAlertsWBBack"
        Me.cmdCMRecentAlertsWBBack.Text = "Back"
        Me.cmdCMRecentAlertsWBForward.Name = "cmdCMRecentAlertsWBForward"
        Me.cmdCMRecentAlertsWBForward.Text = "Forward"
        Me.cmdCMRecentAlertsWBPrint.Name = "cmdCMRecentAlertsWBPrint"
        Me.cmdCMRecentAlertsWBPrint.Text = "Print"
        Me.cmdCMRecentAlertsWBSaveAs.Name = "cmdCMRecentAlertsWBSaveAs"
        Me.cmdCMRecentAlertsWBSaveAs.Text = "Save As"
        Me.cmdCMRecentAlertsWBCopy.Name = "cmdCMRecentAlertsWBCopy"
        Me.cmdCMRecentAlertsWBCopy.Text = "Copy"
        Me.cmdCMRecentAlertsWBEmail.Name = "cmdCMRecentAlertsWBEmail"
        Me.cmdCMRecentAlertsWBEmail.Text = "E-mail"
        'cmGroupAlerts
        Me.cmGroupAlerts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdG1ExportImage, Me.cmdG1EmailImage, Me.cmdGroupAlertsChPrint})
        Me.cmGroupAlerts.Name = "cmGroupAlerts"
        Me.cmdG1ExportImage.Name = "cmdG1ExportImage"
        Me.cmdG1ExportImage.Text = "Save As Image"
        Me.cmdG1EmailImage.Name = "cmdG1EmailImage"
        Me.cmdG1EmailImage.Text = "E-mail Image"
        Me.cmdGroupAlertsChPrint.Name = "cmdGroupAlertsChPrint"
        Me.cmdGroupAlertsChPrint.Text = "Print"
        'cmGroupHealth
        Me.cmGroupHealth.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdG2ExportImage, Me.cmdG2EmailImage, Me.cmdG2PrintImage})
        Me.cmGroupHealth.Name = "cmGroupHealth"
        Me.cmdG2ExportImage.Name = "cmdG2ExportImage"
        Me.cmdG2ExportImage.Text = "Save As Image"
        Me.cmdG2EmailImage.Name = "cmdG2EmailImage"
        Me.cmdG2EmailImage.Text = "E-mail Image"
        Me.cmdG2PrintImage.Name = "cmdG2PrintImage"
        Me.cmdG2PrintImage.Text = "Print"
        'cmGroupStress
        Me.cmGroupStress.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdG3ExportImage, Me.cmdG3EmailImage, Me.cmdG3PrintImage})
        Me.cmGroupStress.Name = "cmGroupStress"
        Me.cmdG3ExportImage.Name = "cmdG3ExportImage"
        Me.cmdG3ExportImage.Text = "Save As Image"
        Me.cmdG3EmailImage.Name = "cmdG3EmailImage"
        Me.cmdG3EmailImage.Text = "E-mail Image"
        Me.cmdG3PrintImage.Name = "cmdG3PrintImage"
        Me.cmdG3PrintImage.Text = "Print"
        'cmEventSummary
        Me.cmEventSummary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdEvSummExImage, Me.cmdEvSummEmImage, Me.cmdEventsSummaryPrint})
        Me.cmEventSummary.Name = "cmEventSummary"
        Me.cmdEvSummExImage.Name = "cmdEvSummExImage"
        Me.cmdEvSummExImage.Text = "Save As Image"
        Me.cmdEvSummEmImage.Name = "cmdEvSummEmImage"
        Me.cmdEvSummEmImage.Text = "E-mail Image"
        Me.cmdEventsSummaryPrint.Name = "cmdEventsSummaryPrint"
        Me.cmdEventsSummaryPrint.Text = "Print"
        'cmWBEventSummary
        Me.cmWBEventSummary.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdCMEvSumBack, Me.cmdCMEvSumFor, Me.cmdCMEvSumPrint, Me.cmdCMEvSumSave, Me.cmdCMEvSumCopy, Me.cmdCMEvSumEmail})
        Me.cmWBEventSummary.Name = "cmWBEventSummary"
        Me.cmdCMEvSumBack.Name = "cmdCMEvSumBack"
        Me.cmdCMEvSumBack.Text = "Back"
        Me.cmdCMEvSumFor.Name = "cmdCMEvSumFor"
        Me.cmdCMEvSumFor.Text = "Forward"
        Me.cmdCMEvSumPrint.Name = "cmdCMEvSumPrint"
        Me.cmdCMEvSumPrint.Text = "Print"
        Me.cmdCMEvSumSave.Name = "cmdCMEvSumSave"
        Me.cmdCMEvSumSave.Text = "Save As"
        Me.cmdCMEvSumCopy.Name = "cmdCMEvSumCopy"
        Me.cmdCMEvSumCopy.Text = "Copy"
        Me.cmdCMEvSumEmail.Name = "cmdCMEvSumEmail"
        Me.cmdCMEvSumEmail.Text = "E-mail"
        'cmAlerts
        Me.cmAlerts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExpAlertsPDF, Me.cmdExpAlertsHTML, Me.cmdExpAlertsTXT, Me.cmdExpAlertsXLS, Me.cmdAlertsPrint})
        Me.cmAlerts.Name = "cmAlerts"
        Me.cmdExpAlertsPDF.Name = "cmdExpAlertsPDF"
        Me.cmdExpAlertsPDF.Text = "Export PDF"
        Me.cmdExpAlertsHTML.Name = "cmdExpAlertsHTML"
        Me.cmdExpAlertsHTML.Text = "Export HTML"
        Me.cmdExpAlertsTXT.Name = "cmdExpAlertsTXT"
        Me.cmdExpAlertsTXT.Text = "Export TXT"
        Me.cmdExpAlertsXLS.Name = "cmdExpAlertsXLS"
        Me.cmdExpAlertsXLS.Text = "Export XLS"
        Me.cmdAlertsPrint.Name = "cmdAlertsPrint"
        Me.cmdAlertsPrint.Text = "Print"
        'cmRecentAlerts
        Me.cmRecentAlerts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExpRAlertsPDF, Me.cmdExpRAlertsHTML, Me.cmdExpRAlertsTXT, Me.cmdExpRAlertsXLS, Me.cmdRecentAlertsPrint})
        Me.cmRecentAlerts.Name = "cmRecentAlerts"
        Me.cmdExpRAlertsPDF.Name = "cmdExpRAlertsPDF"
        Me.cmdExpRAlertsPDF.Text = "Export PDF"
        Me.cmdExpRAlertsHTML.Name = "cmdExpRAlertsHTML"
        Me.cmdExpRAlertsHTML.Text = "Export HTML"
        Me.cmdExpRAlertsTXT.Name = "cmdExpRAlertsTXT"
        Me.cmdExpRAlertsTXT.Text = "Export TXT"
        Me.cmdExpRAlertsXLS.Name = "cmdExpRAlertsXLS"
        Me.cmdExpRAlertsXLS.Text = "Export XLS"
        Me.cmdRecentAlertsPrint.Name = "cmdRecentAlertsPrint"
        Me.cmdRecentAlertsPrint.Text = "Print"
        'cmGroupAlertsList
        Me.cmGroupAlertsList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdGAlListPDF, Me.cmdGAlListHTML, Me.cmdGAlListTXT, Me.cmdGAlListXLS, Me.cmdGroupAlertsListPrint})
        Me.cmGroupAlertsList.Name = "cmGroupAlertsList"
        Me.cmdGAlListPDF.Name = "cmdGAlListPDF"
        Me.cmdGAlListPDF.Text = "Export PDF"
        Me.cmdGAlListHTML.Name = "cmdGAlListHTML"
        Me.cmdGAlListHTML.Text = "Export HTML"
        Me.cmdGAlListTXT.Name = "cmdGAlListTXT"
        Me.cmdGAlListTXT.Text = "Export TXT"
        Me.cmdGAlListXLS.Name = "cmdGAlListXLS"
        Me.cmdGAlListXLS.Text = "Export XLS"
        Me.cmdGroupAlertsListPrint.Name = "cmdGroupAlertsListPrint"
        Me.cmdGroupAlertsListPrint.Text = "Print"
        'cmNodeAlertsList
        Me.cmNodeAlertsList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdNAlListPDF, Me.cmdNAlListHTML, Me.cmdNAlListTXT, Me.cmdNAlListXLS, Me.cmdNodeAlertsListPrint})
        Me.cmNodeAlertsList.Name = "cmNodeAlertsList"
        Me.cmdNAlListPDF.Name = "cmdNAlListPDF"
        Me.cmdNAlListPDF.Text = "Export PDF"
        Me.cmdNAlListHTML.Name = "cmdNAlListHTML"
        Me.cmdNAlListHTML.Text = "Export HTML"
        Me.cmdNAlListTXT.Name = "cmdNAlListTXT"
        Me.cmdNAlListTXT.Text = "Export TXT"
        Me.cmdNAlListXLS.Name = "cmdNAlListXLS"
        Me.cmdNAlListXLS.Text = "Export XLS"
        Me.cmdNodeAlertsListPrint.Name = "cmdNodeAlertsListPrint"
        Me.cmdNodeAlertsListPrint.Text = "Print"
        'cmReportSchedule
        Me.cmReportSchedule.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdSRDelete, Me.ToolStripSeparator2, Me.cmdSRExpand, Me.cmdSRCollapse})
        Me.cmReportSchedule.Name = "cmReportSchedule"
        Me.cmdSRDelete.Name = "cmdSRDelete"
        Me.cmdSRDelete.Text = "Delete Schedule"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.cmdSRExpand.Name = "cmdSRExpand"
        Me.cmdSRExpand.Text = "Expand All"
        Me.cmdSRCollapse.Name = "cmdSRCollapse"
        Me.cmdSRCollapse.Text = "Collapse All"
        'niMain
        Me.niMain.Icon = Me.Icon
        Me.niMain.Text = "Dordalin Rex"
        Me.niMain.Visible = True
        'Timers and workers
        Me.tmDiscovery.Interval = 3600000
        Me.tmReporting.Interval = 60000
        Me.tmPostbox.Enabled = True
        Me.tmPostbox.Interval = 5000
        Me.tmAlertsRefresh.Enabled = True
        Me.tmAlertsRefresh.Interval = 5000
        Me.tmDaysCounter.Interval = 3600000
        Me.bwAvailability.WorkerReportsProgress = True
        Me.bwAvailability.WorkerSupportsCancellation = True
        Me.bwMonitoring.WorkerReportsProgress = True
        Me.bwMonitoring.WorkerSupportsCancellation = True
        Me.bwEvents.WorkerReportsProgress = True
        Me.bwEvents.WorkerSupportsCancellation = True
        Me.bwDiscovery.WorkerReportsProgress = True
        Me.bwDiscovery.WorkerSupportsCancellation = True
        Me.bwCleanup.WorkerReportsProgress = True
        Me.bwCleanup.WorkerSupportsCancellation = True
        Me.bwReporting.WorkerReportsProgress = True
        Me.bwReporting.WorkerSupportsCancellation = True
        'frmMain
        Me.ClientSize = New System.Drawing.Size(1280, 800)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.rsbMain)
        Me.Controls.Add(Me.rcMain)
        Me.Name = "frmMain"
        Me.Text = "Dordalin Rex v2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
