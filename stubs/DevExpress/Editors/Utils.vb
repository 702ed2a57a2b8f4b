' Stand-in for DevExpress WinForms (DevExpress.Utils, .LookAndFeel, .Skins), written from the program's calls.

Namespace DevExpress.Utils

    Public Enum Locations
        [Default]
        Left
        Top
        Right
        Bottom
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum

    Public Enum VertAlignment
        [Default]
        Top
        Center
        Bottom
    End Enum

    Public Class AppearanceOptions
        Public Property UseImage As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
        Public Property VAlignment As VertAlignment
    End Class

    ' Looks the designer sets; the stand-in keeps them, and LabelControl reads Font and TextOptions.
    Public Class AppearanceObject
        Public Event Changed As EventHandler
        Private fFont As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
        Public Property Image As Image
        Public Property Font As Font
            Get
                Return fFont
            End Get
            Set(value As Font)
                fFont = value : RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property
    End Class

    Public Class BaseToolTipItem
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property LeftIndent As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public Class ToolTipItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipTitleItem
        Inherits BaseToolTipItem
    End Class

    Public Class ToolTipSeparatorItem
        Inherits BaseToolTipItem
    End Class

    ' A rich tooltip: its items' texts are shown, one a line, by a plain WinForms ToolTip.
    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of BaseToolTipItem)
        Public Overrides Function ToString() As String
            ' Items are flattened to plain lines, a separator giving an empty line. Titles are not
            ' bold, and Image, LeftIndent and Appearance are not drawn as a DevExpress
            ' SuperToolTip would draw them.
            Return String.Join(vbCrLf, Items.Select(Function(i) If(TypeOf i Is ToolTipSeparatorItem, "", i.Text)))
        End Function
        Private Shared fShared As ToolTip
        ' Shows tip over control when the mouse rests on it.
        Friend Shared Sub Attach(control As Control, tip As SuperToolTip)
            If fShared Is Nothing Then fShared = New ToolTip With {.AutoPopDelay = 15000}
            fShared.SetToolTip(control, If(tip Is Nothing, Nothing, tip.ToString()))
        End Sub
    End Class

    Public Class ToolTipController
        Inherits Component
        ''' <summary>
        ''' No tooltips are shown through this controller here; Attach uses one shared ToolTip for
        ''' every control it is given.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

    Public Class DefaultToolTipController
        Inherits ToolTipController
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ' Images kept by a form (from its .resx), drawn by index.
    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property Images As New List(Of Image)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Private fStream As ImageCollectionStreamer
        Public Property ImageStream As ImageCollectionStreamer
            Get
                Return fStream
            End Get
            Set(value As ImageCollectionStreamer)
                fStream = value : Images.Clear()
                If value IsNot Nothing Then Images.AddRange(value.Images)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' The images of an ImageCollection as a .resx holds them. The program's .resx files hold blank
    ' placeholders (an empty value), which give an empty collection.
    <TypeConverter(GetType(ImageCollectionStreamerConverter)), Serializable>
    Public Class ImageCollectionStreamer
        Public ReadOnly Property Images As New List(Of Image)
    End Class

    Public Class ImageCollectionStreamerConverter
        Inherits TypeConverter
        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function
        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
            If TypeOf value Is String AndAlso String.IsNullOrWhiteSpace(CStr(value)) Then Return New ImageCollectionStreamer
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace

Namespace DevExpress.Utils.Frames
End Namespace

Namespace DevExpress.LookAndFeel

    ' Application-wide look of the original controls; the stand-in draws plain WinForms.
    Public Class DefaultLookAndFeel
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
    End Class

    Public Class LookAndFeelHelper
        ''' <summary>
        ''' Does nothing here, while DevExpress repaints open forms and controls in the current
        ''' default look.
        ''' </summary>
        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class

End Namespace

Namespace DevExpress.Skins

    Public Class SkinManager
        ''' <summary>
        ''' Does nothing here, so form title bars stay plain Windows ones rather than skinned as in
        ''' DevExpress.
        ''' </summary>
        Public Shared Sub EnableFormSkins()
        End Sub
    End Class

End Namespace
