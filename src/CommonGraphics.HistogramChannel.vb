' Draws one histogram channel as vertical lines rising from its zero line, one line per group of
' samples, and then draws its amplitude axis with gridlines and labels. drawHistogramChannel reads
' the class's windowLeft, windowRight, vs and summary values, and drawHstAmplitudeAxis reads
' summary. Both use the same scale and channel numbering, so the labels match the line heights.
' Channels 0 and 4 follow the air settings. Channels from 8 up read vs instead of the histogram.
Option Strict Off
Option Explicit On
Partial Public Class CommonGraphics
    Public Shared Sub drawHistogramChannel(ByRef g As Graphics, ByVal histogram(,) As Single, ByVal channel As Integer, ByVal scale As Single, ByVal zeroLine As Single, ByVal channelWidth As Single, ByVal channelHeight As Single, ByVal channelColor As Color, ByVal peakPointer As Integer, ByVal channelXOffset As Integer)
        Dim ptThis As New PointF(channelXOffset, zeroLine)
        Dim ptLast As New PointF
        ' A zero scale would divide by zero in the height formulas, so it falls back to 1.
        If scale = 0 Then scale = 1
        Dim myPen As New Pen(channelColor)
        Dim vsCount As Single
        ' Channels 0 and 4 use the air minimum peak and all others the seismic one; groups whose
        ' maximum is below this are not drawn.
        If channel = 0 Or channel = 4 Then
            vsCount = My.Settings.HstMinPeakAir
        Else
            vsCount = My.Settings.HstMinPeakSeis
        End If

        ' Samples are taken in groups of HstShowPeaks, and each group draws at most one line, at
        ' its largest value.
        For i = windowLeft To windowRight Step My.Settings.HstShowPeaks
            Dim workMaxVS As Single = 0
            Dim workMaxVSLoc As Integer = i
            For valueToCheck = i To i + My.Settings.HstShowPeaks - 1
                ' The last group can run past windowRight, so samples beyond it are skipped.
                If valueToCheck <= windowRight Then
                    If channel < 8 Then
                        ' A strict comparison keeps the earliest sample on ties. A group with no
                        ' value above zero keeps a max of 0 at its first sample.
                        If histogram(channel, valueToCheck) > workMaxVS Then
                            workMaxVS = histogram(channel, valueToCheck)
                            workMaxVSLoc = valueToCheck
                        End If
                    Else
                        ' Channels 8 and above index vs from 0, so channel 9 reads row 1.
                        If vs(channel - 8, valueToCheck) > workMaxVS Then
                            workMaxVS = vs(channel - 8, valueToCheck)
                            workMaxVSLoc = valueToCheck
                        End If
                    End If
                End If
            Next
            ' Equal window edges would divide by zero in the X mapping, so nothing is drawn then.
            If workMaxVS >= vsCount And i <= windowRight And windowLeft <> windowRight Then
                ' For example, with a window of 100 to 200, width 500, offset 10 and a peak at
                ' 150, X is 10 + 50/100*500 = 260.
                ptThis.X = channelXOffset + (workMaxVSLoc - windowLeft) / (windowRight - windowLeft) * channelWidth
                ptLast.X = ptThis.X
                If channel > 0 And channel < 8 Then
                    ptLast.Y = zeroLine - histogram(channel, workMaxVSLoc) / scale * channelHeight
                ElseIf channel = 0 And Convert.ToBoolean(summary("AWeighted")) Then
                    ' A-weighted channel 0 ignores scale: it subtracts MinAcoustic and lets 70
                    ' units fill the channel height, which matches the 17.5-per-gridline labels.
                    ptLast.Y = zeroLine - ((histogram(channel, workMaxVSLoc) - CDbl(summary("MinAcoustic"))) / 70 * channelHeight)
                ElseIf channel = 0 Then
                    ptLast.Y = zeroLine - histogram(channel, workMaxVSLoc) / scale * channelHeight
                ElseIf channel >= 8 Then
                    ptLast.Y = zeroLine - vs(channel - 8, workMaxVSLoc) / scale * channelHeight
                End If
                'Keeps the line inside the borders of the channel if it cannot fit
                If ptLast.Y < zeroLine - channelHeight Then
                    ptLast.Y = zeroLine - channelHeight
                ElseIf ptLast.Y > zeroLine + channelHeight Then
                    ptLast.Y = zeroLine + channelHeight
                End If
                g.DrawLine(myPen, ptThis, ptLast)
                ' The star appears only if peakPointer is the chosen maximum of a group that
                ' passed the threshold.
                If workMaxVSLoc = peakPointer Then
                    Using sf As New StringFormat
                        sf.Alignment = StringAlignment.Center
                        sf.LineAlignment = StringAlignment.Center
                        Using p As New SolidBrush(channelColor)
                            g.DrawString("*", My.Settings.FontGraph, p, ptLast.X, ptLast.Y, sf)
                        End Using
                    End Using
                End If
            End If
        Next
        'Draws the zero line of the channel
        g.DrawLine(myPen, channelXOffset, zeroLine, channelXOffset + channelWidth, zeroLine)
        myPen.Dispose()
    End Sub


    Public Shared Sub drawHstAmplitudeAxis(ByVal g As Graphics, ByVal channelZero As Single, ByVal channelXOffset As Single, ByVal channelYOffset As Single, ByVal scale As Single, ByVal graphWidth As Integer, ByVal channel As Integer)
        g.DrawLine(Pens.Black, channelXOffset, channelZero, channelXOffset, channelZero - channelYOffset)
        ' The height is split into quarters. Gridlines 1 to 3 sit at 3/4, 1/2 and 1/4 of the
        ' height above zero.
        Dim incrementY As Single = (channelYOffset / 4)
        Using brush As New Pen(Brushes.LightGray), labelFont As New Font("MS Sans Serif", 6), measureFont As New Font("MS Sans Serif", 8)
            For gridline = 1 To 3
                If My.Settings.ShowGridLines Then
                    brush.DashStyle = Drawing2D.DashStyle.Dot
                    g.DrawLine(brush, channelXOffset, channelZero - channelYOffset + (gridline * incrementY), channelXOffset + graphWidth, channelZero - channelYOffset + (gridline * incrementY))
                End If
                If My.Settings.ShowGridLabels Then
                    If channel = 0 Or channel = 4 Then
                        If channel = 4 Or Not Convert.ToBoolean(summary("AWeighted")) Then
                            If (My.Settings.AcousticUnits <> "dB") Then
                                ' Labels are (4 - gridline)/4 of scale, so a scale of 10 gives
                                ' 7.5, 5 and 2.5 from top to bottom. Each label is raised by one
                                ' 8-point text height so it sits above its line.
                                g.DrawString(CStr(((4 - gridline) * scale / 4).ToString(My.Settings.AcousticPrecision)), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (gridline * incrementY) - g.MeasureString("I", measureFont).Height)
                            Else
                                ' Each air unit is converted with 20*log10 of the value over its
                                ' own reference. If AirUnits matches none of these, no label is
                                ' drawn.
                                If summary("AirUnits") = "Mb" Then
                                    g.DrawString((20 * Math.Log10(((4 - gridline) * scale / 4) / 0.0000002)).ToString("F1"), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (gridline * incrementY) - g.MeasureString("I", measureFont).Height)
                                ElseIf summary("AirUnits") = "Pa" Then
                                    g.DrawString((20 * Math.Log10(((4 - gridline) * scale / 4) / 0.00002)).ToString("F1"), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (gridline * incrementY) - g.MeasureString("I", measureFont).Height)
                                ElseIf summary("AirUnits") = "psi" Then
                                    ' psi values are first divided by 0.0145 and then use the same
                                    ' reference as Mb.
                                    g.DrawString((20 * Math.Log10(((4 - gridline) * scale / 4) / 0.0145 / 0.0000002)).ToString("F1"), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (gridline * incrementY) - g.MeasureString("I", measureFont).Height)
                                End If
                            End If
                        Else
                            ' A-weighted labels step down from dBGain by 17.5 per gridline. Option
                            ' Strict Off lets this Double pass as the string argument.
                            g.DrawString(CDbl(summary("dBGain")) - (17.5 * gridline), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (gridline * incrementY) - g.MeasureString("I", measureFont).Height)
                        End If
                    Else
                        g.DrawString(CStr(((4 - gridline) * scale / 4).ToString(My.Settings.SeismicPrecision)), labelFont, Brushes.Black, channelXOffset, channelZero - channelYOffset + (gridline * incrementY) - g.MeasureString("I", measureFont).Height)
                    End If
                End If
            Next
        End Using
    End Sub

End Class
