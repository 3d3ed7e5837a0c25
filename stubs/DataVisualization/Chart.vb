' Stand-in for System.Windows.Forms.DataVisualization.Charting.Chart (the MS Chart control), whose
' Mono copy is an empty stub: a Control that draws its titles, legends and chart areas plainly with
' System.Drawing. Each area has its X axis (the points side by side, labelled with their X values),
' a Y axis and, where a series asks for it, a secondary Y axis on the right; column, line and pie
' series are drawn. A DataSource is bound into the series' points when the chart is next drawn.
Namespace Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.FromArgb(65, 140, 240), Color.FromArgb(252, 180, 65),
            Color.FromArgb(224, 64, 10), Color.FromArgb(5, 100, 146), Color.FromArgb(191, 191, 191),
            Color.FromArgb(26, 59, 105), Color.FromArgb(255, 227, 130), Color.FromArgb(18, 156, 221),
            Color.FromArgb(202, 107, 75), Color.FromArgb(0, 92, 219), Color.FromArgb(243, 210, 136)}

        Private m_gradient As GradientStyle
        Private m_dataSource As Object
        Private m_bindPending As Boolean

        Public ReadOnly Property ChartAreas As ChartAreaCollection
        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Legends As LegendCollection
        Public ReadOnly Property Titles As TitleCollection

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or
                     ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            ChartAreas = New ChartAreaCollection(Me)
            Series = New SeriesCollection(Me)
            Legends = New LegendCollection(Me)
            Titles = New TitleCollection(Me)
        End Sub

        ''' <summary>The back colour runs into white in this style.</summary>
        Public Property BackGradientStyle As GradientStyle
            Get
                Return m_gradient
            End Get
            Set(value As GradientStyle)
                m_gradient = value
                Invalidate()
            End Set
        End Property

        ''' <summary>A table or list; each series with YValueMembers gets one point a row.</summary>
        Public Property DataSource As Object
            Get
                Return m_dataSource
            End Get
            Set(value As Object)
                m_dataSource = value
                m_bindPending = value IsNot Nothing
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Private Sub BindData()
            m_bindPending = False
            Dim rows As Object = m_dataSource
            If TypeOf rows Is IListSource Then rows = DirectCast(rows, IListSource).GetList()
            For Each s As Charting.Series In Series
                If s.YValueMembers = "" Then Continue For
                s.Points.Clear()
                For Each row As Object In DirectCast(rows, IEnumerable)
                    Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(row)
                    Dim x As Object = If(s.XValueMember = "", Nothing, props(s.XValueMember).GetValue(row))
                    ' The whole YValueMembers string is used as a single column name, so each
                    ' point gets only one bound Y value; the Chart control reads YValueMembers as
                    ' a comma-separated list of columns for series with several Y values.
                    s.Points.Add(New DataPoint(x, Convert.ToDouble(props(s.YValueMembers).GetValue(row))))
                Next
            Next
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            If m_gradient = GradientStyle.None OrElse r.Width < 1 OrElse r.Height < 1 Then
                MyBase.OnPaintBackground(e)
            ElseIf m_gradient = GradientStyle.Center Then
                Using path As New GraphicsPath()
                    path.AddRectangle(r)
                    Using b As New PathGradientBrush(path) With {.CenterColor = Color.White, .SurroundColors = {BackColor}}
                        e.Graphics.FillRectangle(b, r)
                    End Using
                End Using
            Else
                Dim angle As Single
                Select Case m_gradient
                    Case GradientStyle.TopBottom, GradientStyle.HorizontalCenter : angle = 90
                    Case GradientStyle.DiagonalLeft : angle = 45
                    Case GradientStyle.DiagonalRight : angle = 135
                End Select
                Using b As New LinearGradientBrush(r, BackColor, Color.White, angle)
                    If m_gradient = GradientStyle.HorizontalCenter OrElse m_gradient = GradientStyle.VerticalCenter Then
                        b.SetBlendTriangularShape(0.5F)
                    End If
                    e.Graphics.FillRectangle(b, r)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If m_bindPending Then BindData()
            Dim g As Graphics = e.Graphics
            Dim r As Rectangle = ClientRectangle
            r.Inflate(-6, -6)
            Using centred As New StringFormat With {.Alignment = StringAlignment.Center}
                For Each t As Title In Titles
                    Dim f As Font = If(t.Font, Font)
                    Dim h As Integer = CInt(Math.Ceiling(g.MeasureString(t.Text, f).Height))
                    Using b As New SolidBrush(t.ForeColor)
                        g.DrawString(t.Text, f, b, New RectangleF(r.X, r.Y, r.Width, h), centred)
                    End Using
                    r.Y += h
                    r.Height -= h
                Next
            End Using
            For Each lg As Legend In Legends
                r = DrawLegend(g, lg, r)
            Next
            If ChartAreas.Count = 0 OrElse r.Width < 20 OrElse r.Height < 20 Then Return
            Dim areaHeight As Integer = r.Height \ ChartAreas.Count
            For i As Integer = 0 To ChartAreas.Count - 1
                DrawArea(g, ChartAreas(i), New Rectangle(r.X, r.Y + i * areaHeight, r.Width, areaHeight))
            Next
        End Sub

        Private Function ColorOf(s As Charting.Series) As Color
            Return Palette(Series.IndexOf(s) Mod Palette.Length)
        End Function

        ''' <summary>Draws a legend at its docking edge; returns what is left of r.</summary>
        Private Function DrawLegend(g As Graphics, lg As Legend, r As Rectangle) As Rectangle
            Dim items As List(Of Charting.Series) = Series.Where(Function(s) s.Legend = lg.Name OrElse
                (Legends.Find(s.Legend) Is Nothing AndAlso lg Is Legends(0))).ToList()
            If items.Count = 0 Then Return r
            Dim f As Font = If(lg.Font, Font)
            Dim lineH As Integer = CInt(f.GetHeight(g)) + 4
            Dim widths As List(Of Integer) = items.Select(Function(s) 30 + CInt(g.MeasureString(s.Name, f).Width)).ToList()
            Dim across As Boolean = lg.Docking = Docking.Top OrElse lg.Docking = Docking.Bottom
            Dim titleH As Integer = If(lg.Title = "", 0, lineH)
            Dim w As Integer = If(across, widths.Sum(), widths.Max())
            Dim h As Integer = titleH + If(across, lineH, lineH * items.Count)
            Dim box As New Rectangle(0, 0, w, h)
            Dim slack As Integer = If(across, r.Width - w, r.Height - h)
            Dim offset As Integer = If(lg.Alignment = StringAlignment.Near, 0, If(lg.Alignment = StringAlignment.Center, slack \ 2, slack))
            Select Case lg.Docking
                Case Docking.Top : box.Location = New Point(r.X + offset, r.Y) : r.Y += h : r.Height -= h
                Case Docking.Bottom : box.Location = New Point(r.X + offset, r.Bottom - h) : r.Height -= h
                Case Docking.Left : box.Location = New Point(r.X, r.Y + offset) : r.X += w : r.Width -= w
                Case Else : box.Location = New Point(r.Right - w, r.Y + offset) : r.Width -= w
            End Select
            Using b As New SolidBrush(lg.ForeColor)
                If titleH > 0 Then g.DrawString(lg.Title, f, b, box.X, box.Y)
                Dim x As Integer = box.X, y As Integer = box.Y + titleH
                For i As Integer = 0 To items.Count - 1
                    Using swatch As New SolidBrush(ColorOf(items(i)))
                        If items(i).ChartType = SeriesChartType.Line Then
                            g.FillRectangle(swatch, x + 4, y + lineH \ 2 - 2, 20, 4)
                        Else
                            g.FillRectangle(swatch, x + 8, y + 3, 12, lineH - 6)
                        End If
                    End Using
                    g.DrawString(items(i).Name, f, b, x + 28, y + 2)
                    If across Then x += widths(i) Else y += lineH
                Next
            End Using
            Return r
        End Function

        ''' <summary>Low end, high end and grid step of a Y axis over the given values.</summary>
        Private Shared Function YRange(ax As Axis, values As IEnumerable(Of Double)) As Double()
            Dim lo As Double = ax.Minimum, hi As Double = ax.Maximum
            Dim vmin As Double = 0, vmax As Double = 0
            For Each v As Double In values
                vmin = Math.Min(vmin, v)
                vmax = Math.Max(vmax, v)
            Next
            If Double.IsNaN(lo) Then lo = vmin
            If Double.IsNaN(hi) Then hi = Math.Max(vmax, lo)
            If hi <= lo Then hi = lo + 1
            Dim stepSize As Double = ax.MajorGrid.Interval
            If Double.IsNaN(stepSize) OrElse stepSize <= 0 Then
                Dim raw As Double = (hi - lo) / 5
                Dim mag As Double = Math.Pow(10, Math.Floor(Math.Log10(raw)))
                Dim n As Double = raw / mag
                stepSize = If(n <= 1, 1, If(n <= 2, 2, If(n <= 5, 5, 10))) * mag
            End If
            If Double.IsNaN(ax.Minimum) Then lo = Math.Floor(lo / stepSize) * stepSize
            If Double.IsNaN(ax.Maximum) Then hi = Math.Ceiling(hi / stepSize) * stepSize
            Return {lo, hi, stepSize}
        End Function

        Private Shared Function XLabel(p As DataPoint, position As Integer) As String
            If p.XValue Is Nothing OrElse TypeOf p.XValue Is DBNull Then Return position.ToString()
            If TypeOf p.XValue Is Date Then Return DirectCast(p.XValue, Date).ToShortDateString()
            Return p.XValue.ToString()
        End Function

        Private Sub DrawArea(g As Graphics, area As ChartArea, r As Rectangle)
            Dim inArea As List(Of Charting.Series) = Series.Where(Function(s) s.ChartArea = area.Name OrElse
                (ChartAreas.Find(s.ChartArea) Is Nothing AndAlso area Is ChartAreas(0))).ToList()
            Dim pie As Charting.Series = inArea.FirstOrDefault(Function(s) s.ChartType = SeriesChartType.Pie)
            If pie IsNot Nothing Then
                DrawPie(g, pie, r)
                Return
            End If
            Dim primary As List(Of Charting.Series) = inArea.Where(Function(s) s.YAxisType = AxisType.Primary).ToList()
            Dim secondary As List(Of Charting.Series) = inArea.Where(Function(s) s.YAxisType = AxisType.Secondary).ToList()
            Dim y1 As Double() = YRange(area.AxisY, primary.SelectMany(Function(s) s.Points.Select(Function(p) p.YValue)))
            Dim y2 As Double() = YRange(area.AxisY2, secondary.SelectMany(Function(s) s.Points.Select(Function(p) p.YValue)))
            Dim longest As Charting.Series = inArea.OrderByDescending(Function(s) s.Points.Count).FirstOrDefault()
            Dim n As Integer = If(longest Is Nothing, 0, longest.Points.Count)

            ' Room for the labels: Y values on the left (and right), X labels below, turned by the angle.
            Dim f As Font = Font
            Dim textH As Single = f.GetHeight(g)
            Dim yLabels As Func(Of Double(), Single) = Function(y) Math.Max(g.MeasureString(Math.Round(y(0), 6).ToString(), f).Width,
                                                                            g.MeasureString(Math.Round(y(1), 6).ToString(), f).Width)
            Dim leftW As Integer = CInt(yLabels(y1)) + 8
            Dim rightW As Integer = If(secondary.Count > 0, CInt(yLabels(y2)) + 8, 10)
            Dim xAx As Axis = area.AxisX
            Dim gridStep As Double = xAx.MajorGrid.Interval
            If Double.IsNaN(gridStep) OrElse gridStep <= 0 Then gridStep = Math.Max(1, Math.Ceiling(n / 10))
            Dim labelStep As Double = xAx.LabelStyle.Interval
            If Double.IsNaN(labelStep) OrElse labelStep <= 0 Then labelStep = gridStep
            Dim labelW As Single = 0
            For i As Integer = 0 To n - 1
                labelW = Math.Max(labelW, g.MeasureString(XLabel(longest.Points(i), i + 1), f).Width)
            Next
            Dim turn As Double = xAx.LabelStyle.Angle * Math.PI / 180
            Dim bottomH As Integer = CInt(Math.Abs(labelW * Math.Sin(turn)) + textH) + 6
            Dim plot As New Rectangle(r.X + leftW, r.Y + 6, r.Width - leftW - rightW, r.Height - bottomH - 6)
            If plot.Width < 10 OrElse plot.Height < 10 Then Return
            If Not area.BackColor.IsEmpty Then
                Using b As New SolidBrush(area.BackColor)
                    g.FillRectangle(b, plot)
                End Using
            End If

            Dim slot As Single = plot.Width / CSng(Math.Max(n, 1))
            ' Point i of every series sits in slot i (centre at position i, counting from 1)
            ' whatever its X value, which only labels the slot; the Chart control places numeric
            ' and date X values at their value unless the series is X-value indexed.
            Dim xAt As Func(Of Double, Single) = Function(position) CSng(plot.X + (position - 0.5) * slot)
            Using gridPen As New Pen(Color.LightGray), axisPen As New Pen(Color.Black), text As New SolidBrush(Color.Black),
                  right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center},
                  left As New StringFormat With {.LineAlignment = StringAlignment.Center}
                ' Y axes: grid lines, ticks and values every step from the low end.
                For Each pair In {Tuple.Create(area.AxisY, y1, True), Tuple.Create(area.AxisY2, y2, False)}
                    If Not pair.Item3 AndAlso secondary.Count = 0 Then Continue For
                    Dim ax As Axis = pair.Item1, y As Double() = pair.Item2
                    For k As Integer = 0 To CInt(Math.Floor((y(1) - y(0)) / y(2) + 0.000001))
                        Dim v As Double = y(0) + k * y(2)
                        Dim py As Single = CSng(plot.Bottom - (v - y(0)) / (y(1) - y(0)) * plot.Height)
                        If ax.MajorGrid.Enabled Then g.DrawLine(gridPen, plot.X, py, plot.Right, py)
                        Dim edge As Integer = If(pair.Item3, plot.X, plot.Right)
                        If ax.MajorTickMark.Enabled Then g.DrawLine(axisPen, edge - 3, py, edge + 3, py)
                        If pair.Item3 Then
                            g.DrawString(Math.Round(v, 6).ToString(), f, text, New RectangleF(r.X, py - textH, leftW - 4, 2 * textH), right)
                        Else
                            g.DrawString(Math.Round(v, 6).ToString(), f, text, New RectangleF(plot.Right + 4, py - textH, rightW, 2 * textH), left)
                        End If
                    Next
                Next
                ' X axis: grid lines and ticks every gridStep points, labels every labelStep points.
                For position As Double = 1 To n Step gridStep
                    Dim px As Single = xAt(position)
                    If xAx.MajorGrid.Enabled Then g.DrawLine(gridPen, px, plot.Y, px, plot.Bottom)
                    If xAx.MajorTickMark.Enabled Then g.DrawLine(axisPen, px, plot.Bottom, px, plot.Bottom + 4)
                Next
                For position As Double = 1 To n Step labelStep
                    Dim label As String = XLabel(longest.Points(CInt(Math.Round(position)) - 1), CInt(Math.Round(position)))
                    Dim size As SizeF = g.MeasureString(label, f)
                    Dim saved As Matrix = g.Transform
                    g.TranslateTransform(xAt(Math.Round(position)), plot.Bottom + 6)
                    If xAx.LabelStyle.Angle = 0 Then
                        g.DrawString(label, f, text, -size.Width / 2, 0)
                    Else
                        g.RotateTransform(xAx.LabelStyle.Angle)
                        g.DrawString(label, f, text, -size.Width, -size.Height / 2)
                    End If
                    g.Transform = saved
                Next
                g.DrawLine(axisPen, plot.X, plot.Y, plot.X, plot.Bottom)
                g.DrawLine(axisPen, plot.X, plot.Bottom, plot.Right, plot.Bottom)
                If secondary.Count > 0 Then g.DrawLine(axisPen, plot.Right, plot.Y, plot.Right, plot.Bottom)
            End Using

            ' The series: columns side by side in each point's slot, lines through the slot centres.
            Dim saveClip As Region = g.Clip
            g.IntersectClip(plot)
            Dim columns As List(Of Charting.Series) = inArea.Where(Function(s) s.ChartType = SeriesChartType.Column).ToList()
            For Each s As Charting.Series In inArea
                Dim y As Double() = If(s.YAxisType = AxisType.Primary, y1, y2)
                Dim yAt As Func(Of Double, Single) = Function(v) CSng(plot.Bottom - (v - y(0)) / (y(1) - y(0)) * plot.Height)
                If s.ChartType = SeriesChartType.Line Then
                    If s.Points.Count < 2 Then Continue For
                    Dim pts As PointF() = s.Points.Select(Function(p, i) New PointF(xAt(i + 1), yAt(p.YValue))).ToArray()
                    Using pen As New Pen(ColorOf(s), s.BorderWidth)
                        g.DrawLines(pen, pts)
                    End Using
                Else
                    Dim width As Single = slot * 0.8F / columns.Count
                    Dim baseY As Single = yAt(Math.Min(Math.Max(0, y(0)), y(1)))
                    Using b As New SolidBrush(ColorOf(s))
                        For i As Integer = 0 To s.Points.Count - 1
                            Dim x As Single = xAt(i + 1) - slot * 0.4F + columns.IndexOf(s) * width
                            Dim top As Single = yAt(s.Points(i).YValue)
                            g.FillRectangle(b, x, Math.Min(top, baseY), Math.Max(width, 1), Math.Abs(baseY - top))
                        Next
                    End Using
                End If
            Next
            g.Clip = saveClip
        End Sub

        Private Sub DrawPie(g As Graphics, s As Charting.Series, r As Rectangle)
            Dim total As Double = s.Points.Sum(Function(p) Math.Abs(p.YValue))
            If total <= 0 Then Return
            Dim side As Integer = Math.Min(r.Width, r.Height) - 10
            Dim circle As New Rectangle(r.X + (r.Width - side) \ 2, r.Y + (r.Height - side) \ 2, side, side)
            Dim start As Single = 0
            For i As Integer = 0 To s.Points.Count - 1
                Dim sweep As Single = CSng(Math.Abs(s.Points(i).YValue) / total * 360)
                Using b As New SolidBrush(Palette(i Mod Palette.Length))
                    g.FillPie(b, circle, start, sweep)
                End Using
                start += sweep
            Next
        End Sub

    End Class

End Namespace
