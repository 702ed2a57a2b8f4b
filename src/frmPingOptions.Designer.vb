<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPingOptions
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPingOptions))
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        SuperToolTip2 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        SuperToolTip3 = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdCancel = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.txtSecondKnockTimeout = New DevExpress.XtraEditors.SpinEdit
        Me.chkSecondKnock = New DevExpress.XtraEditors.CheckEdit
        Me.txtPingTimeout = New DevExpress.XtraEditors.SpinEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.labPingTimeout = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labSecondKnockTimeout = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.txtSecondKnockTimeout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSecondKnock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPingTimeout.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labPingTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labSecondKnockTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.cmdCancel)
        Me.lcMain.Controls.Add(Me.cmdAccept)
        Me.lcMain.Controls.Add(Me.txtSecondKnockTimeout)
        Me.lcMain.Controls.Add(Me.chkSecondKnock)
        Me.lcMain.Controls.Add(Me.txtPingTimeout)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(284, 131)
        Me.lcMain.TabIndex = 0
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(193, 98)
        Me.cmdCancel.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
        Me.cmdCancel.StyleController = Me.lcMain
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Close"
        '
        'cmdAccept
        '
        Me.cmdAccept.Location = New System.Drawing.Point(97, 98)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.lcMain
        Me.cmdAccept.TabIndex = 7
        Me.cmdAccept.Text = "Accept"
        '
        'txtSecondKnockTimeout
        '
        Me.txtSecondKnockTimeout.EditValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtSecondKnockTimeout.Location = New System.Drawing.Point(189, 67)
        Me.txtSecondKnockTimeout.Name = "txtSecondKnockTimeout"
        Me.txtSecondKnockTimeout.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtSecondKnockTimeout.Properties.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.txtSecondKnockTimeout.Properties.IsFloatValue = False
        Me.txtSecondKnockTimeout.Properties.Mask.EditMask = "N00"
        Me.txtSecondKnockTimeout.Properties.MaxValue = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtSecondKnockTimeout.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtSecondKnockTimeout.Size = New System.Drawing.Size(89, 20)
        Me.txtSecondKnockTimeout.StyleController = Me.lcMain
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Sets the timeout of all ping second knock operations (in milliseconds)."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.txtSecondKnockTimeout.SuperTip = SuperToolTip1
        Me.txtSecondKnockTimeout.TabIndex = 6
        '
        'chkSecondKnock
        '
        Me.chkSecondKnock.Location = New System.Drawing.Point(7, 38)
        Me.chkSecondKnock.Name = "chkSecondKnock"
        Me.chkSecondKnock.Properties.Caption = "Perform Second Knock Ping"
        Me.chkSecondKnock.Size = New System.Drawing.Size(271, 18)
        Me.chkSecondKnock.StyleController = Me.lcMain
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "If initial ping fails, Second Knock instructs Dordalin Rex to try again usin" & _
            "g the Second Knock timeout value."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.chkSecondKnock.SuperTip = SuperToolTip2
        Me.chkSecondKnock.TabIndex = 5
        '
        'txtPingTimeout
        '
        Me.txtPingTimeout.EditValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtPingTimeout.Location = New System.Drawing.Point(189, 7)
        Me.txtPingTimeout.Name = "txtPingTimeout"
        Me.txtPingTimeout.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.txtPingTimeout.Properties.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.txtPingTimeout.Properties.IsFloatValue = False
        Me.txtPingTimeout.Properties.Mask.EditMask = "N00"
        Me.txtPingTimeout.Properties.MaxValue = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.txtPingTimeout.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txtPingTimeout.Size = New System.Drawing.Size(89, 20)
        Me.txtPingTimeout.StyleController = Me.lcMain
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Sets the timeout of all ping operations (in milliseconds)."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.txtPingTimeout.SuperTip = SuperToolTip3
        Me.txtPingTimeout.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.labPingTimeout, Me.LayoutControlItem2, Me.labSecondKnockTimeout, Me.EmptySpaceItem1, Me.LayoutControlItem4, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(284, 131)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'labPingTimeout
        '
        Me.labPingTimeout.Control = Me.txtPingTimeout
        Me.labPingTimeout.CustomizationFormText = "Ping Timeout (milliseconds):"
        Me.labPingTimeout.Location = New System.Drawing.Point(0, 0)
        Me.labPingTimeout.Name = "labPingTimeout"
        Me.labPingTimeout.Size = New System.Drawing.Size(282, 31)
        Me.labPingTimeout.Text = "Ping Timeout (milliseconds):"
        Me.labPingTimeout.TextLocation = DevExpress.Utils.Locations.Left
        Me.labPingTimeout.TextSize = New System.Drawing.Size(177, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkSecondKnock
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(282, 29)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'labSecondKnockTimeout
        '
        Me.labSecondKnockTimeout.Control = Me.txtSecondKnockTimeout
        Me.labSecondKnockTimeout.CustomizationFormText = "Second Knock Timeout (milliseconds):"
        Me.labSecondKnockTimeout.Location = New System.Drawing.Point(0, 60)
        Me.labSecondKnockTimeout.Name = "labSecondKnockTimeout"
        Me.labSecondKnockTimeout.Size = New System.Drawing.Size(282, 31)
        Me.labSecondKnockTimeout.Text = "Second Knock Timeout (milliseconds):"
        Me.labSecondKnockTimeout.TextLocation = DevExpress.Utils.Locations.Left
        Me.labSecondKnockTimeout.TextSize = New System.Drawing.Size(177, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 91)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(90, 38)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdAccept
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(90, 91)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(96, 38)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdCancel
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(186, 91)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(96, 38)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'frmPingOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 131)
        Me.Controls.Add(Me.lcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPingOptions"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ping Options"
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.txtSecondKnockTimeout.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSecondKnock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPingTimeout.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labPingTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labSecondKnockTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtSecondKnockTimeout As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkSecondKnock As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents txtPingTimeout As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents labPingTimeout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labSecondKnockTimeout As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
End Class
