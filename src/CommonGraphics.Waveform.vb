' Draws the waveform section of a printed page and returns the Y coordinate just below it, so the
' caller can place the next section there. It first picks the section's bottom edge (maxYZero)
' from the process type. It then draws the title and an optional offset-correction note. Next it
' counts the visible channels to split the remaining height into equal bands. It draws the
' channels through drawChannelOrder or drawAdvancedChannel, depending on
' ReviewAnalyze.useAdvanced, and finishes with the optional time scale and a separator line. Half
' a band's height is handed back through channelOffset.
Imports System.ComponentModel
Imports System.Drawing.Printing

Partial Public Class CommonGraphics

    ''' <summary>
    ''' Reads the shared wave, summary, processType and channel fields. Writes channel scales and
    ''' My.Settings.labelMargin as side effects. Returns 0 when there is no waveform data, otherwise
    ''' the bottom of the section plus one text line.
    ''' </summary>
    Public Shared Function drawWaveform(ByVal e As PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, ByVal aScale As Single, ByVal sScale As Single, ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal isSimulation As Boolean, ByVal bw As BackgroundWorker, ByVal rightMargin As Integer, ByVal bottomMargin As Integer, ByVal resolution As Single, ByVal isCorrected As Boolean, ByRef channelOffset As Single) As Single
        ' From here on, width and height are the right and bottom edges of the drawable area
        ' rather than page extents. For example, width 850 with rightMargin 50 gives 800.
        width = width - rightMargin
        height = height - bottomMargin
        Dim maxYZero As Single = height

        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center

            ' boldFont and brush are created here and disposed by hand on both return paths.
            ' normalFont is the settings font itself, so it is left undisposed.
            Dim defaultFont As Font = New Font("Microsoft Sans Serif", 8)
            Dim normalFont As Font = My.Settings.FontGraph
            Dim boldFont As Font = New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim brush As SolidBrush = New SolidBrush(My.Settings.FontGraphColor)

            ' With no waveform loaded, only a placeholder message is drawn and 0 is returned
            ' instead of a bottom coordinate.
            If wave Is Nothing Then
                maxYZero = height - g.MeasureString("I", normalFont).Height

                Using naFont As New Font("Microsoft Sand Serif", 18, FontStyle.Bold)
                    ' Centred horizontally between the left margin and the right edge, and
                    ' vertically at topMargin plus half the height.
                    g.DrawString("Waveform data not available", naFont, Brushes.Black, CSng(leftMargin + (width - leftMargin) / 2), CSng(topMargin + height / 2), sf)
                End Using
                defaultFont.Dispose()
                boldFont.Dispose()
                brush.Dispose()
                Return 0

            End If

            ' Standard leaves one text line above the bottom, Compare uses the top third of the
            ' space below maxYLocation, and other types use half. With maxYLocation 100, height
            ' 1000 and a 15-unit line, these give 985, 385 and 535.
            If processType = ProcessTypes.Standard Or processType = 11 Then
                maxYZero = height - g.MeasureString("I", normalFont).Height
            ElseIf processType = ProcessTypes.Compare Or processType = ProcessTypes.CompareFFT Then
                maxYZero = maxYLocation + (height - maxYLocation) / 3 - g.MeasureString("I", normalFont).Height
            Else
                maxYZero = (height + maxYLocation) / 2 - g.MeasureString("I", normalFont).Height
            End If

            ' Running cursor that moves down as the title lines are drawn; the channel bands start
            ' from it.
            Dim yLocation As Integer = CInt(maxYLocation)
            Dim correctionText As String = ""
            'Draw the title.
            g.DrawString("Waveform", boldFont, brush, CSng((leftMargin + width) / 2), CSng(yLocation), sf)
            yLocation = CInt(yLocation + g.MeasureString("I", normalFont).Height)


            ' Shifts every later drawing right to leave room for channel labels. The advanced
            ' branch below overwrites labelMargin with 30, which therefore only applies on the
            ' next drawing pass.
            leftMargin = CInt(leftMargin + My.Settings.labelMargin * resolution)
            'Draw the offset angle if it was corrected
            If isCorrected = True Then

                correctionText = " ( Corrected for " & Offset.angle & " degree offset angle)"
                g.DrawString(correctionText, boldFont, brush, CSng((leftMargin + width) / 2), CSng(yLocation), sf)
                ' Leaves a gap of a quarter line more than a plain line below the correction note.
                yLocation = CInt(yLocation + 1.25 * g.MeasureString("I", normalFont).Height)
            End If

            ' Number of channel bands to fit. A VS trace counts as half a band, so for example
            ' acoustic, radial and VS give 2.5.
            Dim divisor As Single = 0

            If Not ReviewAnalyze.useAdvanced Then
                ' Acoustic is counted only for real recordings and only when the air channel was
                ' not switched off.
                If My.Settings.WFShowAcoustic And Not isSimulation And Not Convert.ToBoolean(summary.Item("AirOff")) Then divisor += 1
                If My.Settings.WFShowRadial = True Then divisor += 1
                If My.Settings.WFShowVertical = True Then divisor += 1
                If My.Settings.WFShowTransverse = True Then divisor += 1
                If My.Settings.WFShowVS Then divisor += 0.5
                ' The second set of traces is counted only for recordings with more than four
                ' channels.
                If CDbl(summary.Item("Channels")) > 4 Then
                    If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary.Item("AirOff")) Then divisor += 1
                    If My.Settings.WFShowRadial2 = True Then divisor += 1
                    If My.Settings.WFShowVertical2 = True Then divisor += 1
                    If My.Settings.WFShowTransverse2 = True Then divisor += 1
                    If My.Settings.WFShowVS2 Then divisor += 0.5
                End If
            Else
                ' These conditions mirror the ones used when drawing the advanced channels below.
                ' A single-channel recording always gets one band.
                If CDbl(summary.Item("Channels")) > 1 Then
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 = True Then divisor += 1
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 = True Then divisor += 1
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 = True Then divisor += 1
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 = True And Not Convert.ToBoolean(summary.Item("AirOff")) Then divisor += 1
                    If CDbl(summary.Item("Channels")) > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 = True Then divisor += 1
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 = True Then divisor += 1
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 = True Then divisor += 1
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 = True And Not Convert.ToBoolean(summary.Item("AirOff")) Then divisor += 1
                    End If
                Else
                    divisor = 1
                End If
            End If

            ' Half the height of one channel band, passed back through the ByRef argument. For
            ' example, maxYZero 400, yLocation 100 and divisor 3 give 300 / 6 = 50, so each
            ' band is 100 tall.
            channelOffset = (maxYZero - yLocation) / (2 * divisor)

            ' The first channel is centred half a band below the title.
            Dim channelYLocation As Single = yLocation + channelOffset
            ' Leaves 50 units, scaled by resolution, free at the right, except in Compare mode.
            ' For example, width 800, leftMargin 130 and resolution 1 give 620.
            Dim graphWidth As Integer = CInt(width - (50 * resolution) - leftMargin)
            If processType = ProcessTypes.Compare Then graphWidth = width - leftMargin
            If Not ReviewAnalyze.useAdvanced Then

                'If the user wants to sort the channels differently, then change the array order before drawing each.
                drawChannelOrder(My.Settings.Channel1, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel2, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel3, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel4, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel5, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel6, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel7, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel8, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel9, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)
                drawChannelOrder(My.Settings.Channel10, channelYLocation, channelOffset, leftMargin, graphWidth, g, resolution, width, aScale, sScale, isSimulation)

            Else
                If CDbl(summary.Item("Channels")) > 1 Then
                    ' Takes effect only on later passes, because leftMargin was already widened
                    ' above.
                    My.Settings.labelMargin = 30
                    If channel1Name.Length > 0 And My.Settings.ShowChannel1 = True Then
                        ' A scale smaller than the recorded peak is raised to twice that peak, for
                        ' example MaxV 3 with scale 2 gives 6. Otherwise the user's scale is kept.
                        If channel1Scale < CDbl(summary.Item("MaxV")) Then
                            channel1Scale = CSng(2 * CDbl(summary.Item("MaxV")))
                        End If

                        CommonFunctions.findLabelWidth(g, channel1Label)
                        ' Each channel passes its own pointer from summary and a fixed integer
                        ' that differs per channel, along with its colour, scale and label.
                        drawAdvancedChannel(g, channel1Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel1Scale, resolution, CInt(summary("VPointer")), 2, channel1Label)
                    End If
                    If channel2Name.Length > 0 And My.Settings.ShowChannel2 = True Then
                        If channel2Scale < CDbl(summary.Item("MaxR")) Then
                            channel2Scale = CSng(2 * CDbl(summary.Item("MaxR")))
                        End If
                        CommonFunctions.findLabelWidth(g, channel2Label)
                        drawAdvancedChannel(g, channel2Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel2Scale, resolution, CInt(summary("RPointer")), 1, channel2Label)
                    End If
                    If channel3Name.Length > 0 And My.Settings.ShowChannel3 = True Then
                        If channel3Scale < CDbl(summary.Item("MaxT")) Then
                            channel3Scale = CSng(2 * CDbl(summary.Item("MaxT")))
                        End If
                        CommonFunctions.findLabelWidth(g, channel3Label)
                        drawAdvancedChannel(g, channel3Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel3Scale, resolution, CInt(summary("TPointer")), 3, channel3Label)
                    End If
                    If channel4Name.Length > 0 And My.Settings.ShowChannel4 = True And Not Convert.ToBoolean(summary.Item("AirOff")) Then
                        If channel4Scale < CDbl(summary.Item("MaxA")) Then
                            channel4Scale = CSng(2 * CDbl(summary.Item("MaxA")))
                        End If
                        CommonFunctions.findLabelWidth(g, channel4Label)
                        drawAdvancedChannel(g, channel4Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel4Scale, resolution, CInt(summary("APointer")), 0, channel4Label)
                    End If
                    If CDbl(summary.Item("Channels")) > 4 Then
                        If channel5Name.Length > 0 And My.Settings.ShowChannel5 = True Then
                            ' Channels 5 to 8 get a default scale only when theirs is 0. A nonzero
                            ' scale below the peak is kept as is.
                            If channel5Scale = 0 Then channel5Scale = CSng(2 * CDbl(summary.Item("MaxV2")))
                            CommonFunctions.findLabelWidth(g, channel5Label)
                            drawAdvancedChannel(g, channel5Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel5Scale, resolution, CInt(summary("VPointer2")), 6, channel5Label)
                        End If
                        If channel6Name.Length > 0 And My.Settings.ShowChannel6 = True Then
                            If channel6Scale = 0 Then channel6Scale = CSng(2 * CDbl(summary.Item("MaxR2")))
                            CommonFunctions.findLabelWidth(g, channel6Label)
                            drawAdvancedChannel(g, channel6Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel6Scale, resolution, CInt(summary("RPointer2")), 5, channel6Label)
                        End If
                        If channel7Name.Length > 0 And My.Settings.ShowChannel7 = True Then
                            If channel7Scale = 0 Then channel7Scale = CSng(2 * CDbl(summary.Item("MaxT2")))
                            CommonFunctions.findLabelWidth(g, channel7Label)
                            drawAdvancedChannel(g, channel7Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel7Scale, resolution, CInt(summary("TPointer2")), 7, channel7Label)
                        End If
                        If channel8Name.Length > 0 And My.Settings.ShowChannel8 = True And Not Convert.ToBoolean(summary.Item("AirOff")) Then
                            If channel8Scale = 0 Then channel8Scale = CSng(2 * CDbl(summary.Item("MaxA2")))
                            CommonFunctions.findLabelWidth(g, channel8Label)
                            drawAdvancedChannel(g, channel8Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel8Scale, resolution, CInt(summary("APointer2")), 4, channel8Label)
                        End If
                    End If
                Else
                    ' A single-channel recording always draws channel 4, without checking its
                    ' name, its show setting or AirOff.
                    If channel4Scale = 0 Then channel4Scale = CSng(2 * CDbl(summary.Item("MaxA")))
                    CommonFunctions.findLabelWidth(g, channel4Label)
                    drawAdvancedChannel(g, channel4Color, channelYLocation, channelOffset, leftMargin, graphWidth, channel4Scale, resolution, CInt(summary("APointer")), 0, channel4Label)
                End If
            End If

            'draw the frame.
            If My.Settings.ShowTimeMarks Then
                ' The time scale spans the graph width and sits at the section's bottom edge.
                drawTimeScale(leftMargin + graphWidth, maxYZero, g, leftMargin)
            End If

            ' Any type after Standard gets a full-width separator one text line below maxYZero.
            If processType > ProcessTypes.Standard Then
                g.DrawLine(Pens.Black, CSng(leftMargin), maxYZero + g.MeasureString("I", normalFont).Height, CSng(width), maxYZero + g.MeasureString("I", normalFont).Height)
            End If

            defaultFont.Dispose()
            boldFont.Dispose()
            brush.Dispose()
            ' Matches the separator's Y, so the next section starts right below it.
            Return maxYZero + g.MeasureString("I", normalFont).Height

        End Using

    End Function

End Class
