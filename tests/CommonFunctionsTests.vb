Imports Records

Public Class CommonFunctionsTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "cf-" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        ' Defaults first: Mono writes untouched settings empty when another test saves them.
        AppMy.Settings.Reset()
        AppMy.Settings.SeismicUnits = "in/s"
        AppMy.Settings.AcousticUnits = "Linear"
        ReviewAnalyze.useAdvanced = False
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Each kind of record the program lists: its summary and its data come back with what the
    ''' record maker wrote (SN, event, date, the radial peak, where it lies and its frequency).
    ''' </summary>
    <Theory>
    <InlineData(RecordKind.Evt)>
    <InlineData(RecordKind.Cal)>
    <InlineData(RecordKind.Hst)>
    <InlineData(RecordKind.ProEvt)>
    <InlineData(RecordKind.ProCal)>
    <InlineData(RecordKind.ProHst)>
    <InlineData(RecordKind.Dtb)>
    <InlineData(RecordKind.Bar)>
    <InlineData(RecordKind.Hbt)>
    <InlineData(RecordKind.Absf)>
    Public Sub RecordSummaryAndDataComeBack(kind As RecordKind)
        Dim spec As New RecordSpec With {.Kind = kind, .SerialNumber = 2345, .EventNumber = 42, .RecordDate = New Date(2023, 11, 7, 9, 15, 0),
                                         .RadialHz = 20, .RadialPeak = 0.8, .Compressed = (kind = RecordKind.Evt)}
        Dim file As String = RecordMaker.WriteFile(spec, folder)
        Dim bytes() As Byte = IO.File.ReadAllBytes(file)

        Assert.True(CommonFunctions.getSummary(file, bytes))
        Dim summary = sharedVariables.summary
        Assert.Equal(spec.RecordDate, CDate(summary("RecordDate")))
        If kind = RecordKind.Hbt Then Return
        Assert.Equal(2345, CInt(summary("SN")))
        Assert.Equal(42, CInt(summary("EventNumber")))
        Assert.Equal(0.8, CDbl(summary("PPV")), 2)

        Dim data(,) As Single
        Dim pointer As Integer
        Select Case kind
            Case RecordKind.Evt, RecordKind.ProEvt, RecordKind.Dtb, RecordKind.Absf
                If kind <> RecordKind.Absf Then CommonFunctions.getWaveformData(file, bytes)
                data = sharedVariables.wave
                CommonFunctions.getPeakPointers(data, summary)
                pointer = CInt(summary("RPointer"))
                Assert.Equal(20.0F, CommonFunctions.getLocatorFrequency(data, 1, pointer, summary))
                ' The burst follows the pre-trigger samples.
                Assert.InRange(pointer, CInt(summary("PreTrigger")), CInt(summary("PreTrigger")) + spec.Cycles * spec.SampleRate \ 20)
            Case RecordKind.Cal, RecordKind.ProCal
                MSIIIFunctions.MSIIICal(bytes)
                data = sharedVariables.wave
                pointer = Enumerable.Range(0, data.GetUpperBound(1) + 1).OrderByDescending(Function(i) Math.Abs(data(1, i))).First
            Case Else
                CommonFunctions.getHistogramData(file, bytes)
                data = sharedVariables.histogram
                If kind = RecordKind.Bar Then CommonFunctions.getBarPointers() Else CommonFunctions.getPeakHstPointers()
                pointer = CInt(summary(If(kind = RecordKind.Bar, "PPVPointer", "RPointer")))
                ' The peak interval is the middle of the half-sine envelope.
                Assert.Equal(spec.RecordDate.AddSeconds(pointer * spec.IntervalSeconds), sharedVariables.hstDateTime(pointer))
                Assert.InRange(pointer, spec.Intervals \ 2 - 1, spec.Intervals \ 2 + 1)
        End Select
        Assert.Equal(0.8, Math.Abs(data(1, pointer)), 2)
    End Sub

    ''' <summary>
    ''' A histogram whose summary version is above 4 keeps the version 4 layout: its gains are read
    ''' and the fields after them line up.
    ''' </summary>
    <Fact>
    Public Sub AHistogramOfALaterSummaryVersionIsRead()
        Dim file As String = RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Hst, .Version = 5, .RadialPeak = 0.8}, folder)
        Using closer As New ModalCloser
            CommonFunctions.getSummary(file, IO.File.ReadAllBytes(file))
            Assert.Equal("", closer.AllText)
        End Using
        Assert.True(sharedVariables.summary.ContainsKey("SeismicGain"))
        Assert.Equal(0.8, CDbl(sharedVariables.summary("PPV")), 2)
    End Sub

    ''' <summary>
    ''' A-weighted air of a 12-bit record is read against the 12-bit full scale (4095), so its level
    ''' above the minimum is 65535 / 4095 times the one the 16-bit full scale gives.
    ''' </summary>
    <Theory>
    <InlineData(RecordKind.Evt)>
    <InlineData(RecordKind.Hst)>
    <InlineData(RecordKind.ProHst)>
    Public Sub AWeightedAirOfA12BitRecordTakesThe12BitFullScale(kind As RecordKind)
        Dim file As String = RecordMaker.WriteFile(New RecordSpec With {.Kind = kind, .AirPeak = 1}, folder)
        Dim bytes() As Byte = IO.File.ReadAllBytes(file)
        Dim peaks As New List(Of Single)
        For Each bits As Integer In {16, 12}
            Assert.True(CommonFunctions.getSummary(file, bytes))
            Dim summary = sharedVariables.summary
            summary("AWeighted") = True
            summary("MinAcoustic") = 0
            summary("MSIIIResolution") = bits
            Dim data(,) As Single
            If kind = RecordKind.Evt Then
                data = MSIIIFunctions.MSIIIWaveform(bytes, summary)
            Else
                Assert.True(MSIIIFunctions.MSIIIHistogram(bytes))
                data = sharedVariables.histogram
            End If
            peaks.Add(Enumerable.Range(0, data.GetUpperBound(1) + 1).Max(Function(i) data(0, i)))
        Next
        Assert.Equal(65535 / 4095, peaks(1) / peaks(0), 3)
    End Sub

    ''' <summary>
    ''' Compressed deltas are n-bit two's complement: at 4 bits the raw value 8 is -8 and 7 is +7.
    ''' </summary>
    <Fact>
    Public Sub CompressedDeltasAreTwosComplement()
        ' 64 deltas of 4 bits fill 16 little-endian words; the first word's top nibbles are 8 and 7.
        Dim words(31) As Byte
        words(1) = &H87
        Dim wave(3, 64) As Single
        Dim summary As New Dictionary(Of String, String) From {{"Samples", "64"}, {"AirOff", "True"}}
        GetType(MSIIIFunctions).GetMethod("decompressChannel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).
            Invoke(Nothing, {words, CByte(1), 0, New Integer(3) {}, New Byte() {0, 4, 0, 0}, wave, 1.0F, 1.0F, summary})
        Assert.Equal(-8.0F, wave(1, 1))
        Assert.Equal(-1.0F, wave(1, 2))
    End Sub

    ''' <summary>A bargraph's seismic gain is turned into mm/s once when the units are mm/s.</summary>
    <Fact>
    Public Sub BargraphGainFollowsTheSeismicUnits()
        Dim file As String = RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Bar}, folder)
        Dim bytes() As Byte = IO.File.ReadAllBytes(file)
        Assert.True(CommonFunctions.getSummary(file, bytes))
        Dim inches As Single = CSng(sharedVariables.summary("SeismicGain"))
        AppMy.Settings.SeismicUnits = "mm/s"
        Assert.True(CommonFunctions.getSummary(file, bytes))
        Assert.Equal(inches * 25.4, CSng(sharedVariables.summary("SeismicGain")), 3)
    End Sub

    <Fact>
    Public Sub DecibelsFollowTheAirUnitsOfTheRecord()
        Dim units As New Dictionary(Of String, String) From {{"AirUnits", "Mb"}}
        ' 20 µPa is 0.0000002 mb: 1 mb is 20·log10(5,000,000).
        Assert.Equal(134.0F, CommonFunctions.getdBValue(units, 1))
        Assert.Equal(134.0F, CommonFunctions.getdBValue(units, -1))
        Assert.Equal(0.0F, CommonFunctions.getdBValue(units, 0))
        units("AirUnits") = "Pa"
        Assert.Equal(120.0F, CommonFunctions.getdBValue(units, 20))
        units("AirUnits") = "psi"
        Assert.Equal(134.0F, CommonFunctions.getdBValue(units, 0.0145))
    End Sub

    <Fact>
    Public Sub LocatorFrequencyIsThatOfTheHalfCycleAroundTheSample()
        ' 12.5 Hz at 1000 samples per second: half cycles of 40 samples, none starting on a sample.
        Dim data(0, 399) As Single
        For i As Integer = 0 To 399
            data(0, i) = CSng(Math.Sin(2 * Math.PI * 12.5 * (i + 0.3) / 1000))
        Next
        Dim summary As New Dictionary(Of String, String) From {{"Samplerate", "1000"}}
        Assert.Equal(12.5F, CommonFunctions.getLocatorFrequency(data, 0, 150, summary))
        ' The first half cycle begins before the record, so its length is not known.
        Assert.Equal(0.0F, CommonFunctions.getLocatorFrequency(data, 0, 10, summary))
    End Sub

    <Fact>
    Public Sub CalibrationCommandsAreRefusedWithoutValidCodes()
        LabCodes_Licenses.createCodes()
        Assert.DoesNotContain("12345", LabCodes_Licenses.calLab)
        AppMy.Settings.LabPassword = ""
        AppMy.Settings.LicensePassword = ""
        Assert.False(CommonFunctions.testPasswords())
        AppMy.Settings.LabPassword = "12345"
        AppMy.Settings.LicensePassword = "99999"
        Assert.False(CommonFunctions.testPasswords())
    End Sub

    ''' <summary>
    ''' A whole record page drawn as an image, as PrintRecords exports it: the whole record at the
    ''' automatic scales, whose traces ink the lower half of the page.
    ''' </summary>
    <Fact>
    Public Sub RecordPageIsDrawnFromTheRecord()
        Dim file As String = RecordMaker.WriteFile(New RecordSpec With {.Kind = RecordKind.Evt}, folder)
        Dim bytes() As Byte = IO.File.ReadAllBytes(file)
        Using grid As New DataGridView
            grid.Columns.Add("Record", "Record")
            grid.Columns.Add("Path", "Path")
            grid.Rows.Add(IO.Path.GetFileName(file), file)
            Assert.True(CommonFunctions.getSummary(file, bytes))
            sharedVariables.processType = 0
            sharedVariables.wave = Nothing
            Dim withoutData As Integer = inkedLowerHalf(grid.Rows(0))
            CommonFunctions.getWaveformData(file, bytes)
            CommonFunctions.getPeakPointers(sharedVariables.wave, sharedVariables.summary)
            Dim withData As Integer = inkedLowerHalf(grid.Rows(0))

            Assert.Equal(1, sharedVariables.windowLeft)
            Assert.Equal(CInt(sharedVariables.summary("Samples")), sharedVariables.windowRight)
            Assert.True(withData > withoutData + 1000, withData & " inked pixels with the data, " & withoutData & " without")
        End Using
    End Sub

    Private Function inkedLowerHalf(row As DataGridViewRow) As Integer
        Dim width, height As Integer
        Dim page As Bitmap = Nothing
        Using doc As New Printing.PrintDocument
            CommonFunctions.setImageData(width, height, page, doc)
        End Using
        Using page
            Using g As Graphics = Graphics.FromImage(page)
                g.Clear(Color.White)
                CommonFunctions.doPrint(row, Nothing, g, width, height, Nothing, 0, 0, False, False, "")
            End Using
            For y As Integer = height \ 2 To height - 1
                For x As Integer = 0 To width - 1
                    If page.GetPixel(x, y).R < 128 Then inkedLowerHalf += 1
                Next
            Next
        End Using
    End Function
End Class
