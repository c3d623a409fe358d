' Draws the histogram section of a printed report page on a Graphics surface. It reads shared
' state kept elsewhere in the partial class: histogram samples, the summary dictionary, the window
' bounds, and per-channel names, labels, scales and colors. drawHistogram writes a title and
' splits the space between the starting Y and a computed bottom into equal rows, one per visible
' channel. In standard mode it fills the rows through drawHistogramOrder; in advanced mode it
' draws amplitude axes and traces directly. It then draws a time scale and returns the Y where the
' caller can continue. drawHIPeaks writes one colored peak line for a named channel and moves the
' caller's Y forward.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Math


Partial Public Class CommonGraphics

#Region "Machine Word Histogram Chart"

    ''' <summary>
    ''' Only the first branch whose channel label matches and whose show setting is on draws
    ''' anything. Each line shows the peak value, its frequency and the peak time. Peak times come
    ''' from peakHstDateTime: acoustic 0, radial 1, vertical 2, transverse 3, and 4 to 7 for the
    ''' second set. VS lines use vsHstDateTime instead. yPoint is ByRef and grows only when a line
    ''' is drawn, so callers can chain calls without gaps.
    ''' </summary>
    Private Shared Sub drawHIPeaks(ByVal channelName As String, ByVal g As Graphics, ByVal xPoint As Single, ByRef yPoint As Single, ByVal sf As StringFormat)
        Dim graphFont As Font = My.Settings.FontGraph
        Dim sBrush As SolidBrush = Nothing

        ' VB's And does not short-circuit, so the AirOff lookup in this test runs on every call,
        ' whatever channel name is passed.
        If channelName = "Acoustic #1" And My.Settings.HIShowAcoustic And Not Convert.ToBoolean(summary.Item("AirOff")) Then 'Show Acoustic
            sBrush = New SolidBrush(My.Settings.HIColorAcoustic)
            ' In dB mode the dB peak key is shown with a literal "dB". Otherwise the raw MaxA
            ' value is shown with the configured acoustic unit name.
            If My.Settings.AcousticUnits = "dB" Then
                g.DrawString("A: " & summary.Item("MaxdB") & " dB @ " & summary.Item("AHz") & " Hz (" & peakHstDateTime(0) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            Else
                g.DrawString("A: " & summary.Item("MaxA") & " " & My.Settings.AcousticUnits & " @ " & summary.Item("AHz") & " Hz (" & peakHstDateTime(0) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            End If
            ' A line step of 1.25 times the height of "I" is the spacing used throughout this
            ' section.
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Radial #1" And My.Settings.HIShowRadial Then
            sBrush = New SolidBrush(My.Settings.HIColorRadial)
            g.DrawString("R: " & summary.Item("MaxR") & " " & My.Settings.SeismicUnits & " @ " & summary.Item("RHz") & " Hz  (" & peakHstDateTime(1) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical Then
            sBrush = New SolidBrush(My.Settings.HIColorVertical)
            g.DrawString("V: " & summary.Item("MaxV") & " " & My.Settings.SeismicUnits & " @ " & summary.Item("VHz") & " Hz  (" & peakHstDateTime(2) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse Then
            sBrush = New SolidBrush(My.Settings.HIColorTransverse)
            g.DrawString("T: " & summary.Item("MaxT") & " " & My.Settings.SeismicUnits & " @ " & summary.Item("THz") & " Hz  (" & peakHstDateTime(3) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Acoustic #2" And My.Settings.HIShowAcoustic2 And Not Convert.ToBoolean(summary.Item("AirOff")) And summary.ContainsKey("MaxA2") Then 'Show Acoustic
            sBrush = New SolidBrush(My.Settings.HIColorAcoustic2)
            If My.Settings.AcousticUnits = "dB" Then
                g.DrawString("A #2: " & summary.Item("MaxdB2") & " dB @ " & summary.Item("AHz2") & " Hz (" & peakHstDateTime(4) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            Else
                g.DrawString("A #2: " & summary.Item("MaxA2") & " " & My.Settings.AcousticUnits & " @ " & summary.Item("AHz2") & " Hz (" & peakHstDateTime(4) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            End If
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 And summary.ContainsKey("MaxR2") Then
            sBrush = New SolidBrush(My.Settings.HIColorRadial2)
            g.DrawString("R #2: " & summary.Item("MaxR2") & " " & My.Settings.SeismicUnits & " @ " & summary.Item("RHz2") & " Hz  (" & peakHstDateTime(5) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 And summary.ContainsKey("MaxV2") Then
            sBrush = New SolidBrush(My.Settings.HIColorVertical2)
            g.DrawString("V #2: " & summary.Item("MaxV2") & " " & My.Settings.SeismicUnits & " @ " & summary.Item("VHz2") & " Hz  (" & peakHstDateTime(6) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 And summary.ContainsKey("MaxT2") Then
            sBrush = New SolidBrush(My.Settings.HIColorTransverse2)
            g.DrawString("T #2: " & summary.Item("MaxT2") & " " & My.Settings.SeismicUnits & " @ " & summary.Item("THz2") & " Hz  (" & peakHstDateTime(7) & ")", graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "1-3 VS" And My.Settings.HIShowVS And summary.ContainsKey("MaxVS") Then
            sBrush = New SolidBrush(My.Settings.HIColorVS)
            g.DrawString("VS #1: " & summary.Item("MaxVS") & " (" & vsHstDateTime(0) & ")" & My.Settings.SeismicUnits, graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        ElseIf channelName = "5-7 VS" And My.Settings.HIShowVS2 And summary.ContainsKey("MaxVS2") Then
            sBrush = New SolidBrush(My.Settings.HIColorVS2)
            g.DrawString("VS #2: " & summary.Item("MaxVS2") & " (" & vsHstDateTime(1) & ")" & My.Settings.SeismicUnits, graphFont, sBrush, xPoint, yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25
        End If
        ' A brush exists only if a branch matched, hence the Nothing check before disposing.
        If sBrush IsNot Nothing Then sBrush.Dispose()

    End Sub

    ''' <summary>
    ''' maxYLocation is the Y where the section starts. width and height are page extents that
    ''' become right and bottom edges once the margins are removed. aScale and sScale are only
    ''' passed through to drawHistogramOrder. The result is the Y below the section, or 0 when there
    ''' is no histogram data.
    ''' </summary>
    Public Shared Function drawHistogram(ByVal e As PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single,
                                         ByVal aScale As Single, ByVal sScale As Single, ByVal width As Integer, ByVal height As Integer,
                                         ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer,
                                         ByVal bottomMargin As Integer, ByVal resolution As Single) As Single
        ' From here width and height are edge coordinates, not sizes. For example, width 850 with
        ' rightMargin 50 makes 800 the right end. Centered text is therefore placed at leftMargin
        ' + (width - leftMargin) / 2.
        width = width - rightMargin 'End of x-axis
        height = height - bottomMargin 'End of y-axis
        Dim maxY As Single = 0 'Bottom Ylocation of graph to be returned to the calling procedure
        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            Dim smallFont As New Font("Microsoft Sans Serif", 8)
            Dim graphFont As Font = My.Settings.FontGraph
            Dim graphFontBold As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim brush As New SolidBrush(My.Settings.FontGraphColor)

            ' Without data, a centered notice is drawn, the locally created font and brush are
            ' disposed, and 0 is returned instead of a Y position.
            If histogram Is Nothing Then 'Check if histogram data is good
                maxY = topMargin + height - g.MeasureString("I", graphFont).Height
                Using bigFont As New Font("Microsoft Sand Serif", 18, FontStyle.Bold)
                    g.DrawString("Histogram data not available", bigFont, Brushes.Black,
                                 leftMargin + ((width - leftMargin) / 2), topMargin + ((height - topMargin) / 2), sf)
                End Using
                smallFont.Dispose()
                graphFontBold.Dispose()
                brush.Dispose()
                Return 0
            End If

            ' Two text heights are kept below the plot for the time scale. In Curve mode the
            ' histogram uses only the upper half between the start Y and the bottom edge. For
            ' example, height 1000 and maxYLocation 200 put the base at 600, minus two text
            ' heights.
            maxY = height - 2 * g.MeasureString("I", graphFont).Height 'Determine the axis
            If hiProcessType = ProcessTypes.Curve Then
                maxY = ((height + maxYLocation) / 2) - 2 * g.MeasureString("I", graphFont).Height
            End If

            ' yPoint is an Integer, so the Single line step added below is rounded to whole units.
            Dim yPoint As Integer = maxYLocation
            g.DrawString("Histogram", graphFontBold, brush, leftMargin + ((width - leftMargin) / 2), yPoint, sf)
            yPoint = yPoint + g.MeasureString("I", graphFont).Height * 1.25

            ' The count must equal the rows actually drawn later, or the rows will not fill the
            ' space between the title and maxY. Standard mode counts the HIShow settings; advanced
            ' mode repeats the name, ShowChannel and AirOff tests of the drawing branch.
            Dim channelCount As Single = 0
            If Not ReviewAnalyze.useAdvanced Then
                If My.Settings.HIShowAcoustic And Not Convert.ToBoolean(summary.Item("AirOff")) Then channelCount += 1
                If My.Settings.HIShowRadial Then channelCount += 1
                If My.Settings.HIShowVertical Then channelCount += 1
                If My.Settings.HIShowTransverse Then channelCount += 1
                If My.Settings.HIShowVS And summary.ContainsKey("MaxVS") Then channelCount += 1
                ' A MaxR2 key in the summary is taken as the sign that a second set of channels
                ' exists.
                If summary.ContainsKey("MaxR2") Then
                    If My.Settings.HIShowAcoustic2 And Not Convert.ToBoolean(summary.Item("AirOff")) Then channelCount += 1
                    If My.Settings.HIShowRadial2 Then channelCount += 1
                    If My.Settings.HIShowVertical2 Then channelCount += 1
                    If My.Settings.HIShowTransverse2 Then channelCount += 1
                    If My.Settings.HIShowVS2 And summary.ContainsKey("MaxVS2") Then channelCount += 1
                End If
            Else
                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then channelCount += 1
                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then channelCount += 1
                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then channelCount += 1
                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary.Item("AirOff")) Then channelCount += 1
                ' Channels 5 to 8 are only considered when the summary reports more than four
                ' channels, matching the test used when drawing them.
                If summary.Item("Channels") > 4 Then
                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then channelCount += 1
                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then channelCount += 1
                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then channelCount += 1
                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary.Item("AirOff")) Then channelCount += 1
                End If
            End If

            Dim titleLeft As Single = 0
            ' channelCount is a Single, so this is floating division. Example: maxY 900,
            ' yPoint 300 and 4 channels give rows 150 high.
            Dim yInterval As Single = (maxY - yPoint) / channelCount
            ' cy is the bottom of the current row, so the first row ends one interval below
            ' the title line. Labels are drawn one text height above cy.
            Dim cy As Single = yPoint + yInterval 'Current Y location of the chart
            ' pointerWidth is the horizontal span into which histogram samples and time marks are
            ' spread.
            Dim pointerWidth As Integer = 0
            If Not ReviewAnalyze.useAdvanced Then
                ' Standard mode reserves 50 × resolution on the left for row titles and the same
                ' on the right. For example, resolution 1, leftMargin 50 and right edge 800 give
                ' titleLeft 100 and pointerWidth 650.
                titleLeft = leftMargin + (50 * resolution)
                pointerWidth = CInt(width - (50 * resolution) - titleLeft)
                ' Each of the ten configured channel slots is passed in slot order with the same
                ' layout values. The slot setting decides what drawHistogramOrder draws for it.
                drawHistogramOrder(My.Settings.Channel1, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel2, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel3, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel4, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel5, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel6, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel7, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel8, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel9, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                drawHistogramOrder(My.Settings.Channel10, g, cy, yInterval, leftMargin, titleLeft, aScale, pointerWidth, width, resolution, sScale) '8/16/13
                ' Automatic marks divide the visible window into ten equal steps, measured in
                ' samples.
                If My.Settings.AutoHstTimeMarks Then
                    drawHstTimeScale(CInt(titleLeft), pointerWidth, maxY + g.MeasureString("I", graphFont).Height, g, graphFont,
                                    (windowRight - windowLeft) / 10, width)
                Else
                    ' The duration keeps fractions of a second; a zero duration falls back to
                    ' ten equal divisions.
                    Dim sampleDuration As Double = CDate(hstDateTime(windowRight)).Subtract(CDate(hstDateTime(windowLeft))).TotalSeconds
                    ' The mark interval is converted from seconds to samples by dividing by
                    ' seconds per sample. For example, 1000 samples over 500 s is 0.5 s per
                    ' sample, so a 60 s mark falls every 120 samples.
                    Dim manualTimeMark As Integer = CommonFunctions.getManualTimeMarks()
                    Dim markInterval As Double = (windowRight - windowLeft) / 10
                    If sampleDuration > 0 Then markInterval = manualTimeMark / (sampleDuration / (windowRight - windowLeft))
                    drawHstTimeScale(CInt(titleLeft), pointerWidth, maxY + g.MeasureString("I", graphFont).Height, g, graphFont,
                                    markInterval, width)
                End If
            Else
                ' Advanced mode uses the full width from the left margin, and labels sit inside
                ' each row above its base line.
                titleLeft = leftMargin
                pointerWidth = CInt(width - titleLeft)
                ' Each advanced channel block defaults a zero scale to twice the channel's summary
                ' maximum and stores it in the shared field for later calls. For example, MaxV 0.4
                ' gives 0.8. Channel 1 maps to histogram index 2 and VPointer. The other slots map
                ' as channel 2 to 1, 3 to 3, 4 to 0, 5 to 6, 6 to 5, 7 to 7 and 8 to 4.
                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                    If channel1Scale = 0 Then channel1Scale = 2 * summary.Item("MaxV")
                    brush.Color = channel1Color
                    g.DrawString(channel1Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                    drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel1Scale, pointerWidth, 2)
                    drawHistogramChannel(g, histogram, 2, channel1Scale, cy, pointerWidth, yInterval, channel1Color, summary.Item("VPointer"), titleLeft)
                    ' cy moves down only after a row is drawn, so hidden channels leave no empty
                    ' gaps.
                    cy = cy + yInterval
                End If

                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                    If channel2Scale = 0 Then channel2Scale = 2 * summary.Item("MaxR")
                    brush.Color = channel2Color
                    g.DrawString(channel2Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                    drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel2Scale, pointerWidth, 1)
                    drawHistogramChannel(g, histogram, 1, channel2Scale, cy, pointerWidth, yInterval, channel2Color, summary.Item("RPointer"), titleLeft)
                    cy = cy + yInterval
                End If

                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                    If channel3Scale = 0 Then channel3Scale = 2 * summary.Item("MaxT")
                    brush.Color = channel3Color
                    g.DrawString(channel3Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                    drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel3Scale, pointerWidth, 3)
                    drawHistogramChannel(g, histogram, 3, channel3Scale, cy, pointerWidth, yInterval, channel3Color, summary.Item("TPointer"), titleLeft)
                    cy = cy + yInterval
                End If

                ' The acoustic channel is skipped when AirOff is true, as in the channel count
                ' above.
                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary.Item("AirOff")) Then
                    If channel4Scale = 0 Then channel4Scale = 2 * summary.Item("MaxA")
                    brush.Color = channel4Color
                    g.DrawString(channel4Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                    drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel4Scale, pointerWidth, 0)
                    drawHistogramChannel(g, histogram, 0, channel4Scale, cy, pointerWidth, yInterval, channel4Color, summary.Item("APointer"), titleLeft)
                    cy = cy + yInterval
                End If

                ' The second set draws in the same way, using the keys and histogram indexes for
                ' the second unit.
                If summary.Item("Channels") > 4 Then
                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                        If channel5Scale = 0 Then channel5Scale = 2 * summary.Item("MaxV2")
                        brush.Color = channel5Color
                        g.DrawString(channel5Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                        drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel5Scale, pointerWidth, 6)
                        drawHistogramChannel(g, histogram, 6, channel5Scale, cy, pointerWidth, yInterval, channel5Color, summary.Item("VPointer2"), titleLeft)
                        cy = cy + yInterval
                    End If

                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                        If channel6Scale = 0 Then channel6Scale = 2 * summary.Item("MaxR2")
                        brush.Color = channel6Color
                        g.DrawString(channel6Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                        drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel6Scale, pointerWidth, 5)
                        drawHistogramChannel(g, histogram, 5, channel6Scale, cy, pointerWidth, yInterval, channel6Color, summary.Item("RPointer2"), titleLeft)
                        cy = cy + yInterval
                    End If

                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                        If channel7Scale = 0 Then channel7Scale = 2 * summary.Item("MaxT2")
                        brush.Color = channel7Color
                        g.DrawString(channel7Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                        drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel7Scale, pointerWidth, 7)
                        drawHistogramChannel(g, histogram, 7, channel7Scale, cy, pointerWidth, yInterval, channel7Color, summary.Item("TPointer2"), titleLeft)
                        cy = cy + yInterval
                    End If

                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary.Item("AirOff")) Then
                        If channel8Scale = 0 Then channel8Scale = 2 * summary.Item("MaxA2")
                        brush.Color = channel8Color
                        g.DrawString(channel8Label, graphFont, brush, titleLeft, cy - g.MeasureString("V", graphFont).Height)
                        drawHstAmplitudeAxis(g, cy, titleLeft, yInterval, channel8Scale, pointerWidth, 4)
                        drawHistogramChannel(g, histogram, 4, channel8Scale, cy, pointerWidth, yInterval, channel8Color, summary.Item("APointer2"), titleLeft)
                        cy = cy + yInterval
                    End If
                End If

                ' In advanced mode time marks always fall at tenths of the window; the manual mark
                ' setting applies only to standard mode.
                drawHstTimeScale(CInt(titleLeft), pointerWidth, maxY + g.MeasureString("I", graphFont).Height, g, graphFont,
                                    (windowRight - windowLeft) / 10, width) '8/16/13
            End If

            ' For processes beyond Standard, a separator line is drawn across the page at exactly
            ' the Y that is returned. This test uses processType, not hiProcessType.
            If processType > ProcessTypes.Standard Then
                g.DrawLine(Pens.Black, CSng(leftMargin), maxY + 2 * g.MeasureString("I", graphFont).Height, CSng(width), maxY + (2 * g.MeasureString("I", graphFont).Height))
            End If
            ' Only the objects created here are disposed; graphFont is the settings font itself
            ' and is left alone.
            smallFont.Dispose()
            graphFontBold.Dispose()
            brush.Dispose()
            ' The returned Y lies two text heights below maxY, past the time scale row, so
            ' following content starts under it.
            Return maxY + 2 * g.MeasureString("I", graphFont).Height
        End Using
    End Function

#End Region

End Class
