' Stand-in for the DevExpress WinForms navigation bar (DevExpress.XtraNavBar), written from the program's calls.
' NavBarControl is a TreeView: each group a top node, each of its item links a node under it.

Namespace DevExpress.XtraNavBar

    ''' <summary>
    ''' Groups and links here are nodes of a tree view, and each node's Tag points back to its group
    ''' or link so that clicks and hit tests can find them; the library's nav bar instead draws its
    ''' own group panels and link items.
    ''' </summary>
    Public Enum NavBarGroupStyle
        [Default]
        ''' <summary>
        ''' The library's enumeration has more styles than these two, and GroupStyle is only stored
        ''' here, never changing how a group looks.
        ''' </summary>
        SmallIconsList
    End Enum

    Public Class NavBarItem
        Inherits Component
        Private fCaption As String = "", fHint As String = ""
        Friend ReadOnly Links As New List(Of NavBarItemLink)
        ''' <summary>
        ''' These image indexes, like LargeImages and SmallImages on the control, are stored but no
        ''' icon is ever drawn, unlike the library.
        ''' </summary>
        Public Property LargeImageIndex As Integer = -1
        Public Property SmallImageIndex As Integer = -1
        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = value
                For Each l In Links : l.Node.Text = value : Next
            End Set
        End Property
        Public Property Hint As String
            Get
                Return fHint
            End Get
            Set(value As String)
                fHint = value
                For Each l In Links : l.Node.ToolTipText = value : Next
            End Set
        End Property
    End Class

    Public Class NavBarItemLink
        Public ReadOnly Property Item As NavBarItem
        Public ReadOnly Property Group As NavBarGroup
        Friend ReadOnly Node As TreeNode
        Friend Sub New(item As NavBarItem, group As NavBarGroup)
            Me.Item = item : Me.Group = group
            Node = New TreeNode(item.Caption) With {.Tag = Me, .ToolTipText = item.Hint}
        End Sub
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    Public Class NavBarItemLinkCollection
        Inherits ObjectModel.Collection(Of NavBarItemLink)
        Private ReadOnly fGroup As NavBarGroup
        Friend Sub New(group As NavBarGroup)
            fGroup = group
        End Sub
        Public Overloads Function Add(item As NavBarItem) As NavBarItemLink
            Dim link As New NavBarItemLink(item, fGroup)
            Add(link) : item.Links.Add(link) : fGroup.Node.Nodes.Add(link.Node)
            Return link
        End Function
    End Class

    Public Class NavBarGroup
        Inherits Component
        Friend ReadOnly Node As New TreeNode
        Friend NavBar As NavBarControl
        Public ReadOnly Property ItemLinks As NavBarItemLinkCollection
        Public Property Name As String = ""
        Public Property GroupStyle As NavBarGroupStyle
        Public Property LargeImageIndex As Integer = -1
        Public Property SmallImageIndex As Integer = -1

        Public Sub New()
            ItemLinks = New NavBarItemLinkCollection(Me)
            Node.Tag = Me
        End Sub
        Public Property Caption As String
            Get
                Return Node.Text
            End Get
            Set(value As String)
                Node.Text = value
            End Set
        End Property
        Public Property Hint As String
            Get
                Return Node.ToolTipText
            End Get
            Set(value As String)
                Node.ToolTipText = value
            End Set
        End Property
        Public Property Expanded As Boolean
            Get
                Return Node.IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Node.Expand() Else Node.Collapse()
            End Set
        End Property

        ' A disposed group leaves its nav bar.
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then NavBar?.Groups.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class NavBarGroupCollection
        Inherits ObjectModel.Collection(Of NavBarGroup)
        Private ReadOnly fNavBar As NavBarControl
        Friend Sub New(navBar As NavBarControl)
            fNavBar = navBar
        End Sub
        Public Overloads Function Add() As NavBarGroup
            Dim g As New NavBarGroup
            Add(g)
            Return g
        End Function
        ' The group of that name, or Nothing.
        Default Public Overloads ReadOnly Property Item(name As String) As NavBarGroup
            Get
                Return Items.FirstOrDefault(Function(g) g.Name = name)
            End Get
        End Property
        Protected Overrides Sub InsertItem(index As Integer, item As NavBarGroup)
            MyBase.InsertItem(index, item)
            item.NavBar = fNavBar : fNavBar.Nodes.Insert(index, item.Node)
            fNavBar.GroupsChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim g = Me(index)
            MyBase.RemoveItem(index)
            g.NavBar = Nothing : g.Node.Remove()
            fNavBar.GroupsChanged()
        End Sub
    End Class

    Public Class NavBarItemCollection
        Inherits ObjectModel.Collection(Of NavBarItem)
        Public Overloads Function Add() As NavBarItem
            Dim i As New NavBarItem
            Add(i)
            Return i
        End Function
    End Class

    Public Class NavBarGroupEventArgs
        Inherits EventArgs
        Public ReadOnly Property Group As NavBarGroup
        Public Sub New(group As NavBarGroup)
            Me.Group = group
        End Sub
    End Class

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public ReadOnly Property Link As NavBarItemLink
        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
    End Class

    Public Delegate Sub NavBarGroupEventHandler(sender As Object, e As NavBarGroupEventArgs)
    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)

    ' What lies at a point of the nav bar: a group (its caption or one of its links) and the link.
    Public Class NavBarHitInfo
        Private ReadOnly fNavBar As NavBarControl
        Public Property Group As NavBarGroup
        Public Property Link As NavBarItemLink
        Public Sub New(navBar As NavBarControl)
            fNavBar = navBar
        End Sub
        Friend Sub CalcHitInfo(pt As Point)
            Dim tag = fNavBar.GetNodeAt(pt)?.Tag
            Link = TryCast(tag, NavBarItemLink)
            Group = If(Link IsNot Nothing, Link.Group, TryCast(tag, NavBarGroup))
        End Sub
    End Class

    Public Class NavBarControl
        Inherits TreeView
        Private fActiveGroup As NavBarGroup
        Public ReadOnly Property Groups As NavBarGroupCollection
        Public ReadOnly Property Items As New NavBarItemCollection
        Public Property LargeImages As Object
        Public Property SmallImages As Object
        Public Event ActiveGroupChanged As NavBarGroupEventHandler
        Public Event LinkClicked As NavBarLinkEventHandler

        Public Sub New()
            Groups = New NavBarGroupCollection(Me)
            ShowNodeToolTips = True : HideSelection = False : FullRowSelect = True
        End Sub

        ' Choosing another group raises ActiveGroupChanged.
        Public Property ActiveGroup As NavBarGroup
            Get
                Return fActiveGroup
            End Get
            Set(value As NavBarGroup)
                If value Is fActiveGroup Then Return
                fActiveGroup = value
                RaiseEvent ActiveGroupChanged(Me, New NavBarGroupEventArgs(value))
            End Set
        End Property

        ' The first group added becomes the active one; when the active group leaves, the first left does.
        Friend Sub GroupsChanged()
            If fActiveGroup Is Nothing OrElse Not Groups.Contains(fActiveGroup) Then fActiveGroup = Groups.FirstOrDefault()
        End Sub

        Public Function CalcHitInfo(pt As Point) As NavBarHitInfo
            Dim info As New NavBarHitInfo(Me)
            info.CalcHitInfo(pt)
            Return info
        End Function

        ' The click's MouseClick handlers run first; then a click on a link raises LinkClicked (its group becomes the
        ' active one), a click on a group's caption makes it the active group.
        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim hit = CalcHitInfo(e.Location)
            If hit.Link IsNot Nothing Then
                fActiveGroup = hit.Group
                RaiseEvent LinkClicked(Me, New NavBarLinkEventArgs(hit.Link))
            ElseIf hit.Group IsNot Nothing Then
                ActiveGroup = hit.Group
            End If
        End Sub
    End Class

End Namespace
