''' <summary>
''' Parses seismograph records into string-keyed summary dictionaries and decodes their compressed
''' sample data. GetSummary reads a waveform record header at fixed offsets from a start byte.
''' DecompressWaveform then uses that summary's Samples, SeisMult and AirMult values to unpack a
''' hex-digit stream into five interleaved channels, pulling bits through GetDataValue. Bargraph
''' records go through Decompresssum_Bar, which fills the shared summary dictionary, and then
''' getBarData, which reads Samples, Interval, RecordDate, RangeMult and SeisMult from that
''' dictionary to fill the shared histogram and hstDateTime arrays, so it must run second. Both
''' summary paths decode the record bytes as text and pass it to getCalibrationDate, getHeadings and
''' getComments, which search it for marker strings.
''' </summary>
Public Class Mini_Seis
    ''' <summary>
    ''' Builds the waveform summary from the header that begins at StartByte. Every value is stored
    ''' as a string, so numbers are converted on Add and converted back wherever later steps do
    ''' arithmetic or comparisons on them. Any exception inside the Try ends the method early with
    ''' Status set to Data Error and only the keys added so far.
    ''' </summary>
    Public Shared Function GetSummary(ByVal RecordData() As Byte, ByVal StartByte As Integer) As Dictionary(Of String, String)

        Dim returnValue As New Dictionary(Of String, String)
        returnValue.Add("Seismograph", "Mini-Seis")
        returnValue.Add("Type", "Waveform")
        ' The event number is the three characters at StartByte + 1 to + 3, taken as they stand
        ' with no numeric parsing.
        returnValue.Add("EventNumber", Chr(RecordData(StartByte + 1)) & Chr(RecordData(StartByte + 2)) & Chr(RecordData(StartByte + 3)))
        With returnValue
            ' Every offset below is relative to this shifted start, so header offset n sits at the
            ' caller's StartByte + 5 + n.
            StartByte += 5

            ' This fixed 512 matches the 512 samples added to Samples further down when Duration
            ' is 70 or more.
            .Add("PreTrigger", 512)
            Try
                .Add("SeisTrig", RecordData(StartByte + 5))
                ' AirTrig starts as the raw byte times 2/100, e.g. 50 gives 1, and is scaled by
                ' AirMult below.
                .Add("AirTrig", 2 * RecordData(StartByte + 6) / 100)
                ' Samplerate is 1024 divided by the raw byte, e.g. 4 gives 256; it may be doubled
                ' further down by bit 0x8000 of the word at offsets 43 and 44.
                .Add("Samplerate", 1024 / RecordData(StartByte + 7))

                ' Bit 0x100 of the big-endian word at offsets 43 and 44 selects the higher pair of
                ' air multipliers (8 or 4), otherwise the lower pair (2 or 1); bit 0 of offset 8
                ' then picks the larger of the pair. With a raw trigger byte of 50, AirTrig 1
                ' becomes 8 when both bits are set.
                If (256 And (RecordData(StartByte + 43) * 256 + RecordData(StartByte + 44))) <> 0 Then
                    If (1 And RecordData(StartByte + 8)) = &H1 Then
                        .Add("AirMult", 8)
                        ' The compound assignment converts the stored string to a number,
                        ' multiplies it and stores the product back as a string.
                        returnValue("AirTrig") *= 8
                        .Add("AcousticGain", 20)
                    Else
                        .Add("AirMult", 4)
                        returnValue("AirTrig") *= 4
                        .Add("AcousticGain", 10)
                    End If

                Else

                    If (RecordData(StartByte + 8) And &H1) = 1 Then
                        .Add("AirMult", 2)
                        returnValue("AirTrig") *= 2
                        .Add("AcousticGain", 5)
                    Else
                        .Add("AirMult", 1)
                        ' With AirMult 1, AirTrig keeps its unscaled value.
                        .Add("AcousticGain", 2.5)
                    End If
                End If

                ' SN is the big-endian word at offsets 45 and 46 padded to four digits, e.g. bytes
                ' 0x01 and 0x02 give 258 and the text 0258.
                .Add("SN", CInt(RecordData(StartByte + 45) * 256 + RecordData(StartByte + 46)).ToString("D4"))

                Dim SeisMult As Single = 1
                ' The top bits of this word choose the seismic range, and the remaining bits are
                ' kept in Range for the air maximum. Both bits (0x6000) are tested first because
                ' that pattern would also satisfy the single-bit tests; e.g. 0x6123 leaves Range
                ' 0x0123 = 291 with SeisMult 0.125 and gain 2.5.
                Dim Range As Integer = RecordData(StartByte + 9) * 256 + RecordData(StartByte + 10)
                If (Range And &H6000) = &H6000 Then
                    Range -= &H6000
                    SeisMult = 0.125
                    .Add("SeismicGain", 2.5)
                ElseIf (Range And &H4000) = &H4000 Then
                    Range -= &H4000
                    SeisMult = 0.25
                    .Add("SeismicGain", 5)
                ElseIf (Range And &H2000) = &H2000 Then
                    Range -= &H2000
                    SeisMult = 0.5
                    .Add("SeismicGain", 10)
                Else
                    .Add("SeismicGain", 20)
                End If

                Dim Multiplier As Single = 1
                ' The mm/s setting multiplies seismic values by 25.4, both here for SeismicGain
                ' and in every seismic peak below.
                If My.Settings.SeismicUnits = "mm/s" Then
                    Multiplier = 25.4
                End If

                returnValue("SeismicGain") = Multiplier * CSng(returnValue("SeismicGain"))

                ' SeisMult is stored so DecompressWaveform can read it back to scale the seismic
                ' samples.
                .Add("SeisMult", SeisMult)

                'Seismic Data

                'Air Data
                .Add("MaxA", (2 * Range * returnValue("AirMult") / 100).ToString(My.Settings.AcousticPrecision))
                .Add("AirUnits", "Mb")

                ' MaxA, added just above, is the remaining Range bits times 2 × AirMult / 100,
                ' e.g. 291 with AirMult 4 gives 23.28 before precision formatting. The comparison
                ' converts the stored string back to a number. A zero maximum is stored as 0
                ' because the logarithm of 0 has no finite value.
                If returnValue("MaxA") > 0 Then
                    ' MaxdB is 20 × log10(MaxA / 0.0000002): a MaxA of 0.02 gives 100000, log10 of
                    ' 5, and 100.0.
                    .Add("MaxdB", (20 * Math.Log10(returnValue("MaxA") / 0.0000002)).ToString("F1"))
                Else
                    .Add("MaxdB", 0)
                End If

                ' dBTrig and dBGain use the same conversion on AirTrig and AcousticGain; a gain of
                ' 2.5 gives about 141.9.
                .Add("dBTrig", (20 * Math.Log10(CDbl(returnValue("AirTrig")) / 0.0000002)).ToString("F1"))
                .Add("dBGain", (20 * Math.Log10(CDbl(returnValue("AcousticGain")) / 0.0000002)).ToString("F1"))

                ' The three peak words are big-endian at offsets 11 to 16 and share one scale: raw
                ' × Multiplier × SeisMult / 100. A raw 400 with SeisMult 0.5 in in/s gives 2,
                ' formatted with the SeismicPrecision setting.
                Dim MaxR As Single = ((RecordData(StartByte + 11) * 256.0 + RecordData(StartByte + 12)) * Multiplier * SeisMult / 100)
                .Add("MaxR", MaxR.ToString(My.Settings.SeismicPrecision))
                Dim MaxV As Single = ((RecordData(StartByte + 13) * 256.0 + RecordData(StartByte + 14)) * Multiplier * SeisMult / 100)
                .Add("MaxV", MaxV.ToString(My.Settings.SeismicPrecision))
                Dim MaxT As Single = ((RecordData(StartByte + 15) * 256.0 + RecordData(StartByte + 16)) * Multiplier * SeisMult / 100)
                .Add("MaxT", MaxT.ToString(My.Settings.SeismicPrecision))

                ' SeisTrig was stored as the raw byte at offset 5. Here it is replaced using the
                ' same scale as the peaks, so it compares with them directly.
                Dim SeisTr As Single = CSng(returnValue("SeisTrig")) * Multiplier * SeisMult / 100
                returnValue("SeisTrig") = SeisTr.ToString(My.Settings.SeismicPrecision)

                ' Offset 18 packs two nibbles. Its high nibble (intexp) becomes the low four bits
                ' of a mantissa whose high bits come from offset 17, and its low nibble minus 1 is
                ' a power of two. The branch gives 0 for values under 16, as integer division by
                ' 16 also would.
                Dim intexp As Integer
                If RecordData(StartByte + 18) < 16 Then
                    intexp = 0
                Else
                    intexp = RecordData(StartByte + 18) \ 16
                End If

                Dim exp As Integer = RecordData(StartByte + 18) - intexp * 16 - 1
                ' MaxVS is the rounded square root of mantissa × 2^exp, then scaled like the
                ' peaks. E.g. offset 17 = 10 and offset 18 = 0x35 give intexp 3 and exp 4, so (160
                ' + 3) × 16 = 2608, square root about 51.07, CInt 51, then × Multiplier × SeisMult
                ' / 100. A low nibble of 0 gives exp −1 and halves the mantissa.
                Dim MAXvs As Single = (Multiplier * CInt(Math.Sqrt((RecordData(StartByte + 17) * 16 + intexp) * 2 ^ (exp))) * SeisMult / 100)

                .Add("MaxVS", MAXvs.ToString(My.Settings.SeismicPrecision))

                'Frequencies over .1 Hz

                .Add("AHz", ((RecordData(StartByte + 29) * 256 + RecordData(StartByte + 30)) / 10).ToString("F1"))
                ' Each frequency is a big-endian word in tenths of a hertz, e.g. 0x01 and 0x2C
                ' give 300 and the text 30.0. The A, R, V and T words occupy offsets 29 to 36 in
                ' that order.
                .Add("RHz", ((RecordData(StartByte + 31) * 256 + RecordData(StartByte + 32)) / 10).ToString("F1"))
                .Add("VHz", ((RecordData(StartByte + 33) * 256 + RecordData(StartByte + 34)) / 10).ToString("F1"))
                .Add("THz", ((RecordData(StartByte + 35) * 256 + RecordData(StartByte + 36)) / 10).ToString("F1"))

                ' Offset 37 holds the voltage in tenths, e.g. 125 gives 12.5.
                .Add("Voltage", (RecordData(StartByte + 37) / 10).ToString("F1"))

                ' Offset 40 is a two-digit year: below 80 it is placed in the 2000s, otherwise in
                ' the 1900s.
                Dim thisValue As Integer = RecordData(StartByte + 40)
                If thisValue < 80 Then
                    thisValue += 2000
                Else
                    thisValue += 1900
                End If

                ' Range is reused here for the hour, taken from offset 41 with its top bit
                ' cleared, e.g. 0x8E gives 14. The date comes from offsets 38 (month) and 39 (day)
                ' and the minute from offset 42, while seconds are always 0. The date part uses
                ' the current culture's short date format.
                Range = RecordData(StartByte + 41)
                If Range >= 128 Then
                    Range -= 128
                End If
                .Add("RecordDate", DateSerial(thisValue, RecordData(StartByte + 38), RecordData(StartByte + 39)).ToString("d") & " " & TimeSerial(LTrim(Str(Range)), RecordData(StartByte + 42), 0).ToString("HH:mm:ss"))
                ' setTimeFormat receives the dictionary right after RecordDate is added and before
                ' any later keys exist.
                CommonFunctions.setTimeFormat(returnValue)

                ' Bit 0x8000 of the same word used for the air range doubles the sample rate, e.g.
                ' 256 becomes 512.
                If RecordData(StartByte + 43) * 256 + RecordData(StartByte + 44) >= &H8000 Then
                    returnValue("Samplerate") = CInt(returnValue("Samplerate")) * 2
                End If

                ' Duration is the big-endian word at offsets 47 and 48. Samples equals Duration
                ' when it is under 70; otherwise the 512 pretrigger samples are added, so 1000
                ' gives 1512. DecompressWaveform sizes its output from this count.
                .Add("Duration", (RecordData(StartByte + 47) * 256 + RecordData(StartByte + 48)))

                If returnValue("Duration") < 70 Then .Add("Samples", returnValue("Duration")) Else .Add("Samples", returnValue("Duration") + 512)

                ' PPV is the largest of MaxR, MaxV and MaxT, paired with its frequency. Only a
                ' strictly greater value replaces the current pick, so R wins only above V, a tie
                ' between R and V goes to V, and T wins only above both.
                Dim peakVal As String
                Dim peakHz As String
                If CSng(returnValue("MaxR")) > CSng(returnValue("MaxV")) Then
                    peakVal = returnValue("MaxR")
                    peakHz = returnValue("RHz")
                Else
                    peakVal = returnValue("MaxV")
                    peakHz = returnValue("VHz")
                End If

                ' peakVal is a string here, so VB converts it to a number for the comparison with
                ' the Single.
                If CSng(returnValue("MaxT")) > peakVal Then
                    peakVal = returnValue("MaxT")
                    peakHz = returnValue("THz")
                End If

                .Add("PPV", peakVal)
                .Add("PeakHz", peakHz)

                ' The pointer, weighting and later fields have no source in a waveform header and
                ' get fixed values. JobEndDateTime is the current clock time, not a value from the
                ' record.
                .Add("APointer", 0)
                .Add("RPointer", 0)
                .Add("VPointer", 0)
                .Add("TPointer", 0)
                .Add("VSPointer", 0)

                .Add("AWeighted", False)

                .Add("Interval", "N/A")
                .Add("VoltageEnd", "N/A")
                .Add("JobEndDateTime", Now.ToString("G"))
                .Add("CalSamples", 50)
                .Add("AirOff", False)
                .Add("Channels", 4)

                ' The whole record, not just the header, is turned into text with code page 28591
                ' so the three helper methods can scan it for markers.
                Dim recordText As String = System.Text.Encoding.GetEncoding(28591).GetString(RecordData)
                .Add("CalibrationDateSeis", getCalibrationDate(recordText))
                .Add("RecordHeadings", getHeadings(recordText))
                .Add("RecordComments", getComments(recordText))
            Catch ex As Exception
                ' Keys added before the failure remain. The early return skips Status Okay, the
                ' advanced rescaling, SeisUnits and Version.
                .Add("Status", "Data Error")
                Return returnValue
            End Try

            .Add("Status", "Okay")

            ' In advanced mode, a matching SN in advancedDT sets the shared flag. The loop only
            ' sets it to True and never clears it, so a True left from an earlier call also passes
            ' the test below.
            If ReviewAnalyze.useAdvanced Then

                For Each thisCalibrationDate As DataRow In ReviewAnalyze.advancedDT.Rows
                    If thisCalibrationDate("SN") = returnValue("SN") Then
                        sharedVariables.useAdvanced = True
                    End If
                Next

                If sharedVariables.useAdvanced Then 'Check against database
                    ' The four rescaling lines below read the sharedVariables channel names,
                    ' ranges and precisions after getAdvancedData has been given the summary.
                    Call CommonFunctions.getAdvancedData(returnValue)

                    ' Each named channel replaces its peak with peak × channel range / gain,
                    ' formatted with that channel's precision. Channel 1 maps to MaxV, 2 to MaxR,
                    ' 3 to MaxT and 4 to MaxA. E.g. MaxV 0.5 with range 10 and SeismicGain 20
                    ' gives 0.25. SeismicGain already includes the 25.4 factor in mm/s.
                    If sharedVariables.channel1Name.Length > 0 Then .Item("MaxV") = (.Item("MaxV") * sharedVariables.channel1Range / .Item("SeismicGain")).ToString(sharedVariables.channel1Precision)
                    If sharedVariables.channel2Name.Length > 0 Then .Item("MaxR") = (.Item("MaxR") * sharedVariables.channel2Range / .Item("SeismicGain")).ToString(sharedVariables.channel2Precision)
                    If sharedVariables.channel3Name.Length > 0 Then .Item("MaxT") = (.Item("MaxT") * sharedVariables.channel3Range / .Item("SeismicGain")).ToString(sharedVariables.channel3Precision)
                    ' The air channel is skipped when AirOff is true; GetSummary always stores
                    ' False, so here only the channel name decides.
                    If sharedVariables.channel4Name.Length > 0 And Not Convert.ToBoolean(.Item("AirOff")) Then .Item("MaxA") = (.Item("MaxA") * sharedVariables.channel4Range / .Item("AcousticGain")).ToString(sharedVariables.channel4Precision)

                End If

            End If


            ' SeisUnits is in/s whatever the SeismicUnits setting is; the setting only changed the
            ' scale of the values above.
            .Add("SeisUnits", "in/s")

            .Add("Version", "1")

        End With
        Return returnValue

    End Function
    ''' <summary>
    ''' Unpacks the hex-digit stream of a waveform record into wave, indexed (channel, sample), with
    ''' channels 0 to 4 interleaved one value each per sample. Calibration samples that follow go
    ''' into the shared waveCal array. summary must come from GetSummary for the same record, since
    ''' Samples, SeisMult and AirMult are read from it. Returns False on any exception, which can
    ''' leave wave partly filled.
    ''' </summary>
    Public Shared Function DecompressWaveform(ByVal hexRecord As String, ByRef wave(,) As Single, ByVal summary As Dictionary(Of String, String)) As Boolean
        Try

            ' CalDivider is the sample count. Sample numbers 1 to CalDivider go to wave, and
            ' higher ones go to waveCal at sampleNumber − CalDivider. Column 0 of both arrays
            ' stays 0 and is the base that the first delta of each channel is added to, so the
            ' calibration block starts from 0 rather than from the last wave sample.
            Dim CalDivider As Long = summary("Samples")
            ReDim wave(4, CalDivider)

            ReDim sharedVariables.waveCal(4, 50)
            'Decompress the record

            Dim lngA As Long
            ' rSave holds, per channel, how many more samples repeat the previous value.
            Dim rSave(4) As Integer
            Dim iData As Integer
            Dim Data1 As Integer
            Dim strByte As String
            ' bSize holds the current code width in bits for each channel, starting at 8.
            Dim bSize(4) As Integer
            Dim dSize As Integer
            Dim sampleNumber As Integer
            Dim bitZero As Integer
            ' Bit is the index (3 down to 0) of the next unread bit in Data1, the current hex
            ' digit, and dataCount is the 1-based position of that digit in hexRecord.
            ' GetDataValue updates all three by reference.
            Dim Bit As Integer
            Dim dataCount As Integer

            'Initialize Variables
            lngA = 0
            ' Bit 3 means all four bits of the first digit are still unread.
            Bit = 3
            sampleNumber = 1
            bSize(0) = 8
            bSize(1) = 8
            bSize(2) = 8
            bSize(3) = 8
            bSize(4) = 8

            dataCount = 0

            ' Skips leading characters until one falls between 0 and z in string order, then loads
            ' it as the first digit.
            Do
                dataCount += 1
                strByte = Mid(hexRecord, dataCount, 1)
                If strByte >= "0" And strByte <= "z" Then
                    Data1 = Val("&H" & strByte)
                    Exit Do
                End If
            Loop

            ' Each pass decodes one value for channel lngA. A pending repeat count copies the
            ' previous sample. Otherwise a code of bSize bits is read, and the code equal to
            ' bitZero (the top bit alone) is an escape followed by a 4-bit command.
            Do
                If rSave(lngA) = 0 Then
                    ' bitZero is 2^(bSize − 1), e.g. 16 (binary 10000) for a 5-bit code. That
                    ' pattern is the escape, so it is never applied as a plain delta.
                    Select Case bSize(lngA)
                        Case 8
                            bitZero = 128
                        Case 7
                            bitZero = 64
                        Case 6
                            bitZero = 32
                        Case 5
                            bitZero = 16
                        Case 4
                            bitZero = 8
                        Case 3
                            bitZero = 4
                        Case 2
                            bitZero = 2
                        Case 1
                            bitZero = 1
                    End Select
                    iData = GetDataValue((hexRecord), bSize(lngA), Bit, dataCount, Data1)
                    ' Reading the 4-bit command consumes exactly four bits, so Bit ends where it
                    ' started. The cases below take the low bits of Data1 and the high bits of the
                    ' next digit; e.g. at Bit 2, three bits come from Data1 and one from the next
                    ' digit.
                    If iData = bitZero Then 'New sample size follows
                        iData = 0
                        Select Case Bit
                            Case 3
                                iData = Data1
                                dataCount += 1
                                Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                            Case 2
                                iData = (7 And Data1) * 2
                                dataCount += 1
                                Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                iData = iData + (8 And Data1) * 0.125
                            Case 1
                                iData = (3 And Data1) * 4
                                dataCount += 1
                                Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                iData = iData + (12 And Data1) * 0.25
                            Case 0
                                iData = (1 And Data1) * 8
                                dataCount += 1
                                Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                iData = iData + (14 And Data1) * 0.5
                        End Select
                        ' Command 15 stores an absolute value: the next eight bits minus 128, so
                        ' 0x85 gives 5. This replaces the sample rather than adding to it.
                        Select Case iData
                            Case 15 'Long Repeat
                                iData = 0
                                Select Case Bit
                                    Case 3
                                        dataCount += 1
                                        If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = 16 * Data1 + Val("&H" & Mid(hexRecord, dataCount, 1)) - 128 Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = 16 * Data1 + Val("&H" & Mid(hexRecord, dataCount, 1)) - 128
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                    Case 2
                                        iData = (7 And Data1) * 32
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (2 * Data1)
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (8 And Data1) * 0.125
                                        If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = iData - 128 Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = iData - 128
                                    Case 1
                                        iData = (3 And Data1) * 64
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (4 * Data1)
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (12 And Data1) * 0.25
                                        If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = iData - 128 Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = iData - 128
                                    Case 0
                                        iData = (1 And Data1) * 128
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (8 * Data1)
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (14 And Data1) * 0.5
                                        If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = iData - 128 Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = iData - 128
                                End Select
                            ' Commands 0 to 7 start a run: command × 16 plus the next four bits is
                            ' saved in rSave, the current sample copies the previous one, and the
                            ' next rSave visits to this channel copy as well. E.g. command 2
                            ' followed by 5 gives rSave 37, so 38 samples in all repeat the last
                            ' value.
                            Case Is < 8 'Short Repeat

                                rSave(lngA) = iData * 16
                                iData = 0
                                Select Case Bit
                                    Case 3
                                        iData = Data1
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                    Case 2
                                        iData = (7 And Data1) * 2
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (8 And Data1) * 0.125
                                    Case 1
                                        iData = (3 And Data1) * 4
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (12 And Data1) * 0.25
                                    Case 0
                                        iData = (1 And Data1) * 8
                                        dataCount += 1
                                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                                        iData = iData + (14 And Data1) * 0.5
                                End Select

                                rSave(lngA) += iData


                                If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = wave(lngA, sampleNumber - 1) Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = sharedVariables.waveCal(lngA, sampleNumber - CalDivider - 1)
                            ' Commands 8 to 14 set a new code width of command − 6 (2 to 8 bits,
                            ' e.g. 11 gives 5) and then read one value at that width, which is
                            ' handled like a plain delta.
                            Case 8 To 14 'ChangeSamplesize
                                bSize(lngA) = iData - 6
                                iData = GetDataValue((hexRecord), bSize(lngA), Bit, dataCount, Data1)
                                ' For the first sample, a positive value is offset by 128, so an
                                ' 8-bit 130 gives 2; the sign rule below is the same as in the
                                ' plain path.
                                If sampleNumber = 1 Then
                                    If iData > 0 Then iData -= 128
                                End If

                                Select Case bSize(lngA)
                                    Case 8
                                        dSize = 256
                                    Case 7
                                        dSize = 128
                                    Case 6
                                        dSize = 64
                                    Case 5
                                        dSize = 32
                                    Case 4
                                        dSize = 16
                                    Case 3
                                        dSize = 8
                                    Case 2
                                        dSize = 4
                                End Select

                                If iData > dSize * 0.5 Then
                                    iData -= dSize
                                End If
                                If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = wave(lngA, sampleNumber - 1) + iData Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = sharedVariables.waveCal(lngA, sampleNumber - CalDivider - 1) + iData
                        End Select
                    Else
                        If sampleNumber = 1 Then
                            If iData > 0 Then iData -= 128
                        End If

                        Select Case bSize(lngA)
                            Case 8
                                dSize = 256
                            Case 7
                                dSize = 128
                            Case 6
                                dSize = 64
                            Case 5
                                dSize = 32
                            Case 4
                                dSize = 16
                            Case 3
                                dSize = 8
                            Case 2
                                dSize = 4
                        End Select

                        ' Values above half the range are negative in two's complement: with 5
                        ' bits dSize is 32, so 20 becomes −12.
                        If iData > dSize * 0.5 Then
                            iData -= dSize
                        End If
                        If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = wave(lngA, sampleNumber - 1) + iData Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = sharedVariables.waveCal(lngA, sampleNumber - CalDivider - 1) + iData
                    End If
                Else
                    ' A pending run copies this channel's previous value and counts down by one;
                    ' no bits are read.
                    rSave(lngA) -= 1
                    If sampleNumber <= CalDivider Then wave(lngA, sampleNumber) = wave(lngA, sampleNumber - 1) Else sharedVariables.waveCal(lngA, sampleNumber - CalDivider) = sharedVariables.waveCal(lngA, sampleNumber - CalDivider - 1)
                End If

                ' After channel 4 the channel index wraps to 0 and the sample number advances.
                lngA += 1
                If lngA = 5 Then
                    lngA = 0
                    sampleNumber += 1
                End If
                ' Decoding stops once sampleNumber reaches CalDivider + 50, so waveCal receives
                ' calibration samples 1 to 49.
                If sampleNumber >= CalDivider + 50 Then Exit Do

            Loop

            'Correct for Ranges

            Dim rangeMult As Single
            ' rangeMult turns raw seismic counts into velocity the same way GetSummary scales its
            ' peaks: SeisMult / 100, times 25.4 unless the setting is in/s.
            If My.Settings.SeismicUnits = "in/s" Then
                rangeMult = CSng(summary("SeisMult")) / 100
            Else
                rangeMult = 25.4 * CSng(summary("SeisMult")) / 100
            End If

            ' Channel 4 carries flag bits, and those of the first sample set a record-wide factor:
            ' the 2 bit gives 2, else the 4 bit gives 4, else 1. This is read before the loop
            ' below overwrites channel 4.
            Dim Multiplier1 As Single = 1
            If wave(4, 1) And 2 Then
                Multiplier1 = 2
            ElseIf wave(4, 1) And 4 Then
                Multiplier1 = 4
            End If

            ' Air samples use the same 2 × AirMult / 100 scale as MaxA. Seismic samples are
            ' multiplied by Multiplier1 × rangeMult, and by 4 more when that sample's channel 4
            ' has the 1 bit set; e.g. raw 10 with factor 1, SeisMult 0.5 and in/s gives 0.05.
            For sampleNumber = 1 To CalDivider
                wave(0, sampleNumber) = wave(0, sampleNumber) * 2 * CInt(summary("AirMult")) / 100
                If wave(4, sampleNumber) And 1 Then
                    wave(1, sampleNumber) *= 4 * Multiplier1 * rangeMult
                    wave(2, sampleNumber) *= 4 * Multiplier1 * rangeMult
                    wave(3, sampleNumber) *= 4 * Multiplier1 * rangeMult
                Else
                    wave(1, sampleNumber) *= Multiplier1 * rangeMult
                    wave(2, sampleNumber) *= Multiplier1 * rangeMult
                    wave(3, sampleNumber) *= Multiplier1 * rangeMult
                End If
                ' Channel 4 is then overwritten with the vector sum, e.g. 0.03, 0.04 and 0 give
                ' 0.05. The flag test for this sample has already run, so the order of these lines
                ' matters.
                wave(4, sampleNumber) = Math.Sqrt(wave(1, sampleNumber) ^ 2 + wave(2, sampleNumber) ^ 2 + wave(3, sampleNumber) ^ 2)
            Next

            ' With more than 50 samples, the decoded calibration values are scaled by the flag
            ' factors only: air × 2 and seismic × Multiplier1, with no AirMult, SeisMult or unit
            ' factor. Otherwise waveCal is filled from the first 50 already scaled wave samples.
            If CalDivider > 50 Then
                For sampleNumber = 1 To 50
                    waveCal(0, sampleNumber) *= 2
                    If waveCal(4, sampleNumber) And 1 Then
                        waveCal(1, sampleNumber) *= 4 * Multiplier1
                        waveCal(2, sampleNumber) *= 4 * Multiplier1
                        waveCal(3, sampleNumber) *= 4 * Multiplier1
                    Else
                        waveCal(1, sampleNumber) *= Multiplier1
                        waveCal(2, sampleNumber) *= Multiplier1
                        waveCal(3, sampleNumber) *= Multiplier1
                    End If
                Next
            Else
                For sampleNumber = 1 To 50
                    waveCal(0, sampleNumber) = CDbl(wave(0, sampleNumber))
                    waveCal(1, sampleNumber) = CDbl(wave(1, sampleNumber))
                    waveCal(2, sampleNumber) = CDbl(wave(2, sampleNumber))
                    waveCal(3, sampleNumber) = CDbl(wave(3, sampleNumber))
                Next
            End If

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the next bitSize bits, most significant first, from the hex-digit stream and returns
    ''' them as an unsigned value. Bit is the index of the next unread bit of Data1. When a read
    ''' uses up Data1, dataCount moves to the next digit, Data1 is reloaded, and Bit is set to where
    ''' the following read starts. A bitSize outside 2 to 8 matches no case, so it returns 0 without
    ''' consuming bits.
    ''' </summary>
    Public Shared Function GetDataValue(ByVal hexRecord As String, ByVal bitSize As Integer, ByRef Bit As Integer, ByRef dataCount As Integer, ByRef Data1 As Integer) As Integer

        GetDataValue = 0
        Select Case Bit
            ' At Bit 3, whole digits are taken first. Sizes 5 to 7 take Data1 shifted up by
            ' bitSize − 4 plus the top bitSize − 4 bits of the next digit; e.g. size 6 is 4 ×
            ' Data1 plus the next digit's top two bits, leaving Bit 1.
            Case 3
                Select Case bitSize
                    Case 8
                        dataCount += 1
                        GetDataValue = 16 * Data1 + Val("&H" & Mid(hexRecord, dataCount, 1))
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                    Case 5 To 7
                        GetDataValue = 2 ^ (bitSize - 4) * Data1
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + ((16 - (2 ^ (8 - bitSize))) And (Data1)) * 0.125 * 2 ^ (bitSize - 5)
                        Bit = 7 - bitSize
                    Case 4
                        GetDataValue = (Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        Bit = 3
                    ' Sizes 2 and 3 fit inside Data1, so its top bits are shifted down and
                    ' dataCount stays; e.g. size 2 keeps the top two bits and leaves Bit 1.
                    Case 2 To 3
                        GetDataValue = ((16 - (2 ^ (4 - bitSize))) And (Data1)) * 0.25 * (bitSize - 1)
                        Bit = 3 - bitSize
                End Select
            ' At Bit 2, three bits remain in Data1. Each case takes (7 And Data1) shifted up and
            ' fills the rest from the following digits; e.g. size 5 with Data1 0xB and next digit
            ' 0x6 gives 3 × 4 + 1 = 13 and leaves Bit 1.
            Case 2
                Select Case bitSize
                    Case 8
                        GetDataValue = (7 And Data1) * 32
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (2 * Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 7
                        GetDataValue = (7 And Data1) * 16
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + Data1
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        Bit = 3
                    Case 6
                        GetDataValue = (7 And Data1) * 8
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 5
                        GetDataValue = (7 And Data1) * 4
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 4
                        GetDataValue = (7 And Data1) * 2
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 3
                        GetDataValue = (7 And Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        Bit = 3
                    ' Size 2 at Bit 2 uses bits 2 and 1 of Data1 and leaves Bit 0 without moving
                    ' to the next digit.
                    Case 2
                        GetDataValue = (6 And Data1) * 0.5
                        Bit = 0
                End Select
            ' At Bit 1, two bits remain; they are taken as (3 And Data1) and shifted up by bitSize
            ' − 2.
            Case 1
                Select Case bitSize
                    Case 8
                        GetDataValue = (3 And Data1) * 64
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (4 * Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 7
                        GetDataValue = (3 And Data1) * 32
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (2 * Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 6
                        GetDataValue = (3 And Data1) * 16
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        Bit = 3
                    Case 5
                        GetDataValue = (3 And Data1) * 8
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 4
                        GetDataValue = (3 And Data1) * 4
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 3
                        GetDataValue = (3 And Data1) * 2
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (8 And Data1) * 0.125
                        Bit = 2
                    Case 2
                        GetDataValue = (3 And Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        Bit = 3
                End Select
            ' At Bit 0, one bit remains. The cases for sizes 6 and 2 add the next digit's top bit
            ' as a plain +1, which equals (8 And Data1) × 0.125.
            Case 0
                Select Case bitSize
                    Case 8
                        GetDataValue = (1 And Data1) * 128
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (8 * Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 7
                        GetDataValue = (1 And Data1) * 64
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (4 * Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 6
                        GetDataValue = (1 And Data1) * 32
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (2 * Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        If (8 And Data1) Then
                            GetDataValue = GetDataValue + 1
                        End If
                        Bit = 2
                    Case 5
                        GetDataValue = (1 And Data1) * 16
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (Data1)
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        Bit = 3
                    Case 4
                        GetDataValue = (1 And Data1) * 8
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))

                        GetDataValue = GetDataValue + (14 And Data1) * 0.5
                        Bit = 0
                    Case 3
                        GetDataValue = (1 And Data1) * 4
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        GetDataValue = GetDataValue + (12 And Data1) * 0.25
                        Bit = 1
                    Case 2
                        GetDataValue = (1 And Data1) * 2
                        dataCount += 1
                        Data1 = Val("&H" & Mid(hexRecord, dataCount, 1))
                        If (8 And Data1) Then
                            GetDataValue = GetDataValue + 1
                        End If
                        Bit = 2
                End Select
        End Select

    End Function
    ''' <summary>
    ''' Builds a bargraph summary in the shared summary dictionary, replacing any earlier one. The
    ''' fields sit at fixed offsets after the first CR LF that follows a # byte. On any exception
    ''' Status becomes Data Error and the keys added so far remain; getBarData relies on Samples,
    ''' Interval, RecordDate, RangeMult and SeisMult being present.
    ''' </summary>
    Public Shared Sub Decompresssum_Bar(ByVal Bar_Dump() As Byte)

        summary = New Dictionary(Of String, String) From {
            {"Seismograph", "Mini-Seis"},
            {"Type", "Bargraph"},
            {"AirOff", False},
            {"Samplerate", 1024}
        }

        Try
            Dim intA As Integer = 0
            Dim x As Integer
            ' intA becomes the index of the first # byte, where the search for the CR LF begins.
            For x = 0 To Bar_Dump.Length
                If Bar_Dump(x) = &H23 Then 'Find Length Value
                    intA = x
                    Exit For
                End If
            Next x
            ' The event number is the three ASCII digits just before the CR, e.g. 1, 2, 3 give
            ' 0123. x then steps past the LF, and all later offsets count from that byte. If no CR
            ' LF follows, x ends beyond the array and the first read below throws, which ends in
            ' Data Error.
            For x = intA + 1 To UBound(Bar_Dump)
                If Bar_Dump(x - 1) = &HD And Bar_Dump(x) = &HA Then
                    summary.Add("EventNumber", (100 * Val(Chr(Bar_Dump(x - 4))) + 10 * Val(Chr(Bar_Dump(x - 3))) + Val(Chr(Bar_Dump(x - 2)))).ToString("0000"))
                    x += 1
                    Exit For
                End If
            Next x
            ' Offset 6 is a two-digit year, windowed as in GetSummary. Month and day are at
            ' offsets 4 and 5, hour and minute at 7 and 8.
            Dim intYear As Integer = Bar_Dump(x + 6)
            If Val(intYear) < 80 Then
                intYear += 2000
            Else
                intYear += 1900
            End If

            ' Voltage values at offsets 11 and 12 are scaled by 75/255 and then divided by 10,
            ' e.g. 204 gives 6.0.
            summary.Add("Voltage", (75 / 255 * Bar_Dump(x + 11) / 10).ToString("F1"))
            summary.Add("VoltageEnd", (75 / 255 * Bar_Dump(x + 12) / 10).ToString("F1"))

            Dim MaxA As Single
            ' Bit 0x80 of offset 35 selects the air scale: clear gives 2/100 with gain 2.5 and 142
            ' dB, set gives 4/100 with 5 and 148 dB. E.g. a word of 500 at offsets 17 and 18 gives
            ' 10 or 20.
            If Bar_Dump(x + 35) < 128 Then
                MaxA = 2 * (256 * Bar_Dump(x + 17) + Bar_Dump(x + 18)) / 100
                summary.Add("MaxA", MaxA.ToString(My.Settings.AcousticPrecision))
                summary.Add("AcousticGain", 2.5)
                summary.Add("dBGain", 142)
            Else
                MaxA = 4 * (256 * Bar_Dump(x + 17) + Bar_Dump(x + 18)) / 100
                summary.Add("MaxA", MaxA.ToString(My.Settings.AcousticPrecision))
                summary.Add("AcousticGain", 5)
                summary.Add("dBGain", 148)
            End If
            ' MaxdB uses the same 20 × log10(MaxA / 0.0000002) as GetSummary, with 0 when MaxA is
            ' 0.
            If MaxA > 0 Then
                summary.Add("MaxdB", (20 * Math.Log10(MaxA / 0.0000002)).ToString("F1"))
            Else
                summary.Add("MaxdB", 0)
            End If

            summary.Add("SeisTrig", "N/A")
            summary.Add("AirTrig", "N/A")
            summary.Add("AirUnits", "Mb")
            summary.Add("dBTrig", "N/A")

            Dim rangeMult As Integer
            ' The low two bits of the same offset 35 pick the seismic range. The 1 bit is tested
            ' before the 2 bit, so a value with both set gives 2.
            If Bar_Dump(x + 35) And &H1 Then
                rangeMult = 2
                summary.Add("RangeMult", 2)
                summary.Add("SeismicGain", 10)
            ElseIf Bar_Dump(x + 35) And &H2 Then
                rangeMult = 4
                summary.Add("RangeMult", 4)
                summary.Add("SeismicGain", 20)
            Else
                rangeMult = 1
                summary.Add("RangeMult", 1)
                summary.Add("SeismicGain", 5)
            End If

            Dim SeisMult As Single
            ' Offset 36 maps 0, 32, 64, 96 and 128 to halving factors from 1 down to 0.0625. Any
            ' other value leaves SeisMult at 0, which zeroes PPV and MaxVS.
            Select Case Bar_Dump(x + 36)
                Case 0 : SeisMult = 1
                Case 32 : SeisMult = 0.5
                Case 64 : SeisMult = 0.25
                Case 96 : SeisMult = 0.125
                Case 128 : SeisMult = 0.0625
            End Select

            Dim Multiplier As Single = 1
            If My.Settings.SeismicUnits = "mm/s" Then
                Multiplier = 25.4
            End If

            summary("SeismicGain") = Multiplier * CSng(summary("SeismicGain"))

            summary.Add("SeisMult", SeisMult)

            'Seismic Data

            If My.Settings.SeismicUnits = "in/s" Then

                ' PPV and MaxVS are big-endian words at offsets 23–24 and 29–30, scaled by
                ' rangeMult × SeisMult / 100; e.g. 250 with rangeMult 2 and SeisMult 0.5 gives 2.5
                ' in/s. The mm/s branch adds the 25.4 factor.
                Dim PPV As Single = rangeMult * (256 * Bar_Dump(x + 23) + Bar_Dump(x + 24)) * SeisMult / 100
                summary.Add("PPV", PPV.ToString(My.Settings.SeismicPrecision))

                Dim MAXvs As Single = rangeMult * (256 * Bar_Dump(x + 29) + Bar_Dump(x + 30)) * SeisMult / 100
                summary.Add("MaxVS", MAXvs.ToString(My.Settings.SeismicPrecision))

            Else
                Dim PPV As Single = 25.4 * rangeMult * (256 * Bar_Dump(x + 23) + Bar_Dump(x + 24)) * SeisMult / 100
                summary.Add("PPV", PPV.ToString(My.Settings.SeismicPrecision))

                Dim MAXvs As Single = 25.4 * rangeMult * (256 * Bar_Dump(x + 29) + Bar_Dump(x + 30)) * SeisMult / 100
                summary.Add("MaxVS", MAXvs.ToString(My.Settings.SeismicPrecision))

            End If

            ' Interval is 60 × offset 37, so 5 gives 300, and 0 becomes 6. getBarData spaces its
            ' timestamps by this many seconds.
            summary.Add("Interval", 10 * Bar_Dump(x + 37) * 6)
            If summary("Interval") = 0 Then
                summary("Interval") = 6
            End If
            'New IV and SN
            summary.Add("SN", 256 * Bar_Dump(x + 44) + Bar_Dump(x + 45))
            ' Samples is the big-endian word at offsets 46 and 47, the number of 5-byte histogram
            ' entries that getBarData reads.
            summary.Add("Samples", 256 * Bar_Dump(x + 46) + Bar_Dump(x + 47))
            ' The date and time are built as text and parsed back with CDate, so the result
            ' depends on the current culture's date format.
            summary.Add("RecordDate", CDate(DateSerial(intYear, Bar_Dump(x + 4), Bar_Dump(x + 5)).ToString("d") & " " & TimeSerial(Bar_Dump(x + 7), Bar_Dump(x + 8), 0).ToString("HH: mm")))
            CommonFunctions.setTimeFormat(summary)
            ' JobEndDateTime adds Interval × 6 × Samples seconds to RecordDate, e.g. 300 × 6 × 100
            ' = 180000 seconds, or 50 hours.
            summary.Add("JobEndDateTime", DateAdd("s", CInt(summary("Interval")) * 6 * CInt(summary("Samples")), summary("RecordDate")))

            ' As in GetSummary, the whole dump is decoded with code page 28591 for the marker
            ' searches.
            Dim recordText As String = System.Text.Encoding.GetEncoding(28591).GetString(Bar_Dump)
            summary.Add("CalibrationDateSeis", getCalibrationDate(recordText))
            summary.Add("RecordHeadings", getHeadings(recordText))
            summary.Add("RecordComments", getComments(recordText))

            ' Status Okay and the fixed fields are added only after every parsed value has
            ' succeeded. Peak frequency, per-axis peaks and duration get fixed values here.
            summary.Add("Status", "Okay")
            summary.Add("APointer", 0)
            summary.Add("PPVPointer", 0)
            summary.Add("VSPointer", 0)
            summary.Add("AWeighted", False)
            summary.Add("PeakHz", "N/A")
            summary.Add("MaxR", 0)
            summary.Add("MaxV", 0)
            summary.Add("MaxT", 0)
            summary.Add("AHz", 0)
            summary.Add("RHz", 0)
            summary.Add("VHz", 0)
            summary.Add("THz", 0)
            summary.Add("Duration", "N/A")
            summary.Add("Channels", 4)

        Catch ex As Exception : summary.Add("Status", "Data Error")
        End Try

    End Sub
    ''' <summary>
    ''' Fills the shared histogram (row 0 air, rows 1 and 2 the two seismic words) and hstDateTime
    ''' arrays from the dump, one entry per sample at index 1 to Samples, with hstDateTime index 0
    ''' holding RecordDate. It must run after Decompresssum_Bar on the same dump, since all scaling
    ''' and counts come from summary. Returns False on any exception.
    ''' </summary>
    Public Shared Function getBarData(ByVal Bar_Dump() As Byte) As Boolean
        Try
            Dim intA As Integer
            Dim x As Integer
            intA = 0

            ' The same search as in Decompresssum_Bar puts x on the byte after the CR LF, so the
            ' offsets match that method's.
            For x = 0 To Bar_Dump.Length
                If Bar_Dump(x) = &H23 Then 'Find Length Value
                    intA = x
                    Exit For
                End If
            Next x
            For x = intA + 1 To UBound(Bar_Dump)
                If Bar_Dump(x - 1) = &HD And Bar_Dump(x) = &HA Then
                    x += 1
                    Exit For
                End If
            Next

            Dim y As Integer
            Dim z As Int64
            Dim m As Int64
            y = 0
            ReDim sharedVariables.histogram(2, summary("Samples"))
            ReDim hstDateTime(summary("Samples"))
            sharedVariables.hstDateTime(0) = summary("RecordDate")
            ' Entries are 5 bytes each, starting at x + 50: one air byte and two big-endian
            ' seismic words, so sample 3 starts at x + 60. With Samples 0 the range is empty and
            ' only index 0 is set.
            For z = x + 50 To x + 50 + (summary("Samples") - 1) * 5 Step 5
                y += 1
                ' Entry y is timestamped y × Interval seconds after RecordDate, e.g. an Interval
                ' of 300 gives 900 seconds for y = 3.
                m = y * summary("Interval")
                sharedVariables.hstDateTime(y) = DateAdd("s", m, summary("RecordDate"))
                ' Air uses the same 0x80 test on offset 35 as MaxA, scaling the single byte by
                ' 2/100 or 4/100.
                If Bar_Dump(x + 35) < 128 Then
                    sharedVariables.histogram(0, y) = CSng(2 * Bar_Dump(z) / 100)
                Else
                    sharedVariables.histogram(0, y) = CSng(4 * Bar_Dump(z) / 100)
                End If

                ' Seismic words use the RangeMult and SeisMult stored in summary, with the extra
                ' factor 25.4 when the setting is not in/s.
                If My.Settings.SeismicUnits = "in/s" Then

                    sharedVariables.histogram(1, y) = CSng(summary("RangeMult") * (256 * Bar_Dump(z + 1) + Bar_Dump(z + 2)) * summary("SeisMult") / 100)
                    sharedVariables.histogram(2, y) = CSng(summary("RangeMult") * (256 * Bar_Dump(z + 3) + Bar_Dump(z + 4)) * summary("SeisMult") / 100)

                Else
                    sharedVariables.histogram(1, y) = CSng(25.4 * summary("RangeMult") * (256 * Bar_Dump(z + 1) + Bar_Dump(z + 2)) * summary("SeisMult") / 100)
                    sharedVariables.histogram(2, y) = CSng(25.4 * summary("RangeMult") * (256 * Bar_Dump(z + 3) + Bar_Dump(z + 4)) * summary("SeisMult") / 100)

                End If
            Next
        Catch ex As Exception : Return False
        End Try

        Return True
    End Function
    ''' <summary>
    ''' Returns the calibration date text from the first marker format found, or an empty string
    ''' when none is present. The formats are tried in order: the text between &lt;CD and CD&gt;, a
    ''' run of characters after #CalDate, or up to 10 characters after #V10CalDate.
    ''' </summary>
    Public Shared Function getCalibrationDate(recordText As String) As String

        getCalibrationDate = ""
        If recordText.Contains("<CD") And recordText.Contains("CD>") Then


            ' InStr is 1-based like Mid, so calStart is the first character after <CD and calEnd
            ' the last one before CD>; <CDabcCD> gives abc. If CD> comes first, the loop runs zero
            ' times and the result stays empty.
            Dim calStart As Integer = InStr(recordText, "<CD") + 3
            Dim calEnd As Integer = InStr(recordText, "CD>") - 1

            For thisPos = calStart To calEnd
                getCalibrationDate += Mid(recordText, thisPos, 1)
            Next

        ElseIf InStr(recordText, "#CalDate") > 0 Then
            Dim calStart As Integer = InStr(recordText, "#CalDate") + 8
            For thisPos = calStart To recordText.Length
                ' Characters with codes 45 to 57 (the digits plus -, . and /) are collected, and
                ' the first other character ends the value.
                If Asc(Mid(recordText, thisPos, 1)) >= 45 And Asc(Mid(recordText, thisPos, 1)) <= 57 Then
                    getCalibrationDate += Mid(recordText, thisPos, 1)
                Else : Exit For
                End If
            Next
        ElseIf InStr(recordText, "#V10CalDate") > 0 Then 'Miniseis V10
            Dim calStart As Integer = InStr(recordText, "#V10CalDate") + 11
            Dim calFirst As Integer = calStart
            Dim checkChar As String
            ' Up to 10 characters are taken, stopping earlier at a CR. Past the end of the text
            ' Mid returns empty text, so nothing more is added.
            Do
                checkChar = Mid(recordText, calStart, 1)
                If checkChar = vbCr Then Exit Do
                getCalibrationDate += checkChar
                calStart += 1
                If calStart - calFirst >= 10 Then Exit Do
            Loop
        End If
    End Function
    ''' <summary>
    ''' Returns header text from the first marker format found: the text between &lt;UH and UH&gt;,
    ''' six 40-character fields after #Comments, or the characters after #V10Comments up to
    ''' startPos. Returns an empty string when none is present.
    ''' </summary>
    Public Shared Function getHeadings(recordText As String) As String
        Dim startPos As Integer

        ' startPos is the position just after the last #Note, or after the last <ND when the text
        ' contains ND. It is used only to end the #V10Comments scan.
        If recordText.Contains("#Note") Then
            startPos = InStrRev(recordText, "#Note") + 5
        ElseIf recordText.Contains("ND") Then
            startPos = InStrRev(recordText, "<ND") + 3
        End If

        getHeadings = ""
        If recordText.Contains("<UH") Then
            ' InStr is 1-based but Substring is 0-based. The +3 and -1 compensate, so only the
            ' text between "<UH" and its CR and "UH>" is returned.
            Dim headingStart As Integer = InStr(recordText, "<UH") + 3
            Dim headingEnd As Integer = InStr(recordText, "UH>") - 1
            getHeadings = recordText.Substring(headingStart, headingEnd - headingStart)
        ElseIf InStr(recordText, "#Comments") > 0 Then

            ' Each field is a fixed 40 characters, trimmed and joined by CR LF. The first starts 9
            ' characters after the marker, just past #Comments itself, so a marker at 100 gives
            ' fields starting at 109, 149 and so on up to 309.
            getHeadings = Trim(Mid(recordText, InStr(recordText, "#Comments") + 9, 40)) & vbCrLf
            getHeadings &= Trim(Mid(recordText, InStr(recordText, "#Comments") + 49, 40)) & vbCrLf
            getHeadings &= Trim(Mid(recordText, InStr(recordText, "#Comments") + 89, 40)) & vbCrLf
            getHeadings &= Trim(Mid(recordText, InStr(recordText, "#Comments") + 129, 40)) & vbCrLf
            getHeadings &= Trim(Mid(recordText, InStr(recordText, "#Comments") + 169, 40)) & vbCrLf
            getHeadings &= Trim(Mid(recordText, InStr(recordText, "#Comments") + 209, 40))

        ElseIf InStr(recordText, "#V10Comments") > 0 Then 'getHeadings for MiniSeis V10
            getHeadings = ""
            Dim spot As Integer = InStr(recordText, "#V10Comments") + 12
            Dim currentChar As String
            ' A single character never equals the two-character vbCrLf, and a CR is kept unless it
            ' is among the last two characters. So the scan ends at startPos, past the end of the
            ' text, or at such a CR.
            Do
                currentChar = Mid(recordText, spot, 1)
                If (currentChar <> vbCrLf) And (currentChar <> Chr(13) Or (currentChar = Chr(13) And spot < recordText.Length - 1)) Then
                Else : Exit Do
                End If
                If spot = startPos Then Exit Do
                getHeadings += currentChar
                spot += 1
                If spot > recordText.Length Then Exit Do
            Loop

        End If

    End Function
    ''' <summary>
    ''' Returns up to six comment lines taken from the 240 characters that end just before the last
    ''' OK followed by CR. Returns an empty string when that marker is missing or sits at position
    ''' 240 or lower.
    ''' </summary>
    Public Shared Function getComments(recordText As String) As String
        getComments = ""
        Dim commentPos As Integer = InStrRev(recordText, "OK" & vbCr, -1)
        ' The blocks start 240, 200, 160, 120, 80 and 40 characters before the marker and are each
        ' 40 long, so a marker at 300 reads positions 60 to 299. Blank blocks are skipped. The
        ' first block, when not blank, is followed by a CR and every later non-blank block is
        ' preceded by one, so two CRs separate the first and second lines.
        If commentPos > 240 Then
            Dim values As String

            values = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 240, 40))
            If values.Length > 0 Then getComments = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 240, 40)) & vbCr
            values = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 200, 40))
            If values.Length > 0 Then getComments &= vbCr & Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 200, 40))
            values = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 160, 40))
            If values.Length > 0 Then getComments &= vbCr & Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 160, 40))
            values = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 120, 40))
            If values.Length > 0 Then getComments &= vbCr & Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 120, 40))
            values = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 80, 40))
            If values.Length > 0 Then getComments &= vbCr & Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 80, 40))
            values = Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 40, 40))
            If values.Length > 0 Then getComments &= vbCr & Trim(Mid(recordText, InStrRev(recordText, "OK" & vbCr, -1) - 40, 40))
        End If

        ' The character check runs over the joined text, including the CRs added above.
        If getComments.Length > 0 Then
            For x = 0 To getComments.Length - 1
                Dim thisAsc As Byte = Asc(Mid(getComments, x + 1, 1))
                ' Any character code below 32 other than the CR put between the lines above, or
                ' 122 and up, makes the method return Nothing rather than "". The characters come
                ' from code page 28591, so Asc fits in a Byte.
                If (thisAsc < 32 And thisAsc <> 13) Or thisAsc >= 122 Then
                    getComments = Nothing
                    Return getComments
                End If
            Next
        End If

    End Function


End Class
