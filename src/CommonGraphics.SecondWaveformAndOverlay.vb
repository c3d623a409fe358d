' Draws a log-log spectrum trace and two waveform page sections: the compared event's channels and
' a waveform overlay. Each section routine trims its area by the margins, reserves a label strip
' on the left and places a title. It then splits the height between the title and a time line
' among the enabled channels, giving a full channel two offsets and a VS channel one. Channels are
' drawn slot by slot in the order of the Channel1 to Channel10 settings. The data comes from the
' summary tables and analysis arrays in sharedVariables, so these must be loaded before any
' drawing call.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports DSP
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Partial Public Class CommonGraphics

    ''' <summary>
    ''' Plots dt's "Amp" against "Hz" on log scales inside the box at (xOffset, yOffSet) of size
    ''' width by height. The x axis spans PVRSStart to PVRSEnd and the y axis spans graphMin to
    ''' graphMax. Every input must be positive for the logarithms to be finite.
    ''' </summary>
    Public Shared Sub drawPVRSData(ByVal g As Graphics, ByVal channelColor As Color, ByVal dt As DataTable, ByVal width As Integer, ByVal height As Integer, ByVal xOffset As Integer, ByVal yOffSet As Integer, ByVal PVRSStart As Integer, ByVal PVRSEnd As Integer, ByVal graphMin As Single, ByVal graphMax As Single)
        ' The x mapping works in log10 units; for example, a start of 10 and an end of 1000 give 1
        ' and 3, so a row at 100 Hz lands at xOffset + width/2.
        Dim pvStartHz As Single = CSng(Math.Log10(PVRSStart))
        Dim pvEndHz As Single = CSng(Math.Log10(PVRSEnd))

        Dim PVRSLast As Point
        ' The line starts at the left edge, using the amplitude of the row at index PVRSStart - 1.
        ' Amplitudes at or below graphMin are pinned to the bottom edge, yOffSet + height. With
        ' graphMin 0.01, graphMax 1 and height 100, an Amp of 0.1 gives (-1 - -2) / 2 * 100 = 50,
        ' so y = yOffSet + height - 50.
        If CDbl(dt.Rows(PVRSStart - 1)("Amp")) > graphMin Then PVRSLast = New Point(xOffset, CInt(yOffSet + height - (Math.Log10(CDbl(dt.Rows(PVRSStart - 1)("Amp"))) - Math.Log10(graphMin)) / (Math.Log10(graphMax) - Math.Log10(graphMin)) * height)) Else PVRSLast = New Point(xOffset, yOffSet + height)
        ' The pen is created here and disposed once the loop ends, because GDI+ pens hold
        ' unmanaged handles.
        Dim channelPen As New Pen(channelColor)
        For Each row As DataRow In dt.Rows
            ' Rows at or below graphMin, or with Hz outside the open range (PVRSStart, PVRSEnd),
            ' are skipped rather than drawn at the floor. The line then bridges the gap straight
            ' to the next kept row. Because And does not short-circuit, every comparison is
            ' evaluated on every row.
            If row.Item("Amp") > graphMin And row.Item("Hz") > PVRSStart And row.Item("Hz") < PVRSEnd Then
                ' x and y are computed on the same log scales as the starting point, so
                ' consecutive points join into one polyline.
                Dim p As New Point(CInt(xOffset + (Math.Log10(row.Item("Hz")) - pvStartHz) / (pvEndHz - pvStartHz) * width), CInt(yOffSet + height - (Math.Log10(row.Item("Amp")) - Math.Log10(graphMin)) / (Math.Log10(graphMax) - Math.Log10(graphMin)) * height))
                ' Each segment runs from the previously kept point to this one, so the rows must
                ' already be in rising Hz order to draw a left-to-right trace.
                g.DrawLine(channelPen, PVRSLast, p)
                PVRSLast = p
            End If
        Next
        channelPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the compared event's waveform section below maxYLocation. It returns the y of the
    ''' dividing line under the section. The incoming channelOffset is replaced by the value
    ''' computed from the channel count.
    ''' </summary>
    Public Shared Function drawSecondWaveform(ByVal e As Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, ByVal aScale As Single, ByVal sScale As Single, ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal channelOffset As Single, ByVal topMargin As Integer, ByVal isSimulation As Boolean, ByVal bw As BackgroundWorker, ByVal rightMargin As Integer, ByVal bottomMargin As Integer, ByVal resolution As Single) As Single
        ' width and height become right and bottom limits here, not sizes; all later x and y
        ' values are absolute coordinates within them.
        width -= rightMargin
        height -= bottomMargin
        ' The label strip is scaled by resolution so that the right-aligned channel letters drawn
        ' at leftMargin keep the same physical width on screen and printer.
        leftMargin = leftMargin + My.Settings.labelMargin * resolution   'Label at left side of graph
        Dim timeLineLocation As Single = 0
        Using fc As New StringFormat
            fc.Alignment = StringAlignment.Center
            Dim graphFontSmall As New Font("Microsoft Sans Serif", 8)
            Dim fontP As Font = My.Settings.FontGraph
            Dim graphFontTitle As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim fontBrush As New SolidBrush(My.Settings.FontGraphColor)
            ' The time line sits one text line above the midpoint between maxYLocation and the
            ' bottom limit. The channels therefore fill roughly the upper half of the remaining
            ' area.
            timeLineLocation = maxYLocation + (height - maxYLocation) / 2 - g.MeasureString("I", fontP).Height
            Dim yTop As Integer = maxYLocation

            ' The compareSummary "RecordDate" must convert with CDate, and "EventNumber" must be
            ' present, or building the title fails.
            Dim drawString As String = " Second Waveform - Event: " & sharedVariables.compareSummary.Item("EventNumber") & ", Date: " & CDate(sharedVariables.compareSummary.Item("RecordDate")).ToString("G")
            ' With Center alignment, this x is the centre of the title, halfway between the
            ' shifted left margin and the right limit.
            g.DrawString(drawString, graphFontTitle, fontBrush, (leftMargin + width) / 2, yTop, fc)

            ' Channels start 1.25 text lines below the title's top edge, leaving room for the
            ' title plus a small gap.
            yTop = yTop + 1.25 * g.MeasureString("I", fontP).Height
            'Determine channels and offset
            Dim channelCount As Single = 0
            ' Acoustic only takes space when it is shown, this is not a simulation and the
            ' compared event's AirOff is false. The #2 channels count when the compared event has more than four.
            If My.Settings.WFShowAcoustic And Not isSimulation And Not Convert.ToBoolean(sharedVariables.compareSummary.Item("AirOff")) Then channelCount += 1
            If My.Settings.WFShowRadial Then channelCount += 1
            If My.Settings.WFShowVertical Then channelCount += 1
            If My.Settings.WFShowTransverse Then channelCount += 1
            ' A VS trace counts as half a channel because drawSecondWaveformOrder advances
            ' channelZero by one offset for it, not two.
            If My.Settings.WFShowVS Then channelCount += 0.5
            ' These conditions mirror the ones drawSecondWaveformOrder checks for the #2 channels.
            ' If they disagree, the traces overflow or underfill the band.
            If CDbl(sharedVariables.compareSummary.Item("Channels")) > 4 Then
                If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(sharedVariables.compareSummary.Item("AirOff")) Then channelCount += 1
                If My.Settings.WFShowRadial2 Then channelCount += 1
                If My.Settings.WFShowVertical2 Then channelCount += 1
                If My.Settings.WFShowTransverse2 Then channelCount += 1
                If My.Settings.WFShowVS2 Then channelCount += 0.5
            End If

            ' Each full channel gets a band of 2 * channelOffset with its zero line in the middle.
            ' For example, yTop 100, timeLineLocation 500 and channelCount 4 give an offset of 50,
            ' so each band is 100 high.
            channelOffset = (timeLineLocation - yTop) / (channelCount * 2)

            ' The first zero line is half a band below yTop. drawSecondWaveformOrder then moves it
            ' down by reference after each channel it draws.
            Dim channelZero As Single = yTop + channelOffset
            ' channelWidth is measured from the shifted leftMargin, so traces start after the
            ' label strip.
            Dim channelWidth As Integer = width - leftMargin

            'Draw waveform channels
            drawSecondWaveformOrder(My.Settings.Channel1, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel2, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel3, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel4, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel5, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel6, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel7, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel8, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel9, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)
            drawSecondWaveformOrder(My.Settings.Channel10, bw, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale, g)

            ' drawTimeScale receives the right limit and the shifted left margin, so its marks
            ' align with the channel traces.
            If My.Settings.ShowTimeMarks Then drawTimeScale(width, timeLineLocation, g, leftMargin)
            'Draw Dividing line
            g.DrawLine(Pens.Black, leftMargin, timeLineLocation + g.MeasureString("I", fontP).Height, width, timeLineLocation + g.MeasureString("I", fontP).Height)
            graphFontSmall.Dispose()
            graphFontTitle.Dispose()
            fontBrush.Dispose()
            ' The returned y equals the divider position, so anything laid out below it starts
            ' under this section.
            Return timeLineLocation + g.MeasureString("I", fontP).Height
        End Using
    End Function

    ''' <summary>
    ''' Draws one channel slot and advances channelZero through ByRef: two offsets for a full
    ''' channel, one for VS. Unknown names or hidden channels leave channelZero unchanged.
    ''' </summary>
    Private Shared Sub drawSecondWaveformOrder(ByVal channelName As String, ByVal bw As BackgroundWorker, ByVal leftMargin As Integer, ByVal resolution As Single, ByRef channelZero As Single, ByVal channelOffset As Single, ByVal channelWidth As Integer, ByVal aScale As Single, ByVal sScale As Single, ByVal g As Graphics)
        Dim fontBrush As SolidBrush = Nothing
        Dim fontP As Font = My.Settings.FontGraph
        Using fc As New StringFormat
            ' Far alignment ends each label at leftMargin, so the text sits in the label strip
            ' left of the traces.
            fc.Alignment = StringAlignment.Far
            ' AirOff is read from compareSummary here, the same table the band count uses.
            If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic And Not Convert.ToBoolean(sharedVariables.compareSummary.Item("AirOff")) Then
                ' The BackgroundWorker is optional. When present, each channel drawn reports a
                ' progress value of 1.
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorAcoustic)
                ' The label's baseline area sits one text line above the zero line, in the upper
                ' half of the band.
                g.DrawString("A", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("A", fontP).Height, fc)
                ' Acoustic channels use aScale and the seismic channels use sScale. The last
                ' argument is the channel's index in sharedVariables.analysis.
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, aScale, 0)
                ' The weighting flag is read from sharedVariables.summary, not from
                ' compareSummary, even though the pointer comes from the compared event.
                If Not Convert.ToBoolean(sharedVariables.summary.Item("AWeighted")) Then
                    drawChannel(g, sharedVariables.analysis, 0, aScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorAcoustic, sharedVariables.compareSummary("APointer"), leftMargin, False)
                Else
                    drawChannel(g, sharedVariables.analysis, 0, aScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorAcoustic, sharedVariables.compareSummary("APointer"), leftMargin, True)
                End If
                ' Moving down two offsets puts the next zero line at the centre of the next band.
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "Radial #1" And My.Settings.WFShowRadial Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorRadial)
                g.DrawString("R", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("R", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, sScale, 1)
                drawChannel(g, sharedVariables.analysis, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorRadial, sharedVariables.compareSummary("RPointer"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorVertical)
                g.DrawString("V", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("V", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, sScale, 2)
                drawChannel(g, sharedVariables.analysis, 2, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVertical, sharedVariables.compareSummary("VPointer"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorTransverse)
                g.DrawString("T", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("T", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, sScale, 3)
                drawChannel(g, sharedVariables.analysis, 3, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorTransverse, sharedVariables.compareSummary("TPointer"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorVS)
                ' The label height is measured on "VS" while "VS #1" is drawn; the offset is the
                ' same, since only the height is used.
                g.DrawString("VS #1", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("VS", fontP).Height, fc)
                ' VS traces read vsAnalysis, at index 0 for the first set and 1 for the second,
                ' and draw no amplitude axis.
                drawChannel(g, sharedVariables.vsAnalysis, 0, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVS, sharedVariables.compareSummary("VSPointer"), leftMargin, False)
                ' A single offset step matches the half-channel weight counted by the caller.
                channelZero = channelZero + channelOffset

            ElseIf channelName = "Acoustic #2" And My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(sharedVariables.compareSummary.Item("AirOff")) And CDbl(sharedVariables.compareSummary.Item("Channels")) > 4 Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorAcoustic)
                g.DrawString("A #2", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("A", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, aScale, 4)
                drawChannel(g, sharedVariables.analysis, 4, aScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorAcoustic, sharedVariables.compareSummary("APointer2"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 And CDbl(sharedVariables.compareSummary.Item("Channels")) > 4 Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorRadial)
                g.DrawString("R #2", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("R", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, sScale, 5)
                drawChannel(g, sharedVariables.analysis, 5, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorRadial, sharedVariables.compareSummary("RPointer2"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 And CDbl(sharedVariables.compareSummary.Item("Channels")) > 4 Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorVertical)
                g.DrawString("V #2", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("V", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, sScale, 6)
                drawChannel(g, sharedVariables.analysis, 6, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVertical, sharedVariables.compareSummary("VPointer2"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 And CDbl(sharedVariables.compareSummary.Item("Channels")) > 4 Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorTransverse)
                g.DrawString("T #2", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("T", fontP).Height, fc)
                drawAmplitudeAxis(g, channelZero, leftMargin, channelOffset, leftMargin + channelWidth, sScale, 7)
                drawChannel(g, sharedVariables.analysis, 7, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorTransverse, sharedVariables.compareSummary("TPointer2"), leftMargin, False)
                channelZero = channelZero + 2 * channelOffset
            ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 And CDbl(sharedVariables.compareSummary.Item("Channels")) > 4 Then
                If bw IsNot Nothing Then
                    bw.ReportProgress(1)
                End If
                fontBrush = New SolidBrush(My.Settings.CompareColorVS)
                g.DrawString("VS #2", fontP, fontBrush, leftMargin, channelZero - g.MeasureString("VS", fontP).Height, fc)
                drawChannel(g, sharedVariables.vsAnalysis, 1, sScale, channelZero, channelWidth, channelOffset, My.Settings.CompareColorVS, sharedVariables.compareSummary("VSPointer2"), leftMargin, False)
                channelZero = channelZero + channelOffset
            End If
            ' fontBrush stays Nothing when no branch matched, so it is disposed only if a label
            ' was drawn.
            If fontBrush IsNot Nothing Then fontBrush.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Draws the overlay section using the same layout rules as drawSecondWaveform. Here the band
    ''' runs from below the title to one text line above the bottom limit, and nothing is returned.
    ''' </summary>
    Public Shared Sub drawOverlay(ByVal e As Printing.PrintPageEventArgs, ByVal g As Graphics, ByVal maxYLocation As Single, ByVal aScale As Single, ByVal sScale As Single, ByVal width As Integer, ByVal height As Integer, ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal isSimulation As Boolean, ByVal bw As BackgroundWorker, ByVal rightMargin As Integer, ByVal bottomMargin As Integer, ByVal resolution As Single, ByVal channelOffset As Single)
        width -= rightMargin
        height -= bottomMargin
        leftMargin = leftMargin + My.Settings.labelMargin * resolution   'Label at left side of graph
        Dim timeLineLocation As Single = 0
        Using fc As New StringFormat
            fc.Alignment = StringAlignment.Center
            Dim graphFontSmall As New Font("Microsoft Sans Serif", 8)
            Dim fontP As Font = My.Settings.FontGraph
            Dim graphFontTitle As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim fontBrush As New SolidBrush(My.Settings.FontGraphColor)
            ' Unlike the second waveform, the time line sits near the bottom limit, so the overlay
            ' channels take the full remaining height.
            timeLineLocation = height - g.MeasureString("I", fontP).Height
            Dim yTop As Integer = maxYLocation
            Dim drawString As String = "Waveform Overlay"
            g.DrawString(drawString, graphFontTitle, fontBrush, (leftMargin + width) / 2, yTop, fc)

            yTop = yTop + 1.25 * g.MeasureString("I", fontP).Height
            'Determine channels and offset
            Dim channelCount As Single = 0
            ' The channel count here reads AirOff and Channels from sharedVariables.summary rather
            ' than compareSummary.
            If My.Settings.WFShowAcoustic And Not isSimulation And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then channelCount += 1
            If My.Settings.WFShowRadial Then channelCount += 1
            If My.Settings.WFShowVertical Then channelCount += 1
            If My.Settings.WFShowTransverse Then channelCount += 1
            If My.Settings.WFShowVS Then channelCount += 0.5
            If CDbl(sharedVariables.summary.Item("Channels")) > 4 Then
                If My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(sharedVariables.summary.Item("AirOff")) Then channelCount += 1
                If My.Settings.WFShowRadial2 Then channelCount += 1
                If My.Settings.WFShowVertical2 Then channelCount += 1
                If My.Settings.WFShowTransverse2 Then channelCount += 1
                If My.Settings.WFShowVS2 Then channelCount += 0.5
            End If

            ' The band split works the same way: 2 * channelOffset per full channel and one offset
            ' per VS trace.
            channelOffset = (timeLineLocation - yTop) / (channelCount * 2)

            Dim channelZero As Single = yTop + channelOffset
            Dim channelWidth As Integer = width - leftMargin
            ' The window edges are shifted by CompareOffset when that setting is non-zero; a zero
            ' setting keeps them equal to windowLeft and windowRight.
            Dim compareLeft As Integer = sharedVariables.windowLeft
            Dim compareRight As Integer = sharedVariables.windowRight
            If My.Settings.CompareOffset <> 0 Then
                compareLeft = sharedVariables.windowLeft + My.Settings.CompareOffset
                compareRight = sharedVariables.windowRight + My.Settings.CompareOffset
            End If
            ' Slots are passed in the order of the Channel1 to Channel10 settings, so the settings
            ' order controls the top-to-bottom order of the overlay channels.
            drawOverlayOrder(My.Settings.Channel1, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel2, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel3, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel4, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel5, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel6, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel7, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel8, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel9, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)
            drawOverlayOrder(My.Settings.Channel10, bw, g, leftMargin, resolution, channelZero, channelOffset, channelWidth, aScale, sScale)

            ' Time marks use the same left and right limits as the traces.
            If My.Settings.ShowTimeMarks Then drawTimeScale(width, timeLineLocation, g, leftMargin)
            ' The divider line lies one text line below the time line, at the bottom limit of the
            ' trimmed area.
            g.DrawLine(Pens.Black, leftMargin, timeLineLocation + g.MeasureString("I", fontP).Height, width, timeLineLocation + g.MeasureString("I", fontP).Height)
            graphFontSmall.Dispose()
            graphFontTitle.Dispose()
            fontBrush.Dispose()
        End Using
    End Sub

End Class
