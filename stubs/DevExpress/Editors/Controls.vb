' Stand-in for DevExpress WinForms (DevExpress.XtraEditors.Controls), written from the program's calls.
Namespace DevExpress.XtraEditors.Controls

    ''' <summary>
    ''' Imitates the editor enums, buttons and item lists the program uses, and its item collections
    ''' raise a Changed event with Add for an appended item and Refresh for any other change.
    ''' ButtonPredefines holds only four of the library's many button kinds.
    ''' </summary>
    Public Enum ButtonPredefines
        Glyph
        Combo
        DropDown
        Ellipsis
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class EditorButton
        Public Property Kind As ButtonPredefines = ButtonPredefines.Ellipsis
        Public Sub New()
        End Sub
        Public Sub New(kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)
        Public Sub AddRange(buttons As EditorButton())
            For Each b In buttons : Add(b) : Next
        End Sub
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String
        Public Sub New()
        End Sub
        Public Sub New(value As Object, description As String)
            Me.Value = value : Me.Description = description
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class

    ' A list that tells its editor when its items change: Add for an item put at the end, Refresh otherwise.
    Public Class NotifyingCollection(Of T)
        Inherits System.Collections.ObjectModel.Collection(Of T)
        Friend Event Changed As System.ComponentModel.CollectionChangeEventHandler
        Public Sub AddRange(items As IEnumerable(Of T))
            For Each i In items : Add(i) : Next
        End Sub
        Private Sub Notify(action As System.ComponentModel.CollectionChangeAction, element As Object)
            RaiseEvent Changed(Me, New System.ComponentModel.CollectionChangeEventArgs(action, element))
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Notify(If(index = Count - 1, System.ComponentModel.CollectionChangeAction.Add, System.ComponentModel.CollectionChangeAction.Refresh), item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index) : Notify(System.ComponentModel.CollectionChangeAction.Refresh, Nothing)
        End Sub
        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item) : Notify(System.ComponentModel.CollectionChangeAction.Refresh, Nothing)
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : Notify(System.ComponentModel.CollectionChangeAction.Refresh, Nothing)
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits NotifyingCollection(Of RadioGroupItem)
    End Class

    Public Class ComboBoxItemCollection
        Inherits NotifyingCollection(Of Object)
    End Class

End Namespace
