Imports System.Drawing.Imaging
Imports Seismograph_Data_Analysis_V13.sharedVariables

''' <summary>
''' Each analysis of CommonAnalyses on a record put into sharedVariables: a 4-channel waveform at
''' 1024 samples/s, 2048 samples (2 s) long, whose rows 1 to 3 (R, V, T) hold the signals a test gives.
''' </summary>
Public Class CommonAnalysesTests
    Private Const Rate As Integer = 1024
    Private Const Samples As Integer = 2047

    Friend Shared Function Sine(amplitude As Double, hz As Double) As Func(Of Double, Double)
        Return Function(t) amplitude * Math.Sin(2 * Math.PI * hz * t)
    End Function

    Friend Shared Sub LoadRecord(r As Func(Of Double, Double), Optional v As Func(Of Double, Double) = Nothing, Optional t As Func(Of Double, Double) = Nothing)
        summary = New Dictionary(Of String, String) From {
            {"Type", "Waveform"}, {"Channels", "4"}, {"Samplerate", CStr(Rate)}, {"Samples", CStr(Samples)},
            {"PreTrigger", "0"}, {"AirOff", "False"}, {"AWeighted", "False"}, {"AirUnits", "Pa"}, {"SeisUnits", "in/s"},
            {"SN", "1234"}, {"EventNumber", "7"}, {"RecordDate", "2024-03-05 10:20:30"}}
        wave = New Single(4, Samples) {}
        For i As Integer = 0 To Samples
            wave(1, i) = CSng(r(i / Rate))
            If v IsNot Nothing Then wave(2, i) = CSng(v(i / Rate))
            If t IsNot Nothing Then wave(3, i) = CSng(t(i / Rate))
        Next
        windowLeft = 1
        windowRight = Samples
        processType = 0
        filterType = "None"
        analysisScale = 0
        ReviewAnalyze.useAdvanced = False
        With AppMy.Settings
            .SeismicUnits = "in/s" : .SeismicPrecision = "G3" : .UseG = False : .DisplacementFilter = 2
            .WFShowAcoustic = False : .WFShowRadial = True : .WFShowVertical = True : .WFShowTransverse = True : .WFShowVS = False
            .Channel1 = "Acoustic #1" : .Channel2 = "Radial #1" : .Channel3 = "Vertical #1" : .Channel4 = "Transverse #1"
            .AnalysisSFFTStart = 1 : .AnalysisSFFTEnd = 100 : .AnalysisAFFTStart = 1 : .AnalysisAFFTEnd = 100
            .AnalysisFFTFixedSScale = 0 : .AnalysisFFTFixedAScale = 0 : .HLPivot = 10
            .AnalysisPVRSDamping = 5 : .AnalysisPVRSFrequency = 10
            .FontGraph = New Font("Microsoft Sans Serif", 8) : .FontGraphColor = Color.Black
            .WFColorRadial = Color.Blue : .WFColorVertical = Color.Green : .WFColorTransverse = Color.Red
        End With
        initializeFFT()
        initializeAnalysis()
    End Sub

    ''' <summary>
    ''' Runs a drawing analysis on a 900 x 600 picture, as Analyze's worker does.
    ''' </summary>
    Private Shared Sub Draw(analysis As Action(Of Graphics))
        Using bm As New Bitmap(900, 600), g As Graphics = Graphics.FromImage(bm)
            analysis(g)
        End Using
    End Sub

    <Fact>
    Public Sub FFTOfATenHertzSinePeaksAtTenHertzWithItsAmplitude()
        LoadRecord(Function(t) Math.Sin(2 * Math.PI * 10 * t) + 0.5 * Math.Sin(2 * Math.PI * 40 * t))
        AppMy.Settings.HLPivot = 20
        CommonAnalyses.calcFFT(wave, False, fftDT)
        CommonAnalyses.getMaxFFTs(4, summary)
        Assert.Equal(10.0F, fftMax(1))
        Assert.Equal(0.5, CDbl(fftDT(1).Select("Hz = 40")(0)("Amp")), 3)
        ' The spectrum above the 20 Hz pivot against the spectrum below it.
        Assert.Equal(0.5, fftHL(1), 3)
    End Sub

    <Fact>
    Public Sub LowPassFilterRemovesTheHigherSineFromTheWaveAndItsSpectrum()
        LoadRecord(Function(t) Math.Sin(2 * Math.PI * 10 * t) + Math.Sin(2 * Math.PI * 60 * t))
        summary("MaxR") = "1.9" : summary("MaxV") = "0" : summary("MaxT") = "0" : summary("PPV") = "1.9"
        filterType = "Low Pass"
        filterSeismicLowPass = 20
        filterAcousticLowPass = 0
        CommonAnalyses.calcFFT(wave, True, fftDT)
        Dim largest = Enumerable.Range(0, Samples + 1).Max(Function(i) Math.Abs(wave(1, i)))
        Assert.InRange(largest, 0.97, 1.03)
        ' The filter status lines print the filtered peaks.
        Assert.Equal(largest.ToString("G3"), summary("MaxR"))
        Assert.Equal(largest.ToString("G3"), summary("PPV"))
        Assert.True(CDbl(fftDT(1).Select("Hz = 60")(0)("Amp")) < 0.001)
        ' A power spectrum holds amplitude squared over 2.
        Assert.Equal(0.5, CDbl(fftDT(1).Select("Hz = 10")(0)("Amp")), 2)
    End Sub

    <Fact>
    Public Sub DisplacementOfASineIsItsAmplitudeOverTwoPiF()
        LoadRecord(Sine(1, 10))
        Draw(Sub(g) CommonAnalyses.doDisplacement(Nothing, g, 0, 900, 600, 0, 0, Nothing))
        Assert.Equal(1 / (2 * Math.PI * 10), analysisAmp(1), 3)
        Assert.Equal(analysisAmp(1), analysisScale)
    End Sub

    <Fact>
    Public Sub AccelerationOfASineIsTwoPiFTimesItsAmplitudeInInchesOrGs()
        LoadRecord(Sine(1, 10))
        CommonAnalyses.Acceleration(Nothing)
        Assert.InRange(analysisAmp(1), 2 * Math.PI * 10 * 0.995, 2 * Math.PI * 10 * 1.001)
        AppMy.Settings.UseG = True
        analysisScale = 0
        Draw(Sub(g) CommonAnalyses.doAcceleration(Nothing, g, 0, 900, 600, 0, 0, Nothing))
        Assert.InRange(analysisAmp(1), 2 * Math.PI * 10 / 386.0886 * 0.995, 2 * Math.PI * 10 / 386.0886 * 1.001)
    End Sub

    <Fact>
    Public Sub CurvesOfASineAreItsHalfCyclesAndTheCriterionFlagsThemAboveIt()
        LoadRecord(Sine(2, 10))
        dsCurves = CreateDatasets.curvesDataset()
        AppMy.Settings.WFCurvesSelectedItem = "OSM CFR 30"
        analysisDT(1) = CommonAnalyses.curvesAnalysis(1)
        Assert.Equal(39, analysisDT(1).Rows.Count)
        For Each row As DataRow In analysisDT(1).Rows
            Assert.InRange(CSng(row("Hz")), 9.99F, 10.01F)
            Assert.InRange(CSng(row("Amp")), 1.99F, 2.0F)
        Next
        Using form As New ListCurvesData
            form.Show()
            form.setupGrid(True, False, False, False, False, False, "OSM CFR 30")
            Dim cell = form.dgv1.Rows(0).Cells("Set1%")
            Assert.True(CSng(cell.Value) > 100)
            Assert.Equal(Color.Maroon, cell.Style.ForeColor)
        End Using
        ' Half-cycles at exactly the first criteria frequency (1 Hz) take that point's limit.
        For Each row As DataRow In analysisDT(1).Rows
            row("Hz") = 1
        Next
        Using form As New ListCurvesData
            form.Show()
            form.setupGrid(True, False, False, False, False, False, "OSM CFR 30")
            Assert.Equal((2 * Math.PI * 0.0298).ToString("G3"), CStr(form.dgv1.Rows(0).Cells("Set1").Value))
        End Using
    End Sub

    ''' <summary>
    ''' The curves data list's document printed again after its preview, as the preview window's
    ''' print button prints it (Mono's button does nothing), has every grid's page that the
    ''' preview showed.
    ''' </summary>
    <Fact>
    Public Sub CurvesDataListPrintedFromItsPreviewPrintsEveryGrid()
        LoadRecord(Sine(2, 10), Sine(2, 10), Sine(2, 10))
        summary("RecordHeadings") = "North Pit"
        dsCurves = CreateDatasets.curvesDataset()
        AppMy.Settings.WFCurvesSelectedItem = "OSM CFR 30"
        For channel As Integer = 1 To 3
            analysisDT(channel) = CommonAnalyses.curvesAnalysis(channel)
        Next
        Dim previewed As Integer
        Dim start As Date = Now
        Using closer As New ModalCloser, form As New ListCurvesData, driver As New ReviewDialogs(Function(f)
                                                                                                    If TypeOf f IsNot PrintPreviewDialog Then Return False
                                                                                                    previewed = ReviewDialogs.ClosePreview(f)
                                                                                                    Return True
                                                                                                End Function)
            form.Show()
            form.setupGrid(True, True, True, False, False, False, "OSM CFR 30")
            form.tsbPreview.PerformClick()
            CType(GetType(ListCurvesData).GetField("_docToPrint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(form), Printing.PrintDocument).Print()
            Assert.Equal("", closer.AllText)
        End Using
        Assert.Equal(3, previewed)
        Assert.Equal(3, PrintedPages(start))
    End Sub

    <Fact>
    Public Sub HistogramCurvesListEachIntervalWithMotion()
        LoadRecord(Sine(1, 10))
        summary("Type") = "Histogram"
        histogram = New Single(7, 3) {}
        hstHz = New Single(7, 3) {}
        hstDateTime = {#3/5/2024 10:00:00 AM#, #3/5/2024 10:01:00 AM#, #3/5/2024 10:02:00 AM#, #3/5/2024 10:03:00 AM#}
        histogram(2, 1) = 0.3F : hstHz(2, 1) = 12
        histogram(2, 3) = 0.8F : hstHz(2, 3) = 40
        Dim dt = CommonAnalyses.curvesHstAnalysis(2)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(#3/5/2024 10:03:00 AM#, dt.Rows(1)("Time"))
        Assert.Equal(0.8F, dt.Rows(1)("Amp"))
        Assert.Equal(40.0F, dt.Rows(1)("Hz"))
    End Sub

    <Fact>
    Public Sub ResponseSpectrumOfASinePeaksAtItsFrequency()
        LoadRecord(Sine(1, 10), Sine(1, 25))
        Draw(Sub(g) CommonAnalyses.doPVRS(Nothing, g, 0, 900, 600, 0, 0, 2, 50, Nothing))
        Assert.Equal(10.0F, analysisHz(1))
        Assert.Equal(25.0F, analysisHz(2))
        ' Row f - 1 is f Hz, as drawPVRSData reads it.
        Assert.Equal(10.0F, analysisDT(1).Rows(9)("Hz"))
        Assert.Equal(analysisAmp(1), analysisDT(1).Rows(9)("Amp"))
    End Sub

    <Fact>
    Public Sub ResponseWaveformAtResonanceGrowsToTheAmplitudeOverTwiceTheDamping()
        LoadRecord(Sine(1, 10))
        Draw(Sub(g) CommonAnalyses.doPVRSWaveform(Nothing, g, 0, 900, 600, 0, 0, Nothing))
        Assert.InRange(analysisAmp(1), 9.5, 10.5)
    End Sub

    <Fact>
    Public Sub PonderationWeighsSixtyHertzByAHalfAndTenHertzByOne()
        LoadRecord(Sine(1, 60), Sine(1, 10))
        Draw(Sub(g) CommonAnalyses.doPonderationHeading(Nothing, g, 0, 900, 600, 0, 0, Nothing))
        Assert.InRange(analysisAmp(1), 0.49, 0.51)
        Assert.InRange(analysisAmp(2), 0.99, 1.01)
    End Sub

    <Fact>
    Public Sub RMSOfASineIsItsAmplitudeOverRootTwo()
        Dim drawn = Function(r As Func(Of Double, Double)) As String
                        LoadRecord(r)
                        Using bm As New Bitmap(400, 100), g = Graphics.FromImage(bm), ms As New IO.MemoryStream
                            g.Clear(Color.White)
                            CommonAnalyses.RMS(g, 400, 100)
                            bm.Save(ms, ImageFormat.Png)
                            Return Convert.ToBase64String(ms.ToArray)
                        End Using
                    End Function
        Dim ofSine = drawn(Sine(0.8, 10))
        Assert.Equal(drawn(Function(t) 0.8 / Math.Sqrt(2)), ofSine)
        Assert.NotEqual(drawn(Function(t) 0.8 / Math.Sqrt(2) * 1.05), ofSine)
    End Sub

    <Fact>
    Public Sub VectorSumOfRadialAndVerticalSinesInPhase()
        LoadRecord(Sine(3, 10), Sine(4, 10))
        CommonAnalyses.getVS(wave)
        Assert.Equal(5.0F, analysisVS(0), 3)
        Assert.Equal(wave(1, analysisVSPointer(0)), 3.0F, 3)
    End Sub
End Class
