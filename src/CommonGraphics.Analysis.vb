' Lays out and draws a stack of per-channel charts for one printed page, all sharing the region
' below a caller-given zero line. drawAnalysis first turns the page size and margins into right
' and bottom edges. It counts how many chart bands the enabled channels need and splits the free
' height evenly among them. It then draws the bands top to bottom, either by handing each
' configured channel setting to drawAnalysisOrder or by drawing each named channel itself with
' drawAmplitudeAxis and drawChannel. Channel names, colours, scales and the analysis,
' analysisPointer and analysisAmp arrays are shared class state that must already be filled before
' this runs.
Partial Public Class CommonGraphics
#Region "Peak Chart"

#Region "Draw Analysis Chart"
    ''' <summary>
    ''' Draws every enabled channel's chart and peak value into g, starting at maxYLocation.
    ''' processType picks the unit text in standard mode and the scale set in advanced mode. width
    ''' and height come in as full page sizes and are turned into right and bottom edges by
    ''' subtracting the right and bottom margins. resolution scales every fixed offset and margin,
    ''' so the same layout works for screen and printer units.
    ''' </summary>
    Public Shared Sub drawAnalysis(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As System.Drawing.Graphics, ByVal maxYLocation As Single, ByVal processType As Byte, ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, ByVal bottomMargin As Integer, ByVal resolution As Single)
        'draws the Peak chart (each page has multiple charts)
        'maxYLocation - is on what point of the height chart will have the Y axis labeled 0 in ips/g
        'Draws all of the columns and axis including each channel and amplitude axis.
        'maxYLocation defines the point at which 0 occurs on the chart
        Dim normalFont, smallFont, FontForChart As System.Drawing.Font, Brush As System.Drawing.SolidBrush

        ' From here on width is the right edge and height is the bottom edge, not sizes, and every
        ' later position is measured against them.
        width -= rightMargin
        height -= bottomMargin

        ' Shifts the chart origin right by the configured label margin, scaled by resolution, so
        ' that channel labels have room to their left. leftMargin is an Integer, so the scaled
        ' product is rounded on assignment.
        leftMargin += My.Settings.labelMargin * resolution ''added 3 11 23

        Dim chartHeight, chartBottom As Single
        Dim chartWidth As Integer
        ' The Using block disposes this StringFormat when drawing ends, and it is shared by every
        ' label and amplitude string drawn below.
        Using label As New System.Drawing.StringFormat()
            label.Alignment = StringAlignment.Center

            normalFont = New System.Drawing.Font("Microsoft Sans Serif", 8)

            FontForChart = My.Settings.FontGraph

            smallFont = New System.Drawing.Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Brush = New SolidBrush(My.Settings.FontGraphColor)

            ' chartTopMargin is an Integer, so a fractional maxYLocation is rounded when stored.
            ' It is only used again for the time-scale position at the end.
            Dim chartLeftMargin, chartTopMargin As Integer, chartBottomMargin As Single
            chartLeftMargin = leftMargin
            chartTopMargin = maxYLocation
            ' Total vertical space for all charts: everything from the zero line down to the
            ' bottom edge, less one text line of the graph font kept free at the bottom. For
            ' example, a bottom edge of 1000, maxYLocation 300 and a 14-unit text height leave
            ' 686.
            chartBottomMargin = height - maxYLocation - g.MeasureString("I", FontForChart).Height

            ' Leaves 50 units times resolution at the right for the peak-amplitude text, which is
            ' drawn right-aligned to width. For example, a right edge of 850, resolution 1 and
            ' leftMargin 100 give a chartWidth of 700.
            chartWidth = width - (50 * resolution) - leftMargin
            ' With a point location, Far alignment makes each string end at the given x. Channel
            ' labels therefore sit to the left of leftMargin plus a small gap, and amplitudes end
            ' at the right edge.
            label.Alignment = StringAlignment.Far

            ' Counts chart bands, not channels, which is why it is a Single: a vector-sum trace
            ' takes half a band.
            Dim totalChannels As Single = 0
            Dim unit As String = ""

            'figure out how many graphs in result chart
            If Not ReviewAnalyze.useAdvanced Then
                ' Standard mode counts one band for each component that the settings enable for
                ' the first sensor set.
                If My.Settings.WFShowRadial Then totalChannels += 1
                If My.Settings.WFShowVertical Then totalChannels += 1
                If My.Settings.WFShowTransverse Then totalChannels += 1
                If My.Settings.WFShowVS Then totalChannels += 0.5 'linear vector sum half its normal size so only counts 0.5
                ' The second sensor set is counted only when the record's summary reports more
                ' than four channels.
                If summary("Channels") > 4 Then
                    If My.Settings.WFShowRadial2 Then totalChannels += 1
                    If My.Settings.WFShowVertical2 Then totalChannels += 1
                    If My.Settings.WFShowTransverse2 Then totalChannels += 1
                    If My.Settings.WFShowVS2 Then totalChannels += 0.5 'linear vector sum half its normal size so only counts 0.5
                End If

                ' unit is only worked out in standard mode and goes only to drawAnalysisOrder.
                ' Type 3 gives a length unit, type 4 an acceleration unit, and types 8 and 10 the
                ' velocity unit setting as stored. Any other type leaves unit empty.
                If processType = 3 Then
                    If My.Settings.SeismicUnits = "in/s" Then unit = "in" Else unit = "mm"
                ElseIf processType = 4 Then
                    unit = "g's"
                    ' g's is the default for type 4 and is kept when UseG is set. Otherwise the
                    ' per-second-squared unit is chosen to match the in/s or mm/s setting.
                    If My.Settings.SeismicUnits = "in/s" Then
                        If Not My.Settings.UseG Then unit = "in/sec/sec"
                    Else
                        If Not My.Settings.UseG Then unit = "mm/sec/sec"
                    End If
                ElseIf processType = 8 Or processType = 10 Then
                    unit = My.Settings.SeismicUnits
                End If
            Else
                ' Advanced mode counts a band only for a channel that has a non-empty name and
                ' whose show setting is on. Channels 4 and 8 are also left out when the summary's
                ' AirOff flag converts to True. The channels 5–8 block is gated on more than four
                ' channels, as in standard mode.
                If summary("Channels") > 1 Then
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then totalChannels += 1
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then totalChannels += 1
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then totalChannels += 1
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then totalChannels += 1
                    If summary("Channels") > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then totalChannels += 1
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then totalChannels += 1
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then totalChannels += 1
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then totalChannels += 1
                    End If
                Else
                    ' A record of one channel always gets exactly one band, whatever the show
                    ' settings say.
                    totalChannels = 1
                End If
            End If

            ' Each band is 2 × chartHeight tall, with its zero line in the middle, so chartHeight
            ' is half a band. For example, 686 units across 3.5 bands gives chartHeight = 98 and
            ' bands 196 tall. If nothing is counted, totalChannels is 0 and this Single division
            ' gives positive infinity.
            chartHeight = (chartBottomMargin) / (2 * totalChannels)
            ' Places the first zero line half a band below maxYLocation, leaving chartHeight of
            ' room above it for positive values.
            chartBottom = maxYLocation + chartHeight
            If Not ReviewAnalyze.useAdvanced Then
                ' Standard mode hands one call per configured channel slot, Channel1 through
                ' Channel10 in order, to drawAnalysisOrder, with the same layout values, unit and
                ' StringFormat. Drawing for each slot, and any movement down the page, is left to
                ' drawAnalysisOrder.
                drawAnalysisOrder(My.Settings.Channel1, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel2, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel3, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel4, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel5, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel6, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel7, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel8, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel9, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
                drawAnalysisOrder(My.Settings.Channel10, g, chartBottom, leftMargin, chartHeight, chartWidth, resolution, unit, width, label)
            Else

                ' Advanced mode draws each shown channel in fixed order, 1 to 8, in the same order
                ' that bands were counted above. This keeps the number drawn equal to
                ' totalChannels and stops the last band from spilling past the bottom.
                If summary("Channels") > 1 Then
                    ' Each channel block follows one pattern: switch the brush to the channel
                    ' colour, draw the label just above its zero line, draw axis and trace with
                    ' the scale chosen by processType, print the peak amplitude at the right edge,
                    ' then move down one full band.
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                        ' The old brush is disposed before being replaced, so only one brush is
                        ' held at a time, and the final one is disposed after the time scale.
                        Brush.Dispose()
                        Brush = New SolidBrush(channel1Color)
                        ' The label's baseline offset is one text height of the graph font above
                        ' chartBottom, so the text sits just above the zero line.
                        g.DrawString(channel1Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                        ' Type 0 uses the plain scale, type 4 the Dif scale and type 3 the Int
                        ' scale. For any other type no axis or trace is drawn, but the label and
                        ' peak value are still printed and the band is still used.
                        If processType = 0 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel1Scale, 2)
                            ' Channel 1's data lives at index 2 of analysis. The same index is
                            ' used for analysisPointer and analysisAmp, so all three must stay in
                            ' step if the mapping changes.
                            drawChannel(g, analysis, 2, channel1Scale, chartBottom, chartWidth, chartHeight, channel1Color, analysisPointer(2), leftMargin, False)
                        ElseIf processType = 4 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel1DifScale, 2)
                            drawChannel(g, analysis, 2, channel1DifScale, chartBottom, chartWidth, chartHeight, channel1Color, analysisPointer(2), leftMargin, False)
                        ElseIf processType = 3 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel1IntScale, 2)
                            drawChannel(g, analysis, 2, channel1IntScale, chartBottom, chartWidth, chartHeight, channel1Color, analysisPointer(2), leftMargin, False)
                        End If

                        ' G3 keeps three significant digits. For example, a peak of 0.123456
                        ' prints as 0.123 and 1234.5 prints as 1.23E+03.
                        g.DrawString(analysisAmp(2).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                        ' Moves the zero line down one full band (2 × chartHeight) for the next
                        ' shown channel. For example, with chartHeight 98 the lines fall at 398,
                        ' 594, 790 and so on.
                        chartBottom += (2 * chartHeight)
                    End If
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                        Brush.Dispose()
                        Brush = New SolidBrush(channel2Color)
                        g.DrawString(channel2Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)

                        If processType = 0 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel2Scale, 1)
                            ' Channel 2's data is read from index 1 of analysis, analysisPointer
                            ' and analysisAmp.
                            drawChannel(g, analysis, 1, channel2Scale, chartBottom, chartWidth, chartHeight, channel2Color, analysisPointer(1), leftMargin, False)
                        ElseIf processType = 4 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel2DifScale, 1)
                            drawChannel(g, analysis, 1, channel2DifScale, chartBottom, chartWidth, chartHeight, channel2Color, analysisPointer(1), leftMargin, False)
                        ElseIf processType = 3 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel2IntScale, 1)
                            drawChannel(g, analysis, 1, channel2IntScale, chartBottom, chartWidth, chartHeight, channel2Color, analysisPointer(1), leftMargin, False)
                        End If
                        g.DrawString(analysisAmp(1).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                        chartBottom += (2 * chartHeight)
                    End If
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                        Brush.Dispose()
                        Brush = New SolidBrush(channel3Color)
                        g.DrawString(channel3Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                        If processType = 0 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel3Scale, 3)
                            ' Channel 3's data is read from index 3.
                            drawChannel(g, analysis, 3, channel3Scale, chartBottom, chartWidth, chartHeight, channel3Color, analysisPointer(3), leftMargin, False)
                        ElseIf processType = 4 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel3DifScale, 1)
                            drawChannel(g, analysis, 3, channel3DifScale, chartBottom, chartWidth, chartHeight, channel3Color, analysisPointer(3), leftMargin, False)
                        ElseIf processType = 3 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel3IntScale, 1)
                            drawChannel(g, analysis, 3, channel3IntScale, chartBottom, chartWidth, chartHeight, channel3Color, analysisPointer(3), leftMargin, False)
                        End If
                        g.DrawString(analysisAmp(3).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                        chartBottom += (2 * chartHeight)
                    End If
                    ' The AirOff test here matches the one used when counting bands, so a skipped
                    ' channel 4 does not leave an empty band.
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then
                        Brush.Dispose()
                        Brush = New SolidBrush(channel4Color)
                        g.DrawString(channel4Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                        If processType = 0 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel4Scale, 0)
                            ' Channel 4's data is read from index 0.
                            drawChannel(g, analysis, 0, channel4Scale, chartBottom, chartWidth, chartHeight, channel4Color, analysisPointer(0), leftMargin, False)
                        ElseIf processType = 4 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel4DifScale, 1)
                            drawChannel(g, analysis, 0, channel4DifScale, chartBottom, chartWidth, chartHeight, channel4Color, analysisPointer(0), leftMargin, False)
                        ElseIf processType = 3 Then
                            drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel4IntScale, 1)
                            drawChannel(g, analysis, 0, channel4IntScale, chartBottom, chartWidth, chartHeight, channel4Color, analysisPointer(0), leftMargin, False)
                        End If
                        g.DrawString(analysisAmp(0).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                        chartBottom += (2 * chartHeight)
                    End If
                    ' The second sensor set is drawn only for records of more than four channels,
                    ' which matches the counting step.
                    If summary("Channels") > 4 Then

                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                            Brush.Dispose()
                            Brush = New SolidBrush(channel5Color)
                            g.DrawString(channel5Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                            If processType = 0 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel5Scale, 6)
                                ' Channel 5's data is read from index 6.
                                drawChannel(g, analysis, 6, channel5Scale, chartBottom, chartWidth, chartHeight, channel5Color, analysisPointer(6), leftMargin, False)
                            ElseIf processType = 4 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel5DifScale, 1)
                                drawChannel(g, analysis, 6, channel5DifScale, chartBottom, chartWidth, chartHeight, channel5Color, analysisPointer(6), leftMargin, False)
                            ElseIf processType = 3 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel5IntScale, 1)
                                drawChannel(g, analysis, 6, channel5IntScale, chartBottom, chartWidth, chartHeight, channel5Color, analysisPointer(6), leftMargin, False)
                            End If

                            g.DrawString(analysisAmp(6).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                            chartBottom += (2 * chartHeight)
                        End If
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                            Brush.Dispose()
                            Brush = New SolidBrush(channel6Color)
                            g.DrawString(channel6Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                            If processType = 0 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel6Scale, 5)
                                ' Channel 6's data is read from index 5.
                                drawChannel(g, analysis, 5, channel6Scale, chartBottom, chartWidth, chartHeight, channel6Color, analysisPointer(5), leftMargin, False)
                            ElseIf processType = 4 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel6DifScale, 5)
                                drawChannel(g, analysis, 5, channel6DifScale, chartBottom, chartWidth, chartHeight, channel6Color, analysisPointer(5), leftMargin, False)
                            ElseIf processType = 3 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel6IntScale, 1)
                                drawChannel(g, analysis, 5, channel6IntScale, chartBottom, chartWidth, chartHeight, channel6Color, analysisPointer(5), leftMargin, False)
                            End If
                            g.DrawString(analysisAmp(5).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                            chartBottom += (2 * chartHeight)
                        End If
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                            Brush.Dispose()
                            Brush = New SolidBrush(channel7Color)
                            g.DrawString(channel7Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                            If processType = 0 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel7Scale, 7)
                                ' Channel 7's data is read from index 7.
                                drawChannel(g, analysis, 7, channel7Scale, chartBottom, chartWidth, chartHeight, channel7Color, analysisPointer(7), leftMargin, False)
                            ElseIf processType = 4 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel7DifScale, 7)
                                drawChannel(g, analysis, 7, channel7DifScale, chartBottom, chartWidth, chartHeight, channel7Color, analysisPointer(7), leftMargin, False)
                            ElseIf processType = 3 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel7IntScale, 7)
                                drawChannel(g, analysis, 7, channel7IntScale, chartBottom, chartWidth, chartHeight, channel7Color, analysisPointer(7), leftMargin, False)
                            End If
                            g.DrawString(analysisAmp(7).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                            chartBottom += (2 * chartHeight)
                        End If
                        ' As with channel 4, this is skipped when AirOff is true, which matches
                        ' the counting step.
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then
                            Brush.Dispose()
                            Brush = New SolidBrush(channel8Color)
                            g.DrawString(channel8Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                            If processType = 0 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel8Scale, 4)
                                ' Channel 8's data is read from index 4.
                                drawChannel(g, analysis, 4, channel8Scale, chartBottom, chartWidth, chartHeight, channel8Color, analysisPointer(4), leftMargin, False)
                            ElseIf processType = 4 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel8DifScale, 4)
                                drawChannel(g, analysis, 4, channel8DifScale, chartBottom, chartWidth, chartHeight, channel8Color, analysisPointer(4), leftMargin, False)
                            ElseIf processType = 3 Then
                                drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel8IntScale, 4)
                                drawChannel(g, analysis, 4, channel8IntScale, chartBottom, chartWidth, chartHeight, channel8Color, analysisPointer(4), leftMargin, False)
                            End If
                            g.DrawString(analysisAmp(4).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                            chartBottom += (2 * chartHeight)
                        End If
                    End If
                Else
                    ' A single-channel record always draws channel 4's label, colour and scales
                    ' with data at index 0, even if its show setting is off. chartBottom is not
                    ' advanced because this is the only band.
                    Brush.Dispose()
                    Brush = New SolidBrush(channel4Color)
                    g.DrawString(channel4Label, My.Settings.FontGraph, Brush, leftMargin + (5 * resolution), chartBottom - g.MeasureString("V", My.Settings.FontGraph).Height, label)
                    If processType = 0 Then
                        drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel4Scale, 0)
                        drawChannel(g, analysis, 0, channel4Scale, chartBottom, chartWidth, chartHeight, channel4Color, analysisPointer(0), leftMargin, False)
                    ElseIf processType = 4 Then
                        drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel4DifScale, 1)
                        drawChannel(g, analysis, 0, channel4DifScale, chartBottom, chartWidth, chartHeight, channel4Color, analysisPointer(0), leftMargin, False)
                    ElseIf processType = 3 Then
                        drawAmplitudeAxis(g, chartBottom, leftMargin, chartHeight, chartWidth, channel4IntScale, 1)
                        drawChannel(g, analysis, 0, channel4IntScale, chartBottom, chartWidth, chartHeight, channel4Color, analysisPointer(0), leftMargin, False)
                    End If
                    g.DrawString(analysisAmp(0).ToString("G3"), My.Settings.FontGraph, Brush, width, chartBottom - g.MeasureString("R", My.Settings.FontGraph).Height, label)
                End If
            End If

            ' The time scale, when enabled, is anchored at the right end of the chart area and at
            ' the bottom of the reserved chart height. That point lies above the text line kept
            ' free by chartBottomMargin.
            If My.Settings.ShowTimeMarks Then drawTimeScale(leftMargin + chartWidth, chartTopMargin + chartBottomMargin, g, leftMargin)
            ' Only objects created here are disposed. FontForChart refers to the settings font and
            ' is left alone, and the StringFormat is released by the Using block.
            Brush.Dispose()
            normalFont.Dispose()
            smallFont.Dispose()
        End Using
    End Sub

#End Region

#End Region

End Class
