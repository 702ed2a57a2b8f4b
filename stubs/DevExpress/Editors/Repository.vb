' Stand-in for DevExpress WinForms (DevExpress.XtraEditors.Repository), written from the program's calls.
' Repository items hold an editor's settings (its .Properties); the editor applies them when they change.

Namespace DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Private fInit As Integer
        Friend Event Changed As EventHandler
        Public Property Name As String = ""
        ' True between BeginInit and EndInit: the editor raises no events then.
        Friend ReadOnly Property IsLoading As Boolean
            Get
                Return fInit > 0
            End Get
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            fInit += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            fInit = Math.Max(0, fInit - 1) : OnChanged()
        End Sub
        ' Tells the owning editor to apply the settings again.
        Protected Friend Sub OnChanged()
            If fInit = 0 Then RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class RepositoryItemProgressBar
        Inherits RepositoryItem
        Private fMinimum As Integer, fMaximum As Integer = 100
        Public Property Minimum As Integer
            Get
                Return fMinimum
            End Get
            Set(value As Integer)
                fMinimum = value : OnChanged()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return fMaximum
            End Get
            Set(value As Integer)
                fMaximum = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private fPasswordChar As Char
        ''' <summary>
        ''' MaskProperties here holds only EditMask, as a format string, while DevExpress masks also
        ''' have a MaskType and restrict what the user can type.
        ''' </summary>
        Public ReadOnly Property Mask As New DevExpress.XtraEditors.Mask.MaskProperties
        Public Property PasswordChar As Char
            Get
                Return fPasswordChar
            End Get
            Set(value As Char)
                fPasswordChar = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemMemoEdit
        Inherits RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Private fStyle As TextEditStyles
        ''' <summary>
        ''' Changing Buttons raises no Changed here, while DevExpress refreshes the editor when its
        ''' button collection changes.
        ''' </summary>
        Public ReadOnly Property Buttons As New EditorButtonCollection
        Public Property TextEditStyle As TextEditStyles
            Get
                Return fStyle
            End Get
            Set(value As TextEditStyles)
                fStyle = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItemButtonEdit
        Private fSorted As Boolean
        Public ReadOnly Property Items As New ComboBoxItemCollection
        ''' <summary>
        ''' AutoComplete is a plain property here, so changing it raises no Changed and a shown
        ''' editor keeps its old setting, whereas DevExpress reports a properties change for it.
        ''' </summary>
        Public Property AutoComplete As Boolean = True
        Public Property Sorted As Boolean
            Get
                Return fSorted
            End Get
            Set(value As Boolean)
                fSorted = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        Private fMin As Decimal, fMax As Decimal, fIncrement As Decimal = 1D, fFloat As Boolean = True
        Public Property MinValue As Decimal
            Get
                Return fMin
            End Get
            Set(value As Decimal)
                fMin = value : OnChanged()
            End Set
        End Property
        Public Property MaxValue As Decimal
            Get
                Return fMax
            End Get
            Set(value As Decimal)
                fMax = value : OnChanged()
            End Set
        End Property
        Public Property Increment As Decimal
            Get
                Return fIncrement
            End Get
            Set(value As Decimal)
                fIncrement = value : OnChanged()
            End Set
        End Property
        Public Property IsFloatValue As Boolean
            Get
                Return fFloat
            End Get
            Set(value As Boolean)
                fFloat = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemButtonEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItemButtonEdit
        Public Property PopupControl As PopupContainerControl
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private fCaption As String = ""
        Public Property Caption As String
            Get
                Return fCaption
            End Get
            Set(value As String)
                fCaption = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem
        Private fColumns As Integer
        Public ReadOnly Property Items As New RadioGroupItemCollection
        Public Property Columns As Integer
            Get
                Return fColumns
            End Get
            Set(value As Integer)
                fColumns = value : OnChanged()
            End Set
        End Property
        Public Sub New()
            AddHandler Items.Changed, Sub() OnChanged()
        End Sub
    End Class

    Public Class RepositoryItemTrackBar
        Inherits RepositoryItem
        Private fMin As Integer, fMax As Integer = 10, fSmall As Integer = 1, fLarge As Integer = 5, fTick As Integer = 1
        Public Property Minimum As Integer
            Get
                Return fMin
            End Get
            Set(value As Integer)
                fMin = value : OnChanged()
            End Set
        End Property
        Public Property Maximum As Integer
            Get
                Return fMax
            End Get
            Set(value As Integer)
                fMax = value : OnChanged()
            End Set
        End Property
        Public Property SmallChange As Integer
            Get
                Return fSmall
            End Get
            Set(value As Integer)
                fSmall = value : OnChanged()
            End Set
        End Property
        Public Property LargeChange As Integer
            Get
                Return fLarge
            End Get
            Set(value As Integer)
                fLarge = value : OnChanged()
            End Set
        End Property
        Public Property TickFrequency As Integer
            Get
                Return fTick
            End Get
            Set(value As Integer)
                fTick = value : OnChanged()
            End Set
        End Property
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Mask

    Public Class MaskProperties
        ' Format string for the shown number, e.g. "N00".
        Public Property EditMask As String = ""
    End Class

End Namespace
