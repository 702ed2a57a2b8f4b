<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrandingOptions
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBrandingOptions))
        Me.lcMain = New DevExpress.XtraLayout.LayoutControl
        Me.cmdClose = New DevExpress.XtraEditors.SimpleButton
        Me.cmdClear = New DevExpress.XtraEditors.SimpleButton
        Me.cmdRemove = New DevExpress.XtraEditors.SimpleButton
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton
        Me.txtTableHeadingTextColor = New DevExpress.XtraEditors.TextEdit
        Me.txtTableHeadingBackgroundColor = New DevExpress.XtraEditors.TextEdit
        Me.txtSmallTextColor = New DevExpress.XtraEditors.TextEdit
        Me.txtNormalTextColor = New DevExpress.XtraEditors.TextEdit
        Me.txtSmallHeadingColor = New DevExpress.XtraEditors.TextEdit
        Me.txtMediumHeadingColor = New DevExpress.XtraEditors.TextEdit
        Me.txtLargeHeadingColor = New DevExpress.XtraEditors.TextEdit
        Me.txtBackgroundColor = New DevExpress.XtraEditors.TextEdit
        Me.rgLogoAlign = New DevExpress.XtraEditors.RadioGroup
        Me.txtLogoImagePath = New DevExpress.XtraEditors.TextEdit
        Me.txtHTMLFooter = New DevExpress.XtraEditors.MemoEdit
        Me.txtHTMLHeader = New DevExpress.XtraEditors.MemoEdit
        Me.lstName = New DevExpress.XtraEditors.ComboBoxEdit
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lcMain.SuspendLayout()
        CType(Me.txtTableHeadingTextColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTableHeadingBackgroundColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSmallTextColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNormalTextColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtSmallHeadingColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtMediumHeadingColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLargeHeadingColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtBackgroundColor.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rgLogoAlign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLogoImagePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHTMLFooter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtHTMLHeader.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lcMain
        '
        Me.lcMain.Controls.Add(Me.cmdClose)
        Me.lcMain.Controls.Add(Me.cmdClear)
        Me.lcMain.Controls.Add(Me.cmdRemove)
        Me.lcMain.Controls.Add(Me.cmdSave)
        Me.lcMain.Controls.Add(Me.txtTableHeadingTextColor)
        Me.lcMain.Controls.Add(Me.txtTableHeadingBackgroundColor)
        Me.lcMain.Controls.Add(Me.txtSmallTextColor)
        Me.lcMain.Controls.Add(Me.txtNormalTextColor)
        Me.lcMain.Controls.Add(Me.txtSmallHeadingColor)
        Me.lcMain.Controls.Add(Me.txtMediumHeadingColor)
        Me.lcMain.Controls.Add(Me.txtLargeHeadingColor)
        Me.lcMain.Controls.Add(Me.txtBackgroundColor)
        Me.lcMain.Controls.Add(Me.rgLogoAlign)
        Me.lcMain.Controls.Add(Me.txtLogoImagePath)
        Me.lcMain.Controls.Add(Me.txtHTMLFooter)
        Me.lcMain.Controls.Add(Me.txtHTMLHeader)
        Me.lcMain.Controls.Add(Me.lstName)
        Me.lcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lcMain.Location = New System.Drawing.Point(0, 0)
        Me.lcMain.Name = "lcMain"
        Me.lcMain.Root = Me.LayoutControlGroup1
        Me.lcMain.Size = New System.Drawing.Size(444, 428)
        Me.lcMain.TabIndex = 0
        Me.lcMain.Text = "LayoutControl1"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(353, 393)
        Me.cmdClose.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(85, 25)
        Me.cmdClose.StyleController = Me.lcMain
        Me.cmdClose.TabIndex = 20
        Me.cmdClose.Text = "Close"
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(199, 393)
        Me.cmdClear.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdClear.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(85, 25)
        Me.cmdClear.StyleController = Me.lcMain
        Me.cmdClear.TabIndex = 19
        Me.cmdClear.Text = "Clear"
        '
        'cmdRemove
        '
        Me.cmdRemove.Location = New System.Drawing.Point(103, 393)
        Me.cmdRemove.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdRemove.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(85, 25)
        Me.cmdRemove.StyleController = Me.lcMain
        Me.cmdRemove.TabIndex = 18
        Me.cmdRemove.Text = "Remove"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(7, 393)
        Me.cmdSave.MaximumSize = New System.Drawing.Size(85, 25)
        Me.cmdSave.MinimumSize = New System.Drawing.Size(85, 25)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(85, 25)
        Me.cmdSave.StyleController = Me.lcMain
        Me.cmdSave.TabIndex = 17
        Me.cmdSave.Text = "Save"
        '
        'txtTableHeadingTextColor
        '
        Me.txtTableHeadingTextColor.Location = New System.Drawing.Point(333, 362)
        Me.txtTableHeadingTextColor.Name = "txtTableHeadingTextColor"
        Me.txtTableHeadingTextColor.Size = New System.Drawing.Size(102, 20)
        Me.txtTableHeadingTextColor.StyleController = Me.lcMain
        Me.txtTableHeadingTextColor.TabIndex = 16
        '
        'txtTableHeadingBackgroundColor
        '
        Me.txtTableHeadingBackgroundColor.Location = New System.Drawing.Point(112, 362)
        Me.txtTableHeadingBackgroundColor.Name = "txtTableHeadingBackgroundColor"
        Me.txtTableHeadingBackgroundColor.Size = New System.Drawing.Size(102, 20)
        Me.txtTableHeadingBackgroundColor.StyleController = Me.lcMain
        Me.txtTableHeadingBackgroundColor.TabIndex = 15
        '
        'txtSmallTextColor
        '
        Me.txtSmallTextColor.Location = New System.Drawing.Point(333, 331)
        Me.txtSmallTextColor.Name = "txtSmallTextColor"
        Me.txtSmallTextColor.Size = New System.Drawing.Size(102, 20)
        Me.txtSmallTextColor.StyleController = Me.lcMain
        Me.txtSmallTextColor.TabIndex = 14
        '
        'txtNormalTextColor
        '
        Me.txtNormalTextColor.Location = New System.Drawing.Point(112, 331)
        Me.txtNormalTextColor.Name = "txtNormalTextColor"
        Me.txtNormalTextColor.Size = New System.Drawing.Size(102, 20)
        Me.txtNormalTextColor.StyleController = Me.lcMain
        Me.txtNormalTextColor.TabIndex = 13
        '
        'txtSmallHeadingColor
        '
        Me.txtSmallHeadingColor.Location = New System.Drawing.Point(333, 300)
        Me.txtSmallHeadingColor.Name = "txtSmallHeadingColor"
        Me.txtSmallHeadingColor.Size = New System.Drawing.Size(102, 20)
        Me.txtSmallHeadingColor.StyleController = Me.lcMain
        Me.txtSmallHeadingColor.TabIndex = 12
        '
        'txtMediumHeadingColor
        '
        Me.txtMediumHeadingColor.Location = New System.Drawing.Point(112, 300)
        Me.txtMediumHeadingColor.Name = "txtMediumHeadingColor"
        Me.txtMediumHeadingColor.Size = New System.Drawing.Size(102, 20)
        Me.txtMediumHeadingColor.StyleController = Me.lcMain
        Me.txtMediumHeadingColor.TabIndex = 11
        '
        'txtLargeHeadingColor
        '
        Me.txtLargeHeadingColor.Location = New System.Drawing.Point(333, 269)
        Me.txtLargeHeadingColor.Name = "txtLargeHeadingColor"
        Me.txtLargeHeadingColor.Size = New System.Drawing.Size(102, 20)
        Me.txtLargeHeadingColor.StyleController = Me.lcMain
        Me.txtLargeHeadingColor.TabIndex = 10
        '
        'txtBackgroundColor
        '
        Me.txtBackgroundColor.Location = New System.Drawing.Point(112, 269)
        Me.txtBackgroundColor.Name = "txtBackgroundColor"
        Me.txtBackgroundColor.Size = New System.Drawing.Size(102, 20)
        Me.txtBackgroundColor.StyleController = Me.lcMain
        Me.txtBackgroundColor.TabIndex = 9
        '
        'rgLogoAlign
        '
        Me.rgLogoAlign.Location = New System.Drawing.Point(112, 229)
        Me.rgLogoAlign.Name = "rgLogoAlign"
        Me.rgLogoAlign.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Left"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Right")})
        Me.rgLogoAlign.Size = New System.Drawing.Size(323, 30)
        Me.rgLogoAlign.StyleController = Me.lcMain
        Me.rgLogoAlign.TabIndex = 8
        '
        'txtLogoImagePath
        '
        Me.txtLogoImagePath.Location = New System.Drawing.Point(112, 198)
        Me.txtLogoImagePath.Name = "txtLogoImagePath"
        Me.txtLogoImagePath.Size = New System.Drawing.Size(323, 20)
        Me.txtLogoImagePath.StyleController = Me.lcMain
        Me.txtLogoImagePath.TabIndex = 7
        '
        'txtHTMLFooter
        '
        Me.txtHTMLFooter.Location = New System.Drawing.Point(112, 118)
        Me.txtHTMLFooter.Name = "txtHTMLFooter"
        Me.txtHTMLFooter.Size = New System.Drawing.Size(323, 69)
        Me.txtHTMLFooter.StyleController = Me.lcMain
        Me.txtHTMLFooter.TabIndex = 6
        '
        'txtHTMLHeader
        '
        Me.txtHTMLHeader.Location = New System.Drawing.Point(112, 38)
        Me.txtHTMLHeader.Name = "txtHTMLHeader"
        Me.txtHTMLHeader.Size = New System.Drawing.Size(323, 69)
        Me.txtHTMLHeader.StyleController = Me.lcMain
        Me.txtHTMLHeader.TabIndex = 5
        '
        'lstName
        '
        Me.lstName.Location = New System.Drawing.Point(112, 7)
        Me.lstName.Name = "lstName"
        Me.lstName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lstName.Size = New System.Drawing.Size(323, 20)
        Me.lstName.StyleController = Me.lcMain
        Me.lstName.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.EmptySpaceItem1, Me.LayoutControlItem17})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(444, 428)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.lstName
        Me.LayoutControlItem1.CustomizationFormText = "Branding Name:"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(442, 31)
        Me.LayoutControlItem1.Text = "Branding Name:"
        Me.LayoutControlItem1.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtHTMLHeader
        Me.LayoutControlItem2.CustomizationFormText = "HTML Header:"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(442, 80)
        Me.LayoutControlItem2.Text = "HTML Header:"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtHTMLFooter
        Me.LayoutControlItem3.CustomizationFormText = "HTML Footer:"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 111)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(442, 80)
        Me.LayoutControlItem3.Text = "HTML Footer:"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txtLogoImagePath
        Me.LayoutControlItem4.CustomizationFormText = "Logo Image Path:"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 191)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(442, 31)
        Me.LayoutControlItem4.Text = "Logo Image Path:"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.rgLogoAlign
        Me.LayoutControlItem5.CustomizationFormText = "Logo Side:"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 222)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(442, 40)
        Me.LayoutControlItem5.Text = "Logo Side:"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtBackgroundColor
        Me.LayoutControlItem6.CustomizationFormText = "Background:"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 262)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem6.Text = "Background:"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.txtLargeHeadingColor
        Me.LayoutControlItem7.CustomizationFormText = "Large Heading:"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(221, 262)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem7.Text = "Large Heading:"
        Me.LayoutControlItem7.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtMediumHeadingColor
        Me.LayoutControlItem8.CustomizationFormText = "Medium Heading:"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 293)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem8.Text = "Medium Heading:"
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.txtSmallHeadingColor
        Me.LayoutControlItem9.CustomizationFormText = "Small Heading:"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(221, 293)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem9.Text = "Small Heading:"
        Me.LayoutControlItem9.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.txtNormalTextColor
        Me.LayoutControlItem10.CustomizationFormText = "Normal Text:"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 324)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem10.Text = "Normal Text:"
        Me.LayoutControlItem10.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.txtSmallTextColor
        Me.LayoutControlItem11.CustomizationFormText = "Small Text:"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(221, 324)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem11.Text = "Small Text:"
        Me.LayoutControlItem11.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.txtTableHeadingBackgroundColor
        Me.LayoutControlItem12.CustomizationFormText = "Table Heading:"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 355)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem12.Text = "Table Heading:"
        Me.LayoutControlItem12.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.txtTableHeadingTextColor
        Me.LayoutControlItem13.CustomizationFormText = "Table Heading Text:"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(221, 355)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(221, 31)
        Me.LayoutControlItem13.Text = "Table Heading Text:"
        Me.LayoutControlItem13.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(100, 20)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cmdSave
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 386)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.cmdRemove
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(96, 386)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.cmdClear
        Me.LayoutControlItem16.CustomizationFormText = "LayoutControlItem16"
        Me.LayoutControlItem16.Location = New System.Drawing.Point(192, 386)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem16.Text = "LayoutControlItem16"
        Me.LayoutControlItem16.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextToControlDistance = 0
        Me.LayoutControlItem16.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(288, 386)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(58, 40)
        Me.EmptySpaceItem1.Text = "EmptySpaceItem1"
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.cmdClose
        Me.LayoutControlItem17.CustomizationFormText = "LayoutControlItem17"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(346, 386)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(96, 40)
        Me.LayoutControlItem17.Text = "LayoutControlItem17"
        Me.LayoutControlItem17.TextLocation = DevExpress.Utils.Locations.Left
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextToControlDistance = 0
        Me.LayoutControlItem17.TextVisible = False
        '
        'frmBrandingOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 428)
        Me.Controls.Add(Me.lcMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBrandingOptions"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Branding Options"
        CType(Me.lcMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lcMain.ResumeLayout(False)
        CType(Me.txtTableHeadingTextColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTableHeadingBackgroundColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSmallTextColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNormalTextColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtSmallHeadingColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtMediumHeadingColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLargeHeadingColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtBackgroundColor.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rgLogoAlign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLogoImagePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHTMLFooter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtHTMLHeader.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lcMain As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents cmdClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdClear As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtTableHeadingTextColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtTableHeadingBackgroundColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSmallTextColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtNormalTextColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtSmallHeadingColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtMediumHeadingColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtLargeHeadingColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtBackgroundColor As DevExpress.XtraEditors.TextEdit
    Friend WithEvents rgLogoAlign As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents txtLogoImagePath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtHTMLFooter As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents txtHTMLHeader As DevExpress.XtraEditors.MemoEdit
    Friend WithEvents lstName As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
End Class
