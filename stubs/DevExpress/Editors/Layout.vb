' Stand-in for DevExpress WinForms (DevExpress.XtraLayout), written from the program's calls.
' A LayoutControl places each item's control in the rectangle the designer gave the item (scaled to the
' control's present size) and shows the item's caption to the left of it.

Namespace DevExpress.XtraLayout

    Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize
        Private fText As String = ""
        Friend Group As LayoutControlGroup
        Public Property Name As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property Location As Point
        Public Property Size As Size
        Public Property TextSize As Size
        Public Property TextVisible As Boolean = True
        Public Property TextLocation As Locations = Locations.Left
        Public Property TextToControlDistance As Integer = 5
        Public Property Text As String
            Get
                Return fText
            End Get
            Set(value As String)
                fText = value
                Group?.Owner?.PerformLayout()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class LayoutControlItem
        Inherits BaseLayoutItem
        Friend Caption As Label
        Public Property Control As Control
        Public Property ControlAlignment As ContentAlignment = ContentAlignment.TopLeft
    End Class

    Public Class EmptySpaceItem
        Inherits BaseLayoutItem
    End Class

    Public Class LayoutGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseLayoutItem)
        Private ReadOnly fGroup As LayoutControlGroup
        Friend Sub New(group As LayoutControlGroup)
            fGroup = group
        End Sub
        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items : Add(i) : Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As BaseLayoutItem)
            MyBase.InsertItem(index, item)
            item.Group = fGroup : fGroup.Owner?.PerformLayout()
        End Sub
    End Class

    Public Class LayoutControlGroup
        Inherits BaseLayoutItem
        Friend Owner As LayoutControl
        Public Property Spacing As Utils.Padding
        Public ReadOnly Property Items As LayoutGroupItemCollection
        Public Sub New()
            Items = New LayoutGroupItemCollection(Me)
        End Sub
    End Class

    Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize
        Private fRoot As LayoutControlGroup, fArranging As Boolean
        ' The designer's offset from an item's corner to its control, and the item's padding in all.
        Private Const ItemInset As Integer = 7, ItemPadding As Integer = 11
        Public Property Root As LayoutControlGroup
            Get
                Return fRoot
            End Get
            Set(value As LayoutControlGroup)
                fRoot = value
                If value IsNot Nothing Then value.Owner = Me
                PerformLayout()
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            PerformLayout()
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If fArranging OrElse fRoot Is Nothing OrElse fRoot.Size.Width <= 0 OrElse fRoot.Size.Height <= 0 Then Return
            fArranging = True
            Try
                Arrange()
            Finally
                fArranging = False
            End Try
        End Sub
        Private Sub Arrange()
            ' Each designer rectangle is stretched by client size over Root.Size, unlike
            ' DevExpress, which rebuilds the layout and keeps item size constraints. For example,
            ' with Root 400 wide in an 800-wide control, sx = 2, so an item at X 100, width 200
            ' gets left (100+7)*2 = 214 and width (200-11)*2 = 378.
            Dim sx = Math.Max(ClientSize.Width, 1) / fRoot.Size.Width, sy = Math.Max(ClientSize.Height, 1) / fRoot.Size.Height
            ' Only LayoutControlItems placed directly in Root are arranged, so items inside nested
            ' groups get no bounds here, while DevExpress lays out nested groups too.
            Dim shown = fRoot.Items.OfType(Of LayoutControlItem)().Where(Function(i) i.Control IsNot Nothing).ToList()
            ' Captions of items that start at the same x share one width, so their controls line up.
            Dim textWidths As New Dictionary(Of Integer, Integer)
            For Each item In shown.Where(Function(i) i.TextVisible AndAlso i.Text <> "")
                Dim w = Math.Max(CInt(item.TextSize.Width * sx), TextRenderer.MeasureText(item.Text, Font).Width + 2)
                textWidths(item.Location.X) = Math.Max(w, If(textWidths.ContainsKey(item.Location.X), textWidths(item.Location.X), 0))
            Next
            For Each item In shown
                Dim left = CInt((item.Location.X + ItemInset) * sx), top = CInt((item.Location.Y + ItemInset) * sy)
                Dim width = CInt((item.Size.Width - ItemPadding) * sx), height = CInt((item.Size.Height - ItemPadding) * sy)
                ' Captions always go to the left here and TextLocation is kept but ignored, unlike
                ' DevExpress, which can also put them above, right of or below the control.
                If item.TextVisible AndAlso item.Text <> "" Then
                    If item.Caption Is Nothing Then
                        item.Caption = New Label With {.AutoSize = False, .TextAlign = ContentAlignment.MiddleLeft}
                        Controls.Add(item.Caption)
                    End If
                    Dim textWidth = textWidths(item.Location.X)
                    item.Caption.Text = item.Text
                    item.Caption.Bounds = New Rectangle(left, top, textWidth, Math.Min(height, 20))
                    item.Caption.Visible = True
                    left += textWidth + item.TextToControlDistance : width -= textWidth + item.TextToControlDistance
                ElseIf item.Caption IsNot Nothing Then
                    item.Caption.Visible = False
                End If
                Place(item.Control, New Rectangle(left, top, Math.Max(width, 1), Math.Max(height, 1)), item.ControlAlignment)
            Next
        End Sub
        ' Sets the control's bounds; one held smaller by its MaximumSize is aligned within the room.
        Private Shared Sub Place(control As Control, room As Rectangle, alignment As ContentAlignment)
            control.Bounds = room
            Dim a = CInt(alignment), x = room.X, y = room.Y
            If (a And &H222) <> 0 Then x += (room.Width - control.Width) \ 2
            If (a And &H444) <> 0 Then x += room.Width - control.Width
            If (a And &H70) <> 0 Then y += (room.Height - control.Height) \ 2
            If (a And &H700) <> 0 Then y += room.Height - control.Height
            control.Location = New Point(Math.Max(x, room.X), Math.Max(y, room.Y))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraLayout.Utils

    Public Structure Padding
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
            Me.Left = left : Me.Right = right : Me.Top = top : Me.Bottom = bottom
        End Sub
    End Structure

End Namespace
