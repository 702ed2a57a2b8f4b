<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExport))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton
        Me.lstMetric = New DevExpress.XtraEditors.ComboBoxEdit
        Me.dtEndingTime = New DevExpress.XtraEditors.TimeEdit
        Me.dtEndingDate = New DevExpress.XtraEditors.DateEdit
        Me.dtStartingTime = New DevExpress.XtraEditors.TimeEdit
        Me.dtStartingDate = New DevExpress.XtraEditors.DateEdit
        Me.lstPeriod = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.lstMetric.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEndingTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEndingDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtEndingDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartingTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartingDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtStartingDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstPeriod.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmdClose)
        Me.LayoutControl1.Controls.Add(Me.cmdAccept)
        Me.LayoutControl1.Controls.Add(Me.lstMetric)
        Me.LayoutControl1.Controls.Add(Me.dtEndingTime)
        Me.LayoutControl1.Controls.Add(Me.dtEndingDate)
        Me.LayoutControl1.Controls.Add(Me.dtStartingTime)
        Me.LayoutControl1.Controls.Add(Me.dtStartingDate)
        Me.LayoutControl1.Controls.Add(Me.lstPeriod)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(242, 228)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(151, 193)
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
        Me.cmdAccept.Location = New System.Drawing.Point(55, 193)
        Me.cmdAccept.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(85, 25)
        Me.cmdAccept.StyleController = Me.LayoutControl1
        Me.cmdAccept.TabIndex = 10
        Me.cmdAccept.Text = "Accept"
        '
        'lstMetric
        '
        Me.lstMetric.Location = New System.Drawing.Point(80, 162)
        Me.lstMetric.Name = "lstMetric"
        Me.lstMetric.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstMetric.Properties.Items.AddRange(New Object() {"Availability", "CPU Utilization (Instances)", "CPU Utilization (Total)", "Disk Utilization", "Memory Utilization", "Pagefile Utilization", "Ping Roundtrip Time"})
        Me.lstMetric.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstMetric.Size = New System.Drawing.Size(156, 20)
        Me.lstMetric.StyleController = Me.LayoutControl1
        Me.lstMetric.TabIndex = 9
        '
        'dtEndingTime
        '
        Me.dtEndingTime.EditValue = New Date(2008, 4, 28, 0, 0, 0, 0)
        Me.dtEndingTime.Location = New System.Drawing.Point(80, 131)
        Me.dtEndingTime.Name = "dtEndingTime"
        Me.dtEndingTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtEndingTime.Size = New System.Drawing.Size(156, 20)
        Me.dtEndingTime.StyleController = Me.LayoutControl1
        Me.dtEndingTime.TabIndex = 8
        '
        'dtEndingDate
        '
        Me.dtEndingDate.EditValue = Nothing
        Me.dtEndingDate.Location = New System.Drawing.Point(80, 100)
        Me.dtEndingDate.Name = "dtEndingDate"
        Me.dtEndingDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtEndingDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtEndingDate.Size = New System.Drawing.Size(156, 20)
        Me.dtEndingDate.StyleController = Me.LayoutControl1
        Me.dtEndingDate.TabIndex = 7
        '
        'dtStartingTime
        '
        Me.dtStartingTime.EditValue = New Date(2008, 4, 28, 0, 0, 0, 0)
        Me.dtStartingTime.Location = New System.Drawing.Point(80, 69)
        Me.dtStartingTime.Name = "dtStartingTime"
        Me.dtStartingTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtStartingTime.Size = New System.Drawing.Size(156, 20)
        Me.dtStartingTime.StyleController = Me.LayoutControl1
        Me.dtStartingTime.TabIndex = 6
        '
        'dtStartingDate
        '
        Me.dtStartingDate.EditValue = Nothing
        Me.dtStartingDate.Location = New System.Drawing.Point(80, 38)
        Me.dtStartingDate.Name = "dtStartingDate"
        Me.dtStartingDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtStartingDate.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.dtStartingDate.Size = New System.Drawing.Size(156, 20)
        Me.dtStartingDate.StyleController = Me.LayoutControl1
        Me.dtStartingDate.TabIndex = 5
        '
        'lstPeriod
        '
        Me.lstPeriod.Location = New System.Drawing.Point(80, 7)
        Me.lstPeriod.Name = "lstPeriod"
        Me.lstPeriod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstPeriod.Properties.Items.AddRange(New Object() {"Today", "Yesterday", "This Week", "Last Week", "This Month", "Last Month", "Last 3 Months", "Last 6 Months", "This Year", "Last Year", "Custom"})
        Me.lstPeriod.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.lstPeriod.Size = New System.Drawing.Size(156, 20)
        Me.lstPeriod.StyleController = Me.LayoutControl1
        Me.lstPeriod.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.EmptySpaceItem1, Me.LayoutControlItem7, Me.LayoutControlItem8})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(242, 228)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lstPeriod
        Me.LayoutControlItem1.CustomizationFormText = "Period:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(240, 31)
        Me.LayoutControlItem1.Text = "Period:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(68, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.dtStartingDate
        Me.LayoutControlItem2.CustomizationFormText = "Starting Date:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(240, 31)
        Me.LayoutControlItem2.Text = "Starting Date:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(68, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.dtStartingTime
        Me.LayoutControlItem3.CustomizationFormText = "Starting Time:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(240, 31)
        Me.LayoutControlItem3.Text = "Starting Time:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(68, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.dtEndingDate
        Me.LayoutControlItem4.CustomizationFormText = "Ending Date:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(240, 31)
        Me.LayoutControlItem4.Text = "Ending Date:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(68, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.dtEndingTime
        Me.LayoutControlItem5.CustomizationFormText = "Ending Time:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 124)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(240, 31)
        Me.LayoutControlItem5.Text = "Ending Time:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(68, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.lstMetric
        Me.LayoutControlItem6.CustomizationFormText = "Metric:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 155)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(240, 31)
        Me.LayoutControlItem6.Text = "Metric:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(68, 20)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 186)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(48, 40)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.cmdAccept
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(48, 186)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(96, 40)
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
        Me.LayoutControlItem8.Location = New System.Drawing.Point(144, 186)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'frmExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(242, 228)
        Me.Controls.Add(Me.LayoutControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExport"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export Performance Data"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.lstMetric.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEndingTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEndingDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtEndingDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartingTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartingDate.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtStartingDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstPeriod.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lstMetric As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents dtEndingTime As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dtEndingDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtStartingTime As DevExpress.XtraEditors.TimeEdit
    Friend WithEvents dtStartingDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lstPeriod As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdAccept As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dlgSave As SaveFileDialog
End Class
