' Renders printed FFT spectrum panels for a multi-channel recording. drawFFT lays out one panel
' per channel section and writes a coloured title with the channel's peak frequency and amplitude
' scale. It then draws the frame and a log-frequency axis with decade and sub-decade ticks, and
' hands the chosen spectrum table to drawFFTData to trace the curve. Labels, colours, ranges and
' tables all depend on shared state from the wider class: ReviewAnalyze.useAdvanced, the summary
' channel count, processType, and the per-channel scale and range fields. Both methods map
' frequency to x with the same log10 formula, so ticks and data line up only while they get the
' same start and end frequencies.
Imports System.Data
Imports System.Data.SQLite
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Net.Mail

Partial Public Class CommonGraphics
    '********************************************************************************
    'Draw the FFT 
    '********************************************************************************
    Public Shared Sub drawFFT(e As System.Drawing.Printing.PrintPageEventArgs, g As Graphics, maxYLocation As Single, channel As Integer, section As Integer, channelsToShow As Integer, width As Integer, height As Integer, leftMargin As Integer, topMargin As Integer, rightMargin As Integer, bottomMargin As Integer, resolution As Single, overlay As Boolean, second As Boolean)
        ' From here on width is the x coordinate of the right edge of the printable area, not a
        ' size; the section maths subtracts leftMargin from it to get the usable span.
        width = width - rightMargin
        ' In CompareFFT mode without overlay the bottom margin stays inside height, so the panel
        ' reaches the full height passed in; every other case keeps bottomMargin clear.
        If processType <> ProcessTypes.CompareFFT Or overlay = True Then
            height = height - bottomMargin
        End If
        Using sf As New StringFormat
            sf.Alignment = StringAlignment.Center
            Dim windowFFTFont As New Font("Microsoft Sans Serif", 8)
            ' This font is taken straight from My.Settings and, unlike the two fonts created here,
            ' is not disposed at the end.
            Dim windowFFTDrawFont As Font = My.Settings.FontGraph
            Dim windowFFTDrawFontBold As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
            Dim windowFFTBrush As New SolidBrush(My.Settings.FontGraphColor)

            ' Titles start one and a quarter text lines below maxYLocation; the height of "I" in
            ' the graph font serves as the line height throughout.
            Dim labelStartH As Integer = maxYLocation + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height
            ' The usable width is split into channelsToShow equal sections, with section counted
            ' from 1. Example: right edge 1100, leftMargin 100, four channels, resolution 1 and
            ' section 2 give 100 + 10 + 250 = 360.
            Dim sectionLeft As Integer = leftMargin + 10 * resolution + (section - 1) * (width - leftMargin) / channelsToShow
            ' Each plot is its section width less 40 scaled pixels, which leaves gaps between
            ' panels; with the numbers above, 250 - 40 = 210. Both results are rounded to Integer
            ' on assignment.
            Dim channelsWidth As Integer = (width - leftMargin) / channelsToShow - (40 * resolution)
            ' Every title branch below assigns its own brush before drawing with it.
            windowFFTBrush.Dispose()

            'Draw waveform lines
            If ReviewAnalyze.useAdvanced = False Then
                ' In the standard path a title is written only when overlay is False, so an
                ' overlaid trace has no title of its own. Acoustic channels 0 and 4 show
                ' aFFTScale; the others show sFFTScale.
                If channel = 0 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorAcoustic)
                    ' The title is the channel letter, the fftMax peak to one decimal and the
                    ' amplitude scale to four decimals, centred over the plot.
                    g.DrawString("A - " & fftMax(0).ToString("F1") & " (" & aFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                ElseIf channel = 1 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorRadial)
                    g.DrawString("R - " & fftMax(1).ToString("F1") & " (" & sFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    If My.Settings.UseHLPivot = True Then
                        ' The pivot line sits one text line lower in the smaller fixed font. fftHL
                        ' uses the P1 format, which multiplies by 100, so 0.1234 prints as about
                        ' 12.3 %. Acoustic channels get no pivot line.
                        g.DrawString("HL Pivot: " & My.Settings.HLPivot & " Hz" & "     (" & fftHL(1).ToString("P1") & ")", windowFFTFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height, sf)
                    End If
                ElseIf channel = 2 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorVertical)
                    g.DrawString("V - " & fftMax(2).ToString("F1") & " (" & sFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    If My.Settings.UseHLPivot = True Then
                        g.DrawString("HL Pivot: " & My.Settings.HLPivot & " Hz" & "     (" & fftHL(2).ToString("P1") & ")", windowFFTFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height, sf)
                    End If
                ElseIf channel = 3 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorTransverse)
                    g.DrawString("T - " & fftMax(3).ToString("F1") & " (" & sFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    If My.Settings.UseHLPivot = True Then
                        g.DrawString("HL Pivot: " & My.Settings.HLPivot & " Hz" & "     (" & fftHL(3).ToString("P1") & ")", windowFFTFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height, sf)
                    End If
                ElseIf channel = 4 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorAcoustic2)
                    g.DrawString("A #2 - " & fftMax(4).ToString("F1") & " (" & aFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                ElseIf channel = 5 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorRadial2)
                    g.DrawString("R #2 - " & fftMax(5).ToString("F1") & " (" & sFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    If My.Settings.UseHLPivot = True Then
                        g.DrawString("HL Pivot: " & My.Settings.HLPivot & " Hz" & "     (" & fftHL(5).ToString("P1") & ")", windowFFTFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height, sf)
                    End If
                ElseIf channel = 6 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorVertical2)
                    g.DrawString("V #2 - " & fftMax(6).ToString("F1") & " (" & sFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    If My.Settings.UseHLPivot = True Then
                        g.DrawString("HL Pivot: " & My.Settings.HLPivot & " Hz" & "     (" & fftHL(6).ToString("P1") & ")", windowFFTFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height, sf)
                    End If
                ElseIf channel = 7 And overlay = False Then
                    windowFFTBrush = New SolidBrush(My.Settings.WFColorTransverse2)
                    g.DrawString("T #2 - " & fftMax(7).ToString("F1") & " (" & sFFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    If My.Settings.UseHLPivot = True Then
                        g.DrawString("HL Pivot: " & My.Settings.HLPivot & " Hz" & "     (" & fftHL(7).ToString("P1") & ")", windowFFTFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height, sf)
                    End If
                End If
                ' Only this branch moves the box top below the title; in the advanced branch the
                ' box starts at the title row.
                labelStartH = labelStartH + 1.25 * g.MeasureString("I", windowFFTDrawFont).Height
            Else
                ' With more than one channel in the summary, the panel index maps to a numbered
                ' channel set in a fixed order: 0→4, 1→2, 2→1, 3→3, 4→8, 5→6, 6→5, 7→7. The same
                ' order repeats for the axis range and the data call below, and all three must
                ' stay in step.
                If CDbl(summary("Channels")) > 1 Then
                    If channel = 0 Then
                        windowFFTBrush = New SolidBrush(channel4Color)
                        g.DrawString(sharedVariables.channel4Label & " - " & sharedVariables.channel4FFTMaxHz.ToString("F1") & " (" & channel4FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 1 Then
                        windowFFTBrush = New SolidBrush(channel2Color)
                        g.DrawString(sharedVariables.channel2Label & " - " & sharedVariables.channel2FFTMaxHz.ToString("F1") & " (" & channel2FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 2 Then
                        windowFFTBrush = New SolidBrush(channel1Color)
                        g.DrawString(sharedVariables.channel1Label & " - " & sharedVariables.channel1FFTMaxHz.ToString("F1") & " (" & channel1FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 3 Then
                        windowFFTBrush = New SolidBrush(channel3Color)
                        g.DrawString(sharedVariables.channel3Label & " - " & sharedVariables.channel3FFTMaxHz.ToString("F1") & " (" & channel3FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 4 Then
                        windowFFTBrush = New SolidBrush(channel8Color)
                        g.DrawString(sharedVariables.channel8Label & " - " & sharedVariables.channel8FFTMaxHz.ToString("F1") & " (" & channel8FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 5 Then
                        windowFFTBrush = New SolidBrush(channel6Color)
                        g.DrawString(sharedVariables.channel6Label & " - " & sharedVariables.channel6FFTMaxHz.ToString("F1") & " (" & channel6FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 6 Then
                        windowFFTBrush = New SolidBrush(channel5Color)
                        g.DrawString(sharedVariables.channel5Label & " - " & sharedVariables.channel5FFTMaxHz.ToString("F1") & " (" & channel5FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    ElseIf channel = 7 Then
                        windowFFTBrush = New SolidBrush(channel7Color)
                        g.DrawString(sharedVariables.channel7Label & " - " & sharedVariables.channel7FFTMaxHz.ToString("F1") & " (" & channel7FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                    End If
                Else
                    ' A single-channel recording always uses the channel 4 set, whatever channel
                    ' index was passed.
                    windowFFTBrush = New SolidBrush(channel4Color)
                    g.DrawString(sharedVariables.channel4Label & " - " & sharedVariables.channel4FFTMaxHz.ToString("F1") & " (" & channel4FFTScale.ToString("F4") & ")", windowFFTDrawFont, windowFFTBrush, sectionLeft + 0.5 * channelsWidth, labelStartH, sf)
                End If
            End If

            ' Despite its name this is the box height: the space left below the title, less two
            ' text lines kept for the tick labels and the axis caption.
            Dim graphBottom As Integer = height - labelStartH - (2 * g.MeasureString("I", windowFFTDrawFont).Height)
            g.DrawRectangle(Pens.Black, sectionLeft, labelStartH, channelsWidth, graphBottom)

            'Vertical divisions

            Dim startH As Single = 1
            ' Once set below, both bounds hold log10 values, not hertz. These defaults remain only
            ' if no branch matches, which happens only in the advanced multi-channel path for a
            ' channel outside 0 to 7.
            Dim endHz As Single = 100
            If ReviewAnalyze.useAdvanced = False Then
                If channel = 0 Or channel = 4 Then
                    ' Acoustic panels take the AFFT range from settings and all other channels the
                    ' SFFT range, matching the ranges passed to drawFFTData further down.
                    startH = Math.Log10(My.Settings.AnalysisAFFTStart)
                    endHz = Math.Log10(My.Settings.AnalysisAFFTEnd)
                Else
                    startH = Math.Log10(My.Settings.AnalysisSFFTStart)
                    endHz = Math.Log10(My.Settings.AnalysisSFFTEnd)
                End If
            Else
                If CDbl(summary("Channels")) > 1 Then
                    If channel = 0 Then
                        startH = Math.Log10(channel4FFTStart)
                        endHz = Math.Log10(channel4FFTend)
                    ElseIf channel = 1 Then
                        startH = Math.Log10(channel2FFTStart)
                        endHz = Math.Log10(channel2FFTend)
                    ElseIf channel = 2 Then
                        startH = Math.Log10(channel1FFTStart)
                        endHz = Math.Log10(channel1FFTend)
                    ElseIf channel = 3 Then
                        startH = Math.Log10(channel3FFTStart)
                        endHz = Math.Log10(channel3FFTend)
                    ElseIf channel = 4 Then
                        startH = Math.Log10(channel8FFTStart)
                        endHz = Math.Log10(channel8FFTend)
                    ElseIf channel = 5 Then
                        startH = Math.Log10(channel6FFTStart)
                        endHz = Math.Log10(channel6FFTend)
                    ElseIf channel = 6 Then
                        startH = Math.Log10(channel5FFTStart)
                        endHz = Math.Log10(channel5FFTend)
                    ElseIf channel = 7 Then
                        startH = Math.Log10(channel7FFTStart)
                        endHz = Math.Log10(channel7FFTend)
                    End If
                Else
                    startH = Math.Log10(channel4FFTStart)
                    endHz = Math.Log10(channel4FFTend)
                End If
            End If

            ' The end labels convert back to hertz. CInt rounds away the error from storing the
            ' logarithm in a Single, so a 20 Hz start prints as 20.
            g.DrawString(CInt(10 ^ (startH)), windowFFTDrawFont, Brushes.Black, sectionLeft, labelStartH + graphBottom, sf)
            g.DrawString(CInt(10 ^ (endHz)), windowFFTDrawFont, Brushes.Black, sectionLeft + channelsWidth, labelStartH + graphBottom, sf)

            ' Major ticks mark 1, 10, 100 and 1000 Hz, each drawn only when it falls inside the
            ' range. The x position is the fraction (log f - startH)/(endHz - startH) of the plot
            ' width. Example: a 20 to 500 Hz range gives startH 1.301 and endHz 2.699, so 100 Hz
            ' lands at 0.699/1.398 = 0.5, the middle of the plot.
            For i As Integer = 0 To 3
                If i >= startH And i <= endHz Then
                    Dim top As Point = New Point(sectionLeft + ((i - startH) / (endHz - startH)) * channelsWidth, labelStartH + graphBottom)
                    ' Ticks rise from the box bottom into the plot: 10 scaled pixels for decades
                    ' and 5 for the minor ticks below.
                    Dim bottom As Point = New Point(sectionLeft + ((i - startH) / (endHz - startH)) * channelsWidth, labelStartH + graphBottom - (10 * resolution))
                    g.DrawLine(Pens.Black, top, bottom)
                    g.DrawString(10 ^ (i), windowFFTDrawFont, Brushes.Black, top, sf)
                End If

                ' Minor ticks mark 2 to 9 times each decade, as 10^i + j·10^i for j = 1 to 8. In
                ' the 20 to 500 Hz example, 20 to 90 and 200 to 400 Hz get ticks. Because i stops
                ' at 3, no tick goes above 9000 Hz.
                For j As Integer = 1 To 8
                    If 10 ^ i + (j * (10 ^ i)) >= 10 ^ (startH) And 10 ^ i + (j * (10 ^ i)) <= 10 ^ (endHz) Then
                        Dim k As Single = Math.Log10(10 ^ i + (j * (10 ^ i)))
                        Dim top As Point = New Point(sectionLeft + ((k - startH) / (endHz - startH)) * channelsWidth, labelStartH + graphBottom)
                        Dim bottom As Point = New Point(sectionLeft + ((k - startH) / (endHz - startH)) * channelsWidth, labelStartH + graphBottom - (5 * resolution))
                        g.DrawLine(Pens.Black, top, bottom)
                    End If
                Next
            Next

            ' The axis caption sits one text line below the tick labels, which is why graphBottom
            ' reserved two lines.
            g.DrawString("Frequency (Hz)", windowFFTDrawFont, Brushes.Black, sectionLeft + channelsWidth / 2, labelStartH + graphBottom + g.MeasureString("I", windowFFTDrawFont).Height, sf)

            ' second selects the comparison spectrum. The first pass draws fftDT through the
            ' standard or advanced channel set; the second draws compareFFTDT in the Compare
            ' colours over the same frame.
            If Not second Then
                If ReviewAnalyze.useAdvanced = False Then
                    If channel = 0 Then
                        ' The colour, scale and frequency range passed here must match the title
                        ' and axis chosen above for the same channel, or the curve will not line
                        ' up with the ticks.
                        drawFFTData(g, My.Settings.WFColorAcoustic, fftDT(0), channelsWidth, graphBottom, sectionLeft, labelStartH, aFFTScale, My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)
                    ElseIf channel = 1 Then
                        drawFFTData(g, My.Settings.WFColorRadial, fftDT(1), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf channel = 2 Then
                        drawFFTData(g, My.Settings.WFColorVertical, fftDT(2), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf channel = 3 Then
                        drawFFTData(g, My.Settings.WFColorTransverse, fftDT(3), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf channel = 4 Then
                        drawFFTData(g, My.Settings.WFColorAcoustic2, fftDT(4), channelsWidth, graphBottom, sectionLeft, labelStartH, aFFTScale, My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)
                    ElseIf channel = 5 Then
                        drawFFTData(g, My.Settings.WFColorRadial2, fftDT(5), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf channel = 6 Then
                        drawFFTData(g, My.Settings.WFColorVertical2, fftDT(6), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    ElseIf channel = 7 Then
                        drawFFTData(g, My.Settings.WFColorTransverse2, fftDT(7), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                    End If
                Else
                    If CDbl(summary("Channels")) > 1 Then
                        If channel = 0 Then
                            drawFFTData(g, sharedVariables.channel4Color, fftDT(0), channelsWidth, graphBottom, sectionLeft, labelStartH, channel4FFTScale, channel4FFTStart, channel4FFTend)
                        ElseIf channel = 1 Then
                            drawFFTData(g, sharedVariables.channel2Color, fftDT(1), channelsWidth, graphBottom, sectionLeft, labelStartH, channel2FFTScale, channel2FFTStart, channel2FFTend)
                        ElseIf channel = 2 Then
                            drawFFTData(g, sharedVariables.channel1Color, fftDT(2), channelsWidth, graphBottom, sectionLeft, labelStartH, channel1FFTScale, channel1FFTStart, channel1FFTend)
                        ElseIf channel = 3 Then
                            drawFFTData(g, sharedVariables.channel3Color, fftDT(3), channelsWidth, graphBottom, sectionLeft, labelStartH, channel3FFTScale, channel3FFTStart, channel3FFTend)
                        ElseIf channel = 4 Then
                            drawFFTData(g, sharedVariables.channel8Color, fftDT(4), channelsWidth, graphBottom, sectionLeft, labelStartH, channel8FFTScale, channel8FFTStart, channel8FFTend)
                        ElseIf channel = 5 Then
                            drawFFTData(g, sharedVariables.channel6Color, fftDT(5), channelsWidth, graphBottom, sectionLeft, labelStartH, channel6FFTScale, channel6FFTStart, channel6FFTend)
                        ElseIf channel = 6 Then
                            drawFFTData(g, sharedVariables.channel5Color, fftDT(6), channelsWidth, graphBottom, sectionLeft, labelStartH, channel5FFTScale, channel5FFTStart, channel5FFTend)
                        ElseIf channel = 7 Then
                            drawFFTData(g, sharedVariables.channel7Color, fftDT(7), channelsWidth, graphBottom, sectionLeft, labelStartH, channel7FFTScale, channel7FFTStart, channel7FFTend)
                        End If
                    Else
                        drawFFTData(g, sharedVariables.channel4Color, fftDT(0), channelsWidth, graphBottom, sectionLeft, labelStartH, channel4FFTScale, channel4FFTStart, channel4FFTend)
                    End If
                End If
                'Plot 2nd FFT
            Else
                ' Comparison data is drawn for channels 0 to 3 only and always uses the standard
                ' settings ranges and scales, whatever useAdvanced is.
                If channel = 0 Then
                    drawFFTData(g, My.Settings.CompareColorAcoustic, compareFFTDT(0), channelsWidth, graphBottom, sectionLeft, labelStartH, aFFTScale, My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd)
                ElseIf channel = 1 Then
                    drawFFTData(g, My.Settings.CompareColorRadial, compareFFTDT(1), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                ElseIf channel = 2 Then
                    drawFFTData(g, My.Settings.CompareColorVertical, compareFFTDT(2), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                ElseIf channel = 3 Then
                    drawFFTData(g, My.Settings.CompareColorTransverse, compareFFTDT(3), channelsWidth, graphBottom, sectionLeft, labelStartH, sFFTScale, My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd)
                End If
            End If
            ' Only objects created in this method are released; the brush disposed here is the
            ' last one a title branch assigned.
            windowFFTFont.Dispose()
            windowFFTDrawFontBold.Dispose()
            windowFFTBrush.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Traces one spectrum as a polyline inside the box whose top-left is (xOffset, yOffSet) and
    ''' whose size is width by height. Rows are joined in table order, so they need ascending Hz to
    ''' draw a single curve.
    ''' </summary>
    Public Shared Sub drawFFTData(g As Graphics, channelColor As Color, dt As DataTable, width As Integer, height As Integer, xOffset As Integer, yOffSet As Integer, scale As Single, startHz As Integer, endHz As Integer)
        'Draw FFT Data
        Dim logStartHz As Single = Math.Log10(startHz)
        ' The logs of the range ends are computed once. startHz must be above zero and differ from
        ' endHz, or the x formula has no finite value.
        Dim logEndHz As Single = Math.Log10(endHz)

        ' The line starts at the bottom-left corner, so the first segment climbs from the baseline
        ' to the first point in range.
        Dim lastPoint As Point = New Point(xOffset, yOffSet + height)

        ' A zero scale would divide by zero in the y formula, so 1 is used instead.
        If scale = 0 Then scale = 1
        Using channelPen As New Pen(channelColor)
        For Each r As DataRow In dt.Rows
            ' Rows at exactly startHz or endHz are skipped, like all rows outside the range. A
            ' skipped row leaves lastPoint unchanged, so the next drawn point joins the previous
            ' one.
            If r("Amp") <= scale And r("Hz") > startHz And r("Hz") < endHz Then
                ' Example: width 400, height 300, offsets (50, 60), range 20 to 500 Hz, scale 2
                ' and a row at 100 Hz with Amp 0.5 give x = 50 + 0.5·400 = 250 and y = 60 + 300 -
                ' 0.25·300 = 285. Hz and Amp are read late-bound from the row.
                Dim p As Point = New Point(xOffset + (((Math.Log10(r("Hz")) - logStartHz) / (logEndHz - logStartHz)) * width), yOffSet + height - ((r("Amp") / scale) * height))
                g.DrawLine(channelPen, lastPoint, p)
                lastPoint = p
            ElseIf r("Amp") > scale And r("Hz") > startHz And r("Hz") < endHz Then
                Dim p As Point = New Point(xOffset + (((Math.Log10(r("Hz")) - logStartHz) / (logEndHz - logStartHz)) * width), yOffSet)
                g.DrawLine(channelPen, lastPoint, p)
                lastPoint = p
            End If
        Next
        End Using
    End Sub
End Class
