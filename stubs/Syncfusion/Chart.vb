' Stand-in for Syncfusion.Windows.Forms.Chart (Syncfusion Essential WinForms chart): a chart control that draws
' its series simply - columns on a value axis, or the first series as a pie - with titles and a legend on the
' right, reports which point the mouse is over or clicks, and paints the same into any rectangle (Draw) for
' printing. Style-only properties just keep their value.
Imports System.Collections.ObjectModel
Imports System.Drawing.Drawing2D
Imports Syncfusion.Drawing

Namespace Syncfusion.Windows.Forms.Chart

    ''' <summary>
    ''' Only Column and Pie exist in this stub, whereas Syncfusion's ChartSeriesType has many more
    ''' chart types, such as Line, Bar and Area; drawing here knows only these two.
    ''' </summary>
    Public Enum ChartSeriesType
        Column
        Pie
    End Enum

    ''' <summary>
    ''' Syncfusion's ChartColorPalette offers many palettes, but this stub has only Office2007, and
    ''' the control always fills points from its own fixed colour table whatever Palette holds.
    ''' </summary>
    Public Enum ChartColorPalette
        Office2007
    End Enum

    Public Enum ChartPlacement
        Outside
    End Enum

    Public Enum ChartDockingFlags
        Dockable
    End Enum

    Public Enum ChartAlignment
        Center
    End Enum

    Public Enum ChartAxesLayoutMode
        SideBySide
    End Enum

    Public Enum ChartTextOrientation
        UpLeft
    End Enum

    Public Enum ChartPieType
        Bevel
    End Enum

    Public Enum ChartPieFillMode
        AllPie
    End Enum

    Public Class ChartLineInfo
        Public Property Color As Color = Color.Gray
        Public Property Width As Single = 1
        Public Property ForeColor As Color = Color.LightGray
        Public Property BackColor As Color
    End Class

    Public Class ChartStyleInfo
        Public Property Text As String
        Public Property ToolTip As String
        Public Property Font As Font
        Public Property Interior As BrushInfo
        Public Property HighlightInterior As BrushInfo
        Public Property DisplayText As Boolean
        Public Property TextOffset As Single
        Public Property TextOrientation As ChartTextOrientation
        Public ReadOnly Property Border As New ChartLineInfo
    End Class

    Public Class ChartPrepareStyleInfoEventArgs
        Inherits EventArgs
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property Style As ChartStyleInfo

        Public Sub New(ByVal index As Integer, ByVal style As ChartStyleInfo)
            Me.Index = index : Me.Style = style
        End Sub
    End Class

    Public Class ChartPoint
        Public Property X As Double
        Public Property YValues As Double()
    End Class

    Public Class ChartPointIndexer
        Inherits Collection(Of ChartPoint)

        Public Overloads Sub Add(ByVal x As Double, ByVal ParamArray yValues As Double())
            Add(New ChartPoint With {.X = x, .YValues = yValues})
        End Sub
    End Class

    Public Class ChartPieConfigItem
        Public Property PieType As ChartPieType
        Public Property FillMode As ChartPieFillMode
    End Class

    Public Class ChartConfigItems
        Public ReadOnly Property PieItem As New ChartPieConfigItem
    End Class

    Public Class ChartSeries
        Private ReadOnly m_styles As New Dictionary(Of Integer, ChartStyleInfo)
        Public Property Name As String
        Public Property Text As String
        Public Property Type As ChartSeriesType
        Public ReadOnly Property Points As New ChartPointIndexer
        Public ReadOnly Property Style As New ChartStyleInfo
        Public ReadOnly Property ConfigItems As New ChartConfigItems
        ' {0} series name, {1} series text, {2} the point's tool tip (or text), {3} x, {4} y.
        Public Property PointsToolTipFormat As String = "{2}: {4}"
        Public Property OptimizePiePointPositions As Boolean
        Public Event PrepareStyle(ByVal sender As Object, ByVal args As ChartPrepareStyleInfoEventArgs)

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal type As ChartSeriesType)
            Me.Name = name : Text = name : Me.Type = type
        End Sub

        Public ReadOnly Property Styles(ByVal index As Integer) As ChartStyleInfo
            Get
                If Not m_styles.ContainsKey(index) Then m_styles(index) = New ChartStyleInfo
                Return m_styles(index)
            End Get
        End Property

        ' The look of one point: the palette colour and the point's texts, then what PrepareStyle handlers make of it.
        Friend Function PointStyle(ByVal index As Integer, ByVal color As Color) As ChartStyleInfo
            Dim s As New ChartStyleInfo With {.Interior = New BrushInfo(color), .Text = Styles(index).Text, .ToolTip = Styles(index).ToolTip}
            RaiseEvent PrepareStyle(Me, New ChartPrepareStyleInfoEventArgs(index, s))
            Return s
        End Function
    End Class

    Public Class ChartSeriesCollection
        Inherits Collection(Of ChartSeries)
        Private ReadOnly m_chart As ChartControl

        Public Sub New(ByVal chart As ChartControl)
            m_chart = chart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ChartSeries)
            MyBase.InsertItem(index, item) : m_chart.Redraw(True)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index) : m_chart.Redraw(True)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems() : m_chart.Redraw(True)
        End Sub
    End Class

    ' A legend entry for a whole series (index -1) or for one of its points.
    Public Class ChartSeriesLegendItem
        Public ReadOnly Property Series As ChartSeries
        Public ReadOnly Property Index As Integer
        Public Property Text As String
        Public Property Spacing As Integer
        Public ReadOnly Property ItemStyle As New ChartStyleInfo

        Public Sub New(ByVal series As ChartSeries, ByVal index As Integer)
            Me.Series = series : Me.Index = index
        End Sub
    End Class

    Public Class ChartLegendItemsCollection
        Inherits List(Of ChartSeriesLegendItem)
    End Class

    Public Class ChartLegendFilterItemsEventArgs
        Inherits EventArgs
        Public Property Items As ChartLegendItemsCollection
    End Class

    Public Class ChartLegend
        Private ReadOnly m_chart As ChartControl
        Private m_items As ChartLegendItemsCollection
        Public Property Font As New Font("Verdana", 8.25F)
        Public Property ShowSymbol As Boolean = True
        Public Property ItemsSize As New Size(10, 10)
        Public Property MinimumSize As Size
        Public Property Location As Point
        Public Property Alignment As ChartAlignment
        Public Property Behavior As ChartDockingFlags
        Public Property OnlyColumnsForFloating As Boolean
        Public Event FilterItems(ByVal sender As Object, ByVal e As ChartLegendFilterItemsEventArgs)

        Public Sub New(ByVal chart As ChartControl)
            m_chart = chart
        End Sub

        ' One item per series, or what FilterItems handlers make of them; made again after the series change.
        Public ReadOnly Property Items As ChartLegendItemsCollection
            Get
                If m_items Is Nothing Then
                    Dim e As New ChartLegendFilterItemsEventArgs With {.Items = New ChartLegendItemsCollection}
                    For Each s As ChartSeries In m_chart.Series
                        e.Items.Add(New ChartSeriesLegendItem(s, -1) With {.Text = s.Text})
                    Next
                    RaiseEvent FilterItems(Me, e)
                    m_items = e.Items
                End If
                Return m_items
            End Get
        End Property

        Friend Sub Reset()
            m_items = Nothing
        End Sub
    End Class

    Public Class ChartAxis
        Public Property Format As String = ""
        Public Property DrawGrid As Boolean = True
        Public Property ForeColor As Color = Color.Black
        Public Property IsVisible As Boolean = True
        Public Property HidePartialLabels As Boolean
        Public ReadOnly Property GridLineType As New ChartLineInfo
    End Class

    Public Class ChartArea
        Public Property BackInterior As BrushInfo
        Public Property BorderColor As Color = Color.Gray
        Public Property XAxesLayoutMode As ChartAxesLayoutMode
        Public Property YAxesLayoutMode As ChartAxesLayoutMode
    End Class

    Public Class ChartTitle
        Public Property Text As String = ""
        Public Property Name As String
        Public Property Font As New Font("Verdana", 9.75F, FontStyle.Bold)
    End Class

    Public Class ChartRegion
        Public ReadOnly Property SeriesIndex As Integer
        Public ReadOnly Property PointIndex As Integer

        Public Sub New(ByVal seriesIndex As Integer, ByVal pointIndex As Integer)
            Me.SeriesIndex = seriesIndex : Me.PointIndex = pointIndex
        End Sub

        Public ReadOnly Property IsChartPoint As Boolean
            Get
                Return PointIndex >= 0
            End Get
        End Property
    End Class

    Public Class ChartRegionMouseEventArgs
        Inherits EventArgs
        Public ReadOnly Property Region As ChartRegion
        Public ReadOnly Property Point As Point

        Public Sub New(ByVal region As ChartRegion, ByVal point As Point)
            Me.Region = region : Me.Point = point
        End Sub
    End Class

    Public Class ChartControl
        Inherits Control
        Private Shared ReadOnly s_palette As Color() = {Color.FromArgb(79, 129, 189), Color.FromArgb(192, 80, 77), Color.FromArgb(155, 187, 89), Color.FromArgb(128, 100, 162), Color.FromArgb(75, 172, 198), Color.FromArgb(247, 150, 70), Color.FromArgb(44, 77, 117), Color.FromArgb(119, 44, 42), Color.FromArgb(95, 117, 48), Color.FromArgb(182, 87, 8)}
        Private ReadOnly m_regions As New List(Of Tuple(Of GraphicsPath, ChartRegion))
        Private ReadOnly m_tip As New ToolTip
        Private m_hot As ChartRegion
        Public ReadOnly Property Series As ChartSeriesCollection
        Public ReadOnly Property Legend As ChartLegend
        Public ReadOnly Property ChartArea As New ChartArea
        Public ReadOnly Property PrimaryXAxis As New ChartAxis
        Public ReadOnly Property PrimaryYAxis As New ChartAxis
        Public ReadOnly Property Title As New ChartTitle
        Public ReadOnly Property Titles As New List(Of ChartTitle)
        Public Property ShowLegend As Boolean = True
        Public Property ShowToolTips As Boolean
        Public Property AutoHighlight As Boolean
        Public Property Palette As ChartColorPalette
        Public Property LegendsPlacement As ChartPlacement
        Public Property AcceptFocus As Boolean
        Public Property AllowGradientPalette As Boolean
        Public Property DisplayChartContextMenu As Boolean
        Public Property DisplaySeriesContextMenu As Boolean
        Public Property ElementsSpacing As Integer
        Public Property Indexed As Boolean
        Public Property MinZoomFactorX As Double
        Public Property MinZoomFactorY As Double
        Public Property NeedPerformance As Boolean
        Public Property ShowScrollBars As Boolean
        Public Event ChartRegionClick(ByVal sender As Object, ByVal e As ChartRegionMouseEventArgs)
        Public Event ChartRegionMouseEnter(ByVal sender As Object, ByVal e As ChartRegionMouseEventArgs)
        Public Event ChartRegionMouseLeave(ByVal sender As Object, ByVal e As ChartRegionMouseEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            BackColor = Color.White
            Series = New ChartSeriesCollection(Me)
            Legend = New ChartLegend(Me)
        End Sub

        ' Makes the legend items again (after the points or styles changed) and, with repaint, paints anew.
        Public Sub Redraw(ByVal repaint As Boolean)
            Legend.Reset()
            m_hot = Nothing
            If repaint Then Invalidate()
        End Sub

        Public Sub Draw(ByVal g As Graphics, ByVal bounds As Rectangle)
            PaintChart(g, bounds, Nothing)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            For Each r As Tuple(Of GraphicsPath, ChartRegion) In m_regions
                r.Item1.Dispose()
            Next
            m_regions.Clear()
            PaintChart(e.Graphics, ClientRectangle, m_regions)
        End Sub

        ' Paints the chart into r; regions (when given) receive each point's outline for hit tests.
        Private Sub PaintChart(ByVal g As Graphics, ByVal r As Rectangle, ByVal regions As List(Of Tuple(Of GraphicsPath, ChartRegion)))
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, r)
            End Using
            r.Inflate(-4, -4)
            Using sf As New StringFormat With {.Alignment = StringAlignment.Center}
                For Each t As ChartTitle In Titles
                    Dim h As Integer = CInt(g.MeasureString(t.Text, t.Font).Height)
                    g.DrawString(t.Text, t.Font, Brushes.Black, New RectangleF(r.X, r.Y, r.Width, h), sf)
                    r = New Rectangle(r.X, r.Y + h + 2, r.Width, r.Height - h - 2)
                Next
            End Using
            If Series.Count = 0 Then Return
            If ShowLegend AndAlso Legend.Items.Count > 0 Then
                Dim items As ChartLegendItemsCollection = Legend.Items
                Dim sym As Integer = If(Legend.ShowSymbol, Legend.ItemsSize.Width + 4, 0)
                Dim sizes As List(Of SizeF) = items.Select(Function(it) g.MeasureString(it.Text, If(it.ItemStyle.Font, Legend.Font))).ToList()
                Dim lw As Integer = Math.Max(Legend.MinimumSize.Width, CInt(sizes.Max(Function(s) s.Width)) + sym + 4)
                Dim y As Single = r.Y + (r.Height - sizes.Sum(Function(s) s.Height) - items.Sum(Function(it) it.Spacing)) / 2
                Dim x As Integer = r.Right - lw
                For i As Integer = 0 To items.Count - 1
                    If Legend.ShowSymbol Then
                        Dim sr As New Rectangle(x, CInt(y + (sizes(i).Height - Legend.ItemsSize.Height) / 2), Legend.ItemsSize.Width, Legend.ItemsSize.Height)
                        Dim it As ChartSeriesLegendItem = items(i)
                        Dim si As Integer = Series.IndexOf(it.Series)
                        Dim fill As BrushInfo = If(it.Index < 0, New BrushInfo(s_palette(si Mod s_palette.Length)), it.Series.PointStyle(it.Index, PaletteColor(si, it.Index)).Interior)
                        fill.Fill(g, sr)
                        g.DrawRectangle(Pens.Gray, sr)
                    End If
                    g.DrawString(items(i).Text, If(items(i).ItemStyle.Font, Legend.Font), Brushes.Black, x + sym, y)
                    y += sizes(i).Height + items(i).Spacing
                Next
                r.Width -= lw + 8
            End If
            If ChartArea.BackInterior IsNot Nothing Then ChartArea.BackInterior.Fill(g, r)
            If Series(0).Type = ChartSeriesType.Pie Then PaintPie(g, r, regions) Else PaintColumns(g, r, regions)
        End Sub

        Private Sub PaintPie(ByVal g As Graphics, ByVal r As Rectangle, ByVal regions As List(Of Tuple(Of GraphicsPath, ChartRegion)))
            Dim s As ChartSeries = Series(0)
            Dim d As Integer = Math.Min(r.Width, r.Height) - 8
            If d <= 0 Then Return
            Dim pie As New Rectangle(r.X + (r.Width - d) \ 2, r.Y + (r.Height - d) \ 2, d, d)
            Dim total As Double = s.Points.Sum(Function(p) Math.Abs(p.YValues(0)))
            Dim start As Single = -90
            For i As Integer = 0 To s.Points.Count - 1
                Dim sweep As Single = CSng(If(total > 0, Math.Abs(s.Points(i).YValues(0)) / total * 360, 0))
                If sweep > 0 Then
                    Dim path As New GraphicsPath
                    path.AddPie(pie, start, sweep)
                    PaintPoint(g, s, 0, i, path, regions)
                End If
                start += sweep
            Next
        End Sub

        ' Columns of all series side by side per point, on a value axis with labels in PrimaryYAxis.Format.
        Private Sub PaintColumns(ByVal g As Graphics, ByVal r As Rectangle, ByVal regions As List(Of Tuple(Of GraphicsPath, ChartRegion)))
            Dim values As List(Of Double) = Series.SelectMany(Function(s) s.Points.Select(Function(p) p.YValues(0))).ToList()
            Dim n As Integer = Series.Max(Function(s) s.Points.Count)
            If n = 0 Then Return
            Dim lo As Double = Math.Min(0, values.Min()), hi As Double = Math.Max(0, values.Max())
            If hi = lo Then hi = lo + 1
            Dim stp As Double = Math.Pow(10, Math.Floor(Math.Log10((hi - lo) / 5)))
            Dim f As Double = (hi - lo) / 5 / stp
            stp *= If(f <= 1, 1, If(f <= 2, 2, If(f <= 5, 5, 10)))
            lo = Math.Floor(lo / stp) * stp : hi = Math.Ceiling(hi / stp) * stp
            Dim ticks As New List(Of Double)
            For k As Integer = 0 To CInt((hi - lo) / stp)
                ticks.Add(lo + k * stp)
            Next
            Dim lw As Integer = CInt(ticks.Max(Function(v) g.MeasureString(v.ToString(PrimaryYAxis.Format), Font).Width))
            Dim th As Integer = CInt(Font.GetHeight(g))
            Dim plot As New Rectangle(r.X + lw + 4, r.Y + th \ 2, r.Width - lw - 4, r.Height - th)
            If plot.Width <= 0 OrElse plot.Height <= 0 Then Return
            Dim toY As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - lo) / (hi - lo) * plot.Height)
            Using grid As New Pen(PrimaryYAxis.GridLineType.ForeColor), text As New SolidBrush(PrimaryYAxis.ForeColor), sf As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                For Each v As Double In ticks
                    If PrimaryYAxis.DrawGrid Then g.DrawLine(grid, plot.Left, toY(v), plot.Right, toY(v))
                    g.DrawString(v.ToString(PrimaryYAxis.Format), Font, text, plot.Left - 2, toY(v), sf)
                Next
            End Using
            Using border As New Pen(ChartArea.BorderColor)
                g.DrawRectangle(border, plot)
            End Using
            Dim slot As Single = CSng(plot.Width / n), w As Single = slot * 0.7F / Series.Count
            For si As Integer = 0 To Series.Count - 1
                For i As Integer = 0 To Series(si).Points.Count - 1
                    Dim y0 As Single = toY(0), y1 As Single = toY(Series(si).Points(i).YValues(0))
                    Dim path As New GraphicsPath
                    path.AddRectangle(New RectangleF(plot.Left + slot * i + slot * 0.15F + w * si, Math.Min(y0, y1), w, Math.Abs(y1 - y0)))
                    PaintPoint(g, Series(si), si, i, path, regions)
                Next
            Next
        End Sub

        Private Function PaletteColor(ByVal si As Integer, ByVal i As Integer) As Color
            Return s_palette((si + i) Mod s_palette.Length)
        End Function

        Private Sub PaintPoint(ByVal g As Graphics, ByVal s As ChartSeries, ByVal si As Integer, ByVal i As Integer, ByVal path As GraphicsPath, ByVal regions As List(Of Tuple(Of GraphicsPath, ChartRegion)))
            Dim st As ChartStyleInfo = s.PointStyle(i, PaletteColor(si, i))
            Dim hot As Boolean = regions IsNot Nothing AndAlso AutoHighlight AndAlso s.Style.HighlightInterior IsNot Nothing AndAlso m_hot IsNot Nothing AndAlso m_hot.SeriesIndex = si AndAlso m_hot.PointIndex = i
            Dim state As GraphicsState = g.Save()
            g.SetClip(path, CombineMode.Intersect)
            Dim fill As BrushInfo = If(hot, s.Style.HighlightInterior, st.Interior)
            fill.Fill(g, Rectangle.Ceiling(path.GetBounds()))
            g.Restore(state)
            Using p As New Pen(st.Border.Color, st.Border.Width)
                g.DrawPath(p, path)
            End Using
            If regions IsNot Nothing Then regions.Add(Tuple.Create(path, New ChartRegion(si, i))) Else path.Dispose()
        End Sub

        Private Function HitTest(ByVal pt As Point) As ChartRegion
            Dim hit As Tuple(Of GraphicsPath, ChartRegion) = m_regions.LastOrDefault(Function(r) r.Item1.IsVisible(pt))
            Return If(hit Is Nothing, New ChartRegion(-1, -1), hit.Item2)
        End Function

        ' Raises ChartRegionMouseLeave for the point left and ChartRegionMouseEnter for the point entered
        ' (hit is Nothing off the points), shows the point's tool tip and repaints the highlight.
        Private Sub Hover(ByVal hit As ChartRegion, ByVal pt As Point)
            If m_hot IsNot Nothing Then
                RaiseEvent ChartRegionMouseLeave(Me, New ChartRegionMouseEventArgs(m_hot, pt))
                m_tip.Hide(Me)
            End If
            m_hot = hit
            If hit IsNot Nothing Then
                RaiseEvent ChartRegionMouseEnter(Me, New ChartRegionMouseEventArgs(hit, pt))
                If ShowToolTips Then
                    Dim s As ChartSeries = Series(hit.SeriesIndex)
                    Dim p As ChartPoint = s.Points(hit.PointIndex)
                    m_tip.Show(String.Format(s.PointsToolTipFormat, s.Name, s.Text, If(s.Styles(hit.PointIndex).ToolTip, s.Styles(hit.PointIndex).Text), p.X, p.YValues(0)), Me, pt.X + 12, pt.Y + 16)
                End If
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim hit As ChartRegion = HitTest(e.Location)
            If If(m_hot Is Nothing, hit.IsChartPoint, hit.SeriesIndex <> m_hot.SeriesIndex OrElse hit.PointIndex <> m_hot.PointIndex) Then Hover(If(hit.IsChartPoint, hit, Nothing), e.Location)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If m_hot IsNot Nothing Then Hover(Nothing, Point.Empty)
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            RaiseEvent ChartRegionClick(Me, New ChartRegionMouseEventArgs(HitTest(e.Location), e.Location))
        End Sub
    End Class

End Namespace
