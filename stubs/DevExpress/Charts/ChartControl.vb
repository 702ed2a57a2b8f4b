' Stand-in for DevExpress.XtraCharts.ChartControl (DevExpress WinForms charts): draws its series with System.Drawing on screen, to image files and to the printer.

Namespace DevExpress.XtraCharts.Printing
    ''' <summary>
    ''' Only Stretch is defined in this stub, while the DevExpress PrintSizeMode enum also has None
    ''' and Zoom.
    ''' </summary>
    Public Enum PrintSizeMode
        Stretch
    End Enum
End Namespace

Namespace DevExpress.XtraCharts

    Public Class ChartOptionsPrint
        Public Property SizeMode As Printing.PrintSizeMode = Printing.PrintSizeMode.Stretch
    End Class

    ' Needs no handle, window or UI thread to build and export: every picture is drawn on a Bitmap or a given Graphics.
    Public Class ChartControl
        Inherits Control

        ''' <summary>
        ''' Series and pie slices take colours from this fixed cycle whatever the appearance,
        ''' whereas DevExpress takes series colours from the chart's selected palette.
        ''' </summary>
        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89), Color.FromArgb(128, 100, 162), Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70)}
        Private CurrentDiagram As Diagram
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property BorderOptions As New BorderOptions
        Public ReadOnly Property OptionsPrint As New ChartOptionsPrint
        ''' <summary>
        ''' In this stub the name "In A Fog" changes only the background colour, and any other name
        ''' draws on white; DevExpress applies a whole named appearance, including the colours of
        ''' the back, diagram, legend and series.
        ''' </summary>
        Public Property AppearanceName As String = "Default"
        ''' <summary>
        ''' This stub stores the value but never reads it, so drawing is the same either way; in
        ''' DevExpress it switches the chart to hardware-accelerated rendering.
        ''' </summary>
        Public Property HardwareAcceleration As Boolean

        Public Sub New()
            Series = New SeriesCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(300, 200)
            End Get
        End Property

        ' Made by the first series' view: a pie gets the plain diagram, a 3D view XYDiagram3D, any other XYDiagram; Nothing without series.
        Public ReadOnly Property Diagram As Diagram
            Get
                Return CurrentDiagram
            End Get
        End Property

        Friend Sub SeriesChanged()
            If Series.Items.Count = 0 Then
                CurrentDiagram = Nothing
            Else
                Dim View = Series.Items(0).View
                Dim Wanted = If(View.Flat = ViewType.Pie, GetType(XtraCharts.Diagram), If(View.Is3D, GetType(XYDiagram3D), GetType(XYDiagram)))
                If CurrentDiagram Is Nothing OrElse CurrentDiagram.GetType IsNot Wanted Then CurrentDiagram = CType(Activator.CreateInstance(Wanted, True), XtraCharts.Diagram)
            End If
            If IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf Invalidate))
        End Sub

        Public Sub ExportToImage(ByVal FilePath As String, ByVal Format As ImageFormat)
            ' Through a managed stream, which opens the path as the program's other files are (libgdiplus would take a
            ' Windows path's backslashes as part of the file name).
            Using Picture = Render(), Output As New IO.FileStream(FilePath, IO.FileMode.Create)
                Picture.Save(Output, Format)
            End Using
        End Sub

        ' The only size mode, Stretch, fills the page inside its margins with the picture.
        Public Sub Print()
            Using Document As New System.Drawing.Printing.PrintDocument, Picture = Render()
                AddHandler Document.PrintPage, Sub(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) e.Graphics.DrawImage(Picture, e.MarginBounds)
                Document.Print()
            End Using
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Draw(e.Graphics, ClientRectangle)
            MyBase.OnPaint(e)
        End Sub

        Private Function Render() As Bitmap
            Dim Picture As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g = Graphics.FromImage(Picture)
                Draw(g, New Rectangle(0, 0, Picture.Width, Picture.Height))
            End Using
            Return Picture
        End Function

        Private Sub Draw(ByVal g As Graphics, ByVal Bounds As Rectangle)
            g.Clear(If(AppearanceName = "In A Fog", Color.FromArgb(228, 232, 238), Color.White))
            Dim AllSeries = Series.Items.ToArray.Where(Function(S) S IsNot Nothing).ToArray
            Using TextFont As New Font(FontFamily.GenericSansSerif, 8.0F)
                Dim Area = Rectangle.Inflate(Bounds, -8, -8)
                If AllSeries.Length > 0 AndAlso CurrentDiagram IsNot Nothing Then
                    Dim IsPie = AllSeries(0).View.Flat = ViewType.Pie
                    If Legend.Visible Then Area.Width -= DrawLegend(g, Area, If(IsPie, AllSeries(0).Points.Items.Select(Function(P) P.Argument), AllSeries.Select(Function(S) S.Name)).ToArray, TextFont)
                    If IsPie Then DrawPies(g, Area, AllSeries, TextFont) Else If CurrentDiagram.XAxis IsNot Nothing Then DrawXY(g, Area, AllSeries, TextFont)
                End If
            End Using
            If BorderOptions.Visible AndAlso BorderOptions.Thickness > 0 Then
                Using BorderPen As New Pen(Color.DimGray, BorderOptions.Thickness) With {.Alignment = PenAlignment.Inset}
                    g.DrawRectangle(BorderPen, Bounds.X, Bounds.Y, Bounds.Width - 1, Bounds.Height - 1)
                End Using
            End If
        End Sub

        ' Returns the width the legend takes from the right of the area.
        Private Function DrawLegend(ByVal g As Graphics, ByVal Area As Rectangle, ByVal Names As String(), ByVal TextFont As Font) As Integer
            If Names.Length = 0 Then Return 0
            Dim RowHeight = CInt(TextFont.GetHeight(g)) + 4
            Dim Widest = CInt(Names.Max(Function(N) g.MeasureString(If(N, ""), TextFont).Width))
            Dim Box As New Rectangle(Area.Right - Widest - 28, Area.Top, Widest + 28, RowHeight * Names.Length + 6)
            If Legend.Shadow.Visible Then
                Using ShadowBrush As New SolidBrush(Color.FromArgb(90, Color.Black))
                    g.FillRectangle(ShadowBrush, Box.X + 3, Box.Y + 3, Box.Width, Box.Height)
                End Using
            End If
            g.FillRectangle(Brushes.White, Box)
            g.DrawRectangle(Pens.Gray, Box)
            For i = 0 To Names.Length - 1
                Using Swatch As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillRectangle(Swatch, Box.X + 6, Box.Y + 5 + i * RowHeight, 12, RowHeight - 6)
                End Using
                g.DrawString(If(Names(i), ""), TextFont, Brushes.Black, Box.X + 22, Box.Y + 3 + i * RowHeight)
            Next
            Return Box.Width + 8
        End Function

        ' A value label centred on (X, Y), formatted by the series' point options; left out where it would cover one of the last labels drawn.
        Private Sub DrawLabel(ByVal g As Graphics, ByVal Owner As Series, ByVal Value As Double, ByVal X As Single, ByVal Y As Single, ByVal TextFont As Font, ByVal Drawn As List(Of RectangleF))
            Dim Text = Owner.PointOptions.ValueNumericOptions.Text(Value)
            Dim Extent = g.MeasureString(Text, TextFont)
            Dim Box As New RectangleF(X - Extent.Width / 2, Y - Extent.Height / 2, Extent.Width, Extent.Height)
            If Drawn.Skip(Math.Max(0, Drawn.Count - 30)).Any(Function(R) R.IntersectsWith(Box)) Then Return
            Drawn.Add(Box)
            g.TextRenderingHint = If(Owner.Label.Antialiasing, TextRenderingHint.AntiAlias, TextRenderingHint.SystemDefault)
            If Owner.Label.Shadow.Visible Then g.DrawString(Text, TextFont, Brushes.Silver, X - Extent.Width / 2 + 1, Y - Extent.Height / 2 + 1)
            g.DrawString(Text, TextFont, Brushes.Black, X - Extent.Width / 2, Y - Extent.Height / 2)
            g.TextRenderingHint = TextRenderingHint.SystemDefault
        End Sub

        Private Sub DrawPies(ByVal g As Graphics, ByVal Area As Rectangle, ByVal AllSeries As Series(), ByVal TextFont As Font)
            Dim Cell = Area.Width / AllSeries.Length, Drawn As New List(Of RectangleF)
            g.SmoothingMode = SmoothingMode.AntiAlias
            For k = 0 To AllSeries.Length - 1
                Dim Points = AllSeries(k).Points.Items.ToArray
                Dim Total = Points.Sum(Function(P) Math.Max(0, P.Value))
                Dim Radius = CSng(Math.Max(4, Math.Min(Cell, Area.Height) / 2 - 12))
                Dim CenterX = CSng(Area.X + Cell * k + Cell / 2), CenterY = CSng(Area.Y + Area.Height / 2)
                Dim Start = -90.0F
                For i = 0 To Points.Length - 1
                    Dim Sweep = If(Total > 0, CSng(360 * Math.Max(0, Points(i).Value) / Total), 0.0F)
                    If Sweep <= 0 Then Continue For
                    Using Slice As New SolidBrush(Palette(i Mod Palette.Length))
                        g.FillPie(Slice, CenterX - Radius, CenterY - Radius, 2 * Radius, 2 * Radius, Start, Sweep)
                    End Using
                    Dim Middle = (Start + Sweep / 2) * Math.PI / 180
                    If AllSeries(k).Label.Visible Then DrawLabel(g, AllSeries(k), Points(i).Value, CSng(CenterX + 0.65 * Radius * Math.Cos(Middle)), CSng(CenterY + 0.65 * Radius * Math.Sin(Middle)), TextFont, Drawn)
                    Start += Sweep
                Next
                g.DrawEllipse(Pens.Gray, CenterX - Radius, CenterY - Radius, 2 * Radius, 2 * Radius)
            Next
        End Sub

        Private Shared Function NiceStep(ByVal Rough As Double) As Double
            Dim Power = Math.Pow(10, Math.Floor(Math.Log10(Rough)))
            Dim Fraction = Rough / Power
            Return Power * If(Fraction <= 1, 1, If(Fraction <= 2, 2, If(Fraction <= 5, 5, 10)))
        End Function

        Private Sub DrawXY(ByVal g As Graphics, ByVal Area As Rectangle, ByVal AllSeries As Series(), ByVal TextFont As Font)
            Dim XAxis = CurrentDiagram.XAxis, YAxis = CurrentDiagram.YAxis
            ' Arguments in order of first appearance; a date-time argument scale places them by time when every one reads as a date.
            Dim Index As New Dictionary(Of String, Integer)
            Dim PointsOf = AllSeries.Select(Function(S) S.Points.Items.ToArray).ToArray
            For Each Points In PointsOf
                For Each P In Points
                    If Not Index.ContainsKey(If(P.Argument, "")) Then Index.Add(If(P.Argument, ""), Index.Count)
                Next
            Next
            Dim Arguments = Index.Keys.ToArray, Count = Arguments.Length
            If Count = 0 Then Return
            Dim Times(Count - 1) As Date
            Dim ByTime = AllSeries(0).ArgumentScaleType = ScaleType.DateTime AndAlso Enumerable.Range(0, Count).All(Function(i) Date.TryParse(Arguments(i), Times(i)))
            Dim First = If(ByTime, Times.Min, Date.MinValue), Last = If(ByTime, Times.Max, Date.MinValue)
            Dim Span = (Last - First).TotalSeconds
            ' Value range: full-stacked bars run 0 to 100, stacked areas to their highest stack.
            Dim FullTotals(Count - 1), AreaTotals(Count - 1) As Double
            Dim Low = 0.0, High = 0.0
            For k = 0 To AllSeries.Length - 1
                For Each P In PointsOf(k)
                    Select Case AllSeries(k).View.Flat
                        Case ViewType.FullStackedBar : FullTotals(Index(If(P.Argument, ""))) += Math.Max(0, P.Value) : High = Math.Max(High, 100)
                        Case ViewType.StackedArea : AreaTotals(Index(If(P.Argument, ""))) += Math.Max(0, P.Value)
                        Case Else : Low = Math.Min(Low, P.Value) : High = Math.Max(High, P.Value)
                    End Select
                Next
            Next
            High = Math.Max(High, AreaTotals.Max)
            If Double.IsNaN(High) OrElse Double.IsInfinity(High) OrElse High <= Low Then High = Low + 1
            Dim Stepping = NiceStep((High - Low) / 5)
            Low = Math.Floor(Low / Stepping) * Stepping : High = Math.Ceiling(High / Stepping) * Stepping
            Dim Ticks = CInt(Math.Round((High - Low) / Stepping))
            Dim YTexts = Enumerable.Range(0, Ticks + 1).Select(Function(i) YAxis.NumericOptions.Text(Low + i * Stepping) & YAxis.Label.EndText).ToArray
            ' Argument labels with their place along the axis (0 to 1): every argument, or grid lines by the date-time unit and spacing.
            Dim XLabels As New List(Of KeyValuePair(Of Double, String))
            Const Pad = 10
            If Not ByTime Then
                Dim Every = Math.Max(1, Count \ 300)
                For i = 0 To Count - 1 Step Every
                    XLabels.Add(New KeyValuePair(Of Double, String)((i + 0.5) / Count, Arguments(i) & XAxis.Label.EndText))
                Next
            ElseIf Span <= 0 Then
                XLabels.Add(New KeyValuePair(Of Double, String)(0.5, XAxis.DateTimeOptions.Text(First) & XAxis.Label.EndText))
            ElseIf XAxis.GridSpacingAuto Then
                For j = 0 To 6
                    XLabels.Add(New KeyValuePair(Of Double, String)(j / 6, XAxis.DateTimeOptions.Text(First.AddSeconds(Span * j / 6)) & XAxis.Label.EndText))
                Next
            Else
                Dim Mark = XAxis.Floor(First)
                Do While Mark <= Last AndAlso XLabels.Count < 300
                    ' The mark at or before the first argument labels the axis start, so a span shorter than the spacing is labelled too.
                    If Mark >= First OrElse XLabels.Count = 0 Then XLabels.Add(New KeyValuePair(Of Double, String)(Math.Max(0, (Mark - First).TotalSeconds / Span), XAxis.DateTimeOptions.Text(Mark) & XAxis.Label.EndText))
                    Mark = XAxis.Advance(Mark, If(XAxis.GridSpacing > 0, XAxis.GridSpacing, 1))
                Loop
            End If
            ' Margins from the label sizes, the X labels turned by the axis label angle.
            Dim Turn = ((XAxis.Label.Angle Mod 360) + 360) Mod 360, Radians = Turn * Math.PI / 180
            Dim Sizes = XLabels.Select(Function(L) g.MeasureString(L.Value, TextFont)).ToArray
            Dim Across = Sizes.Select(Function(S) CSng(Math.Abs(S.Width * Math.Cos(Radians)) + Math.Abs(S.Height * Math.Sin(Radians)))).ToArray
            Dim Down = If(Sizes.Length = 0, 0, Sizes.Max(Function(S) CSng(Math.Abs(S.Width * Math.Sin(Radians)) + Math.Abs(S.Height * Math.Cos(Radians)))))
            Dim LeftMargin = YTexts.Max(Function(T) g.MeasureString(T, TextFont).Width) + 8
            Dim FontHeight = TextFont.GetHeight(g)
            Dim Plot As New RectangleF(Area.X + LeftMargin, Area.Y + FontHeight, Area.Width - LeftMargin - 10, Area.Height - FontHeight - Math.Min(Down, Area.Height / 2) - 8)
            If Plot.Width < 10 OrElse Plot.Height < 10 Then Return
            Dim Yof = Function(V As Double) CSng(Plot.Bottom - (V - Low) / (High - Low) * Plot.Height)
            Dim Along = Function(Fraction As Double) CSng(If(ByTime, Plot.X + Pad + Fraction * (Plot.Width - 2 * Pad), Plot.X + Fraction * Plot.Width))
            Dim Xof = Function(Argument As String) As Single
                          Dim i = Index(If(Argument, ""))
                          Return Along(If(Not ByTime, (i + 0.5) / Count, If(Span > 0, (Times(i) - First).TotalSeconds / Span, 0.5)))
                      End Function
            ' Plot back, grid lines and value labels, axes, argument labels.
            g.FillRectangle(Brushes.White, Plot)
            For i = 0 To Ticks
                Dim Y = Yof(Low + i * Stepping)
                g.DrawLine(Pens.Gainsboro, Plot.X, Y, Plot.Right, Y)
                Dim Extent = g.MeasureString(YTexts(i), TextFont)
                g.DrawString(YTexts(i), TextFont, Brushes.Black, Plot.X - Extent.Width - 4, Y - Extent.Height / 2)
            Next
            g.DrawLine(Pens.Gray, Plot.X, Plot.Y, Plot.X, Plot.Bottom)
            g.DrawLine(Pens.Gray, Plot.X, Plot.Bottom, Plot.Right, Plot.Bottom)
            Dim LastRight = Single.MinValue
            For i = 0 To XLabels.Count - 1
                Dim X = Along(XLabels(i).Key)
                If X - Across(i) / 2 < LastRight + 2 Then Continue For
                LastRight = X + Across(i) / 2
                g.DrawLine(Pens.Gray, X, Plot.Bottom, X, Plot.Bottom + 3)
                Dim State = g.Save()
                g.TranslateTransform(X, Plot.Bottom + 4)
                g.RotateTransform(Turn)
                g.DrawString(XLabels(i).Value, TextFont, Brushes.Black, If(Turn = 0, -Sizes(i).Width / 2, If(Turn > 180, -Sizes(i).Width, 0)), If(Turn = 0, 0, -Sizes(i).Height / 2))
                g.Restore(State)
            Next
            ' The series: side-by-side bars, full-stacked bars, stacked areas, lines; value labels on top of all.
            Dim BarSeries = AllSeries.Where(Function(S) S.View.Flat = ViewType.Bar).ToList
            Dim Cell = Plot.Width / Count
            Dim FullBase(Count - 1), AreaBase(Count - 1) As Double
            Dim Labels As New List(Of Tuple(Of Series, Double, Single, Single))
            Dim LabelLift = FontHeight / 2 + 3
            g.SetClip(RectangleF.Inflate(Plot, 4, 4))
            g.SmoothingMode = SmoothingMode.AntiAlias
            For k = 0 To AllSeries.Length - 1
                Dim S = AllSeries(k), Points = PointsOf(k)
                Using Fill As New SolidBrush(Palette(k Mod Palette.Length)), Stroke As New Pen(Palette(k Mod Palette.Length), 2)
                    Select Case S.View.Flat
                        Case ViewType.Bar
                            Dim BarWidth = Cell * 0.7F / BarSeries.Count
                            For Each P In Points
                                Dim Left = Xof(P.Argument) - Cell * 0.35F + BarSeries.IndexOf(S) * BarWidth, Top = Yof(Math.Max(P.Value, 0)), Bottom = Yof(Math.Min(P.Value, 0))
                                g.FillRectangle(Fill, Left, Top, Math.Max(1, BarWidth - 1), Math.Max(1, Bottom - Top))
                                Labels.Add(Tuple.Create(S, P.Value, Left + BarWidth / 2, Top - LabelLift))
                            Next
                        Case ViewType.FullStackedBar
                            For Each P In Points
                                Dim i = Index(If(P.Argument, ""))
                                Dim Share = If(FullTotals(i) > 0, 100 * Math.Max(0, P.Value) / FullTotals(i), 0)
                                Dim Top = Yof(FullBase(i) + Share), Bottom = Yof(FullBase(i))
                                FullBase(i) += Share
                                g.FillRectangle(Fill, Xof(P.Argument) - Cell * 0.35F, Top, Cell * 0.7F, Math.Max(1, Bottom - Top))
                                If Share > 0 Then Labels.Add(Tuple.Create(S, P.Value, Xof(P.Argument), (Top + Bottom) / 2))
                            Next
                        Case ViewType.StackedArea
                            Dim Values(Count - 1) As Double
                            For Each P In Points
                                Values(Index(If(P.Argument, ""))) += Math.Max(0, P.Value)
                            Next
                            ' One argument alone is stretched across the plot, so its area shows.
                            Dim Columns = If(Count = 1, {New KeyValuePair(Of Single, Integer)(Plot.X, 0), New KeyValuePair(Of Single, Integer)(Plot.Right, 0)}, Enumerable.Range(0, Count).Select(Function(i) New KeyValuePair(Of Single, Integer)(Xof(Arguments(i)), i)).ToArray)
                            Dim Upper = Columns.Select(Function(C) New PointF(C.Key, Yof(AreaBase(C.Value) + Values(C.Value)))).ToArray
                            Dim Lower = Columns.Reverse.Select(Function(C) New PointF(C.Key, Yof(AreaBase(C.Value)))).ToArray
                            Using AreaFill As New SolidBrush(Color.FromArgb(200, Palette(k Mod Palette.Length)))
                                g.FillPolygon(AreaFill, Upper.Concat(Lower).ToArray)
                            End Using
                            g.DrawLines(Stroke, Upper)
                            For i = 0 To Count - 1
                                AreaBase(i) += Values(i)
                                Labels.Add(Tuple.Create(S, Values(i), Xof(Arguments(i)), Yof(AreaBase(i)) - LabelLift))
                            Next
                        Case Else
                            Dim Path = Points.Select(Function(P) New PointF(Xof(P.Argument), Yof(P.Value))).ToArray
                            If Path.Length > 1 Then g.DrawLines(Stroke, Path)
                            Dim Markers = TypeOf S.View Is LineSeriesView AndAlso CType(S.View, LineSeriesView).LineMarkerOptions.Visible
                            For i = 0 To Path.Length - 1
                                If Markers OrElse Path.Length = 1 Then g.FillEllipse(Fill, Path(i).X - 3, Path(i).Y - 3, 6, 6)
                                Labels.Add(Tuple.Create(S, Points(i).Value, Path(i).X, Path(i).Y - LabelLift))
                            Next
                    End Select
                End Using
            Next
            Dim Drawn As New List(Of RectangleF)
            For Each L In Labels
                If L.Item1.Label.Visible Then DrawLabel(g, L.Item1, L.Item2, L.Item3, L.Item4, TextFont, Drawn)
            Next
            g.ResetClip()
        End Sub

    End Class

End Namespace
