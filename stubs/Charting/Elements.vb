' Stand-in for the framework's chart control (System.Windows.Forms.DataVisualization.Charting), which Mono lacks.
' The chart's parts that the program's forms name: chart areas with their axes, series with their points, legends,
' titles, text notes, the collections that hold them and the enums that the forms and designers set. Only the members
' that the program uses are here. Chart.vb draws them.
Imports System.Collections.ObjectModel

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Spline
        ' Columns standing on the X axis, those of several series side by side.
        Bar
    End Enum

    Public Enum ChartDashStyle
        Solid
        Dash
    End Enum

    Public Enum TextOrientation
        Auto
        Rotated270
    End Enum

    ''' <summary>A list of named chart parts that can be found by name and that redraws its chart when it changes.</summary>
    Public MustInherit Class NamedCollection(Of T As {NamedElement, New})
        Inherits Collection(Of T)
        Friend Chart As Chart

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                For Each entry In Me
                    If entry.Name = name Then Return entry
                Next
                Throw New ArgumentException("The chart has no element named '" & name & "'.")
            End Get
        End Property

        ''' <summary>Adds a new part with this name and returns it.</summary>
        Public Overloads Function Add(name As String) As T
            Dim entry As New T With {.Name = name}
            Add(entry)
            Return entry
        End Function

        Protected Overrides Sub InsertItem(index As Integer, entry As T)
            ' Names identify the parts, so a second part of the same name is refused.
            For Each other In Me
                If other.Name = entry.Name Then Throw New ArgumentException("A chart element named '" & entry.Name & "' already exists.")
            Next
            MyBase.InsertItem(index, entry)
            Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Changed()
        End Sub
        Private Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class ChartAreaCollection
        Inherits NamedCollection(Of ChartArea)
    End Class

    Public Class SeriesCollection
        Inherits NamedCollection(Of Series)
    End Class

    Public Class LegendCollection
        Inherits NamedCollection(Of Legend)
    End Class

    Public Class TitleCollection
        Inherits NamedCollection(Of Title)
    End Class

    Public Class AnnotationCollection
        Inherits Collection(Of Annotation)
        Friend Chart As Chart
        Protected Overrides Sub InsertItem(index As Integer, item As Annotation)
            MyBase.InsertItem(index, item)
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    ''' <summary>A chart part that its collection finds by name.</summary>
    Public MustInherit Class NamedElement
        Public Property Name As String = ""
    End Class

    Public Class ChartArea
        Inherits NamedElement
        Public ReadOnly Property AxisX As New Axis(True)
        Public ReadOnly Property AxisY As New Axis(False)
        ' The columns are drawn flat even when 3-D is asked for.
        Public ReadOnly Property Area3DStyle As New ChartArea3DStyle
    End Class

    Public Class ChartArea3DStyle
        Public Property Enable3D As Boolean
    End Class

    Public Class TickMark
        Public Property Enabled As Boolean
        ' 0 follows the axis: major marks sit at the axis interval, minor ones at a fifth of it (or at 2..9 of each
        ' decade on a logarithmic axis).
        Public Property Interval As Double
        Friend Sub New(enabled As Boolean)
            Me.Enabled = enabled
        End Sub
    End Class

    Public Class Grid
        Public Property Enabled As Boolean
        ' 0 follows the axis, as for tick marks.
        Public Property Interval As Double
        Friend Sub New(enabled As Boolean)
            Me.Enabled = enabled
        End Sub
    End Class

    Public Class Axis
        Friend ReadOnly IsX As Boolean
        Public Property IsLogarithmic As Boolean
        Public Property LogarithmBase As Double = 10
        ' NaN lets the chart take the range from the data.
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        ' 0 lets the chart choose the spacing of the labels.
        Public Property Interval As Double
        Public Property Title As String = ""
        Public Property TitleAlignment As StringAlignment = StringAlignment.Center
        ' The X axis' title is written across and the Y axis' turned to read upwards, whichever is set.
        Public Property TextOrientation As TextOrientation = TextOrientation.Auto
        Public ReadOnly Property MajorTickMark As New TickMark(True)
        Public ReadOnly Property MinorTickMark As New TickMark(False)
        Public ReadOnly Property MajorGrid As New Grid(True)
        Public ReadOnly Property MinorGrid As New Grid(False)

        ' Set by Chart while it draws: the range on the axis's own scale (exponents on a log axis), the step between
        ' labels on that scale, the labels of an axis of named points, and the pixels that the range spans.
        Friend Low, High, StepSize As Double
        Friend Labels As New Dictionary(Of Integer, String)
        Friend PixelStart, PixelLength As Single

        Friend Sub New(isX As Boolean)
            Me.IsX = isX
        End Sub

        Friend Function Scale(value As Double) As Double
            If IsLogarithmic Then
                If value <= 0 Then Return Double.NaN
                Return Math.Log(value, LogarithmBase)
            End If
            Return value
        End Function

        ''' <summary>The pixel (x or y) of a value on this axis, as last drawn.</summary>
        Friend Function ToPixel(value As Double) As Single
            Dim f As Double = (Scale(value) - Low) / (High - Low)
            ' Values far outside the range are held near it so that GDI+ gets coordinates it can draw.
            f = Math.Max(-10, Math.Min(11, f))
            If IsX Then Return CSng(PixelStart + f * PixelLength)
            Return CSng(PixelStart + PixelLength - f * PixelLength)
        End Function
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
        ' A point added with text for its X is placed by its position in the series and labelled with the text.
        Public Property AxisLabel As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        ''' <summary>Adds a point; an X given as text names the point instead of placing it.</summary>
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Dim point As New DataPoint With {.YValues = {Convert.ToDouble(yValue)}}
            If TypeOf xValue Is String Then
                point.AxisLabel = xValue
                point.XValue = Count + 1
            Else
                point.XValue = Convert.ToDouble(xValue)
            End If
            Add(point)
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Inherits NamedElement
        Private ReadOnly properties As New Dictionary(Of String, String)
        ' Every series is drawn in the chart's first area.
        Public Property ChartArea As String = ""
        ' A series goes into the legend of this name, or into the chart's first legend when no legend has it.
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Point
        ' Empty takes a colour from the chart's own list, by the series' place in the chart.
        Public Property Color As Color = Color.Empty
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property BorderWidth As Integer = 1
        Public Property Font As Font
        Public ReadOnly Property Points As New DataPointCollection

        ''' <summary>Named settings of the series (PixelPointWidth: the width of a column in pixels).</summary>
        Default Public Property Item(name As String) As String
            Get
                Dim value As String = Nothing
                properties.TryGetValue(name, value)
                Return value
            End Get
            Set(value As String)
                properties(name) = value
            End Set
        End Property

        Public Sub SetCustomProperty(name As String, propertyValue As String)
            Item(name) = propertyValue
        End Sub
    End Class

    Public Class Legend
        Inherits NamedElement
        Public Property Font As New Font("Microsoft Sans Serif", 8)
    End Class

    Public Class Title
        Inherits NamedElement
        Public Property Text As String = ""
        Public Property Font As New Font("Microsoft Sans Serif", 8)
    End Class

    Public MustInherit Class Annotation
        Implements IDisposable
        Public Property Font As New Font("Microsoft Sans Serif", 8)
        ' With an axis set, X and Y are values on it; without, they are percentages of the chart's width and height.
        Public Property AxisX As Axis
        Public Property AxisY As Axis
        Public Property X As Double
        Public Property Y As Double

        Friend MustOverride Sub Draw(ink As Lettering, bounds As Rectangle)

        Friend Function Anchor(bounds As Rectangle) As PointF
            Dim px As Single = If(AxisX Is Nothing, CSng(bounds.Left + X * bounds.Width / 100), AxisX.ToPixel(X))
            Dim py As Single = If(AxisY Is Nothing, CSng(bounds.Top + Y * bounds.Height / 100), AxisY.ToPixel(Y))
            Return New PointF(px, py)
        End Function

        ' A note holds nothing to free; it keeps drawing after the form's Using block has ended.
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ''' <summary>A block of text placed by Alignment against the point X, Y: MiddleRight puts the middle of its right
    ''' edge on the point, TopLeft its top left corner, and so on; its lines are aligned the same way.</summary>
    Public Class TextAnnotation
        Inherits Annotation
        Public Property Text As String = ""
        Public Property Alignment As ContentAlignment = ContentAlignment.MiddleCenter

        Friend Overrides Sub Draw(ink As Lettering, bounds As Rectangle)
            Dim point As PointF = Anchor(bounds)
            Dim size As SizeF = ink.Measure(Text, Font)
            Dim box As New RectangleF(point.X - size.Width / 2, point.Y - size.Height / 2, size.Width, size.Height)
            Dim lines As StringAlignment = StringAlignment.Center
            Select Case Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    lines = StringAlignment.Near
                    box.X = point.X
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    lines = StringAlignment.Far
                    box.X = point.X - size.Width
            End Select
            Select Case Alignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    box.Y = point.Y
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    box.Y = point.Y - size.Height
            End Select
            ' A note placed on the axes is kept inside the plot that they span.
            If AxisX IsNot Nothing Then box.X = Math.Max(AxisX.PixelStart, Math.Min(box.X, AxisX.PixelStart + AxisX.PixelLength - box.Width))
            If AxisY IsNot Nothing Then box.Y = Math.Max(AxisY.PixelStart, Math.Min(box.Y, AxisY.PixelStart + AxisY.PixelLength - box.Height))
            ink.Write(Text, Font, AlongLine(lines, box), box.Y, lines)
        End Sub

        Private Shared Function AlongLine(lines As StringAlignment, box As RectangleF) As Single
            If lines = StringAlignment.Near Then Return box.Left
            If lines = StringAlignment.Far Then Return box.Right
            Return box.Left + box.Width / 2
        End Function
    End Class

End Namespace
