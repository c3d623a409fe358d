Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Numerics
Imports MathNet.Numerics.IntegralTransforms

''' <summary>
''' The analyses of the Analyses menu, CombineCurves and the DRARONIA export. Each one reads the
''' record held in sharedVariables (wave, summary, histogram) and leaves its results there for the
''' drawing, listing and saving code: fftDT/compareFFTDT tables of "Hz" and "Amp", fftMax and fftHL;
''' analysis (channel, sample) with analysisAmp, analysisHz and analysisPointer per data row;
''' vsAnalysis with analysisVS and analysisVSPointer; analysisDT tables for curves and response
''' spectra. Data rows are 0 = A, 1 = R, 2 = V, 3 = T and 4 to 7 the same for the second unit.
''' </summary>
Public Module CommonAnalyses

    ' Standard gravity in the two velocity unit systems, for acceleration in g's.
    Private Const gInches As Double = 386.0886
    Private Const gMillimetres As Double = 9806.65

#Region "FFT"

    ''' <summary>
    ''' Applies the chosen filter to data in place over the whole record, then fills one table of
    ''' "Hz" and "Amp" per channel with the spectrum of windowLeft to windowRight. Amp is the sine
    ''' amplitude at each frequency, or its mean square (amplitude squared over 2) for a power
    ''' spectrum. Each table is a new one put into fftTables, so fftDT and compareFFTDT stop
    ''' sharing the tables that initializeFFT gave them.
    ''' </summary>
    Public Sub calcFFT(data(,) As Single, powerSpectrum As Boolean, ByRef fftTables As List(Of DataTable))
        If data Is Nothing Or fftTables Is Nothing Then Exit Sub
        ' The comparison record keeps its own sample rate.
        Dim record As Dictionary(Of String, String) = summary
        If fftTables Is compareFFTDT And compareSummary IsNot Nothing Then record = compareSummary
        Dim rate As Double = CDbl(record("Samplerate"))

        Dim filtered As New List(Of Integer)
        For row As Integer = 0 To Math.Min(fftTables.Count - 1, data.GetUpperBound(0))
            Dim kind As String = "None"
            Dim low As Integer = 0
            Dim high As Integer = 0
            getFilter(row, kind, low, high)
            If kind <> "None" Then
                filterRow(data, row, rate, kind, low, high)
                filtered.Add(row)
            End If
        Next
        ' The filter status lines print the filtered record's peaks from summary.
        If filtered.Count > 0 And data Is wave Then
            If Not ReviewAnalyze.useAdvanced Then setFilteredPeaks(filtered)
            CommonFunctions.getPeakPointers(wave, summary)
        End If

        Dim first As Integer = Math.Max(windowLeft, 0)
        Dim last As Integer = Math.Min(windowRight, data.GetUpperBound(1))
        If last <= first Then
            first = 0
            last = data.GetUpperBound(1)
        End If
        For row As Integer = 0 To Math.Min(fftTables.Count - 1, data.GetUpperBound(0))
            Dim count As Integer = last - first + 1
            Dim buffer() As Complex = transform(data, row, first, last)
            Dim dt As New DataTable
            dt.Columns.Add("Hz", GetType(Single))
            dt.Columns.Add("Amp", GetType(Single))
            For k As Integer = 1 To buffer.Length \ 2
                Dim amp As Double = 2 * buffer(k).Magnitude / count
                If powerSpectrum Then amp = amp * amp / 2
                dt.Rows.Add(CSng(k * rate / buffer.Length), CSng(amp))
            Next
            fftTables(row) = dt
        Next
    End Sub

    ''' <summary>
    ''' Finds, for the first channels of fftDT, the dominant frequency within the channel's FFT
    ''' range (fftMax, or channelNFFTMaxHz in advanced mode) and the ratio of the spectrum above
    ''' the HL pivot to the spectrum below it (fftHL).
    ''' </summary>
    Public Sub getMaxFFTs(channels As Integer, summary As Dictionary(Of String, String))
        findMaxFFTs(fftDT, channels)
    End Sub

    ''' <summary>
    ''' Draws one FFT chart per shown channel side by side between maxYLocation and height, under
    ''' a title line. second draws the comparison record (compareFFTDT and compareSummary), and
    ''' overlay draws onto charts already titled, so no title is drawn. Scales come from the fixed
    ''' FFT scales when set, otherwise from the largest amplitude, taken over both records in a
    ''' compare FFT so that the overlaid traces share them.
    ''' </summary>
    Public Sub startDrawFFT(e As PrintPageEventArgs, g As Graphics, summary As Dictionary(Of String, String), data(,) As Single, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Integer, powerSpectrum As Boolean, bw As BackgroundWorker, Optional rightMargin As Integer = 0, Optional bottomMargin As Integer = 0, Optional resolution As Single = 1, Optional second As Boolean = False, Optional overlay As Boolean = False)
        Dim tables As List(Of DataTable) = If(second, compareFFTDT, fftDT)
        If tables Is Nothing Or data Is Nothing Then Exit Sub
        findMaxFFTs(tables, tables.Count)

        If Not ReviewAnalyze.useAdvanced Then
            aFFTScale = Math.Max(My.Settings.AnalysisFFTFixedAScale, 0)
            sFFTScale = Math.Max(My.Settings.AnalysisFFTFixedSScale, 0)
            For Each list As List(Of DataTable) In {fftDT, compareFFTDT}
                ' Only the compare FFT puts a second record's spectra in compareFFTDT.
                If list Is Nothing OrElse (list Is compareFFTDT And processType <> ProcessTypes.CompareFFT) Then Continue For
                For row As Integer = 0 To list.Count - 1
                    If row = 0 Or row = 4 Then
                        If My.Settings.AnalysisFFTFixedAScale <= 0 Then aFFTScale = Math.Max(aFFTScale, largestAmp(list(row), My.Settings.AnalysisAFFTStart, My.Settings.AnalysisAFFTEnd))
                    ElseIf My.Settings.AnalysisFFTFixedSScale <= 0 Then
                        sFFTScale = Math.Max(sFFTScale, largestAmp(list(row), My.Settings.AnalysisSFFTStart, My.Settings.AnalysisSFFTEnd))
                    End If
                Next
            Next
        End If

        If Not overlay Then
            Dim title As String = If(powerSpectrum, "Power Spectrum", "FFT")
            If second Then title &= " - Second Waveform (Event " & summary("EventNumber") & ")"
            drawTitle(g, title, maxYLocation, leftMargin, width - rightMargin)
        End If

        Dim charts As List(Of Integer) = shownRows(summary, True)
        For section As Integer = 1 To charts.Count
            If charts(section - 1) >= tables.Count Then Continue For
            If bw IsNot Nothing Then bw.ReportProgress(1)
            CommonGraphics.drawFFT(e, g, maxYLocation, charts(section - 1), section, charts.Count, width, height, leftMargin, topMargin, rightMargin, bottomMargin, resolution, overlay, second)
        Next
    End Sub

#End Region

#Region "Curves"

    ''' <summary>
    ''' Peak velocity against frequency for every half cycle of a waveform channel over the whole
    ''' record: "Time" of the peak in seconds from the trigger, "Amp" the absolute peak, and "Hz"
    ''' one over twice the time between the half cycle's two zero crossings (or the zero samples
    ''' that bound it). The part before the first crossing and after the last one is not a whole
    ''' half cycle and is left out. "Time" is an Object column, as in curvesHstAnalysis, so that
    ''' CombineCurves can merge both kinds.
    ''' </summary>
    Public Function curvesAnalysis(channel As Integer) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Time", GetType(Object))
        dt.Columns.Add("Amp", GetType(Single))
        dt.Columns.Add("Hz", GetType(Single))
        If wave Is Nothing OrElse channel > wave.GetUpperBound(0) Then Return dt
        Dim rate As Double = CDbl(summary("Samplerate"))
        Dim preTrigger As Double = CDbl(summary("PreTrigger"))

        Dim lastCrossing As Double = -1
        Dim sign As Integer = Math.Sign(wave(channel, 0))
        Dim peak As Single = 0
        Dim peakAt As Integer = 0
        For i As Integer = 1 To wave.GetUpperBound(1)
            Dim value As Single = wave(channel, i)
            Dim valueSign As Integer = Math.Sign(value)
            If valueSign <> sign Then
                ' Between two signs the crossing is placed by linear interpolation; a run of zero
                ' samples (a quiet stretch) bounds a half cycle at its zero sample next to it.
                Dim crossing As Double = i - 1
                If valueSign = 0 Then
                    crossing = i
                ElseIf sign <> 0 Then
                    crossing = i - 1 + wave(channel, i - 1) / (wave(channel, i - 1) - value)
                End If
                If lastCrossing >= 0 And crossing > lastCrossing And peak > 0 Then
                    dt.Rows.Add(CSng((peakAt - preTrigger) / rate), peak, CSng(rate / (2 * (crossing - lastCrossing))))
                End If
                lastCrossing = crossing
                peak = 0
                sign = valueSign
            End If
            If Math.Abs(value) > peak Then
                peak = Math.Abs(value)
                peakAt = i
            End If
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Peak velocity and its frequency for every interval of a histogram channel: "Time" is the
    ''' interval's date, "Amp" its peak and "Hz" the frequency the seismograph stored with it.
    ''' Intervals with no motion have no place on the log chart and are left out.
    ''' </summary>
    Public Function curvesHstAnalysis(channel As Integer) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("Time", GetType(Object))
        dt.Columns.Add("Amp", GetType(Single))
        dt.Columns.Add("Hz", GetType(Single))
        If histogram Is Nothing OrElse channel > histogram.GetUpperBound(0) Then Return dt
        ' Index 0 holds the record's start time; intervals begin at 1.
        For i As Integer = 1 To histogram.GetUpperBound(1)
            If histogram(channel, i) > 0 Then dt.Rows.Add(hstDateTime(i), histogram(channel, i), hstHz(channel, i))
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Runs the curves analysis of each seismic channel into analysisDT and draws the selected
    ''' criterion with the channels' peaks: one chart per shown channel in the Channel1 to
    ''' Channel10 order, or all on one chart.
    ''' </summary>
    Public Sub doCurves(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single, selectedCurve As String, curvesStart As Integer, curvesEnd As Integer, bw As BackgroundWorker)
        For Each row As Integer In seismicRows(wave)
            analysisDT(row) = curvesAnalysis(row)
        Next

        Dim title As String = "Velocity vs. Frequency"
        Dim rw() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & selectedCurve.Replace("'", "''") & "'")
        If rw.Length > 0 Then title &= " (" & rw(0)("Title") & ")"
        drawTitle(g, title, maxYLocation, leftMargin, width)

        If My.Settings.CurvesOnOneChart Then
            If bw IsNot Nothing Then bw.ReportProgress(1)
            CommonGraphics.drawCurvesTogether(e, g, maxYLocation, width, height, leftMargin, CInt(topMargin), selectedCurve, curvesStart, curvesEnd, 0, 0, 1)
        Else
            Dim charts As List(Of Integer) = shownRows(summary, False)
            For section As Integer = 1 To charts.Count
                If bw IsNot Nothing Then bw.ReportProgress(1)
                CommonGraphics.drawCurves(e, g, maxYLocation, charts(section - 1), section, charts.Count, width, height, leftMargin, CInt(topMargin), selectedCurve, curvesStart, curvesEnd, 0, 0, 1)
            Next
        End If
    End Sub

#End Region

#Region "Displacement and acceleration"

    ''' <summary>
    ''' Integrates the velocity of each seismic channel into analysis: the mean velocity is taken
    ''' off, the trapezoid rule integrates, the mean displacement is taken off, and the high-pass
    ''' of the Displacement parameters (then the record's filter, when one is applied) removes the
    ''' slow drift that integration builds up. in/s gives in and mm/s gives mm. In advanced mode
    ''' every channel is integrated with its own integration filter, in its units times seconds.
    ''' </summary>
    Public Sub Displacement(bw As BackgroundWorker)
        If wave Is Nothing Then Exit Sub
        prepareAnalysis()
        Dim rate As Double = CDbl(summary("Samplerate"))
        Dim last As Integer = wave.GetUpperBound(1)
        For Each row As Integer In analysisRows()
            Dim velocityMean As Double = 0
            For i As Integer = 0 To last
                velocityMean += wave(row, i) / (last + 1)
            Next
            Dim sum As Double = 0
            Dim total As Double = 0
            For i As Integer = 1 To last
                sum += ((wave(row, i - 1) + wave(row, i)) / 2 - velocityMean) / rate
                analysis(row, i) = CSng(sum)
                total += sum
            Next
            Dim mean As Single = CSng(total / (last + 1))
            For i As Integer = 0 To last
                analysis(row, i) -= mean
            Next

            Dim highPass As Integer = My.Settings.DisplacementFilter
            If ReviewAnalyze.useAdvanced Then highPass = advancedIntFilter(row)
            If highPass > 0 Then filterRow(analysis, row, rate, "High Pass", highPass, 0)
            If Not ReviewAnalyze.useAdvanced Then
                Dim kind As String = "None"
                Dim low As Integer = 0
                Dim high As Integer = 0
                getFilter(row, kind, low, high)
                If kind <> "None" Then filterRow(analysis, row, rate, kind, low, high)
            End If
            findAnalysisPeak(row)
            If bw IsNot Nothing Then bw.ReportProgress(1)
        Next
        finishAnalysis()
    End Sub

    ''' <summary>
    ''' Differentiates the velocity of each seismic channel into analysis by central differences.
    ''' The result is in g's, or in in/sec/sec or mm/sec/sec when UseG is off; in advanced mode
    ''' every channel is differentiated in its units per second.
    ''' </summary>
    Public Sub Acceleration(bw As BackgroundWorker)
        If wave Is Nothing Then Exit Sub
        prepareAnalysis()
        Dim rate As Double = CDbl(summary("Samplerate"))
        Dim divisor As Double = 1
        If Not ReviewAnalyze.useAdvanced And My.Settings.UseG Then
            divisor = If(My.Settings.SeismicUnits = "in/s", gInches, gMillimetres)
        End If
        Dim last As Integer = wave.GetUpperBound(1)
        For Each row As Integer In analysisRows()
            For i As Integer = 0 To last
                ' The ends use one-sided differences.
                Dim before As Integer = Math.Max(i - 1, 0)
                Dim after As Integer = Math.Min(i + 1, last)
                If after > before Then analysis(row, i) = CSng((wave(row, after) - wave(row, before)) * rate / (after - before) / divisor)
            Next
            findAnalysisPeak(row)
            If bw IsNot Nothing Then bw.ReportProgress(1)
        Next
        finishAnalysis()
    End Sub

    Public Sub doDisplacement(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single, bw As BackgroundWorker)
        Displacement(bw)
        Dim title As String = "Integration"
        If Not ReviewAnalyze.useAdvanced Then title = "Displacement (" & If(My.Settings.SeismicUnits = "in/s", "in", "mm") & ")"
        drawAnalysisChart(e, g, title, maxYLocation, 3, width, height, leftMargin, topMargin)
    End Sub

    Public Sub doAcceleration(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single, bw As BackgroundWorker)
        Acceleration(bw)
        Dim title As String = "Differentiation"
        If Not ReviewAnalyze.useAdvanced Then
            Dim units As String = "g's"
            If Not My.Settings.UseG Then units = If(My.Settings.SeismicUnits = "in/s", "in/sec/sec", "mm/sec/sec")
            title = "Acceleration (" & units & ")"
        End If
        drawAnalysisChart(e, g, title, maxYLocation, 4, width, height, leftMargin, topMargin)
    End Sub

#End Region

#Region "Response spectra, response waveform and ponderation"

    ''' <summary>
    ''' Pseudo-velocity response spectrum of each shown seismic channel: a single-degree-of-freedom
    ''' oscillator with the AnalysisPVRSDamping percent of critical damping is driven by the
    ''' ground acceleration at each whole frequency from pvrsStart to pvrsEnd, and its largest
    ''' relative displacement times its circular frequency is the pseudo velocity. analysisDT(row)
    ''' holds one row per whole frequency from 1 Hz, so row f - 1 is f Hz (rows below pvrsStart
    ''' are 0); analysisAmp and analysisHz hold the largest value and its frequency.
    ''' </summary>
    Public Sub doPVRS(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single, pvrsStart As Integer, pvrsEnd As Integer, bw As BackgroundWorker)
        prepareAnalysis()
        Dim rate As Double = CDbl(summary("Samplerate"))
        Dim damping As Double = My.Settings.AnalysisPVRSDamping / 100
        Dim charts As List(Of Integer) = shownRows(summary, False)
        Dim largest As Single = 0
        For Each row As Integer In charts
            Dim acceleration() As Double = groundAcceleration(row, rate)
            Dim dt As New DataTable
            dt.Columns.Add("Hz", GetType(Single))
            dt.Columns.Add("Amp", GetType(Single))
            analysisAmp(row) = 0
            For f As Integer = 1 To pvrsEnd
                Dim pv As Single = 0
                If f >= pvrsStart Then
                    pv = maxAbs(oscillatorResponse(acceleration, rate, f, damping))
                    If bw IsNot Nothing Then bw.ReportProgress(1)
                End If
                dt.Rows.Add(CSng(f), pv)
                If pv > analysisAmp(row) Then
                    analysisAmp(row) = pv
                    analysisHz(row) = f
                End If
            Next
            analysisDT(row) = dt
            largest = Math.Max(largest, analysisAmp(row))
        Next

        ' The velocity axis spans the three decades below the decade above the largest value.
        Dim graphMax As Single = 1
        If largest > 0 Then graphMax = CSng(10 ^ Math.Ceiling(Math.Log10(largest)))
        Dim title As String = "Pseudo Velocity Response Spectra (" & My.Settings.AnalysisPVRSDamping & "% damping)"
        drawTitle(g, title, maxYLocation, leftMargin, width)
        For section As Integer = 1 To charts.Count
            If bw IsNot Nothing Then bw.ReportProgress(1)
            CommonGraphics.drawPVRS(e, g, maxYLocation, charts(section - 1), section, charts.Count, width, height, leftMargin, CInt(topMargin), pvrsStart, pvrsEnd, graphMax / 1000, graphMax, 0, 0, 1)
        Next
    End Sub

    ''' <summary>
    ''' The pseudo-velocity response, in time, of the AnalysisPVRSFrequency oscillator with the
    ''' AnalysisPVRSDamping damping, for each seismic channel.
    ''' </summary>
    Public Sub doPVRSWaveform(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single, bw As BackgroundWorker)
        prepareAnalysis()
        Dim rate As Double = CDbl(summary("Samplerate"))
        For Each row As Integer In analysisRows()
            Dim response() As Double = oscillatorResponse(groundAcceleration(row, rate), rate, My.Settings.AnalysisPVRSFrequency, My.Settings.AnalysisPVRSDamping / 100)
            For i As Integer = 0 To response.Length - 1
                analysis(row, i) = CSng(response(i))
            Next
            findAnalysisPeak(row)
            If bw IsNot Nothing Then bw.ReportProgress(1)
        Next
        finishAnalysis()
        Dim title As String = "Response Waveform (" & My.Settings.AnalysisPVRSFrequency & " Hz, " & My.Settings.AnalysisPVRSDamping & "% damping, " & My.Settings.SeismicUnits & ")"
        drawAnalysisChart(e, g, title, maxYLocation, 8, width, height, leftMargin, topMargin)
    End Sub

    ''' <summary>
    ''' Ponderation: the weighted particle velocity of each seismic channel. Its spectrum is
    ''' multiplied by a weight of 5 at 1 Hz falling as 5/f to 1 at 5 Hz, 1 from 5 to 30 Hz, and
    ''' 30/f from 30 Hz down to 3/8 at 80 Hz and above; the heading prints this weighting.
    ''' </summary>
    Public Sub doPonderationHeading(e As PrintPageEventArgs, g As Graphics, maxYLocation As Single, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single, bw As BackgroundWorker)
        If wave Is Nothing Then Exit Sub
        prepareAnalysis()
        Dim rate As Double = CDbl(summary("Samplerate"))
        For Each row As Integer In analysisRows()
            Dim buffer() As Complex = transform(wave, row, 0, wave.GetUpperBound(1))
            For k As Integer = 0 To buffer.Length - 1
                ' Bin k and its mirror carry the same frequency.
                Dim f As Double = Math.Min(k, buffer.Length - k) * rate / buffer.Length
                Dim weight As Double = 3 / 8
                If f = 0 Then
                    weight = 0
                ElseIf f < 1 Then
                    weight = 5
                ElseIf f < 5 Then
                    weight = 5 / f
                ElseIf f <= 30 Then
                    weight = 1
                ElseIf f < 80 Then
                    weight = 30 / f
                End If
                buffer(k) *= weight
            Next
            Fourier.Inverse(buffer, FourierOptions.Matlab)
            For i As Integer = 0 To wave.GetUpperBound(1)
                analysis(row, i) = CSng(buffer(i).Real)
            Next
            findAnalysisPeak(row)
            If bw IsNot Nothing Then bw.ReportProgress(1)
        Next
        finishAnalysis()
        Dim title As String = "Ponderation - weighted velocity (" & My.Settings.SeismicUnits & "): x5 at 1 Hz, x1 from 5 to 30 Hz, x3/8 at 80 Hz"
        ' Type 10 gives the charts the velocity units.
        drawAnalysisChart(e, g, title, maxYLocation, 10, width, height, leftMargin, topMargin)
    End Sub

