' Draws seismograph analysis graphics onto a caller-supplied Graphics, using module-level analysis
' data such as analysis, analysisAmp, analysisHz, analysisScale and the analysis pointer arrays,
' plus colours, fonts and visibility flags from My.Settings. drawAnalysisOrder draws at most one
' analysis trace per call, chosen by channel name, and moves the ByRef channelZero cursor down so
' that a caller can call it once per channel name to stack traces down the graph. drawPVRS draws
' one section of a row of equal-width log-log pseudo response velocity plots for a single channel,
' drawing the box, axes and label itself and passing the curve to drawPVRSData. Both methods take
' a resolution factor that scales the fixed pixel offsets and tick lengths.
Option Explicit On

Imports System.Drawing.Printing
Imports Seismograph_Data_Analysis_V13.sharedVariables
Partial Public Class CommonGraphics


    ''' <summary>
    ''' draws analysis related info on waveform graphs
    ''' </summary>
    Private Shared Sub drawAnalysisOrder(ByVal channelName As String, ByVal g As Graphics, ByRef channelZero As Single, ByVal leftMargin As Integer, ByVal channelOffset As Single, _
                                   ByVal channelWidth As Integer, ByVal resolution As Single, ByVal units As String, width As Integer, sf As StringFormat)

        ' Stays Nothing when no branch matches, which is why the Dispose at the end is guarded. In
        ' that case nothing is drawn and channelZero is left unchanged.
        Dim brush As SolidBrush
        ' Each branch needs both a matching name and the matching show setting. First-sensor
        ' channels use analysis indices 1, 2 and 3. Index 4 is never drawn here.
        If channelName = "Radial #1" And My.Settings.WFShowRadial Then
            brush = New SolidBrush(My.Settings.WFColorRadial)
            ' The channel letter sits just right of the left margin, with its baseline raised one
            ' text height above the trace's zero line.
            g.DrawString("R", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, analysisScale, 1)
            ' analysisPointer(n) is passed along with channel n of the analysis array and the
            ' shared analysisScale. Because all channels share that scale, their amplitudes are
            ' drawn to the same scale.
            drawChannel(g, analysis, 1, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorRadial, analysisPointer(1), leftMargin, False)
            ' PVRS output has no frequency to show, so only the amplitude is written. Other
            ' process types also write the frequency, one line lower, at the zero line.
            If processType = WFType.prvs Then
                g.DrawString(analysisAmp(1).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            Else
                g.DrawString(analysisAmp(1).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
                g.DrawString(analysisHz(1).ToString("F1") & " Hz", My.Settings.FontGraph, brush, width, channelZero, sf)
            End If
            ' A component trace uses two channelOffsets of vertical space. Because channelZero is
            ' ByRef, the caller's next call starts below this trace.
            channelZero += 2 * channelOffset 'standard offset
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical Then
            brush = New SolidBrush(My.Settings.WFColorVertical)
            g.DrawString("V", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("V", My.Settings.FontGraph).Height, sf)
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, analysisScale, 2)
            drawChannel(g, analysis, 2, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVertical, analysisPointer(2), leftMargin, False)
            If processType = WFType.prvs Then
                g.DrawString(analysisAmp(2).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            Else
                g.DrawString(analysisAmp(2).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
                g.DrawString(analysisHz(2).ToString("F1") & " Hz", My.Settings.FontGraph, brush, width, channelZero, sf)
            End If
            channelZero += 2 * channelOffset 'standard offset
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse Then
            brush = New SolidBrush(My.Settings.WFColorTransverse)
            g.DrawString("T", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("T", My.Settings.FontGraph).Height, sf)
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, analysisScale, 3)
            drawChannel(g, analysis, 3, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorTransverse, analysisPointer(3), leftMargin, False)
            If processType = WFType.prvs Then
                g.DrawString(analysisAmp(3).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            Else
                g.DrawString(analysisAmp(3).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
                g.DrawString(analysisHz(3).ToString("F1") & " Hz", My.Settings.FontGraph, brush, width, channelZero, sf)
            End If
            channelZero += 2 * channelOffset 'standard offset
            'channel 2 amp analysis
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 And summary.ContainsKey("MaxR2") Then
            ' Second-sensor channels use indices 5, 6 and 7. They are drawn only when the summary
            ' dictionary holds the matching Max key, so a record without second-sensor maxima
            ' skips them even when the setting is on.
            brush = New SolidBrush(My.Settings.WFColorRadial2)
            g.DrawString("R #2", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, analysisScale, 5)
            drawChannel(g, analysis, 5, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorRadial2, analysisPointer(5), leftMargin, False)
            If processType = WFType.prvs Then
                g.DrawString(analysisAmp(5).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            Else
                g.DrawString(analysisAmp(5).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
                g.DrawString(analysisHz(5).ToString("F1") & " Hz", My.Settings.FontGraph, brush, width, channelZero, sf)
            End If
            channelZero += 2 * channelOffset
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 And summary.ContainsKey("MaxV2") Then
            brush = New SolidBrush(My.Settings.WFColorVertical2)
            g.DrawString("V #2", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("V", My.Settings.FontGraph).Height, sf)
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, analysisScale, 6)
            drawChannel(g, analysis, 6, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVertical2, analysisPointer(6), leftMargin, False)
            If processType = WFType.prvs Then
                g.DrawString(analysisAmp(6).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            Else
                g.DrawString(analysisAmp(6).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
                g.DrawString(analysisHz(6).ToString("F1") & " Hz", My.Settings.FontGraph, brush, width, channelZero, sf)
            End If
            channelZero += 2 * channelOffset
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 And summary.ContainsKey("MaxT2") Then
            brush = New SolidBrush(My.Settings.WFColorTransverse2)
            g.DrawString("T #2", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("T", My.Settings.FontGraph).Height, sf)
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, channelWidth, analysisScale, 7)
            drawChannel(g, analysis, 7, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorTransverse2, analysisPointer(7), leftMargin, False)
            If processType = WFType.prvs Then
                g.DrawString(analysisAmp(7).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            Else
                g.DrawString(analysisAmp(7).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
                g.DrawString(analysisHz(7).ToString("F1") & " Hz", My.Settings.FontGraph, brush, width, channelZero, sf)
            End If
            channelZero += 2 * channelOffset
        ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS Then
            ' Vector sum traces come from the separate vsAnalysis array at index 0 or 1, with
            ' analysisVSPointer and analysisVS. They get no amplitude axis and no frequency text.
            brush = New SolidBrush(My.Settings.WFColorVS)
            g.DrawString("VS #1", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("VS", My.Settings.FontGraph).Height, sf)
            drawChannel(g, vsAnalysis, 0, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVS, analysisVSPointer(0), leftMargin, False)
            g.DrawString(analysisVS(0).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            ' A vector sum trace advances the cursor by only one channelOffset, half the spacing
            ' of a component trace.
            channelZero += channelOffset 'standard offset
        ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 And summary.ContainsKey("MaxVS2") Then
            brush = New SolidBrush(My.Settings.WFColorVS2)
            g.DrawString("VS #2", My.Settings.FontGraph, brush, leftMargin + 5 * resolution, channelZero - g.MeasureString("VS", My.Settings.FontGraph).Height, sf)
            drawChannel(g, vsAnalysis, 1, analysisScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVS2, analysisVSPointer(1), leftMargin, False)
            g.DrawString(analysisVS(1).ToString("G3") & " " & units, My.Settings.FontGraph, brush, width, channelZero - g.MeasureString("R", My.Settings.FontGraph).Height, sf)
            channelZero += channelOffset 'standard offset
        End If
        ' A single brush is created per call, because at most one branch runs.
        If brush IsNot Nothing Then brush.Dispose()
    End Sub


    ''' <summary>
    ''' draws one frequency band of PVRS data on graph with axis info
    ''' </summary>
    Public Shared Sub drawPVRS(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, channel As Integer, section As Integer, channelsToShow As Integer, _
                               width As Integer, height As Integer, leftMargin As Integer, topMargin As Integer, PVRSStart As Integer, PVRSEnd As Integer, _
                               graphMin As Single, graphMax As Single, rightMargin As Integer, bottomMargin As Integer, resolution As Single)


        'get margins
        width -= rightMargin
        ' After the subtractions, width and height hold the right and bottom edges of the drawable
        ' area rather than the page size.
        height -= bottomMargin

        ' The label and axis numbers are centred on their x position. The same StringFormat is
        ' later switched to right-aligned for the y labels, then to vertical text for the y title.
        Using sf = New StringFormat With {.Alignment = StringAlignment.Center}
            Dim axisFont = New Font("Microsoft Sans Serif", 8)
            ' This is the shared settings font itself, so it is not disposed with the other GDI
            ' objects at the end.
            Dim infoFont = My.Settings.FontGraph
            Dim labelFont = New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim brush = New SolidBrush(My.Settings.FontGraphColor)
            ' The section label starts one and a quarter text heights below maxYLocation, the
            ' lowest y already used above the graphs.
            Dim startY = CInt(maxYLocation + 1.25 * g.MeasureString("I", infoFont).Height) 'get gap under info text
            ' This is the left edge of this section's plot box. The usable width is split into
            ' channelsToShow equal columns, and 40*resolution is left for the y-axis labels.
            ' Example: right edge 1000, leftMargin 100, 3 sections, resolution 1 gives columns of
            ' 300, so section 2 starts at 100+40+300 = 440.
            Dim sectionWidthX = CInt(leftMargin + 40 * resolution + (section - 1) * (width - leftMargin) / channelsToShow)
            ' Despite its name, this is the horizontal size of the box: the column width minus
            ' 60*resolution. With the numbers above, 300-60 = 240, so section 2 spans x 440 to 680
            ' and leaves a 20-pixel gap before the next section's 40-pixel label space.
            Dim sectionHeightY = CInt((width - leftMargin) / channelsToShow - 60 * resolution)

            'write channel info for this section
            If channel = 1 Then
                ' Each channel gets its own label variable and colour. The text is centred over
                ' the box and shows amplitude, units and frequency. A channel number outside 1-3
                ' and 5-7 gets no label and no data, but the box and axes are still drawn.
                brush.Color = My.Settings.WFColorRadial
                g.DrawString(channel2Label & " - " & analysisAmp(1) & " " & My.Settings.SeismicUnits & " @ " & analysisHz(1) & " Hz", labelFont, brush, _
                             CSng(sectionWidthX + sectionHeightY / 2), startY, sf)
            ElseIf channel = 2 Then
                brush.Color = My.Settings.WFColorVertical
                g.DrawString(channel1Label & " - " & analysisAmp(2) & " " & My.Settings.SeismicUnits & " @ " & analysisHz(2) & " Hz", labelFont, brush, _
                             CSng(sectionWidthX + sectionHeightY / 2), startY, sf)
            ElseIf channel = 3 Then
                brush.Color = My.Settings.WFColorTransverse
                g.DrawString(channel3Label & " - " & analysisAmp(3) & " " & My.Settings.SeismicUnits & " @ " & analysisHz(3) & " Hz", labelFont, brush, _
                             CSng(sectionWidthX + sectionHeightY / 2), startY, sf)
            ElseIf channel = 5 Then
                brush.Color = My.Settings.WFColorRadial2
                g.DrawString(channel6Label & " - " & analysisAmp(5) & " " & My.Settings.SeismicUnits & " @ " & analysisHz(5) & " Hz", labelFont, brush, _
                             CSng(sectionWidthX + sectionHeightY / 2), startY, sf)
            ElseIf channel = 6 Then
                brush.Color = My.Settings.WFColorVertical2
                g.DrawString(channel5Label & " - " & analysisAmp(6) & " " & My.Settings.SeismicUnits & " @ " & analysisHz(6) & " Hz", labelFont, brush, _
                             CSng(sectionWidthX + sectionHeightY / 2), startY, sf)
            ElseIf channel = 7 Then
                brush.Color = My.Settings.WFColorTransverse2
                g.DrawString(channel7Label & " - " & analysisAmp(7) & " " & My.Settings.SeismicUnits & " @ " & analysisHz(7) & " Hz", labelFont, brush, _
                             CSng(sectionWidthX + sectionHeightY / 2), startY, sf)
            End If


            'draw frequency axis
            startY = CInt(startY + 1.25 * g.MeasureString("I", infoFont).Height)
            ' The box's height runs from the new startY to two text heights above the bottom edge,
            ' leaving room for the tick numbers and the axis title.
            Dim sectionLengthY = CInt(height - startY - 2 * g.MeasureString("I", infoFont).Height) 'leave room on bottom for axis/scale info
            g.DrawRectangle(Pens.Black, sectionWidthX, startY, sectionHeightY, sectionLengthY)
            ' The frequency axis is logarithmic. x positions come from where log10 of a value
            ' falls between log10(PVRSStart) and log10(PVRSEnd). The start must be positive, and
            ' the end must be greater than the start, for this mapping to be defined.
            Dim minFreq = CSng(Math.Log10(PVRSStart))
            Dim maxFreq = CSng(Math.Log10(PVRSEnd))
            ' The start and end frequencies are always labelled at the box's bottom corners, even
            ' when they are not decade values.
            g.DrawString(PVRSStart, infoFont, Brushes.Black, sectionWidthX, startY + sectionLengthY, sf)
            g.DrawString(PVRSEnd, infoFont, Brushes.Black, sectionWidthX + sectionHeightY, startY + sectionLengthY, sf)
            Dim tempPoint1, tempPoint2 As Point
            Dim tempLogScalar As Single
            ' The loop visits only the decades 1, 10, 100 and 1000 Hz. A decade gets a
            ' 10*resolution major tick and a label only if it lies inside the plotted range.
            For i = 0 To 3
                If i >= minFreq And i <= maxFreq Then
                    ' Example: PVRSStart 1 and PVRSEnd 100 give minFreq 0 and maxFreq 2, so the 10
                    ' Hz tick (i = 1) falls at half of sectionHeightY from the left edge.
                    tempPoint1 = New Point(CInt(sectionWidthX + (i - minFreq) / (maxFreq - minFreq) * sectionHeightY), startY + sectionLengthY)
                    tempPoint2 = New Point(CInt(sectionWidthX + (i - minFreq) / (maxFreq - minFreq) * sectionHeightY), CInt(startY + sectionLengthY - 10 * resolution))
                    g.DrawLine(Pens.Black, tempPoint1, tempPoint2)
                    g.DrawString(10 ^ i, infoFont, Brushes.Black, CSng(tempPoint1.X), CSng(tempPoint1.Y), sf)
                End If

                ' For j = 1 to 8, 10^i + j*10^i gives the values 2 to 9 times the decade. These
                ' get shorter 5*resolution ticks when inside the range. Example: 20 Hz maps to
                ' log10(20) = 1.301, which is about 65% across a 1-100 Hz axis.
                For j = 1 To 8 'logarithmic only
                    If 10 ^ i + j * 10 ^ i >= 10 ^ minFreq And 10 ^ i + j * 10 ^ i <= 10 ^ maxFreq Then
                        tempLogScalar = CSng(Math.Log10(10 ^ i + j * 10 ^ i))
                        tempPoint1 = New Point(CInt(sectionWidthX + (tempLogScalar - minFreq) / (maxFreq - minFreq) * sectionHeightY), startY + sectionLengthY)
                        tempPoint2 = New Point(CInt(sectionWidthX + (tempLogScalar - minFreq) / (maxFreq - minFreq) * sectionHeightY), CInt(startY + sectionLengthY - 5 * resolution))
                        g.DrawLine(Pens.Black, tempPoint1, tempPoint2)
                    End If
                Next
            Next
            ' The axis title is placed one text height below the tick numbers, centred under the
            ' box.
            g.DrawString("Frequency (Hz)", infoFont, Brushes.Black, CSng(sectionWidthX + sectionHeightY / 2), startY + sectionLengthY + g.MeasureString("I", infoFont).Height, sf)

            'calculate y values for this section
            Dim minY = CSng(Math.Log10(graphMin))
            ' The y axis is also logarithmic between graphMin and graphMax, so both must be
            ' positive, with graphMax above graphMin.
            Dim maxY = CSng(Math.Log10(graphMax))

            'draw y axis
            sf.Alignment = StringAlignment.Far
            ' Far alignment right-aligns the numbers to the box's left edge, and Center centres
            ' each number vertically on its tick.
            sf.LineAlignment = StringAlignment.Center
            ' The loop visits the decades 0.01 to 1000. y is measured up from the box's bottom, so
            ' larger values are drawn higher. The ticks point right, into the box.
            For i = -2 To 3
                If i >= minY And i <= maxY Then 'draw major tick + label if within bounds
                    tempPoint1 = New Point(sectionWidthX, CInt(startY + sectionLengthY - (i - minY) / (maxY - minY) * sectionLengthY))
                    tempPoint2 = New Point(CInt(sectionWidthX + 10 * resolution), CInt(startY + sectionLengthY - (i - minY) / (maxY - minY) * sectionLengthY))
                    g.DrawLine(Pens.Black, tempPoint1, tempPoint2)
                    g.DrawString(10 ^ i, infoFont, Brushes.Black, CSng(tempPoint1.X), CSng(tempPoint1.Y), sf)
                End If
                For j = 1 To 8 'logarithmic only
                    ' Minor ticks are tested against graphMin and graphMax directly, the same
                    ' check the frequency axis makes with 10^minFreq and 10^maxFreq.
                    If 10 ^ i + j * 10 ^ i >= graphMin And 10 ^ i + j * 10 ^ i <= graphMax Then
                        tempLogScalar = CSng(Math.Log10(10 ^ i + j * 10 ^ i))
                        tempPoint1 = New Point(sectionWidthX, CInt(startY + sectionLengthY - (tempLogScalar - minY) / (maxY - minY) * sectionLengthY))
                        tempPoint2 = New Point(CInt(sectionWidthX + 5 * resolution), CInt(startY + sectionLengthY - (tempLogScalar - minY) / (maxY - minY) * sectionLengthY))
                        g.DrawLine(Pens.Black, tempPoint1, tempPoint2)
                    End If
                Next
            Next

            'write y axis info
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            ' The title is drawn as vertical text, two text heights left of the box and centred on
            ' its height.
            sf.FormatFlags = StringFormatFlags.DirectionVertical
            g.DrawString("Pseudo Response Velocity (" & My.Settings.SeismicUnits & ")", infoFont, Brushes.Black, CSng(sectionWidthX - 2 * g.MeasureString("I", infoFont).Height), CSng(startY + sectionLengthY / 2), sf)

            'graph PVRS data for channel
            If channel = 1 Then
                ' The curve is drawn from analysisDT for the same channel index, in the channel's
                ' colour. The box geometry and both axis ranges are passed so that the curve uses
                ' the same log scaling as the ticks.
                drawPVRSData(g, My.Settings.WFColorRadial, analysisDT(1), sectionHeightY, sectionLengthY, sectionWidthX, startY, _
                             PVRSStart, PVRSEnd, graphMin, graphMax)
            ElseIf channel = 2 Then
                drawPVRSData(g, My.Settings.WFColorVertical, analysisDT(2), sectionHeightY, sectionLengthY, sectionWidthX, startY, _
                             PVRSStart, PVRSEnd, graphMin, graphMax)
            ElseIf channel = 3 Then
                drawPVRSData(g, My.Settings.WFColorTransverse, analysisDT(3), sectionHeightY, sectionLengthY, sectionWidthX, startY, _
                             PVRSStart, PVRSEnd, graphMin, graphMax)
            ElseIf channel = 5 Then
                drawPVRSData(g, My.Settings.WFColorRadial2, analysisDT(5), sectionHeightY, sectionLengthY, sectionWidthX, startY, _
                             PVRSStart, PVRSEnd, graphMin, graphMax)
            ElseIf channel = 6 Then
                drawPVRSData(g, My.Settings.WFColorVertical2, analysisDT(6), sectionHeightY, sectionLengthY, sectionWidthX, startY, _
                             PVRSStart, PVRSEnd, graphMin, graphMax)
            ElseIf channel = 7 Then
                drawPVRSData(g, My.Settings.WFColorTransverse2, analysisDT(7), sectionHeightY, sectionLengthY, sectionWidthX, startY, _
                             PVRSStart, PVRSEnd, graphMin, graphMax)
            End If

            ' Only the objects created in this method are disposed. The StringFormat is released
            ' by the Using block.
            brush.Dispose()
            labelFont.Dispose()
            axisFont.Dispose()
        End Using

    End Sub


End Class
