<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmViewLog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmViewLog))
        Me.gcLogs = New DevExpress.XtraGrid.GridControl()
        Me.cmLogViewer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmdExportPDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportHTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdExportTXT = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.cmdExportXLS = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.gcLogs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmLogViewer.SuspendLayout()
        CType(Me.viewLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcLogs
        '
        Me.gcLogs.ContextMenuStrip = Me.cmLogViewer
        Me.gcLogs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcLogs.EmbeddedNavigator.Name = ""
        Me.gcLogs.Location = New System.Drawing.Point(0, 0)
        Me.gcLogs.MainView = Me.viewLog
        Me.gcLogs.Name = "gcLogs"
        Me.gcLogs.Size = New System.Drawing.Size(934, 664)
        Me.gcLogs.TabIndex = 3
        Me.gcLogs.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.viewLog, Me.GridView2})
        '
        'cmLogViewer
        '
        Me.cmLogViewer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdExportPDF, Me.cmdExportHTML, Me.cmdExportTXT, Me.cmdExportXLS})
        Me.cmLogViewer.Name = "cmLogViewer"
        Me.cmLogViewer.Size = New System.Drawing.Size(161, 146)
        '
        'cmdExportPDF
        '
        Me.cmdExportPDF.Image = CType(resources.GetObject("cmdExportPDF.Image"), System.Drawing.Image)
        Me.cmdExportPDF.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportPDF.Name = "cmdExportPDF"
        Me.cmdExportPDF.Size = New System.Drawing.Size(160, 30)
        Me.cmdExportPDF.Text = "Export PDF"
        '
        'cmdExportHTML
        '
        Me.cmdExportHTML.Image = CType(resources.GetObject("cmdExportHTML.Image"), System.Drawing.Image)
        Me.cmdExportHTML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportHTML.Name = "cmdExportHTML"
        Me.cmdExportHTML.Size = New System.Drawing.Size(160, 30)
        Me.cmdExportHTML.Text = "Export HTML"
        '
        'cmdExportTXT
        '
        Me.cmdExportTXT.Image = CType(resources.GetObject("cmdExportTXT.Image"), System.Drawing.Image)
        Me.cmdExportTXT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportTXT.Name = "cmdExportTXT"
        Me.cmdExportTXT.Size = New System.Drawing.Size(160, 30)
        Me.cmdExportTXT.Text = "Export TXT"
        '
        'viewLog
        '
        Me.viewLog.GridControl = Me.gcLogs
        Me.viewLog.Name = "viewLog"
        Me.viewLog.OptionsBehavior.Editable = False
        Me.viewLog.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.viewLog.OptionsSelection.EnableAppearanceHideSelection = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.gcLogs
        Me.GridView2.Name = "GridView2"
        '
        'cmdExportXLS
        '
        Me.cmdExportXLS.Image = CType(resources.GetObject("cmdExportXLS.Image"), System.Drawing.Image)
        Me.cmdExportXLS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdExportXLS.Name = "cmdExportXLS"
        Me.cmdExportXLS.Size = New System.Drawing.Size(160, 30)
        Me.cmdExportXLS.Text = "Export XLS"
        '
        'frmViewLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(934, 664)
        Me.Controls.Add(Me.gcLogs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmViewLog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Log Viewer"
        CType(Me.gcLogs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmLogViewer.ResumeLayout(False)
        CType(Me.viewLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gcLogs As DevExpress.XtraGrid.GridControl
    Friend WithEvents viewLog As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmLogViewer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents cmdExportPDF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportHTML As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportTXT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdExportXLS As System.Windows.Forms.ToolStripMenuItem
End Class