#End Region

#Region "RMS and vector sum"

    ''' <summary>
    ''' Overlays, at the top right of the picture, the root mean square of each shown channel
    ''' between windowLeft and windowRight: of the waveform, or of the interval peaks of a
    ''' histogram.
    ''' </summary>
    Public Sub RMS(g As Graphics, width As Integer, height As Integer)
        Dim isHistogram As Boolean = summary("Type") = "Histogram"
        Dim data(,) As Single = If(isHistogram, histogram, wave)
        If data Is Nothing Then Exit Sub
        Dim names() As String = {"A", "R", "V", "T", "A #2", "R #2", "V #2", "T #2"}
        Using sf As New StringFormat With {.Alignment = StringAlignment.Far}
            Dim y As Single = 0
            For Each row As Integer In shownRows(summary, True, isHistogram)
                If row > data.GetUpperBound(0) Then Continue For
                Dim sum As Double = 0
                Dim count As Integer = 0
                For i As Integer = Math.Max(windowLeft, 0) To Math.Min(windowRight, data.GetUpperBound(1))
                    sum += CDbl(data(row, i)) ^ 2
                    count += 1
                Next
                If count = 0 Then Continue For
                Dim value As Single = CSng(Math.Sqrt(sum / count))
                Dim text As String
                If (row = 0 Or row = 4) And My.Settings.AcousticUnits = "dB" Then
                    text = CommonFunctions.getdBValue(summary, value) & " dB"
                ElseIf row = 0 Or row = 4 Then
                    text = value.ToString(My.Settings.AcousticPrecision) & " " & summary("AirUnits")
                Else
                    text = value.ToString(My.Settings.SeismicPrecision) & " " & My.Settings.SeismicUnits
                End If
                Using rowBrush As New SolidBrush(rowColor(row))
                    g.DrawString(names(row) & " RMS: " & text, My.Settings.FontGraph, rowBrush, width, y, sf)
                End Using
                y += g.MeasureString("I", My.Settings.FontGraph).Height
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Vector sum of rows 1 to 3 (and 5 to 7 when data has them) into vsAnalysis rows 0 and 1,
    ''' with the largest value between windowLeft and windowRight in analysisVS and its sample in
    ''' analysisVSPointer.
    ''' </summary>
    Public Sub getVS(data(,) As Single)
        If data Is Nothing Then Exit Sub
        Dim last As Integer = data.GetUpperBound(1)
        vsAnalysis = New Single(1, last) {}
        For unit As Integer = 0 To 1
            analysisVS(unit) = 0
            analysisVSPointer(unit) = 0
            Dim r As Integer = 1 + 4 * unit
            If data.GetUpperBound(0) < r + 2 Then Continue For
            For i As Integer = 0 To last
                vsAnalysis(unit, i) = CSng(Math.Sqrt(CDbl(data(r, i)) ^ 2 + CDbl(data(r + 1, i)) ^ 2 + CDbl(data(r + 2, i)) ^ 2))
                If i >= windowLeft And i <= windowRight And vsAnalysis(unit, i) > analysisVS(unit) Then
                    analysisVS(unit) = vsAnalysis(unit, i)
                    analysisVSPointer(unit) = i
                End If
            Next
        Next
    End Sub

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Zero-pads rows first to last of one data row to a power of two and returns its forward FFT.
    ''' </summary>
    Private Function transform(data(,) As Single, row As Integer, first As Integer, last As Integer) As Complex()
        Dim size As Integer = 1
        Do While size < last - first + 1
            size *= 2
        Loop
        Dim buffer(size - 1) As Complex
        For i As Integer = first To last
            buffer(i - first) = New Complex(data(row, i), 0)
        Next
        Fourier.Forward(buffer, FourierOptions.Matlab)
        Return buffer
    End Function

    ''' <summary>
    ''' Filters one row of data in place, over the whole record, by removing the frequencies
    ''' outside the pass band: below low for "High Pass", above low for "Low Pass", outside low to
    ''' high for "Band Pass".
    ''' </summary>
    Private Sub filterRow(data(,) As Single, row As Integer, rate As Double, kind As String, low As Integer, high As Integer)
        Dim last As Integer = data.GetUpperBound(1)
        Dim buffer() As Complex = transform(data, row, 0, last)
        For k As Integer = 0 To buffer.Length - 1
            Dim f As Double = Math.Min(k, buffer.Length - k) * rate / buffer.Length
            Dim pass As Boolean = True
            If kind = "High Pass" Then
                pass = f >= low
            ElseIf kind = "Low Pass" Then
                pass = f <= low
            ElseIf kind = "Band Pass" Then
                pass = f >= low And f <= high
            End If
            If Not pass Then buffer(k) = Complex.Zero
        Next
        Fourier.Inverse(buffer, FourierOptions.Matlab)
        For i As Integer = 0 To last
            data(row, i) = CSng(buffer(i).Real)
        Next
    End Sub

    ''' <summary>
    ''' Puts the peaks of the filtered rows of wave into summary (MaxA, MaxR... MaxT2, with MaxdB,
    ''' PPV and PPV2 following them).
    ''' </summary>
    Private Sub setFilteredPeaks(rows As List(Of Integer))
        Dim keys() As String = {"MaxA", "MaxR", "MaxV", "MaxT", "MaxA2", "MaxR2", "MaxV2", "MaxT2"}
        For Each row As Integer In rows
            If Not summary.ContainsKey(keys(row)) Then Continue For
            Dim peak As Single = 0
            For i As Integer = 0 To wave.GetUpperBound(1)
                peak = Math.Max(peak, Math.Abs(wave(row, i)))
            Next
            If row = 0 Or row = 4 Then
                summary(keys(row)) = peak.ToString(My.Settings.AcousticPrecision)
                Dim dBKey As String = If(row = 0, "MaxdB", "MaxdB2")
                If summary.ContainsKey(dBKey) And peak > 0 Then summary(dBKey) = CommonFunctions.getdBValue(summary, peak)
            Else
                summary(keys(row)) = peak.ToString(My.Settings.SeismicPrecision)
            End If
        Next
        For unit As Integer = 0 To 1
            Dim key As String = If(unit = 0, "PPV", "PPV2")
            If Not summary.ContainsKey(key) Or Not summary.ContainsKey(keys(3 + 4 * unit)) Then Continue For
            Dim ppv As Single = Math.Max(Math.Max(CSng(summary(keys(1 + 4 * unit))), CSng(summary(keys(2 + 4 * unit)))), CSng(summary(keys(3 + 4 * unit))))
            summary(key) = ppv.ToString(My.Settings.SeismicPrecision)
        Next
    End Sub

    ''' <summary>
    ''' The filter that applies to a data row: the Filter dialog's acoustic or seismic values, or
    ''' in advanced mode the AdvancedFilter values of the row's channel. A frequency of 0 leaves
    ''' the row unfiltered.
    ''' </summary>
    Private Sub getFilter(row As Integer, ByRef kind As String, ByRef low As Integer, ByRef high As Integer)
        If ReviewAnalyze.useAdvanced Then
            Dim use As Boolean
            Select Case row
                Case 2 : use = channel1UseFilter : kind = channel1FilterType : low = channel1FilterLow : high = channel1FilterHigh
                Case 1 : use = channel2UseFilter : kind = channel2FilterType : low = channel2FilterLow : high = channel2FilterHigh
                Case 3 : use = channel3UseFilter : kind = channel3FilterType : low = channel3FilterLow : high = channel3FilterHigh
                Case 0 : use = channel4UseFilter : kind = channel4FilterType : low = channel4FilterLow : high = channel4FilterHigh
                Case 6 : use = channel5UseFilter : kind = channel5FilterType : low = channel5FilterLow : high = channel5FilterHigh
                Case 5 : use = channel6UseFilter : kind = channel6FilterType : low = channel6FilterLow : high = channel6FilterHigh
                Case 7 : use = channel7UseFilter : kind = channel7FilterType : low = channel7FilterLow : high = channel7FilterHigh
                Case 4 : use = channel8UseFilter : kind = channel8FilterType : low = channel8FilterLow : high = channel8FilterHigh
            End Select
            If Not use Or kind Is Nothing Then kind = "None"
        Else
            Dim acoustic As Boolean = row = 0 Or row = 4
            kind = filterType
            If kind = "Low Pass" Then
                low = If(acoustic, filterAcousticLowPass, filterSeismicLowPass)
            ElseIf kind = "High Pass" Then
                low = If(acoustic, filterAcousticHighPass, filterSeismicHighPass)
            ElseIf kind = "Band Pass" Then
                low = If(acoustic, filterAcousticBandPassLow, filterSeismicBandPassLow)
                high = If(acoustic, filterAcousticBandPassHigh, filterSeismicBandPassHigh)
            End If
        End If
        If low <= 0 Then kind = "None"
    End Sub

    ''' <summary>
    ''' Sets fftMax (or channelNFFTMaxHz in advanced mode) and fftHL from the given spectra.
    ''' </summary>
    Private Sub findMaxFFTs(tables As List(Of DataTable), channels As Integer)
        For row As Integer = 0 To Math.Min(channels, tables.Count) - 1
            Dim startHz As Integer = My.Settings.AnalysisSFFTStart
            Dim endHz As Integer = My.Settings.AnalysisSFFTEnd
            If row = 0 Or row = 4 Then
                startHz = My.Settings.AnalysisAFFTStart
                endHz = My.Settings.AnalysisAFFTEnd
            End If
            If ReviewAnalyze.useAdvanced Then
                Select Case row
                    Case 2 : startHz = channel1FFTStart : endHz = channel1FFTend
                    Case 1 : startHz = channel2FFTStart : endHz = channel2FFTend
                    Case 3 : startHz = channel3FFTStart : endHz = channel3FFTend
                    Case 0 : startHz = channel4FFTStart : endHz = channel4FFTend
                    Case 6 : startHz = channel5FFTStart : endHz = channel5FFTend
                    Case 5 : startHz = channel6FFTStart : endHz = channel6FFTend
                    Case 7 : startHz = channel7FFTStart : endHz = channel7FFTend
                    Case 4 : startHz = channel8FFTStart : endHz = channel8FFTend
                End Select
            End If
            Dim largest As Single = 0
            Dim largestHz As Single = 0
            Dim above As Double = 0
            Dim below As Double = 0
            For Each r As DataRow In tables(row).Rows
                Dim hz As Single = r("Hz")
                Dim amp As Single = r("Amp")
                If hz >= startHz And hz <= endHz Then
                    If amp > largest Then
                        largest = amp
                        largestHz = hz
                    End If
                    If hz >= My.Settings.HLPivot Then above += amp Else below += amp
                End If
            Next
            If fftMax IsNot Nothing AndAlso row < fftMax.Count Then fftMax(row) = largestHz
            If fftHL IsNot Nothing AndAlso row < fftHL.Count Then fftHL(row) = If(below > 0, CSng(above / below), 0)
            If ReviewAnalyze.useAdvanced Then
                Select Case row
                    Case 2 : channel1FFTMaxHz = largestHz
                    Case 1 : channel2FFTMaxHz = largestHz
                    Case 3 : channel3FFTMaxHz = largestHz
                    Case 0 : channel4FFTMaxHz = largestHz
                    Case 6 : channel5FFTMaxHz = largestHz
                    Case 5 : channel6FFTMaxHz = largestHz
                    Case 7 : channel7FFTMaxHz = largestHz
                    Case 4 : channel8FFTMaxHz = largestHz
                End Select
            End If
        Next
    End Sub

    Private Function largestAmp(dt As DataTable, startHz As Integer, endHz As Integer) As Single
        Dim largest As Single = 0
        If dt Is Nothing OrElse Not dt.Columns.Contains("Amp") Then Return 0
        For Each r As DataRow In dt.Rows
            If r("Hz") >= startHz And r("Hz") <= endHz And r("Amp") > largest Then largest = r("Amp")
        Next
        Return largest
    End Function

    ''' <summary>
    ''' The data rows of the shown channels in the Channel1 to Channel10 order, each once: the
    ''' seismic ones, and the acoustic ones too when withAcoustic is set. In advanced mode the
    ''' named and shown channels 1 to 8 (rows 2, 1, 3, 0, 6, 5, 7, 4).
    ''' </summary>
    Private Function shownRows(record As Dictionary(Of String, String), withAcoustic As Boolean, Optional isHistogram As Boolean = False) As List(Of Integer)
        Dim rows As New List(Of Integer)
        Dim airOn As Boolean = Not Convert.ToBoolean(record("AirOff"))
        Dim secondUnit As Boolean = CDbl(record("Channels")) > 4
        If ReviewAnalyze.useAdvanced Then
            If CDbl(record("Channels")) <= 1 Then
                rows.Add(0)
                Return rows
            End If
            If channel1Name.Length > 0 And My.Settings.ShowChannel1 Then rows.Add(2)
            If channel2Name.Length > 0 And My.Settings.ShowChannel2 Then rows.Add(1)
            If channel3Name.Length > 0 And My.Settings.ShowChannel3 Then rows.Add(3)
            If channel4Name.Length > 0 And My.Settings.ShowChannel4 And airOn Then rows.Add(0)
            If secondUnit Then
                If channel5Name.Length > 0 And My.Settings.ShowChannel5 Then rows.Add(6)
                If channel6Name.Length > 0 And My.Settings.ShowChannel6 Then rows.Add(5)
                If channel7Name.Length > 0 And My.Settings.ShowChannel7 Then rows.Add(7)
                If channel8Name.Length > 0 And My.Settings.ShowChannel8 And airOn Then rows.Add(4)
            End If
            Return rows
        End If
        For Each name As String In {My.Settings.Channel1, My.Settings.Channel2, My.Settings.Channel3, My.Settings.Channel4, My.Settings.Channel5,
                                    My.Settings.Channel6, My.Settings.Channel7, My.Settings.Channel8, My.Settings.Channel9, My.Settings.Channel10}
            Dim row As Integer = -1
            Select Case name
                Case "Acoustic #1" : If withAcoustic And airOn And If(isHistogram, My.Settings.HIShowAcoustic, My.Settings.WFShowAcoustic) Then row = 0
                Case "Radial #1" : If If(isHistogram, My.Settings.HIShowRadial, My.Settings.WFShowRadial) Then row = 1
                Case "Vertical #1" : If If(isHistogram, My.Settings.HIShowVertical, My.Settings.WFShowVertical) Then row = 2
                Case "Transverse #1" : If If(isHistogram, My.Settings.HIShowTransverse, My.Settings.WFShowTransverse) Then row = 3
                Case "Acoustic #2" : If withAcoustic And airOn And secondUnit And If(isHistogram, My.Settings.HIShowAcoustic2, My.Settings.WFShowAcoustic2) Then row = 4
                Case "Radial #2" : If secondUnit And If(isHistogram, My.Settings.HIShowRadial2, My.Settings.WFShowRadial2) Then row = 5
                Case "Vertical #2" : If secondUnit And If(isHistogram, My.Settings.HIShowVertical2, My.Settings.WFShowVertical2) Then row = 6
                Case "Transverse #2" : If secondUnit And If(isHistogram, My.Settings.HIShowTransverse2, My.Settings.WFShowTransverse2) Then row = 7
            End Select
            If row >= 0 And Not rows.Contains(row) Then rows.Add(row)
        Next
        Return rows
    End Function

    Private Function rowColor(row As Integer) As Color
        Select Case row
            Case 0 : Return My.Settings.WFColorAcoustic
            Case 1 : Return My.Settings.WFColorRadial
            Case 2 : Return My.Settings.WFColorVertical
            Case 3 : Return My.Settings.WFColorTransverse
            Case 4 : Return My.Settings.WFColorAcoustic2
            Case 5 : Return My.Settings.WFColorRadial2
            Case 6 : Return My.Settings.WFColorVertical2
            Case Else : Return My.Settings.WFColorTransverse2
        End Select
    End Function

    ''' <summary>
    ''' The seismic rows that data holds: 1 to 3, and 5 to 7 for a second unit.
    ''' </summary>
    Private Function seismicRows(data(,) As Single) As List(Of Integer)
        Dim rows As New List(Of Integer)
        If data Is Nothing Then Return rows
        For Each row As Integer In {1, 2, 3, 5, 6, 7}
            If row <= data.GetUpperBound(0) And (row < 4 Or CDbl(summary("Channels")) > 4) Then rows.Add(row)
        Next
        Return rows
    End Function

    ''' <summary>
    ''' The rows an analysis of the waveform computes: the seismic ones, or in advanced mode every
    ''' channel's row.
    ''' </summary>
    Private Function analysisRows() As List(Of Integer)
        If Not ReviewAnalyze.useAdvanced Then Return seismicRows(wave)
        Dim rows As New List(Of Integer)
        Dim channels As Integer = CInt(summary("Channels"))
        Dim lastRow As Integer = If(channels > 4, 7, If(channels > 1, 3, 0))
        For row As Integer = 0 To Math.Min(lastRow, wave.GetUpperBound(0))
            rows.Add(row)
        Next
        Return rows
    End Function

    Private Function advancedIntFilter(row As Integer) As Integer
        Select Case row
            Case 2 : Return channel1IntFilter
            Case 1 : Return channel2IntFilter
            Case 3 : Return channel3IntFilter
            Case 0 : Return channel4IntFilter
            Case 6 : Return channel5IntFilter
            Case 5 : Return channel6IntFilter
            Case 7 : Return channel7IntFilter
            Case Else : Return channel8IntFilter
        End Select
    End Function

    ''' <summary>
    ''' Makes sure the per-row analysis lists exist and gives analysis the waveform's shape, zeroed.
    ''' </summary>
    Private Sub prepareAnalysis()
        If analysisAmp Is Nothing OrElse analysisAmp.Count <= CInt(summary("Channels")) Then initializeAnalysis()
        If analysisDT Is Nothing OrElse analysisDT.Count <= CInt(summary("Channels")) Then
            analysisDT = New List(Of DataTable)
            For i As Integer = 0 To CInt(summary("Channels"))
                analysisDT.Add(New DataTable)
            Next
        End If
        analysis = New Single(wave.GetUpperBound(0), wave.GetUpperBound(1)) {}
    End Sub

    ''' <summary>
    ''' The largest absolute value of a row of analysis between windowLeft and windowRight, its
    ''' sample and the frequency there.
    ''' </summary>
    Private Sub findAnalysisPeak(row As Integer)
        analysisAmp(row) = 0
        analysisPointer(row) = 0
        For i As Integer = Math.Max(windowLeft, 0) To Math.Min(windowRight, analysis.GetUpperBound(1))
            If Math.Abs(analysis(row, i)) > analysisAmp(row) Then
                analysisAmp(row) = Math.Abs(analysis(row, i))
                analysisPointer(row) = i
            End If
        Next
        analysisHz(row) = CommonFunctions.getLocatorFrequency(analysis, row, analysisPointer(row), summary)
    End Sub

    ''' <summary>
    ''' The vector sum of the analysis, and the chart scale when none is set: the largest peak.
    ''' </summary>
    Private Sub finishAnalysis()
        getVS(analysis)
        If analysisScale = 0 Then
            For Each row As Integer In analysisRows()
                analysisScale = Math.Max(analysisScale, analysisAmp(row))
            Next
            If My.Settings.WFShowVS Then analysisScale = Math.Max(analysisScale, analysisVS(0))
            If My.Settings.WFShowVS2 Then analysisScale = Math.Max(analysisScale, analysisVS(1))
        End If
    End Sub

    Private Sub drawTitle(g As Graphics, title As String, maxYLocation As Single, leftMargin As Integer, width As Integer)
        Using sf As New StringFormat With {.Alignment = StringAlignment.Center}, titleFont As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold), titleBrush As New SolidBrush(My.Settings.FontGraphColor)
            g.DrawString(title, titleFont, titleBrush, CSng((leftMargin + width) / 2), maxYLocation, sf)
        End Using
    End Sub

    ''' <summary>
    ''' The title line, then the channels of analysis under it.
    ''' </summary>
    Private Sub drawAnalysisChart(e As PrintPageEventArgs, g As Graphics, title As String, maxYLocation As Single, chartType As Byte, width As Integer, height As Integer, leftMargin As Integer, topMargin As Single)
        drawTitle(g, title, maxYLocation, leftMargin, width)
        Dim top As Single = maxYLocation + 1.25 * g.MeasureString("I", My.Settings.FontGraph).Height
        CommonGraphics.drawAnalysis(e, g, top, chartType, width, height, leftMargin, CInt(topMargin), 0, 0, 1)
    End Sub

    ''' <summary>
    ''' The ground acceleration of a row of the waveform, by central differences, in the
    ''' velocity units per second.
    ''' </summary>
    Private Function groundAcceleration(row As Integer, rate As Double) As Double()
        Dim last As Integer = wave.GetUpperBound(1)
        Dim result(last) As Double
        For i As Integer = 0 To last
            Dim before As Integer = Math.Max(i - 1, 0)
            Dim after As Integer = Math.Min(i + 1, last)
            If after > before Then result(i) = (wave(row, after) - wave(row, before)) * rate / (after - before)
        Next
        Return result
    End Function

    ''' <summary>
    ''' The pseudo velocity (circular frequency times relative displacement) of a damped
    ''' single-degree-of-freedom oscillator of frequency f driven by the base acceleration, sample
    ''' by sample. Each step solves the oscillator exactly for the mean acceleration of the step.
    ''' </summary>
    Private Function oscillatorResponse(acceleration() As Double, rate As Double, f As Double, damping As Double) As Double()
        Dim result(acceleration.Length - 1) As Double
        Dim omega As Double = 2 * Math.PI * f
        Dim omegaD As Double = omega * Math.Sqrt(1 - damping * damping)
        Dim dt As Double = 1 / rate
        Dim decay As Double = Math.Exp(-damping * omega * dt)
        Dim c As Double = Math.Cos(omegaD * dt)
        Dim s As Double = Math.Sin(omegaD * dt)
        Dim z As Double = 0
        Dim v As Double = 0
        For i As Integer = 1 To acceleration.Length - 1
            ' Relative motion z'' + 2ζωz' + ω²z = -a; its static part for a constant a is -a/ω².
            Dim staticZ As Double = -(acceleration(i - 1) + acceleration(i)) / 2 / (omega * omega)
            Dim z0 As Double = z - staticZ
            z = decay * (z0 * c + (v + damping * omega * z0) / omegaD * s) + staticZ
            v = decay * (v * c - (damping * omega * v + omega * omega * z0) / omegaD * s)
            result(i) = omega * z
        Next
        Return result
    End Function

    Private Function maxAbs(values() As Double) As Single
        Dim largest As Double = 0
        For Each value As Double In values
            largest = Math.Max(largest, Math.Abs(value))
        Next
        Return CSng(largest)
    End Function

#End Region

End Module
