' Draws one line of peak text for a named waveform channel onto a Graphics surface, then moves the
' caller's row position down so the next line lands below it. drawWFPeaks picks the channel branch
' and reads that channel's peak value, frequency and sample index from the shared summary table.
' It turns the sample index into seconds from the trigger and hands the finished text to
' drawWFPeakString. The y position is passed ByRef through both methods, so a caller drawing
' several channels in turn gets them stacked without tracking the spacing itself.
Imports System.Drawing.Drawing2D
Imports Seismograph_Data_Analysis_V13.ReviewAnalyze

Partial Public Class CommonGraphics

    ''' <summary>
    ''' Draws a label only when channelName matches one branch and, outside advanced mode, that
    ''' channel's show setting is on; otherwise nothing is drawn and yPoint keeps its value. The
    ''' conditions use And rather than AndAlso, so every operand of each tested condition is
    ''' evaluated. For example, summary("AirOff") is read while testing the Acoustic #1 branch even
    ''' when another channel is named, and summary("Channels") is read whenever the 5-7 VS test is
    ''' reached, so those entries must exist.
    ''' </summary>
    Private Shared Sub drawWFPeaks(ByVal channelName As String, ByVal xPoint As Single, ByRef yPoint As Single, ByVal g As Graphics, ByVal sf As StringFormat)
        Dim graphFont As Font = My.Settings.FontGraph
        Dim timeOffset As Single
        Dim peakText As String = ""

        If Not useAdvanced Then
            If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic And Not CBool(summary("AirOff")) Then
                ' Time is measured from the trigger: the peak's sample index minus the pre-trigger
                ' sample count, divided by the sample rate. With APointer 1536, PreTrigger 512 and
                ' Samplerate 1024 this gives (1536 - 512) / 1024 = 1.0 s. A peak inside the
                ' pre-trigger part gives a negative time.
                timeOffset = (CDbl(summary("APointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                ' An A-weighted acoustic label shows only the dB figure with a dBA suffix, and no
                ' frequency or time.
                If Not CBool(summary("AWeighted")) Then
                    ' When the acoustic unit setting is exactly "dB", the dB peak is shown; any
                    ' other unit shows the MaxA figure followed by that unit text.
                    If My.Settings.AcousticUnits = "dB" Then
                        peakText = "Acoustic #1: " + summary("MaxdB") + " dB @ " + summary("AHz") + " Hz " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                    Else
                        peakText = "Acoustic #1: " + summary("MaxA") + " " + My.Settings.AcousticUnits + " @ " + summary("AHz") + " Hz " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                    End If
                Else
                    peakText = "Acoustic #1: " + summary("MaxdB") + " dBA"
                End If
                drawWFPeakString(g, My.Settings.WFColorAcoustic, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Radial #1" And My.Settings.WFShowRadial Then
                timeOffset = (CDbl(summary("RPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "Radial #1: " + summary("MaxR") + " " + My.Settings.SeismicUnits + " @ " + summary("RHz") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorRadial, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical Then
                timeOffset = (CDbl(summary("VPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "Vertical #1: " + summary("MaxV") + " " + My.Settings.SeismicUnits + " @ " + summary("VHz") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorVertical, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse Then
                timeOffset = (CDbl(summary("TPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "Transverse #1: " + summary("MaxT") + " " + My.Settings.SeismicUnits + " @ " + summary("THz") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorTransverse, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Acoustic #2" And My.Settings.WFShowAcoustic2 And Not CBool(summary("AirOff")) And summary.ContainsKey("MaxA2") Then
                timeOffset = (CDbl(summary("APointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                If My.Settings.AcousticUnits = "dB" Then
                    peakText = "Acoustic #2: " + summary("MaxdB2") + " dB @ " + summary("AHz2") + " Hz " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                Else
                    peakText = "Acoustic #2: " + summary("MaxA2") + " " + My.Settings.AcousticUnits + " @ " + summary("AHz2") + " Hz " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                End If

                drawWFPeakString(g, My.Settings.WFColorAcoustic2, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 And summary.ContainsKey("MaxR2") Then
                timeOffset = (CDbl(summary("RPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "Radial #2: " + summary("MaxR2") + " " + My.Settings.SeismicUnits + " @ " + summary("RHz2") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorRadial2, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 And summary.ContainsKey("MaxV2") Then
                timeOffset = (CDbl(summary("VPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "Vertical #2: " + summary("MaxV2") + " " + My.Settings.SeismicUnits + " @ " + summary("VHz2") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorVertical2, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 And summary.ContainsKey("MaxT2") Then
                timeOffset = (CDbl(summary("TPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "Transverse #2: " + summary("MaxT2") + " " + My.Settings.SeismicUnits + " @ " + summary("THz2") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorTransverse2, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS Then
                ' getVSData runs on every draw of this label, before VSPointer and MaxVS are read,
                ' so whatever it stores for the current windowLeft and windowRight is in place
                ' when the text is built. The VS label carries no frequency.
                getVSData(windowLeft, windowRight)
                timeOffset = (CDbl(summary("VSPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "VS #1: " + summary("MaxVS") + " " + My.Settings.SeismicUnits & " " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorVS, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 And summary.ContainsKey("MaxVS2") And CDbl(summary("Channels")) > 4 Then
                timeOffset = (CDbl(summary("VSPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = "VS #2: " + summary("MaxVS2") + " " + My.Settings.SeismicUnits & " " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, My.Settings.WFColorVS2, peakText, yPoint, graphFont, sf, xPoint)
            End If
        Else
            ' In advanced mode, channels are matched by generic names and labelled with the
            ' per-channel label, unit and colour fields instead of the settings. There are no
            ' show-setting checks, so every matching name is drawn. Channels 1 to 4 read the V, R,
            ' T and A entries, and channels 5 to 8 read their second-unit counterparts. Channel 4
            ' always shows MaxA with no dB or A-weighted handling.
            If channelName = "Channel 4" Then
                timeOffset = (CDbl(summary("APointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel4Label + ": " + summary("MaxA") + " " + channel4Units + " @ " + summary("AHz") + " Hz " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel4Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 2" Then
                timeOffset = (CDbl(summary("RPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel2Label + ": " + summary("MaxR") + " " + channel2Units + " @ " + summary("RHz") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel2Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 1" Then
                timeOffset = (CDbl(summary("VPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel1Label + ": " + summary("MaxV") + " " + channel1Units + " @ " + summary("VHz") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel1Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 3" Then
                timeOffset = (CDbl(summary("TPointer")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel3Label + ": " + summary("MaxT") + " " + channel3Units + " @ " + summary("THz") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel3Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 8" Then
                timeOffset = (CDbl(summary("APointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel8Label + ": " + summary("MaxA2") + " " + channel8Units + " @ " + summary("AHz2") + " Hz " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel8Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 6" Then
                timeOffset = (CDbl(summary("RPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel6Label + ": " + summary("MaxR2") + " " + channel6Units + " @ " + summary("RHz2") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel6Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 5" Then
                timeOffset = (CDbl(summary("VPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel5Label + ": " + summary("MaxV2") + " " + channel5Units + " @ " + summary("VHz2") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel5Color, peakText, yPoint, graphFont, sf, xPoint)
            ElseIf channelName = "Channel 7" Then
                timeOffset = (CDbl(summary("TPointer2")) - CDbl(summary("PreTrigger"))) / CDbl(summary("Samplerate"))
                peakText = channel7Label + ": " + summary("MaxT2") + " " + channel7Units + " @ " + summary("THz2") + " Hz  " & "(" + timeOffset.ToString(My.Settings.TimePrecision) + " s)"
                drawWFPeakString(g, channel7Color, peakText, yPoint, graphFont, sf, xPoint)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the text in the given colour at (xPoint, yPoint), then moves yPoint down by 1.25 times
    ''' the measured height of "I" in the font, which leaves a quarter-line gap. With a height of
    ''' 16, the next line starts 20 units lower. xPoint is declared Integer while callers pass a
    ''' Single, so the position is rounded to a whole number, with halves going to the even
    ''' neighbour.
    ''' </summary>
    Private Shared Sub drawWFPeakString(ByVal g As Graphics, ByVal channelColor As Color, ByVal peakText As String, ByRef yPoint As Single, ByVal graphFont As Font, ByVal sf As StringFormat, ByVal xPoint As Integer)
        ' The Using block disposes the brush right after the single DrawString call, so each label
        ' frees its own brush.
        Using b As Brush = New SolidBrush(channelColor)
            g.DrawString(peakText, graphFont, b, xPoint, yPoint, sf)
        End Using
        'tracks image row
        yPoint = CSng(yPoint + 1.25 * g.MeasureString("I", graphFont).Height)
    End Sub


End Class
