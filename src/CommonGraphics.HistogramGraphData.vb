' Prints the two-column text block that sits under a histogram graph on a page, starting at
' maxYLocation, and returns the y where the block ends so the caller can keep drawing below it.
' The left column lists peak values for each channel, either through drawHIPeaks for ten channel
' settings or, when ReviewAnalyze.useAdvanced is set, from the shared summary dictionary, the
' channel fields and peakHstDateTime. The right column shows the time range, the tick interval,
' and either display thresholds or a channel table drawn by drawChannelData. Both columns start at
' the same top row and move an Integer y cursor down one line at a time. The taller column decides
' where the dividing lines end.
Partial Public Class CommonGraphics



    Public Shared Function drawHIGraphData(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics, _
                                                  ByVal maxYLocation As Single, _
                                                  ByVal aScale As Single, ByVal sScale As Single, _
                                                  ByVal width As Integer, _
                                                  ByVal leftMargin As Integer, ByVal topMargin As Integer, _
                                                  ByVal rightMargin As Integer) As Single
        ' x is the vertical cursor for both columns. Because it is an Integer, each 1.25-line
        ' advance below is rounded to a whole unit when it is assigned.
        Dim x As Integer ' Integer conversions for the graphics functions


        ' From here on, width is the right edge of the usable area, so width - leftMargin is the
        ' content width that every column position below is based on.
        width = width - rightMargin
        Using rightStringFormat As New StringFormat()
            ' Center alignment with a point origin centers each string on columnLocation rather
            ' than starting it there.
            rightStringFormat.Alignment = StringAlignment.Center
            Dim smallFont As New Font("Microsoft Sans Serif", 8)
            Dim graphFont As Font = My.Settings.FontGraph
            Dim boldFont As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim blackBrush As New SolidBrush(My.Settings.FontGraphColor)
            Dim columnLocation As Integer
            ' This centers the left heading at one quarter of the content width. For example,
            ' leftMargin 50 and width 850 (after the margin is taken off) give 50 + 800 / 4 = 250.
            columnLocation = leftMargin + (width - leftMargin) / 4
            x = CInt(maxYLocation)
            g.DrawString("Peaks and Frequencies", boldFont, blackBrush, columnLocation, x, rightStringFormat)
            ' Each row advances by 1.25 times the height of "I", so lines keep a quarter-line gap
            ' between them.
            x = x + 1.25 * g.MeasureString("I", graphFont).Height


            ' GRAPH PEAK INFORMATION FIRST COLUMN

            columnLocation = leftMargin

            ' Switching to Near alignment makes the left-column rows start at leftMargin instead
            ' of centering on it.
            rightStringFormat.Alignment = StringAlignment.Near
            Dim leftMaxYLocation As Single
            If Not ReviewAnalyze.useAdvanced Then
                ' The overall PPV line appears only when at least one of the three seismic display
                ' flags is on.
                If My.Settings.HIShowRadial Or My.Settings.HIShowVertical Or My.Settings.HIShowTransverse Then
                    g.DrawString("PPV Maximum: " & summary("PPV") & " " & My.Settings.SeismicUnits, boldFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", boldFont).Height
                End If
                ' The ten channel settings are passed in fixed order, each with the same column,
                ' cursor and format.
                drawHIPeaks(My.Settings.Channel1, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel2, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel3, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel4, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel5, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel6, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel7, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel8, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel9, g, columnLocation, x, rightStringFormat)
                drawHIPeaks(My.Settings.Channel10, g, columnLocation, x, rightStringFormat)
                ' The brush is forced to black for the calibration line, whatever the graph font
                ' color is.
                blackBrush.Color = Color.Black
                If (My.Settings.UseLastCalDate) Then
                    ' When the summary has no calibration date, a fixed "Not Available" text is
                    ' printed, so the row and its spacing are always present.
                    If summary("CalibrationDateSeis") IsNot Nothing Then
                        g.DrawString("Last Calibration Date: " & summary("CalibrationDateSeis"), graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    Else
                        g.DrawString("Last Calibration Date: Not Available", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    End If
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If
            Else
                ' Each advanced row needs a non-empty channel name and its Show flag. The peak
                ' time index does not follow channel order: channels 1 to 4 use peakHstDateTime
                ' indexes 2, 1, 3, 0, and channels 5 to 8 use 6, 5, 7, 4.
                If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                    ' Each row is drawn in its channel's own color, so the brush is recolored
                    ' before every string.
                    blackBrush.Color = channel1Color
                    g.DrawString(channel1Label & ": " & summary("MaxV") & " " & channel1Units & " @ " & summary("VHz") & " Hz  (" & peakHstDateTime(2) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If
                If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                    blackBrush.Color = channel2Color
                    g.DrawString(channel2Label & ": " & summary("MaxR") & " " & channel2Units & " @ " & summary("RHz") & " Hz  (" & peakHstDateTime(1) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If
                If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                    blackBrush.Color = channel3Color
                    g.DrawString(channel3Label & ": " & summary("MaxT") & " " & channel3Units & " @ " & summary("THz") & " Hz  (" & peakHstDateTime(3) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If
                ' Channels 4 and 8 are also skipped when summary("AirOff") converts to True.
                If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then
                    blackBrush.Color = channel4Color
                    g.DrawString(channel4Label & ": " & summary("MaxA") & " " & channel4Units & " @ " & summary("AHz") & " Hz  (" & peakHstDateTime(0) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If
                ' The second group of four channels reads the keys ending in 2 and is printed only
                ' when the summary reports more than four channels.
                If summary("Channels") > 4 Then
                    If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                        blackBrush.Color = channel5Color
                        g.DrawString(channel5Label & ": " & summary("MaxV2") & " " & channel5Units & " @ " & summary("VHz2") & " Hz  (" & peakHstDateTime(6) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                        x = x + 1.25 * g.MeasureString("I", graphFont).Height
                    End If
                    If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                        blackBrush.Color = channel6Color
                        g.DrawString(channel6Label & ": " & summary("MaxR2") & " " & channel6Units & " @ " & summary("RHz2") & " Hz  (" & peakHstDateTime(5) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                        x = x + 1.25 * g.MeasureString("I", graphFont).Height
                    End If
                    If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                        blackBrush.Color = channel7Color
                        g.DrawString(channel7Label & ": " & summary("MaxT2") & " " & channel7Units & " @ " & summary("THz2") & " Hz  (" & peakHstDateTime(7) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                        x = x + 1.25 * g.MeasureString("I", graphFont).Height
                    End If
                    If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then
                        blackBrush.Color = channel8Color
                        g.DrawString(channel8Label & ": " & summary("MaxA2") & " " & channel8Units & " @ " & summary("AHz2") & " Hz  (" & peakHstDateTime(4) & ")", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                        x = x + 1.25 * g.MeasureString("I", graphFont).Height
                    End If
                End If
            End If


            ' This stores the bottom of the left column before x is reused for the right column.
            leftMaxYLocation = x

            ' GRAPH INFORMATION SECOND COLUMN

            columnLocation = leftMargin + 3 * (width - leftMargin) / 4
            ' x is reset to the same top row so that the two columns line up.
            x = CInt(maxYLocation)

            'Graph Information under right heading
            rightStringFormat.Alignment = StringAlignment.Center
            ' The right heading uses the graph font color, and the rows under it switch back to
            ' black.
            blackBrush.Color = My.Settings.FontGraphColor
            g.DrawString("Graph Information", boldFont, blackBrush, columnLocation, x, rightStringFormat)
            x = x + 1.25 * g.MeasureString("I", graphFont).Height
            rightStringFormat.Alignment = StringAlignment.Near
            blackBrush.Color = Color.Black

            ' The right-column body starts at the midpoint of the content width, just right of the
            ' vertical divider drawn at the end.
            columnLocation = leftMargin + (width - leftMargin) / 2
            ' The "G" format prints the general date with long time for the window's first and
            ' last samples.
            g.DrawString("Time Range: " & hstDateTime(windowLeft).ToString("G") & " to " & hstDateTime(windowRight).ToString("G"), graphFont, blackBrush, columnLocation, x, rightStringFormat)
            x = x + 1.25 * g.MeasureString("I", graphFont).Height


            If My.Settings.AutoHstTimeMarks Then
                ' The interval is the time between the sample at windowLeft and the sample at
                ' index windowLeft + (windowRight - windowLeft) / 10, taken in whole seconds.
                Dim totalSeconds As Integer = DateDiff(DateInterval.Second, hstDateTime(windowLeft), hstDateTime(windowLeft + CInt((windowRight - windowLeft) / 10)))
                ' Whole seconds are split into hours, minutes and seconds. For example, 3725 gives
                ' hours = Int(1.03) = 1, minutes = Int(125 / 60) = 2, and seconds = 5.
                Dim hours As Integer = Int(totalSeconds / (3600))
                Dim minutes As Integer = Int(((totalSeconds) - (hours * 3600)) / 60)
                Dim seconds As Integer = totalSeconds - ((hours * 3600) + (minutes * 60))
                If hours > 0 Then
                    g.DrawString("Time Intervals: " & CStr(hours) & " Hours, " & CStr(minutes) & " Minutes, " & CStr(seconds) & " Seconds", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                ElseIf minutes > 0 Then
                    g.DrawString("Time Intervals: " & CStr(minutes) & " Minutes, " & CStr(seconds) & " Seconds", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                ElseIf seconds > 0 Then
                    g.DrawString("Time Intervals: " & CStr(seconds) & " Seconds", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                End If
            Else
                ' In manual mode the setting's text is printed exactly as stored.
                g.DrawString("Time Intervals: " & My.Settings.ManualHstTimeMarks, graphFont, blackBrush, columnLocation, x, rightStringFormat)
            End If
            x = x + 1.25 * g.MeasureString("I", graphFont).Height

            If Not ReviewAnalyze.useAdvanced Then
                ' A peak step of 1 or less means every sample is shown, so no line is printed for
                ' it.
                If My.Settings.HstShowPeaks > 1 Then
                    g.DrawString("Show Peak Values Every " & CStr(My.Settings.HstShowPeaks) & " Samples", graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If

                ' Seismic and acoustic thresholds are listed only when they are above zero, each
                ' with its own units setting.
                If My.Settings.HstMinPeakSeis > 0.0 Then
                    g.DrawString("Minimum Seismic to Display: " & CStr(My.Settings.HstMinPeakSeis) & " " & My.Settings.SeismicUnits, graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If

                If My.Settings.HstMinPeakAir > 0.0 Then
                    g.DrawString("Minimum Acoustic to Display: " & CStr(My.Settings.HstMinPeakAir) & " " & My.Settings.AcousticUnits, graphFont, blackBrush, columnLocation, x, rightStringFormat)
                    x = x + 1.25 * g.MeasureString("I", graphFont).Height
                End If
            Else
                Dim tinyFont As New Font("MS Sans Serif", 6)
                ' The channel table header uses fixed offsets of 75, 125, 220 and 245 from the
                ' column start, and drawChannelData's columns are expected to match them.
                g.DrawString("Name", tinyFont, Brushes.Black, columnLocation, x)
                g.DrawString("Label", tinyFont, Brushes.Black, columnLocation + 75, x)
                g.DrawString("Description", tinyFont, Brushes.Black, columnLocation + 125, x)
                g.DrawString("Gain", tinyFont, Brushes.Black, columnLocation + 220, x)
                g.DrawString("Units", tinyFont, Brushes.Black, columnLocation + 245, x)
                ' The header advances by exactly one tiny-font line, without the 1.25 spacing that
                ' the other rows use.
                x = CInt(x + g.MeasureString("I", tinyFont).Height)
                ' Multi-channel records list each shown channel, applying the same name, Show flag
                ' and AirOff rules as the left column.
                If summary("Channels") > 1 Then
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then drawChannelData(channel1Name, channel1Label, channel1Description, channel1Range, channel1Units, Nothing, x, columnLocation, g)
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then drawChannelData(channel2Name, channel2Label, channel2Description, channel2Range, channel2Units, Nothing, x, columnLocation, g)
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then drawChannelData(channel3Name, channel3Label, channel3Description, channel3Range, channel3Units, Nothing, x, columnLocation, g)
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then drawChannelData(channel4Name, channel4Label, channel4Description, channel4Range, channel4Units, Nothing, x, columnLocation, g)
                    If summary("Channels") > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then drawChannelData(channel5Name, channel5Label, channel5Description, channel5Range, channel5Units, Nothing, x, columnLocation, g)
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then drawChannelData(channel6Name, channel6Label, channel6Description, channel6Range, channel6Units, Nothing, x, columnLocation, g)
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then drawChannelData(channel7Name, channel7Label, channel7Description, channel7Range, channel7Units, Nothing, x, columnLocation, g)
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then drawChannelData(channel8Name, channel8Label, channel8Description, channel8Range, channel8Units, Nothing, x, columnLocation, g)
                    End If
                Else
                    ' A record with one channel gets only channel 4's row, and no name, Show or
                    ' AirOff check is made.
                    drawChannelData(channel4Name, channel4Label, channel4Description, channel4Range, channel4Units, Nothing, x, columnLocation, g)
                End If
                ' tinyFont is created only on this path, so it is disposed here rather than with
                ' the other fonts.
                tinyFont.Dispose()
            End If

            ' Whichever column reaches lower sets the bottom of the block and the end of both
            ' lines.
            If x > leftMaxYLocation Then leftMaxYLocation = x
            ' The vertical divider runs at the content midpoint, from the top row down to the
            ' lower column's bottom.
            g.DrawLine(Pens.Black, CSng(leftMargin + (width - leftMargin) / 2), maxYLocation, CSng(leftMargin + (width - leftMargin) / 2), leftMaxYLocation)
            ' A horizontal rule across the full content width closes the block at its bottom.
            g.DrawLine(Pens.Black, leftMargin, (leftMaxYLocation), width, (leftMaxYLocation))

            ' graphFont is the settings' own Font object, so only the locally created brush and
            ' fonts are disposed.
            blackBrush.Dispose()
            boldFont.Dispose()
            smallFont.Dispose()
            ' Returning from inside the Using block still disposes rightStringFormat. The caller
            ' gets the y just below the closing rule.
            Return leftMaxYLocation
        End Using
    End Function

End Class
