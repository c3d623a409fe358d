' Draws a frequency-versus-velocity curves chart onto a GDI+ Graphics surface while printing: a
' log–log grid, criteria lines and per-channel peak symbols. drawLogCurvesGraph lays out both axes
' from the Titles row for the chosen curve. It also fills the shared curvesGraphMin and
' curvesGraphMax and the ByRef multiplier, then hands off to CommonFunctions.findCurvesCriteria.
' drawCurveData reads curvesGraphMin and curvesGraphMax with no fallback, so the axis routine must
' run first. drawCurvesTogetherOrder and drawCurvesTogetherSymbols dispatch on the same channel
' names and conditions, so the legend text and the plotted symbols stay in step.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Partial Public Class CommonGraphics

    ''' <summary>
    ''' Draws the frame, a logarithmic frequency axis and a logarithmic velocity axis, then the
    ''' criteria. Both axes use one mapping: pixel = origin + (log10(v) − log10(lo)) / (log10(hi) −
    ''' log10(lo)) × length, with y measured up from the bottom edge. multiplier is written only
    ''' when the chart's units differ from the setting; otherwise the caller's value passes through
    ''' unchanged.
    ''' </summary>
    Private Shared Sub drawLogCurvesGraph(g As Graphics, graphStart As Integer, yPoint As Integer, graphWidth As Integer, graphHeight As Integer, selectedCurve As String, curvesStart As Integer, curvesEnd As Integer, graphFont As Font, sf As StringFormat, resolution As Single, ByRef multiplier As Single)

        ' draw border
        g.DrawRectangle(Pens.Black, graphStart, yPoint, graphWidth, graphHeight)

        ' The first matching row supplies Units, GraphMin and GraphMax; with no match, row(0)
        ' below throws.
        Dim row As DataRow() = dsCurves.Tables("Titles").Select("Criteria='" & selectedCurve & "'")

        ' Log bounds of the frequency range; curvesStart must be positive, since Log10(0) is
        ' negative infinity.
        Dim logCurvesStart As Single = Math.Log10(curvesStart)
        Dim logCurvesEnd As Single = Math.Log10(curvesEnd)

        ' draw scale
        g.DrawString(curvesStart, graphFont, Brushes.Black, graphStart, yPoint + graphHeight, sf)
        g.DrawString(curvesEnd, graphFont, Brushes.Black, graphStart + graphWidth, yPoint + graphHeight, sf)

        ' Major ticks cover 1, 10, 100 and 1000 Hz, and a decade is drawn only when its exponent
        ' lies between the log bounds. Example: a range of 1 to 100 gives bounds 0 and 2, so i=1
        ' lands at graphStart + 1/2 × graphWidth, the middle.
        For i As Integer = 0 To 3  ' x axis every power of ten
            If i >= logCurvesStart And i <= logCurvesEnd Then
                Dim start As New Point(CInt(graphStart + ((i) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * graphWidth), yPoint + graphHeight)
                Dim endPoint As New Point(CInt(graphStart + ((i) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * graphWidth), yPoint + graphHeight - (10 * resolution))
                g.DrawLine(Pens.Black, start, endPoint)
                g.DrawString(10 ^ i, graphFont, Brushes.Black, start, sf)
            End If
            ' Minor ticks sit at 2 to 9 times each decade (10^i + j·10^i for j from 1 to 8), at
            ' half the major tick length. They are filtered by the same range test, done on linear
            ' values.
            For j As Integer = 1 To 8
                If (10 ^ i + j * 10 ^ i >= 10 ^ logCurvesStart And 10 ^ i + j * 10 ^ i <= 10 ^ logCurvesEnd) Then
                    Dim location As Single = Math.Log10(10 ^ i + j * 10 ^ i)
                    Dim start2 As New Point(CInt(graphStart + ((location) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * graphWidth), yPoint + graphHeight)
                    Dim endPoint2 As New Point(CInt(graphStart + ((location) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * graphWidth), yPoint + graphHeight - (5 * resolution))
                    g.DrawLine(Pens.Black, start2, endPoint2)
                End If
            Next j
        Next i

        'DRAW AXIS TITLES
        g.DrawString("Frequency (Hz)", graphFont, Brushes.Black, graphStart + graphWidth / 2, yPoint + graphHeight + g.MeasureString("I", graphFont).Height, sf)

        Dim logGraphMin As Single
        Dim logGraphMax As Single
        ' Chart limits are stored in one unit. When the user's SeismicUnits differ, the limits are
        ' scaled by 10, and multiplier carries the 25.4 factor that drawCriteria applies to
        ' criteria values.
        If row(0)("Units") <> My.Settings.SeismicUnits Then
            If My.Settings.SeismicUnits = "mm/s" Then
                curvesGraphMin = 10 * row(0)("GraphMin")
                curvesGraphMax = 10 * row(0)("GraphMax")
                multiplier = 25.4
            Else
                curvesGraphMin = row(0)("GraphMin") / 10
                curvesGraphMax = row(0)("GraphMax") / 10
                multiplier = 1 / 25.4
            End If
        Else
            curvesGraphMin = row(0)("GraphMin")
            curvesGraphMax = row(0)("GraphMax")
        End If
        ' Log bounds of the velocity axis; GraphMin must be above zero for the mapping to stay
        ' finite.
        logGraphMin = Math.Log10(curvesGraphMin)
        logGraphMax = Math.Log10(curvesGraphMax)
        ' Labels are right-aligned and vertically centred so each one ends at its tick on the y
        ' axis.
        sf.Alignment = StringAlignment.Far
        sf.LineAlignment = StringAlignment.Center
        ' Velocity decades run from 0.01 to 1000, with the same in-range test and minor ticks as
        ' the frequency axis but measured upward from the bottom edge. Example: bounds −1 and 2
        ' put 10^0 one third of graphHeight above the bottom.
        For i As Integer = -2 To 3  ' y axis every power of ten
            Dim majorStart As Point
            Dim majorEnd As Point
            If i >= logGraphMin And i <= logGraphMax Then
                majorStart = New Point(graphStart, CInt(yPoint + graphHeight - (i - logGraphMin) / (logGraphMax - logGraphMin) * graphHeight))
                majorEnd = New Point(graphStart + (10 * resolution), CInt(yPoint + graphHeight - (i - logGraphMin) / (logGraphMax - logGraphMin) * graphHeight))
                g.DrawLine(Pens.Black, majorStart, majorEnd)

                ' G keeps the labels plain, so 10^-2 prints as 0.01 and 10^3 as 1000.
                g.DrawString((10 ^ i).ToString("G"), graphFont, Brushes.Black, majorStart, sf)
            End If
            For j As Integer = 1 To 8
                If (10 ^ i + j * 10 ^ i >= 10 ^ logGraphMin And 10 ^ i + j * 10 ^ i <= 10 ^ logGraphMax) Then
                    Dim location As Single = Math.Log10(10 ^ i + j * 10 ^ i)
                    Dim start As New Point(graphStart, CInt(yPoint + graphHeight - (location - logGraphMin) / (logGraphMax - logGraphMin) * graphHeight))
                    Dim endPoint As New Point(graphStart + (5 * resolution), CInt(yPoint + graphHeight - (location - logGraphMin) / (logGraphMax - logGraphMin) * graphHeight))
                    g.DrawLine(Pens.Black, start, endPoint)
                End If
            Next j
        Next i
        ' sf is a reference passed in, so these alignment and vertical-direction settings remain
        ' on the caller's StringFormat after return.
        sf.Alignment = StringAlignment.Center
        sf.FormatFlags = StringFormatFlags.DirectionVertical
        g.DrawString("Velocity (" & My.Settings.SeismicUnits & ")", graphFont, Brushes.Black, graphStart - (2 * g.MeasureString("I", graphFont).Height), yPoint + graphHeight / 2, sf)

        ' Runs after curvesGraphMin, curvesGraphMax and multiplier are set, so the criteria it
        ' draws share the axes' scale and unit conversion.
        CommonFunctions.findCurvesCriteria(selectedCurve, graphWidth, graphHeight, g, graphStart, yPoint, multiplier, curvesStart, curvesEnd)

    End Sub

    ''' <summary>
    ''' Appends one legend entry to s: the channel label, then the symbol drawCurveData uses for
    ''' that channel. The show-settings and summary-key tests match drawCurvesTogetherOrder, and
    ''' hidden or unmatched channels leave s unchanged.
    ''' </summary>
    Private Shared Sub drawCurvesTogetherSymbols(channelName As String, ByRef s As String)
        If channelName = "Radial #1" And My.Settings.WFShowRadial = True Then
            s = s + channel2Label + " - +     "
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical = True Then
            s = s + channel1Label + " - x     "
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse = True Then
            s = s + channel3Label + "#1 - =     "
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 = True And summary.ContainsKey("MaxR2") Then
            s = s + channel6Label + " - @     "
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 = True And summary.ContainsKey("MaxV2") Then
            s = s + channel5Label + " - #     "
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 = True And summary.ContainsKey("MaxT2") Then
            s = s + channel7Label + " - $     "
        End If
    End Sub

    ''' <summary>
    ''' Routes each channel to its analysisDT table: 1–3 for the first set (R, V, T), 5–7 for the
    ''' second. The second set reuses the first set's colours and is told apart only by symbol.
    ''' </summary>
    Private Shared Sub drawCurvesTogetherOrder(channelName As String, e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, graphWidth As Integer, graphHeight As Integer, graphStart As Integer, yPoint As Single, multiplier As Single, selectedCurve As String, curvesStart As Integer, curvesEnd As Integer)
        ' Channel names must match exactly, including the "#1" or "#2" suffix; any other name
        ' draws nothing.
        If channelName = "Radial #1" And My.Settings.WFShowRadial = True Then
            drawCurveData(e, g, maxYLocation, My.Settings.WFColorRadial, graphWidth, graphHeight, analysisDT(1), graphStart, yPoint, multiplier,
                      selectedCurve, curvesStart, curvesEnd, "R")
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical = True Then
            drawCurveData(e, g, maxYLocation, My.Settings.WFColorVertical, graphWidth, graphHeight, analysisDT(2), graphStart, yPoint, multiplier,
                              selectedCurve, curvesStart, curvesEnd, "V")
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse = True Then
            drawCurveData(e, g, maxYLocation, My.Settings.WFColorTransverse, graphWidth, graphHeight, analysisDT(3), graphStart, yPoint, multiplier,
                              selectedCurve, curvesStart, curvesEnd, "T")
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 = True And summary.ContainsKey("MaxR2") Then
            drawCurveData(e, g, maxYLocation, My.Settings.WFColorRadial, graphWidth, graphHeight, analysisDT(5), graphStart, yPoint, multiplier,
                              selectedCurve, curvesStart, curvesEnd, "R2")
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 = True And summary.ContainsKey("MaxV2") Then
            drawCurveData(e, g, maxYLocation, My.Settings.WFColorVertical, graphWidth, graphHeight, analysisDT(6), graphStart, yPoint, multiplier,
                              selectedCurve, curvesStart, curvesEnd, "V2")
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 = True And summary.ContainsKey("MaxT2") Then
            drawCurveData(e, g, maxYLocation, My.Settings.WFColorTransverse, graphWidth, graphHeight, analysisDT(7), graphStart, yPoint, multiplier,
                              selectedCurve, curvesStart, curvesEnd, "T2")
        End If
    End Sub


    ''' <summary>
    ''' Draws one criteria line through the rows' Frequency and Value points, styled by setNumber so
    ''' up to six sets differ in colour and dash pattern. Any other set number keeps the black pen
    ''' created first.
    ''' </summary>
    Public Shared Sub drawCriteria(setNumber As Byte, row() As DataRow, criteriaRow As DataRow, width As Integer, height As Integer, ByRef g As Graphics, xOffSet As Single, yOffSet As Single, multiplier As Single, curvesStart As Integer, curvesEnd As Integer)
        Dim p As New Pen(Drawing.Color.Black)
        ' The first pen is disposed only when a branch below replaces it, so exactly one pen is
        ' live and disposed at the end.
        If setNumber >= 1 AndAlso setNumber <= 6 Then p.Dispose()
        If setNumber = 1 Then
            p = New Pen(Drawing.Color.Black) With {
                .DashStyle = Drawing2D.DashStyle.Solid
            }
        ElseIf setNumber = 2 Then
            p = New Pen(Drawing.Color.DarkBlue) With {
                .DashStyle = Drawing2D.DashStyle.Dash
            }
        ElseIf setNumber = 3 Then
            p = New Pen(Drawing.Color.DarkRed) With {
                .DashStyle = Drawing2D.DashStyle.DashDot
            }
        ElseIf setNumber = 4 Then
            p = New Pen(Drawing.Color.DarkGreen) With {
                .DashStyle = Drawing2D.DashStyle.DashDotDot
            }
        ElseIf setNumber = 5 Then
            p = New Pen(Drawing.Color.DarkViolet) With {
                .DashStyle = Drawing2D.DashStyle.Dot
            }
        ElseIf setNumber = 6 Then
            p = New Pen(Drawing.Color.DarkOrange) With {
                .DashStyle = Drawing2D.DashStyle.Solid
            }
        End If
        Dim logCurvesStart As Single = Math.Log10(curvesStart)
        Dim logCurvesEnd As Single = Math.Log10(curvesEnd)

        ' (0,0) marks that no point exists yet; the first row at or above curvesStart becomes the
        ' line's start.
        Dim start As New Point(0, 0)
        ' Zero means the shared limits were never set, so the criteria row's own limits are used,
        ' without unit conversion.
        If curvesGraphMin = 0 Then
            curvesGraphMin = CSng(criteriaRow("GraphMin"))
            curvesGraphMax = CSng(criteriaRow("GraphMax"))
        End If
        For i As Integer = 0 To row.Count - 1
            ' Any failure in a row, such as a null field or a non-positive value whose log makes
            ' CInt overflow, skips that row silently.
            Try
                ' Values are scaled by multiplier before the log so the line matches the axis
                ' units. Example: limits 0.1 to 100 (logs −1 and 2), Value 1 and multiplier 1 give
                ' log 0 and a fraction of 1/3, so yNext = yOffSet + height − height/3.
                Dim yNext As Single = CSng(yOffSet + height - ((Math.Log10(CDbl(multiplier * row(i)("Value"))) - Math.Log10(curvesGraphMin)) / (Math.Log10(curvesGraphMax) - Math.Log10(curvesGraphMin))) * height)
                If start.X = 0 And start.Y = 0 Then
                    If row(i)("Frequency") >= curvesStart Then
                        start = New Point(CInt(xOffSet + ((Math.Log10(CDbl(row(i)("Frequency"))) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * width)), CInt(yNext))
                    End If
                Else
                    ' Each in-range point extends the polyline and becomes the new start.
                    If row(i)("Frequency") >= curvesStart And row(i)("Frequency") <= curvesEnd Then
                        Dim point2 As New Point(CInt(xOffSet + ((Math.Log10(CDbl(row(i)("Frequency"))) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * width)), CInt(yNext))
                        g.DrawLine(p, start, point2)
                        start = point2
                    ElseIf row(i - 1)("Frequency") >= curvesStart And row(i - 1)("Frequency") <= curvesEnd Then
                        Dim point2 As New Point(CInt(xOffSet + width), CInt(yNext))
                        g.DrawLine(p, start, point2)
                    ElseIf row(i - 1)("Frequency") < curvesStart Then
                        Dim point2 As New Point(CInt(xOffSet), CInt(yNext))
                        g.DrawLine(p, start, point2)
                        start = point2
                    End If
                End If
            Catch ex As Exception
            End Try
        Next i
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Plots each row of dt as a text symbol at its (Hz, Amp) position on the axes' log scales. It
    ''' reads the shared curvesGraphMin and curvesGraphMax.
    ''' </summary>
    Public Shared Sub drawCurveData(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, channelColor As Drawing.Color, width As Integer, height As Integer, dt As DataTable, xOffset As Integer, yOffSet As Integer, multiplier As Single, selectedCurve As String, curvesStart As Integer, curvesEnd As Integer, channel As String)
        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            sf.LineAlignment = StringAlignment.Center
            Dim logCurvesStart As Single = Math.Log10(curvesStart)
            Dim logCurvesEnd As Single = Math.Log10(curvesEnd)
            Dim symbolFont As New Font("MS Sans Serif", 11, FontStyle.Regular)
            Dim symbolBrush As New SolidBrush(channelColor)
            For Each r As DataRow In dt.Rows
                ' A point is kept only when Amp is above the lower limit and Hz lies strictly
                ' inside the frequency range. With positive limits, this also keeps Log10 away
                ' from zero and negative inputs.
                If r("Amp") > curvesGraphMin And r("Hz") > curvesStart And r("Hz") < curvesEnd Then
                    Dim p As New Point(CInt(xOffset + ((Math.Log10(CDbl(r("Hz"))) - logCurvesStart) / (logCurvesEnd - logCurvesStart) * width)), CInt(yOffSet + height - ((Math.Log10(CDbl(r("Amp"))) - Math.Log10(curvesGraphMin)) / (Math.Log10(curvesGraphMax) - Math.Log10(curvesGraphMin)) * height)))
                    ' When all channels share one chart, each channel gets its own symbol to match
                    ' the legend from drawCurvesTogetherSymbols; otherwise every channel is marked
                    ' with x.
                    If My.Settings.CurvesOnOneChart Then
                        If channel = "R" Then
                            g.DrawString("+", symbolFont, symbolBrush, p, sf)
                        ElseIf channel = "V" Then
                            g.DrawString("x", symbolFont, symbolBrush, p, sf)
                        ElseIf channel = "T" Then
                            g.DrawString("=", symbolFont, symbolBrush, p, sf)
                        ElseIf channel = "R2" Then
                            g.DrawString("@", symbolFont, symbolBrush, p.X, p.Y, sf)
                        ElseIf channel = "V2" Then
                            g.DrawString("#", symbolFont, symbolBrush, p.X, p.Y, sf)
                        ElseIf channel = "T2" Then
                            g.DrawString("$", symbolFont, symbolBrush, p.X, p.Y, sf)
                        End If
                    Else
                        g.DrawString("x", symbolFont, symbolBrush, p, sf)
                    End If
                End If
            Next
            ' The font and brush are created once per call, outside the loop, and released here;
            ' the Using block covers only sf.
            symbolBrush.Dispose()
            symbolFont.Dispose()
        End Using
    End Sub

End Class
