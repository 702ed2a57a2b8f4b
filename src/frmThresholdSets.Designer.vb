<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmThresholdSets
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
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmThresholdSets))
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
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdCheckAll = New DevExpress.XtraEditors.SimpleButton
        Me.cmdUncheckAll = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRemove = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.chkProcess = New DevExpress.XtraEditors.CheckEdit
        Me.chkEvent = New DevExpress.XtraEditors.CheckEdit
        Me.chkService = New DevExpress.XtraEditors.CheckEdit
        Me.tbDisk = New DevExpress.XtraEditors.TrackBarControl
        Me.chkDisk = New DevExpress.XtraEditors.CheckEdit
        Me.tbPagefile = New DevExpress.XtraEditors.TrackBarControl
        Me.chkPagefile = New DevExpress.XtraEditors.CheckEdit
        Me.tbMemory = New DevExpress.XtraEditors.TrackBarControl
        Me.chkMemory = New DevExpress.XtraEditors.CheckEdit
        Me.tbProcessor = New DevExpress.XtraEditors.TrackBarControl
        Me.chkProcessor = New DevExpress.XtraEditors.CheckEdit
        Me.tbResponseTime = New DevExpress.XtraEditors.TrackBarControl
        Me.chkResponseTime = New DevExpress.XtraEditors.CheckEdit
        Me.lstThresholdSet = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labResponseTime = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labProcessor = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labMemory = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labPagefile = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.labDisk = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.chkProcess.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEvent.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkService.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbDisk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbDisk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDisk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPagefile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPagefile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPagefile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbMemory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMemory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbProcessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbProcessor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkProcessor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbResponseTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbResponseTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkResponseTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstThresholdSet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labResponseTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labProcessor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labMemory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labPagefile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.labDisk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.cmdCheckAll)
        Me.lcMain.Controls.Add(Me.cmdUncheckAll)
        Me.lcMain.Controls.Add(Me.cmdClose)
        Me.lcMain.Controls.Add(Me.cmdClear)
        Me.lcMain.Controls.Add(Me.cmdRemove)
        Me.lcMain.Controls.Add(Me.cmdSave)
        Me.lcMain.Controls.Add(Me.chkProcess)
        Me.lcMain.Controls.Add(Me.chkEvent)
        Me.lcMain.Controls.Add(Me.chkService)
        Me.lcMain.Controls.Add(Me.tbDisk)
        Me.lcMain.Controls.Add(Me.chkDisk)
        Me.lcMain.Controls.Add(Me.tbPagefile)
        Me.lcMain.Controls.Add(Me.chkPagefile)
        Me.lcMain.Controls.Add(Me.tbMemory)
        Me.lcMain.Controls.Add(Me.chkMemory)
        Me.lcMain.Controls.Add(Me.tbProcessor)
        Me.lcMain.Controls.Add(Me.chkProcessor)
        Me.lcMain.Controls.Add(Me.tbResponseTime)
        Me.lcMain.Controls.Add(Me.chkResponseTime)
        Me.lcMain.Controls.Add(Me.lstThresholdSet)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(426, 551)
        Me.lcMain.TabIndex = 0
        Me.lcMain.Text = "LayoutControl1"
        '
        'cmdCheckAll
        '
        Me.cmdCheckAll.Location = New System.Drawing.Point(335, 484)
        Me.cmdCheckAll.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdCheckAll.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdCheckAll.Name = "cmdCheckAll"
        Me.cmdCheckAll.Size = New System.Drawing.Size(85, 25)
        Me.cmdCheckAll.StyleController = Me.lcMain
        Me.cmdCheckAll.TabIndex = 23
        Me.cmdCheckAll.Text = "Check All"
        '
        'cmdUncheckAll
        '
        Me.cmdUncheckAll.Location = New System.Drawing.Point(335, 520)
        Me.cmdUncheckAll.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdUncheckAll.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdUncheckAll.Name = "cmdUncheckAll"
        Me.cmdUncheckAll.Size = New System.Drawing.Size(85, 25)
        Me.cmdUncheckAll.StyleController = Me.lcMain
        Me.cmdUncheckAll.TabIndex = 22
        Me.cmdUncheckAll.Text = "Uncheck All"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(335, 115)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.StyleController = Me.lcMain
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "Close"
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(335, 79)
        Me.cmdClear.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClear.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(85, 25)
        Me.cmdClear.StyleController = Me.lcMain
        Me.cmdClear.TabIndex = 20
        Me.cmdClear.Text = "Clear"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(335, 43)
        Me.cmdRemove.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdRemove.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(85, 25)
        Me.cmdRemove.StyleController = Me.lcMain
        Me.cmdRemove.TabIndex = 19
        Me.cmdRemove.Text = "Remove"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(335, 7)
        Me.cmdSave.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdSave.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 25)
        Me.cmdSave.StyleController = Me.lcMain
        Me.cmdSave.TabIndex = 18
        Me.cmdSave.Text = "Save"
        '
        'chkProcess
        '
        Me.chkProcess.Location = New System.Drawing.Point(7, 521)
        Me.chkProcess.Name = "chkProcess"
        Me.chkProcess.Properties.Caption = "Raise Process Alerts"
        Me.chkProcess.Size = New System.Drawing.Size(317, 18)
        Me.chkProcess.StyleController = Me.lcMain
        ToolTipTitleItem1.Appearance.Image = CType(resources.GetObject("resource.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Appearance.Options.UseImage = True
        ToolTipTitleItem1.Image = CType(resources.GetObject("ToolTipTitleItem1.Image"), System.Drawing.Image)
        ToolTipTitleItem1.Text = "Dordalin Rex"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "Allows process alerts to be raised by this Threshold Set."
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.chkProcess.SuperTip = SuperToolTip1
        Me.chkProcess.TabIndex = 17
        '
        'chkEvent
        '
        Me.chkEvent.Location = New System.Drawing.Point(7, 492)
        Me.chkEvent.Name = "chkEvent"
        Me.chkEvent.Properties.Caption = "Raise Event Alerts"
        Me.chkEvent.Size = New System.Drawing.Size(317, 18)
        Me.chkEvent.StyleController = Me.lcMain
        ToolTipTitleItem2.Appearance.Image = CType(resources.GetObject("resource.Image1"), System.Drawing.Image)
        ToolTipTitleItem2.Appearance.Options.UseImage = True
        ToolTipTitleItem2.Image = CType(resources.GetObject("ToolTipTitleItem2.Image"), System.Drawing.Image)
        ToolTipTitleItem2.Text = "Dordalin Rex"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "Allows event alerts to be raised by this Threshold Set."
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.chkEvent.SuperTip = SuperToolTip2
        Me.chkEvent.TabIndex = 16
        '
        'chkService
        '
        Me.chkService.Location = New System.Drawing.Point(7, 463)
        Me.chkService.Name = "chkService"
        Me.chkService.Properties.Caption = "Raise Service Alerts"
        Me.chkService.Size = New System.Drawing.Size(317, 18)
        Me.chkService.StyleController = Me.lcMain
        ToolTipTitleItem3.Appearance.Image = CType(resources.GetObject("resource.Image2"), System.Drawing.Image)
        ToolTipTitleItem3.Appearance.Options.UseImage = True
        ToolTipTitleItem3.Image = CType(resources.GetObject("ToolTipTitleItem3.Image"), System.Drawing.Image)
        ToolTipTitleItem3.Text = "Dordalin Rex"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Allows service alerts to be raised by this Threshold Set."
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        Me.chkService.SuperTip = SuperToolTip3
        Me.chkService.TabIndex = 15
        '
        'tbDisk
        '
        Me.tbDisk.EditValue = Nothing
        Me.tbDisk.Location = New System.Drawing.Point(112, 407)
        Me.tbDisk.Name = "tbDisk"
        Me.tbDisk.Properties.Maximum = 99
        Me.tbDisk.Properties.TickFrequency = 5
        Me.tbDisk.Size = New System.Drawing.Size(212, 45)
        Me.tbDisk.StyleController = Me.lcMain
        Me.tbDisk.TabIndex = 14
        '
        'chkDisk
        '
        Me.chkDisk.Location = New System.Drawing.Point(7, 378)
        Me.chkDisk.Name = "chkDisk"
        Me.chkDisk.Properties.Caption = "Monitor Disk Space Utilization"
        Me.chkDisk.Size = New System.Drawing.Size(317, 18)
        Me.chkDisk.StyleController = Me.lcMain
        ToolTipTitleItem4.Appearance.Image = CType(resources.GetObject("resource.Image3"), System.Drawing.Image)
        ToolTipTitleItem4.Appearance.Options.UseImage = True
        ToolTipTitleItem4.Image = CType(resources.GetObject("ToolTipTitleItem4.Image"), System.Drawing.Image)
        ToolTipTitleItem4.Text = "Dordalin Rex"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Monitors the disk space utilization on Windows nodes."
        SuperToolTip4.Items.Add(ToolTipTitleItem4)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.chkDisk.SuperTip = SuperToolTip4
        Me.chkDisk.TabIndex = 13
        '
        'tbPagefile
        '
        Me.tbPagefile.EditValue = Nothing
        Me.tbPagefile.Location = New System.Drawing.Point(112, 322)
        Me.tbPagefile.Name = "tbPagefile"
        Me.tbPagefile.Properties.Maximum = 99
        Me.tbPagefile.Properties.TickFrequency = 5
        Me.tbPagefile.Size = New System.Drawing.Size(212, 45)
        Me.tbPagefile.StyleController = Me.lcMain
        Me.tbPagefile.TabIndex = 12
        '
        'chkPagefile
        '
        Me.chkPagefile.Location = New System.Drawing.Point(7, 293)
        Me.chkPagefile.Name = "chkPagefile"
        Me.chkPagefile.Properties.Caption = "Monitor Pagefile Utilization"
        Me.chkPagefile.Size = New System.Drawing.Size(317, 18)
        Me.chkPagefile.StyleController = Me.lcMain
        ToolTipTitleItem5.Appearance.Image = CType(resources.GetObject("resource.Image4"), System.Drawing.Image)
        ToolTipTitleItem5.Appearance.Options.UseImage = True
        ToolTipTitleItem5.Image = CType(resources.GetObject("ToolTipTitleItem5.Image"), System.Drawing.Image)
        ToolTipTitleItem5.Text = "Dordalin Rex"
        ToolTipItem5.LeftIndent = 6
        ToolTipItem5.Text = "Monitors the pagefile utilization on Windows nodes."
        SuperToolTip5.Items.Add(ToolTipTitleItem5)
        SuperToolTip5.Items.Add(ToolTipItem5)
        Me.chkPagefile.SuperTip = SuperToolTip5
        Me.chkPagefile.TabIndex = 11
        '
        'tbMemory
        '
        Me.tbMemory.EditValue = Nothing
        Me.tbMemory.Location = New System.Drawing.Point(112, 237)
        Me.tbMemory.Name = "tbMemory"
        Me.tbMemory.Properties.Maximum = 99
        Me.tbMemory.Properties.TickFrequency = 5
        Me.tbMemory.Size = New System.Drawing.Size(212, 45)
        Me.tbMemory.StyleController = Me.lcMain
        Me.tbMemory.TabIndex = 10
        '
        'chkMemory
        '
        Me.chkMemory.Location = New System.Drawing.Point(7, 208)
        Me.chkMemory.Name = "chkMemory"
        Me.chkMemory.Properties.Caption = "Monitor Memory Utilization"
        Me.chkMemory.Size = New System.Drawing.Size(317, 18)
        Me.chkMemory.StyleController = Me.lcMain
        ToolTipTitleItem6.Appearance.Image = CType(resources.GetObject("resource.Image5"), System.Drawing.Image)
        ToolTipTitleItem6.Appearance.Options.UseImage = True
        ToolTipTitleItem6.Image = CType(resources.GetObject("ToolTipTitleItem6.Image"), System.Drawing.Image)
        ToolTipTitleItem6.Text = "Dordalin Rex"
        ToolTipItem6.LeftIndent = 6
        ToolTipItem6.Text = "Monitors the memory utilization on Windows nodes."
        SuperToolTip6.Items.Add(ToolTipTitleItem6)
        SuperToolTip6.Items.Add(ToolTipItem6)
        Me.chkMemory.SuperTip = SuperToolTip6
        Me.chkMemory.TabIndex = 9
        '
        'tbProcessor
        '
        Me.tbProcessor.EditValue = Nothing
        Me.tbProcessor.Location = New System.Drawing.Point(112, 152)
        Me.tbProcessor.Name = "tbProcessor"
        Me.tbProcessor.Properties.Maximum = 99
        Me.tbProcessor.Properties.TickFrequency = 5
        Me.tbProcessor.Size = New System.Drawing.Size(212, 45)
        Me.tbProcessor.StyleController = Me.lcMain
        Me.tbProcessor.TabIndex = 8
        '
        'chkProcessor
        '
        Me.chkProcessor.Location = New System.Drawing.Point(7, 123)
        Me.chkProcessor.Name = "chkProcessor"
        Me.chkProcessor.Properties.Caption = "Monitor Processor Utilization"
        Me.chkProcessor.Size = New System.Drawing.Size(317, 18)
        Me.chkProcessor.StyleController = Me.lcMain
        ToolTipTitleItem7.Appearance.Image = CType(resources.GetObject("resource.Image6"), System.Drawing.Image)
        ToolTipTitleItem7.Appearance.Options.UseImage = True
        ToolTipTitleItem7.Image = CType(resources.GetObject("ToolTipTitleItem7.Image"), System.Drawing.Image)
        ToolTipTitleItem7.Text = "Dordalin Rex"
        ToolTipItem7.LeftIndent = 6
        ToolTipItem7.Text = "Monitors the processor utilization on Windows nodes."
        SuperToolTip7.Items.Add(ToolTipTitleItem7)
        SuperToolTip7.Items.Add(ToolTipItem7)
        Me.chkProcessor.SuperTip = SuperToolTip7
        Me.chkProcessor.TabIndex = 7
        '
        'tbResponseTime
        '
        Me.tbResponseTime.EditValue = 100
        Me.tbResponseTime.Location = New System.Drawing.Point(112, 67)
        Me.tbResponseTime.Name = "tbResponseTime"
        Me.tbResponseTime.Properties.Maximum = 1000
        Me.tbResponseTime.Properties.Minimum = 100
        Me.tbResponseTime.Properties.TickFrequency = 50
        Me.tbResponseTime.Size = New System.Drawing.Size(212, 45)
        Me.tbResponseTime.StyleController = Me.lcMain
        Me.tbResponseTime.TabIndex = 6
        Me.tbResponseTime.Value = 100
        '
        'chkResponseTime
        '
        Me.chkResponseTime.Location = New System.Drawing.Point(7, 38)
        Me.chkResponseTime.Name = "chkResponseTime"
        Me.chkResponseTime.Properties.Caption = "Monitor Response Time"
        Me.chkResponseTime.Size = New System.Drawing.Size(317, 18)
        Me.chkResponseTime.StyleController = Me.lcMain
        ToolTipTitleItem8.Appearance.Image = CType(resources.GetObject("resource.Image7"), System.Drawing.Image)
        ToolTipTitleItem8.Appearance.Options.UseImage = True
        ToolTipTitleItem8.Image = CType(resources.GetObject("ToolTipTitleItem8.Image"), System.Drawing.Image)
        ToolTipTitleItem8.Text = "Dordalin Rex"
        ToolTipItem8.LeftIndent = 6
        ToolTipItem8.Text = "Monitors the time taken for nodes to respond to ping requests sent by Serversaur" & _
            "us Rex."
        SuperToolTip8.Items.Add(ToolTipTitleItem8)
        SuperToolTip8.Items.Add(ToolTipItem8)
        Me.chkResponseTime.SuperTip = SuperToolTip8
        Me.chkResponseTime.TabIndex = 5
        '
        'lstThresholdSet
        '
        Me.lstThresholdSet.Location = New System.Drawing.Point(112, 7)
        Me.lstThresholdSet.Name = "lstThresholdSet"
        Me.lstThresholdSet.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstThresholdSet.Size = New System.Drawing.Size(212, 20)
        Me.lstThresholdSet.StyleController = Me.lcMain
        ToolTipTitleItem9.Appearance.Image = CType(resources.GetObject("resource.Image8"), System.Drawing.Image)
        ToolTipTitleItem9.Appearance.Options.UseImage = True
        ToolTipTitleItem9.Image = CType(resources.GetObject("ToolTipTitleItem9.Image"), System.Drawing.Image)
        ToolTipTitleItem9.Text = "Dordalin Rex"
        ToolTipItem9.LeftIndent = 6
        ToolTipItem9.Text = "Enter a name for the Threshold Set."
        SuperToolTip9.Items.Add(ToolTipTitleItem9)
        SuperToolTip9.Items.Add(ToolTipItem9)
        Me.lstThresholdSet.SuperTip = SuperToolTip9
        Me.lstThresholdSet.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.labResponseTime, Me.LayoutControlItem4, Me.labProcessor, Me.LayoutControlItem6, Me.labMemory, Me.LayoutControlItem8, Me.labPagefile, Me.LayoutControlItem10, Me.labDisk, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.EmptySpaceItem1, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.LayoutControlItem18, Me.LayoutControlItem3, Me.LayoutControlItem5})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(426, 551)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lstThresholdSet
        Me.LayoutControlItem1.CustomizationFormText = "Threshold Set Name:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(328, 31)
        Me.LayoutControlItem1.Text = "Threshold Set Name:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkResponseTime
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'labResponseTime
        '
        Me.labResponseTime.Control = Me.tbResponseTime
        Me.labResponseTime.CustomizationFormText = "Breach Greater Than 0ms"
        Me.labResponseTime.Location = New System.Drawing.Point(0, 60)
        Me.labResponseTime.Name = "labResponseTime"
        Me.labResponseTime.Size = New System.Drawing.Size(328, 56)
        Me.labResponseTime.Text = "Breach > 0100ms"
        Me.labResponseTime.TextLocation = DevExpress.Utils.Locations.Left
        Me.labResponseTime.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.chkProcessor
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 116)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'labProcessor
        '
        Me.labProcessor.Control = Me.tbProcessor
        Me.labProcessor.CustomizationFormText = "Breach Greater Than 0%"
        Me.labProcessor.Location = New System.Drawing.Point(0, 145)
        Me.labProcessor.Name = "labProcessor"
        Me.labProcessor.Size = New System.Drawing.Size(328, 56)
        Me.labProcessor.Text = "Breach > 00%"
        Me.labProcessor.TextLocation = DevExpress.Utils.Locations.Left
        Me.labProcessor.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkMemory
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 201)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'labMemory
        '
        Me.labMemory.Control = Me.tbMemory
        Me.labMemory.CustomizationFormText = "Breach Greater Than 0%"
        Me.labMemory.Location = New System.Drawing.Point(0, 230)
        Me.labMemory.Name = "labMemory"
        Me.labMemory.Size = New System.Drawing.Size(328, 56)
        Me.labMemory.Text = "Breach > 00%"
        Me.labMemory.TextLocation = DevExpress.Utils.Locations.Left
        Me.labMemory.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkPagefile
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 286)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'labPagefile
        '
        Me.labPagefile.Control = Me.tbPagefile
        Me.labPagefile.CustomizationFormText = "Breach Greater Than 0%"
        Me.labPagefile.Location = New System.Drawing.Point(0, 315)
        Me.labPagefile.Name = "labPagefile"
        Me.labPagefile.Size = New System.Drawing.Size(328, 56)
        Me.labPagefile.Text = "Breach > 00%"
        Me.labPagefile.TextLocation = DevExpress.Utils.Locations.Left
        Me.labPagefile.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkDisk
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 371)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'labDisk
        '
        Me.labDisk.Control = Me.tbDisk
        Me.labDisk.CustomizationFormText = "Alert Greater Than 0%"
        Me.labDisk.Location = New System.Drawing.Point(0, 400)
        Me.labDisk.Name = "labDisk"
        Me.labDisk.Size = New System.Drawing.Size(328, 56)
        Me.labDisk.Text = "Alert > 00%"
        Me.labDisk.TextLocation = DevExpress.Utils.Locations.Left
        Me.labDisk.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.chkService
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 456)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.chkEvent
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 485)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(328, 29)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.chkProcess
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 514)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(328, 35)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(328, 144)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(96, 333)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cmdSave
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(328, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cmdRemove
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(328, 36)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cmdClear
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(328, 72)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.cmdClose
        Me.LayoutControlItem18.CustomizationFormText = "LayoutControlItem18"
        Me.LayoutControlItem18.Location = New System.Drawing.Point(328, 108)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem18.Text = "LayoutControlItem18"
        Me.LayoutControlItem18.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextToControlDistance = 0
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.cmdUncheckAll
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(328, 513)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.cmdCheckAll
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(328, 477)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(96, 36)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'frmThresholdSets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 551)
        Me.Controls.Add(Me.lcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmThresholdSets"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Threshold Sets"
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.chkProcess.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEvent.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkService.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbDisk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbDisk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDisk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPagefile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPagefile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPagefile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbMemory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbMemory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMemory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbProcessor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbProcessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkProcessor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbResponseTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbResponseTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkResponseTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstThresholdSet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labResponseTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labProcessor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labMemory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labPagefile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.labDisk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chkProcess As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkEvent As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkService As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbDisk As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents chkDisk As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbPagefile As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents chkPagefile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbMemory As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents chkMemory As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbProcessor As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents chkProcessor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents tbResponseTime As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents chkResponseTime As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lstThresholdSet As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labResponseTime As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labProcessor As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labMemory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labPagefile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents labDisk As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCheckAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdUncheckAll As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
End Class
