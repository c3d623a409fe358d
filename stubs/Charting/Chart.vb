' Stand-in for the framework's chart control (System.Windows.Forms.DataVisualization.Charting), which Mono lacks.
' A Control that draws its titles, its first chart area (axes with ticks, labels and grids, linear or logarithmic),
' its series (points, lines and columns in their colours), its legends and its text notes with GDI+, on the screen and,
' through Printing.PrintPaint, into any Graphics (a printed page or a bitmap). 3-D columns are drawn flat.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New ChartAreaCollection
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Legends As New LegendCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public ReadOnly Property Annotations As New AnnotationCollection
        Public ReadOnly Property Printing As PrintingManager

        ' The colours of series that set none, taken in turn by their place in the chart.
        Private Shared ReadOnly palette() As Color = {Color.RoyalBlue, Color.OrangeRed, Color.ForestGreen, Color.DarkOrchid,
            Color.Goldenrod, Color.Teal, Color.Crimson, Color.SaddleBrown, Color.SlateGray, Color.DeepPink}
        Private Shared ReadOnly textFont As New Font("Microsoft Sans Serif", 8)

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
            ChartAreas.Chart = Me
            Series.Chart = Me
            Legends.Chart = Me
            Titles.Chart = Me
            Annotations.Chart = Me
            Printing = New PrintingManager(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        ''' <summary>Draws the whole chart into bounds on g.</summary>
        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            Dim state As GraphicsState = g.Save()
            g.SmoothingMode = SmoothingMode.AntiAlias
            Using back As New SolidBrush(BackColor)
                g.FillRectangle(back, bounds)
            End Using
            Dim ink As New Lettering(g)
            Dim px As Single = ink.Px
            Dim pad As Single = 6 * px
            Dim area As RectangleF = bounds
            area.Inflate(-pad, -pad)

            ' Titles, one under another, centred across the top.
            Dim top As Single = area.Top
            For Each t In Titles
                If t.Text <> "" Then
                    ink.Write(t.Text, t.Font, area.Left + area.Width / 2, top, StringAlignment.Center)
                    top += ink.Measure(t.Text, t.Font).Height
                End If
            Next

            ' Legends, one under another, at the right; a legend with no series in it is not drawn.
            Dim legendWidth As Single = 0
            For Each lg In Legends
                For Each s In LegendMembers(lg)
                    legendWidth = Math.Max(legendWidth, ink.Measure(LegendLabel(s), lg.Font).Width + 32 * px)
                Next
            Next
            Dim legendTop As Single = top + pad
            For Each lg In Legends
                Dim members = LegendMembers(lg)
                If members.Count = 0 Then Continue For
                Dim lineHeight As Single = ink.Measure("0", lg.Font).Height
                Dim box As New RectangleF(area.Right - legendWidth, legendTop, legendWidth, members.Count * lineHeight + 2 * px * 3)
                Using frame As New Pen(Color.Gray, px)
                    g.DrawRectangle(frame, box.X, box.Y, box.Width, box.Height)
                End Using
                Dim y As Single = box.Top + 3 * px
                For Each s In members
                    DrawSample(g, s, New RectangleF(box.Left + 4 * px, y, 20 * px, lineHeight), px)
                    ink.Write(LegendLabel(s), lg.Font, box.Left + 28 * px, y, StringAlignment.Near)
                    y += lineHeight
                Next
                legendTop = box.Bottom + pad
            Next

            If ChartAreas.Count > 0 Then
                Dim right As Single = If(legendWidth > 0, area.Right - legendWidth - pad, area.Right)
                DrawArea(g, ink, ChartAreas(0), RectangleF.FromLTRB(area.Left, top + pad, right, area.Bottom))
                ' Notes are placed on the axes as just drawn.
                For Each note In Annotations
                    note.Draw(ink, bounds)
                Next
            End If
            g.Restore(state)
        End Sub

        Private Function SeriesColor(s As Series) As Color
            If Not s.Color.IsEmpty Then Return s.Color
            Return palette(Series.IndexOf(s) Mod palette.Length)
        End Function

        Private Function LegendMembers(lg As Legend) As List(Of Series)
            Dim first As Boolean = Legends.IndexOf(lg) = 0
            Return Series.Where(Function(s) s.Legend = lg.Name OrElse (first AndAlso Not Legends.Any(Function(l) l.Name = s.Legend))).ToList()
        End Function

        Private Shared Function LegendLabel(s As Series) As String
            Return If(s.LegendText <> "", s.LegendText, s.Name)
        End Function

        Private Function SeriesPen(s As Series) As Pen
            Dim p As New Pen(SeriesColor(s), Math.Max(1, s.BorderWidth))
            If s.BorderDashStyle = ChartDashStyle.Dash Then p.DashStyle = DashStyle.Dash
            Return p
        End Function

        ' The legend's picture of a series: its mark, its line or its column colour.
        Private Sub DrawSample(g As Graphics, s As Series, box As RectangleF, px As Single)
            Dim midY As Single = box.Top + box.Height / 2
            Select Case s.ChartType
                Case SeriesChartType.Point
                    Using b As New SolidBrush(SeriesColor(s))
                        g.FillEllipse(b, box.Left + box.Width / 2 - 3.5F * px, midY - 3.5F * px, 7 * px, 7 * px)
                    End Using
                Case SeriesChartType.Bar
                    Using b As New SolidBrush(SeriesColor(s))
                        g.FillRectangle(b, box.Left + 4 * px, midY - 4 * px, box.Width - 8 * px, 8 * px)
                    End Using
                Case Else
                    Using p As Pen = SeriesPen(s)
                        g.DrawLine(p, box.Left, midY, box.Right, midY)
                    End Using
            End Select
        End Sub

        ' Sets an axis' range and label step from its Minimum, Maximum and Interval, or from the data where unset.
        Private Shared Sub SetRange(axis As Axis, list As List(Of Series))
            axis.Labels.Clear()
            Dim values As New List(Of Double)
            For Each s In list
                For Each p In s.Points
                    Dim v As Double = axis.Scale(If(axis.IsX, p.XValue, p.YValues(0)))
                    If Not Double.IsNaN(v) AndAlso Not Double.IsInfinity(v) Then values.Add(v)
                    If axis.IsX AndAlso p.AxisLabel <> "" Then axis.Labels(CInt(p.XValue)) = p.AxisLabel
                Next
            Next
            Dim low As Double = axis.Scale(axis.Minimum)
            Dim high As Double = axis.Scale(axis.Maximum)
            Dim dataLow As Double = If(values.Count > 0, values.Min, 0)
            Dim dataHigh As Double = If(values.Count > 0, values.Max, 1)
            If axis.Labels.Count > 0 Then
                ' Named points stand at 1, 2, 3 ... with half a step of room at each end.
                If Double.IsNaN(low) Then low = 0.5
                If Double.IsNaN(high) Then high = dataHigh + 0.5
                axis.StepSize = If(axis.Interval > 0, axis.Interval, 1)
            ElseIf axis.IsLogarithmic Then
                ' A logarithmic range runs over whole powers; a step of 1 is one power.
                If Double.IsNaN(low) Then low = Math.Floor(dataLow)
                If Double.IsNaN(high) Then high = Math.Ceiling(dataHigh)
                axis.StepSize = If(axis.Interval > 0, axis.Interval, 1)
            Else
                If Double.IsNaN(low) Then low = Math.Min(0, dataLow)
                If Double.IsNaN(high) Then high = dataHigh
                If high <= low Then high = low + 1
                axis.StepSize = If(axis.Interval > 0, axis.Interval, NiceStep((high - low) / 5))
                ' An open end is rounded out to a whole step.
                If Double.IsNaN(axis.Minimum) Then low = Math.Floor(low / axis.StepSize) * axis.StepSize
                If Double.IsNaN(axis.Maximum) Then high = Math.Ceiling(high / axis.StepSize) * axis.StepSize
            End If
            If Double.IsNaN(low) OrElse Double.IsNaN(high) OrElse high <= low Then high = low + 1
            axis.Low = low
            axis.High = high
        End Sub

        ' 1, 2 or 5 times a power of ten, at least rough.
        Private Shared Function NiceStep(rough As Double) As Double
            Dim power As Double = 10 ^ Math.Floor(Math.Log10(rough))
            For Each m In {1, 2, 5, 10}
                If m * power >= rough Then Return m * power
            Next
            Return 10 * power
        End Function

        ' The places (on the axis' scale) of marks every interval across the range.
        Private Shared Function Marks(axis As Axis, interval As Double) As List(Of Double)
            Dim list As New List(Of Double)
            If interval <= 0 OrElse Double.IsNaN(interval) Then Return list
            Dim v As Double = Math.Ceiling(axis.Low / interval - 0.000000001) * interval
            Do While v <= axis.High + interval * 0.000000001 AndAlso list.Count < 2000
                list.Add(v)
                v += interval
            Loop
            Return list
        End Function

        ' Minor marks: 2 to 9 of each power on a logarithmic axis, else every interval (a fifth of a step when 0).
        Private Shared Function MinorMarks(axis As Axis, interval As Double) As List(Of Double)
            If Not axis.IsLogarithmic Then Return Marks(axis, If(interval > 0, interval, axis.StepSize / 5))
            Dim list As New List(Of Double)
            For power As Integer = CInt(Math.Floor(axis.Low)) To CInt(Math.Ceiling(axis.High))
                For k As Integer = 2 To CInt(axis.LogarithmBase) - 1
                    Dim v As Double = power + Math.Log(k, axis.LogarithmBase)
                    If v >= axis.Low AndAlso v <= axis.High Then list.Add(v)
                Next
            Next
            Return list
        End Function

        Private Shared Function LabelText(axis As Axis, v As Double) As String
            If axis.Labels.Count > 0 Then
                Dim text As String = Nothing
                axis.Labels.TryGetValue(CInt(Math.Round(v)), text)
                Return text
            End If
            If axis.IsLogarithmic Then v = axis.LogarithmBase ^ v
            Return Math.Round(v, 9).ToString("G10")
        End Function

        ' The pixel of a place on the axis' scale.
        Private Shared Function At(axis As Axis, v As Double) As Single
            Dim f As Double = (v - axis.Low) / (axis.High - axis.Low)
            If axis.IsX Then Return CSng(axis.PixelStart + f * axis.PixelLength)
            Return CSng(axis.PixelStart + axis.PixelLength - f * axis.PixelLength)
        End Function

        Private Sub DrawArea(g As Graphics, ink As Lettering, ca As ChartArea, box As RectangleF)
            Dim px As Single = ink.Px
            Dim list As List(Of Series) = Series.ToList()
            Dim ax As Axis = ca.AxisX
            Dim ay As Axis = ca.AxisY
            SetRange(ax, list)
            SetRange(ay, list)
            Dim xLabels As List(Of Double) = Marks(ax, ax.StepSize)
            Dim yLabels As List(Of Double) = Marks(ay, ay.StepSize)
            Dim lineHeight As Single = ink.Measure("0", textFont).Height
            Dim labelWidth As Single = 0
            For Each v In yLabels
                labelWidth = Math.Max(labelWidth, ink.Measure(LabelText(ay, v), textFont).Width)
            Next
            Dim tick As Single = 5 * px
            Dim pad As Single = 4 * px
            Dim lastWidth As Single = If(xLabels.Count > 0, ink.Measure(LabelText(ax, xLabels.Last), textFont).Width / 2, 0)
            Dim plot As RectangleF = RectangleF.FromLTRB(
                box.Left + If(ay.Title <> "", lineHeight + pad, 0) + labelWidth + tick + pad,
                box.Top + lineHeight / 2,
                box.Right - lastWidth,
                box.Bottom - If(ax.Title <> "", lineHeight + pad, 0) - lineHeight - tick - pad)
            If plot.Width < 10 OrElse plot.Height < 10 Then Exit Sub
            ax.PixelStart = plot.Left
            ax.PixelLength = plot.Width
            ay.PixelStart = plot.Top
            ay.PixelLength = plot.Height

            ' Grids: minor under major.
            Using minorPen As New Pen(Color.Gainsboro, px), majorPen As New Pen(Color.Silver, px)
                If ax.MinorGrid.Enabled Then
                    For Each v In MinorMarks(ax, ax.MinorGrid.Interval) : g.DrawLine(minorPen, At(ax, v), plot.Top, At(ax, v), plot.Bottom) : Next
                End If
                If ay.MinorGrid.Enabled Then
                    For Each v In MinorMarks(ay, ay.MinorGrid.Interval) : g.DrawLine(minorPen, plot.Left, At(ay, v), plot.Right, At(ay, v)) : Next
                End If
                If ax.MajorGrid.Enabled Then
                    For Each v In Marks(ax, If(ax.MajorGrid.Interval > 0, ax.MajorGrid.Interval, ax.StepSize)) : g.DrawLine(majorPen, At(ax, v), plot.Top, At(ax, v), plot.Bottom) : Next
                End If
                If ay.MajorGrid.Enabled Then
                    For Each v In Marks(ay, If(ay.MajorGrid.Interval > 0, ay.MajorGrid.Interval, ay.StepSize)) : g.DrawLine(majorPen, plot.Left, At(ay, v), plot.Right, At(ay, v)) : Next
                End If
            End Using

            ' Series, kept inside the plot.
            Dim inner As GraphicsState = g.Save()
            g.SetClip(plot, CombineMode.Intersect)
            Dim bars As List(Of Series) = list.Where(Function(s) s.ChartType = SeriesChartType.Bar).ToList()
            For Each s In list
                Select Case s.ChartType
                    Case SeriesChartType.Point
                        Using b As New SolidBrush(SeriesColor(s))
                            For Each p In s.Points
                                Dim x As Single = ax.ToPixel(p.XValue)
                                Dim y As Single = ay.ToPixel(p.YValues(0))
                                If Not Single.IsNaN(x) AndAlso Not Single.IsNaN(y) Then g.FillEllipse(b, x - 3.5F * px, y - 3.5F * px, 7 * px, 7 * px)
                            Next
                        End Using
                    Case SeriesChartType.Line, SeriesChartType.Spline
                        ' A value that the axis cannot show (0 on a logarithmic axis) breaks the line.
                        Using pen As Pen = SeriesPen(s)
                            Dim run As New List(Of PointF)
                            For Each p In s.Points
                                Dim x As Single = ax.ToPixel(p.XValue)
                                Dim y As Single = ay.ToPixel(p.YValues(0))
                                If Single.IsNaN(x) OrElse Single.IsNaN(y) Then
                                    If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                                    run.Clear()
                                Else
                                    run.Add(New PointF(x, y))
                                End If
                            Next
                            If run.Count > 1 Then g.DrawLines(pen, run.ToArray())
                        End Using
                    Case SeriesChartType.Bar
                        ' Columns of the bar series stand side by side at each X, from zero (or the foot of the
                        ' axis) up to the value; PixelPointWidth sets their width, else they share 60% of a step.
                        Dim width As Single = Val(s("PixelPointWidth")) * px
                        If width <= 0 Then width = CSng(0.6 * plot.Width / (ax.High - ax.Low) / bars.Count)
                        Dim offset As Single = (bars.IndexOf(s) - (bars.Count - 1) / 2.0F) * width
                        Dim foot As Single = If(ay.IsLogarithmic OrElse ay.Low > 0, plot.Bottom, ay.ToPixel(0))
                        Using b As New SolidBrush(SeriesColor(s))
                            For Each p In s.Points
                                Dim x As Single = ax.ToPixel(p.XValue) + offset
                                Dim y As Single = ay.ToPixel(p.YValues(0))
                                If Not Single.IsNaN(x) AndAlso Not Single.IsNaN(y) Then
                                    g.FillRectangle(b, x - width / 2, Math.Min(y, foot), width, Math.Abs(foot - y))
                                End If
                            Next
                        End Using
                End Select
            Next
            g.Restore(inner)

            ' The frame, the tick marks and the labels.
            Using frame As New Pen(Color.Black, px)
                g.DrawRectangle(frame, plot.X, plot.Y, plot.Width, plot.Height)
                If ax.MinorTickMark.Enabled Then
                    For Each v In MinorMarks(ax, ax.MinorTickMark.Interval) : g.DrawLine(frame, At(ax, v), plot.Bottom, At(ax, v), plot.Bottom + tick / 2) : Next
                End If
                If ay.MinorTickMark.Enabled Then
                    For Each v In MinorMarks(ay, ay.MinorTickMark.Interval) : g.DrawLine(frame, plot.Left - tick / 2, At(ay, v), plot.Left, At(ay, v)) : Next
                End If
                If ax.MajorTickMark.Enabled Then
                    For Each v In Marks(ax, If(ax.MajorTickMark.Interval > 0, ax.MajorTickMark.Interval, ax.StepSize)) : g.DrawLine(frame, At(ax, v), plot.Bottom, At(ax, v), plot.Bottom + tick) : Next
                End If
                If ay.MajorTickMark.Enabled Then
                    For Each v In Marks(ay, If(ay.MajorTickMark.Interval > 0, ay.MajorTickMark.Interval, ay.StepSize)) : g.DrawLine(frame, plot.Left - tick, At(ay, v), plot.Left, At(ay, v)) : Next
                End If
            End Using
            For Each v In xLabels
                ink.Write(LabelText(ax, v), textFont, At(ax, v), plot.Bottom + tick, StringAlignment.Center)
            Next
            For Each v In yLabels
                ink.Write(LabelText(ay, v), textFont, plot.Left - tick - px, At(ay, v) - lineHeight / 2, StringAlignment.Far)
            Next

            ' Axis titles: X under its labels, Y turned to read upwards at the left.
            If ax.Title <> "" Then
                ink.Write(ax.Title, textFont, AlongAxis(ax.TitleAlignment, plot.Left, plot.Width), plot.Bottom + tick + lineHeight + pad, ax.TitleAlignment)
            End If
            If ay.Title <> "" Then
                Dim turned As GraphicsState = g.Save()
                g.TranslateTransform(box.Left, plot.Top + plot.Height / 2)
                g.RotateTransform(-90)
                ink.Write(ay.Title, textFont, AlongAxis(ay.TitleAlignment, -plot.Height / 2, plot.Height), 0, ay.TitleAlignment)
                g.Restore(turned)
            End If
        End Sub

        ' Where a title aligned Near, Center or Far starts along a side that begins at start.
        Private Shared Function AlongAxis(alignment As StringAlignment, start As Single, length As Single) As Single
            If alignment = StringAlignment.Near Then Return start
            If alignment = StringAlignment.Far Then Return start + length
            Return start + length / 2
        End Function
    End Class

    ''' <summary>Writes and measures the chart's text in one Graphics. On a printed page libgdiplus measures text in
    ''' 96-dpi pixels and places it in points, whatever the page unit; so each line is measured with a correction, placed
    ''' by the chart itself and written at the origin of a transform moved to its place, which puts it right everywhere.</summary>
    Friend Class Lettering
        Private ReadOnly g As Graphics
        Private ReadOnly scale As Single
        ' One screen pixel (1/96 inch) in the units of g, so that marks keep their size on a printed page.
        Friend ReadOnly Px As Single

        Friend Sub New(g As Graphics)
            Me.g = g
            Dim font As New Font("Microsoft Sans Serif", 8)
            If g.PageUnit = GraphicsUnit.Pixel Then
                Px = g.DpiX / 96 / g.PageScale
            Else
                Px = font.GetHeight(g) / font.GetHeight(96)
            End If
            If Single.IsNaN(Px) OrElse Px <= 0 Then Px = 1
            scale = Px * font.GetHeight(96) / font.GetHeight(g)
            If Single.IsNaN(scale) OrElse scale <= 0 Then scale = 1
        End Sub

        Friend Function Measure(text As String, font As Font) As SizeF
            Dim lines() As String = Split(text)
            Dim width As Single = 0
            For Each line In lines
                width = Math.Max(width, g.MeasureString(line, font).Width * scale)
            Next
            Return New SizeF(width, lines.Length * g.MeasureString("I", font).Height * scale)
        End Function

        ''' <summary>Writes text from y down, each line aligned on x: Near starts there, Center is centred, Far ends there.</summary>
        Friend Sub Write(text As String, font As Font, x As Single, y As Single, alignment As StringAlignment)
            Dim lineHeight As Single = g.MeasureString("I", font).Height * scale
            For Each line In Split(text)
                Dim width As Single = g.MeasureString(line, font).Width * scale
                Dim left As Single = x
                If alignment = StringAlignment.Center Then left -= width / 2
                If alignment = StringAlignment.Far Then left -= width
                Dim state As GraphicsState = g.Save()
                g.TranslateTransform(left, y)
                g.DrawString(line, font, Brushes.Black, 0, 0)
                g.Restore(state)
                y += lineHeight
            Next
        End Sub

        Private Shared Function Split(text As String) As String()
            Return text.Replace(vbCrLf, vbLf).Split(CChar(vbLf))
        End Function
    End Class

    ''' <summary>Draws the chart into a Graphics other than its own, such as a printed page or a bitmap.</summary>
    Public Class PrintingManager
        Private ReadOnly chart As Chart
        Friend Sub New(chart As Chart)
            Me.chart = chart
        End Sub

        Public Sub PrintPaint(graphics As Graphics, position As Rectangle)
            chart.Draw(graphics, position)
        End Sub
    End Class

End Namespace
