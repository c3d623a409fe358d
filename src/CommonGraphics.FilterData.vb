' Draws a block of filter-summary text lines onto a Graphics surface and returns the next free
' vertical position through the ByRef yPoint. It first scans the shared wave array for the peak
' vector sum of two three-channel groups. It then branches on the shared filterType string to low,
' high or band pass. Within each branch it prints one line per enabled channel: acoustic, radial,
' vertical, transverse and vector sum, for the first sensor group and, when more than four
' channels exist, for the second. Peaks come from the shared summary lookup, and visibility comes
' from user settings. The caller must fill summary, wave and the filter cutoff fields before
' calling.
Imports System.Drawing.Drawing2D
Partial Public Class CommonGraphics

    ''' <summary>
    ''' Each drawn line advances yPoint by one line height. yPoint is left unchanged if no line
    ''' qualifies or if filterType matches none of the three compared strings.
    ''' </summary>
    Private Shared Sub drawFilterData(g As Graphics, xPoint As Single, ByRef yPoint As Single, sf As StringFormat)

        'add summary data: Filter settings
        Using sFont As New Font("MS Sans Serif", 6)

        ' vs(0) holds the largest vector sum across channels 1 to 3, and vs(1) the largest across
        ' channels 5 to 7. Both start at zero, and magnitudes are never negative, so an all-zero
        ' trace leaves its peak at 0.
        Dim vs(1) As Single

        ' The loop runs 0 To Samples inclusive, so it reads Samples + 1 entries. The second
        ' dimension of wave must therefore reach index Samples.
        Dim Samples As Integer = summary("Samples")

        For Z = 0 To Samples
            Dim temp As Single
            ' This is the Euclidean magnitude of the three components at sample Z. For example,
            ' components 3, 4 and 0 give Sqrt(9 + 16 + 0) = 5. Math.Sqrt returns a Double, which
            ' is stored in the Single temp.
            temp = Math.Sqrt((wave(1, Z) ^ 2) + (wave(2, Z) ^ 2) + (wave(3, Z) ^ 2))
            ' This keeps a running maximum, so after the loop vs(0) is the largest magnitude seen
            ' at any sample.
            If temp > vs(0) Then vs(0) = temp
        Next

        ' The second group is scanned only when more than four channels are reported. The same
        ' test guards every "#2" line below, so vs(1) is always computed before it is printed.
        If summary("Channels") > 4 Then 'Total Geo Combo
            Samples = summary("Samples")

            For Z = 0 To Samples
                Dim temp As Single
                ' This is the same magnitude as above but over indices 5 to 7, skipping index 4.
                temp = Math.Sqrt((wave(5, Z) ^ 2) + (wave(6, Z) ^ 2) + (wave(7, Z) ^ 2))
                If temp > vs(1) Then vs(1) = temp
            Next
        End If


        ' The comparisons are exact string matches. Any other filterType value, including
        ' different capitalisation, skips every branch and draws nothing.
        If filterType = "Low Pass" Then
            ' The acoustic line needs both a positive cutoff and the display setting. And
            ' evaluates both operands, with no short-circuit, but neither operand has side
            ' effects.
            If filterAcousticLowPass > 0 And My.Settings.WFShowAcoustic = True Then
                ' The units setting chooses between the dB peak with a fixed " dB" suffix and the
                ' linear peak followed by the AirUnits text.
                If My.Settings.AcousticUnits = "dB" Then
                    g.DrawString("Filtered acoustic #1 peak: " & summary("MaxdB") & " dB, Low pass filter: " & filterAcousticLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                Else
                    g.DrawString("Filtered acoustic #1 peak: " & summary("MaxA") & summary("AirUnits") & ", Low pass filter: " & filterAcousticLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                End If

                ' The height of "I" in this font serves as one line step. Every drawn line adds
                ' the same amount, so successive lines stack without overlapping.
                yPoint += g.MeasureString("I", sFont).Height
            End If
            ' Unlike the acoustic test, the seismic low-pass cutoff is compared with Nothing, the
            ' default value of its type. A default cutoff therefore hides all four seismic lines
            ' at once.
            If filterSeismicLowPass <> Nothing Then

                If My.Settings.WFShowRadial = True Then
                    ' SeisUnits is appended directly after the peak with no separator, so any
                    ' spacing must come from the stored units text.
                    g.DrawString("Filtered radial #1 peak: " & summary("MaxR") & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowVertical = True Then
                    g.DrawString("Filtered vertical #1 peak: " & summary("MaxV") & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowTransverse = True Then
                    g.DrawString("Filtered transverse #1 peak: " & summary("MaxT") & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowVS = True Then
                    ' The vector-sum peak is computed above rather than read from summary. It is
                    ' formatted with SeismicPrecision used as a format string; if that setting
                    ' held "0.000", a peak of 5 would print as "5.000".
                    g.DrawString("Filtered vs #1 peak: " & vs(0).ToString(My.Settings.SeismicPrecision) & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If
            End If
            ' This block repeats the first group's lines using the "2"-suffixed summary keys and
            ' settings. It shares the same cutoff fields as group one, so both groups always
            ' report the same filter frequency.
            If summary("Channels") > 4 Then 'Total Geo Combo
                ' Acoustic #2 has its own visibility setting but reuses the acoustic cutoff of
                ' group one.
                If filterAcousticLowPass > 0 And My.Settings.WFShowAcoustic2 = True Then
                    If My.Settings.AcousticUnits = "dB" Then
                        g.DrawString("Filtered acoustic #2 peak: " & summary("MaxdB2") & " dB, Low pass filter: " & filterAcousticLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    Else
                        g.DrawString("Filtered acoustic #2 peak: " & summary("MaxA2") & summary("AirUnits") & ", Low pass filter: " & filterAcousticLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    End If

                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If filterSeismicLowPass <> Nothing Then

                    If My.Settings.WFShowRadial2 = True Then
                        g.DrawString("Filtered radial #2 peak: " & summary("MaxR2") & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowVertical2 = True Then
                        g.DrawString("Filtered vertical #2 peak: " & summary("MaxV2") & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowTransverse2 = True Then
                        g.DrawString("Filtered transverse #2 peak: " & summary("MaxT2") & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowVS2 = True Then
                        ' vs(1) was filled by the second scan, which ran under the same
                        ' channel-count condition as this block.
                        g.DrawString("Filtered vs #2 peak: " & vs(1).ToString(My.Settings.SeismicPrecision) & summary("SeisUnits") & ", Low pass filter: " & filterSeismicLowPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If
                End If
            End If
        ElseIf filterType = "High Pass" Then
            ' The high-pass branch mirrors the low-pass layout, with the high-pass acoustic cutoff
            ' in both the test and the label.
            If filterAcousticHighPass > 0 And My.Settings.WFShowAcoustic = True Then
                If My.Settings.AcousticUnits = "dB" Then
                    g.DrawString("Filtered acoustic #1 peak: " & summary("MaxdB") & " dB, High pass filter: " & filterAcousticHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                Else
                    g.DrawString("Filtered acoustic #1 peak: " & summary("MaxA") & summary("AirUnits") & ", High pass filter: " & filterAcousticHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                End If

                yPoint += g.MeasureString("I", sFont).Height
            End If
            ' Here the seismic lines require a cutoff greater than zero, where the low-pass branch
            ' compares against Nothing.
            If filterSeismicHighPass > 0 Then
                If My.Settings.WFShowRadial = True Then
                    g.DrawString("Filtered radial #1 peak: " & summary("MaxR") & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowVertical = True Then
                    g.DrawString("Filtered vertical #1 peak: " & summary("MaxV") & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowTransverse = True Then
                    g.DrawString("Filtered transverse #1 peak: " & summary("MaxT") & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowVS = True Then
                    ' vs(0) is the same value printed in the low-pass branch; only the label and
                    ' the cutoff differ.
                    g.DrawString("Filtered vs #1 peak: " & vs(0).ToString(My.Settings.SeismicPrecision) & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If
            End If

            ' Group two under high pass follows the same channel-count rule as the low-pass
            ' branch.
            If summary("Channels") > 4 Then 'Total Geo Combo
                If filterAcousticHighPass > 0 And My.Settings.WFShowAcoustic2 = True Then
                    If My.Settings.AcousticUnits = "dB" Then
                        g.DrawString("Filtered acoustic #2 peak: " & summary("MaxdB2") & " dB, High pass filter: " & filterAcousticHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    Else
                        g.DrawString("Filtered acoustic #2 peak: " & summary("MaxA2") & summary("AirUnits") & ", High pass filter: " & filterAcousticHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    End If

                    yPoint += g.MeasureString("I", sFont).Height
                End If
                ' The seismic lines of group two are gated by the same seismic cutoff as group
                ' one.
                If filterSeismicHighPass > 0 Then
                    If My.Settings.WFShowRadial2 = True Then
                        g.DrawString("Filtered radial #2 peak: " & summary("MaxR2") & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowVertical2 = True Then
                        g.DrawString("Filtered vertical #2 peak: " & summary("MaxV2") & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowTransverse2 = True Then
                        g.DrawString("Filtered transverse #2 peak: " & summary("MaxT2") & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowVS2 = True Then
                        g.DrawString("Filtered vs #2 peak: " & vs(1).ToString(My.Settings.SeismicPrecision) & summary("SeisUnits") & ", High pass filter: " & filterSeismicHighPass & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If
                End If
            End If

        ElseIf filterType = "Band Pass" Then
            ' Band pass needs both edges positive, so a zero on either side hides the acoustic
            ' line. The label prints low then high. For example, 2 and 250 give "Band pass filter:
            ' 2 to 250 Hz", and the order of the two values is not checked.
            If filterAcousticBandPassLow > 0 And filterAcousticBandPassHigh > 0 And My.Settings.WFShowAcoustic = True Then
                If My.Settings.AcousticUnits = "dB" Then
                    g.DrawString("Filtered acoustic #1 peak: " & summary("MaxdB") & " dB, Band pass filter: " & filterAcousticBandPassLow & " to " & filterAcousticBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                Else
                    g.DrawString("Filtered acoustic #1 peak: " & summary("MaxA") & summary("AirUnits") & ", Band pass filter: " & filterAcousticBandPassLow & " to " & filterAcousticBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                End If

                yPoint += g.MeasureString("I", sFont).Height
            End If

            ' The seismic band-pass lines also require both edges positive.
            If filterSeismicBandPassLow > 0 And filterSeismicBandPassHigh > 0 Then
                If My.Settings.WFShowRadial = True Then
                    g.DrawString("Filtered radial #1 peak: " & summary("MaxR") & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowVertical = True Then
                    g.DrawString("Filtered vertical #1 peak: " & summary("MaxV") & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowTransverse = True Then
                    g.DrawString("Filtered transverse #1 peak: " & summary("MaxT") & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If

                If My.Settings.WFShowVS = True Then
                    ' Both band edges are appended to every seismic line, so the text is longer
                    ' than in the single-cutoff branches.
                    g.DrawString("Filtered vs #1 peak: " & vs(0).ToString(My.Settings.SeismicPrecision) & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    yPoint += g.MeasureString("I", sFont).Height
                End If
            End If

            ' Group two for band pass appears only with more than four channels, like the other
            ' branches.
            If summary("Channels") > 4 Then 'Total Geo Combo
                If filterAcousticBandPassLow > 0 And filterAcousticBandPassHigh > 0 And My.Settings.WFShowAcoustic2 = True Then
                    If My.Settings.AcousticUnits = "dB" Then
                        g.DrawString("Filtered acoustic #2 peak: " & summary("MaxdB2") & " dB, Band pass filter: " & filterAcousticBandPassLow & " to " & filterAcousticBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    Else
                        g.DrawString("Filtered acoustic #2 peak: " & summary("MaxA2") & summary("AirUnits") & ", Band pass filter: " & filterAcousticBandPassLow & " to " & filterAcousticBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                    End If

                    yPoint += g.MeasureString("I", sFont).Height
                End If

                ' The same two seismic edges gate group two, so groups one and two are always
                ' shown or hidden together by the cutoffs. Only their individual settings can
                ' differ.
                If filterSeismicBandPassLow > 0 And filterSeismicBandPassHigh > 0 Then
                    If My.Settings.WFShowRadial2 = True Then
                        g.DrawString("Filtered radial #2 peak: " & summary("MaxR2") & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowVertical2 = True Then
                        g.DrawString("Filtered vertical #2 peak: " & summary("MaxV2") & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowTransverse2 = True Then
                        g.DrawString("Filtered transverse #2 peak: " & summary("MaxT2") & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If

                    If My.Settings.WFShowVS2 = True Then
                        ' This is the last possible line. After it, yPoint sits one line height
                        ' below the final drawn line, ready for the caller's next block.
                        g.DrawString("Filtered vs #2 peak: " & vs(1).ToString(My.Settings.SeismicPrecision) & summary("SeisUnits") & ", Band pass filter: " & filterSeismicBandPassLow & " to " & filterSeismicBandPassHigh & " Hz", sFont, Brushes.Black, xPoint, yPoint, sf)
                        yPoint += g.MeasureString("I", sFont).Height
                    End If
                End If
            End If
        End If
        End Using

    End Sub

End Class
