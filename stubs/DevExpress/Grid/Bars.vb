' Stand-in for DevExpress WinForms bars and ribbon (DevExpress.XtraBars, DevExpress.XtraBars.Ribbon), written from the
' program's calls. Bar items are commands and captions; a ribbon page group shows them as buttons, the status bar as
' labels and progress bars.

Namespace DevExpress.XtraBars

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item : Me.Link = link
        End Sub
    End Class

    Public Class BarItem
        Inherits Component
        Private fCaption As String = ""
        Public Event ItemClick As ItemClickEventHandler
        ' Raised when what the item shows changes, for the controls showing it.
        Friend Event Changed As EventHandler
        Public Property Name As String = ""

        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = value : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ' Runs the ItemClick handlers as a click on the item does.
        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub
        Friend Sub OnClick(link As BarItemLink)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        ' Runs update now and whenever the item changes, on the thread of the control showing the item.
        Friend Sub Watch(owner As Func(Of Control), update As Action)
            update()
            AddHandler Changed, Sub()
                                    Dim c = owner()
                                    If c IsNot Nothing AndAlso c.IsHandleCreated AndAlso c.InvokeRequired Then c.BeginInvoke(update) Else update()
                                End Sub
        End Sub

        ' The status bar's view of the item: its caption, a click on which runs ItemClick.
        Friend Overridable Function CreateStatusItems(link As BarItemLink) As ToolStripItem()
            Dim label As New ToolStripStatusLabel With {.Name = Name}
            AddHandler label.Click, Sub() OnClick(link)
            Watch(Function() label.Owner, Sub() label.Text = Caption)
            Return {label}
        End Function
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class BarStaticItem
        Inherits BarItem
    End Class

    ' An editor in a bar; with a RepositoryItemProgressBar its EditValue shows as a progress bar.
    Public Class BarEditItem
        Inherits BarItem
        Private fEdit As RepositoryItem, fEditValue As Object, fWidth As Integer = 100

        Public Property Edit As RepositoryItem
            Get
                Return fEdit
            End Get
            Set(value As RepositoryItem)
                fEdit = value : OnChanged()
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return fEditValue
            End Get
            Set(value As Object)
                fEditValue = value : OnChanged()
            End Set
        End Property
        Public Property Width As Integer
            Get
                Return fWidth
            End Get
            Set(value As Integer)
                fWidth = value : OnChanged()
            End Set
        End Property

        ''' <summary>
        ''' Only a RepositoryItemProgressBar gets a view here, a ToolStripProgressBar beside the
        ''' caption label. With any other Edit the bar is hidden and only the caption shows, where
        ''' DevExpress hosts that editor itself.
        ''' </summary>
        Friend Overrides Function CreateStatusItems(link As BarItemLink) As ToolStripItem()
            Dim label = MyBase.CreateStatusItems(link)(0)
            Dim bar As New ToolStripProgressBar With {.AutoSize = False, .Name = Name & "Bar"}
            Watch(Function() bar.Owner, Sub()
                                            Dim p = TryCast(Edit, RepositoryItemProgressBar)
                                            bar.Visible = p IsNot Nothing
                                            If p Is Nothing Then Return
                                            Dim v As Double
                                            Double.TryParse(Convert.ToString(EditValue), NumberStyles.Any, CultureInfo.CurrentCulture, v)
                                            bar.Width = Width : bar.Minimum = p.Minimum : bar.Maximum = Math.Max(p.Minimum, p.Maximum)
                                            bar.Value = CInt(Math.Min(bar.Maximum, Math.Max(bar.Minimum, v)))
                                        End Sub)
            Return {label, bar}
        End Function
    End Class

    Public Class BarItems
        Inherits List(Of BarItem)
    End Class

    Public Class BarItemLink
        Public ReadOnly Property Item As BarItem
        Friend Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    ' The links of a group or bar; each link added is shown by its owner.
    Public Class BarItemLinkCollection
        Inherits ObjectModel.Collection(Of BarItemLink)
        Private ReadOnly fShow As Action(Of BarItemLink)
        Friend Sub New(show As Action(Of BarItemLink))
            fShow = show
        End Sub
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Dim link As New BarItemLink(item)
            Add(link)
            Return link
        End Function
        Protected Overrides Sub InsertItem(index As Integer, item As BarItemLink)
            MyBase.InsertItem(index, item) : fShow?.Invoke(item)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    ' A group of buttons on a ribbon page, one per item link, in columns of two.
    Public Class RibbonPageGroup
        Inherits GroupBox
        Public ReadOnly Property ItemLinks As BarItemLinkCollection

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf ShowLink)
            Fit()
        End Sub

        Private Sub ShowLink(link As BarItemLink)
            Dim b As New Button With {.Name = link.Item.Name}
            AddHandler b.Click, Sub() link.Item.OnClick(link)
            Controls.Add(b)
            link.Item.Watch(Function() b, Sub()
                                              b.Text = link.Item.Caption : Fit()
                                          End Sub)
        End Sub

        Private Sub Fit()
            Dim buttons = Controls.OfType(Of Button)().ToList(), x = 6
            ' Buttons go two per column, each column as wide as its widest caption plus 16 pixels,
            ' so captions 60 and 90 wide give a 106-pixel column. No image or large-button style
            ' is drawn, unlike a DevExpress ribbon.
            For i = 0 To buttons.Count - 1 Step 2
                Dim column = buttons.Skip(i).Take(2).ToList(), w = column.Max(Function(b) TextRenderer.MeasureText(b.Text, b.Font).Width + 16)
                For j = 0 To column.Count - 1 : column(j).SetBounds(x, 18 + 27 * j, w, 25) : Next
                x += w + 4
            Next
            Size = New Size(Math.Max(x + 2, TextRenderer.MeasureText(Text, Font).Width + 12), 18 + 2 * 27 + 4)
        End Sub
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e) : Fit()
        End Sub
    End Class

    Public Class RibbonPageGroupCollection
        Inherits ObjectModel.Collection(Of RibbonPageGroup)
        Private ReadOnly fPanel As Control
        Friend Sub New(panel As Control)
            fPanel = panel
        End Sub
        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g In groups : Add(g) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPageGroup)
            MyBase.InsertItem(index, item) : fPanel.Controls.Add(item) : fPanel.Controls.SetChildIndex(item, index)
        End Sub
    End Class

    ' A tab of the ribbon showing its groups side by side.
    Public Class RibbonPage
        Inherits TabPage
        Public ReadOnly Property Groups As RibbonPageGroupCollection
        Public Sub New()
            Dim panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
            Controls.Add(panel)
            Groups = New RibbonPageGroupCollection(panel)
        End Sub
    End Class

    Public Class RibbonPageCollection
        Inherits ObjectModel.Collection(Of RibbonPage)
        Private ReadOnly fTabs As TabControl
        Friend Sub New(tabs As TabControl)
            fTabs = tabs
        End Sub
        Public Sub AddRange(pages As RibbonPage())
            For Each p In pages : Add(p) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RibbonPage)
            MyBase.InsertItem(index, item) : fTabs.TabPages.Insert(index, item)
        End Sub
    End Class

    ' The quick access toolbar: item links, kept by name in its layout file.
    Public Class RibbonQuickAccessToolbar
        Private ReadOnly fRibbon As RibbonControl
        ''' <summary>
        ''' This collection is given no show action, so links added to the quick access toolbar are
        ''' kept but never displayed, whereas DevExpress shows them above the ribbon.
        ''' </summary>
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection(Nothing)
        Friend Sub New(ribbon As RibbonControl)
            fRibbon = ribbon
        End Sub
        ''' <summary>
        ''' The file holds only item names in this stub's own Toolbar/Item form, not DevExpress's
        ''' layout XML, and restoring drops any name that no item in Items has.
        ''' </summary>
        Public Sub SaveLayoutToXml(xmlFile As String)
            Dim x As New XElement("Toolbar", ItemLinks.Select(Function(l) New XElement("Item", New XAttribute("Name", l.Item.Name))))
            x.Save(xmlFile)
        End Sub
        Public Sub RestoreLayoutFromXml(xmlFile As String)
            ItemLinks.Clear()
            For Each e In XElement.Load(xmlFile).Elements("Item")
                Dim item = fRibbon.Items.FirstOrDefault(Function(i) i.Name = e.@Name)
                If item IsNot Nothing Then ItemLinks.Add(item)
            Next
        End Sub
    End Class

    ' The ribbon: its pages as tabs.
    Public Class RibbonControl
        Inherits Panel
        Private ReadOnly fTabs As New TabControl With {.Dock = DockStyle.Fill}
        Public ReadOnly Property Pages As RibbonPageCollection
        Public ReadOnly Property Items As New BarItems
        Public ReadOnly Property RepositoryItems As New List(Of RepositoryItem)
        Public ReadOnly Property Toolbar As RibbonQuickAccessToolbar
        ''' <summary>
        ''' Images and LargeImages are stored but never drawn here, while DevExpress draws item
        ''' images from them.
        ''' </summary>
        Public Property Images As Object
        Public Property LargeImages As Object
        Public Property StatusBar As RibbonStatusBar

        Public Sub New()
            Dock = DockStyle.Top : Height = 115
            Controls.Add(fTabs)
            Pages = New RibbonPageCollection(fTabs) : Toolbar = New RibbonQuickAccessToolbar(Me)
        End Sub

        Public Property SelectedPage As RibbonPage
            Get
                Return TryCast(fTabs.SelectedTab, RibbonPage)
            End Get
            Set(value As RibbonPage)
                fTabs.SelectedTab = value
            End Set
        End Property
    End Class

    Public Class RibbonStatusBar
        Inherits StatusStrip
        Public Property Ribbon As RibbonControl
        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Sub New()
            ' Each link's views are appended at the end of the strip whatever its index, and
            ' removing a link leaves them shown, unlike DevExpress.
            ItemLinks = New BarItemLinkCollection(Sub(link) Items.AddRange(link.Item.CreateStatusItems(link)))
        End Sub
    End Class

End Namespace
