' Stand-in for ASP.NET's chart control (System.Web.UI.DataVisualization.Charting), which Mono
' lacks. A renderer: RenderControl writes the chart as inline SVG computed from its series,
' titles, chart areas and legends; there is no image handler.
'
' Members the project uses (a plain subset of the real API):
'   Chart (a WebControl): Series, ChartAreas, Legends, Titles, PaletteCustomColors,
'     Width/Height (Unit, pixels; 300 when not above 0), BorderlineWidth, BorderlineColor,
'     BorderlineDashStyle, BorderSkin.SkinStyle and ImageStorageMode (the last three ignored),
'     RenderControl(writer).
'   Collections (Series, ChartAreas, Legends, Titles): Add(name) returns the new element
'     (Titles.Add(text) sets Text), item by index, Count.
'   Series: Name, ChartType (SeriesChartType), Color, LegendText (the entries of a pie's legend),
'     ChartArea (name), BorderWidth, ToolTip, Points.
'   Points (DataPointCollection): AddXY(x, y) returns the index. x is a Date or a String (a string
'     becomes the point's AxisLabel); a y of Nothing gives an empty (undrawn) point.
'   DataPoint: Color, Label, ToolTip.
'   SeriesChartType: Line, Bar, Column, StackedColumn, Pie. Bar charts put AxisX on the left, as
'     the real control does.
'   ChartArea: Name, AxisX, AxisY, Axes. Axis: Title, TitleFont, Minimum, Maximum,
'     IsStartedFromZero, LabelStyle (Format, Font).
'   Legend: Name, Docking (Right/Bottom). No legend unless one is added; its text is 8pt.
'   Title: Name, Text, Font.
'   Text keywords in Label, ToolTip and LegendText: #VALX, #VALY, #SERIESNAME, #AXISLABEL,
'     #PERCENT, each optionally with a format, e.g. #VALY{N0}.
' The fonts of the titles and axes must be set (ChartModel.FormatChart sets them). A series
' without a Color, and each point of a pie, take PaletteCustomColors in turn. Series without a
' matching ChartArea go to the first area; several areas stack vertically.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Global.System.Web.UI.DataVisualization.Charting

    Public Enum ImageStorageMode
        UseHttpHandler
    End Enum

    Public Enum BorderSkinStyle
        Raised
    End Enum

    Public Enum ChartDashStyle
        Solid
    End Enum

    ''' <summary>
    ''' This enum holds only five of the real SeriesChartType's many members. Types such as
    ''' StackedBar, Area, Spline or Point do not exist here.
    ''' </summary>
    Public Enum SeriesChartType
        Line
        Bar
        Column
        StackedColumn
        Pie
    End Enum

    Public Enum Docking
        Right
        Bottom
    End Enum

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>A collection of named elements; Add(name) creates one.</summary>
    Public Class NamedCollection(Of T As ChartNamedElement)
        Inherits Collection(Of T)

        Private ReadOnly _prefix As String
        Private ReadOnly _create As Func(Of String, T)

        Friend Sub New(prefix As String, create As Func(Of String, T))
            _prefix = prefix
            _create = create
        End Sub

        Public Overloads Function Add(name As String) As T
            Dim element = _create(name)
            Add(element)
            Return element
        End Function

        ''' <summary>
        ''' An empty name gets the prefix plus the new count. No name is checked for uniqueness,
        ''' whereas the real chart's named collections reject a duplicate name with an
        ''' ArgumentException.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As T)
            If String.IsNullOrEmpty(item.Name) Then item.Name = _prefix & (Count + 1).ToString()
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)
        Public Sub New()
            MyBase.New("Series", Function(n) New Series(n))
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits NamedCollection(Of ChartArea)
        Public Sub New()
            MyBase.New("ChartArea", Function(n) New ChartArea With {.Name = n})
        End Sub
    End Class

    Public Class LegendCollection
        Inherits NamedCollection(Of Legend)
        Public Sub New()
            MyBase.New("Legend", Function(n) New Legend With {.Name = n})
        End Sub
    End Class

    Public Class TitleCollection
        Inherits NamedCollection(Of Title)
        Public Sub New()
            MyBase.New("Title", Function(text) New Title(text))
        End Sub
    End Class

    Public Class Title
        Inherits ChartNamedElement
        Public Property Text As String = ""
        Public Property Font As Font

        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class LabelStyle
        Public Property Font As Font
        Public Property Format As String = ""
    End Class

    Public Class Axis
        Public Property Title As String = ""
        Public Property TitleFont As Font
        Public Property LabelStyle As New LabelStyle
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property IsStartedFromZero As Boolean = True
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis

        Public ReadOnly Property Axes As Axis()
            Get
                Return {AxisX, AxisY}
            End Get
        End Property
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Docking As Docking = Docking.Right
    End Class

    Public Class BorderSkin
        Public Property SkinStyle As BorderSkinStyle
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double() = {0.0}
        Public Property AxisLabel As String = ""
        Public Property Color As Color = Color.Empty
        Public Property Label As String = ""
        Public Property ToolTip As String = ""
        Public Property IsEmpty As Boolean
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Private ReadOnly _series As Series

        Friend Sub New(series As Series)
            _series = series
        End Sub

        Public Function AddXY(xValue As Object, ParamArray yValues As Object()) As Integer
            Dim point As New DataPoint With {.XValue = Count + 1}
            If TypeOf xValue Is Date Then
                point.XValue = CDate(xValue).ToOADate()
                _series.XIsDate = True
            ElseIf TypeOf xValue Is String Then
                point.AxisLabel = CStr(xValue)
            End If
            ' Only the first Y value is kept and any further ones are dropped. The real AddXY
            ' stores every value given in YValues.
            If yValues(0) Is Nothing Then
                point.IsEmpty = True
            Else
                point.YValues = {Convert.ToDouble(yValues(0), CultureInfo.InvariantCulture)}
            End If
            Add(point)
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits ChartNamedElement
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color = Color.Empty
        Public Property LegendText As String = ""
        Public Property ChartArea As String = ""
        Public Property BorderWidth As Integer = 1
        Public Property ToolTip As String = ""
        Public ReadOnly Property Points As DataPointCollection
        Friend Property XIsDate As Boolean

        Public Sub New(name As String)
            Me.Name = name
            Points = New DataPointCollection(Me)
        End Sub
    End Class

    Public Class Chart
        Inherits WebControl

        Public Property ImageStorageMode As ImageStorageMode
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public Property PaletteCustomColors As Color() = New Color() {}
        Public Property BorderSkin As New BorderSkin
        Public Property BorderlineWidth As Integer
        Public Property BorderlineColor As Color
        Public Property BorderlineDashStyle As ChartDashStyle

        ''' <summary>Writes the chart as an inline SVG element.</summary>
        Protected Overrides Sub Render(writer As HtmlTextWriter)
            writer.Write(New SvgChartWriter(Me).Write())
        End Sub
    End Class

    ''' <summary>Lays out and draws one chart as SVG.</summary>
    Friend Class SvgChartWriter
        Private ReadOnly _chart As Chart
        Private ReadOnly _svg As New StringBuilder
        Private ReadOnly _colors As New Dictionary(Of Series, Color)
        Private ReadOnly _palette As Color()

        Public Sub New(chart As Chart)
            _chart = chart
            _palette = chart.PaletteCustomColors
            Dim i = 0
            For Each s In chart.Series
                ' A series without a Color takes PaletteCustomColors in turn even when that array
                ' is empty, and then Mod by zero throws. The real control colours such a series
                ' from its Palette property, which defaults to BrightPastel.
                _colors(s) = If(s.Color.IsEmpty, _palette(i Mod _palette.Length), s.Color)
                i += 1
            Next
        End Sub

        Public Function Write() As String
            Dim width = PixelSize(_chart.Width), height = PixelSize(_chart.Height)
            _svg.AppendFormat("<svg xmlns=""http://www.w3.org/2000/svg"" width=""{0}"" height=""{1}"" viewBox=""0 0 {0} {1}"" font-family=""Arial, Helvetica, sans-serif"" role=""img"">", width, height)
            _svg.AppendFormat("<rect x=""0.5"" y=""0.5"" width=""{0}"" height=""{1}"" fill=""#ffffff"" stroke=""{2}"" stroke-width=""{3}""/>", N(width - 1), N(height - 1), Css(_chart.BorderlineColor), _chart.BorderlineWidth)

            Dim region As New RectangleF(6, 6, width - 12, height - 12)
            DrawTitles(region)
            DrawLegend(region)

            Dim areas = _chart.ChartAreas.ToList()
            For i = 0 To areas.Count - 1
                Dim area = areas(i)
                Dim series = _chart.Series.Where(Function(s) s.ChartArea = area.Name OrElse
                    (area Is areas(0) AndAlso Not areas.Any(Function(a) a.Name = s.ChartArea))).ToList()
                Dim box As New RectangleF(region.X, region.Y + i * region.Height / areas.Count, region.Width, region.Height / areas.Count)
                Dim pie = series.FirstOrDefault(Function(s) IsPie(s))
                If pie IsNot Nothing Then
                    DrawPie(pie, box)
                Else
                    DrawCartesian(area, series, box)
                End If
            Next
            _svg.Append("</svg>")
            Return _svg.ToString()
        End Function

        ' ---- titles and legend ----

        Private Sub DrawTitles(ByRef region As RectangleF)
            For Each t In _chart.Titles
                If String.IsNullOrEmpty(t.Text) Then Continue For
                Dim size = FontPx(t.Font)
                Dim lineHeight = size * 1.3F
                Dim y = region.Y + size
                region.Y += lineHeight
                region.Height -= lineHeight
                Text(region.X + region.Width / 2, y, t.Text, size, t.Font.Bold, "middle")
            Next
        End Sub

        Private Sub DrawLegend(ByRef region As RectangleF)
            ' Only the first legend is drawn, and every series feeds it. The real control draws
            ' each legend and lets a series choose its legend by name.
            Dim legend = _chart.Legends.FirstOrDefault()
            If legend Is Nothing Then Return
            Dim items As New List(Of KeyValuePair(Of String, Color))
            For Each s In _chart.Series
                If IsPie(s) Then
                    For j = 0 To s.Points.Count - 1
                        items.Add(New KeyValuePair(Of String, Color)(Keywords(s.LegendText, s, s.Points(j), 0), PointColor(s, j)))
                    Next
                Else
                    ' An entry for a series that is not a pie always shows the series name. The
                    ' real control shows LegendText instead when it is set.
                    items.Add(New KeyValuePair(Of String, Color)(s.Name, _colors(s)))
                End If
            Next
            If items.Count = 0 Then Return

            Dim size = 8.0F * 4 / 3
            Dim lineHeight = size * 1.5F
            Dim itemWidths = items.Select(Function(it) TextWidth(it.Key, size) + size * 2.2F).ToList()
            Dim positions As New List(Of PointF)
            If legend.Docking = Docking.Right Then
                Dim w = itemWidths.Max() + 6
                Dim x = region.Right - w
                Dim y = region.Y + Math.Max(0, (region.Height - items.Count * lineHeight) / 2)
                For i = 0 To items.Count - 1
                    positions.Add(New PointF(x, y + i * lineHeight))
                Next
                region.Width -= w + 4
            Else
                Dim rows As New List(Of List(Of Integer)) From {New List(Of Integer)}
                Dim used = 0F
                For i = 0 To items.Count - 1
                    If used + itemWidths(i) > region.Width AndAlso rows.Last().Count > 0 Then rows.Add(New List(Of Integer)) : used = 0
                    rows.Last().Add(i)
                    used += itemWidths(i)
                Next
                Dim top = region.Bottom - rows.Count * lineHeight
                For r = 0 To rows.Count - 1
                    Dim x = region.X + (region.Width - rows(r).Sum(Function(i) itemWidths(i))) / 2
                    For Each i In rows(r)
                        positions.Add(New PointF(x, top + r * lineHeight))
                        x += itemWidths(i)
                    Next
                Next
                region.Height -= rows.Count * lineHeight + 4
            End If

            _svg.Append("<g class=""legend"">")
            For i = 0 To items.Count - 1
                Dim p = positions(i)
                _svg.AppendFormat("<rect x=""{0}"" y=""{1}"" width=""{2}"" height=""{2}"" fill=""{3}""/>", N(p.X), N(p.Y + (lineHeight - size) / 2), N(size), Css(items(i).Value))
                Text(p.X + size * 1.5F, p.Y + lineHeight / 2 + size * 0.35F, items(i).Key, size, False, "start")
            Next
            _svg.Append("</g>")
        End Sub

        ' ---- pie ----

        Private Sub DrawPie(s As Series, box As RectangleF)
            Dim cx = box.X + box.Width / 2, cy = box.Y + box.Height / 2
            Dim r = Math.Max(4, Math.Min(box.Width, box.Height) / 2 - 8)
            Dim total = s.Points.Where(Function(p) Not p.IsEmpty AndAlso p.YValues(0) > 0).Sum(Function(p) p.YValues(0))
            _svg.AppendFormat("<g class=""series"" data-series=""{0}"">", Esc(s.Name))
            If total > 0 Then
                Dim angle = -Math.PI / 2
                For j = 0 To s.Points.Count - 1
                    Dim p = s.Points(j)
                    If p.IsEmpty OrElse p.YValues(0) <= 0 Then Continue For
                    Dim sweep = 2 * Math.PI * p.YValues(0) / total
                    Dim tip = Tooltip(s, p, j, total)
                    If sweep >= 2 * Math.PI - 0.000001 Then
                        _svg.AppendFormat("<circle cx=""{0}"" cy=""{1}"" r=""{2}"" fill=""{3}"" stroke=""#fff"">{4}</circle>", N(cx), N(cy), N(r), Css(PointColor(s, j)), tip)
                    Else
                        _svg.AppendFormat("<path d=""M{0},{1} L{2},{3} A{4},{4} 0 {5} 1 {6},{7} Z"" fill=""{8}"" stroke=""#fff"">{9}</path>",
                                          N(cx), N(cy), N(cx + r * Math.Cos(angle)), N(cy + r * Math.Sin(angle)), N(r), If(sweep > Math.PI, 1, 0),
                                          N(cx + r * Math.Cos(angle + sweep)), N(cy + r * Math.Sin(angle + sweep)), Css(PointColor(s, j)), tip)
                    End If
                    Dim mid = angle + sweep / 2
                    Text(cx + r * 0.65 * Math.Cos(mid), cy + r * 0.65 * Math.Sin(mid), Keywords(p.Label, s, p, total), 10, False, "middle")
                    angle += sweep
                Next
            End If
            _svg.Append("</g>")
        End Sub

        ' ---- columns, bars, lines ----

        Private Class Segment
            Public Series As Series
            Public Point As DataPoint
            Public Index As Integer
            Public X As Double   ' category index, or the X value on a numeric axis
            Public Y0 As Double
            Public Y1 As Double
        End Class

        Private Sub DrawCartesian(area As ChartArea, series As List(Of Series), box As RectangleF)
            Dim horizontal = series.Any(Function(s) s.ChartType = SeriesChartType.Bar)
            Dim categorical = series.Any(Function(s) s.ChartType <> SeriesChartType.Line) OrElse
                              series.Any(Function(s) Not s.XIsDate AndAlso s.Points.Count > 0)

            ' Each point becomes a segment from Y0 to Y1; stacked series start where the last one ended.
            Dim categories As New List(Of String)
            Dim segments As New List(Of Segment)
            Dim stacks As New Dictionary(Of String, Double)
            For Each s In series
                For j = 0 To s.Points.Count - 1
                    Dim p = s.Points(j)
                    If p.IsEmpty Then Continue For
                    Dim x = p.XValue
                    If categorical Then
                        Dim key = PointLabel(s, p, area.AxisX)
                        If Not categories.Contains(key) Then categories.Add(key)
                        x = categories.IndexOf(key)
                    End If
                    Dim y = p.YValues(0)
                    Dim y0 = 0.0
                    If IsStacked(s) Then
                        Dim stackKey = String.Format("{0}|{1}", x, Math.Sign(y))
                        stacks.TryGetValue(stackKey, y0)
                        stacks(stackKey) = y0 + y
                    ElseIf s.ChartType = SeriesChartType.Line Then
                        y0 = y
                        y = 0
                    End If
                    segments.Add(New Segment With {.Series = s, .Point = p, .Index = j, .X = x, .Y0 = y0, .Y1 = y0 + y})
                Next
            Next

            ' value axis (AxisY)
            Dim values = segments.SelectMany(Function(g) {g.Y0, g.Y1}).ToList()
            Dim vMin = If(values.Count = 0, 0, values.Min()), vMax = If(values.Count = 0, 1, values.Max())
            If area.AxisY.IsStartedFromZero Then vMin = Math.Min(vMin, 0) : vMax = Math.Max(vMax, 0)
            Dim vTicks = Ticks(area.AxisY, vMin, vMax, False)

            ' category axis (AxisX)
            Dim xTicks As List(Of KeyValuePair(Of Double, String))
            Dim xMin = 0.0, xMax = 1.0
            If categorical Then
                xTicks = categories.Select(Function(c, i) New KeyValuePair(Of Double, String)((i + 0.5) / categories.Count, c)).ToList()
            Else
                Dim xs = segments.Select(Function(g) g.X).ToList()
                xMin = If(xs.Count = 0, 0, xs.Min()) : xMax = If(xs.Count = 0, 1, xs.Max())
                xTicks = Ticks(area.AxisX, xMin, xMax, series.Any(Function(s) s.XIsDate))
            End If

            ' layout: labels and titles of the left and bottom axes take room from the box
            Dim leftAxis = If(horizontal, area.AxisX, area.AxisY), bottomAxis = If(horizontal, area.AxisY, area.AxisX)
            Dim leftTicks = If(horizontal, xTicks, vTicks), bottomTicks = If(horizontal, vTicks, xTicks)
            Dim leftSize = FontPx(leftAxis.LabelStyle.Font), bottomSize = FontPx(bottomAxis.LabelStyle.Font)
            Dim leftTitleSize = FontPx(leftAxis.TitleFont), bottomTitleSize = FontPx(bottomAxis.TitleFont)
            Dim leftWidth = If(leftTicks.Count = 0, 0, leftTicks.Max(Function(t) TextWidth(t.Value, leftSize))) + 6 +
                            If(String.IsNullOrEmpty(leftAxis.Title), 0, leftTitleSize * 1.4F)
            Dim longest = If(bottomTicks.Count = 0, 0, bottomTicks.Max(Function(t) TextWidth(t.Value, bottomSize)))
            Dim bottomHeight = bottomSize + 6 + If(String.IsNullOrEmpty(bottomAxis.Title), 0, bottomTitleSize * 1.4F)
            Dim rightWidth = 14.0
            If bottomTicks.Count > 0 Then
                ' room for half of the first and last labels, which sit on the plot's edges on a numeric axis
                leftWidth = Math.Max(leftWidth, TextWidth(bottomTicks.First().Value, bottomSize) / 2 + 2)
                rightWidth = Math.Max(rightWidth, TextWidth(bottomTicks.Last().Value, bottomSize) / 2 + 2)
            End If
            Dim plot As New RectangleF(box.X + CSng(leftWidth), box.Y + 8, Math.Max(10, box.Width - CSng(leftWidth + rightWidth)), Math.Max(10, box.Height - 8 - bottomHeight))

            ' fraction along the category axis (cf) and the value axis (vf) to a point in the plot
            Dim vLow = vTicks.First().Key, vHigh = vTicks.Last().Key
            If Not categorical Then xMin = xTicks.First().Key : xMax = xTicks.Last().Key
            Dim vFrac = Function(v As Double) (v - vLow) / (vHigh - vLow)
            Dim xFrac = Function(x As Double) If(categorical, (x + 0.5) / Math.Max(1, categories.Count), (x - xMin) / (xMax - xMin))
            Dim at = Function(cf As Double, vf As Double) If(horizontal, New PointF(CSng(plot.X + vf * plot.Width), CSng(plot.Bottom - cf * plot.Height)),
                                                                          New PointF(CSng(plot.X + cf * plot.Width), CSng(plot.Bottom - vf * plot.Height)))
            Dim vTickFractions = vTicks.Select(Function(t) New KeyValuePair(Of Double, String)(vFrac(t.Key), t.Value)).ToList()
            Dim xTickFractions = If(categorical, xTicks, xTicks.Select(Function(t) New KeyValuePair(Of Double, String)(xFrac(t.Key), t.Value)).ToList())

            _svg.AppendFormat("<g class=""chart-area"" data-area=""{0}"">", Esc(area.Name))
            ' grid lines
            For Each axisTicks In {New With {.Ticks = xTickFractions, .Value = False}, New With {.Ticks = vTickFractions, .Value = True}}
                For Each t In axisTicks.Ticks
                    Dim a = If(axisTicks.Value, at(0, t.Key), at(t.Key, 0)), b = If(axisTicks.Value, at(1, t.Key), at(t.Key, 1))
                    Line(a, b, Color.LightGray, 1)
                Next
            Next
            Line(at(0, 0), If(horizontal, at(1, 0), at(0, 1)), Color.Black, 1)
            Line(at(0, 0), If(horizontal, at(0, 1), at(1, 0)), Color.Black, 1)

            ' tick labels, skipping some when they would overlap
            Dim leftFractions = If(horizontal, xTickFractions, vTickFractions), bottomFractions = If(horizontal, vTickFractions, xTickFractions)
            Dim leftStep = Math.Max(1, CInt(Math.Ceiling(leftFractions.Count * leftSize * 1.2 / plot.Height)))
            For i = 0 To leftFractions.Count - 1 Step leftStep
                Text(plot.X - 4, plot.Bottom - leftFractions(i).Key * plot.Height + leftSize * 0.35, leftFractions(i).Value, leftSize, False, "end")
            Next
            Dim slot As Double = longest + 4
            Dim bottomStep = Math.Max(1, CInt(Math.Ceiling(bottomFractions.Count * slot / plot.Width)))
            For i = 0 To bottomFractions.Count - 1 Step bottomStep
                Dim x = plot.X + bottomFractions(i).Key * plot.Width
                Text(x, plot.Bottom + bottomSize + 3, bottomFractions(i).Value, bottomSize, False, "middle")
            Next
            If Not String.IsNullOrEmpty(bottomAxis.Title) Then
                Text(plot.X + plot.Width / 2, box.Bottom - 4, bottomAxis.Title, bottomTitleSize, bottomAxis.TitleFont.Bold, "middle")
            End If
            If Not String.IsNullOrEmpty(leftAxis.Title) Then
                Text(box.X + leftTitleSize, plot.Y + plot.Height / 2, leftAxis.Title, leftTitleSize, leftAxis.TitleFont.Bold, "middle", -90)
            End If

            ' series, in order
            Dim sideBySide = series.Where(Function(s) s.ChartType = SeriesChartType.Column OrElse s.ChartType = SeriesChartType.Bar).ToList()
            Dim slots = sideBySide.Count + If(series.Any(Function(s) IsStacked(s)), 1, 0)
            Dim band = 0.8 / Math.Max(1, categories.Count)
            For Each s In series
                Dim mine = segments.Where(Function(g) g.Series Is s).ToList()
                Dim seriesColor = _colors(s)
                _svg.AppendFormat("<g class=""series"" data-series=""{0}"">", Esc(s.Name))
                Select Case s.ChartType
                    Case SeriesChartType.Column, SeriesChartType.Bar, SeriesChartType.StackedColumn
                        Dim slotIndex = If(IsStacked(s), slots - 1, sideBySide.IndexOf(s))
                        ' Point Labels are not drawn on columns or bars here, and not on lines
                        ' below either. The real control prints a point's Label for any chart
                        ' type.
                        For Each g In mine
                            Dim c0 = xFrac(g.X) - band / 2 + slotIndex * band / slots
                            Dim a = at(c0, vFrac(g.Y0)), b = at(c0 + band / slots, vFrac(g.Y1))
                            _svg.AppendFormat("<rect x=""{0}"" y=""{1}"" width=""{2}"" height=""{3}"" fill=""{4}"">{5}</rect>",
                                              N(Math.Min(a.X, b.X)), N(Math.Min(a.Y, b.Y)), N(Math.Abs(b.X - a.X)), N(Math.Abs(b.Y - a.Y)),
                                              Css(PointColor(s, g.Index)), Tooltip(s, g.Point, g.Index, 0))
                        Next
                    ' A line gets one tooltip for the whole polyline, built with no point, so
                    ' #VALX, #VALY and #AXISLABEL come out empty. The real control gives each data
                    ' point its own tooltip.
                    Case SeriesChartType.Line
                        _svg.AppendFormat("<polyline points=""{0}"" fill=""none"" stroke=""{1}"" stroke-width=""{2}"">{3}</polyline>",
                                          Points(mine.Select(Function(g) at(xFrac(g.X), vFrac(g.Y1)))), Css(seriesColor), s.BorderWidth, Tooltip(s, Nothing, 0, 0))
                End Select
                _svg.Append("</g>")
            Next
            _svg.Append("</g>")
        End Sub

        ''' <summary>Tick values (as Key) and their labels: a rounded interval, within the axis' Minimum and Maximum when set.</summary>
        Private Function Ticks(axis As Axis, low As Double, high As Double, isDate As Boolean) As List(Of KeyValuePair(Of Double, String))
            If Not Double.IsNaN(axis.Minimum) Then low = axis.Minimum
            If Not Double.IsNaN(axis.Maximum) Then high = axis.Maximum
            If high <= low Then high = low + 1
            Dim raw = (high - low) / 5
            Dim magnitude = Math.Pow(10, Math.Floor(Math.Log10(raw)))
            Dim f = raw / magnitude
            Dim interval = If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10))) * magnitude
            If Double.IsNaN(axis.Minimum) Then low = Math.Floor(low / interval + 0.000000001) * interval
            If Double.IsNaN(axis.Maximum) Then high = Math.Ceiling(high / interval - 0.000000001) * interval
            Dim result As New List(Of KeyValuePair(Of Double, String))
            Dim v = low
            While v <= high + interval * 0.000001 AndAlso result.Count < 100
                Dim value = Math.Round(v, 10)
                Dim label = If(isDate, Date.FromOADate(value).ToString(axis.LabelStyle.Format), FormatNumber(value, axis.LabelStyle.Format))
                result.Add(New KeyValuePair(Of Double, String)(value, label))
                v += interval
            End While
            Return result
        End Function

        ' ---- helpers ----

        Private Shared Function IsPie(s As Series) As Boolean
            Return s.ChartType = SeriesChartType.Pie
        End Function

        Private Shared Function IsStacked(s As Series) As Boolean
            Return s.ChartType = SeriesChartType.StackedColumn
        End Function

        Private Function PointColor(s As Series, index As Integer) As Color
            Dim p = s.Points(index)
            If Not p.Color.IsEmpty Then Return p.Color
            Return If(IsPie(s), _palette(index Mod _palette.Length), _colors(s))
        End Function

        ''' <summary>The text a point shows on the category axis: its AxisLabel, or its X value.</summary>
        Private Shared Function PointLabel(s As Series, p As DataPoint, axis As Axis) As String
            If Not String.IsNullOrEmpty(p.AxisLabel) Then Return p.AxisLabel
            If s.XIsDate Then Return Date.FromOADate(p.XValue).ToString(axis.LabelStyle.Format)
            Return FormatNumber(p.XValue, axis.LabelStyle.Format)
        End Function

        Private Function Tooltip(s As Series, p As DataPoint, index As Integer, total As Double) As String
            Dim text = If(p IsNot Nothing AndAlso Not String.IsNullOrEmpty(p.ToolTip), p.ToolTip, s.ToolTip)
            Return "<title>" & Esc(Keywords(text, s, p, total)) & "</title>"
        End Function

        ''' <summary>
        ''' Only these five keywords are replaced. Others the real control understands, such as
        ''' #TOTAL, #INDEX or #LEGENDTEXT, stay as literal text.
        ''' </summary>
        Private Shared ReadOnly KeywordPattern As New Regex("#(VALX|VALY|SERIESNAME|AXISLABEL|PERCENT)(\{([^}]*)\})?")

        ''' <summary>Replaces the real control's text keywords, e.g. "#VALY{N0}"; #PERCENT is of a pie's total.</summary>
        Private Shared Function Keywords(text As String, s As Series, p As DataPoint, total As Double) As String
            Return KeywordPattern.Replace(text,
                Function(m)
                    Dim format = m.Groups(3).Value
                    Select Case m.Groups(1).Value
                        Case "SERIESNAME" : Return s.Name
                        Case "VALX" : Return If(p Is Nothing, "", PointLabel(s, p, New Axis With {.LabelStyle = New LabelStyle With {.Format = format}}))
                        Case "VALY" : Return If(p Is Nothing, "", FormatNumber(p.YValues(0), format))
                        Case "AXISLABEL" : Return If(p Is Nothing, "", p.AxisLabel)
                        ' #PERCENT divides by the total passed in. That total is the pie's sum
                        ' only inside DrawPie; legends and column tooltips pass 0. The real
                        ' control always uses the series' sum of Y values.
                        Case Else : Return (p.YValues(0) / total).ToString(format)
                    End Select
                End Function)
        End Function

        Private Shared Function FormatNumber(value As Double, format As String) As String
            Return value.ToString(If(String.IsNullOrEmpty(format), "G", format))
        End Function

        Private Shared Function PixelSize(u As Unit) As Integer
            Return If(u.Value <= 0, 300, CInt(u.Value))
        End Function

        Private Shared Function FontPx(f As Font) As Single
            Return f.SizeInPoints * 4 / 3
        End Function

        Private Shared Function TextWidth(text As String, size As Single) As Single
            ' Widths are estimated at 0.6 of the font size per character instead of being measured
            ' from the font as the real control does. Layout around long or wide text is therefore
            ' approximate.
            Return If(text, "").Length * size * 0.6F
        End Function

        Private Sub Text(x As Double, y As Double, value As String, size As Single, bold As Boolean, anchor As String, Optional rotate As Double = 0)
            _svg.AppendFormat("<text x=""{0}"" y=""{1}"" font-size=""{2}"" text-anchor=""{3}""", N(x), N(y), N(size), anchor)
            If bold Then _svg.Append(" font-weight=""bold""")
            If rotate <> 0 Then _svg.AppendFormat(" transform=""rotate({0} {1} {2})""", N(rotate), N(x), N(y))
            _svg.Append(">").Append(Esc(value)).Append("</text>")
        End Sub

        Private Sub Line(a As PointF, b As PointF, stroke As Color, width As Integer)
            _svg.AppendFormat("<line x1=""{0}"" y1=""{1}"" x2=""{2}"" y2=""{3}"" stroke=""{4}"" stroke-width=""{5}""/>", N(a.X), N(a.Y), N(b.X), N(b.Y), Css(stroke), width)
        End Sub

        Private Shared Function Points(list As IEnumerable(Of PointF)) As String
            Return String.Join(" ", list.Select(Function(p) N(p.X) & "," & N(p.Y)))
        End Function

        Private Shared Function N(value As Double) As String
            Return value.ToString("0.##", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Css(c As Color) As String
            ' The alpha channel is dropped, so partly transparent colours render fully opaque. The
            ' real control draws them with their transparency.
            Return String.Format("#{0:x2}{1:x2}{2:x2}", c.R, c.G, c.B)
        End Function

        Private Shared Function Esc(text As String) As String
            Return Net.WebUtility.HtmlEncode(If(text, ""))
        End Function
    End Class

End Namespace
