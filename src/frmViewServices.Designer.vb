Imports DevExpress.Utils
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewServices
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewServices))
        Me.cmServices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportXLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdChange = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdStop = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdStart = New DevExpress.XtraEditors.SimpleButton()
        Me.gcServices = New DevExpress.XtraGrid.GridControl()
        Me.viewServices = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.cmServices.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.gcServices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.viewServices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmServices
        '
        Me.cmServices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportPDF, Me.cmdExportHTML, Me.cmdExportTXT, Me.cmdExportXLS})
        Me.cmServices.Name = "cmServices"
        Me.cmServices.Size = New System.Drawing.Size(152, 124)
        '
        'cmdExportPDF
        '
        Me.cmdExportPDF.Image = CType(resources.GetObject("cmdExportPDF.Image"), System.Drawing.Image)
        Me.cmdExportPDF.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportPDF.Name = "cmdExportPDF"
        Me.cmdExportPDF.Size = New System.Drawing.Size(151, 30)
        Me.cmdExportPDF.Text = "Export PDF"
        '
        'cmdExportHTML
        '
        Me.cmdExportHTML.Image = CType(resources.GetObject("cmdExportHTML.Image"), System.Drawing.Image)
        Me.cmdExportHTML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportHTML.Name = "cmdExportHTML"
        Me.cmdExportHTML.Size = New System.Drawing.Size(151, 30)
        Me.cmdExportHTML.Text = "Export HTML"
        '
        'cmdExportTXT
        '
        Me.cmdExportTXT.Image = CType(resources.GetObject("cmdExportTXT.Image"), System.Drawing.Image)
        Me.cmdExportTXT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportTXT.Name = "cmdExportTXT"
        Me.cmdExportTXT.Size = New System.Drawing.Size(151, 30)
        Me.cmdExportTXT.Text = "Export TXT"
        '
        'cmdExportXLS
        '
        Me.cmdExportXLS.Image = CType(resources.GetObject("cmdExportXLS.Image"), System.Drawing.Image)
        Me.cmdExportXLS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportXLS.Name = "cmdExportXLS"
        Me.cmdExportXLS.Size = New System.Drawing.Size(151, 30)
        Me.cmdExportXLS.Text = "Export XLS"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmdRefresh)
        Me.LayoutControl1.Controls.Add(Me.cmdClose)
        Me.LayoutControl1.Controls.Add(Me.cmdChange)
        Me.LayoutControl1.Controls.Add(Me.cmdStop)
        Me.LayoutControl1.Controls.Add(Me.cmdStart)
        Me.LayoutControl1.Controls.Add(Me.gcServices)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(934, 664)
        Me.LayoutControl1.TabIndex = 1
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Location = New System.Drawing.Point(7, 7)
        Me.cmdRefresh.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdRefresh.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(85, 25)
        Me.cmdRefresh.StyleController = Me.LayoutControl1
        Me.cmdRefresh.TabIndex = 9
        Me.cmdRefresh.Text = "Refresh"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(391, 7)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.StyleController = Me.LayoutControl1
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "Close"
        '
        'cmdChange
        '
        Me.cmdChange.Location = New System.Drawing.Point(295, 7)
        Me.cmdChange.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdChange.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdChange.Name = "cmdChange"
        Me.cmdChange.Size = New System.Drawing.Size(85, 25)
        Me.cmdChange.StyleController = Me.LayoutControl1
        Me.cmdChange.TabIndex = 7
        Me.cmdChange.Text = "Change Type"
        '
        'cmdStop
        '
        Me.cmdStop.Location = New System.Drawing.Point(199, 7)
        Me.cmdStop.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdStop.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(85, 25)
        Me.cmdStop.StyleController = Me.LayoutControl1
        Me.cmdStop.TabIndex = 6
        Me.cmdStop.Text = "Stop Service"
        '
        'cmdStart
        '
        Me.cmdStart.Location = New System.Drawing.Point(103, 7)
        Me.cmdStart.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdStart.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdStart.Name = "cmdStart"
        Me.cmdStart.Size = New System.Drawing.Size(85, 25)
        Me.cmdStart.StyleController = Me.LayoutControl1
        Me.cmdStart.TabIndex = 5
        Me.cmdStart.Text = "Start Service"
        '
        'gcServices
        '
        Me.gcServices.ContextMenuStrip = Me.cmServices
        Me.gcServices.EmbeddedNavigator.Name = ""
        Me.gcServices.Location = New System.Drawing.Point(7, 43)
        Me.gcServices.MainView = Me.viewServices
        Me.gcServices.Name = "gcServices"
        Me.gcServices.Size = New System.Drawing.Size(921, 615)
        Me.gcServices.TabIndex = 4
        Me.gcServices.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewServices, Me.GridView2})
        '
        'viewServices
        '
        Me.viewServices.GridControl = Me.gcServices
        Me.viewServices.Name = "viewServices"
        Me.viewServices.OptionsBehavior.Editable = False
        Me.viewServices.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.viewServices.OptionsSelection.EnableAppearanceHideSelection = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcServices
        Me.GridView2.Name = "GridView2"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(934, 664)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.gcServices
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 36)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(932, 626)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdStart
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(96, 0)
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
        Me.LayoutControlItem3.Control = Me.cmdStop
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(192, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdChange
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(288, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdClose
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(384, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(548, 36)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cmdRefresh
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'frmViewServices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 664)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewServices"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Services"
        Me.cmServices.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.gcServices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.viewServices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmServices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdExportPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportTXT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents cmdChange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStop As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdStart As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents gcServices As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewServices As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdExportXLS As System.Windows.Forms.ToolStripMenuItem
End Class
