<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkerCtrl
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents tabCtrlMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabAvailability As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabMonitoring As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabEvents As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabDiscovery As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabCleanup As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabReporting As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lcAvailability As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcMonitoring As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcEvents As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcDiscovery As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcCleanup As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lcReporting As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tbAvailability As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents cmdStopAvailability As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStartAvailability As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAutoAvailability As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labIntervalAvailability As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbMonitoring As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents cmdStopMonitoring As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStartMonitoring As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAutoMonitoring As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labIntervalMonitoring As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbEvents As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents cmdStopEvents As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStartEvents As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAutoEvents As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labIntervalEvents As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbDiscovery As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents cmdStopDiscovery As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStartDiscovery As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAutoDiscovery As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labIntervalDiscovery As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tbCleanup As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents cmdStopCleanup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStartCleanup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAutoCleanup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labIntervalCleanup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdStopReporting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStartReporting As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkAutoReporting As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSmartPolling As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdResetSmartPolling As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem

End Class
