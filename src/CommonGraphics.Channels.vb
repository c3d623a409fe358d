' Draws the waveform panel of a seismograph event onto a GDI+ Graphics: per-channel traces,
' amplitude axes with grid labels, calibration pulses with a pass/low/high verdict, and the time
' axis along the bottom. drawChannelOrder and drawAdvancedChannel are the per-row entry points;
' each draws an axis with drawAmplitudeAxis, plots samples with drawChannel and advances the
' caller's ByRef channelZero so rows stack downward. All routines read shared state that is not
' passed in: the summary dictionary, the wave, waveCal and vs arrays, windowLeft/windowRight,
' processType, secondWave and My.Settings. Horizontal mapping everywhere is the same linear map
' from the sample window [windowLeft, windowRight] onto the plot width.
Imports System.Math

Partial Public Class CommonGraphics

    ''' <summary>
    ''' Draws one named row if its matching Show setting is on and its summary keys allow it, then
    ''' moves channelZero down to the next row's centre line. Waveform rows span channelZero ±
    ''' channelOffset and advance by 2 * channelOffset; the two VS rows advance by only
    ''' channelOffset. If no branch matches, nothing is drawn and channelZero is unchanged. Rows 0-7
    ''' of wave map to A, R, V, T, A #2, R #2, V #2, T #2; VS rows use rows 0 and 1 of vs.
    ''' </summary>
    Private Shared Sub drawChannelOrder(ByVal channelName As String, ByRef channelZero As Single, ByVal channelOffset As Single, ByVal leftMargin As Integer, ByVal channelWidth As Integer, ByVal g As Graphics, ByVal resolution As Single, ByVal width As Integer, ByVal aScale As Single, ByVal sScale As Single, ByVal isSimulation As Boolean)
        Dim graphFont As Font = My.Settings.FontGraph
        ' Created only by the branch that matches, so it stays Nothing when the name or its
        ' settings rule the row out; disposed at the end of the Using block.
        Dim aBrush As SolidBrush = Nothing
        Using sf As New StringFormat
            ' Far alignment right-aligns each row letter against leftMargin, so the label sits in
            ' the margin left of the axis.
            sf.Alignment = StringAlignment.Far

            ' The acoustic row is skipped entirely when the event was recorded with AirOff set.
            If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic And Not CBool(summary("AirOff")) Then
                aBrush = New SolidBrush(My.Settings.WFColorAcoustic)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), aScale, 0)
                ' Linear acoustic data is labelled at the top of the row and gets a calibration
                ' pulse, except in Compare mode.
                If Not CBool(summary("AWeighted")) Then
                    g.DrawString("A", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("A", graphFont).Height, sf)
                    drawChannel(g, wave, 0, aScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorAcoustic, summary("APointer"), leftMargin, False)
                    ' The calibration pulse fills the rightmost 50 * resolution pixels, from width
                    ' - 50*resolution to width, over the end of the trace. Unlike the seismic
                    ' rows, it is drawn even when isSimulation is set.
                    If processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 0, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                Else
                    ' For A-weighted data the label moves to the bottom edge (channelZero +
                    ' channelOffset) and the trace is drawn in dB mode; no calibration pulse is
                    ' drawn.
                    g.DrawString("A", graphFont, aBrush, leftMargin, channelZero + channelOffset - g.MeasureString("A", graphFont).Height, sf)
                    drawChannel(g, wave, 0, aScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorAcoustic, summary("APointer"), leftMargin, True)
                End If
                channelZero += 2 * channelOffset
            ElseIf channelName = "Radial #1" And My.Settings.WFShowRadial Then
                aBrush = New SolidBrush(My.Settings.WFColorRadial)
                g.DrawString("R", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("R", graphFont).Height, sf)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), sScale, 1)
                drawChannel(g, wave, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorRadial, summary("RPointer"), leftMargin, False)
                ' Seismic calibration is skipped for simulations as well as in Compare mode.
                If Not isSimulation And processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 1, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset
            ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical Then
                aBrush = New SolidBrush(My.Settings.WFColorVertical)
                g.DrawString("V", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("V", graphFont).Height, sf)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), sScale, 2)
                drawChannel(g, wave, 2, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVertical, summary("VPointer"), leftMargin, False)
                If Not isSimulation And processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 2, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset
            ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse Then
                aBrush = New SolidBrush(My.Settings.WFColorTransverse)
                g.DrawString("T", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("T", graphFont).Height, sf)

                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), sScale, 3)
                drawChannel(g, wave, 3, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorTransverse, summary("TPointer"), leftMargin, False)
                If Not isSimulation And processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 3, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset
            ElseIf channelName = "Acoustic #2" And My.Settings.WFShowAcoustic2 And Not CBool(summary("AirOff")) And summary.ContainsKey("MaxA2") Then
                aBrush = New SolidBrush(My.Settings.WFColorAcoustic2)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), aScale, 4)
                ' The "A #2" label is shifted right by 5 * resolution while the text height is
                ' still measured on the single letter "A".
                g.DrawString("A #2", graphFont, aBrush, leftMargin + (5 * resolution), channelZero - g.MeasureString("A", graphFont).Height, sf)
                drawChannel(g, wave, 4, aScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorAcoustic2, summary("APointer2"), leftMargin, False)
                ' The second acoustic row keeps linear drawing even when AWeighted is set; only
                ' its calibration pulse is suppressed in that case.
                If processType <> ProcessTypes.Compare And Not CBool(summary("AWeighted")) Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 4, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset
            ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 And summary.ContainsKey("MaxR2") Then
                aBrush = New SolidBrush(My.Settings.WFColorRadial2)
                g.DrawString("R #2", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("R", graphFont).Height, sf)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), sScale, 5)
                drawChannel(g, wave, 5, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorRadial2, summary("RPointer2"), leftMargin, False)
                If Not isSimulation And processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 5, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset
            ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 And summary.ContainsKey("MaxV2") Then
                aBrush = New SolidBrush(My.Settings.WFColorVertical2)
                g.DrawString("V #2", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("V", graphFont).Height, sf)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), sScale, 6)
                drawChannel(g, wave, 6, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVertical2, summary("VPointer2"), leftMargin, False)
                If Not isSimulation And processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 6, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset
            ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 And summary.ContainsKey("MaxT2") Then
                aBrush = New SolidBrush(My.Settings.WFColorTransverse2)
                g.DrawString("T #2", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("T", graphFont).Height, sf)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), sScale, 7)
                drawChannel(g, wave, 7, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorTransverse2, summary("TPointer2"), leftMargin, False)
                If Not isSimulation And processType <> ProcessTypes.Compare Then drawCalibration(g, waveCal, channelZero, channelOffset, summary("CalSamples"), 7, CInt(width - (50 * resolution)), width, graphFont, aBrush)
                channelZero += 2 * channelOffset

            ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS Then
                ' Called with the current window bounds before vs is read, on every VS row drawn.
                getVSData(windowLeft, windowRight)

                aBrush = New SolidBrush(My.Settings.WFColorVS)
                g.DrawString("VS #1", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("VS", graphFont).Height, sf)
                drawChannel(g, vs, 0, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVS, summary("VSPointer"), leftMargin, False)
                ' VS rows advance by a single channelOffset, half the step of a waveform row.
                channelZero += channelOffset
            ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 And summary("Channels") > 4 Then
                getVSData(windowLeft, windowRight)

                aBrush = New SolidBrush(My.Settings.WFColorVS2)
                g.DrawString("VS #2", graphFont, aBrush, leftMargin, channelZero - g.MeasureString("VS", graphFont).Height, sf)
                drawChannel(g, vs, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.WFColorVS2, summary("VSPointer2"), leftMargin, False)
                channelZero += channelOffset
            End If
            ' The Using block covers only the StringFormat; the brush is released here by hand.
            If aBrush IsNot Nothing Then aBrush.Dispose()

        End Using

    End Sub


    ''' <summary>
    ''' Draws one caller-chosen row of wave with a caller-supplied colour, label, scale (peak) and
    ''' peak marker index. The axis is always drawn as channel 0, whatever channel is plotted. The
    ''' trace is always drawn in linear mode. channelZero advances by 2 * channelOffset, as for a
    ''' waveform row in drawChannelOrder.
    ''' </summary>
    Private Shared Sub drawAdvancedChannel(ByVal g As Graphics, ByVal channelColor As Color, ByRef channelZero As Single, ByVal channelOffset As Single, ByVal leftMargin As Integer, ByVal channelWidth As Integer, ByVal peak As Single, ByVal resolution As Single, ByVal pointer As Integer, ByVal channel As Integer, ByVal channelLabel As String)
        Dim graphFont As Font = My.Settings.FontGraph
        Dim aBrush As New SolidBrush(channelColor)

        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Far
            drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, (leftMargin + channelWidth), peak, 0)
            g.DrawString(channelLabel, graphFont, aBrush, leftMargin, channelZero - g.MeasureString("A", graphFont).Height, sf)
            drawChannel(g, wave, channel, peak, channelZero, channelWidth, channelOffset, channelColor, pointer, leftMargin, False)
            channelZero += 2 * channelOffset
        End Using
        aBrush.Dispose()

    End Sub

    ''' <summary>
    ''' Plots wave(channel, windowLeft..windowRight) as a polyline inside zeroLine ± channelHeight
    ''' and stars the sample at peakPointer. X: leftMargin + (i - windowLeft)/(windowRight -
    ''' windowLeft) * channelWidth, so with window 100..300, leftMargin 50 and width 400, sample 200
    ''' lands at x = 250. Linear Y: zeroLine - value/scale * channelHeight; with zeroLine 200,
    ''' height 40 and scale 10, a value of 5 plots at 180.
    ''' </summary>
    Public Shared Sub drawChannel(ByRef g As Graphics, ByVal wave(,) As Single, ByVal channel As Integer, ByVal scale As Single, ByVal zeroLine As Single, ByVal channelWidth As Single, ByVal channelHeight As Single, ByVal channelColor As Color, ByVal peakPointer As Integer, ByVal leftMargin As Integer, ByVal aWeighted As Boolean)
        ' The first segment starts at the left edge on the zero line, so the trace is joined to
        ' the axis origin.
        Dim wp1 As PointF = New PointF(leftMargin, zeroLine)
        Dim wp2 As New PointF
        ' A zero scale would divide by zero in the linear formula; 1 is used instead.
        If scale = 0 Then scale = 1
        Dim p As New Pen(channelColor)

        For i As Integer = windowLeft To windowRight
            ' Window indices outside the array are skipped without moving wp1, so a window that
            ' runs past either end draws only the real samples.
            If i >= 0 And i <= wave.GetUpperBound(1) Then
                If Not secondWave Then
                    wp2.X = leftMargin + ((i - windowLeft) / (windowRight - windowLeft)) * channelWidth
                Else
                    ' In a second (compared) wave the x position is shifted left by CompareOffset
                    ' samples, so both traces can be lined up.
                    wp2.X = leftMargin + ((i - My.Settings.CompareOffset - windowLeft) / (windowRight - windowLeft)) * channelWidth
                End If
                If Not aWeighted Then
                    wp2.Y = zeroLine - ((wave(channel, i) / scale) * channelHeight)
                Else
                    ' dB mode maps a 70-unit span onto the full row: a value equal to scale plots
                    ' at the top, scale - 70 at the bottom. With scale 140, a value of 105 gives
                    ' zeroLine + h - (35/70)*2h = zeroLine.
                    wp2.Y = zeroLine + channelHeight - (((wave(channel, i) - (scale - 70)) / 70) * 2 * channelHeight)
                End If

                'Verify point on graph
                If wp2.Y < zeroLine - channelHeight Then
                    wp2.Y = zeroLine - channelHeight
                ElseIf wp2.Y > zeroLine + channelHeight Then
                    wp2.Y = zeroLine + channelHeight
                End If
                g.DrawLine(p, wp1, wp2)
                ' Channel 0 in dB mode gets no peak star; every other case stars the sample whose
                ' index equals peakPointer.
                If i = peakPointer And (channel <> 0 Or aWeighted = False) Then
                    Using sf As StringFormat = New StringFormat, starBrush As New SolidBrush(channelColor)
                        sf.Alignment = StringAlignment.Center
                        If wave(channel, i) < 0 Then
                            ' For negative samples the star's text starts at the point and hangs
                            ' below it, away from the trace's trough; otherwise it is centred on
                            ' the point.
                            sf.LineAlignment = StringAlignment.Near
                            g.DrawString("*", My.Settings.FontGraph, starBrush, wp2.X, wp2.Y, sf)
                        Else
                            sf.LineAlignment = StringAlignment.Center
                            g.DrawString("*", My.Settings.FontGraph, starBrush, wp2.X, wp2.Y, sf)
                        End If
                    End Using
                End If
                ' PointF is a structure, so this copies the point and the next iteration's edits
                ' to wp2 don't move wp1.
                wp1 = wp2
            End If
        Next i
        p.Dispose()
    End Sub

    ''' <summary>
    ''' Plots calTest(channel, 1..calSamples) across startDraw..endDraw and labels it OK, Low or
    ''' High by comparing its peak-to-peak value with a full-scale figure chosen from the
    ''' seismograph model in summary("Seismograph"). A sample equal to fullScale plots half a
    ''' channelOffset from channelZero.
    ''' </summary>
    Public Shared Sub drawCalibration(ByVal g As Graphics, ByVal calTest(,) As Integer, ByVal channelZero As Single, ByVal channelOffset As Single, ByVal calSamples As Integer, ByVal channel As Integer, ByVal startDraw As Integer, ByVal endDraw As Integer, ByVal font As Font, ByVal brush As SolidBrush)
        Dim calP1 As New Point(startDraw, CInt(channelZero))
        Dim calP2 As New Point
        Dim fullScale As Single = 0
        Dim peak2Peak As Single = 0
        Dim max As Single = 0
        Dim min As Single = 0
        Dim calPen As New Pen(brush.Color)

        ' Model strings containing "III" but not "Pro" take the first branch; any "Pro" takes the
        ' second; everything else the third.
        If Not summary("Seismograph").Contains("Pro") And summary("Seismograph").Contains("III") Then
            'III series
            If channel = 0 Then
                fullScale = 6400
            Else
                ' The numerator follows the SeismicUnits setting: "in/s" gives 16384 and "mm/s"
                ' gives 416000. The recorded SeisUnits decides only when the setting holds neither
                ' string.
                If summary("SeisUnits") = "in/s" Then
                    If My.Settings.SeismicUnits = "in/s" Then
                        fullScale = 16384 / summary("SeismicGain")
                    Else
                        fullScale = 416000 / summary("SeismicGain")
                    End If
                Else
                    If My.Settings.SeismicUnits = "mm/s" Then
                        fullScale = 416000 / summary("SeismicGain")
                    Else
                        fullScale = 16384 / summary("SeismicGain")
                    End If
                End If
            End If
        ElseIf summary("Seismograph").Contains("Pro") Then
            'Pro series
            If channel = 0 Or channel = 4 Then
                fullScale = summary("AirCalTarget")
            Else
                fullScale = summary("SeisCalTarget")
            End If
        Else
            'II series
            If channel = 0 Then
                fullScale = 100 / summary("AirMult")
            Else
                fullScale = 50 / summary("SeisMult")
            End If
        End If

        ' Index 0 of calTest is never read. With calSamples = 0 nothing is drawn and peak2Peak
        ' stays 0.
        For i As Integer = 1 To calSamples
            calP2.X = CInt(startDraw + (i / calSamples) * (endDraw - startDraw))
            calP2.Y = CInt(channelZero + (0.5 * calTest(channel, i) / fullScale * channelOffset))
            g.DrawLine(calPen, calP1, calP2)
            calP1 = calP2
            ' max and min start at 0, so zero is always inside the measured range and peak2Peak is
            ' at least the larger absolute excursion.
            If calTest(channel, i) > max Then max = calTest(channel, i)
            If calTest(channel, i) < min Then min = calTest(channel, i)
        Next
        calPen.Dispose()
        peak2Peak = max - min

        Using calSf As New StringFormat
            calSf.Alignment = StringAlignment.Center
            calSf.LineAlignment = StringAlignment.Near
            Dim statusString As String = ""
            ' The OK band is ±8% of fullScale: with fullScale 6400 a peak-to-peak of 5888 to 6912
            ' passes, below that is Low, above is High.
            If peak2Peak >= (0.92 * fullScale) And peak2Peak <= (1.08 * fullScale) Then
                statusString = "OK"
            ElseIf peak2Peak < (0.92 * fullScale) Then
                statusString = "Low"
            Else
                statusString = "High"
            End If
            If My.Settings.ShowCalTestValue Then
                Dim gainAdjusted As Single
                ' This check tests only for "III", so Pro models containing "III" also use the
                ' gain/32768 scaling here, even though fullScale came from their targets.
                If summary("Seismograph").Contains("III") Then
                    If channel = 0 Or channel = 4 Then
                        ' ToString("G2") then CSng rounds the shown value to two significant
                        ' digits, e.g. 0.4567 becomes 0.46.
                        gainAdjusted = CSng((peak2Peak * summary("AcousticGain") / 32768).ToString("G2"))
                    Else
                        gainAdjusted = CSng((peak2Peak * summary("SeismicGain") / 32768).ToString("G2"))
                    End If
                Else
                    If channel = 0 Then
                        gainAdjusted = CSng((peak2Peak * summary("AirMult") / 100).ToString("G2"))
                    Else
                        gainAdjusted = CSng((peak2Peak * summary("SeisMult") / 100).ToString("G2"))
                    End If
                End If
                statusString += " (" & gainAdjusted & ")"
            End If
            ' The verdict is centred over the pulse and placed half a channelOffset above the zero
            ' line, inside the upper half of the row.
            g.DrawString(statusString, font, brush, (endDraw + startDraw) / 2, channelZero - (0.5 * channelOffset), calSf)
        End Using
    End Sub

    ''' <summary>
    ''' Draws the vertical axis at x = channelXOffset and eight dotted grid lines, one every quarter
    ''' of channelYOffset. channelWidth is used as the right-hand x coordinate; callers pass
    ''' leftMargin + channelWidth. scale is the value at the top edge.
    ''' </summary>
    Public Shared Sub drawAmplitudeAxis(ByVal g As Graphics, ByVal channelZero As Single, ByVal channelXOffset As Single, ByVal channelYOffset As Single, ByVal channelWidth As Integer, ByVal scale As Single, ByVal channel As Integer)
        g.DrawLine(Pens.Black, channelXOffset, channelZero - channelYOffset, channelXOffset, channelZero + channelYOffset)
        Dim offsetStep As Single = channelYOffset / 4
        Using sf As New StringFormat, labelFont As New Font("MS Sans Serif", 6)
            sf.LineAlignment = StringAlignment.Center
            ' Grid lines count up from the bottom edge (i = 8 reaches the top). Labels count down
            ' from the top, so label i sits at channelZero - channelYOffset + i*step and reads (4
            ' - i)/4 of scale: i = 1 gives 0.75*scale, i = 4 gives 0, i = 8 gives -scale.
            For i As Integer = 1 To 8
                Using p As New Pen(Color.LightGray)
                    If My.Settings.ShowGridLines Then
                        p.DashStyle = Drawing2D.DashStyle.Dot
                        g.DrawLine(p, channelXOffset, channelZero + channelYOffset - (i * offsetStep), channelWidth, channelZero + channelYOffset - (i * offsetStep))
                    End If

                    If My.Settings.ShowGridLabels Then
                        If Not ReviewAnalyze.useAdvanced Then
                            If CBool(summary("AWeighted")) And channel = 0 Then
                                ' dB labels step down 8.75 per division from dBGain; eight
                                ' divisions give 70, the same span drawChannel uses in dB mode.
                                g.DrawString((summary("dBGain") - (i * 8.75)).ToString("F1"), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                            Else
                                ' In normal mode the zero line (i = 4) and bottom edge (i = 8) are
                                ' left unlabelled; advanced mode labels all eight.
                                If i <> 4 And i <> 8 Then
                                    If channel = 0 Or channel = 4 Then
                                        If My.Settings.AcousticUnits = "dB" Then
                                            If summary("AirUnits") = "Mb" Then
                                                ' dB labels are 20 * log10 of the division's
                                                ' magnitude |4 - i| * scale/4 over a per-unit
                                                ' reference constant; the log value is rounded to
                                                ' one decimal before being multiplied by 20.
                                                g.DrawString(CStr(20 * CDbl(Log10(Abs(4 - i) * scale / 4 / 0.0000002).ToString("F1"))), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                                            ElseIf summary("AirUnits") = "Pa" Then
                                                g.DrawString(CStr(20 * CDbl(Log10(Abs(4 - i) * scale / 4 / 0.00002).ToString("F1"))), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                                            ElseIf summary("AirUnits") = "psi" Then
                                                ' psi values go through an extra division by 0.0145
                                                ' before the same reference constant as the "Mb"
                                                ' case.
                                                g.DrawString(CStr(20 * CDbl(Log10(Abs(4 - i) * scale / 4 / 0.0145 / 0.0000002).ToString("F1"))), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                                            End If
                                        Else
                                            ' Linear labels use AcousticPrecision as the format
                                            ' for both acoustic and seismic rows.
                                            g.DrawString(((4 - i) * scale / 4).ToString(My.Settings.AcousticPrecision), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                                        End If
                                    Else
                                        g.DrawString(((4 - i) * scale / 4).ToString(My.Settings.AcousticPrecision), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                                    End If
                                End If
                            End If
                        Else
                            g.DrawString(((4 - i) * scale / 4).ToString(My.Settings.AcousticPrecision), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (i * offsetStep), sf)
                        End If
                    End If
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Draws the horizontal time axis at y = grapHheight from leftMargin to graphwidth, with about
    ''' NumTimeMarks ticks labelled in seconds relative to the trigger.
    ''' </summary>
    Public Shared Sub drawTimeScale(ByVal graphwidth As Single, ByVal grapHheight As Single, ByVal g As Graphics, ByVal leftMargin As Integer)
        ' Tick spacing in samples: a 1000-sample window (0..999) with 10 marks gives a tick every
        ' 100 samples.
        Dim timeMark As Single = CSng((windowRight - windowLeft + 1) / My.Settings.NumTimeMarks)
        g.DrawLine(Pens.Black, leftMargin, grapHheight, graphwidth, grapHheight)

        Dim timeX As Single, timeValue As Single
        Dim tickFont As New Font("MS Sans Serif", 6)
        ' Single-valued steps allow fractional spacing; ticks start one sample before windowLeft.
        For i As Single = windowLeft - 1 To windowRight Step timeMark
            ' Same linear window-to-pixel map as drawChannel, spread over graphwidth - leftMargin
            ' pixels.
            timeX = leftMargin + ((i - windowLeft) / (windowRight - windowLeft)) * (graphwidth - leftMargin)
            ' Ticks that would fall past the right edge are dropped rather than clamped.
            If timeX <= graphwidth Then
                g.DrawLine(Pens.Black, timeX, grapHheight, timeX, (grapHheight - 5))
                ' Time is samples past PreTrigger divided by Samplerate: with PreTrigger 256 and
                ' Samplerate 1024, sample 768 reads 0.5 and samples before the trigger read
                ' negative.
                timeValue = ((i - CInt(summary("PreTrigger"))) / CInt(summary("Samplerate")))
                g.DrawString(timeValue.ToString("G4"), tickFont, Brushes.Black, timeX, grapHheight)
            End If
        Next
        tickFont.Dispose()
    End Sub
End Class
