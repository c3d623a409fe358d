' Fills the analysis window's side panels and draws a vertical locator line over the chart.
' showProperties picks a property formatter by recording type and channel count. drawLocator maps
' the locator control's sample index to a pixel column in pbAnalysis. showLocatorData writes the
' time and the per-channel values at that index, handing each configured channel slot to
' locatorOrder or a sibling helper. Each routine branches on summary("Type") ("Waveform",
' "Simulation" and "Cal" as one group, then "Histogram", then bar graphs), and every data read is
' indexed by nudLocator.Value, so the arrays must cover the locator's range before these routines
' run.
Partial Public Class Analyze
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Waveform-family recordings with exactly one channel use the single-channel formatter and
    ''' those with more channels use the waveform formatter. Every other type falls to the histogram
    ''' formatter. Each formatter receives the record text from tstbRecord.
    ''' </summary>
    Private Sub showProperties()

        Dim properties As String

        ' Display recording properties
        If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
            If summary("Channels") = 1 Then
                properties = singleChannelProperties(tstbRecord.Text)
            Else
                properties = waveformProperties(tstbRecord.Text)
            End If
        Else
            properties = histogramProperties(tstbRecord.Text)
        End If

        ' A Nothing result keeps the previous property text in the box instead of blanking it.
        If properties IsNot Nothing Then
            tbRecordData.Text = properties
        End If

    End Sub

    ''' <summary>
    ''' Draws on a fresh bitmap the size of pbAnalysis and swaps it in as the picture box image.
    ''' Nothing happens when windowRight &lt;= windowLeft, which also keeps every division by
    ''' (windowRight - windowLeft) below from dividing by zero.
    ''' </summary>
    Private Sub drawLocator()
        If windowRight > windowLeft Then
            'Draw locator line
            Dim locatorBitmap As New Bitmap(pbAnalysis.Width, pbAnalysis.Height)
            Dim locatorPosition As Single
            Using locatorGraphics As Graphics = Graphics.FromImage(locatorBitmap), locatorFont As New Font("MS Sans Serif", 6)
                If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then
                    If processType = ProcessTypes.Compare Then 'Comparison waveform
                        ' Linear map from sample index to pixel: left margin plus the usable width
                        ' times the locator's fraction of the window. Example: labelMargin 50,
                        ' width 650, window 0..1000, locator 250 gives 50 + 600 * 0.25 = 200.
                        locatorPosition = My.Settings.labelMargin + (pbAnalysis.Width - My.Settings.labelMargin) * (nudLocator.Value - windowLeft) / (windowRight - windowLeft)
                        ' The line stops one text height above the bottom, measured as the height
                        ' of "A" in the 6-point font.
                        locatorGraphics.DrawLine(Pens.Black, locatorPosition, locatorTop, locatorPosition, pbAnalysis.Height - locatorGraphics.MeasureString("A", locatorFont).Height)
                    ElseIf processType = ProcessTypes.CompareFFT Then 'Density
                    Else
                        'Scale locator from bottom calibration  to top, All channels menu option ignored (because all channels are shown on one screen
                        locatorPosition = My.Settings.labelMargin + (pbAnalysis.Width - (My.Settings.labelMargin + calWidth)) * (nudLocator.Value - windowLeft) / (windowRight - windowLeft)
                        ' The position above also subtracts calWidth from the usable width, so the
                        ' scale excludes the label margin on the left and the calibration strip on
                        ' the right. These process types get a nearly full-height line. Any other
                        ' type stops at the midpoint between locatorTop and the bottom, minus one
                        ' text height.
                        If processType = ProcessTypes.Standard Or processType = ProcessTypes.Displacement Or processType = ProcessTypes.Acceleration Or processType = ProcessTypes.ResponseWaveform Then
                            locatorGraphics.DrawLine(Pens.Black, locatorPosition, locatorTop, locatorPosition, pbAnalysis.Height - locatorGraphics.MeasureString("A", locatorFont).Height)
                        Else
                            locatorGraphics.DrawLine(Pens.Black, locatorPosition, locatorTop, locatorPosition, (locatorTop + pbAnalysis.Height) / 2 - locatorGraphics.MeasureString("A", locatorFont).Height)
                        End If
                    End If
                ElseIf summary("Type") = "Histogram" Then
                    If Not ReviewAnalyze.useAdvanced Then
                        ' The simple layout reserves calWidth on both sides. Example: width 600,
                        ' calWidth 40, window 0..100, locator 50 gives 40 + 520 * 0.5 = 300.
                        locatorPosition = calWidth + (pbAnalysis.Width - 2 * calWidth) * (nudLocator.Value - windowLeft) / (windowRight - windowLeft)
                    Else
                        ' The advanced layout maps the window across the whole width with no
                        ' margins.
                        locatorPosition = pbAnalysis.Width * (nudLocator.Value - windowLeft) / (windowRight - windowLeft)
                    End If
                    ' An hiProcessType other than Standard or Curve draws nothing, so the blank
                    ' bitmap swapped in below removes any earlier locator line.
                    If hiProcessType = ProcessTypes.Standard Then 'Pass
                        locatorGraphics.DrawLine(Pens.Black, locatorPosition, locatorTop, locatorPosition, pbAnalysis.Height)
                    ElseIf hiProcessType = ProcessTypes.Curve Then 'Integration
                        locatorGraphics.DrawLine(Pens.Black, locatorPosition, locatorTop, locatorPosition, (locatorTop + pbAnalysis.Height) / 2)
                    End If
                Else 'Bar_Graph #2
                    locatorPosition = My.Settings.labelMargin + (pbAnalysis.Width - My.Settings.labelMargin) * (nudLocator.Value - windowLeft) / (windowRight - windowLeft)
                    locatorGraphics.DrawLine(Pens.Black, locatorPosition, locatorTop, locatorPosition, pbAnalysis.Height)
                End If

                ' The old image is disposed only after the new bitmap is assigned, so the picture
                ' box never holds a disposed image. The Using block frees the graphics and the
                ' font but not the bitmap, which now stays with the picture box.
                Dim oldImage As Image = pbAnalysis.Image
                pbAnalysis.Image = locatorBitmap
                If oldImage IsNot Nothing Then
                    oldImage.Dispose()
                End If
            End Using
        End If
    End Sub

    ' Show summary info and data values at locator
    Private Sub showLocatorData()
        ' Each branch first sets tbLocatorData.Text with = and then appends with &=, so the panel
        ' is rebuilt on every call. An unrecognized Type leaves the old text in place.
        Dim locatorTime As Single
        ' Waveform
        If summary("Type") = "Waveform" Or summary("Type") = "Simulation" Or summary("Type") = "Cal" Then

            ' Column 3: Time
            locatorTime = (nudLocator.Value - CInt(summary("PreTrigger"))) / CInt(summary("Samplerate"))

            ' Time is in seconds relative to the trigger: (index - PreTrigger) / Samplerate.
            ' Example: PreTrigger 256, Samplerate 1024 and locator 768 give 0.5 s. Indices before
            ' the pretrigger give negative times.
            tbLocatorData.Text = "Time: " & locatorTime.ToString(My.Settings.TimePrecision) & " Seconds" & vbCrLf

            'Column 3: locator values

            If Not ReviewAnalyze.useAdvanced Then
                ' Channel1 to Channel10 hold channel names in display order, so the settings
                ' decide the row order. locatorOrder adds a row only for a name it recognizes
                ' whose show setting is on.
                locatorOrder(My.Settings.Channel1)
                locatorOrder(My.Settings.Channel2)
                locatorOrder(My.Settings.Channel3)
                locatorOrder(My.Settings.Channel4)
                locatorOrder(My.Settings.Channel5)
                locatorOrder(My.Settings.Channel6)
                locatorOrder(My.Settings.Channel7)
                locatorOrder(My.Settings.Channel8)
                locatorOrder(My.Settings.Channel9)
                locatorOrder(My.Settings.Channel10)
            Else
                If summary("Channels") > 1 Then
                    advancedLocatorOrder()
                Else
                    ' A single-channel recording reads row 0 of wave but labels, formats and
                    ' scales it with the channel4 label, precision and units.
                    tbLocatorData.Text &= channel4Label & ": " & wave(0, nudLocator.Value).ToString(channel4Precision) & " " & channel4Units & " @ " & getLocatorFrequency(wave, 0, nudLocator.Value, summary) & " Hz" & vbCrLf
                End If
            End If


            ' For Displacement or Acceleration, a blank line separates the raw values from the
            ' processed values at the same index.
            If processType = ProcessTypes.Displacement Or processType = ProcessTypes.Acceleration Then
                tbLocatorData.Text &= vbCrLf

                If Not ReviewAnalyze.useAdvanced Then
                    locatorAnalysis()
                Else
                    If summary("Channels") > 1 Then
                        advancedLocatorAnalysis()
                    Else
                        If processType = "3" Then
                            tbLocatorData.Text &= "Integration" & vbCrLf
                        ElseIf processType = "4" Then
                            tbLocatorData.Text &= "Differentiation" & vbCrLf
                        End If
                        ' The value comes from row 0 of analysis, but the frequency is still taken
                        ' from row 0 of wave.
                        tbLocatorData.Text &= channel4Label & ": " & analysis(0, nudLocator.Value).ToString(channel4Precision) & " " & channel4Units & " @ " & getLocatorFrequency(wave, 0, nudLocator.Value, summary) & " Hz" & vbCrLf
                    End If
                End If

            ElseIf processType = ProcessTypes.Compare Then 'Comparison waveform
                ' The heading is always written, even when the range check below leaves it with no
                ' values.
                tbLocatorData.Text &= vbCrLf & "Second Waveform" & vbCrLf
                'Column 4: data values at input timestamp cell
                If nudLocator.Value + My.Settings.CompareOffset >= 0 And nudLocator.Value + My.Settings.CompareOffset <= CInt(compareSummary("Samples")) Then '"<=" is correct
                    ' Every slot receives SeismicUnits, whatever its channel.
                    locatorAnalysisOrder(My.Settings.Channel1, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel2, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel3, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel4, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel5, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel6, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel7, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel8, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel9, My.Settings.SeismicUnits)
                    locatorAnalysisOrder(My.Settings.Channel10, My.Settings.SeismicUnits)
                End If
            End If

        ElseIf summary("Type") = "Histogram" Then
            ' Column 3: Time

            tbLocatorData.Text = hstDateTime(nudLocator.Value) & vbCrLf

            ' Column 4: data values at input time cell
            locatorHistogramOrder(My.Settings.Channel1)
            locatorHistogramOrder(My.Settings.Channel2)
            locatorHistogramOrder(My.Settings.Channel3)
            locatorHistogramOrder(My.Settings.Channel4)
            locatorHistogramOrder(My.Settings.Channel5)
            locatorHistogramOrder(My.Settings.Channel6)
            locatorHistogramOrder(My.Settings.Channel7)
            locatorHistogramOrder(My.Settings.Channel8)
            locatorHistogramOrder(My.Settings.Channel9)
            locatorHistogramOrder(My.Settings.Channel10)

        ElseIf summary("Type") = "Bargraph" Then 'Bar_Graph 2
            ' Bar graphs show a timestamp from hstDateTime, then histogram rows 0, 1 and 2 as
            ' acoustic, seismic and vector sum. Each row is gated by its own show setting.
            tbLocatorData.Text = hstDateTime(nudLocator.Value) & vbCrLf

            If My.Settings.BGShowAcoustic Then
                ' In dB mode the raw value goes through getdBValue with the summary. Other units
                ' format the stored value directly with AcousticPrecision.
                If My.Settings.AcousticUnits = "dB" Then
                    tbLocatorData.Text &= "Acoustic: " & getdBValue(summary, histogram(0, nudLocator.Value)) & " " & My.Settings.AcousticUnits & vbCrLf
                Else
                    tbLocatorData.Text &= "Acoustic: " & histogram(0, nudLocator.Value).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & vbCrLf
                End If
            End If

            If My.Settings.BGShowSeismic Then
                tbLocatorData.Text &= "Seismic:  " & histogram(1, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf

            End If

            If My.Settings.BGShowVS Then
                tbLocatorData.Text &= "Vector Sum: " & histogram(2, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf

            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps a channel name to a data row. Acoustic, Radial, Vertical and Transverse #1 read wave
    ''' rows 0-3, the #2 set reads rows 4-7, and the vector sums read vs rows 0 and 1. Every #2 name
    ''' and "5-7 VS" also require more than four channels. Acoustic rows are skipped when AirOff is
    ''' set. Unrecognized or hidden names add nothing.
    ''' </summary>
    Private Sub locatorOrder(channelName As String)
        ' Waveform files only
        If channelName = "Acoustic #1" And My.Settings.WFShowAcoustic And Not Convert.ToBoolean(summary("AirOff")) Then
            ' An A-weighted acoustic sample is printed as is with one decimal and a fixed dBA
            ' unit. It skips the dB conversion and the frequency.
            If Not Convert.ToBoolean(summary("AWeighted")) Then
                If My.Settings.AcousticUnits = "dB" Then
                    tbLocatorData.Text &= "A: " & getdBValue(summary, wave(0, nudLocator.Value)) & " " & My.Settings.AcousticUnits & " @ " & getLocatorFrequency(wave, 0, nudLocator.Value, summary) & " Hz" & vbCrLf
                Else
                    tbLocatorData.Text &= "A: " & wave(0, nudLocator.Value).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & getLocatorFrequency(wave, 0, nudLocator.Value, summary) & " Hz" & vbCrLf
                End If
            Else
                tbLocatorData.Text &= "A: " & wave(0, nudLocator.Value).ToString("F1") & " dBA" & vbCrLf
            End If
        ElseIf channelName = "Radial #1" And My.Settings.WFShowRadial Then
            tbLocatorData.Text &= "R: " & wave(1, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & getLocatorFrequency(wave, 1, nudLocator.Value, summary) & " Hz" & vbCrLf
        ElseIf channelName = "Vertical #1" And My.Settings.WFShowVertical Then
            tbLocatorData.Text &= "V: " & wave(2, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & getLocatorFrequency(wave, 2, nudLocator.Value, summary) & " Hz" & vbCrLf
        ElseIf channelName = "Transverse #1" And My.Settings.WFShowTransverse Then
            tbLocatorData.Text &= "T: " & wave(3, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & getLocatorFrequency(wave, 3, nudLocator.Value, summary) & " Hz" & vbCrLf
        ElseIf channelName = "Acoustic #2" And My.Settings.WFShowAcoustic2 And Not Convert.ToBoolean(summary("AirOff")) And summary("Channels") > 4 Then
            If My.Settings.AcousticUnits = "dB" Then
                tbLocatorData.Text &= "A #2: " & getdBValue(summary, wave(4, nudLocator.Value)) & " " & My.Settings.AcousticUnits & " @ " & getLocatorFrequency(wave, 4, nudLocator.Value, summary) & " Hz" & vbCrLf
            Else
                tbLocatorData.Text &= "A #2: " & wave(4, nudLocator.Value).ToString(My.Settings.AcousticPrecision) & " " & My.Settings.AcousticUnits & " @ " & getLocatorFrequency(wave, 4, nudLocator.Value, summary) & " Hz" & vbCrLf
            End If
        ElseIf channelName = "Radial #2" And My.Settings.WFShowRadial2 And summary("Channels") > 4 Then
            tbLocatorData.Text &= "R #2: " & wave(5, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & getLocatorFrequency(wave, 5, nudLocator.Value, summary) & " Hz" & vbCrLf
        ElseIf channelName = "Vertical #2" And My.Settings.WFShowVertical2 And summary("Channels") > 4 Then
            tbLocatorData.Text &= "V #2: " & wave(6, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & getLocatorFrequency(wave, 6, nudLocator.Value, summary) & " Hz" & vbCrLf
        ElseIf channelName = "Transverse #2" And My.Settings.WFShowTransverse2 And summary("Channels") > 4 Then
            tbLocatorData.Text &= "T #2: " & wave(7, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & " @ " & getLocatorFrequency(wave, 7, nudLocator.Value, summary) & " Hz" & vbCrLf
        ElseIf channelName = "1-3 VS" And My.Settings.WFShowVS Then
            ' Vector-sum rows carry no frequency, unlike the single-axis rows.
            tbLocatorData.Text &= "VS #1: " & vs(0, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf
        ElseIf channelName = "5-7 VS" And My.Settings.WFShowVS2 And summary("Channels") > 4 Then
            tbLocatorData.Text &= "VS #2: " & vs(1, nudLocator.Value).ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits & vbCrLf
        End If

    End Sub

End Class
