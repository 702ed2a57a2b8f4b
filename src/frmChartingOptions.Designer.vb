<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmChartingOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmChartingOptions))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem7 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem7 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip5 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Dim SuperToolTip6 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem5 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.lstMarkerUnits = New DevExpress.XtraEditors.ComboBoxEdit
        Me.seMarkerFrequency = New DevExpress.XtraEditors.SpinEdit
        Me.chkUseDefaults = New DevExpress.XtraEditors.CheckEdit
        Me.seChartHeight = New DevExpress.XtraEditors.SpinEdit
        Me.seChartWidth = New DevExpress.XtraEditors.SpinEdit
        Me.rgChart3D = New DevExpress.XtraEditors.RadioGroup
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lstMarkerUnits.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seMarkerFrequency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUseDefaults.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seChartHeight.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.seChartWidth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgChart3D.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmdClose)
        Me.LayoutControl1.Controls.Add(Me.cmdAccept)
        Me.LayoutControl1.Controls.Add(Me.lstMarkerUnits)
        Me.LayoutControl1.Controls.Add(Me.seMarkerFrequency)
        Me.LayoutControl1.Controls.Add(Me.chkUseDefaults)
        Me.LayoutControl1.Controls.Add(Me.seChartHeight)
        Me.LayoutControl1.Controls.Add(Me.seChartWidth)
        Me.LayoutControl1.Controls.Add(Me.rgChart3D)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(258, 246)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(167, 215)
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
        Me.cmdAccept.Location = New System.Drawing.Point(71, 215)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.LayoutControl1
        Me.cmdAccept.TabIndex = 10
        Me.cmdAccept.Text = "Accept"
        '
        'lstMarkerUnits
        '
        Me.lstMarkerUnits.Location = New System.Drawing.Point(127, 184)
        Me.lstMarkerUnits.Name = "lstMarkerUnits"
        Me.lstMarkerUnits.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstMarkerUnits.Properties.Items.AddRange(New Object() {"Second", "Minute", "Hour", "Day", "Month", "Year"})
        Me.lstMarkerUnits.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstMarkerUnits.Size = New System.Drawing.Size(125, 20)
        Me.lstMarkerUnits.StyleController = Me.LayoutControl1
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Sets the frequency unit of chart date/time markers drawn by Reporting."
        SuperToolTip1.Items.Add(ToolTipTitleItem7)
        SuperToolTip1.Items.Add(ToolTipItem7)
        Me.lstMarkerUnits.SuperTip = SuperToolTip1
        Me.lstMarkerUnits.TabIndex = 9
        '
        'seMarkerFrequency
        '
        Me.seMarkerFrequency.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seMarkerFrequency.Location = New System.Drawing.Point(127, 153)
        Me.seMarkerFrequency.Name = "seMarkerFrequency"
        Me.seMarkerFrequency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seMarkerFrequency.Properties.MaxValue = New Decimal(New Integer() {10080, 0, 0, 0})
        Me.seMarkerFrequency.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.seMarkerFrequency.Size = New System.Drawing.Size(125, 20)
        Me.seMarkerFrequency.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Sets the frequency of chart date/time markers drawn by Reporting."
        SuperToolTip2.Items.Add(ToolTipTitleItem1)
        SuperToolTip2.Items.Add(ToolTipItem1)
        Me.seMarkerFrequency.SuperTip = SuperToolTip2
        Me.seMarkerFrequency.TabIndex = 8
        '
        'chkUseDefaults
        '
        Me.chkUseDefaults.Location = New System.Drawing.Point(7, 124)
        Me.chkUseDefaults.Name = "chkUseDefaults"
        Me.chkUseDefaults.Properties.Caption = "Use Default Chart Date/Time Marker Spacing"
        Me.chkUseDefaults.Size = New System.Drawing.Size(245, 18)
        Me.chkUseDefaults.StyleController = Me.LayoutControl1
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Overrides the chart date/time markers of charts drawn by Reporting."
        SuperToolTip3.Items.Add(ToolTipTitleItem2)
        SuperToolTip3.Items.Add(ToolTipItem2)
        Me.chkUseDefaults.SuperTip = SuperToolTip3
        Me.chkUseDefaults.TabIndex = 7
        '
        'seChartHeight
        '
        Me.seChartHeight.EditValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seChartHeight.Location = New System.Drawing.Point(127, 93)
        Me.seChartHeight.Name = "seChartHeight"
        Me.seChartHeight.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seChartHeight.Properties.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.seChartHeight.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seChartHeight.Size = New System.Drawing.Size(125, 20)
        Me.seChartHeight.StyleController = Me.LayoutControl1
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Sets the height (in pixels) of charts drawn by Reporting."
        SuperToolTip4.Items.Add(ToolTipTitleItem3)
        SuperToolTip4.Items.Add(ToolTipItem3)
        Me.seChartHeight.SuperTip = SuperToolTip4
        Me.seChartHeight.TabIndex = 6
        '
        'seChartWidth
        '
        Me.seChartWidth.EditValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seChartWidth.Location = New System.Drawing.Point(127, 62)
        Me.seChartWidth.Name = "seChartWidth"
        Me.seChartWidth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.seChartWidth.Properties.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.seChartWidth.Properties.MinValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.seChartWidth.Size = New System.Drawing.Size(125, 20)
        Me.seChartWidth.StyleController = Me.LayoutControl1
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Sets the width (in pixels) of charts drawn by Reporting."
        SuperToolTip5.Items.Add(ToolTipTitleItem4)
        SuperToolTip5.Items.Add(ToolTipItem4)
        Me.seChartWidth.SuperTip = SuperToolTip5
        Me.seChartWidth.TabIndex = 5
        '
        'rgChart3D
        '
        Me.rgChart3D.Location = New System.Drawing.Point(7, 7)
        Me.rgChart3D.Name = "rgChart3D"
        Me.rgChart3D.Properties.Columns = 2
        Me.rgChart3D.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Draw 3D Charts"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Draw 2D Charts")})
        Me.rgChart3D.Size = New System.Drawing.Size(245, 44)
        Me.rgChart3D.StyleController = Me.LayoutControl1
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Global setting which specifies whether charts are drawn in 2D or 3D."
        SuperToolTip6.Items.Add(ToolTipTitleItem5)
        SuperToolTip6.Items.Add(ToolTipItem5)
        Me.rgChart3D.SuperTip = SuperToolTip6
        Me.rgChart3D.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.EmptySpaceItem1, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(258, 246)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.rgChart3D
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(256, 55)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.seChartWidth
        Me.LayoutControlItem2.CustomizationFormText = "Reporting Chart Width:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 55)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(256, 31)
        Me.LayoutControlItem2.Text = "Reporting Chart Width:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(115, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.seChartHeight
        Me.LayoutControlItem3.CustomizationFormText = "Reporting Chart Height:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 86)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(256, 31)
        Me.LayoutControlItem3.Text = "Reporting Chart Height:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(115, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkUseDefaults
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 117)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(256, 29)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.seMarkerFrequency
        Me.LayoutControlItem5.CustomizationFormText = "Place Marker Every:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 146)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(256, 31)
        Me.LayoutControlItem5.Text = "Place Marker Every:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(115, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 208)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(64, 36)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lstMarkerUnits
        Me.LayoutControlItem6.CustomizationFormText = "Units:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 177)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(256, 31)
        Me.LayoutControlItem6.Text = "Frequency Unit:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(115, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdAccept
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(64, 208)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(96, 36)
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
        Me.LayoutControlItem8.Location = New System.Drawing.Point(160, 208)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'frmChartingOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 246)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChartingOptions"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Charting Options"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.lstMarkerUnits.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seMarkerFrequency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUseDefaults.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seChartHeight.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.seChartWidth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgChart3D.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents rgChart3D As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lstMarkerUnits As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents seMarkerFrequency As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents chkUseDefaults As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents seChartHeight As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents seChartWidth As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
End Class
