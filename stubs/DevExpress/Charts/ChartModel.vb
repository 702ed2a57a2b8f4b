' Stand-in for DevExpress.XtraCharts (DevExpress WinForms charts): series, points, views, diagrams, axes and options the program sets.
Namespace DevExpress.XtraCharts

    Public Enum ViewType
        Bar = 0
        FullStackedBar = 2
        Pie = 5
        Line = 6
        StackedArea = 10
        Bar3D = 23
        FullStackedBar3D = 25
        Pie3D = 28
        Line3D = 33
    End Enum

    Public Enum ScaleType
        Auto
        Numerical
        DateTime
    End Enum

    Public Enum PointView
        Values
    End Enum

    Public Enum NumericFormat
        General
        Number
        FixedPoint
    End Enum

    Public Enum DateTimeFormat
        General
        LongTime
    End Enum

    Public Enum DateTimeMeasurementUnit
        Second = 1
        Minute = 2
        Hour = 3
        Day = 4
        Week = 5
        Month = 6
        Year = 8
    End Enum

    Public Class HotTrackEventArgs
        Inherits EventArgs
    End Class

    Public Class Shadow
        Public Property Visible As Boolean
    End Class

    Public Class BorderOptions
        Public Property Visible As Boolean = True
        Public Property Thickness As Integer = 1
    End Class

    Public Class Legend
        Public Property Visible As Boolean = True
        Public ReadOnly Property Shadow As New Shadow
    End Class

    Public Class SeriesLabel
        Public Property Visible As Boolean = True
        Public Property Antialiasing As Boolean
        Public ReadOnly Property Shadow As New Shadow
    End Class

    Public Class NumericOptions
        Public Property Format As NumericFormat = NumericFormat.General
        Public Property Precision As Integer = 2

        Friend Function Text(ByVal Value As Double) As String
            Select Case Format
                Case NumericFormat.Number : Return Value.ToString("N" & Math.Max(0, Precision))
                Case NumericFormat.FixedPoint : Return Value.ToString("F" & Math.Max(0, Precision))
                Case Else : Return Math.Round(Value, Math.Max(0, Math.Min(15, Precision))).ToString("G")
            End Select
        End Function
    End Class

    Public Class DateTimeOptions
        Public Property Format As DateTimeFormat = DateTimeFormat.General

        Friend Function Text(ByVal Value As Date) As String
            Return If(Format = DateTimeFormat.LongTime, Value.ToLongTimeString, Value.ToString("G"))
        End Function
    End Class

    Public Class PointOptions
        Public Property PointView As PointView = PointView.Values
        Public ReadOnly Property ValueNumericOptions As New NumericOptions
    End Class

    Public Class AxisLabel
        Public Property EndText As String = ""
        Public Property Angle As Integer
    End Class

    Public Class AxisBase
        Public ReadOnly Property Label As New AxisLabel
        Public ReadOnly Property NumericOptions As New NumericOptions
        Public ReadOnly Property DateTimeOptions As New DateTimeOptions
        Public Property DateTimeMeasureUnit As DateTimeMeasurementUnit = DateTimeMeasurementUnit.Day
        Public Property GridSpacing As Double = 1
        Public Property GridSpacingAuto As Boolean = True

        Friend Sub New()
        End Sub

        ' Start of the unit that holds Value, and Value moved on by Count units.
        Friend Function Floor(ByVal Value As Date) As Date
            Select Case DateTimeMeasureUnit
                Case DateTimeMeasurementUnit.Second : Return New Date(Value.Year, Value.Month, Value.Day, Value.Hour, Value.Minute, Value.Second)
                Case DateTimeMeasurementUnit.Minute : Return New Date(Value.Year, Value.Month, Value.Day, Value.Hour, Value.Minute, 0)
                Case DateTimeMeasurementUnit.Hour : Return New Date(Value.Year, Value.Month, Value.Day, Value.Hour, 0, 0)
                Case DateTimeMeasurementUnit.Month : Return New Date(Value.Year, Value.Month, 1)
                Case DateTimeMeasurementUnit.Year : Return New Date(Value.Year, 1, 1)
                Case Else : Return Value.Date
            End Select
        End Function

        Friend Function Advance(ByVal Value As Date, ByVal Count As Double) As Date
            Select Case DateTimeMeasureUnit
                Case DateTimeMeasurementUnit.Second : Return Value.AddSeconds(Count)
                Case DateTimeMeasurementUnit.Minute : Return Value.AddMinutes(Count)
                Case DateTimeMeasurementUnit.Hour : Return Value.AddHours(Count)
                Case DateTimeMeasurementUnit.Week : Return Value.AddDays(7 * Count)
                Case DateTimeMeasurementUnit.Month : Return Value.AddMonths(CInt(Math.Max(1, Count)))
                Case DateTimeMeasurementUnit.Year : Return Value.AddYears(CInt(Math.Max(1, Count)))
                Case Else : Return Value.AddDays(Count)
            End Select
        End Function
    End Class

    Public Class Axis
        Inherits AxisBase
    End Class

    Public Class Axis3D
        Inherits AxisBase
    End Class

    ' The diagram the first series' view asks for; a pie gets this plain kind, which has no axes.
    Public Class Diagram
        Friend XAxis, YAxis As AxisBase

        Friend Sub New()
        End Sub
    End Class

    Public Class XYDiagram
        Inherits Diagram

        Friend Sub New()
            XAxis = New Axis : YAxis = New Axis
        End Sub

        Public ReadOnly Property AxisX As Axis
            Get
                Return CType(XAxis, Axis)
            End Get
        End Property

        Public ReadOnly Property AxisY As Axis
            Get
                Return CType(YAxis, Axis)
            End Get
        End Property
    End Class

    ' 3D settings are kept; the control draws the 3D views flat.
    Public Class XYDiagram3D
        Inherits Diagram
        Public Property RotationAngleX As Integer
        Public Property RotationAngleY As Integer
        Public Property RotationAngleZ As Integer
        Public Property ZoomPercent As Integer = 100
        Public Property RuntimeRotation As Boolean
        Public Property RuntimeScrolling As Boolean
        Public Property RuntimeZooming As Boolean

        Friend Sub New()
            XAxis = New Axis3D : YAxis = New Axis3D
        End Sub

        Public ReadOnly Property AxisX As Axis3D
            Get
                Return CType(XAxis, Axis3D)
            End Get
        End Property

        Public ReadOnly Property AxisY As Axis3D
            Get
                Return CType(YAxis, Axis3D)
            End Get
        End Property
    End Class

    Public Class Marker
        Public Property Visible As Boolean = True
    End Class

    Public Class SeriesViewBase
        Friend ReadOnly Kind As ViewType

        Friend Sub New(ByVal Kind As ViewType)
            Me.Kind = Kind
        End Sub

        Friend ReadOnly Property Is3D As Boolean
            Get
                Return Kind = ViewType.Bar3D OrElse Kind = ViewType.FullStackedBar3D OrElse Kind = ViewType.Pie3D OrElse Kind = ViewType.Line3D
            End Get
        End Property

        ' The same view drawn flat: 3D kinds map to their 2D forms.
        Friend ReadOnly Property Flat As ViewType
            Get
                Select Case Kind
                    Case ViewType.Bar3D : Return ViewType.Bar
                    Case ViewType.FullStackedBar3D : Return ViewType.FullStackedBar
                    Case ViewType.Pie3D : Return ViewType.Pie
                    Case ViewType.Line3D : Return ViewType.Line
                    Case Else : Return Kind
                End Select
            End Get
        End Property
    End Class

    Public Class LineSeriesView
        Inherits SeriesViewBase
        Public ReadOnly Property LineMarkerOptions As New Marker

        Friend Sub New()
            MyBase.New(ViewType.Line)
        End Sub
    End Class

    Public Class SeriesPoint
        Friend ReadOnly Argument As String
        Friend ReadOnly Values As Double()

        Public Sub New(ByVal Argument As String, ByVal ParamArray Values As Double())
            Me.Argument = Argument
            Me.Values = Values
        End Sub

        Friend ReadOnly Property Value As Double
            Get
                Return If(Values Is Nothing OrElse Values.Length = 0, 0, Values(0))
            End Get
        End Property
    End Class

    Public Class SeriesPointCollection
        Friend ReadOnly Items As New List(Of SeriesPoint)

        Friend Sub New()
        End Sub

        Public Sub Add(ByVal Point As SeriesPoint)
            Items.Add(Point)
        End Sub
    End Class

    Public Class Series
        Friend ReadOnly Name As String
        Public ReadOnly Property View As SeriesViewBase
        Public ReadOnly Property Points As New SeriesPointCollection
        Public ReadOnly Property Label As New SeriesLabel
        Public ReadOnly Property PointOptions As New PointOptions
        Public Property ValueScaleType As ScaleType = ScaleType.Numerical
        Public Property ArgumentScaleType As ScaleType = ScaleType.Auto

        Public Sub New(ByVal Name As String, ByVal Kind As ViewType)
            Me.Name = Name
            ' Every kind except Line gets a plain SeriesViewBase here. DevExpress instead builds
            ' the view class that matches the kind, such as a bar view for Bar or a pie view for
            ' Pie, so casting View to one of those classes cannot work with this stub.
            View = If(Kind = ViewType.Line, New LineSeriesView, New SeriesViewBase(Kind))
        End Sub
    End Class

    Public Class SeriesCollection
        Friend ReadOnly Items As New List(Of Series)
        Private ReadOnly Owner As ChartControl

        Friend Sub New(ByVal Owner As ChartControl)
            Me.Owner = Owner
        End Sub

        Public Sub Add(ByVal Series As Series)
            Items.Add(Series)
            Owner.SeriesChanged()
        End Sub

        Public Sub Clear()
            Items.Clear()
            Owner.SeriesChanged()
        End Sub
    End Class

End Namespace
