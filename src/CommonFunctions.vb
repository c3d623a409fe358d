Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Helpers that most forms share: reading a record file of any kind into the shared summary and
''' data arrays, values and text built from them, the file and folder dialogs, the printed record
''' page, and the lab and license code test that guards calibration commands.
''' </summary>
Public Module CommonFunctions

#Region "Reading records"

    ''' <summary>
    ''' Reads the summary of any record the program lists into sharedVariables.summary, choosing the
    ''' parser by the file name. Returns False, with summary Nothing, when the file holds no record.
    ''' </summary>
    Public Function getSummary(path As String, bytes() As Byte) As Boolean
        Dim file As String = LCase(path)
        Try
            If file.Contains(".proevt") Or file.Contains(".procal") Or file.Contains(".prohst") Then
                summary = MSIIIFunctions.getProSummary(bytes)
                ' A busy record gives an empty summary, which holds nothing to parse.
                If summary IsNot Nothing AndAlso summary.Count > 0 Then ParseMSIIISummary.doProParse(summary)
            ElseIf file.Contains(".evt") Or file.Contains(".cal") Then
                summary = getEvtSummary(bytes, file)
            ElseIf file.Contains(".hst") Then
                getHstSummary(bytes)
            ElseIf file.Contains(".dtb") Then
                summary = getDtbSummary(bytes)
            ElseIf file.Contains(".bar") Then
                Mini_Seis.Decompresssum_Bar(bytes)
                ' The bargraph dump gives neither; the Mini-Seis waveform summary sets the same.
                summary("SeisUnits") = "in/s"
                summary("PreTrigger") = 512
            ElseIf file.Contains(".absf") Then
                summary = getABSFSummary(path, wave)
            ElseIf file.Contains(".hbt") Then
                ' A heartbeat file holds only the date of the heartbeat.
                summary = New Dictionary(Of String, String) From {
                    {"Seismograph", ""}, {"SN", ""}, {"EventNumber", ""}, {"Type", "Heartbeat"},
                    {"RecordDate", CDate(System.Text.Encoding.GetEncoding(28591).GetString(bytes))},
                    {"RecordHeadings", Nothing}, {"RecordComments", Nothing}, {"Status", "Okay"}}
                setTimeFormat(summary)
            Else
                summary = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - CommonFunctions.getSummary", MessageBoxButtons.OK, MessageBoxIcon.Error)
            summary = Nothing
        End Try

        If summary IsNot Nothing AndAlso summary.Count = 0 Then summary = Nothing
        Return summary IsNot Nothing
    End Function

    ''' <summary>Sets the window to the whole record whose summary getSummary read last.</summary>
    Public Sub setWholeRecordWindow()
        windowLeft = 1
        If summary("Type") = "Cal" Then windowRight = CInt(summary("CalSamples")) Else windowRight = CInt(summary("Samples"))
    End Sub

    ''' <summary>
    ''' Mini-Seis III waveform (.evt) and calibration (.cal) records: the binary summary, its Type
    ''' from the record name, then the parsed values. Nothing when the summary cannot be read.
    ''' </summary>
    Public Function getEvtSummary(bytes() As Byte, recordName As String) As Dictionary(Of String, String)
        Dim mySummary As Dictionary(Of String, String) = MSIIIFunctions.getSummary(bytes)
        If mySummary Is Nothing Then Return Nothing

        If LCase(recordName).Contains(".cal") Then
            mySummary.Add("Type", "Cal")
        Else
            mySummary.Add("Type", "Waveform")
        End If
        ParseMSIIISummary.doParse(mySummary)

        Return mySummary
    End Function

    ''' <summary>
    ''' Mini-Seis III histogram (.hst) records: fills sharedVariables.summary, or leaves it Nothing
    ''' when the record holds no summary.
    ''' </summary>
    Public Sub getHstSummary(bytes() As Byte)
        MSIIIFunctions.getHistogramSummary(bytes)
        If summary IsNot Nothing AndAlso summary.Count = 0 Then summary = Nothing
        If summary IsNot Nothing Then ParseMSIIISummary.doHistogramParse()
    End Sub

    ''' <summary>
    ''' Mini-Seis waveform (.dtb) records. The record starts at its first "#", followed by the
    ''' three event digits, CR LF and the binary summary block.
    ''' </summary>
    Public Function getDtbSummary(bytes() As Byte) As Dictionary(Of String, String)
        Dim startByte As Integer = Array.IndexOf(bytes, CByte(&H23))
        If startByte < 0 Then Return Nothing
        Return Mini_Seis.GetSummary(bytes, startByte)
    End Function

    ''' <summary>
    ''' Simulation (.absf) records: text of "Key=Value" summary lines, a line "Data", then one line
    ''' per sample with radial, vertical and transverse velocity ("." decimals). A simulation has no
    ''' air channel and no calibration pulse. Returns the summary and fills wave (rows 1 to 3).
    ''' </summary>
    Public Function getABSFSummary(path As String, ByRef wave(,) As Single) As Dictionary(Of String, String)
        Dim recordText As String = System.Text.Encoding.GetEncoding(28591).GetString(My.Computer.FileSystem.ReadAllBytes(path))
        Dim lines() As String = recordText.Split({vbCrLf, vbLf}, StringSplitOptions.None)
        ' What the file does not give takes the values of a record without air, triggers or gains.
        Dim mySummary As New Dictionary(Of String, String) From {
            {"Seismograph", "Simulation"}, {"Type", "Simulation"}, {"Channels", 4}, {"AirOff", True}, {"AWeighted", False},
            {"SeisTrig", "N/A"}, {"AirTrig", "N/A"}, {"dBTrig", "N/A"}, {"SeismicGain", "N/A"}, {"Voltage", "N/A"}, {"VoltageEnd", "N/A"},
            {"MaxA", 0}, {"AHz", 0}, {"MaxdB", 0}, {"AirUnits", "Mb"}, {"CalSamples", 0}, {"Interval", "N/A"},
            {"APointer", 0}, {"RPointer", 0}, {"VPointer", 0}, {"TPointer", 0}, {"VSPointer", 0},
            {"CalibrationDateSeis", Nothing}, {"RecordComments", Nothing}, {"Status", "Okay"}}

        Dim q As Integer = 0
        Do While q < lines.Length AndAlso lines(q) <> "Data"
            Dim separator As Integer = lines(q).IndexOf("="c)
            If separator > 0 Then mySummary(lines(q).Substring(0, separator)) = lines(q).Substring(separator + 1)
            q += 1
        Loop
        mySummary("RecordHeadings") = Mini_Seis.getHeadings(recordText)
        mySummary("JobEndDateTime") = mySummary("RecordDate")
        setTimeFormat(mySummary)

        ' Velocities are shown in the SeismicUnits setting.
        Dim convert As Single = 1
        If My.Settings.SeismicUnits = "mm/s" And mySummary("SeisUnits") = "in/s" Then
            convert = 25.4
        ElseIf My.Settings.SeismicUnits = "in/s" And mySummary("SeisUnits") = "mm/s" Then
            convert = 1 / 25.4
        End If
        For Each key As String In {"MaxR", "MaxV", "MaxT", "PPV", "MaxVS"}
            mySummary(key) = (Val(mySummary(key)) * convert).ToString(My.Settings.SeismicPrecision)
        Next
        mySummary("SeisUnits") = My.Settings.SeismicUnits

        ReDim wave(4, CInt(mySummary("Samples")))
        For sample As Integer = 0 To wave.GetUpperBound(1)
            q += 1
            ' A heading or notes block may follow the data.
            If q >= lines.Length OrElse lines(q).StartsWith("<") Then Exit For
            Dim values() As String = lines(q).Split(" "c)
            If values.Length < 3 Then Exit For
            For row As Integer = 1 To 3
                wave(row, sample) = CSng(Val(values(row - 1)) * convert)
            Next
        Next

        Return mySummary
    End Function

    ''' <summary>
    ''' Fills sharedVariables.wave (and waveCal) for the record whose summary is loaded: Mini-Seis
    ''' records from their hex data, Mini-Seis III and Pro records from their data block. wave is
    ''' Nothing when the data cannot be read.
    ''' </summary>
    Public Sub getWaveformData(path As String, bytes() As Byte)
        If LCase(path).Contains(".dtb") Then
            ' The hex data follows the 49 bytes of the binary summary block, which begins 5 bytes
            ' after the first "#".
            Dim startByte As Integer = Array.IndexOf(bytes, CByte(&H23)) + 54
            Dim hexRecord As String = ""
            If startByte > 53 And startByte < bytes.Length Then hexRecord = System.Text.Encoding.GetEncoding(28591).GetString(bytes, startByte, bytes.Length - startByte)
            ' DecompressWaveform needs at least one hex digit to start from.
            If Not hexRecord.Any(Function(c) c >= "0"c And c <= "z"c) OrElse Not Mini_Seis.DecompressWaveform(hexRecord, wave, summary) Then
                wave = Nothing
            End If
        Else
            wave = MSIIIFunctions.MSIIIWaveform(bytes, summary)
            ' The calibration pulse drawn beside each channel.
            If wave IsNot Nothing Then waveCal = MSIIIFunctions.MSIIICal(bytes)
        End If
    End Sub

    ''' <summary>
    ''' Fills the shared histogram arrays: Mini-Seis bargraphs (.bar) or Mini-Seis III and Pro
    ''' histograms. histogram is Nothing when the data cannot be read.
    ''' </summary>
    Public Sub getHistogramData(path As String, bytes() As Byte)
        Dim hasData As Boolean
        If LCase(path).Contains(".bar") Then
            hasData = Mini_Seis.getBarData(bytes)
        Else
            hasData = MSIIIFunctions.MSIIIHistogram(bytes)
        End If
        If Not hasData Then histogram = Nothing
    End Sub

    ''' <summary>
    ''' Returns the number of bargraph channels (air, PPV and vector sum) when the bargraph holds
    ''' data records after its header, and 0 when it holds none.
    ''' </summary>
    Public Function findData(bytes() As Byte) As Integer
        Dim x As Integer = Array.IndexOf(bytes, CByte(&H23))
        If x < 0 Then Return 0
        For x = x + 1 To bytes.GetUpperBound(0)
            If bytes(x - 1) = &HD And bytes(x) = &HA Then
                ' The header is 50 bytes from the byte after the LF, and each record is 5 bytes.
                If bytes.Length >= x + 1 + 55 Then Return 3
                Exit For
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Sets each channel's pointer in summary to the sample of its largest absolute value: rows 0
    ''' to 3 are A, R, V and T, and rows 4 to 7 the second set. VSPointer follows the vector sum of
    ''' R, V and T.
    ''' </summary>
    Public Sub getPeakPointers(wave(,) As Single, summary As Dictionary(Of String, String))
        If wave Is Nothing Or summary Is Nothing Then Exit Sub
        Dim keys() As String = {"APointer", "RPointer", "VPointer", "TPointer", "APointer2", "RPointer2", "VPointer2", "TPointer2"}
        Dim rows As Integer = 3
        If CDbl(summary("Channels")) > 4 Then rows = 7

        For row As Integer = 0 To Math.Min(rows, wave.GetUpperBound(0))
            summary(keys(row)) = peakIndex(wave, row, 0)
        Next

        ' Vector sums need the three seismic rows of a set.
        For s As Integer = 0 To (rows - 3) \ 4
            If wave.GetUpperBound(0) < 3 + 4 * s Then Exit For
            Dim peak As Double = -1
            For i As Integer = 0 To wave.GetUpperBound(1)
                Dim value As Double = wave(1 + 4 * s, i) ^ 2 + wave(2 + 4 * s, i) ^ 2 + wave(3 + 4 * s, i) ^ 2
                If value > peak Then
                    peak = value
                    summary(If(s = 0, "VSPointer", "VSPointer2")) = i
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Sets the histogram pointers to the interval of each row's largest value: histogram rows 0
    ''' to 7 as in getPeakPointers, and the vector sums in vs.
    ''' </summary>
    Public Sub getPeakHstPointers()
        Dim keys() As String = {"APointer", "RPointer", "VPointer", "TPointer", "APointer2", "RPointer2", "VPointer2", "TPointer2"}
        Dim sets As Integer = 0
        If CDbl(summary("Channels")) > 4 Then sets = 1

        For row As Integer = 0 To 3 + 4 * sets
            summary(keys(row)) = peakIndex(histogram, row, 1)
        Next
        For s As Integer = 0 To sets
            summary(If(s = 0, "VSPointer", "VSPointer2")) = peakIndex(vs, s, 1)
        Next
    End Sub

    ''' <summary>
    ''' Sets the bargraph pointers to the interval of the largest air, PPV and vector sum value
    ''' (histogram rows 0, 1 and 2).
    ''' </summary>
    Public Sub getBarPointers()
        Dim keys() As String = {"APointer", "PPVPointer", "VSPointer"}
        For row As Integer = 0 To 2
            summary(keys(row)) = peakIndex(histogram, row, 1)
        Next
    End Sub

    ''' <summary>
    ''' The index of the first largest absolute value in one row, from index first on.
    ''' </summary>
    Private Function peakIndex(data(,) As Single, row As Integer, first As Integer) As Integer
        peakIndex = first
        For i As Integer = first To data.GetUpperBound(1)
            If Math.Abs(data(row, i)) > Math.Abs(data(row, peakIndex)) Then peakIndex = i
        Next
    End Function

    ''' <summary>
    ''' Fills vs with the vector sum of R, V and T (and of the second set) from startSample to
    ''' endSample, and sets MaxVS and VSPointer (MaxVS2, VSPointer2) to the peak in that range.
    ''' </summary>
    Public Sub getVSData(startSample As Integer, endSample As Integer)
        If wave Is Nothing OrElse wave.GetUpperBound(0) < 3 Then Exit Sub
        Dim last As Integer = wave.GetUpperBound(1)
        If vs Is Nothing OrElse vs.GetUpperBound(1) <> last Then ReDim vs(1, last)

        Dim sets As Integer = 0
        If CDbl(summary("Channels")) > 4 And wave.GetUpperBound(0) >= 7 Then sets = 1
        For s As Integer = 0 To sets
            Dim peak As Single = 0
            Dim pointer As Integer = Math.Max(startSample, 0)
            For i As Integer = Math.Max(startSample, 0) To Math.Min(endSample, last)
                vs(s, i) = CSng(Math.Sqrt(wave(1 + 4 * s, i) ^ 2 + wave(2 + 4 * s, i) ^ 2 + wave(3 + 4 * s, i) ^ 2))
                If vs(s, i) > peak Then
                    peak = vs(s, i)
                    pointer = i
                End If
            Next
            summary(If(s = 0, "MaxVS", "MaxVS2")) = peak.ToString(My.Settings.SeismicPrecision)
            summary(If(s = 0, "VSPointer", "VSPointer2")) = pointer
        Next
    End Sub

    ''' <summary>
    ''' Returns the notes saved in the record (the text of its last notes block), or "".
    ''' </summary>
    Public Function getNotes(bytes() As Byte) As String
        Dim record As String = System.Text.Encoding.GetEncoding(28591).GetString(bytes)
        If record.Contains("<ND") And record.Contains("ND>") Then
            ' InStrRev is 1-based: the notes start 2 characters after "<ND" and end before "ND>".
            Dim start As Integer = InStrRev(record, "<ND") + 2
            Dim last As Integer = InStrRev(record, "ND>") - 1
            If last > start Then Return record.Substring(start, last - start)
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Loads the channel names, labels, descriptions, ranges, units, precisions and colours of the
    ''' unit in summary from the Advanced table rows loaded by ReviewAnalyze.
    ''' </summary>
    Public Sub getAdvancedData(ByRef summary As Dictionary(Of String, String))
        For Each row As DataRow In ReviewAnalyze.advancedDT.Rows
            If row("SN") = summary("SN") Then
                setAdvancedChannel(row, 1, channel1Name, channel1Label, channel1Description, channel1Range, channel1Units, channel1Precision, channel1Color)
                setAdvancedChannel(row, 2, channel2Name, channel2Label, channel2Description, channel2Range, channel2Units, channel2Precision, channel2Color)
                setAdvancedChannel(row, 3, channel3Name, channel3Label, channel3Description, channel3Range, channel3Units, channel3Precision, channel3Color)
                setAdvancedChannel(row, 4, channel4Name, channel4Label, channel4Description, channel4Range, channel4Units, channel4Precision, channel4Color)
                setAdvancedChannel(row, 5, channel5Name, channel5Label, channel5Description, channel5Range, channel5Units, channel5Precision, channel5Color)
                setAdvancedChannel(row, 6, channel6Name, channel6Label, channel6Description, channel6Range, channel6Units, channel6Precision, channel6Color)
                setAdvancedChannel(row, 7, channel7Name, channel7Label, channel7Description, channel7Range, channel7Units, channel7Precision, channel7Color)
                setAdvancedChannel(row, 8, channel8Name, channel8Label, channel8Description, channel8Range, channel8Units, channel8Precision, channel8Color)
                Exit For
            End If
        Next
    End Sub

    Private Sub setAdvancedChannel(row As DataRow, n As Integer, ByRef name As String, ByRef label As String, ByRef description As String, ByRef range As Single, ByRef units As String, ByRef precision As String, ByRef channelColor As Color)
        ' Empty fields are stored as nulls; a precision is a digit count like the program's own
        ' precision settings.
        name = row("Channel" & n & "Name").ToString
        label = row("Channel" & n & "Label").ToString
        description = row("Channel" & n & "Description").ToString
        units = row("Channel" & n & "Units").ToString
        range = If(IsDBNull(row("Channel" & n & "Range")), 0, CSng(row("Channel" & n & "Range")))
        precision = If(IsDBNull(row("Channel" & n & "Precision")), My.Settings.SeismicPrecision, "G" & row("Channel" & n & "Precision"))
        channelColor = If(IsDBNull(row("Channel" & n & "Color")), Color.Black, Color.FromArgb(CInt(row("Channel" & n & "Color"))))
    End Sub

    ''' <summary>
    ''' Counts the advanced channels that a record draws: named channels, without the acoustic ones
    ''' when the air channel is off.
    ''' </summary>
    Public Sub getAdvancedChannels(ByRef channels As Byte)
        Dim airOn As Boolean = Not Convert.ToBoolean(summary("AirOff"))
        channels = 0
        If channel1Name.Length > 0 Then channels += 1
        If channel2Name.Length > 0 Then channels += 1
        If channel3Name.Length > 0 Then channels += 1
        If channel4Name.Length > 0 And airOn Then channels += 1
        If CDbl(summary("Channels")) > 4 Then
            If channel5Name.Length > 0 Then channels += 1
            If channel6Name.Length > 0 Then channels += 1
            If channel7Name.Length > 0 Then channels += 1
            If channel8Name.Length > 0 And airOn Then channels += 1
        End If
    End Sub

    ''' <summary>
    ''' Writes RecordDate (and JobEndDateTime) in the TimeFormat setting: the culture's general
    ''' date and time for AM/PM, otherwise its short date with a 24-hour time.
    ''' </summary>
    Public Sub setTimeFormat(ByRef summary As Dictionary(Of String, String))
        Dim format As String = "G"
        If My.Settings.TimeFormat <> "AM/PM" Then format = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern & " HH:mm:ss"
        For Each key As String In {"RecordDate", "JobEndDateTime"}
            If summary.ContainsKey(key) AndAlso IsDate(summary(key)) Then summary(key) = CDate(summary(key)).ToString(format)
        Next
    End Sub

#End Region

#Region "Values and text"

    ''' <summary>
    ''' Converts a linear acoustic value in the record's air units to dB (20 µPa reference), to one
    ''' decimal. A zero value gives 0.
    ''' </summary>
    Public Function getdBValue(summary As Dictionary(Of String, String), value As Single) As Single
        Dim pressure As Double = Math.Abs(value)
        If pressure = 0 Then Return 0
        ' 20 µPa is 0.00002 Pa or 0.0000002 mb, and psi divided by 0.0145 gives mb.
        If summary("AirUnits") = "Pa" Then
            pressure = pressure / 0.00002
        ElseIf summary("AirUnits") = "psi" Then
            pressure = (pressure / 0.0000002) / 0.0145
        Else
            pressure = pressure / 0.0000002
        End If
        Return CSng(Math.Round(20 * Math.Log10(pressure), 1))
    End Function

    ''' <summary>
    ''' Returns the frequency of the half cycle that holds the sample, to one decimal: the sample
    ''' rate over twice the samples between the zero crossings on either side of it (interpolated
    ''' between the samples that straddle each crossing). 0 at a zero sample, or when the half
    ''' cycle reaches either end of the record.
    ''' </summary>
    Public Function getLocatorFrequency(data(,) As Single, channel As Integer, sample As Integer, summary As Dictionary(Of String, String)) As Single
        Dim last As Integer = data.GetUpperBound(1)
        If sample < 0 Or sample > last Then Return 0
        Dim sign As Integer = Math.Sign(data(channel, sample))
        If sign = 0 Then Return 0
        Dim first As Integer = sample
        Dim final As Integer = sample
        Do While first > 0 AndAlso Math.Sign(data(channel, first - 1)) = sign
            first -= 1
        Loop
        Do While final < last AndAlso Math.Sign(data(channel, final + 1)) = sign
            final += 1
        Loop
        If first = 0 Or final = last Then Return 0
        Dim before As Double = Math.Abs(data(channel, first - 1))
        Dim after As Double = Math.Abs(data(channel, final + 1))
        Dim startCrossing As Double = first - 1 + before / (before + Math.Abs(data(channel, first)))
        Dim endCrossing As Double = final + Math.Abs(data(channel, final)) / (Math.Abs(data(channel, final)) + after)
        Return CSng(Math.Round(CDbl(summary("Samplerate")) / (2 * (endCrossing - startCrossing)), 1))
    End Function

    ''' <summary>
    ''' The automatic acoustic scale: twice the larger acoustic peak, in linear units.
    ''' </summary>
    Public Function acousticScale() As Single
        Dim value As Single = CSng(summary("MaxA"))
        If CDbl(summary("Channels")) > 4 AndAlso summary.ContainsKey("MaxA2") Then
            If CSng(summary("MaxA2")) > value Then value = CSng(summary("MaxA2"))
        End If
        Return 2 * value
    End Function

    ''' <summary>
    ''' Writes a GPS coordinate in decimal degrees as degrees, minutes and seconds. Text that is not
    ''' a number is returned as it is.
    ''' </summary>
    Public Function convertGPS(value As String) As String
        Dim degrees As Double
        If Not Double.TryParse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, degrees) Then Return value
        Dim whole As Double = Math.Floor(Math.Abs(degrees))
        Dim minutes As Double = (Math.Abs(degrees) - whole) * 60
        Dim seconds As Double = (minutes - Math.Floor(minutes)) * 60
        Return If(degrees < 0, "-", "") & whole & "° " & Math.Floor(minutes) & "' " & seconds.ToString("F2") & """"
    End Function

    ''' <summary>
    ''' Returns the manual histogram (or bargraph) time mark interval in seconds, from settings
    ''' such as "15 Minutes" or "2 Hours".
    ''' </summary>
    Public Function getManualTimeMarks() As Integer
        Dim marks As String = My.Settings.ManualHstTimeMarks
        If summary("Type") = "Bargraph" Then marks = My.Settings.BGTimeMarks
        If marks.Contains("Hour") Then Return CInt(Val(marks)) * 3600
        Return CInt(Val(marks)) * 60
    End Function

    ''' <summary>
    ''' Widens the label margin setting to the label's width in the graph font, so the next drawing
    ''' leaves room for the widest channel label.
    ''' </summary>
    Public Sub findLabelWidth(g As Graphics, label As String)
        Dim labelWidth As Integer = CInt(g.MeasureString(label, My.Settings.FontGraph).Width)
        If labelWidth > My.Settings.labelMargin Then My.Settings.labelMargin = labelWidth
    End Sub

    ''' <summary>
    ''' Properties of the loaded waveform, simulation or calibration record, one per line.
    ''' </summary>
    Public Function waveformProperties(recordName As String) As String
        Dim text As String = commonProperties(recordName)
        text &= "Duration: " & (CDbl(summary("Samples")) / CDbl(summary("Samplerate"))).ToString("F2") & " Seconds" & vbCrLf
        text &= "Sample Rate: " & summary("Samplerate") & vbCrLf
        text &= "Pre-Trigger: " & CDbl(summary("PreTrigger")) / CDbl(summary("Samplerate")) & " Seconds" & vbCrLf
        ' An advanced record keeps its triggers and gains as counts and has no PPV: its channels
        ' are listed with their labels and units.
        If ReviewAnalyze.useAdvanced Then Return text & "Voltage: " & summary("Voltage") & vbCrLf & advancedPeakProperties() & recordText()
        text &= "Seismic Trigger: " & summary("SeisTrig") & " " & My.Settings.SeismicUnits & vbCrLf
        text &= "Seismic Gain: " & summary("SeismicGain") & vbCrLf
        If Not Convert.ToBoolean(summary("AirOff")) Then
            If My.Settings.AcousticUnits = "dB" Or Convert.ToBoolean(summary("AWeighted")) Then
                text &= "Acoustic Trigger: " & summary("dBTrig") & " dB" & vbCrLf
                text &= "Acoustic Gain: " & summary("dBGain") & " dB" & vbCrLf
            Else
                text &= "Acoustic Trigger: " & summary("AirTrig") & " " & summary("AirUnits") & vbCrLf
                text &= "Acoustic Gain: " & summary("AcousticGain") & " " & summary("AirUnits") & vbCrLf
            End If
        End If
        text &= "Voltage: " & summary("Voltage") & vbCrLf
        text &= "PPV: " & summary("PPV") & " " & My.Settings.SeismicUnits & " @ " & summary("PeakHz") & " Hz" & vbCrLf
        text &= peakProperties("")
        If CDbl(summary("Channels")) > 4 Then
            text &= "PPV #2: " & summary("PPV2") & " " & My.Settings.SeismicUnits & " @ " & summary("PeakHz2") & " Hz" & vbCrLf
            text &= peakProperties("2")
        End If
        Return text & recordText()
    End Function

    ''' <summary>
    ''' Properties of the loaded histogram or bargraph record, one per line.
    ''' </summary>
    Public Function histogramProperties(recordName As String) As String
        Dim text As String = commonProperties(recordName)
        text &= "End Date: " & summary("JobEndDateTime") & vbCrLf
        text &= "Samples: " & summary("Samples") & vbCrLf
        text &= "Sample Period: " & summary("Interval") & " Seconds" & vbCrLf
        text &= "Voltage: " & summary("Voltage") & " to " & summary("VoltageEnd") & vbCrLf
        If ReviewAnalyze.useAdvanced Then Return text & advancedPeakProperties() & recordText()
        text &= "PPV: " & summary("PPV") & " " & My.Settings.SeismicUnits & vbCrLf
        If summary("Type") = "Bargraph" Then
            text &= "Acoustic: " & summary("MaxA") & " " & summary("AirUnits") & vbCrLf
            text &= "Vector Sum: " & summary("MaxVS") & " " & My.Settings.SeismicUnits & vbCrLf
        Else
            text &= peakProperties("")
            If CDbl(summary("Channels")) > 4 Then text &= peakProperties("2")
        End If
        Return text & recordText()
    End Function

    ''' <summary>
    ''' Properties of a single channel (advanced) record, whose channel is channel 4.
    ''' </summary>
    Public Function singleChannelProperties(recordName As String) As String
        Dim text As String = commonProperties(recordName)
        text &= "Duration: " & (CDbl(summary("Samples")) / CDbl(summary("Samplerate"))).ToString("F2") & " Seconds" & vbCrLf
        text &= "Sample Rate: " & summary("Samplerate") & vbCrLf
        text &= "Voltage: " & summary("Voltage") & vbCrLf
        text &= channel4Label & ": " & summary("MaxA") & " " & channel4Units & " @ " & summary("AHz") & " Hz" & vbCrLf
        Return text & recordText()
    End Function

    Private Function commonProperties(recordName As String) As String
        Dim text As String = "Record: " & recordName & vbCrLf
        text &= "Seismograph: " & summary("Seismograph") & " " & summary("SN") & vbCrLf
        text &= "Number: " & summary("EventNumber") & vbCrLf
        text &= "Type of Record: " & summary("Type") & vbCrLf
        text &= "Date: " & summary("RecordDate") & vbCrLf
        Return text
    End Function

    ''' <summary>
    ''' Peak lines of one sensor set ("" or "2"): R, V, T, then the acoustic peak when air is on.
    ''' </summary>
    Private Function peakProperties(suffix As String) As String
        Dim text As String = ""
        For Each channel As String In {"R", "V", "T"}
            text &= channel & suffix & ": " & summary("Max" & channel & suffix) & " " & My.Settings.SeismicUnits & " @ " & summary(channel & "Hz" & suffix) & " Hz" & vbCrLf
        Next
        If Not Convert.ToBoolean(summary("AirOff")) Then
            If (My.Settings.AcousticUnits = "dB" Or Convert.ToBoolean(summary("AWeighted"))) And summary.ContainsKey("MaxdB" & suffix) Then
                text &= "A" & suffix & ": " & summary("MaxdB" & suffix) & " dB @ " & summary("AHz" & suffix) & " Hz" & vbCrLf
            Else
                text &= "A" & suffix & ": " & summary("MaxA" & suffix) & " " & summary("AirUnits") & " @ " & summary("AHz" & suffix) & " Hz" & vbCrLf
            End If
        End If
        Return text
    End Function

    ''' <summary>
    ''' Peak lines of the named channels of an advanced record: channels 1 to 4 are V, R, T and A,
    ''' channels 5 to 8 the same of the second unit; the air channels only when air is on.
    ''' </summary>
    Private Function advancedPeakProperties() As String
        Dim names() As String = {channel1Name, channel2Name, channel3Name, channel4Name, channel5Name, channel6Name, channel7Name, channel8Name}
        Dim labels() As String = {channel1Label, channel2Label, channel3Label, channel4Label, channel5Label, channel6Label, channel7Label, channel8Label}
        Dim units() As String = {channel1Units, channel2Units, channel3Units, channel4Units, channel5Units, channel6Units, channel7Units, channel8Units}
        Dim text As String = ""
        For n As Integer = 0 To If(CDbl(summary("Channels")) > 4, 7, 3)
            Dim channel As String = "VRTA".Substring(n Mod 4, 1)
            Dim suffix As String = If(n > 3, "2", "")
            If names(n).Length > 0 And Not (channel = "A" And Convert.ToBoolean(summary("AirOff"))) Then
                text &= labels(n) & ": " & summary("Max" & channel & suffix) & " " & units(n) & " @ " & summary(channel & "Hz" & suffix) & " Hz" & vbCrLf
            End If
        Next
        Return text
    End Function

    Private Function recordText() As String
        Dim text As String = ""
        If summary.ContainsKey("CalibrationDateSeis") AndAlso summary("CalibrationDateSeis") IsNot Nothing Then text &= "Last Calibration Date: " & summary("CalibrationDateSeis") & vbCrLf
        If summary("RecordHeadings") IsNot Nothing Then text &= vbCrLf & summary("RecordHeadings") & vbCrLf
        If summary("RecordComments") IsNot Nothing Then text &= vbCrLf & summary("RecordComments") & vbCrLf
        Return text
    End Function

#End Region

#Region "Files and dialogs"

    ''' <summary>
    ''' Asks where to save a file of the given extension. Returns the chosen path, or Nothing when
    ''' the dialog is cancelled.
    ''' </summary>
    Public Function saveFile(title As String, extension As String, defaultName As String) As String
        Using dlg As New SaveFileDialog
            With dlg
                .Title = title
                .Filter = UCase(extension) & " Files|*." & extension
                .FileName = defaultName
                .DefaultExt = extension
                If .ShowDialog = DialogResult.OK Then Return .FileName
            End With
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Asks for a file to open. Returns the chosen path, or Nothing when the dialog is cancelled.
    ''' </summary>
    Public Function openFile(title As String, filter As String) As String
        Using dlg As New OpenFileDialog
            With dlg
                .Title = title
                .Filter = filter
                If .ShowDialog = DialogResult.OK Then Return .FileName
            End With
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Asks for a folder. Returns the chosen folder, or Nothing when the dialog is cancelled.
    ''' </summary>
    Public Function getFolder(description As String) As String
        Using dlg As New FolderBrowserDialog
            dlg.Description = description
            If dlg.ShowDialog = DialogResult.OK Then Return dlg.SelectedPath
        End Using
        Return Nothing
    End Function

    ''' <summary>
    ''' Saves the visible columns of a grid as a delimited text file, after a description line and
    ''' the record headings.
    ''' </summary>
    Public Sub saveAsText(title As String, delimiter As String, headings As String, fileDescription As String, dgv As DataGridView, defaultName As String)
        Try
            Dim fileName As String = saveFile(title, "txt", defaultName)
            If fileName Is Nothing Then Exit Sub
            Using wr As New StreamWriter(fileName)
                wr.WriteLine(fileDescription)
                If headings IsNot Nothing Then wr.WriteLine(headings)
                writeGrid(wr, dgv, delimiter)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Program Error - CommonFunctions.saveAsText", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the visible columns of a grid, in grid column order, headers first. Values are
    ''' joined without quoting.
    ''' </summary>
    Public Sub writeGrid(wr As StreamWriter, drv As DataGridView, delimiter As String)
        Dim row As String = ""
        For Each col As DataGridViewColumn In drv.Columns
            If col.Visible Then
                If row.Length > 0 Then row &= delimiter
                row &= col.HeaderText.Replace(vbNewLine, " ")
            End If
        Next
        wr.WriteLine(row)
        For Each rw As DataGridViewRow In drv.Rows
            row = ""
            For Each col As DataGridViewColumn In drv.Columns
                If col.Visible Then
                    If row.Length > 0 Then row &= delimiter
                    row &= rw.Cells(col.Index).Value
                End If
            Next
            wr.WriteLine(row)
        Next
    End Sub

#End Region

#Region "Lab and license codes"

    ''' <summary>
    ''' True when the stored lab code is in the lab table and the stored license code is that lab's
    ''' code for the current year: the rule of the LabCodes dialog, whose first two labs need no
    ''' license code.
    ''' </summary>
    Public Function testPasswords() As Boolean
        Dim indexLab As Integer = Array.IndexOf(LabCodes_Licenses.calLab, My.Settings.LabPassword)
        If indexLab < 0 Or My.Settings.LabPassword.Length = 0 Then Return False
        If indexLab <= 1 Then Return True
        Return My.Settings.LicensePassword = LabCodes_Licenses.calLicense(indexLab, Year(Now) - 2013)
    End Function

#End Region

#Region "Drawing and printing"

    ''' <summary>
    ''' Draws the whole page of one record: the heading section, the graph data section and the
    ''' graph of the current analysis (processType for waveforms, hiProcessType for histograms).
    ''' With docToPrint Nothing the page is an image at the ImageResolution setting. Callers that
    ''' pass no seismic scale (PrintRecords) get the whole record at the automatic scales.
    ''' </summary>
    Public Sub doPrint(row As DataGridViewRow, e As PrintPageEventArgs, g As Graphics, width As Integer, height As Integer, docToPrint As PrintDocument, aScale As Single, sScale As Single, needRMS As Boolean, isCorrected As Boolean, notes As String)
        Dim leftMargin As Integer = My.Settings.MarginLeft
        Dim topMargin As Integer = My.Settings.MarginTop
        Dim rightMargin As Integer = My.Settings.MarginRight
        Dim bottomMargin As Integer = My.Settings.MarginBottom
        Dim resolution As Single = 1
        If docToPrint Is Nothing Then
            resolution = My.Settings.ImageResolution
            leftMargin = CInt(leftMargin * resolution)
            topMargin = CInt(topMargin * resolution)
            rightMargin = CInt(rightMargin * resolution)
            bottomMargin = CInt(bottomMargin * resolution)
        Else
            ' The printed page starts at the printer's hard margin.
            leftMargin -= docToPrint.DefaultPageSettings.HardMarginX
            topMargin -= docToPrint.DefaultPageSettings.HardMarginY
            rightMargin += docToPrint.DefaultPageSettings.HardMarginX
            bottomMargin += docToPrint.DefaultPageSettings.HardMarginY
        End If

        Dim file As String = LCase(CStr(row.Cells("Path").Value))
        Dim isWaveform As Boolean = file.Contains(".evt") Or file.Contains(".proevt") Or file.Contains(".dtb") Or file.Contains(".absf") Or file.Contains(".cal") Or file.Contains(".procal")
        Dim isHistogram As Boolean = file.Contains(".hst") Or file.Contains(".prohst")
        Dim isBargraph As Boolean = file.Contains(".bar")

        If sScale = 0 And (isWaveform Or isHistogram Or isBargraph) Then
            setWholeRecordWindow()
            If My.Settings.AutoSeismicScale Then
                sScale = CSng(summary("PPV"))
                If CDbl(summary("Channels")) > 4 AndAlso CSng(summary("PPV2")) > sScale Then sScale = CSng(summary("PPV2"))
                sScale = Math.Max(2 * sScale, My.Settings.MinSeismicScale)
            Else
                sScale = My.Settings.ManualSeismicScale
            End If
            If Convert.ToBoolean(summary("AirOff")) Then
                aScale = 0
            ElseIf Convert.ToBoolean(summary("AWeighted")) Then
                aScale = CSng(summary("dBGain"))
            ElseIf My.Settings.AutoAcousticScale Then
                aScale = acousticScale()
            Else
                aScale = My.Settings.ManualAcousticScale
            End If
        End If

        If My.Settings.UseLogo And My.Settings.LogoPath IsNot Nothing Then CommonGraphics.drawLogo(g, width - rightMargin, height - bottomMargin, resolution, docToPrint)

        ' Pro records carry a security code, which the heading section shows.
        If summary.ContainsKey("SecurityCode") Then securityCode = summary("SecurityCode") Else securityCode = ""
        Dim yPoint As Single = CommonGraphics.drawHeading(g, notes, CStr(row.Cells("Record").Value), width, height, leftMargin, topMargin, rightMargin, bottomMargin)

        If isWaveform Then
            Dim isSimulation As Boolean = file.Contains(".absf")
            Dim channelOffset As Single = 0
            yPoint = CommonGraphics.drawWFGraphData(e, g, yPoint, width, leftMargin, topMargin, isSimulation, rightMargin)
            Dim barTop As Single = yPoint
            If processType <> ProcessTypes.CompareFFT Then barTop = CommonGraphics.drawWaveform(e, g, yPoint, aScale, sScale, width, height, leftMargin, topMargin, isSimulation, Nothing, rightMargin, bottomMargin, resolution, isCorrected, channelOffset)
            ' The analyses are drawn below the waveform as the Analyze window draws them.
            If wave IsNot Nothing And summary("Type") <> "Cal" Then
                Select Case processType
                    Case ProcessTypes.FFT
                        initializeFFT()
                        CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                        CommonAnalyses.startDrawFFT(e, g, summary, wave, barTop, width, height, leftMargin, topMargin, My.Settings.AnalysisFFTPowerSpectrum, Nothing, rightMargin, bottomMargin, resolution)
                    Case ProcessTypes.Curve
                        initializeAnalysis()
                        CommonAnalyses.doCurves(e, g, barTop, width - rightMargin, height - bottomMargin, leftMargin, barTop, My.Settings.WFCurvesSelectedItem, My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd, Nothing)
                    Case ProcessTypes.Displacement
                        initializeAnalysis()
                        initializeFFT()
                        CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                        CommonAnalyses.doDisplacement(e, g, barTop, width - rightMargin, height - bottomMargin, leftMargin, barTop, Nothing)
                    Case ProcessTypes.Acceleration
                        initializeAnalysis()
                        CommonAnalyses.doAcceleration(e, g, barTop, width - rightMargin, height - bottomMargin, leftMargin, barTop, Nothing)
                    Case ProcessTypes.Compare
                        CommonAnalyses.getVS(analysis)
                        barTop = CommonGraphics.drawSecondWaveform(e, g, barTop, aScale, sScale, width, height, leftMargin, 0, topMargin, False, Nothing, rightMargin, bottomMargin, resolution)
                        Dim acoustics As Single = My.Settings.CompareAcousticScale
                        If My.Settings.AcousticUnits = "dB" Then acoustics = 10 ^ (My.Settings.CompareAcousticScale / 20) * 0.0000002
                        CommonGraphics.drawOverlay(e, g, barTop, acoustics, My.Settings.CompareSeismicScale, width, height, leftMargin, topMargin, False, Nothing, rightMargin, bottomMargin, resolution, 0)
                    Case ProcessTypes.CompareFFT
                        ' Three bands: the record's spectra, the second record's, then both together.
                        Dim band As Single = (height - bottomMargin - yPoint) / 3
                        initializeFFT()
                        CommonAnalyses.calcFFT(wave, My.Settings.AnalysisFFTPowerSpectrum, fftDT)
                        CommonAnalyses.startDrawFFT(e, g, summary, wave, yPoint, width - rightMargin, CInt(yPoint + band), leftMargin, topMargin, My.Settings.AnalysisFFTPowerSpectrum, Nothing)
                        CommonAnalyses.calcFFT(analysis, My.Settings.AnalysisFFTPowerSpectrum, compareFFTDT)
                        CommonAnalyses.startDrawFFT(e, g, compareSummary, analysis, yPoint + band, width - rightMargin, CInt(yPoint + 2 * band - 10), leftMargin, topMargin, My.Settings.AnalysisFFTPowerSpectrum, Nothing, , , , True)
                        CommonAnalyses.startDrawFFT(e, g, summary, wave, yPoint + 2 * band, width - rightMargin, height - bottomMargin, leftMargin, topMargin, My.Settings.AnalysisFFTPowerSpectrum, Nothing, , , , , True)
                        CommonAnalyses.startDrawFFT(e, g, compareSummary, analysis, yPoint + 2 * band, width - rightMargin, height - bottomMargin, leftMargin, topMargin, My.Settings.AnalysisFFTPowerSpectrum, Nothing, , , , True, True)
                    Case ProcessTypes.ResponseSpectra
                        CommonAnalyses.doPVRS(e, g, barTop, width - rightMargin, height - bottomMargin, leftMargin, barTop, My.Settings.AnalysisPVRSStart, My.Settings.AnalysisPVRSEnd, Nothing)
                    Case ProcessTypes.ResponseWaveform
                        CommonAnalyses.doPVRSWaveform(e, g, barTop, width - rightMargin, height - bottomMargin, leftMargin, barTop, Nothing)
                    Case ProcessTypes.Ponderation
                        CommonAnalyses.doPonderationHeading(e, g, barTop, width - rightMargin, height - bottomMargin, leftMargin, barTop, Nothing)
                End Select
            End If
            If needRMS Then CommonAnalyses.RMS(g, width - rightMargin, height - bottomMargin)

        ElseIf isHistogram Then
            yPoint = CommonGraphics.drawHIGraphData(e, g, yPoint, aScale, sScale, width, leftMargin, topMargin, rightMargin)
            Dim barTop As Single = CommonGraphics.drawHistogram(e, g, yPoint, aScale, sScale, width, height, leftMargin, topMargin, rightMargin, bottomMargin, resolution)
            If hiProcessType = ProcessTypes.Curve And histogram IsNot Nothing Then
                Dim titleFont As New Font(My.Settings.FontGraph.FontFamily, My.Settings.FontGraph.Size, FontStyle.Bold)
                Dim rows() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & My.Settings.WFCurvesSelectedItem.Replace("'", "''") & "'")
                Dim title As String = "Velocity vs. Frequency"
                If rows.Length > 0 Then title &= " (" & rows(0)("Title") & ")"
                Using sf As New StringFormat, titleBrush As New SolidBrush(My.Settings.FontGraphColor)
                    sf.Alignment = StringAlignment.Center
                    g.DrawString(title, titleFont, titleBrush, (leftMargin + width - rightMargin) / 2, barTop, sf)
                End Using
                barTop += g.MeasureString("I", titleFont).Height
                titleFont.Dispose()

                ' The curves of each histogram channel shown, side by side.
                initializeAnalysis()
                Dim chan As Single = 0
                For Each channel As Integer In {1, 2, 3, 5, 6, 7}
                    Dim show() As Boolean = {False, My.Settings.HIShowRadial, My.Settings.HIShowVertical, My.Settings.HIShowTransverse, False, My.Settings.HIShowRadial2, My.Settings.HIShowVertical2, My.Settings.HIShowTransverse2}
                    If show(channel) And (channel < 4 Or CDbl(summary("Channels")) > 4) Then
                        chan += 1
                        analysisDT(channel) = CommonAnalyses.curvesHstAnalysis(channel)
                    End If
                Next
                If My.Settings.CurvesOnOneChart Then
                    CommonGraphics.drawCurvesTogether(e, g, barTop, width, height, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd, rightMargin, bottomMargin, CInt(resolution))
                Else
                    Dim fromOrder As Integer = 0
                    For Each channelName As String In {My.Settings.Channel1, My.Settings.Channel2, My.Settings.Channel3, My.Settings.Channel4, My.Settings.Channel5,
                                                       My.Settings.Channel6, My.Settings.Channel7, My.Settings.Channel8, My.Settings.Channel9, My.Settings.Channel10}
                        HICurvesOrder(channelName, fromOrder, barTop, leftMargin, barTop, leftMargin, topMargin, resolution, e, g, chan, width - rightMargin, height - bottomMargin)
                    Next
                End If
            End If
            If needRMS Then CommonAnalyses.RMS(g, width - rightMargin, height - bottomMargin)

        ElseIf isBargraph Then
            yPoint = CommonGraphics.drawBGGraphData(e, g, yPoint, aScale, sScale, width, leftMargin, topMargin, rightMargin)
            CommonGraphics.drawBargraph(e, g, yPoint, aScale, sScale, width, height, leftMargin, topMargin, rightMargin, bottomMargin, resolution)
        End If
    End Sub

    ''' <summary>
    ''' Sizes an image of the print document's paper (hundredths of an inch, turned for landscape)
    ''' at the ImageResolution setting, and creates it.
    ''' </summary>
    Public Sub setImageData(ByRef width As Integer, ByRef height As Integer, ByRef img As Bitmap, docToPrint As PrintDocument)
        Dim paper As PaperSize = docToPrint.DefaultPageSettings.PaperSize
        width = CInt(paper.Width * My.Settings.ImageResolution)
        height = CInt(paper.Height * My.Settings.ImageResolution)
        If docToPrint.DefaultPageSettings.Landscape Then
            width = CInt(paper.Height * My.Settings.ImageResolution)
            height = CInt(paper.Width * My.Settings.ImageResolution)
        End If
        img = New Bitmap(width, height)
        ' ImageResolution is the image's dots per inch over 96.
        img.SetResolution(96 * My.Settings.ImageResolution, 96 * My.Settings.ImageResolution)
    End Sub

    ''' <summary>
    ''' Draws the velocity vs. frequency curves of one histogram channel, if it is shown, in the
    ''' next of chan side by side sections; fromOrder counts the sections drawn.
    ''' </summary>
    Public Sub HICurvesOrder(channelName As String, ByRef fromOrder As Integer, ByRef yPoint As Single, graphStart As Integer, maxYLocation As Single, leftMargin As Integer, topMargin As Integer, multiplier As Single, e As PrintPageEventArgs, g As Graphics, chan As Single, width As Integer, height As Integer)
        Dim secondSet As Boolean = CDbl(summary("Channels")) > 4
        Dim channel As Integer = 0
        If channelName = "Radial #1" And My.Settings.HIShowRadial Then
            channel = 1
        ElseIf channelName = "Vertical #1" And My.Settings.HIShowVertical Then
            channel = 2
        ElseIf channelName = "Transverse #1" And My.Settings.HIShowTransverse Then
            channel = 3
        ElseIf channelName = "Radial #2" And My.Settings.HIShowRadial2 And secondSet Then
            channel = 5
        ElseIf channelName = "Vertical #2" And My.Settings.HIShowVertical2 And secondSet Then
            channel = 6
        ElseIf channelName = "Transverse #2" And My.Settings.HIShowTransverse2 And secondSet Then
            channel = 7
        End If
        If channel > 0 Then
            fromOrder += 1
            CommonGraphics.drawCurves(e, g, maxYLocation, channel, fromOrder, CInt(chan), width, height, leftMargin, topMargin, My.Settings.WFCurvesSelectedItem, My.Settings.AnalysisCurvesStart, My.Settings.AnalysisCurvesEnd, 0, 0, multiplier)
        End If
    End Sub

    ''' <summary>
    ''' Draws the limit curves (sets 1 to 6) of the selected criterion into the graph area.
    ''' </summary>
    Public Sub findCurvesCriteria(selectedCurve As String, graphWidth As Integer, graphHeight As Integer, g As Graphics, graphStart As Integer, yPoint As Integer, multiplier As Single, curvesStart As Integer, curvesEnd As Integer)
        Dim criteriaRow() As DataRow = dsCurves.Tables("Titles").Select("Criteria='" & selectedCurve.Replace("'", "''") & "'")
        If criteriaRow.Length = 0 Then Exit Sub
        For s As Byte = 1 To 6
            Dim rows() As DataRow = dsCurves.Tables("Data").Select("ID=" & criteriaRow(0)("ID") & " AND Set=" & s, "Frequency")
            If rows.Length > 0 Then CommonGraphics.drawCriteria(s, rows, criteriaRow(0), graphWidth, graphHeight, g, graphStart, yPoint, multiplier, curvesStart, curvesEnd)
        Next
    End Sub

#End Region

End Module
