' Prints a bargraph page section from the shared histogram data: a centred title, then one stacked
' horizontal band per channel enabled in My.Settings (acoustic, seismic, VS), each with a label,
' an amplitude axis and bars, then a time scale underneath. Vertical layout comes from
' maxYLocation at the top and the page bottom, less a strip kept for the time scale. The drawing
' itself is passed to drawHstAmplitudeAxis, drawHistogramChannel and drawHstTimeScale, which read
' the shared histogram, summary, windowLeft, windowRight and hstDateTime values. If histogram is
' Nothing, only a message is drawn.
Partial Public Class CommonGraphics

    Public Shared Sub drawBargraph(ByVal e As System.Drawing.Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, ByVal aScale As Single, ByVal sScale As Single, ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, ByVal bottomMargin As Integer, ByVal resolution As Single)
        Dim channelTop As Single
        Dim maxBarHeight As Single
        Dim labelHeight As Single
        Dim channels As Single
        Dim timeWidth As Integer
        Dim tempTime As Integer
        Dim timeMarks As Integer
        Dim temp As Integer
        Dim w As Integer

        ' After this, width and height are the right and bottom edge coordinates, so width -
        ' leftMargin is the usable horizontal span.
        width -= rightMargin
        height -= bottomMargin

        channelTop = 0

        'Working area includes Margins
        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            Dim arialFont As New Font("Microsoft Sans Serif", 8)
            Dim labelFont As Font = My.Settings.FontGraph
            Dim titleFont As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)

            Dim fontBrush As New SolidBrush(My.Settings.FontGraphColor)

            ' Keeps two label-line heights at the bottom; channelTop is where the last band ends
            ' and the time scale begins.
            channelTop = height - 2 * g.MeasureString("I", labelFont).Height

            'Check to see if histogram data is available
            If histogram Is Nothing Then
                Using bigFont As New Font("Microsoft Sand Serif", 18, FontStyle.Bold)
                    g.DrawString("Histogram data not available", bigFont, Brushes.Black, leftMargin + (width - leftMargin) / 2, topMargin + height / 2, sf)
                End Using
                ' These are disposed by hand because the jump skips the disposal at the end,
                ' though leaving the Using block still disposes sf.
                arialFont.Dispose()
                titleFont.Dispose()
                fontBrush.Dispose()
                GoTo justExit
            End If

            w = leftMargin

            temp = maxYLocation
            'Draw Bargraph
            g.DrawString("Bargraph", titleFont, fontBrush, leftMargin + (width - leftMargin) / 2, temp, sf)
            ' temp is an Integer, so the title height of 1.25 lines is rounded when stored; the
            ' result is the top of the first band.
            temp += 1.25 * g.MeasureString("I", labelFont).Height            'Compute Location of top of graph

            ' Moves the plot's left edge right by labelMargin scaled by resolution, making room
            ' for the right-aligned channel labels that end at this x.
            leftMargin = leftMargin + (My.Settings.labelMargin * resolution)

            'compute how many channels selected

            channels = 0
            If My.Settings.BGShowAcoustic Then channels += 1
            If My.Settings.BGShowSeismic Then channels += 1
            If My.Settings.BGShowVS Then channels += 1

            ' Each selected channel gets an equal band, e.g. channelTop 900, temp 300 and
            ' three channels give 200 each.
            maxBarHeight = ((channelTop - temp) / (channels))
            ' labelHeight tracks the bottom of the current band and grows by maxBarHeight after
            ' each drawn channel, so unselected channels take no space and the order stays
            ' acoustic, seismic, VS.
            labelHeight = temp + maxBarHeight

            timeWidth = width - leftMargin


            'draw the axis, channel labels and the data for each channel
            sf.Alignment = StringAlignment.Far
            If My.Settings.BGShowAcoustic Then
                ' The previous brush is disposed before each reassignment, so only the last one is
                ' left for the final Dispose.
                fontBrush.Dispose()
                fontBrush = New SolidBrush(My.Settings.BGColorAcoustic)
                ' With Far alignment the label's right edge sits at leftMargin, and it is raised
                ' one text height so it rests on the band bottom.
                g.DrawString("A", labelFont, fontBrush, leftMargin, labelHeight - g.MeasureString("A", labelFont).Height, sf)
                drawHstAmplitudeAxis(g, labelHeight, leftMargin, maxBarHeight, aScale, timeWidth, RotationOption.Vertical)
                drawHistogramChannel(g, histogram, RotationOption.Vertical, aScale, labelHeight, timeWidth, maxBarHeight, My.Settings.HIColorAcoustic, summary("APointer"), leftMargin)
                labelHeight = labelHeight + maxBarHeight
            End If

            If My.Settings.BGShowSeismic Then
                fontBrush.Dispose()
                fontBrush = New SolidBrush(My.Settings.BGColorSeismic)
                g.DrawString("S", labelFont, fontBrush, leftMargin, labelHeight - g.MeasureString("S", labelFont).Height, sf)
                drawHstAmplitudeAxis(g, labelHeight, leftMargin, maxBarHeight, sScale, timeWidth, RotationOption.radialTransverse)
                drawHistogramChannel(g, histogram, RotationOption.radialTransverse, sScale, labelHeight, timeWidth, maxBarHeight, My.Settings.HIColorRadial, summary("PPVPointer"), leftMargin)
                labelHeight = labelHeight + maxBarHeight
            End If

            ' No labelHeight advance follows this block because VS is always the last band.
            If My.Settings.BGShowVS Then
                fontBrush.Dispose()
                fontBrush = New SolidBrush(My.Settings.BGColorVS)
                g.DrawString("VS", labelFont, fontBrush, leftMargin, labelHeight - g.MeasureString("VS", labelFont).Height, sf)
                drawHstAmplitudeAxis(g, labelHeight, leftMargin, maxBarHeight, sScale, timeWidth, RotationOption.Longitudinal)

                drawHistogramChannel(g, histogram, RotationOption.Longitudinal, sScale, labelHeight, timeWidth, maxBarHeight, My.Settings.HIColorRadial, summary("PPVPointer"), leftMargin)
            End If

            ' Automatic spacing is one tenth of the window's sample span, e.g. 1000 samples give a
            ' mark every 100.
            If My.Settings.BGTimeMarks = "Automatic" Then
                drawHstTimeScale(leftMargin, timeWidth, channelTop + g.MeasureString("I", labelFont).Height, g, labelFont, (windowRight - windowLeft) / 10, width)
            Else
                'Determine # of seconds that are in the window

                tempTime = DateDiff(DateInterval.Second, hstDateTime(windowLeft), hstDateTime(windowRight))

                'Get desired manual time.
                timeMarks = getManualTimeMarks()
                ' Mark spacing is timeMarks * window samples / tempTime, e.g. 5 * 600 / 60 = 50; a
                ' zero duration falls back to ten equal divisions.
                Dim markInterval As Double = (windowRight - windowLeft) / 10
                ' DateDiff counts whole seconds, so a window shorter than one second gives 0 and
                ' takes the fallback.
                If tempTime > 0 Then markInterval = timeMarks / (tempTime / (windowRight - windowLeft))
                drawHstTimeScale(leftMargin, timeWidth, channelTop + g.MeasureString("I", labelFont).Height, g, labelFont, markInterval, width)
            End If
            ' labelFont is the settings' own font object, so it is not disposed here.
            arialFont.Dispose()
            titleFont.Dispose()
            fontBrush.Dispose()
        End Using
justExit:

    End Sub
End Class
