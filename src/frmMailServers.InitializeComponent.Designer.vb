Partial Class frmMailServers
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailServers))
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
        Dim SuperToolTip9 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem9 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem9 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip10 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem10 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem10 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip11 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem11 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem11 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip12 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem12 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem12 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip13 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem13 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem13 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip14 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem14 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem14 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip15 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem15 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem15 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip16 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem16 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem16 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip17 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem17 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem17 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip18 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem18 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem18 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip19 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem19 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem19 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip20 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem20 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem20 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip21 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem21 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem21 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip22 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem22 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem22 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip23 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem23 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem23 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip24 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem24 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem24 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip25 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem25 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem25 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip26 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem26 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem26 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip27 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem27 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem27 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.tabCtrlMain = New DevExpress.XtraTab.XtraTabControl
        Me.tabPrimary = New DevExpress.XtraTab.XtraTabPage
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.chkPrimaryShow = New DevExpress.XtraEditors.CheckEdit
        Me.cmdClearPrimary = New DevExpress.XtraEditors.SimpleButton
        Me.popCntPrimary = New DevExpress.XtraEditors.PopupContainerEdit
        Me.popTestPrimary = New DevExpress.XtraEditors.PopupContainerControl
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl
        Me.cmdSendPrimary = New DevExpress.XtraEditors.SimpleButton
        Me.txtBodyPrimary = New DevExpress.XtraEditors.TextEdit
        Me.txtSubjectPrimary = New DevExpress.XtraEditors.TextEdit
        Me.txtToPrimary = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdCancelPri = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAcceptPri = New DevExpress.XtraEditors.SimpleButton
        Me.txtPrimaryPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtPrimaryUsername = New DevExpress.XtraEditors.TextEdit
        Me.chkPrimaryAuth = New DevExpress.XtraEditors.CheckEdit
        Me.txtPrimaryFromAddress = New DevExpress.XtraEditors.TextEdit
        Me.txtPrimaryPort = New DevExpress.XtraEditors.SpinEdit
        Me.txtPrimaryServer = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.labtxtPrimaryServer = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtPrimaryPort = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtPrimaryFromAddress = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtPrimaryUsername = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtPrimaryPassword = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabSecondary = New DevExpress.XtraTab.XtraTabPage
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.chkSecondaryShow = New DevExpress.XtraEditors.CheckEdit
        Me.cmdClearSecondary = New DevExpress.XtraEditors.SimpleButton
        Me.popCntSecondary = New DevExpress.XtraEditors.PopupContainerEdit
        Me.popTestSecondary = New DevExpress.XtraEditors.PopupContainerControl
        Me.LayoutControl4 = New DevExpress.XtraLayout.LayoutControl
        Me.cmdSendSecondary = New DevExpress.XtraEditors.SimpleButton
        Me.txtBodySecondary = New DevExpress.XtraEditors.TextEdit
        Me.txtSubjectSecondary = New DevExpress.XtraEditors.TextEdit
        Me.txtToSecondary = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdCancelSec = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAcceptSec = New DevExpress.XtraEditors.SimpleButton
        Me.txtSecondaryPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtSecondaryUsername = New DevExpress.XtraEditors.TextEdit
        Me.chkSecondaryAuth = New DevExpress.XtraEditors.CheckEdit
        Me.txtSecondaryFromAddress = New DevExpress.XtraEditors.TextEdit
        Me.txtSecondaryPort = New DevExpress.XtraEditors.SpinEdit
        Me.txtSecondaryServer = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.labtxtSecondaryServer = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtSecondaryPort = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtSecondaryFromAddress = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtSecondaryUsername = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtSecondaryPassword = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem
        Me.tabTertiary = New DevExpress.XtraTab.XtraTabPage
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl
        Me.chkTertiaryShow = New DevExpress.XtraEditors.CheckEdit
        Me.cmdClearTertiary = New DevExpress.XtraEditors.SimpleButton
        Me.popCntTertiary = New DevExpress.XtraEditors.PopupContainerEdit
        Me.popTestTertiary = New DevExpress.XtraEditors.PopupContainerControl
        Me.LayoutControl5 = New DevExpress.XtraLayout.LayoutControl
        Me.txtSendTertiary = New DevExpress.XtraEditors.SimpleButton
        Me.txtBodyTertiary = New DevExpress.XtraEditors.TextEdit
        Me.txtSubjectTertiary = New DevExpress.XtraEditors.TextEdit
        Me.txtToTertiary = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem
        Me.cmdCancelTer = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAcceptTer = New DevExpress.XtraEditors.SimpleButton
        Me.txtTertiaryPassword = New DevExpress.XtraEditors.TextEdit
        Me.txtTertiaryUsername = New DevExpress.XtraEditors.TextEdit
        Me.chkTertiaryAuth = New DevExpress.XtraEditors.CheckEdit
        Me.txtTertiaryFromAddress = New DevExpress.XtraEditors.TextEdit
        Me.txtTertiaryPort = New DevExpress.XtraEditors.SpinEdit
        Me.txtTertiaryServer = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.labtxtTertiaryServer = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtTertiaryPort = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtTertiaryFromAddress = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtTertiaryUsername = New DevExpress.XtraLayout.LayoutControlItem
        Me.labtxtTertiaryPassword = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.tabCtrlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCtrlMain.SuspendLayout()
        Me.tabPrimary.SuspendLayout()
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.chkPrimaryShow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popCntPrimary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popTestPrimary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popTestPrimary.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.txtBodyPrimary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubjectPrimary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToPrimary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrimaryPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrimaryUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPrimaryAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrimaryFromAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrimaryPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPrimaryServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtPrimaryServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtPrimaryPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtPrimaryFromAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtPrimaryUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtPrimaryPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSecondary.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.chkSecondaryShow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popCntSecondary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popTestSecondary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popTestSecondary.SuspendLayout()
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl4.SuspendLayout()
        CType(Me.txtBodySecondary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubjectSecondary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToSecondary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecondaryPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecondaryUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSecondaryAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecondaryFromAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecondaryPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSecondaryServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtSecondaryServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtSecondaryPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtSecondaryFromAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtSecondaryUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtSecondaryPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTertiary.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.chkTertiaryShow.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popCntTertiary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.popTestTertiary, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popTestTertiary.SuspendLayout()
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl5.SuspendLayout()
        CType(Me.txtBodyTertiary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSubjectTertiary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtToTertiary.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTertiaryPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTertiaryUsername.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkTertiaryAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTertiaryFromAddress.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTertiaryPort.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTertiaryServer.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtTertiaryServer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtTertiaryPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtTertiaryFromAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtTertiaryUsername, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labtxtTertiaryPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabCtrlMain
        '
        Me.tabCtrlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabCtrlMain.Location = New System.Drawing.Point(0, 0)
        Me.tabCtrlMain.Name = "tabCtrlMain"
        Me.tabCtrlMain.SelectedTabPage = Me.tabPrimary
        Me.tabCtrlMain.Size = New System.Drawing.Size(408, 284)
        Me.tabCtrlMain.TabIndex = 0
        Me.tabCtrlMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabPrimary, Me.tabSecondary, Me.tabTertiary})
        Me.tabCtrlMain.Text = "XtraTabControl1"
        '
        'tabPrimary
        '
        Me.tabPrimary.Controls.Add(Me.lcMain)
        Me.tabPrimary.Name = "tabPrimary"
        Me.tabPrimary.Size = New System.Drawing.Size(399, 254)
        Me.tabPrimary.Text = "Primary"
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.chkPrimaryShow)
        Me.lcMain.Controls.Add(Me.cmdClearPrimary)
        Me.lcMain.Controls.Add(Me.popCntPrimary)
        Me.lcMain.Controls.Add(Me.popTestPrimary)
        Me.lcMain.Controls.Add(Me.cmdCancelPri)
        Me.lcMain.Controls.Add(Me.cmdAcceptPri)
        Me.lcMain.Controls.Add(Me.txtPrimaryPassword)
        Me.lcMain.Controls.Add(Me.txtPrimaryUsername)
        Me.lcMain.Controls.Add(Me.chkPrimaryAuth)
        Me.lcMain.Controls.Add(Me.txtPrimaryFromAddress)
        Me.lcMain.Controls.Add(Me.txtPrimaryPort)
        Me.lcMain.Controls.Add(Me.txtPrimaryServer)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(399, 254)
        Me.lcMain.TabIndex = 1
        '
        'chkPrimaryShow
        '
        Me.chkPrimaryShow.Location = New System.Drawing.Point(7, 191)
        Me.chkPrimaryShow.Name = "chkPrimaryShow"
        Me.chkPrimaryShow.Properties.Caption = "Show Password Characters"
        Me.chkPrimaryShow.Size = New System.Drawing.Size(386, 18)
        Me.chkPrimaryShow.StyleController = Me.lcMain
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Removes the mask from the password field to enable you to confirm that you have entered the password correctly."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkPrimaryShow.SuperTip = SuperToolTip1
        Me.chkPrimaryShow.TabIndex = 15
        '
        'cmdClearPrimary
        '
        Me.cmdClearPrimary.Location = New System.Drawing.Point(7, 220)
        Me.cmdClearPrimary.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearPrimary.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearPrimary.Name = "cmdClearPrimary"
        Me.cmdClearPrimary.Size = New System.Drawing.Size(85, 25)
        Me.cmdClearPrimary.StyleController = Me.lcMain
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Clear this form."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.cmdClearPrimary.SuperTip = SuperToolTip2
        Me.cmdClearPrimary.TabIndex = 14
        Me.cmdClearPrimary.Text = "Clear"
        '
        'popCntPrimary
        '
        Me.popCntPrimary.EditValue = "Test"
        Me.popCntPrimary.Location = New System.Drawing.Point(115, 220)
        Me.popCntPrimary.MinimumSize = New System.Drawing.Size(70, 20)
        Me.popCntPrimary.Name = "popCntPrimary"
        Me.popCntPrimary.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.popCntPrimary.Properties.PopupControl = Me.popTestPrimary
        Me.popCntPrimary.Size = New System.Drawing.Size(86, 20)
        Me.popCntPrimary.StyleController = Me.lcMain
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Send a test email via the Primary server."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.popCntPrimary.SuperTip = SuperToolTip3
        Me.popCntPrimary.TabIndex = 13
        '
        'popTestPrimary
        '
        Me.popTestPrimary.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.popTestPrimary.Controls.Add(Me.LayoutControl3)
        Me.popTestPrimary.Location = New System.Drawing.Point(186, 15)
        Me.popTestPrimary.Name = "popTestPrimary"
        Me.popTestPrimary.Size = New System.Drawing.Size(250, 145)
        Me.popTestPrimary.TabIndex = 1
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.cmdSendPrimary)
        Me.LayoutControl3.Controls.Add(Me.txtBodyPrimary)
        Me.LayoutControl3.Controls.Add(Me.txtSubjectPrimary)
        Me.LayoutControl3.Controls.Add(Me.txtToPrimary)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl3.Name = "LayoutControl3"
        Me.LayoutControl3.Root = Me.LayoutControlGroup4
        Me.LayoutControl3.Size = New System.Drawing.Size(250, 145)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = "LayoutControl3"
        '
        'cmdSendPrimary
        '
        Me.cmdSendPrimary.Location = New System.Drawing.Point(159, 100)
        Me.cmdSendPrimary.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdSendPrimary.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdSendPrimary.Name = "cmdSendPrimary"
        Me.cmdSendPrimary.Size = New System.Drawing.Size(85, 25)
        Me.cmdSendPrimary.StyleController = Me.LayoutControl3
        Me.cmdSendPrimary.TabIndex = 7
        Me.cmdSendPrimary.Text = "Send"
        '
        'txtBodyPrimary
        '
        Me.txtBodyPrimary.Location = New System.Drawing.Point(52, 69)
        Me.txtBodyPrimary.Name = "txtBodyPrimary"
        Me.txtBodyPrimary.Size = New System.Drawing.Size(192, 20)
        Me.txtBodyPrimary.StyleController = Me.LayoutControl3
        Me.txtBodyPrimary.TabIndex = 6
        '
        'txtSubjectPrimary
        '
        Me.txtSubjectPrimary.Location = New System.Drawing.Point(52, 38)
        Me.txtSubjectPrimary.Name = "txtSubjectPrimary"
        Me.txtSubjectPrimary.Size = New System.Drawing.Size(192, 20)
        Me.txtSubjectPrimary.StyleController = Me.LayoutControl3
        Me.txtSubjectPrimary.TabIndex = 5
        '
        'txtToPrimary
        '
        Me.txtToPrimary.Location = New System.Drawing.Point(52, 7)
        Me.txtToPrimary.Name = "txtToPrimary"
        Me.txtToPrimary.Size = New System.Drawing.Size(192, 20)
        Me.txtToPrimary.StyleController = Me.LayoutControl3
        Me.txtToPrimary.TabIndex = 4
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.EmptySpaceItem4, Me.LayoutControlItem15})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(250, 145)
        Me.LayoutControlGroup4.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup4.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtToPrimary
        Me.LayoutControlItem9.CustomizationFormText = "To:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem9.Text = "To:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(40, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtSubjectPrimary
        Me.LayoutControlItem12.CustomizationFormText = "Subject:"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem12.Text = "Subject:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(40, 20)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.txtBodyPrimary
        Me.LayoutControlItem14.CustomizationFormText = "Body:"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem14.Text = "Body:"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(40, 20)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(0, 93)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(152, 50)
        Me.EmptySpaceItem4.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cmdSendPrimary
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(152, 93)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(96, 50)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'cmdCancelPri
        '
        Me.cmdCancelPri.Location = New System.Drawing.Point(308, 220)
        Me.cmdCancelPri.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancelPri.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancelPri.Name = "cmdCancelPri"
        Me.cmdCancelPri.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancelPri.StyleController = Me.lcMain
        Me.cmdCancelPri.TabIndex = 12
        Me.cmdCancelPri.Text = "Close"
        '
        'cmdAcceptPri
        '
        Me.cmdAcceptPri.Location = New System.Drawing.Point(212, 220)
        Me.cmdAcceptPri.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAcceptPri.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAcceptPri.Name = "cmdAcceptPri"
        Me.cmdAcceptPri.Size = New System.Drawing.Size(85, 25)
        Me.cmdAcceptPri.StyleController = Me.lcMain
        Me.cmdAcceptPri.TabIndex = 11
        Me.cmdAcceptPri.Text = "Accept"
        '
        'txtPrimaryPassword
        '
        Me.txtPrimaryPassword.Location = New System.Drawing.Point(90, 160)
        Me.txtPrimaryPassword.Name = "txtPrimaryPassword"
        Me.txtPrimaryPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPrimaryPassword.Size = New System.Drawing.Size(303, 20)
        Me.txtPrimaryPassword.StyleController = Me.lcMain
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "If the SMTP server requires you to log in before sending, enter the password in this field."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.txtPrimaryPassword.SuperTip = SuperToolTip4
        Me.txtPrimaryPassword.TabIndex = 10
        '
        'txtPrimaryUsername
        '
        Me.txtPrimaryUsername.Location = New System.Drawing.Point(90, 129)
        Me.txtPrimaryUsername.Name = "txtPrimaryUsername"
        Me.txtPrimaryUsername.Size = New System.Drawing.Size(303, 20)
        Me.txtPrimaryUsername.StyleController = Me.lcMain
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "If the SMTP server requires you to log in before sending, enter the username in this field."
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.txtPrimaryUsername.SuperTip = SuperToolTip5
        Me.txtPrimaryUsername.TabIndex = 9
        '
        'chkPrimaryAuth
        '
        Me.chkPrimaryAuth.Location = New System.Drawing.Point(7, 100)
        Me.chkPrimaryAuth.Name = "chkPrimaryAuth"
        Me.chkPrimaryAuth.Properties.Caption = "Server Requires Authentication"
        Me.chkPrimaryAuth.Size = New System.Drawing.Size(386, 18)
        Me.chkPrimaryAuth.StyleController = Me.lcMain
        ToolTipTitleItem6.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = CType(resources.GetObject("ToolTipTitleItem6.Image"), System.Drawing.Image)
        ToolTipTitleItem6.Text = "Dordalin Rex"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "If the SMTP server requires you to log in before sending, check this box and provide credentials."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.chkPrimaryAuth.SuperTip = SuperToolTip6
        Me.chkPrimaryAuth.TabIndex = 8
        '
        'txtPrimaryFromAddress
        '
        Me.txtPrimaryFromAddress.Location = New System.Drawing.Point(90, 69)
        Me.txtPrimaryFromAddress.Name = "txtPrimaryFromAddress"
        Me.txtPrimaryFromAddress.Size = New System.Drawing.Size(303, 20)
        Me.txtPrimaryFromAddress.StyleController = Me.lcMain
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Enter the address that emails will appear to be sent from. This will also be the reply-to address of emails that Dordalin Rex sends."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.txtPrimaryFromAddress.SuperTip = SuperToolTip7
        Me.txtPrimaryFromAddress.TabIndex = 7
        '
        'txtPrimaryPort
        '
        Me.txtPrimaryPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtPrimaryPort.Location = New System.Drawing.Point(90, 38)
        Me.txtPrimaryPort.Name = "txtPrimaryPort"
        Me.txtPrimaryPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPrimaryPort.Properties.IsFloatValue = False
        Me.txtPrimaryPort.Properties.Mask.EditMask = "N00"
        Me.txtPrimaryPort.Size = New System.Drawing.Size(303, 20)
        Me.txtPrimaryPort.StyleController = Me.lcMain
        ToolTipTitleItem8.Appearance.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = CType(resources.GetObject("ToolTipTitleItem8.Image"), System.Drawing.Image)
        ToolTipTitleItem8.Text = "Dordalin Rex"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Enter the SMTP port on the mail server that mail should be sent to."
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.txtPrimaryPort.SuperTip = SuperToolTip8
        Me.txtPrimaryPort.TabIndex = 6
        '
        'txtPrimaryServer
        '
        Me.txtPrimaryServer.Location = New System.Drawing.Point(90, 7)
        Me.txtPrimaryServer.Name = "txtPrimaryServer"
        Me.txtPrimaryServer.Size = New System.Drawing.Size(303, 20)
        Me.txtPrimaryServer.StyleController = Me.lcMain
        ToolTipTitleItem9.Appearance.Image = CType(resources.GetObject("resource.Image8"), System.Drawing.Image)
        ToolTipTitleItem9.Appearance.Options.UseImage = True
        ToolTipTitleItem9.Image = CType(resources.GetObject("ToolTipTitleItem9.Image"), System.Drawing.Image)
        ToolTipTitleItem9.Text = "Dordalin Rex"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Enter the IP, Hostname, or FQDN of the mail server."
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.txtPrimaryServer.SuperTip = SuperToolTip9
        Me.txtPrimaryServer.TabIndex = 5
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.labtxtPrimaryServer, Me.labtxtPrimaryPort, Me.labtxtPrimaryFromAddress, Me.LayoutControlItem5, Me.labtxtPrimaryUsername, Me.labtxtPrimaryPassword, Me.EmptySpaceItem1, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem24, Me.LayoutControlItem25, Me.LayoutControlItem28})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(399, 254)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'labtxtPrimaryServer
        '
        Me.labtxtPrimaryServer.Control = Me.txtPrimaryServer
        Me.labtxtPrimaryServer.CustomizationFormText = "Server Address:"
        Me.labtxtPrimaryServer.Location = New System.Drawing.Point(0, 0)
        Me.labtxtPrimaryServer.Name = "labtxtPrimaryServer"
        Me.labtxtPrimaryServer.Size = New System.Drawing.Size(397, 31)
        Me.labtxtPrimaryServer.Text = "Server Address:"
        Me.labtxtPrimaryServer.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtPrimaryServer.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtPrimaryPort
        '
        Me.labtxtPrimaryPort.Control = Me.txtPrimaryPort
        Me.labtxtPrimaryPort.CustomizationFormText = "Server Port:"
        Me.labtxtPrimaryPort.Location = New System.Drawing.Point(0, 31)
        Me.labtxtPrimaryPort.Name = "labtxtPrimaryPort"
        Me.labtxtPrimaryPort.Size = New System.Drawing.Size(397, 31)
        Me.labtxtPrimaryPort.Text = "Server Port:"
        Me.labtxtPrimaryPort.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtPrimaryPort.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtPrimaryFromAddress
        '
        Me.labtxtPrimaryFromAddress.Control = Me.txtPrimaryFromAddress
        Me.labtxtPrimaryFromAddress.CustomizationFormText = "From Address:"
        Me.labtxtPrimaryFromAddress.Location = New System.Drawing.Point(0, 62)
        Me.labtxtPrimaryFromAddress.Name = "labtxtPrimaryFromAddress"
        Me.labtxtPrimaryFromAddress.Size = New System.Drawing.Size(397, 31)
        Me.labtxtPrimaryFromAddress.Text = "From Address:"
        Me.labtxtPrimaryFromAddress.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtPrimaryFromAddress.TextSize = New System.Drawing.Size(78, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkPrimaryAuth
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(397, 29)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'labtxtPrimaryUsername
        '
        Me.labtxtPrimaryUsername.Control = Me.txtPrimaryUsername
        Me.labtxtPrimaryUsername.CustomizationFormText = "Username:"
        Me.labtxtPrimaryUsername.Location = New System.Drawing.Point(0, 122)
        Me.labtxtPrimaryUsername.Name = "labtxtPrimaryUsername"
        Me.labtxtPrimaryUsername.Size = New System.Drawing.Size(397, 31)
        Me.labtxtPrimaryUsername.Text = "Username:"
        Me.labtxtPrimaryUsername.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtPrimaryUsername.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtPrimaryPassword
        '
        Me.labtxtPrimaryPassword.Control = Me.txtPrimaryPassword
        Me.labtxtPrimaryPassword.CustomizationFormText = "Password:"
        Me.labtxtPrimaryPassword.Location = New System.Drawing.Point(0, 153)
        Me.labtxtPrimaryPassword.Name = "labtxtPrimaryPassword"
        Me.labtxtPrimaryPassword.Size = New System.Drawing.Size(397, 31)
        Me.labtxtPrimaryPassword.Text = "Password:"
        Me.labtxtPrimaryPassword.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtPrimaryPassword.TextSize = New System.Drawing.Size(78, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(96, 213)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(12, 39)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cmdAcceptPri
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(205, 213)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdCancelPri
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(301, 213)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.popCntPrimary
        Me.LayoutControlItem24.CustomizationFormText = "Test"
        Me.LayoutControlItem24.Location = New System.Drawing.Point(108, 213)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(97, 39)
        Me.LayoutControlItem24.Text = "Test:"
        Me.LayoutControlItem24.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem24.TextToControlDistance = 0
        Me.LayoutControlItem24.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.cmdClearPrimary
        Me.LayoutControlItem25.CustomizationFormText = "LayoutControlItem25"
        Me.LayoutControlItem25.Location = New System.Drawing.Point(0, 213)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem25.Text = "LayoutControlItem25"
        Me.LayoutControlItem25.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextToControlDistance = 0
        Me.LayoutControlItem25.TextVisible = False
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.chkPrimaryShow
        Me.LayoutControlItem28.CustomizationFormText = "LayoutControlItem28"
        Me.LayoutControlItem28.Location = New System.Drawing.Point(0, 184)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(397, 29)
        Me.LayoutControlItem28.Text = "LayoutControlItem28"
        Me.LayoutControlItem28.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextToControlDistance = 0
        Me.LayoutControlItem28.TextVisible = False
        '
        'tabSecondary
        '
        Me.tabSecondary.Controls.Add(Me.LayoutControl1)
        Me.tabSecondary.Name = "tabSecondary"
        Me.tabSecondary.Size = New System.Drawing.Size(399, 254)
        Me.tabSecondary.Text = "Secondary"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.chkSecondaryShow)
        Me.LayoutControl1.Controls.Add(Me.cmdClearSecondary)
        Me.LayoutControl1.Controls.Add(Me.popCntSecondary)
        Me.LayoutControl1.Controls.Add(Me.popTestSecondary)
        Me.LayoutControl1.Controls.Add(Me.cmdCancelSec)
        Me.LayoutControl1.Controls.Add(Me.cmdAcceptSec)
        Me.LayoutControl1.Controls.Add(Me.txtSecondaryPassword)
        Me.LayoutControl1.Controls.Add(Me.txtSecondaryUsername)
        Me.LayoutControl1.Controls.Add(Me.chkSecondaryAuth)
        Me.LayoutControl1.Controls.Add(Me.txtSecondaryFromAddress)
        Me.LayoutControl1.Controls.Add(Me.txtSecondaryPort)
        Me.LayoutControl1.Controls.Add(Me.txtSecondaryServer)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup2
        Me.LayoutControl1.Size = New System.Drawing.Size(399, 254)
        Me.LayoutControl1.TabIndex = 1
        '
        'chkSecondaryShow
        '
        Me.chkSecondaryShow.Location = New System.Drawing.Point(7, 191)
        Me.chkSecondaryShow.Name = "chkSecondaryShow"
        Me.chkSecondaryShow.Properties.Caption = "Show Password Characters"
        Me.chkSecondaryShow.Size = New System.Drawing.Size(386, 18)
        Me.chkSecondaryShow.StyleController = Me.LayoutControl1
        ToolTipTitleItem10.Appearance.Image = CType(resources.GetObject("resource.Image9"), System.Drawing.Image)
        ToolTipTitleItem10.Appearance.Options.UseImage = True
        ToolTipTitleItem10.Image = CType(resources.GetObject("ToolTipTitleItem10.Image"), System.Drawing.Image)
        ToolTipTitleItem10.Text = "Dordalin Rex"
        ToolTipItem10.LeftIndent = 6
        ToolTipItem10.Text = "Removes the mask from the password field to enable you to confirm that you have entered the password correctly."
        SuperToolTip10.Items.Add(ToolTipTitleItem10)
        SuperToolTip10.Items.Add(ToolTipItem10)
        Me.chkSecondaryShow.SuperTip = SuperToolTip10
        Me.chkSecondaryShow.TabIndex = 15
        '
        'cmdClearSecondary
        '
        Me.cmdClearSecondary.Location = New System.Drawing.Point(7, 220)
        Me.cmdClearSecondary.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearSecondary.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearSecondary.Name = "cmdClearSecondary"
        Me.cmdClearSecondary.Size = New System.Drawing.Size(85, 25)
        Me.cmdClearSecondary.StyleController = Me.LayoutControl1
        ToolTipTitleItem11.Appearance.Image = CType(resources.GetObject("resource.Image10"), System.Drawing.Image)
        ToolTipTitleItem11.Appearance.Options.UseImage = True
        ToolTipTitleItem11.Image = CType(resources.GetObject("ToolTipTitleItem11.Image"), System.Drawing.Image)
        ToolTipTitleItem11.Text = "Dordalin Rex"
        ToolTipItem11.LeftIndent = 6
        ToolTipItem11.Text = "Clear this form."
        SuperToolTip11.Items.Add(ToolTipTitleItem11)
        SuperToolTip11.Items.Add(ToolTipItem11)
        Me.cmdClearSecondary.SuperTip = SuperToolTip11
        Me.cmdClearSecondary.TabIndex = 14
        Me.cmdClearSecondary.Text = "Clear"
        '
        'popCntSecondary
        '
        Me.popCntSecondary.EditValue = "Test"
        Me.popCntSecondary.Location = New System.Drawing.Point(115, 220)
        Me.popCntSecondary.MinimumSize = New System.Drawing.Size(70, 20)
        Me.popCntSecondary.Name = "popCntSecondary"
        Me.popCntSecondary.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.popCntSecondary.Properties.PopupControl = Me.popTestSecondary
        Me.popCntSecondary.Size = New System.Drawing.Size(86, 20)
        Me.popCntSecondary.StyleController = Me.LayoutControl1
        ToolTipTitleItem12.Appearance.Image = CType(resources.GetObject("resource.Image11"), System.Drawing.Image)
        ToolTipTitleItem12.Appearance.Options.UseImage = True
        ToolTipTitleItem12.Image = CType(resources.GetObject("ToolTipTitleItem12.Image"), System.Drawing.Image)
        ToolTipTitleItem12.Text = "Dordalin Rex"
        ToolTipItem12.LeftIndent = 6
        ToolTipItem12.Text = "Send a test email via the Secondary server."
        SuperToolTip12.Items.Add(ToolTipTitleItem12)
        SuperToolTip12.Items.Add(ToolTipItem12)
        Me.popCntSecondary.SuperTip = SuperToolTip12
        Me.popCntSecondary.TabIndex = 13
        '
        'popTestSecondary
        '
        Me.popTestSecondary.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.popTestSecondary.Controls.Add(Me.LayoutControl4)
        Me.popTestSecondary.Location = New System.Drawing.Point(171, 22)
        Me.popTestSecondary.Name = "popTestSecondary"
        Me.popTestSecondary.Size = New System.Drawing.Size(250, 145)
        Me.popTestSecondary.TabIndex = 2
        '
        'LayoutControl4
        '
        Me.LayoutControl4.Controls.Add(Me.cmdSendSecondary)
        Me.LayoutControl4.Controls.Add(Me.txtBodySecondary)
        Me.LayoutControl4.Controls.Add(Me.txtSubjectSecondary)
        Me.LayoutControl4.Controls.Add(Me.txtToSecondary)
        Me.LayoutControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl4.Name = "LayoutControl4"
        Me.LayoutControl4.Root = Me.LayoutControlGroup5
        Me.LayoutControl4.Size = New System.Drawing.Size(250, 145)
        Me.LayoutControl4.TabIndex = 0
        Me.LayoutControl4.Text = "LayoutControl4"
        '
        'cmdSendSecondary
        '
        Me.cmdSendSecondary.Location = New System.Drawing.Point(159, 100)
        Me.cmdSendSecondary.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdSendSecondary.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdSendSecondary.Name = "cmdSendSecondary"
        Me.cmdSendSecondary.Size = New System.Drawing.Size(85, 25)
        Me.cmdSendSecondary.StyleController = Me.LayoutControl4
        Me.cmdSendSecondary.TabIndex = 7
        Me.cmdSendSecondary.Text = "Send"
        '
        'txtBodySecondary
        '
        Me.txtBodySecondary.Location = New System.Drawing.Point(52, 69)
        Me.txtBodySecondary.Name = "txtBodySecondary"
        Me.txtBodySecondary.Size = New System.Drawing.Size(192, 20)
        Me.txtBodySecondary.StyleController = Me.LayoutControl4
        Me.txtBodySecondary.TabIndex = 6
        '
        'txtSubjectSecondary
        '
        Me.txtSubjectSecondary.Location = New System.Drawing.Point(52, 38)
        Me.txtSubjectSecondary.Name = "txtSubjectSecondary"
        Me.txtSubjectSecondary.Size = New System.Drawing.Size(192, 20)
        Me.txtSubjectSecondary.StyleController = Me.LayoutControl4
        Me.txtSubjectSecondary.TabIndex = 5
        '
        'txtToSecondary
        '
        Me.txtToSecondary.Location = New System.Drawing.Point(52, 7)
        Me.txtToSecondary.Name = "txtToSecondary"
        Me.txtToSecondary.Size = New System.Drawing.Size(192, 20)
        Me.txtToSecondary.StyleController = Me.LayoutControl4
        Me.txtToSecondary.TabIndex = 4
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.EmptySpaceItem5, Me.LayoutControlItem19})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(250, 145)
        Me.LayoutControlGroup5.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup5.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup5.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.txtToSecondary
        Me.LayoutControlItem16.CustomizationFormText = "To:"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem16.Name = "LayoutControlItem9"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem16.Text = "To:"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(40, 20)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.txtSubjectSecondary
        Me.LayoutControlItem17.CustomizationFormText = "Subject:"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem17.Name = "LayoutControlItem12"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem17.Text = "Subject:"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(40, 20)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.txtBodySecondary
        Me.LayoutControlItem18.CustomizationFormText = "Body:"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem18.Name = "LayoutControlItem14"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem18.Text = "Body:"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(40, 20)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 93)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(152, 50)
        Me.EmptySpaceItem5.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.cmdSendSecondary
        Me.LayoutControlItem19.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem19.Location = New System.Drawing.Point(152, 93)
        Me.LayoutControlItem19.Name = "LayoutControlItem15"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(96, 50)
        Me.LayoutControlItem19.Text = "LayoutControlItem15"
        Me.LayoutControlItem19.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextToControlDistance = 0
        Me.LayoutControlItem19.TextVisible = False
        '
        'cmdCancelSec
        '
        Me.cmdCancelSec.Location = New System.Drawing.Point(308, 220)
        Me.cmdCancelSec.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancelSec.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancelSec.Name = "cmdCancelSec"
        Me.cmdCancelSec.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancelSec.StyleController = Me.LayoutControl1
        Me.cmdCancelSec.TabIndex = 12
        Me.cmdCancelSec.Text = "Close"
        '
        'cmdAcceptSec
        '
        Me.cmdAcceptSec.Location = New System.Drawing.Point(212, 220)
        Me.cmdAcceptSec.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAcceptSec.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAcceptSec.Name = "cmdAcceptSec"
        Me.cmdAcceptSec.Size = New System.Drawing.Size(85, 25)
        Me.cmdAcceptSec.StyleController = Me.LayoutControl1
        Me.cmdAcceptSec.TabIndex = 11
        Me.cmdAcceptSec.Text = "Accept"
        '
        'txtSecondaryPassword
        '
        Me.txtSecondaryPassword.Location = New System.Drawing.Point(90, 160)
        Me.txtSecondaryPassword.Name = "txtSecondaryPassword"
        Me.txtSecondaryPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSecondaryPassword.Size = New System.Drawing.Size(303, 20)
        Me.txtSecondaryPassword.StyleController = Me.LayoutControl1
        ToolTipTitleItem13.Appearance.Image = CType(resources.GetObject("resource.Image12"), System.Drawing.Image)
        ToolTipTitleItem13.Appearance.Options.UseImage = True
        ToolTipTitleItem13.Image = CType(resources.GetObject("ToolTipTitleItem13.Image"), System.Drawing.Image)
        ToolTipTitleItem13.Text = "Dordalin Rex"
        ToolTipItem13.LeftIndent = 6
        ToolTipItem13.Text = "If the SMTP server requires you to log in before sending, enter the password in this field."
        SuperToolTip13.Items.Add(ToolTipTitleItem13)
        SuperToolTip13.Items.Add(ToolTipItem13)
        Me.txtSecondaryPassword.SuperTip = SuperToolTip13
        Me.txtSecondaryPassword.TabIndex = 10
        '
        'txtSecondaryUsername
        '
        Me.txtSecondaryUsername.Location = New System.Drawing.Point(90, 129)
        Me.txtSecondaryUsername.Name = "txtSecondaryUsername"
        Me.txtSecondaryUsername.Size = New System.Drawing.Size(303, 20)
        Me.txtSecondaryUsername.StyleController = Me.LayoutControl1
        ToolTipTitleItem14.Appearance.Image = CType(resources.GetObject("resource.Image13"), System.Drawing.Image)
        ToolTipTitleItem14.Appearance.Options.UseImage = True
        ToolTipTitleItem14.Image = CType(resources.GetObject("ToolTipTitleItem14.Image"), System.Drawing.Image)
        ToolTipTitleItem14.Text = "Dordalin Rex"
        ToolTipItem14.LeftIndent = 6
        ToolTipItem14.Text = "If the SMTP server requires you to log in before sending, enter the username in this field."
        SuperToolTip14.Items.Add(ToolTipTitleItem14)
        SuperToolTip14.Items.Add(ToolTipItem14)
        Me.txtSecondaryUsername.SuperTip = SuperToolTip14
        Me.txtSecondaryUsername.TabIndex = 9
        '
        'chkSecondaryAuth
        '
        Me.chkSecondaryAuth.Location = New System.Drawing.Point(7, 100)
        Me.chkSecondaryAuth.Name = "chkSecondaryAuth"
        Me.chkSecondaryAuth.Properties.Caption = "Server Requires Authentication"
        Me.chkSecondaryAuth.Size = New System.Drawing.Size(386, 18)
        Me.chkSecondaryAuth.StyleController = Me.LayoutControl1
        ToolTipTitleItem15.Appearance.Image = CType(resources.GetObject("resource.Image14"), System.Drawing.Image)
        ToolTipTitleItem15.Appearance.Options.UseImage = True
        ToolTipTitleItem15.Image = CType(resources.GetObject("ToolTipTitleItem15.Image"), System.Drawing.Image)
        ToolTipTitleItem15.Text = "Dordalin Rex"
        ToolTipItem15.LeftIndent = 6
        ToolTipItem15.Text = "If the SMTP server requires you to log in before sending, check this box and provide credentials."
        SuperToolTip15.Items.Add(ToolTipTitleItem15)
        SuperToolTip15.Items.Add(ToolTipItem15)
        Me.chkSecondaryAuth.SuperTip = SuperToolTip15
        Me.chkSecondaryAuth.TabIndex = 8
        '
        'txtSecondaryFromAddress
        '
        Me.txtSecondaryFromAddress.Location = New System.Drawing.Point(90, 69)
        Me.txtSecondaryFromAddress.Name = "txtSecondaryFromAddress"
        Me.txtSecondaryFromAddress.Size = New System.Drawing.Size(303, 20)
        Me.txtSecondaryFromAddress.StyleController = Me.LayoutControl1
        ToolTipTitleItem16.Appearance.Image = CType(resources.GetObject("resource.Image15"), System.Drawing.Image)
        ToolTipTitleItem16.Appearance.Options.UseImage = True
        ToolTipTitleItem16.Image = CType(resources.GetObject("ToolTipTitleItem16.Image"), System.Drawing.Image)
        ToolTipTitleItem16.Text = "Dordalin Rex"
        ToolTipItem16.LeftIndent = 6
        ToolTipItem16.Text = "Enter the address that emails will appear to be sent from. This will also be the reply-to address of emails that Dordalin Rex sends."
        SuperToolTip16.Items.Add(ToolTipTitleItem16)
        SuperToolTip16.Items.Add(ToolTipItem16)
        Me.txtSecondaryFromAddress.SuperTip = SuperToolTip16
        Me.txtSecondaryFromAddress.TabIndex = 7
        '
        'txtSecondaryPort
        '
        Me.txtSecondaryPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSecondaryPort.Location = New System.Drawing.Point(90, 38)
        Me.txtSecondaryPort.Name = "txtSecondaryPort"
        Me.txtSecondaryPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSecondaryPort.Properties.IsFloatValue = False
        Me.txtSecondaryPort.Properties.Mask.EditMask = "N00"
        Me.txtSecondaryPort.Size = New System.Drawing.Size(303, 20)
        Me.txtSecondaryPort.StyleController = Me.LayoutControl1
        ToolTipTitleItem17.Appearance.Image = CType(resources.GetObject("resource.Image16"), System.Drawing.Image)
        ToolTipTitleItem17.Appearance.Options.UseImage = True
        ToolTipTitleItem17.Image = CType(resources.GetObject("ToolTipTitleItem17.Image"), System.Drawing.Image)
        ToolTipTitleItem17.Text = "Dordalin Rex"
        ToolTipItem17.LeftIndent = 6
        ToolTipItem17.Text = "Enter the SMTP port on the mail server that mail should be sent to."
        SuperToolTip17.Items.Add(ToolTipTitleItem17)
        SuperToolTip17.Items.Add(ToolTipItem17)
        Me.txtSecondaryPort.SuperTip = SuperToolTip17
        Me.txtSecondaryPort.TabIndex = 6
        '
        'txtSecondaryServer
        '
        Me.txtSecondaryServer.Location = New System.Drawing.Point(90, 7)
        Me.txtSecondaryServer.Name = "txtSecondaryServer"
        Me.txtSecondaryServer.Size = New System.Drawing.Size(303, 20)
        Me.txtSecondaryServer.StyleController = Me.LayoutControl1
        ToolTipTitleItem18.Appearance.Image = CType(resources.GetObject("resource.Image17"), System.Drawing.Image)
        ToolTipTitleItem18.Appearance.Options.UseImage = True
        ToolTipTitleItem18.Image = CType(resources.GetObject("ToolTipTitleItem18.Image"), System.Drawing.Image)
        ToolTipTitleItem18.Text = "Dordalin Rex"
        ToolTipItem18.LeftIndent = 6
        ToolTipItem18.Text = "Enter the IP, Hostname, or FQDN of the mail server."
        SuperToolTip18.Items.Add(ToolTipTitleItem18)
        SuperToolTip18.Items.Add(ToolTipItem18)
        Me.txtSecondaryServer.SuperTip = SuperToolTip18
        Me.txtSecondaryServer.TabIndex = 5
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.labtxtSecondaryServer, Me.labtxtSecondaryPort, Me.labtxtSecondaryFromAddress, Me.LayoutControlItem6, Me.labtxtSecondaryUsername, Me.labtxtSecondaryPassword, Me.EmptySpaceItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem10, Me.LayoutControlItem26, Me.LayoutControlItem29})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(399, 254)
        Me.LayoutControlGroup2.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'labtxtSecondaryServer
        '
        Me.labtxtSecondaryServer.Control = Me.txtSecondaryServer
        Me.labtxtSecondaryServer.CustomizationFormText = "Server Address:"
        Me.labtxtSecondaryServer.Location = New System.Drawing.Point(0, 0)
        Me.labtxtSecondaryServer.Name = "labtxtSecondaryServer"
        Me.labtxtSecondaryServer.Size = New System.Drawing.Size(397, 31)
        Me.labtxtSecondaryServer.Text = "Server Address:"
        Me.labtxtSecondaryServer.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtSecondaryServer.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtSecondaryPort
        '
        Me.labtxtSecondaryPort.Control = Me.txtSecondaryPort
        Me.labtxtSecondaryPort.CustomizationFormText = "Server Port:"
        Me.labtxtSecondaryPort.Location = New System.Drawing.Point(0, 31)
        Me.labtxtSecondaryPort.Name = "labtxtSecondaryPort"
        Me.labtxtSecondaryPort.Size = New System.Drawing.Size(397, 31)
        Me.labtxtSecondaryPort.Text = "Server Port:"
        Me.labtxtSecondaryPort.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtSecondaryPort.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtSecondaryFromAddress
        '
        Me.labtxtSecondaryFromAddress.Control = Me.txtSecondaryFromAddress
        Me.labtxtSecondaryFromAddress.CustomizationFormText = "From Address:"
        Me.labtxtSecondaryFromAddress.Location = New System.Drawing.Point(0, 62)
        Me.labtxtSecondaryFromAddress.Name = "labtxtSecondaryFromAddress"
        Me.labtxtSecondaryFromAddress.Size = New System.Drawing.Size(397, 31)
        Me.labtxtSecondaryFromAddress.Text = "From Address:"
        Me.labtxtSecondaryFromAddress.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtSecondaryFromAddress.TextSize = New System.Drawing.Size(78, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkSecondaryAuth
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem6.Name = "LayoutControlItem5"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(397, 29)
        Me.LayoutControlItem6.Text = "LayoutControlItem5"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'labtxtSecondaryUsername
        '
        Me.labtxtSecondaryUsername.Control = Me.txtSecondaryUsername
        Me.labtxtSecondaryUsername.CustomizationFormText = "Username:"
        Me.labtxtSecondaryUsername.Location = New System.Drawing.Point(0, 122)
        Me.labtxtSecondaryUsername.Name = "labtxtSecondaryUsername"
        Me.labtxtSecondaryUsername.Size = New System.Drawing.Size(397, 31)
        Me.labtxtSecondaryUsername.Text = "Username:"
        Me.labtxtSecondaryUsername.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtSecondaryUsername.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtSecondaryPassword
        '
        Me.labtxtSecondaryPassword.Control = Me.txtSecondaryPassword
        Me.labtxtSecondaryPassword.CustomizationFormText = "Password:"
        Me.labtxtSecondaryPassword.Location = New System.Drawing.Point(0, 153)
        Me.labtxtSecondaryPassword.Name = "labtxtSecondaryPassword"
        Me.labtxtSecondaryPassword.Size = New System.Drawing.Size(397, 31)
        Me.labtxtSecondaryPassword.Text = "Password:"
        Me.labtxtSecondaryPassword.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtSecondaryPassword.TextSize = New System.Drawing.Size(78, 20)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(96, 213)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(12, 39)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdAcceptSec
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(205, 213)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdCancelSec
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(301, 213)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.popCntSecondary
        Me.LayoutControlItem10.CustomizationFormText = "Test"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(108, 213)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(97, 39)
        Me.LayoutControlItem10.Text = "Test:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.cmdClearSecondary
        Me.LayoutControlItem26.CustomizationFormText = "LayoutControlItem26"
        Me.LayoutControlItem26.Location = New System.Drawing.Point(0, 213)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem26.Text = "LayoutControlItem26"
        Me.LayoutControlItem26.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextToControlDistance = 0
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.chkSecondaryShow
        Me.LayoutControlItem29.CustomizationFormText = "LayoutControlItem29"
        Me.LayoutControlItem29.Location = New System.Drawing.Point(0, 184)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(397, 29)
        Me.LayoutControlItem29.Text = "LayoutControlItem29"
        Me.LayoutControlItem29.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextToControlDistance = 0
        Me.LayoutControlItem29.TextVisible = False
        '
        'tabTertiary
        '
        Me.tabTertiary.Controls.Add(Me.LayoutControl2)
        Me.tabTertiary.Name = "tabTertiary"
        Me.tabTertiary.Size = New System.Drawing.Size(399, 254)
        Me.tabTertiary.Text = "Tertiary"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.chkTertiaryShow)
        Me.LayoutControl2.Controls.Add(Me.cmdClearTertiary)
        Me.LayoutControl2.Controls.Add(Me.popCntTertiary)
        Me.LayoutControl2.Controls.Add(Me.popTestTertiary)
        Me.LayoutControl2.Controls.Add(Me.cmdCancelTer)
        Me.LayoutControl2.Controls.Add(Me.cmdAcceptTer)
        Me.LayoutControl2.Controls.Add(Me.txtTertiaryPassword)
        Me.LayoutControl2.Controls.Add(Me.txtTertiaryUsername)
        Me.LayoutControl2.Controls.Add(Me.chkTertiaryAuth)
        Me.LayoutControl2.Controls.Add(Me.txtTertiaryFromAddress)
        Me.LayoutControl2.Controls.Add(Me.txtTertiaryPort)
        Me.LayoutControl2.Controls.Add(Me.txtTertiaryServer)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup3
        Me.LayoutControl2.Size = New System.Drawing.Size(399, 254)
        Me.LayoutControl2.TabIndex = 1
        '
        'chkTertiaryShow
        '
        Me.chkTertiaryShow.Location = New System.Drawing.Point(7, 191)
        Me.chkTertiaryShow.Name = "chkTertiaryShow"
        Me.chkTertiaryShow.Properties.Caption = "Show Password Characters"
        Me.chkTertiaryShow.Size = New System.Drawing.Size(386, 18)
        Me.chkTertiaryShow.StyleController = Me.LayoutControl2
        ToolTipTitleItem19.Appearance.Image = CType(resources.GetObject("resource.Image18"), System.Drawing.Image)
        ToolTipTitleItem19.Appearance.Options.UseImage = True
        ToolTipTitleItem19.Image = CType(resources.GetObject("ToolTipTitleItem19.Image"), System.Drawing.Image)
        ToolTipTitleItem19.Text = "Dordalin Rex"
        ToolTipItem19.LeftIndent = 6
        ToolTipItem19.Text = "Removes the mask from the password field to enable you to confirm that you have entered the password correctly."
        SuperToolTip19.Items.Add(ToolTipTitleItem19)
        SuperToolTip19.Items.Add(ToolTipItem19)
        Me.chkTertiaryShow.SuperTip = SuperToolTip19
        Me.chkTertiaryShow.TabIndex = 15
        '
        'cmdClearTertiary
        '
        Me.cmdClearTertiary.Location = New System.Drawing.Point(7, 220)
        Me.cmdClearTertiary.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearTertiary.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClearTertiary.Name = "cmdClearTertiary"
        Me.cmdClearTertiary.Size = New System.Drawing.Size(85, 25)
        Me.cmdClearTertiary.StyleController = Me.LayoutControl2
        ToolTipTitleItem20.Appearance.Image = CType(resources.GetObject("resource.Image19"), System.Drawing.Image)
        ToolTipTitleItem20.Appearance.Options.UseImage = True
        ToolTipTitleItem20.Image = CType(resources.GetObject("ToolTipTitleItem20.Image"), System.Drawing.Image)
        ToolTipTitleItem20.Text = "Dordalin Rex"
        ToolTipItem20.LeftIndent = 6
        ToolTipItem20.Text = "Clear this form."
        SuperToolTip20.Items.Add(ToolTipTitleItem20)
        SuperToolTip20.Items.Add(ToolTipItem20)
        Me.cmdClearTertiary.SuperTip = SuperToolTip20
        Me.cmdClearTertiary.TabIndex = 14
        Me.cmdClearTertiary.Text = "Clear"
        '
        'popCntTertiary
        '
        Me.popCntTertiary.EditValue = "Test"
        Me.popCntTertiary.Location = New System.Drawing.Point(115, 220)
        Me.popCntTertiary.MinimumSize = New System.Drawing.Size(70, 20)
        Me.popCntTertiary.Name = "popCntTertiary"
        Me.popCntTertiary.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.popCntTertiary.Properties.PopupControl = Me.popTestTertiary
        Me.popCntTertiary.Size = New System.Drawing.Size(86, 20)
        Me.popCntTertiary.StyleController = Me.LayoutControl2
        ToolTipTitleItem21.Appearance.Image = CType(resources.GetObject("resource.Image20"), System.Drawing.Image)
        ToolTipTitleItem21.Appearance.Options.UseImage = True
        ToolTipTitleItem21.Image = CType(resources.GetObject("ToolTipTitleItem21.Image"), System.Drawing.Image)
        ToolTipTitleItem21.Text = "Dordalin Rex"
        ToolTipItem21.LeftIndent = 6
        ToolTipItem21.Text = "Send a test email via the Tertiary server."
        SuperToolTip21.Items.Add(ToolTipTitleItem21)
        SuperToolTip21.Items.Add(ToolTipItem21)
        Me.popCntTertiary.SuperTip = SuperToolTip21
        Me.popCntTertiary.TabIndex = 13
        '
        'popTestTertiary
        '
        Me.popTestTertiary.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.popTestTertiary.Controls.Add(Me.LayoutControl5)
        Me.popTestTertiary.Location = New System.Drawing.Point(176, 26)
        Me.popTestTertiary.Name = "popTestTertiary"
        Me.popTestTertiary.Size = New System.Drawing.Size(250, 145)
        Me.popTestTertiary.TabIndex = 3
        '
        'LayoutControl5
        '
        Me.LayoutControl5.Controls.Add(Me.txtSendTertiary)
        Me.LayoutControl5.Controls.Add(Me.txtBodyTertiary)
        Me.LayoutControl5.Controls.Add(Me.txtSubjectTertiary)
        Me.LayoutControl5.Controls.Add(Me.txtToTertiary)
        Me.LayoutControl5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl5.Name = "LayoutControl5"
        Me.LayoutControl5.Root = Me.LayoutControlGroup6
        Me.LayoutControl5.Size = New System.Drawing.Size(250, 145)
        Me.LayoutControl5.TabIndex = 0
        Me.LayoutControl5.Text = "LayoutControl5"
        '
        'txtSendTertiary
        '
        Me.txtSendTertiary.Location = New System.Drawing.Point(159, 100)
        Me.txtSendTertiary.MaximumSize = New System.Drawing.Size(85, 25)
        Me.txtSendTertiary.MinimumSize = New System.Drawing.Size(85, 25)
        Me.txtSendTertiary.Name = "txtSendTertiary"
        Me.txtSendTertiary.Size = New System.Drawing.Size(85, 25)
        Me.txtSendTertiary.StyleController = Me.LayoutControl5
        Me.txtSendTertiary.TabIndex = 7
        Me.txtSendTertiary.Text = "Send"
        '
        'txtBodyTertiary
        '
        Me.txtBodyTertiary.Location = New System.Drawing.Point(52, 69)
        Me.txtBodyTertiary.Name = "txtBodyTertiary"
        Me.txtBodyTertiary.Size = New System.Drawing.Size(192, 20)
        Me.txtBodyTertiary.StyleController = Me.LayoutControl5
        Me.txtBodyTertiary.TabIndex = 6
        '
        'txtSubjectTertiary
        '
        Me.txtSubjectTertiary.Location = New System.Drawing.Point(52, 38)
        Me.txtSubjectTertiary.Name = "txtSubjectTertiary"
        Me.txtSubjectTertiary.Size = New System.Drawing.Size(192, 20)
        Me.txtSubjectTertiary.StyleController = Me.LayoutControl5
        Me.txtSubjectTertiary.TabIndex = 5
        '
        'txtToTertiary
        '
        Me.txtToTertiary.Location = New System.Drawing.Point(52, 7)
        Me.txtToTertiary.Name = "txtToTertiary"
        Me.txtToTertiary.Size = New System.Drawing.Size(192, 20)
        Me.txtToTertiary.StyleController = Me.LayoutControl5
        Me.txtToTertiary.TabIndex = 4
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.EmptySpaceItem6, Me.LayoutControlItem23})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(250, 145)
        Me.LayoutControlGroup6.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup6.Text = "LayoutControlGroup4"
        Me.LayoutControlGroup6.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.txtToTertiary
        Me.LayoutControlItem20.CustomizationFormText = "To:"
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem9"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem20.Text = "To:"
        Me.LayoutControlItem20.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(40, 20)
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.txtSubjectTertiary
        Me.LayoutControlItem21.CustomizationFormText = "Subject:"
        Me.LayoutControlItem21.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem21.Name = "LayoutControlItem12"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem21.Text = "Subject:"
        Me.LayoutControlItem21.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(40, 20)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.txtBodyTertiary
        Me.LayoutControlItem22.CustomizationFormText = "Body:"
        Me.LayoutControlItem22.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem22.Name = "LayoutControlItem14"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(248, 31)
        Me.LayoutControlItem22.Text = "Body:"
        Me.LayoutControlItem22.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(40, 20)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(0, 93)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(152, 50)
        Me.EmptySpaceItem6.Text = "EmptySpaceItem4"
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtSendTertiary
        Me.LayoutControlItem23.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem23.Location = New System.Drawing.Point(152, 93)
        Me.LayoutControlItem23.Name = "LayoutControlItem15"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(96, 50)
        Me.LayoutControlItem23.Text = "LayoutControlItem15"
        Me.LayoutControlItem23.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem23.TextToControlDistance = 0
        Me.LayoutControlItem23.TextVisible = False
        '
        'cmdCancelTer
        '
        Me.cmdCancelTer.Location = New System.Drawing.Point(308, 220)
        Me.cmdCancelTer.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancelTer.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancelTer.Name = "cmdCancelTer"
        Me.cmdCancelTer.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancelTer.StyleController = Me.LayoutControl2
        Me.cmdCancelTer.TabIndex = 12
        Me.cmdCancelTer.Text = "Close"
        '
        'cmdAcceptTer
        '
        Me.cmdAcceptTer.Location = New System.Drawing.Point(212, 220)
        Me.cmdAcceptTer.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAcceptTer.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAcceptTer.Name = "cmdAcceptTer"
        Me.cmdAcceptTer.Size = New System.Drawing.Size(85, 25)
        Me.cmdAcceptTer.StyleController = Me.LayoutControl2
        Me.cmdAcceptTer.TabIndex = 11
        Me.cmdAcceptTer.Text = "Accept"
        '
        'txtTertiaryPassword
        '
        Me.txtTertiaryPassword.Location = New System.Drawing.Point(90, 160)
        Me.txtTertiaryPassword.Name = "txtTertiaryPassword"
        Me.txtTertiaryPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtTertiaryPassword.Size = New System.Drawing.Size(303, 20)
        Me.txtTertiaryPassword.StyleController = Me.LayoutControl2
        ToolTipTitleItem22.Appearance.Image = CType(resources.GetObject("resource.Image21"), System.Drawing.Image)
        ToolTipTitleItem22.Appearance.Options.UseImage = True
        ToolTipTitleItem22.Image = CType(resources.GetObject("ToolTipTitleItem22.Image"), System.Drawing.Image)
        ToolTipTitleItem22.Text = "Dordalin Rex"
        ToolTipItem22.LeftIndent = 6
        ToolTipItem22.Text = "If the SMTP server requires you to log in before sending, enter the password in this field."
        SuperToolTip22.Items.Add(ToolTipTitleItem22)
        SuperToolTip22.Items.Add(ToolTipItem22)
        Me.txtTertiaryPassword.SuperTip = SuperToolTip22
        Me.txtTertiaryPassword.TabIndex = 10
        '
        'txtTertiaryUsername
        '
        Me.txtTertiaryUsername.Location = New System.Drawing.Point(90, 129)
        Me.txtTertiaryUsername.Name = "txtTertiaryUsername"
        Me.txtTertiaryUsername.Size = New System.Drawing.Size(303, 20)
        Me.txtTertiaryUsername.StyleController = Me.LayoutControl2
        ToolTipTitleItem23.Appearance.Image = CType(resources.GetObject("resource.Image22"), System.Drawing.Image)
        ToolTipTitleItem23.Appearance.Options.UseImage = True
        ToolTipTitleItem23.Image = CType(resources.GetObject("ToolTipTitleItem23.Image"), System.Drawing.Image)
        ToolTipTitleItem23.Text = "Dordalin Rex"
        ToolTipItem23.LeftIndent = 6
        ToolTipItem23.Text = "If the SMTP server requires you to log in before sending, enter the username in this field."
        SuperToolTip23.Items.Add(ToolTipTitleItem23)
        SuperToolTip23.Items.Add(ToolTipItem23)
        Me.txtTertiaryUsername.SuperTip = SuperToolTip23
        Me.txtTertiaryUsername.TabIndex = 9
        '
        'chkTertiaryAuth
        '
        Me.chkTertiaryAuth.Location = New System.Drawing.Point(7, 100)
        Me.chkTertiaryAuth.Name = "chkTertiaryAuth"
        Me.chkTertiaryAuth.Properties.Caption = "Server Requires Authentication"
        Me.chkTertiaryAuth.Size = New System.Drawing.Size(386, 18)
        Me.chkTertiaryAuth.StyleController = Me.LayoutControl2
        ToolTipTitleItem24.Appearance.Image = CType(resources.GetObject("resource.Image23"), System.Drawing.Image)
        ToolTipTitleItem24.Appearance.Options.UseImage = True
        ToolTipTitleItem24.Image = CType(resources.GetObject("ToolTipTitleItem24.Image"), System.Drawing.Image)
        ToolTipTitleItem24.Text = "Dordalin Rex"
        ToolTipItem24.LeftIndent = 6
        ToolTipItem24.Text = "If the SMTP server requires you to log in before sending, check this box and provide credentials."
        SuperToolTip24.Items.Add(ToolTipTitleItem24)
        SuperToolTip24.Items.Add(ToolTipItem24)
        Me.chkTertiaryAuth.SuperTip = SuperToolTip24
        Me.chkTertiaryAuth.TabIndex = 8
        '
        'txtTertiaryFromAddress
        '
        Me.txtTertiaryFromAddress.Location = New System.Drawing.Point(90, 69)
        Me.txtTertiaryFromAddress.Name = "txtTertiaryFromAddress"
        Me.txtTertiaryFromAddress.Size = New System.Drawing.Size(303, 20)
        Me.txtTertiaryFromAddress.StyleController = Me.LayoutControl2
        ToolTipTitleItem25.Appearance.Image = CType(resources.GetObject("resource.Image24"), System.Drawing.Image)
        ToolTipTitleItem25.Appearance.Options.UseImage = True
        ToolTipTitleItem25.Image = CType(resources.GetObject("ToolTipTitleItem25.Image"), System.Drawing.Image)
        ToolTipTitleItem25.Text = "Dordalin Rex"
        ToolTipItem25.LeftIndent = 6
        ToolTipItem25.Text = "Enter the address that emails will appear to be sent from. This will also be the reply-to address of emails that Dordalin Rex sends."
        SuperToolTip25.Items.Add(ToolTipTitleItem25)
        SuperToolTip25.Items.Add(ToolTipItem25)
        Me.txtTertiaryFromAddress.SuperTip = SuperToolTip25
        Me.txtTertiaryFromAddress.TabIndex = 7
        '
        'txtTertiaryPort
        '
        Me.txtTertiaryPort.EditValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTertiaryPort.Location = New System.Drawing.Point(90, 38)
        Me.txtTertiaryPort.Name = "txtTertiaryPort"
        Me.txtTertiaryPort.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtTertiaryPort.Properties.IsFloatValue = False
        Me.txtTertiaryPort.Properties.Mask.EditMask = "N00"
        Me.txtTertiaryPort.Size = New System.Drawing.Size(303, 20)
        Me.txtTertiaryPort.StyleController = Me.LayoutControl2
        ToolTipTitleItem26.Appearance.Image = CType(resources.GetObject("resource.Image25"), System.Drawing.Image)
        ToolTipTitleItem26.Appearance.Options.UseImage = True
        ToolTipTitleItem26.Image = CType(resources.GetObject("ToolTipTitleItem26.Image"), System.Drawing.Image)
        ToolTipTitleItem26.Text = "Dordalin Rex"
        ToolTipItem26.LeftIndent = 6
        ToolTipItem26.Text = "Enter the SMTP port on the mail server that mail should be sent to."
        SuperToolTip26.Items.Add(ToolTipTitleItem26)
        SuperToolTip26.Items.Add(ToolTipItem26)
        Me.txtTertiaryPort.SuperTip = SuperToolTip26
        Me.txtTertiaryPort.TabIndex = 6
        '
        'txtTertiaryServer
        '
        Me.txtTertiaryServer.Location = New System.Drawing.Point(90, 7)
        Me.txtTertiaryServer.Name = "txtTertiaryServer"
        Me.txtTertiaryServer.Size = New System.Drawing.Size(303, 20)
        Me.txtTertiaryServer.StyleController = Me.LayoutControl2
        ToolTipTitleItem27.Appearance.Image = CType(resources.GetObject("resource.Image26"), System.Drawing.Image)
        ToolTipTitleItem27.Appearance.Options.UseImage = True
        ToolTipTitleItem27.Image = CType(resources.GetObject("ToolTipTitleItem27.Image"), System.Drawing.Image)
        ToolTipTitleItem27.Text = "Dordalin Rex"
        ToolTipItem27.LeftIndent = 6
        ToolTipItem27.Text = "Enter the IP, Hostname, or FQDN of the mail server."
        SuperToolTip27.Items.Add(ToolTipTitleItem27)
        SuperToolTip27.Items.Add(ToolTipItem27)
        Me.txtTertiaryServer.SuperTip = SuperToolTip27
        Me.txtTertiaryServer.TabIndex = 5
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.labtxtTertiaryServer, Me.labtxtTertiaryPort, Me.labtxtTertiaryFromAddress, Me.LayoutControlItem13, Me.labtxtTertiaryUsername, Me.labtxtTertiaryPassword, Me.EmptySpaceItem3, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem11, Me.LayoutControlItem27, Me.LayoutControlItem30})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(399, 254)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup3.TextVisible = False
        '
        'labtxtTertiaryServer
        '
        Me.labtxtTertiaryServer.Control = Me.txtTertiaryServer
        Me.labtxtTertiaryServer.CustomizationFormText = "Server Address:"
        Me.labtxtTertiaryServer.Location = New System.Drawing.Point(0, 0)
        Me.labtxtTertiaryServer.Name = "labtxtTertiaryServer"
        Me.labtxtTertiaryServer.Size = New System.Drawing.Size(397, 31)
        Me.labtxtTertiaryServer.Text = "Server Address:"
        Me.labtxtTertiaryServer.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtTertiaryServer.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtTertiaryPort
        '
        Me.labtxtTertiaryPort.Control = Me.txtTertiaryPort
        Me.labtxtTertiaryPort.CustomizationFormText = "Server Port:"
        Me.labtxtTertiaryPort.Location = New System.Drawing.Point(0, 31)
        Me.labtxtTertiaryPort.Name = "labtxtTertiaryPort"
        Me.labtxtTertiaryPort.Size = New System.Drawing.Size(397, 31)
        Me.labtxtTertiaryPort.Text = "Server Port:"
        Me.labtxtTertiaryPort.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtTertiaryPort.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtTertiaryFromAddress
        '
        Me.labtxtTertiaryFromAddress.Control = Me.txtTertiaryFromAddress
        Me.labtxtTertiaryFromAddress.CustomizationFormText = "From Address:"
        Me.labtxtTertiaryFromAddress.Location = New System.Drawing.Point(0, 62)
        Me.labtxtTertiaryFromAddress.Name = "labtxtTertiaryFromAddress"
        Me.labtxtTertiaryFromAddress.Size = New System.Drawing.Size(397, 31)
        Me.labtxtTertiaryFromAddress.Text = "From Address:"
        Me.labtxtTertiaryFromAddress.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtTertiaryFromAddress.TextSize = New System.Drawing.Size(78, 20)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.chkTertiaryAuth
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem13.Name = "LayoutControlItem5"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(397, 29)
        Me.LayoutControlItem13.Text = "LayoutControlItem5"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'labtxtTertiaryUsername
        '
        Me.labtxtTertiaryUsername.Control = Me.txtTertiaryUsername
        Me.labtxtTertiaryUsername.CustomizationFormText = "Username:"
        Me.labtxtTertiaryUsername.Location = New System.Drawing.Point(0, 122)
        Me.labtxtTertiaryUsername.Name = "labtxtTertiaryUsername"
        Me.labtxtTertiaryUsername.Size = New System.Drawing.Size(397, 31)
        Me.labtxtTertiaryUsername.Text = "Username:"
        Me.labtxtTertiaryUsername.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtTertiaryUsername.TextSize = New System.Drawing.Size(78, 20)
        '
        'labtxtTertiaryPassword
        '
        Me.labtxtTertiaryPassword.Control = Me.txtTertiaryPassword
        Me.labtxtTertiaryPassword.CustomizationFormText = "Password:"
        Me.labtxtTertiaryPassword.Location = New System.Drawing.Point(0, 153)
        Me.labtxtTertiaryPassword.Name = "labtxtTertiaryPassword"
        Me.labtxtTertiaryPassword.Size = New System.Drawing.Size(397, 31)
        Me.labtxtTertiaryPassword.Text = "Password:"
        Me.labtxtTertiaryPassword.TextLocation = DevExpress.Utils.Locations.Left
        Me.labtxtTertiaryPassword.TextSize = New System.Drawing.Size(78, 20)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(96, 213)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(12, 39)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdAcceptTer
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(205, 213)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.cmdCancelTer
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(301, 213)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.popCntTertiary
        Me.LayoutControlItem11.CustomizationFormText = "Test"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(108, 213)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(97, 39)
        Me.LayoutControlItem11.Text = "Test:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.cmdClearTertiary
        Me.LayoutControlItem27.CustomizationFormText = "LayoutControlItem27"
        Me.LayoutControlItem27.Location = New System.Drawing.Point(0, 213)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(96, 39)
        Me.LayoutControlItem27.Text = "LayoutControlItem27"
        Me.LayoutControlItem27.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextToControlDistance = 0
        Me.LayoutControlItem27.TextVisible = False
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.chkTertiaryShow
        Me.LayoutControlItem30.CustomizationFormText = "LayoutControlItem30"
        Me.LayoutControlItem30.Location = New System.Drawing.Point(0, 184)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(397, 29)
        Me.LayoutControlItem30.Text = "LayoutControlItem30"
        Me.LayoutControlItem30.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextToControlDistance = 0
        Me.LayoutControlItem30.TextVisible = False
        '
        'frmMailServers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 284)
        Me.Controls.Add(Me.tabCtrlMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMailServers"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Mail Servers"
        CType(Me.tabCtrlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCtrlMain.ResumeLayout(False)
        Me.tabPrimary.ResumeLayout(False)
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.chkPrimaryShow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popCntPrimary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popTestPrimary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popTestPrimary.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.txtBodyPrimary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubjectPrimary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToPrimary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrimaryPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrimaryUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPrimaryAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrimaryFromAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrimaryPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPrimaryServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtPrimaryServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtPrimaryPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtPrimaryFromAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtPrimaryUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtPrimaryPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSecondary.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.chkSecondaryShow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popCntSecondary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popTestSecondary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popTestSecondary.ResumeLayout(False)
        CType(Me.LayoutControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl4.ResumeLayout(False)
        CType(Me.txtBodySecondary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubjectSecondary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToSecondary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecondaryPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecondaryUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSecondaryAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecondaryFromAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecondaryPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSecondaryServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtSecondaryServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtSecondaryPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtSecondaryFromAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtSecondaryUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtSecondaryPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTertiary.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.chkTertiaryShow.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popCntTertiary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.popTestTertiary, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popTestTertiary.ResumeLayout(False)
        CType(Me.LayoutControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl5.ResumeLayout(False)
        CType(Me.txtBodyTertiary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSubjectTertiary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtToTertiary.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTertiaryPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTertiaryUsername.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkTertiaryAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTertiaryFromAddress.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTertiaryPort.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTertiaryServer.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtTertiaryServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtTertiaryPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtTertiaryFromAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtTertiaryUsername, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labtxtTertiaryPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
