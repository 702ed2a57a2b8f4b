' Stand-in for DevExpress WinForms (DevExpress.XtraEditors: check box, radio group, labels, track bar,
' picture, list boxes, split container), written from the program's calls.

Namespace DevExpress.XtraEditors

    Public Class CheckEdit
        Inherits CheckBox
        Private fSuperTip As SuperToolTip
        Public ReadOnly Property Properties As New RepositoryItemCheckEdit
        Public Property StyleController As Object
        Public Sub New()
            AddHandler Properties.Changed, Sub() Text = Properties.Caption
        End Sub
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    ' Radio buttons made from Properties.Items, laid out in Properties.Columns columns (0: as many rows
    ' as the height holds).
    Public Class RadioGroup
        Inherits Panel
        Private fSuperTip As SuperToolTip, fIndex As Integer = -1
        Private ReadOnly fButtons As New List(Of RadioButton)
        Public ReadOnly Property Properties As New RepositoryItemRadioGroup
        Public Property StyleController As Object
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            AddHandler Properties.Changed, Sub() BuildButtons()
        End Sub
        Private Sub BuildButtons()
            For Each b In fButtons : Controls.Remove(b) : b.Dispose() : Next
            fButtons.Clear()
            For i = 0 To Properties.Items.Count - 1
                Dim index = i
                Dim b As New RadioButton With {.Text = Properties.Items(i).Description, .Checked = (i = fIndex)}
                AddHandler b.CheckedChanged, Sub() If b.Checked Then SelectedIndex = index
                fButtons.Add(b) : Controls.Add(b)
            Next
            PerformLayout()
        End Sub
        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If fButtons.Count = 0 Then Return
            Dim columns = Properties.Columns
            If columns <= 0 Then columns = CInt(Math.Ceiling(fButtons.Count / Math.Max(1, ClientSize.Height \ 20)))
            Dim rows = CInt(Math.Ceiling(fButtons.Count / columns))
            Dim w = ClientSize.Width \ columns, h = Math.Max(ClientSize.Height \ rows, 18)
            For i = 0 To fButtons.Count - 1
                fButtons(i).Bounds = New Rectangle((i Mod columns) * w + 4, (i \ columns) * h, w - 4, Math.Min(h, 24))
            Next
        End Sub
        Public Property SelectedIndex As Integer
            Get
                Return fIndex
            End Get
            Set(value As Integer)
                If value = fIndex Then Return
                fIndex = value
                For i = 0 To fButtons.Count - 1 : fButtons(i).Checked = (i = value) : Next
                If Not Properties.IsLoading Then RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object
        Public Sub New()
            AddHandler Appearance.Changed, Sub() If Appearance.Font IsNot Nothing Then Font = Appearance.Font
        End Sub
        ''' <summary>
        ''' The alignment from Appearance.TextOptions is read only when the window handle is
        ''' created. A later alignment change is not applied here, because Appearance.Changed only
        ''' copies the font. DevExpress's LabelControl applies appearance changes whenever they
        ''' happen.
        ''' </summary>
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            Dim h = Appearance.TextOptions.HAlignment, v = Appearance.TextOptions.VAlignment
            TextAlign = CType(If(h = HorzAlignment.Center, 2, If(h = HorzAlignment.Far, 4, 1)) * If(v = VertAlignment.Center, &H10, If(v = VertAlignment.Bottom, &H100, 1)), ContentAlignment)
            MyBase.OnHandleCreated(e)
        End Sub
    End Class

    ' Slider: Value (and EditValue) within Properties.Minimum..Maximum; EditValueChanged when it moves.
    Public Class TrackBarControl
        Inherits TrackBar
        Private fSuperTip As SuperToolTip, fWanted As Integer
        Public ReadOnly Property Properties As New RepositoryItemTrackBar
        Public Property StyleController As Object
        Public Event EditValueChanged As EventHandler
        Public Sub New()
            AddHandler Properties.Changed, Sub() ApplyProperties()
            ApplyProperties()
        End Sub
        Private Sub ApplyProperties()
            SetRange(Properties.Minimum, Properties.Maximum)
            SmallChange = Properties.SmallChange : LargeChange = Properties.LargeChange
            TickFrequency = Properties.TickFrequency
            Value = fWanted
        End Sub
        Public Shadows Property Value As Integer
            Get
                Return MyBase.Value
            End Get
            Set(value As Integer)
                fWanted = value
                MyBase.Value = Math.Min(Math.Max(value, Minimum), Maximum)
            End Set
        End Property
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = If(value Is Nothing OrElse Convert.IsDBNull(value), 0, CInt(value))
            End Set
        End Property
        Private Sub TrackBarControl_ValueChanged(sender As Object, e As EventArgs) Handles MyBase.ValueChanged
            fWanted = MyBase.Value
            If Not Properties.IsLoading Then RaiseEvent EditValueChanged(Me, EventArgs.Empty)
        End Sub
        Public Property SuperTip As SuperToolTip
            Get
                Return fSuperTip
            End Get
            Set(value As SuperToolTip)
                fSuperTip = value : SuperToolTip.Attach(Me, value)
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Public ReadOnly Property Properties As New RepositoryItemPictureEdit
        Public Property StyleController As Object
        Public Sub New()
            ' Images are zoomed to fit from the start here. DevExpress's PictureEdit clips by
            ' default and follows Properties.SizeMode.
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub
        ''' <summary>
        ''' A byte array given as EditValue is read back as the Image built from it, not as the
        ''' bytes, and any other non-image value reads back as null. DevExpress keeps the value that
        ''' was assigned.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(value As Object)
                If TypeOf value Is Byte() Then
                    Image = System.Drawing.Image.FromStream(New IO.MemoryStream(DirectCast(value, Byte())))
                Else
                    Image = TryCast(value, Image)
                End If
            End Set
        End Property
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Property StyleController As Object
        Public Property SortOrder As SortOrder
            Get
                Return If(Sorted, SortOrder.Ascending, SortOrder.None)
            End Get
            Set(value As SortOrder)
                Sorted = (value <> SortOrder.None)
            End Set
        End Property
        ''' <summary>
        ''' BeginInit and EndInit do nothing here. In DevExpress they hold back updates until
        ''' initialization ends.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ImageListBoxItem
        Public Property Value As Object
        Public Property ImageIndex As Integer
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class ImageListBoxItemCollection
        Private ReadOnly fList As ListBox
        Friend Sub New(list As ListBox)
            fList = list
        End Sub
        Public Function Add(value As Object, imageIndex As Integer) As Integer
            Return fList.Items.Add(New ImageListBoxItem With {.Value = value, .ImageIndex = imageIndex})
        End Function
        Public Sub Clear()
            fList.Items.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return fList.Items.Count
            End Get
        End Property
    End Class

    ' List whose lines carry an image from ImageList (an ImageCollection), drawn at GlyphAlignment.
    Public Class ImageListBoxControl
        Inherits ListBox
        Implements ISupportInitialize
        Public Shadows ReadOnly Property Items As ImageListBoxItemCollection
        Public Property StyleController As Object
        Public Property ImageList As Object
        Public Property GlyphAlignment As HorzAlignment
        Public Sub New()
            Items = New ImageListBoxItemCollection(Me)
            DrawMode = DrawMode.OwnerDrawFixed : ItemHeight = 18 : HorizontalScrollbar = True : BackColor = SystemColors.Window
        End Sub
        Public ReadOnly Property ItemCount As Integer
            Get
                Return MyBase.Items.Count
            End Get
        End Property
        Public Sub MakeItemVisible(index As Integer)
            If index >= 0 AndAlso index < ItemCount Then TopIndex = Math.Max(0, index - ClientSize.Height \ ItemHeight + 1)
        End Sub
        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            Using back As New SolidBrush(If((e.State And DrawItemState.Selected) <> 0, SystemColors.Highlight, BackColor))
                e.Graphics.FillRectangle(back, e.Bounds)
            End Using
            If e.Index < 0 Then Return
            Dim item = TryCast(MyBase.Items(e.Index), ImageListBoxItem)
            Dim images = TryCast(ImageList, ImageCollection)
            Dim textBounds = e.Bounds
            If item IsNot Nothing AndAlso images IsNot Nothing AndAlso item.ImageIndex >= 0 AndAlso item.ImageIndex < images.Images.Count Then
                Dim x = If(GlyphAlignment = HorzAlignment.Far, e.Bounds.Right - 17, e.Bounds.X + 1)
                e.Graphics.DrawImage(images.Images(item.ImageIndex), x, e.Bounds.Y + 1, 16, 16)
                If GlyphAlignment <> HorzAlignment.Far Then textBounds.X += 18
            End If
            TextRenderer.DrawText(e.Graphics, MyBase.Items(e.Index).ToString().Replace(vbTab, "    "), e.Font, textBounds, ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' An item of a CheckedListBoxControl whose CheckState the code reads and sets.
    Public Class CheckedListBoxItem
        Private ReadOnly fList As CheckedListBox, fIndex As Integer
        Friend Sub New(list As CheckedListBox, index As Integer)
            fList = list : fIndex = index
        End Sub
        Public ReadOnly Property Value As Object
            Get
                Return fList.Items(fIndex)
            End Get
        End Property
        Public Property CheckState As CheckState
            Get
                Return fList.GetItemCheckState(fIndex)
            End Get
            Set(value As CheckState)
                fList.SetItemCheckState(fIndex, value)
            End Set
        End Property
        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    Public Class CheckedListBoxItemCollection
        Private ReadOnly fList As CheckedListBox
        Friend Sub New(list As CheckedListBox)
            fList = list
        End Sub
        ''' <summary>
        ''' Each read makes a new item object tied only to the index. Two reads are therefore never
        ''' the same object, and an item follows whatever entry later sits at that index. DevExpress
        ''' stores one CheckedListBoxItem per entry, and Add wraps the value in one.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As CheckedListBoxItem
            Get
                Return New CheckedListBoxItem(fList, index)
            End Get
        End Property
        Public Function Add(value As Object) As Integer
            Return fList.Items.Add(value)
        End Function
        Public Sub Clear()
            fList.Items.Clear()
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return fList.Items.Count
            End Get
        End Property
    End Class

    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
        Public Property StyleController As Object
        Public Sub New()
            Items = New CheckedListBoxItemCollection(Me) : CheckOnClick = True
        End Sub
    End Class

    ' Two panels side by side, split at SplitterPosition.
    Public Class SplitContainerControl
        Inherits SplitContainer
        Public Property SplitterPosition As Integer
            Get
                Return SplitterDistance
            End Get
            Set(value As Integer)
                SplitterDistance = value
            End Set
        End Property
    End Class

End Namespace
