<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDatabaseConsole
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDatabaseConsole))
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.gcResults = New DevExpress.XtraGrid.GridControl
        Me.cmDBConsole = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportPDF = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportHTML = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportTXT = New System.Windows.Forms.ToolStripMenuItem
        Me.cmdExportXLS = New System.Windows.Forms.ToolStripMenuItem
        Me.viewResults = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.cmdExecute = New DevExpress.XtraEditors.SimpleButton
        Me.txtCommand = New DevExpress.XtraEditors.TextEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.gcResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmDBConsole.SuspendLayout()
        CType(Me.viewResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCommand.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.cmdClose)
        Me.LayoutControl1.Controls.Add(Me.gcResults)
        Me.LayoutControl1.Controls.Add(Me.cmdExecute)
        Me.LayoutControl1.Controls.Add(Me.txtCommand)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(934, 664)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(843, 7)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.StyleController = Me.LayoutControl1
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "Close"
        '
        'gcResults
        '
        Me.gcResults.ContextMenuStrip = Me.cmDBConsole
        Me.gcResults.EmbeddedNavigator.Name = ""
        Me.gcResults.Location = New System.Drawing.Point(7, 43)
        Me.gcResults.MainView = Me.viewResults
        Me.gcResults.Name = "gcResults"
        Me.gcResults.Size = New System.Drawing.Size(921, 615)
        Me.gcResults.TabIndex = 6
        Me.gcResults.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewResults})
        '
        'cmDBConsole
        '
        Me.cmDBConsole.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportPDF, Me.cmdExportHTML, Me.cmdExportTXT, Me.cmdExportXLS})
        Me.cmDBConsole.Name = "cmDBConsole"
        Me.cmDBConsole.Size = New System.Drawing.Size(152, 124)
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
        'viewResults
        '
        Me.viewResults.GridControl = Me.gcResults
        Me.viewResults.Name = "viewResults"
        Me.viewResults.OptionsBehavior.Editable = False
        Me.viewResults.OptionsSelection.EnableAppearanceFocusedCell = False
        '
        'cmdExecute
        '
        Me.cmdExecute.Location = New System.Drawing.Point(747, 7)
        Me.cmdExecute.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdExecute.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdExecute.Name = "cmdExecute"
        Me.cmdExecute.Size = New System.Drawing.Size(85, 25)
        Me.cmdExecute.StyleController = Me.LayoutControl1
        Me.cmdExecute.TabIndex = 5
        Me.cmdExecute.Text = "Execute"
        '
        'txtCommand
        '
        Me.txtCommand.Location = New System.Drawing.Point(63, 7)
        Me.txtCommand.Name = "txtCommand"
        Me.txtCommand.Size = New System.Drawing.Size(673, 20)
        Me.txtCommand.StyleController = Me.LayoutControl1
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Enter the SQL command to execute."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.txtCommand.SuperTip = SuperToolTip1
        Me.txtCommand.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(934, 664)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtCommand
        Me.LayoutControlItem1.CustomizationFormText = "Command:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(740, 36)
        Me.LayoutControlItem1.Text = "Command:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(51, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.cmdExecute
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(740, 0)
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
        Me.LayoutControlItem3.Control = Me.gcResults
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 36)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(932, 626)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.cmdClose
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(836, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'frmDatabaseConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 664)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDatabaseConsole"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Console"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.gcResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmDBConsole.ResumeLayout(False)
        CType(Me.viewResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCommand.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents txtCommand As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdExecute As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents gcResults As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewResults As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmDBConsole As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmdExportPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportTXT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportXLS As System.Windows.Forms.ToolStripMenuItem
End Class
