' Draws the histogram channels, the histogram time axis and the bargraph header box onto a
' Graphics surface for the report. drawHistogramOrder draws one channel, chosen by name. It adds
' calibration bars, a label, an amplitude axis and the trace, then moves the ByRef channelZero
' down so the caller can stack channels one after another. drawHstTimeScale labels the x axis from
' sharedVariables.hstDateTime between windowLeft and windowRight. drawBGGraphData draws a
' two-column summary box from the summary values and those same window indices, and returns the Y
' below its dividing line.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Math

Partial Public Class CommonGraphics

    ''' <summary>
    ''' Draws one channel, chosen by matching channelName against fixed strings and gated by its
    ''' My.Settings show flag. Indices 0 to 7 select a row of histogram and 8 to 9 a row of vs.
    ''' Acoustic channels use aScale and the rest use sScale. If no branch matches, nothing is drawn
    ''' and channelZero is left unchanged.
    ''' </summary>
    Private Shared Sub drawHistogramOrder(ByVal channelName As String, ByVal g As Graphics, ByRef channelZero As Single, ByVal channelYOffset As Single, _
                                   ByVal leftMargin As Integer, ByVal channelXOffset As Single, ByVal aScale As Single, ByVal channelWidth As Integer, ByVal width As Integer, ByVal resolution As Single, ByVal sScale As Single)
        ' Stays Nothing when no branch matches, which is why the disposal after the If chain is
        ' guarded.
        Dim penBrush As SolidBrush = Nothing
        Dim printFont As Font = My.Settings.FontGraph
        Using stringFormatA As New StringFormat
            ' Far alignment right-aligns each label so that it ends at channelXOffset, in the
            ' margin to the left of the trace.
            stringFormatA.Alignment = StringAlignment.Far

            ' Because And does not short-circuit, summary("AirOff") and the show flag are read
            ' whenever this test is reached, whatever channelName holds.
            If channelName = "Acoustic #1" And My.Settings.HIShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then
                penBrush = New SolidBrush(My.Settings.HIColorAcoustic)
                'Draw Acoustic bar and graph
                If Not Convert.ToBoolean(summary("AWeighted")) Then drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 0, leftMargin, channelXOffset, printFont, penBrush)
                ' The label sits two text heights above channelZero; with channelZero 300 and "A"
                ' measuring 15 high, its top is at 270.
                g.DrawString("A#1", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("A", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, aScale, channelWidth, 0)
                ' Acoustic #1 is row 0 of histogram, drawn in the acoustic colour, with
                ' summary("APointer") passed as its pointer value.
                drawHistogramChannel(g, histogram, 0, aScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorAcoustic, summary("APointer"), channelXOffset)
                ' The closing calibration bar goes in a strip from width - 50 * resolution to
                ' width; with width 1000 and resolution 2, the strip starts at 900. It is skipped,
                ' like the opening bar, when AWeighted is set.
                If Not Convert.ToBoolean(summary("AWeighted")) Then drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 0, CInt(width - 50 * resolution), width, printFont, penBrush)
                ' Shifts the next channel down by one channel height; the caller sees the new
                ' value because channelZero is ByRef.
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Radial #1" And My.Settings.HIShowRadial Then
                ' Seismic channels always get calibration bars at both ends, unlike acoustic ones.
                penBrush = New SolidBrush(My.Settings.HIColorRadial)
                'Draw Radial Bar and Graph
                drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 1, leftMargin, channelXOffset, printFont, penBrush)
                g.DrawString("R", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("R", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 1)
                drawHistogramChannel(g, histogram, 1, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorRadial, summary("RPointer"), channelXOffset)
                drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 1, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical Then
                penBrush = New SolidBrush(My.Settings.HIColorVertical)
                'Draw Vertical Bar and Graph
                drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 2, leftMargin, channelXOffset, printFont, penBrush)
                g.DrawString("V", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("V", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 2)
                drawHistogramChannel(g, histogram, 2, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorVertical, summary("VPointer"), channelXOffset)
                drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 2, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse Then
                penBrush = New SolidBrush(My.Settings.HIColorTransverse)
                'Draw Transverse Bar and Graph
                drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 3, leftMargin, channelXOffset, printFont, penBrush)
                g.DrawString("T", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("T", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 3)
                drawHistogramChannel(g, histogram, 3, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorTransverse, summary("TPointer"), channelXOffset)
                drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 3, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Acoustic #2" And My.Settings.HIShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) And summary.ContainsKey("MaxA2") Then
                penBrush = New SolidBrush(My.Settings.HIColorAcoustic2)
                'Draw Acoustic bar and graph
                If Not Convert.ToBoolean(summary("AWeighted")) Then drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 4, leftMargin, channelXOffset, printFont, penBrush)
                ' The height is measured on "A" rather than on the full label, so every acoustic
                ' label sits at the same offset.
                g.DrawString("A #2", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("A", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, aScale, channelWidth, 4)
                drawHistogramChannel(g, histogram, 4, aScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorAcoustic2, summary("APointer2"), channelXOffset)
                If Not Convert.ToBoolean(summary("AWeighted")) Then drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 4, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 And summary.ContainsKey("MaxR2") Then
                penBrush = New SolidBrush(My.Settings.HIColorRadial2)
                'Draw Radial Bar and Graph
                drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 5, leftMargin, channelXOffset, printFont, penBrush)
                g.DrawString("R #2", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("R", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 5)
                drawHistogramChannel(g, histogram, 5, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorRadial2, summary("RPointer2"), channelXOffset)
                drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 5, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 And summary.ContainsKey("MaxV2") Then
                penBrush = New SolidBrush(My.Settings.HIColorVertical2)
                'Draw Vertical Bar and Graph
                drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 6, leftMargin, channelXOffset, printFont, penBrush)
                g.DrawString("V #2", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("V", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 6)
                drawHistogramChannel(g, histogram, 6, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorVertical2, summary("VPointer2"), channelXOffset)
                drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 6, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 And summary.ContainsKey("MaxT2") Then
                penBrush = New SolidBrush(My.Settings.HIColorTransverse2)
                'Draw Transverse Bar and Graph
                drawCalibration(g, startCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 7, leftMargin, channelXOffset, printFont, penBrush)
                g.DrawString("T #2", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("T", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 7)
                drawHistogramChannel(g, histogram, 7, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorTransverse2, summary("TPointer2"), channelXOffset)
                drawCalibration(g, endCal, channelZero - channelYOffset / 2, channelYOffset, summary("CalSamples"), 7, CInt(width - 50 * resolution), width, printFont, penBrush)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "1-3 VS" And My.Settings.HIShowVS And summary.ContainsKey("MaxVS") Then
                ' Vector-sum channels read from vs rather than histogram and draw no calibration
                ' bars.
                penBrush = New SolidBrush(My.Settings.HIColorVS)
                'Draw Vector Sum Bar and Graph
                g.DrawString("VS #1", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("VS", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 8)
                drawHistogramChannel(g, vs, 8, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorVS, summary("VSPointer"), channelXOffset)
                channelZero = channelZero + channelYOffset
            ElseIf channelName = "5-7 VS" And My.Settings.HIShowVS2 And summary.ContainsKey("MaxVS2") Then
                penBrush = New SolidBrush(My.Settings.HIColorVS2)
                'Draw Vector Sum Bar and Graph
                g.DrawString("VS #2", printFont, penBrush, channelXOffset, channelZero - 2 * g.MeasureString("VS", printFont).Height, stringFormatA)
                drawHstAmplitudeAxis(g, channelZero, channelXOffset, channelYOffset, sScale, channelWidth, 9)
                drawHistogramChannel(g, vs, 9, sScale, channelZero, channelWidth, channelYOffset, My.Settings.HIColorVS2, summary("VSPointer2"), channelXOffset)
                channelZero = channelZero + channelYOffset
            End If
            ' Only the brush created in the matched branch is released; the settings font is not
            ' disposed here.
            If penBrush IsNot Nothing Then penBrush.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Draws the baseline, then one tick every timeScale samples across the visible window, each
    ''' labelled with that sample's time as HH:mm:ss.
    ''' </summary>
    Public Shared Sub drawHstTimeScale(ByVal xOffset As Integer, ByVal graphwidth As Single, ByVal grapHheight As Single, ByVal g As Graphics, ByVal graphFont As Font, ByVal timeScale As Single, ByVal width As Single)
        Dim units As Double
        Dim xcoordinate As Single

        ''drawing the x axis
        If sharedVariables.windowRight <= sharedVariables.windowLeft Then Exit Sub

        ' Reached only when windowRight > windowLeft, which keeps the divisor used for units above
        ' zero.
        g.DrawLine(Pens.Black, xOffset, grapHheight, xOffset + graphwidth, grapHheight)

        'time axis
        If timeScale < 1 Then timeScale = 1

        ' The step is CInt(timeScale), so 2.4 steps by 2. Unless the window span is a multiple of
        ' the step, the last tick falls short of windowRight.
        For i As Integer = sharedVariables.windowLeft To sharedVariables.windowRight Step CInt(timeScale)
            'compute the units
            units = (i - sharedVariables.windowLeft) / (sharedVariables.windowRight - sharedVariables.windowLeft)
            'find xcoordinate
            xcoordinate = xOffset + units * graphwidth

            'draw the axis mark
            g.DrawLine(Pens.Black, xcoordinate, grapHheight, xcoordinate, grapHheight - 5)
            'label the axis
            If xcoordinate + g.MeasureString(sharedVariables.hstDateTime(i).ToString("HH:mm:ss"), graphFont).Width < width Then
                ' The label's top-left corner sits at the tick's base, so the text hangs below the
                ' axis line. It is drawn only if its measured width ends before width.
                g.DrawString(sharedVariables.hstDateTime(i).ToString("HH:mm:ss"), graphFont, _
                         Brushes.Black, xcoordinate, grapHheight)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws the left column (peak values and calibration date) and the right column (time range
    ''' and interval), both starting at maxYLocation. Returns the lower column's bottom, which is
    ''' also where the dividing line is drawn.
    ''' </summary>
    Public Shared Function drawBGGraphData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, ByVal aScale As Single, ByVal sScale As Single, ByVal width As Integer, _
                                   ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer) As Single
        Dim startY As Single
        Dim xcoordinate As Integer
        Dim ycoordinate As Integer

        ' From here on width is the right edge of the box. With width 1100, rightMargin 100 and
        ' leftMargin 100, the left title centres at 325, the right title at 775, and the right
        ' column's text starts at 550.
        width = width - rightMargin

        ''draw the information box
        ''set up the fonts and brushes
        Using stringFormatA As New StringFormat
            stringFormatA.Alignment = StringAlignment.Center
            Dim printFontS As New Font("Microsoft Sans Serif", 8)
            Dim printFont As Font = My.Settings.FontGraph
            Dim printFontU As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            ' This brush is replaced many times below. Each replacement disposes the previous one
            ' first, so only one brush is held at a time.
            Dim printFontB As New SolidBrush(My.Settings.FontGraphColor)

            ''the title (centre)
            xcoordinate = CInt(leftMargin + (width - leftMargin) / 4)
            ycoordinate = CInt(maxYLocation)
            g.DrawString(("Peaks and Frequencies"), printFontU, printFontB, xcoordinate, ycoordinate, stringFormatA)
            ' Every line advances by 1.25 times the height of "I"; with a height of 16 that is 20
            ' after CInt.
            ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))

            ''Maxima (left)
            xcoordinate = leftMargin
            ' After the centred title, the rows are left-aligned at leftMargin.
            stringFormatA.Alignment = StringAlignment.Near

            'max ppv
            If My.Settings.BGShowSeismic Then
                printFontB.Dispose()
                printFontB = New SolidBrush(My.Settings.BGColorSeismic)

                ' The value is joined to the text exactly as summary holds it, followed by the
                ' configured seismic unit.
                g.DrawString(("PPV Maximum: " & summary("PPV") & " " & My.Settings.SeismicUnits), printFont, printFontB, xcoordinate, ycoordinate, stringFormatA)
                ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))
            End If

            If My.Settings.BGShowAcoustic Then
                'max Acoustic
                printFontB.Dispose()
                printFontB = New SolidBrush(My.Settings.BGColorAcoustic)
                ' In dB mode the value comes from summary("MaxdB"); any other unit setting prints
                ' summary("MaxA") followed by that unit name.
                If My.Settings.AcousticUnits = "dB" Then
                    g.DrawString(("Acoustic: " & summary("MaxdB") & " dB"), printFont, printFontB, xcoordinate, ycoordinate, stringFormatA)
                Else
                    g.DrawString(("Acoustic: " & summary("MaxA") & " " & My.Settings.AcousticUnits), printFont, printFontB, xcoordinate, ycoordinate, stringFormatA)
                End If
                ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))
            End If

            If My.Settings.BGShowVS Then
                'max VS
                printFontB.Dispose()
                printFontB = New SolidBrush(My.Settings.BGColorVS)
                g.DrawString(("Vector Sum: " & summary("MaxVS") & " " & My.Settings.SeismicUnits), printFont, printFontB, xcoordinate, ycoordinate, stringFormatA)
                ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))
            End If

            'calibration
            printFontB.Dispose()
            printFontB = New SolidBrush(Color.Black)

            If My.Settings.UseLastCalDate Then
                ' A Nothing date prints "Not Available" instead, and the line still advances.
                If summary("CalibrationDateSeis") IsNot Nothing Then g.DrawString(("Last Calibration Date: " & summary("CalibrationDateSeis")), printFont, printFontB, _
                       xcoordinate, ycoordinate, stringFormatA) Else g.DrawString(("Last Calibration Date: Not Available"), printFont, printFontB, _
                      xcoordinate, ycoordinate, stringFormatA)
                ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))
            End If
            ' Records the bottom of the left column before ycoordinate is reset for the right one.
            startY = ycoordinate

            ''middle -time
            xcoordinate = CInt(leftMargin + 3 * (width - leftMargin) / 4)
            ' Resetting to maxYLocation top-aligns the right column with the left.
            ycoordinate = CInt(maxYLocation)
            stringFormatA.Alignment = StringAlignment.Center

            'Graph Information Title
            printFontB.Dispose()
            printFontB = New SolidBrush(My.Settings.FontGraphColor)
            g.DrawString(("Graph Information"), printFontU, printFontB, xcoordinate, ycoordinate, stringFormatA)
            ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))
            stringFormatA.Alignment = StringAlignment.Near

            'Time Range
            printFontB.Dispose()
            printFontB = New SolidBrush(Color.Black)
            xcoordinate = CInt(leftMargin + (width - leftMargin) / 2)
            ' Prints the window's first and last timestamps in the general date/time format.
            g.DrawString("Time Range: " & sharedVariables.hstDateTime(sharedVariables.windowLeft).ToString("G") & " to " & sharedVariables.hstDateTime(sharedVariables.windowRight).ToString("G"), printFont, printFontB, _
                      xcoordinate, ycoordinate, stringFormatA)
            ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))

            'Time Interval
            If My.Settings.BGTimeMarks = "Automatic" Then
                Dim timeInterval As Integer
                Dim hours As Integer
                Dim minutes As Integer
                Dim seconds As Integer
                ' Counts the seconds between the first sample and the sample one tenth of the
                ' window further on. For indices 0 to 600 that is sample 60; if it is 5400 seconds
                ' later, the result is 1 hour, 30 minutes and 0 seconds.
                timeInterval = CInt(DateDiff(DateInterval.Second, sharedVariables.hstDateTime(sharedVariables.windowLeft), sharedVariables.hstDateTime(sharedVariables.windowLeft + CInt((sharedVariables.windowRight - sharedVariables.windowLeft) / 10))))
                ' Int floors before CInt, so 5400 / 3600 = 1.5 becomes 1 rather than rounding up.
                hours = CInt(Int(timeInterval / 3600))
                minutes = CInt(Int((timeInterval - (hours * 3600)) / 60))
                seconds = CInt((timeInterval - ((hours * 3600) + (minutes * 60))))

                ' Leading zero units are dropped, but once hours are shown the zero minutes and
                ' seconds still print.
                If hours > 0 Then
                    g.DrawString("Time Intervals: " & CStr(hours) & " Hours, " & CStr(minutes) & " Minutes, " & CStr(seconds) & " Seconds", printFont, printFontB, _
    xcoordinate, ycoordinate, stringFormatA)
                ElseIf minutes > 0 Then
                    g.DrawString("Time Intervals: " & CStr(minutes) & " Minutes, " & CStr(seconds) & " Seconds", printFont, printFontB, _
    xcoordinate, ycoordinate, stringFormatA)
                ElseIf seconds > 0 Then
                    g.DrawString("Time Intervals: " & CStr(seconds) & " Seconds", printFont, printFontB, _
    xcoordinate, ycoordinate, stringFormatA)
                Else : g.DrawString("Time Intervals: 1 Second", printFont, printFontB, _
    xcoordinate, ycoordinate, stringFormatA)
                End If
            Else
                ' Any non-automatic setting is printed as it stands.
                g.DrawString("Time Intervals: " & My.Settings.BGTimeMarks, printFont, printFontB, xcoordinate, _
                        ycoordinate, stringFormatA)
            End If
            ycoordinate = CInt(ycoordinate + (1.25 * g.MeasureString("I", printFont).Height))

            ' The divider goes below whichever column reached lower.
            If ycoordinate > startY Then startY = ycoordinate

            ''draw dividing line
            g.DrawLine(Pens.Black, leftMargin, startY, width, startY)

            printFontB.Dispose()
            printFontU.Dispose()
            printFontS.Dispose()
            ' Returning inside the Using block still disposes stringFormatA.
            Return startY
        End Using
    End Function

End Class
