' Prints the "Peaks and Frequencies" and "Graph Information" block below a waveform graph on a
' print page, in two columns that both start at maxYLocation. The left column lists peaks, and in
' basic mode also PPV, displacement, acceleration and calibration lines. The right column shows
' the time range and either the global filter or a per-channel table. Data comes from the shared
' summary dictionary, My.Settings, the channelN fields, analysisAmp and the sharedVariables
' window. The left column's end is saved, the right column is drawn, and the lower end places the
' divider rules and is returned so the caller can continue below.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class CommonGraphics

#Region "Additional Drawing Routines"

    ''' <summary>
    ''' Returns the y coordinate of the closing horizontal rule. Set ReviewAnalyze.useAdvanced and
    ''' the summary entries before calling, because every branch below reads them.
    ''' </summary>
    Public Shared Function drawWFGraphData(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, leftMargin As Integer, topMargin As Integer, isSimulation As Boolean, rightMargin As Integer) As Single
        Dim xPoint As Integer
        ' From here on, width is the x of the right edge, and column positions are fractions of
        ' (width - leftMargin). For example, leftMargin 50 and width 850 give a span of 800: the
        ' titles centre at 250 and 650 and the divider sits at 450.
        width = width - rightMargin
        Using v As New StringFormat
            v.Alignment = StringAlignment.Center

            Dim f8 As New Font("Microsoft Sans Serif", 8)
            Dim myFont As Font = My.Settings.FontGraph
            Dim boldGraphFont As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim sb As New SolidBrush(My.Settings.FontGraphColor)

            ' xPoint is an Integer, so the quarter-span result is rounded when it is assigned.
            xPoint = leftMargin + (width - leftMargin) / 4
            Dim yPoint As Integer
            yPoint = maxYLocation
            g.DrawString("Peaks and Frequencies", boldGraphFont, sb, xPoint, yPoint, v)
            ' Every row advances by 1.25 times the height of "I" in the current font, which gives
            ' a quarter line of spacing between rows.
            yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height

            xPoint = leftMargin
            v.Alignment = StringAlignment.Near

            ' Basic mode labels the rows by geophone and adds derived quantities. Advanced mode
            ' shows only the per-channel peaks on the left and moves the channel details into the
            ' right-hand table.
            If Not ReviewAnalyze.useAdvanced Then
                If My.Settings.WFShowRadial Or My.Settings.WFShowVertical Or My.Settings.WFShowTransverse Then
                    ' The Geo #1 PPV line appears only when at least one of the three Geo #1
                    ' components is enabled for display.
                    g.DrawString("PPV Maximum (Geo #1): " & summary("PPV") & " " & My.Settings.SeismicUnits, boldGraphFont, sb, xPoint, yPoint, v)
                    yPoint = yPoint + 1.25 * g.MeasureString("I", boldGraphFont).Height
                    ' More than four channels means a second geophone is present, so its PPV line
                    ' is considered as well.
                    If summary("Channels") > 4 Then
                        If My.Settings.WFShowRadial2 Or My.Settings.WFShowVertical2 Or My.Settings.WFShowTransverse2 Then
                            g.DrawString("PPV Maximum (Geo #2): " & summary("PPV2") & " " & My.Settings.SeismicUnits, boldGraphFont, sb, xPoint, yPoint, v)
                            yPoint = yPoint + 1.25 * g.MeasureString("I", boldGraphFont).Height
                        End If
                    End If
                End If
                ' drawWFPeaks is called once for each of the ten channel-name settings, always in
                ' this order, and they share xPoint, yPoint, g and v.
                drawWFPeaks(My.Settings.Channel1, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel2, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel3, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel4, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel5, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel6, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel7, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel8, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel9, xPoint, yPoint, g, v)
                drawWFPeaks(My.Settings.Channel10, xPoint, yPoint, g, v)

                ' The configured graph colour brush is disposed before it is replaced, so the rows
                ' that follow are drawn in black.
                sb.Dispose()
                sb = New SolidBrush(Color.Black)

                ' The derived values are computed only when enabled and only when the record has
                ' more than 50 samples.
                If My.Settings.IncludeDisplacement And summary("Samples") > 50 Then
                    ' analysisScale is reset to 0 before each analysis call. Each call fills
                    ' analysisAmp, and indices 1 to 3 are read for Geo #1 and 5 to 7 for Geo #2.
                    analysisScale = 0
                    CommonAnalyses.Displacement(Nothing)
                    Dim d As Single
                    ' The largest of the three component amplitudes is kept. For example, 0.012,
                    ' 0.030 and 0.021 print as 0.030, formatted with SeismicPrecision.
                    d = Math.Max(analysisAmp(1), analysisAmp(2))
                    d = Math.Max(d, analysisAmp(3))
                    ' Displacement units follow the velocity unit: "in/s" gives inches and any
                    ' other value gives mm.
                    If My.Settings.SeismicUnits = "in/s" Then
                        g.DrawString("Displacement (Geo #1:) " & d.ToString(My.Settings.SeismicPrecision) & " in", myFont, sb, xPoint, yPoint, v)
                    Else
                        g.DrawString("Displacement (Geo #1): " & d.ToString(My.Settings.SeismicPrecision) & " mm", myFont, sb, xPoint, yPoint, v)
                    End If
                    yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height
                    If summary("Channels") > 4 Then
                        d = Math.Max(analysisAmp(5), analysisAmp(6))
                        d = Math.Max(d, analysisAmp(7))
                        If My.Settings.SeismicUnits = "in/s" Then
                            g.DrawString("Displacement (Geo #2:) " & d.ToString(My.Settings.SeismicPrecision) & " in", myFont, sb, xPoint, yPoint, v)
                        Else
                            g.DrawString("Displacement (Geo #2): " & d.ToString(My.Settings.SeismicPrecision) & " mm", myFont, sb, xPoint, yPoint, v)
                        End If
                        yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height
                    End If

                    analysisScale = 0
                    CommonAnalyses.Acceleration(Nothing)
                    d = Math.Max(analysisAmp(1), analysisAmp(2))
                    d = Math.Max(d, analysisAmp(3))
                    ' The default is g's. When UseG is off, the unit is length per second squared
                    ' in the same unit system as the velocity.
                    Dim acc As String = "g's"
                    If My.Settings.SeismicUnits = "in/s" Then
                        If Not My.Settings.UseG Then acc = "in/sec/sec"
                    Else
                        If Not My.Settings.UseG Then acc = "mm/sec/sec"
                    End If
                    g.DrawString("Acceleration (Geo #1): " & d.ToString(My.Settings.SeismicPrecision) & " " & acc, myFont, sb, xPoint, yPoint, v)
                    yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height
                    If summary("Channels") > 4 Then
                        d = Math.Max(analysisAmp(5), analysisAmp(6))
                        d = Math.Max(d, analysisAmp(7))
                        g.DrawString("Acceleration (Geo #2): " & d.ToString(My.Settings.SeismicPrecision) & " " & acc, myFont, sb, xPoint, yPoint, v)
                        yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height
                    End If
                    ' analysisScale is set back to 0 once both analyses have run, so it is left at
                    ' zero after this block.
                    analysisScale = 0
                End If

                ' The calibration date appears only for real records, not simulations. When the
                ' summary has no value, "Not Available" is printed instead.
                If My.Settings.UseLastCalDate And isSimulation = False Then
                    If Not summary("CalibrationDateSeis") Is Nothing Then
                        g.DrawString("Last Calibration Date: " & summary("CalibrationDateSeis"), myFont, sb, xPoint, yPoint, v)
                    Else
                        g.DrawString("Last Calibration Date: Not Available", myFont, sb, xPoint, yPoint, v)
                    End If
                    yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height
                End If
            Else
                ' With more than one channel, a channel is listed only when its name is non-empty
                ' and its Show setting is on. Channels 4 and 8 are also hidden when
                ' summary("AirOff") is true. A single-channel record always shows only channel 4.
                If summary("Channels") > 1 Then
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                        drawWFPeaks("Channel 1", xPoint, yPoint, g, v)
                    End If
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                        drawWFPeaks("Channel 2", xPoint, yPoint, g, v)
                    End If
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                        drawWFPeaks("Channel 3", xPoint, yPoint, g, v)
                    End If
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then
                        drawWFPeaks("Channel 4", xPoint, yPoint, g, v)
                    End If

                    If summary("Channels") > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                            drawWFPeaks("Channel 5", xPoint, yPoint, g, v)
                        End If
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                            drawWFPeaks("Channel 6", xPoint, yPoint, g, v)
                        End If
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                            drawWFPeaks("Channel 7", xPoint, yPoint, g, v)
                        End If
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then
                            drawWFPeaks("Channel 8", xPoint, yPoint, g, v)
                        End If
                    End If
                Else
                    drawWFPeaks("Channel 4", xPoint, yPoint, g, v)
                End If
            End If
            ' tl keeps the bottom of the left column, because yPoint is reset to the top for the
            ' right column.
            Dim tl As Single
            tl = yPoint

            yPoint = maxYLocation

            ' The right-column title is centred at three quarters of the span. Its text rows start
            ' left-aligned at the midpoint, which is the same x as the vertical divider.
            xPoint = leftMargin + 3 * (width - leftMargin) / 4
            v.Alignment = StringAlignment.Center
            g.DrawString("Graph Information", boldGraphFont, sb, xPoint, yPoint, v)
            yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height

            v.Alignment = StringAlignment.Near
            sb.Dispose()
            sb = New SolidBrush(Color.Black)
            xPoint = leftMargin + (width - leftMargin) / 2
            Dim range As Single
            ' The visible window is measured in samples, and the interval is one tenth of it in
            ' seconds. For example, a window of 0 to 10240 at a Samplerate of 1024 gives 1.0000
            ' seconds per interval.
            range = (sharedVariables.windowRight - sharedVariables.windowLeft) / 10 / summary("Samplerate")
            ' Start and end times are measured from the trigger by subtracting the PreTrigger
            ' sample count. For example, windowLeft 256 with PreTrigger 256 prints 0 s. Records
            ' with a Duration of 50 or less get a fixed 0 to 50 ms label instead.
            If CInt(summary("Duration")) > 50 Then
                Dim s1 As Single, s2 As Single
                s1 = (sharedVariables.windowLeft - summary("PreTrigger")) / summary("Samplerate")
                s2 = (sharedVariables.windowRight - summary("PreTrigger")) / summary("Samplerate")
                g.DrawString("Time Range: " & s1.ToString("G4") & " s to " & s2.ToString("G4") & " s, Intervals: " & range.ToString("F4") & " Seconds", myFont, sb, xPoint, yPoint, v)
            Else
                g.DrawString("Time Range: 0 to 50 ms", myFont, sb, xPoint, yPoint, v)
            End If

            yPoint = yPoint + 1.25 * g.MeasureString("I", myFont).Height

            ' In basic mode the shared filterType is described only when a filter is set. Advanced
            ' mode shows a filter per channel in the table instead.
            If Not ReviewAnalyze.useAdvanced And filterType <> "None" Then
                drawFilterData(g, xPoint, yPoint, v)
            End If

            ' The header offsets 0, 75, 125, 220, 245 and 280 must match the ones in
            ' drawChannelData, or the columns will misalign.
            If ReviewAnalyze.useAdvanced Then
                Dim f6 As New Font("MS Sans Serif", 6)
                g.DrawString("Name", f6, Brushes.Black, xPoint, yPoint)
                g.DrawString("Label", f6, Brushes.Black, xPoint + 75, yPoint)
                g.DrawString("Description", f6, Brushes.Black, xPoint + 125, yPoint)
                g.DrawString("Gain", f6, Brushes.Black, xPoint + 220, yPoint)
                g.DrawString("Units", f6, Brushes.Black, xPoint + 245, yPoint)
                g.DrawString("Filter", f6, Brushes.Black, xPoint + 280, yPoint)
                yPoint = yPoint + g.MeasureString("I", f6).Height

                ' filter is overwritten by getFilterText before each row. The single-channel
                ' branch does not call it, so that row's Filter column stays empty.
                Dim filter As String = ""

                If summary("Channels") > 1 Then
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then
                        getFilterText(filter, channel1UseFilter, channel1FilterType, channel1FilterLow, channel1FilterHigh)
                        drawChannelData(channel1Name, channel1Label, channel1Description, channel1Range, channel1Units, filter, yPoint, xPoint, g)
                    End If
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then
                        getFilterText(filter, channel2UseFilter, channel2FilterType, channel2FilterLow, channel2FilterHigh)
                        drawChannelData(channel2Name, channel2Label, channel2Description, channel2Range, channel2Units, filter, yPoint, xPoint, g)
                    End If
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then
                        getFilterText(filter, channel3UseFilter, channel3FilterType, channel3FilterLow, channel3FilterHigh)
                        drawChannelData(channel3Name, channel3Label, channel3Description, channel3Range, channel3Units, filter, yPoint, xPoint, g)
                    End If
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 And Not Convert.ToBoolean(summary("AirOff")) Then
                        getFilterText(filter, channel4UseFilter, channel4FilterType, channel4FilterLow, channel4FilterHigh)
                        drawChannelData(channel4Name, channel4Label, channel4Description, channel4Range, channel4Units, filter, yPoint, xPoint, g)
                    End If

                    If summary("Channels") > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then
                            getFilterText(filter, channel5UseFilter, channel5FilterType, channel5FilterLow, channel5FilterHigh)
                            drawChannelData(channel5Name, channel5Label, channel5Description, channel5Range, channel5Units, filter, yPoint, xPoint, g)
                        End If
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then
                            getFilterText(filter, channel6UseFilter, channel6FilterType, channel6FilterLow, channel6FilterHigh)
                            drawChannelData(channel6Name, channel6Label, channel6Description, channel6Range, channel6Units, filter, yPoint, xPoint, g)
                        End If
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then
                            getFilterText(filter, channel7UseFilter, channel7FilterType, channel7FilterLow, channel7FilterHigh)
                            drawChannelData(channel7Name, channel7Label, channel7Description, channel7Range, channel7Units, filter, yPoint, xPoint, g)
                        End If
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 And Not Convert.ToBoolean(summary("AirOff")) Then
                            getFilterText(filter, channel8UseFilter, channel8FilterType, channel8FilterLow, channel8FilterHigh)
                            drawChannelData(channel8Name, channel8Label, channel8Description, channel8Range, channel8Units, filter, yPoint, xPoint, g)
                        End If
                    End If
                Else
                    drawChannelData(channel4Name, channel4Label, channel4Description, channel4Range, channel4Units, filter, yPoint, xPoint, g)
                End If
                f6.Dispose()
            End If

            ' tl becomes the lower of the two column ends, so the rules sit below the longer
            ' column.
            If yPoint > tl Then
                tl = yPoint
            End If
            ' The vertical divider runs from the block top down to tl at the midpoint, and the
            ' horizontal rule spans leftMargin to the right edge at tl.
            g.DrawLine(Pens.Black, CSng(leftMargin + (width - leftMargin) / 2), maxYLocation, CSng(leftMargin + (width - leftMargin) / 2), tl)
            g.DrawLine(Pens.Black, leftMargin, tl, width, tl)
            f8.Dispose()
            boldGraphFont.Dispose()
            sb.Dispose()
            Return tl
        End Using
    End Function

    ''' <summary>
    ''' Writes the filter description into the ByRef filter argument and returns "None" when
    ''' filtering is off. Low Pass shows filterLow, High Pass shows filterHigh and Band Pass shows
    ''' both; for example, 2 and 250 give "Band Pass: 2 to 250 Hz". Any other type text passes
    ''' through unchanged.
    ''' </summary>
    Private Shared Sub getFilterText(ByRef filter As String, useFilter As Boolean, filterType As String, filterLow As Integer, filterHigh As Integer)
        filter = "None"
        If useFilter Then
            filter = filterType
            If filter = "Low Pass" Then
                filter = filter & ": " & filterLow & " Hz"
            ElseIf filter = "High Pass" Then
                filter = filter & ": " & filterHigh & " Hz"
            ElseIf filter = "Band Pass" Then
                filter = filter & ": " & filterLow & " to " & filterHigh & " Hz"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Draws one table row at the same offsets as the header, printing channelRange under "Gain".
    ''' It then advances the caller's yPoint by one plain text height, with no extra 1.25 spacing,
    ''' so rows pack tightly.
    ''' </summary>
    Private Shared Sub drawChannelData(channelName As String, channelLabel As String, channelDescription As String, channelRange As String, channelUnit As String, channelFilter As String, ByRef yPoint As Single, xPoint As Single, g As Graphics)
        Dim f As New Font("MS Sans Serif", 6)
        g.DrawString(channelName, f, Brushes.Black, xPoint, yPoint)
        g.DrawString(channelLabel, f, Brushes.Black, xPoint + 75, yPoint)
        g.DrawString(channelDescription, f, Brushes.Black, xPoint + 125, yPoint)
        g.DrawString(channelRange, f, Brushes.Black, xPoint + 220, yPoint)
        g.DrawString(channelUnit, f, Brushes.Black, xPoint + 245, yPoint)
        g.DrawString(channelFilter, f, Brushes.Black, xPoint + 280, yPoint)
        yPoint = yPoint + g.MeasureString("I", f).Height
        f.Dispose()
    End Sub

#End Region

End Class
