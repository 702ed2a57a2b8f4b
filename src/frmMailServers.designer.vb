<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailServers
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabCtrlMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tabPrimary As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabSecondary As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tabTertiary As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtPrimaryPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPrimaryUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkPrimaryAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtPrimaryFromAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtPrimaryPort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtPrimaryServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents labtxtPrimaryServer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtPrimaryPort As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtPrimaryFromAddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtPrimaryUsername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtPrimaryPassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtSecondaryPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSecondaryUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkSecondaryAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtSecondaryFromAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSecondaryPort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtSecondaryServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents labtxtSecondaryServer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtSecondaryPort As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtSecondaryFromAddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtSecondaryUsername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtSecondaryPassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtTertiaryPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTertiaryUsername As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkTertiaryAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtTertiaryFromAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTertiaryPort As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents txtTertiaryServer As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents labtxtTertiaryServer As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtTertiaryPort As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtTertiaryFromAddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtTertiaryUsername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labtxtTertiaryPassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCancelPri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAcceptPri As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCancelSec As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAcceptSec As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCancelTer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAcceptTer As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents popTestPrimary As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdSendPrimary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBodyPrimary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSubjectPrimary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtToPrimary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents popCntSecondary As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents popTestSecondary As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdSendSecondary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBodySecondary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSubjectSecondary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtToSecondary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents popTestTertiary As DevExpress.XtraEditors.PopupContainerControl
    Friend WithEvents LayoutControl5 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtSendTertiary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtBodyTertiary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSubjectTertiary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtToTertiary As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents popCntTertiary As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents popCntPrimary As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClearPrimary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClearSecondary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClearTertiary As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkPrimaryShow As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSecondaryShow As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkTertiaryShow As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
End Class
