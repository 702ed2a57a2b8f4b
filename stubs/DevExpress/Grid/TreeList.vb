' Stand-in for DevExpress WinForms tree lists (DevExpress.XtraTreeList), written from the program's calls.
' TreeList is a TreeView whose nodes hold one value per column; a node shows its values side by side.

Namespace DevExpress.XtraTreeList.Columns

    Public Class TreeListColumn
        Public Property Name As String = ""
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
    End Class

    Public Class TreeListColumnCollection
        Inherits ObjectModel.Collection(Of TreeListColumn)
        Public Sub AddRange(columns As TreeListColumn())
            For Each c In columns : Add(c) : Next
        End Sub
        ' The column's place in the collection, which is its place in a node's values; -1 when not found.
        Friend Function IndexOfColumn(column As Object) As Integer
            If TypeOf column Is TreeListColumn Then Return IndexOf(DirectCast(column, TreeListColumn))
            If TypeOf column Is String Then Return Items.ToList().FindIndex(Function(c) String.Equals(c.FieldName, CStr(column), StringComparison.OrdinalIgnoreCase))
            Return If(IsNumeric(column), CInt(column), -1)
        End Function
        ' The visible columns in their visible order (all columns when none is made visible).
        Friend Function Shown() As TreeListColumn()
            Dim v = Items.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToArray()
            Return If(v.Length > 0, v, Items.ToArray())
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraTreeList.Nodes

    Public Class TreeListNode
        Inherits TreeNode
        Public ReadOnly Property Id As Integer
        Friend ReadOnly Values As Object()
        Friend ReadOnly Owner As TreeList

        Friend Sub New(owner As TreeList, id As Integer, values As Object())
            Me.Owner = owner : Me.Id = id : Me.Values = values
            Dim shown = If(owner.Columns.Count = 0, values, owner.Columns.Shown().Select(Function(c) GetValue(c)).ToArray())
            Text = String.Join(":  ", shown.Select(AddressOf ExportTable.CellText).Where(Function(t) t <> ""))
        End Sub

        ' The value for a column given as a TreeListColumn, its field name or its index.
        Public Function GetValue(column As Object) As Object
            Dim i = If(Owner.Columns.Count = 0 AndAlso IsNumeric(column), CInt(column), Owner.Columns.IndexOfColumn(column))
            Return If(i >= 0 AndAlso i < Values.Length, Values(i), Nothing)
        End Function

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then Expand() Else Collapse()
            End Set
        End Property
    End Class

    ' The tree's top-level nodes.
    Public Class TreeListNodes
        Private ReadOnly fTree As TreeList
        Friend Sub New(tree As TreeList)
            fTree = tree
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return fTree.RootNodes.Count
            End Get
        End Property
        Default Public ReadOnly Property Item(index As Integer) As TreeListNode
            Get
                Return DirectCast(fTree.RootNodes(index), TreeListNode)
            End Get
        End Property
        ' Removes every node; Ids are handed out from 0 again.
        Public Sub Clear()
            fTree.RootNodes.Clear() : fTree.ById.Clear()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraTreeList

    Public Class TreeListOptionsBehavior
        Public Property Editable As Boolean = True
    End Class

    Public Class TreeListOptionsPrint
        Public Property PrintAllNodes As Boolean
        Public Property PrintImages As Boolean = True
        Public Property PrintTree As Boolean = True
    End Class

    Public Class TreeList
        Inherits TreeView
        Friend ReadOnly ById As New Dictionary(Of Integer, TreeListNode)
        Private fSelectImageList As Object
        Public ReadOnly Property Columns As New TreeListColumnCollection
        Public Shadows ReadOnly Property Nodes As TreeListNodes
        Public ReadOnly Property OptionsBehavior As New TreeListOptionsBehavior
        Public ReadOnly Property OptionsPrint As New TreeListOptionsPrint

        Public Sub New()
            Nodes = New TreeListNodes(Me)
            HideSelection = False
        End Sub

        Friend ReadOnly Property RootNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        ' The images the nodes' image indexes pick (an ImageCollection).
        Public Property SelectImageList As Object
            Get
                Return fSelectImageList
            End Get
            Set(value As Object)
                fSelectImageList = value
                Dim images = TryCast(value, ImageCollection)
                If images IsNot Nothing AndAlso images.Images.Count > 0 Then
                    ImageList = New ImageList With {.ImageSize = images.Images(0).Size}
                    ImageList.Images.AddRange(images.Images.ToArray())
                End If
            End Set
        End Property

        ' Adds a node holding one value per column under the parent (a node or a node's Id; -1 or Nothing for the top);
        ' its Id is the number of nodes added before it since the tree was cleared.
        Public Function AppendNode(nodeData As Object, parentNode As Object, imageIndex As Integer, selectImageIndex As Integer, stateImageIndex As Integer) As TreeListNode
            Dim values = If(TryCast(nodeData, Object()), New Object() {nodeData})
            Dim node As New TreeListNode(Me, ById.Count, values) With {.ImageIndex = imageIndex, .SelectedImageIndex = selectImageIndex}
            Dim parent = TryCast(parentNode, TreeListNode)
            If parent Is Nothing AndAlso IsNumeric(parentNode) Then ById.TryGetValue(CInt(parentNode), parent)
            If parent Is Nothing Then MyBase.Nodes.Add(node) Else parent.Nodes.Add(node)
            ById(node.Id) = node
            Return node
        End Function

        Public Sub BeginUnboundLoad()
            BeginUpdate()
        End Sub
        Public Sub EndUnboundLoad()
            EndUpdate()
        End Sub

        Public Property FocusedNode As TreeListNode
            Get
                Return TryCast(SelectedNode, TreeListNode)
            End Get
            Set(value As TreeListNode)
                SelectedNode = value
            End Set
        End Property

        ' Every node, top to bottom, the first column indented by its depth.
        Private Function Table() As ExportTable
            Dim cols = Columns.Shown()
            Dim t As New ExportTable(cols.Select(Function(c) c.Caption))
            Dim walk As Action(Of TreeNodeCollection) = Nothing
            walk = Sub(nodes)
                       For Each n As TreeListNode In nodes
                           t.Rows.Add(cols.Select(Function(c, i) If(i = 0, New String(" "c, 2 * n.Level) & ExportTable.CellText(n.GetValue(c)), n.GetValue(c))).ToArray())
                           walk(n.Nodes)
                       Next
                   End Sub
            walk(MyBase.Nodes)
            Return t
        End Function

        Public Sub ExportToText(filePath As String)
            Table().WriteText(filePath)
        End Sub
        Public Sub ExportToHtml(filePath As String)
            Table().WriteHtml(filePath)
        End Sub
        Public Sub ExportToXls(filePath As String)
            Table().WriteXls(filePath)
        End Sub
        Public Sub ExportToPdf(filePath As String)
            Table().WritePdf(filePath)
        End Sub
        Public Sub Print()
            Table().Print(Name)
        End Sub
    End Class

End Namespace
