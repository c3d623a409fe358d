' Draws a record's printed page onto a Graphics surface, using application settings and the shared
' record summary. It can draw a logo, a bordered heading box with notes, the security code,
' headings, GPS data and the record's acquisition details. It also draws the operating range curve
' graphs, either one channel per section or every channel in a single box. drawHeading returns the
' y of the line under the headings; the curve routines place their titles 1.25 line heights below
' the maxYLocation they are given. drawHeading, drawCurves and drawCurvesTogether subtract the
' right and bottom margins from the width and height passed in, so callers pass the full surface
' size. The curve routines draw the log axes through drawLogCurvesGraph before plotting any
' channel data over them.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Public Class CommonGraphics
    '################   DRAW LOGO ON GRAPHICS ############
    Public Shared Sub drawLogo(ByVal g As Graphics, ByVal width As Integer, ByVal height As Integer, ByVal resolution As Single, ByVal docToPrint As PrintDocument)
        '  LOAD LOGO SECTION

        Dim unit As Single = 1
        ' LogoWidth and LogoHeight are stored in inches unless LogoUnits is "cm"; dividing by this
        ' 2.54 turns centimetres back into inches.
        If My.Settings.LogoUnits = "cm" Then unit = 2.54


        ' A missing logo file is not an error: nothing is drawn and the routine just returns.
        If My.Computer.FileSystem.FileExists(My.Settings.LogoPath) Then
            ' Image.FromFile keeps the file open until the image is disposed, so the Using block
            ' frees LogoPath as soon as drawing ends.
            Using logo As Image = Image.FromFile(My.Settings.LogoPath)
            ' Converts inches to device units at 96 per inch, scaled by resolution; for example 2
            ' cm at resolution 1 gives 2 * 96 / 2.54 = 75.6, which the Integer assignment rounds
            ' to 76.
            Dim logoWidth As Integer = My.Settings.LogoWidth * 96 / unit * resolution
            Dim logoHeight As Integer = My.Settings.LogoHeight * 96 / unit * resolution

            ' High quality bicubic interpolation smooths the logo when it is scaled from its own
            ' pixel size to logoWidth by logoHeight.
            g.InterpolationMode = InterpolationMode.HighQualityBicubic

            ' Preset positions place the logo against the passed width and height; their offsets
            ' are taken from the loaded image's own Width and Height while the drawn size is
            ' logoWidth by logoHeight. A LogoPosition matching no case draws nothing.
            Select Case My.Settings.LogoPosition
                Case "Top Left"
                    g.DrawImage(logo, 0, 0, logoWidth, logoHeight)
                Case "Top Center"
                    g.DrawImage(logo, (width - logo.Width) \ 2, 0, logoWidth, logoHeight)
                Case "Top Right"
                    g.DrawImage(logo, width - logo.Width, 0, logoWidth, logoHeight)
                Case "Bottom Left"
                    g.DrawImage(logo, 0, height - logo.Height, logoWidth, logoHeight)
                Case "Bottom Center"
                    g.DrawImage(logo, (width - logo.Width) \ 2, height - logo.Height, logoWidth, logoHeight)
                Case "Bottom Right"
                    g.DrawImage(logo, width - logo.Width, height - logo.Height, logoWidth, logoHeight)
                Case "Custom"
                    ' Custom coordinates are multiplied by 100 so an inch value becomes hundredths
                    ' of an inch; 2.54 cm becomes 254, and 254 / 2.54 = 100, which is one inch.
                    Dim locationX As Single = My.Settings.LogoPositionX * 100
                    Dim locationY As Single = My.Settings.LogoPositionY * 100
                    If My.Settings.LogoUnits = "cm" Then
                        locationX = locationX / 2.54
                        locationY = locationY / 2.54
                    End If
                    ' Without a print document the hundredths are scaled by resolution for the
                    ' screen surface; with one, the printer's hard margins, also in hundredths of
                    ' an inch, are subtracted because the print Graphics origin sits at the
                    ' printable area rather than the paper edge.
                    If IsNothing(docToPrint) Then
                        'This routine is called from the mainform
                        locationX = locationX * resolution
                        locationY = locationY * resolution
                    Else

                        'This routine is called from the print document event
                        locationX = locationX - docToPrint.DefaultPageSettings.HardMarginX
                        locationY = locationY - docToPrint.DefaultPageSettings.HardMarginY

                    End If

                    g.DrawImage(logo, locationX, locationY, logoWidth, logoHeight)

            End Select
            End Using

        End If

    End Sub
    ''' <summary>
    ''' Draws the heading box in two columns, then rules a line under whichever column ends lower
    ''' and returns that y. The left column (headings and GPS) grows down from topMargin. The right
    ''' column (record details) is right-aligned against the box's right edge.
    ''' </summary>
    Public Shared Function drawHeading(g As Graphics, notes As String, ByVal record As String, ByVal width As Integer, height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, bottomMargin As Integer) As Single
        ' DRAW MISC SECTION

        g.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        ' Antialiasing and ClearType grid fitting are set once here and stay on the Graphics for
        ' everything drawn later on it.
        g.SmoothingMode = SmoothingMode.AntiAlias


        'SUBTRACT THE MARGINS FROM THE GRAPHIC
        width = width - rightMargin - 0

        ' drawFooter receives the midpoint between leftMargin and the right margin line, and the
        ' full height before the bottom margin is taken off on the next step.
        drawFooter(g, (leftMargin + width) / 2, height)


        height = height - bottomMargin - 0

        'CREATE BOUNDRY RECTANGLE FOR RECORD NOTES

        Dim rect As Rectangle = New Rectangle(leftMargin, topMargin, width - leftMargin, height - topMargin)
        ' The border runs from the top-left margins to the width and height left after subtracting
        ' the right and bottom margins, enclosing the whole area inside the margins.
        g.DrawRectangle(Pens.Black, rect)

        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Near


            ' Only notesFont is created here, so only it is disposed at the end; headingFont and
            ' dataFont come from My.Settings and are left alone.
            Dim notesFont As New Font("Microsoft Sans Serif", 8)
            Dim headingFont As Font = My.Settings.FontHeading
            Dim dataFont As Font = My.Settings.FontSeismographData
            'draw record notes
            Dim rightSection As Integer = width
            Dim calibrationHeight As Integer = topMargin
            ' Notes are measured inside a 600 by 100 bound and drawn starting at the box's bottom
            ' border, so they appear below the box, in the bottom margin.
            If notes IsNot Nothing Then
                Dim bounds As New SizeF(600, 100)
                Dim boundsF As New SizeF
                boundsF = g.MeasureString(notes, notesFont, bounds)
                g.DrawString(notes, notesFont, Brushes.Black, New Rectangle(leftMargin, height, boundsF.Width, boundsF.Height))

            End If
            ' And evaluates both sides, so filterType is compared even when the code is empty. The
            ' code is drawn right-aligned on the box's right edge, one dataFont line above
            ' topMargin, which places it just above the box.
            If sharedVariables.securityCode.ToString.Length > 0 And sharedVariables.filterType = "None" Then
                sf.Alignment = StringAlignment.Far
                g.DrawString(sharedVariables.securityCode, notesFont, Brushes.Black, rightSection, calibrationHeight - g.MeasureString("I", dataFont).Height, sf)
                sf.Alignment = StringAlignment.Near
            End If

            'DRAW THE RIGHT SIDE OF THE MISC SECTION

            Dim headingColor As Color = My.Settings.FontHeadingColor
            Dim rightColor As Color = My.Settings.FontSeismographDataColor
            Dim footerHeight As Integer
            Using solidBrush As New SolidBrush(headingColor)
                ' When UseHeadings is on but no RecordHeadings value exists, neither branch runs,
                ' so no heading is drawn and the left column starts at topMargin.
                If My.Settings.UseHeadings = True And Not IsNothing(sharedVariables.summary("RecordHeadings")) Then
                    g.DrawString(sharedVariables.summary("RecordHeadings"), headingFont, solidBrush, leftMargin, calibrationHeight)
                    ' The heading advances by 1.25 times its measured height, leaving a gap before
                    ' the GPS lines.
                    calibrationHeight = calibrationHeight + 1.25 * g.MeasureString(sharedVariables.summary("RecordHeadings"), headingFont).Height
                ElseIf My.Settings.UseHeadings = False Then
                    g.DrawString(sharedVariables.heading, headingFont, solidBrush, leftMargin, calibrationHeight)
                    calibrationHeight = calibrationHeight + 1.25 * g.MeasureString(sharedVariables.heading, headingFont).Height
                End If

                'DRAW GPS COORDINATES
                If sharedVariables.summary.ContainsKey("GPSLatitude") Then
                    g.DrawString("GPS Latitude: " & CommonFunctions.convertGPS(sharedVariables.summary("GPSLatitude")), headingFont, solidBrush, leftMargin, calibrationHeight)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", headingFont).Height
                    g.DrawString("GPS Longitude: " & CommonFunctions.convertGPS(sharedVariables.summary("GPSLongitude")), headingFont, solidBrush, leftMargin, calibrationHeight)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", headingFont).Height
                End If

                footerHeight = calibrationHeight 'this will be used to create the line under the calibration box

                ' The right column restarts at topMargin, so both columns begin at the top of the
                ' box; Far alignment on rightSection, the box's right border, makes each line end
                ' at that edge.
                calibrationHeight = topMargin
                sf.Alignment = StringAlignment.Far

                ' The same brush is reused with the data colour for the whole right column.
                solidBrush.Color = rightColor

                g.DrawString("Record: " & record, dataFont, solidBrush, rightSection, calibrationHeight, sf)
                ' Each line advances by the height of the single character I, one line of
                ' dataFont; calibrationHeight is an Integer, so every advance is rounded.
                calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height
                g.DrawString("Number: " & sharedVariables.summary("EventNumber"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height
                g.DrawString("Seismograph: " & sharedVariables.summary("Seismograph") & " " & sharedVariables.summary("SN"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height
                g.DrawString("Type of Record: " & sharedVariables.summary("Type"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height
                ' AM/PM uses the general date and time pattern of the current culture; otherwise
                ' the short date is followed by a 24-hour HH:mm:ss time.
                If My.Settings.TimeFormat = "AM/PM" Then
                    g.DrawString("Date: " & CDate(sharedVariables.summary("RecordDate")).ToString("G"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                Else
                    g.DrawString("Date: " & Format(CDate(sharedVariables.summary("RecordDate")), "d") & " " & Format(CDate(sharedVariables.summary("RecordDate")), "HH:mm:ss"), dataFont, solidBrush, rightSection, calibrationHeight, sf)

                End If

                calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                ' Waveform, Simulation and Cal records show timing and trigger details, Histogram
                ' and Bargraph show interval details, and any other Type shows only the common
                ' lines above.
                If sharedVariables.summary("Type") = "Waveform" Or sharedVariables.summary("Type") = "Simulation" Or sharedVariables.summary("Type") = "Cal" Then

                    ' Duration is Samples divided by Samplerate to two decimals; for example 8192
                    ' samples at 1024 give 8.00 Seconds. Double division does not throw on a zero
                    ' rate.
                    g.DrawString("Duration: " & (CDbl(sharedVariables.summary("Samples")) / CDbl(sharedVariables.summary("Samplerate"))).ToString("F2") & " Seconds", dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                    g.DrawString("Sample Rate: " & sharedVariables.summary("Samplerate"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                    ' Pre-trigger time is PreTrigger samples over Samplerate with no fixed format;
                    ' for example 256 at 1024 prints 0.25 Seconds.
                    g.DrawString("Pre-Trigger: " & CDbl(sharedVariables.summary("PreTrigger")) / CDbl(sharedVariables.summary("Samplerate")) & " Seconds", dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                    ' Trigger and gain lines appear only when ReviewAnalyze.useAdvanced is False;
                    ' Voltage is drawn in both cases.
                    If ReviewAnalyze.useAdvanced = False Then
                        g.DrawString("Seismic Trigger: " & sharedVariables.summary("SeisTrig") & " " & My.Settings.SeismicUnits, dataFont, solidBrush, rightSection, calibrationHeight, sf)
                        calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                        ' Acoustic trigger lines are skipped when AirOff is true. The unit follows
                        ' AcousticUnits first and then AWeighted, the same choice drawGains makes
                        ' for the gain line.
                        If Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
                            If My.Settings.AcousticUnits = "dB" Then
                                g.DrawString("Acoustic Trigger: " & sharedVariables.summary("dBTrig") & " dB", dataFont, solidBrush, rightSection, calibrationHeight, sf)
                            Else
                                If Convert.ToBoolean(sharedVariables.summary("AWeighted")) = False Then
                                    g.DrawString("Acoustic Trigger: " & sharedVariables.summary("AirTrig") & " " & sharedVariables.summary("AirUnits"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                                Else
                                    g.DrawString("Acoustic Trigger: " & sharedVariables.summary("AirTrig") & " dBA", dataFont, solidBrush, rightSection, calibrationHeight, sf)
                                End If
                            End If
                            calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height
                        End If
                        ' calibrationHeight is an Integer passed ByRef to a Single parameter, so
                        ' Visual Basic copies the advanced value back after the call, rounded.
                        drawGains(g, rightSection, calibrationHeight, dataFont, solidBrush, sf)
                    End If

                    g.DrawString("Voltage: " & sharedVariables.summary("Voltage"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                ElseIf sharedVariables.summary("Type") = "Histogram" Or sharedVariables.summary("Type") = "Bargraph" Then

                    ' For Histogram and Bargraph, the sample period comes straight from Interval,
                    ' and Voltage is shown as a start-to-end range.
                    g.DrawString("Samples: " & sharedVariables.summary("Samples"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                    g.DrawString("Sample Period: " & sharedVariables.summary("Interval") & " Seconds", dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                    g.DrawString("Voltage: " & sharedVariables.summary("Voltage") & " to " & sharedVariables.summary("VoltageEnd"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString("I", dataFont).Height

                End If

                'Draw Record Comments
                If Not IsNothing(sharedVariables.summary("RecordComments")) Then
                    ' Comments can span several lines, so the advance uses the measured height of
                    ' the whole text rather than one line.
                    g.DrawString(sharedVariables.summary("RecordComments"), dataFont, solidBrush, rightSection, calibrationHeight, sf)
                    calibrationHeight = calibrationHeight + g.MeasureString(sharedVariables.summary("RecordComments"), dataFont).Height
                End If

            End Using

            'DRAW HORIZONTAL LINE TO SEPARATE HEADINGS FROM GRAPHS

            If calibrationHeight > footerHeight Then footerHeight = calibrationHeight

            ' The separator runs from leftMargin to the right border at the lower column end, and
            ' this same y is returned for the graphs below it.
            g.DrawLine(Pens.Black, leftMargin, footerHeight, width, footerHeight)

            notesFont.Dispose()
            Return footerHeight

        End Using
    End Function
    ''' <summary>
    ''' Draws the seismic gain and, unless AirOff is true, one acoustic gain line at xpoint,
    ''' advancing yPoint by one dataFont line per line drawn so the caller continues below them. dB
    ''' mode and A-weighted mode both show dBGain, labelled dB or dBA; otherwise AcousticGain is
    ''' shown with AirUnits.
    ''' </summary>
    Private Shared Sub drawGains(g As Graphics, xpoint As Single, ByRef yPoint As Single, ByVal dataFont As Font, brush As Brush, sf As StringFormat)
        g.DrawString("Seismic Gain: " & sharedVariables.summary("SeismicGain"), dataFont, brush, xpoint, yPoint, sf)
        yPoint = yPoint + g.MeasureString("I", dataFont).Height

        If Not Convert.ToBoolean(sharedVariables.summary("AirOff")) Then
            If My.Settings.AcousticUnits = "dB" Then
                g.DrawString("Acoustic Gain: " & sharedVariables.summary("dBGain") & " dB", dataFont, brush, xpoint, yPoint, sf)
            Else

                If Convert.ToBoolean(sharedVariables.summary("AWeighted")) = False Then
                    g.DrawString("Acoustic Gain: " & sharedVariables.summary("AcousticGain") & " " & sharedVariables.summary("AirUnits"), dataFont, brush, xpoint, yPoint, sf)
                Else
                    g.DrawString("Acoustic Gain: " & sharedVariables.summary("dBGain") & " dBA", dataFont, brush, xpoint, yPoint, sf)
                End If
            End If
            yPoint = yPoint + g.MeasureString("I", dataFont).Height
        End If

    End Sub
    ''' <summary>
    ''' Draws one channel's graph in its own horizontal section. The width inside the margins is
    ''' split into channelsToShow equal parts, and the 1-based section picks which part. Channels 1
    ''' to 3 and 5 to 7 get a coloured title and data; any other channel number gets only the axes.
    ''' </summary>
    Public Shared Sub drawCurves(ByVal e As PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, ByVal channel As Integer, ByVal section As Integer, ByVal channelsToShow As Integer, _
                           ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal selectedCurve As String, ByVal curvesStart As Integer, ByVal curvesEnd As Integer, _
                           ByVal rightMargin As Integer, bottomMargin As Integer, ByVal resolution As Single)

        width = width - rightMargin
        height = height - bottomMargin
        Using sf As New StringFormat

            'DRAW THE OPERATING RANGE CURVES
            sf.Alignment = StringAlignment.Center


            Dim graphFont As Font = My.Settings.FontGraph

            Dim fontBrush As New SolidBrush(My.Settings.FontGraphColor)
            'The beginning of the operating range curves is one and a quarter line heights below the heading line
            Dim graphHeight As Integer = maxYLocation + 1.25 * g.MeasureString("I", graphFont).Height

            'DRAW GRAPH TITLE R,V,T
            Dim iWidth As Integer = leftMargin + 35 * resolution + (section - 1) * (width - leftMargin) / channelsToShow '35 is a little padding
            ' iWidth is this section's left x plus 35*resolution of padding, and iHeight serves as
            ' the plot's horizontal extent: the section width minus 45*resolution. The title is
            ' centred at iWidth + iHeight / 2. With 900 units inside the margins, three sections
            ' and resolution 1, section 2 starts at leftMargin + 35 + 300 and spans 300 - 45 =
            ' 255.
            Dim iHeight As Integer = (width - leftMargin) / channelsToShow - 45 * resolution

            ' The title text and colour follow the channel number; channel 4 and numbers above 7
            ' match no branch and get no title.
            If channel = 1 Then
                fontBrush.Color = My.Settings.WFColorRadial
                g.DrawString("R", graphFont, fontBrush, iWidth + iHeight / 2, graphHeight, sf)
            ElseIf channel = 2 Then
                fontBrush.Color = My.Settings.WFColorVertical
                g.DrawString("V", graphFont, fontBrush, iWidth + iHeight / 2, graphHeight, sf)
            ElseIf channel = 3 Then
                fontBrush.Color = My.Settings.WFColorTransverse
                g.DrawString("T", graphFont, fontBrush, iWidth + iHeight / 2, graphHeight, sf)
            ElseIf channel = 5 Then
                fontBrush.Color = My.Settings.WFColorRadial
                g.DrawString("R #2", graphFont, fontBrush, iWidth + iHeight / 2, graphHeight, sf)
            ElseIf channel = 6 Then
                fontBrush.Color = My.Settings.WFColorVertical
                g.DrawString("V #2", graphFont, fontBrush, iWidth + iHeight / 2, graphHeight, sf)
            ElseIf channel = 7 Then
                fontBrush.Color = My.Settings.WFColorTransverse
                g.DrawString("T #2", graphFont, fontBrush, iWidth + iHeight / 2, graphHeight, sf)
            End If

            'END DRAW GRAPH TITLE

            graphHeight = graphHeight + 1.25 * g.MeasureString("I", graphFont).Height 'give the label some room
            'The entire height of the graph is the max height including the margint minus the heading amount (orHeight(I) from boundry to beginning of graphs) and 
            ' then 2 * (1/4 lineheight (I) between graphs and 1/4 lineheight at the bottom since the lineheights for the plotting lines are at the tops)
            Dim maxGraphHeight As Integer = height - graphHeight - (2 * g.MeasureString("I", graphFont).Height)

            ' The same xScale goes to both the axis routine and drawCurveData, so the curves line
            ' up with the drawn axes.
            Dim xScale As Single = 1 '1 inch
            ' The axes are drawn before the data, so the channel curve is painted on top of them.
            drawLogCurvesGraph(g, iWidth, graphHeight, iHeight, maxGraphHeight, selectedCurve, curvesStart, curvesEnd, graphFont, sf, resolution, xScale)

            If channel = 1 Then
                ' Each channel's data is read from sharedVariables.analysisDT at the index equal
                ' to the channel number.
                drawCurveData(e, g, maxYLocation, My.Settings.WFColorRadial, iHeight, maxGraphHeight, sharedVariables.analysisDT(1), iWidth, graphHeight, xScale, _
                              selectedCurve, curvesStart, curvesEnd, "R")
            ElseIf channel = 2 Then

                drawCurveData(e, g, maxYLocation, My.Settings.WFColorVertical, iHeight, maxGraphHeight, sharedVariables.analysisDT(2), iWidth, graphHeight, xScale, _
                             selectedCurve, curvesStart, curvesEnd, "V")
            ElseIf channel = 3 Then

                drawCurveData(e, g, maxYLocation, My.Settings.WFColorTransverse, iHeight, maxGraphHeight, sharedVariables.analysisDT(3), iWidth, graphHeight, xScale, _
                             selectedCurve, curvesStart, curvesEnd, "T")
            ElseIf channel = 5 Then

                drawCurveData(e, g, maxYLocation, My.Settings.WFColorRadial2, iHeight, maxGraphHeight, sharedVariables.analysisDT(5), iWidth, graphHeight, xScale, _
                              selectedCurve, curvesStart, curvesEnd, "R #2")
            ElseIf channel = 6 Then

                drawCurveData(e, g, maxYLocation, My.Settings.WFColorVertical2, iHeight, maxGraphHeight, sharedVariables.analysisDT(6), iWidth, graphHeight, xScale, _
                              selectedCurve, curvesStart, curvesEnd, "V #2")
            ElseIf channel = 7 Then

                drawCurveData(e, g, maxYLocation, My.Settings.WFColorTransverse2, iHeight, maxGraphHeight, sharedVariables.analysisDT(7), iWidth, graphHeight, xScale, _
                              selectedCurve, curvesStart, curvesEnd, "T #2")
            End If
            ' Only the brush was created here; graphFont is the settings instance and is not
            ' disposed.
            fontBrush.Dispose()
        End Using
    End Sub
    ' draw the RVT curves all in the same graph box
    Public Shared Sub drawCurvesTogether(ByVal e As PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, _
                           ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal selectedCurve As String, ByVal curvesStart As Integer, ByVal curvesEnd As Integer, _
                           ByVal rightMargin As Integer, bottomMargin As Integer, ByVal resolution As Integer)

        width = width - rightMargin
        height = height - bottomMargin

        Using sf As New StringFormat

            'DRAW THE OPERATING RANGE CURVES
            sf.Alignment = StringAlignment.Center


            Dim graphFont As Font = My.Settings.FontGraph
            Dim R_Font As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)

            Dim fontBrush As New SolidBrush(My.Settings.FontGraphColor)
            'The beginning of the operating range curves is one and a quarter line heights below the heading line
            Dim graphHeight As Integer = maxYLocation + 1.25 * g.MeasureString("I", graphFont).Height

            'DRAW GRAPH TITLE 
            Dim iWidth As Integer = leftMargin + 35 * resolution '35 is a little padding
            ' Unlike drawCurves, the single box spans the whole width inside the margins: iWidth
            ' is leftMargin plus 35*resolution, and iHeight is the rest of the width minus
            ' 45*resolution.
            Dim iHeight As Integer = width - leftMargin - 45 * resolution

            'Create the channel list for the list for the sequence plot
            Dim strChannels As String = ""
            ' strChannels starts empty and is passed to drawCurvesTogetherSymbols for each of the
            ' ten channel settings in order; whatever it holds afterwards becomes the bold title.
            drawCurvesTogetherSymbols(My.Settings.Channel1, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel2, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel3, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel4, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel5, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel6, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel7, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel8, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel9, strChannels)
            drawCurvesTogetherSymbols(My.Settings.Channel10, strChannels)

            ' The title is centred at width / 2, half of the right margin line's x, and uses the
            ' bold copy of the graph font.
            g.DrawString(strChannels, R_Font, fontBrush, width / 2, graphHeight, sf)

            'END DRAW GRAPH TITLE

            graphHeight = graphHeight + 1.25 * g.MeasureString("I", graphFont).Height 'give the label some room
            'The entire height of the graph is the max height including the margint minus the heading amount (orHeight(I) from boundry to beginning of graphs) and 
            ' then 2 * (1/4 lineheight (I) between graphs and 1/4 lineheight at the bottom since the lineheights for the plotting lines are at the tops)
            Dim maxGraphHeight As Integer = height - graphHeight - (2 * g.MeasureString("I", graphFont).Height)

            Dim xScale As Single = 1 '1 inch
            ' The axes are drawn before any channel data, so every curve sits on top of the box
            ' and its grid.
            drawLogCurvesGraph(g, iWidth, graphHeight, iHeight, maxGraphHeight, selectedCurve, curvesStart, curvesEnd, graphFont, sf, resolution, xScale)

            'Draw the data for each channel so its graph is produced on top of the axes and sits inside the box.
            drawCurvesTogetherOrder(My.Settings.Channel1, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            ' Channels are plotted in setting order, Channel1 through Channel10, so where curves
            ' overlap a later channel paints over an earlier one.
            drawCurvesTogetherOrder(My.Settings.Channel2, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel3, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel4, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel5, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel6, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel7, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel8, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel9, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)
            drawCurvesTogetherOrder(My.Settings.Channel10, e, g, maxYLocation, iHeight, maxGraphHeight, iWidth, graphHeight, xScale, selectedCurve, curvesStart, curvesEnd)

            ' R_Font and fontBrush were created in this routine and are disposed here; graphFont
            ' belongs to My.Settings and is left alone.
            fontBrush.Dispose()
            R_Font.Dispose()
        End Using
    End Sub
End Class
